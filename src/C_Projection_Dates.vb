''' <summary>
''' Column boundary dates, two per month, on day 1 and day 15 plus the ColumnAdjustment setting.
''' maDates(0) is the boundary before the first column, and maDates(1) starts the first payment
''' column.
''' </summary>
Public Class C_Projection_Dates

   Private maDates() As Date

   Public Sub New(ByVal Months As Int32)
      ' Projects from the program's current date.
      BuildDates(Months, goCurrentDate.BaseDate)
   End Sub

   Public Sub New(ByVal Months As Int32, ByVal BaseDate As Date)
      BuildDates(Months, BaseDate)
   End Sub

   ''' <summary>
   ''' The default property. The income range runs from the day after maDates(0) through
   ''' maDates(UBound - 1), inclusive.
   ''' </summary>
   Default Public ReadOnly Property DateInIncomeRange(ByVal InDate As C_Date) As Boolean
      Get
         If InDate.SortDateString >= Me.IncomeStartDate.SortDateString _
          AndAlso InDate.SortDateString <= Me.IncomeEndDate.SortDateString Then
            Return True
         Else
            Return False
         End If

      End Get
   End Property

   Public ReadOnly Property DateInPaymentRange(ByVal InDate As C_Date) As Boolean
      Get
         If InDate.SortDateString >= Me.PaymentsStartDate.SortDateString _
          AndAlso InDate.SortDateString <= Me.PaymentsEndDate().SortDateString Then
            Return True
         Else
            Return False
         End If
      End Get
   End Property

   Public ReadOnly Property IncomeEndDate() As C_Date
      Get
         Dim tDate As New C_Date
         ' Second-to-last boundary, so the last column lies beyond the income range.
         tDate.BaseDate = Me.maDates(Me.UBound - 1)
         Return tDate
      End Get
   End Property

   Public ReadOnly Property IncomeStartDate() As C_Date
      Get
         Dim tDate As New C_Date
         tDate.BaseDate = Me.maDates(0).AddDays(1)
         Return tDate
      End Get
   End Property

   Public ReadOnly Property Item(ByVal Index As Int32, _
                        Optional ByVal PlusOne As Boolean = False) As Date
      Get
         Select Case PlusOne
            Case True
               Return Me.maDates(Index).AddDays(1)
            Case Else
               Return Me.maDates(Index)
         End Select
      End Get
   End Property

   Public ReadOnly Property PaymentOverdueDate() As C_Date
      Get
         Dim tDate As New C_Date
         ' Day before the first payment column starts.
         tDate.BaseDate = Me.maDates(1).AddDays(-1)
         Return tDate
      End Get
   End Property

   Public ReadOnly Property PaymentsEndDate(Optional ByVal ColumnNbr As Int32 = -1) As C_Date
      Get
         Dim loDate As New C_Date
         Select Case ColumnNbr
            Case Is < 0
               loDate.BaseDate = Me.maDates(Me.UBound)
            Case Else
               ' Column N ends the day before the next boundary. With no argument it ends on the
               ' last boundary.
               loDate.BaseDate = Me.maDates(ColumnNbr + 1).AddDays(-1)
         End Select
         Return loDate
      End Get
   End Property

   Public ReadOnly Property PaymentsStartDate() As C_Date
      Get
         Dim tDate As New C_Date
         tDate.BaseDate = Me.maDates(1)

         Return tDate
      End Get
   End Property

   Public ReadOnly Property ProjectionYears() As Int32()
      Get
         Dim liFirstYear As Int32 = Me.maDates(0).Year
         Dim liLastYear As Int32 = Me.maDates(Me.UBound).Year
         Dim liYearsToProject() As Int32 = {liFirstYear}
         Dim loAryMgr As New C_Arrays
         '
         For liYear As Int32 = liFirstYear + 1 To liLastYear
            loAryMgr.AddIntegerToArray(liYearsToProject, liYear)
         Next
         Return liYearsToProject

      End Get
   End Property

   Public ReadOnly Property SortDateString(ByVal Index As Int32) As String
      Get
         Dim tProperties As New C_DateProperties
         Return tProperties.SortDateString(Me.maDates(Index))

      End Get
   End Property

   Public ReadOnly Property SpendingMoneyStartDate(ByVal Funded As M_Enums.FundedOn) As C_Date
      Get
         Select Case Funded
            Case M_Enums.FundedOn.Both
               Return Me.IncomeStartDate
            Case Else
               Dim loDate As New C_Date
               ' One month before maDates(1), plus a day. For example, a maDates(1) of 15 Feb
               ' gives 16 Jan.
               loDate.BaseDate = Me.maDates(1).AddMonths(-1).AddDays(1)
               Return loDate
         End Select
      End Get
   End Property

   Public ReadOnly Property UBound() As Int32
      Get
         Return Me.maDates.GetUpperBound(0)
      End Get
   End Property

   Public ReadOnly Property Year(ByVal Index As Int32) As Int32
      Get
         Try
            Return Me.maDates(Index).Year
         Catch loEx As Exception
            Return 0
         End Try
      End Get
   End Property

   Private Sub BuildDates(ByVal Months As Int32, ByVal BaseDate As Date)

      '
      '  The specs for the program now state that there are
      '  two dates per month 1 & 15 (option 0), OR a specified
      '  number of days after those dates (1-8).
      '
      '  Payment projections will always occur at the end of
      '  the date range.  When first adding a new item to the
      '  database the start column for payments will be desired
      '  end result of # to vertical lines to the left of
      '  Start, plus one (Start line is exclusive.
      '
      '  It is also desireable to allow for projecting as far
      '  as a year in some cases (quarters) and five years in
      '  others (yearly spending).
      '
      '  Only use half as many array elements as new item
      '  columns are needed, plus extra row for the date 1
      '  day into the future.
      '
      Dim liUBound As Int32 = (Months * 2) + 2
      ReDim Me.maDates(liUBound)
      '
      '  Figure out starting point
      '
      Dim tDate As Date = BaseDate
      Dim liDay As Int32 = tDate.Day
      ' Convert.ToInt32 throws if the setting is not numeric.
      Dim liAdjAmount As Int32 = Convert.ToInt32(LocalINIValues.ColumnAdjustment)
      Dim loDateMethods As New C_DateMethods

      If liAdjAmount = 0 Then
         ' Day 1 stays; days 2 to 15 move to the 15th; later days go to the 1st of next month.
         Select Case liDay
            Case 1
               'Good as is
            Case 2 To 15
               liDay = 15
            Case Else
               liDay = 1
               ' Day 20 exists in every month, so AddMonths(1) never clamps. The day is replaced
               ' by liDay below.
               BaseDate = loDateMethods.BuildDate(BaseDate.Month.ToString, _
                                                  "20", BaseDate.Year.ToString)
               BaseDate = BaseDate.AddMonths(1)
         End Select
      Else
         ' For example, with an adjustment of 3, days 1 to 4 go to the 4th, days 5 to 18 go to the
         ' 18th, and later days go to the 4th of next month.
         Select Case liDay
            Case 1 To 1 + liAdjAmount
               liDay = 1 + liAdjAmount
            Case 2 + liAdjAmount To 15 + liAdjAmount
               liDay = 15 + liAdjAmount
            Case Else
               liDay = 1 + liAdjAmount
               BaseDate = loDateMethods.BuildDate(BaseDate.Month.ToString, _
                                                  "20", BaseDate.Year.ToString)
               BaseDate = BaseDate.AddMonths(1)
         End Select
      End If
      '
      '  Following line should only execute first time through
      '
      tDate = loDateMethods.BuildDate(BaseDate.Month.ToString, _
                                      liDay.ToString, BaseDate.Year.ToString)
      ' First boundary on or after BaseDate.
      Me.maDates(1) = tDate
      '
      '  Adjustments impact previous ranges too. A day 1 adjustment requires
      '  a 15 column before the first day one.
      '
      Select Case liDay
         Case 1 + liAdjAmount
            BaseDate = tDate.AddMonths(-1)
            Me.maDates(0) = loDateMethods.BuildDate(BaseDate.Month.ToString, _
                                                    (15 + liAdjAmount).ToString, BaseDate.Year.ToString)
         Case 15 + liAdjAmount
            Me.maDates(0) = loDateMethods.BuildDate(tDate.Month.ToString, _
                                                    (1 + liAdjAmount).ToString, tDate.Year.ToString)
      End Select
      '
      For liIndex As Int32 = 2 To Me.maDates.GetUpperBound(0) Step 1
         Select Case liDay
            Case 1 + liAdjAmount
               tDate = loDateMethods.BuildDate(tDate.Month.ToString, (15 + liAdjAmount).ToString, tDate.Year.ToString)
            Case 15 + liAdjAmount
               tDate = tDate.AddMonths(1)
               tDate = loDateMethods.BuildDate(tDate.Month.ToString, (1 + liAdjAmount).ToString, tDate.Year.ToString)
         End Select
         Me.maDates(liIndex) = tDate
         liDay = tDate.Day
      Next
      '
      '  Some months have 30 days, some have 31.
      '  If going from column one to two causes
      '  the month to go from 6 to 7, remove the
      '  last date.
      '
      If Me.maDates(1).Month <> Me.maDates(2).Month Then
         ReDim Preserve Me.maDates(Me.maDates.GetUpperBound(0) - 1)
      End If
      '
   End Sub

End Class
