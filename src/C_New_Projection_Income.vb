''' <summary>
''' Builds at most one projected receipt for a given pay date, once Income, ProjectionDates and
''' ProjectionHolidays have been set. A date on a weekend or listed holiday is kept, dropped, or
''' moved to the nearest workday after or before, according to the income's OnWeekend setting. The
''' receipt takes the income's normal amount, key and name.
''' </summary>
Public Class C_New_Projection_Income

   Private moIncome As C_Income
   Private moProjectionDates As C_Projection_Dates
   Private moProjectionHolidays As New List(Of String)
   Private moProjectionIncome As C_Projection_Income = Nothing

   Public Function GetProjectionIncome(ByVal NextPayDate As Date) As Boolean
      Dim lbNewIncomeCreated As Boolean = False
      Dim lbAdjustedDateOK As Boolean = False
      Dim loAdjDate As C_Date = New C_Date
      loAdjDate.BaseDate = NextPayDate
      If (loAdjDate.IsOnSaturday _
       OrElse loAdjDate.IsOnSunday _
       OrElse moProjectionHolidays.Contains(loAdjDate.SortDateString)) Then
         Select Case Me.moIncome.OnWeekend
            Case M_Enums.OnWeekendAction.ThatDay
            Case M_Enums.OnWeekendAction.NotReceived
               ' Returns False without touching moProjectionIncome, so NewProjectionIncome still
               ' holds the receipt from any earlier successful call; callers must check the return
               ' value before reading it.
               Return lbNewIncomeCreated
            Case M_Enums.OnWeekendAction.WorkdayAfter
               loAdjDate = AdjustForHoliday(loAdjDate, 1)
               lbAdjustedDateOK = True
            Case M_Enums.OnWeekendAction.WorkdayBefore
               loAdjDate = AdjustForHoliday(loAdjDate, -1)
               lbAdjustedDateOK = True
         End Select
      End If
      '
      If lbAdjustedDateOK = False OrElse Me.moProjectionDates(loAdjDate) Then
         ' Reached for any unmoved date, or for a moved date that DateInIncomeRange, the default
         ' property of ProjectionDates, reports inside the income range.
         Me.moProjectionIncome = New C_Projection_Income
         Me.moProjectionIncome.ReceiptDate = loAdjDate.BaseDate
         Me.moProjectionIncome.ReceiptAmount = Me.moIncome.NormalAmount
         Me.moProjectionIncome.IncomeKey = Me.moIncome.Key
         Me.moProjectionIncome.Description = Me.moIncome.Name
         lbNewIncomeCreated = True
      End If
      Return lbNewIncomeCreated
   End Function

   Public WriteOnly Property Income() As C_Income
      Set(ByVal value As C_Income)
         Me.moIncome = value
      End Set
   End Property

   Public ReadOnly Property NewProjectionIncome() As C_Projection_Income
      Get
         Return Me.moProjectionIncome
      End Get
   End Property

   Public WriteOnly Property ProjectionDates() As C_Projection_Dates
      Set(ByVal value As C_Projection_Dates)
         Me.moProjectionDates = value
      End Set
   End Property

   Public WriteOnly Property ProjectionHolidays() As List(Of String)
      Set(ByVal value As List(Of String))
         Me.moProjectionHolidays = value
      End Set
   End Property

   Private Function AdjustForHoliday(ByVal IncomeDate As C_Date, ByVal AdjAmount As Int32) As C_Date
      ' Steps one day at a time in the direction of AdjAmount until the date is a workday and not
      ' a listed holiday; for example, a Friday holiday under WorkdayBefore tries Thursday first
      ' and stops there if Thursday qualifies.
      Do
         IncomeDate.AddDays(AdjAmount)
      Loop While moProjectionHolidays.Contains(IncomeDate.SortDateString) _
              OrElse IncomeDate.IsWorkday = False
      Return IncomeDate
   End Function

End Class
