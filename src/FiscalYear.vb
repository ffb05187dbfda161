' Splits a fiscal year into twelve months and four quarters, each with start and end dates. The
' split depends on the first fiscal month, the year number, and a rule that chooses which day
' starts each month. The lists are built lazily: every getter rebuilds them when they are empty.
' Every setter checks its value, falls back to a default with a message when the value is invalid,
' and clears the lists so the next read recalculates. Lookups by index or by date return Nothing
' when nothing matches.
Imports System.Linq
Imports A_Real_Budget.M_Common

''' <summary>
''' A plain holder whose constructor values are replaced when C_FiscalYear calculates the year.
''' </summary>
Public Class C_FiscalQuarter
    Public Quarter As Integer
    Public StartDate As Date
    Public EndDate As Date

    Public Sub New()
        Quarter = 0
        StartDate = Now
        EndDate = Now
    End Sub
End Class


''' <summary>
''' Filled in by C_FiscalYear's calculation, with Quarter from 1 to 4, MonthInQuarter from 1 to 3
''' and MonthInFiscalYear from 1 to 12 for the kept months.
''' </summary>
Public Class C_FiscalMonth
    Public StartDate As Date
    Public EndDate As Date
    Public Quarter As Integer
    Public MonthInQuarter As Integer
    Public MonthInFiscalYear As Integer

    Public Sub New()
        StartDate = Now
        EndDate = Now
        Quarter = 0
        MonthInQuarter = 0
        MonthInFiscalYear = 0
    End Sub
End Class


Public Class C_FiscalYear
    Private moFiscalMonths As New List(Of C_FiscalMonth)
    Private moFiscalQuarters As New List(Of C_FiscalQuarter)
    ''' <summary>
    ''' With the defaults, the result is a calendar year in which each month starts on its first
    ''' day.
    ''' </summary>
    Private miFirstFiscalMonth As Integer = 1 '1-12; defaults to 1=January
    Private miFiscalYear As Integer = Now.Year
    Private miWeekWithinMonth As Integer = 1
    ''' <summary>
    ''' A value of -1 makes months start at a day offset set by WeekWithinMonth; values 0 to 6 are
    ''' passed to GetWeekdayInMonth.
    ''' </summary>
    Private miDayWithinWeek As Integer = -1

    Public Sub New()
        'Default to a calendar year
    End Sub

    Public ReadOnly Property FirstMonthStartDate() As Date
        Get
            If moFiscalMonths.Count <= 0 Then
                CalculateFiscalDates()
            End If
            ' After sorting, index 0 holds the earliest start date.
            Return moFiscalMonths(0).StartDate
        End Get
    End Property

    Public Property FirstFiscalMonth() As Integer
        Get
            Return miFirstFiscalMonth
        End Get
        Set(ByVal value As Integer)
            Select Case value
                Case 1 To 12
                    miFirstFiscalMonth = value
                Case Else
                    miFirstFiscalMonth = 1
                    DisplayError("First fiscal month must be in the range 1-12")
            End Select
            ClearLists()
        End Set
    End Property

    Default Public ReadOnly Property FiscalMonth(ByVal Index As Integer) As C_FiscalMonth
        Get
            If moFiscalMonths.Count <= 0 Then
                CalculateFiscalDates()
            End If
            Try
                Return moFiscalMonths(Index)
            Catch ex As Exception
                ' Any bad index shows a message and returns Nothing instead of throwing.
                DisplayError("Fiscal month index out of range")
                Return Nothing
            End Try
        End Get
    End Property

    Default Public ReadOnly Property FiscalMonth(ByVal InDate As Date) As C_FiscalMonth
        Get
            If moFiscalMonths.Count <= 0 Then
                CalculateFiscalDates()
            End If
            Dim tFM As C_FiscalMonth = Nothing

            Dim oDT As New C_Date(InDate)
            ' Returns the first month whose range contains the date, or Nothing for dates outside
            ' the year.
            For Each FM As C_FiscalMonth In moFiscalMonths
                If oDT.IsInDateRange(FM.StartDate, FM.EndDate) Then
                    tFM = FM
                    Exit For
                End If
            Next
            Return tFM
        End Get
    End Property

    Public ReadOnly Property FiscalQuarter(ByVal Index As Integer) As C_FiscalQuarter
        Get
            If moFiscalQuarters.Count <= 0 Then
                CalculateFiscalDates()
            End If

            Try
                Return moFiscalQuarters.Item(Index)
            Catch ex As Exception
                DisplayError("Fiscal quarter index out of range")
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property FiscalQuarter(ByVal InDate As Date) As C_FiscalQuarter
        Get
            If moFiscalQuarters.Count <= 0 Then
                CalculateFiscalDates()
            End If

            Dim tFQ As C_FiscalQuarter = Nothing
            Dim oDT As New C_Date(InDate)
            For Each FQ As C_FiscalQuarter In moFiscalQuarters
                If oDT.IsInDateRange(FQ.StartDate, FQ.EndDate) Then
                    tFQ = FQ
                    Exit For
                End If
            Next
            Return tFQ
        End Get
    End Property

    Public Property FiscalYear() As Integer
        Get
            Return miFiscalYear
        End Get
        Set(ByVal value As Integer)
            ' Accepts years within 100 of the current year, inclusive; anything else falls back to
            ' the current year.
            Dim iCurr As Integer = Now.Year
            Dim iMinYr As Integer = iCurr - 100
            Dim iMaxYr As Integer = iCurr + 100
            Select Case value
                Case iMinYr To iMaxYr
                    miFiscalYear = value
                Case Else
                    miFiscalYear = iCurr
                    DisplayError("Fiscal year " & value.ToString & " is not valid")
            End Select
            ClearLists()
        End Set
    End Property

    Public ReadOnly Property LastMonthEndDate() As Date
        Get
            If moFiscalMonths.Count <= 0 Then
                CalculateFiscalDates()
            End If
            ' Index 11 is the last of the twelve kept months.
            Return moFiscalMonths(11).EndDate
        End Get
    End Property

    Public Property WeekWithinMonth() As Integer
        Get
            Return miWeekWithinMonth
        End Get
        Set(ByVal value As Integer)
            Select Case value
                ' Values 1 to 4 pick a day or a week within the month; under a DayWithinWeek of
                ' -1, a value of 5 means the month's last day.
                Case 1 To 5
                    miWeekWithinMonth = value
                Case Else
                    miWeekWithinMonth = 1
                    DisplayError("Week within month must be in the range 1-5")
            End Select
            ClearLists()
        End Set
    End Property

    Public Property DayWithinWeek() As Integer
        Get
            Return miDayWithinWeek
        End Get
        Set(ByVal value As Integer)
            Select Case value
                Case -1 To 6
                    miDayWithinWeek = value
                Case Else
                    miDayWithinWeek = -1
                    DisplayError("Day within week must be in the range -1 to 6")
            End Select
            ClearLists()
        End Set
    End Property

    Private Sub CalculateFiscalDates()
        Dim oDP As New C_DateProperties
        Dim tsMonthNames(11) As String
        tsMonthNames = oDP.MonthNames(miFirstFiscalMonth)
        Dim tiMonthNumbers(11) As Integer
        ' Only element 0, the first fiscal month's number, is used below.
        tiMonthNumbers = oDP.MonthNumbers(miFirstFiscalMonth)
        Dim tiFiscalYear As Integer = miFiscalYear
        ' A fiscal year that does not start in January begins in the previous calendar year; for
        ' example, first month 10 with FiscalYear N starts in month 10 of N-1.
        If miFirstFiscalMonth > 1 Then tiFiscalYear -= 1

        Dim oDM As New C_DateMethods
        Dim dtBaseDate As Date = oDM.BuildDate(tiMonthNumbers(0).ToString, "1", tiFiscalYear.ToString)
        Dim oDT As New C_Date With {
            .BaseDate = dtBaseDate
        }
        ClearLists()
        ' Thirteen start dates are built so that the twelfth month's end can be taken as the day
        ' before the thirteenth start.
        For i As Integer = 0 To 12 '0 to 11 is legit for the start dates, 12 to go one more month
            'Add top date to array
            Dim tFM As New C_FiscalMonth
            Dim dtDate As Date
            ' Under -1, week 5 gives the month's last day and week k otherwise gives day k (3
            ' gives the third); any other day value uses GetWeekdayInMonth.
            Select Case miDayWithinWeek
                Case Is = -1
                    Select Case miWeekWithinMonth
                        Case Is = 5
                            dtDate = oDM.GetLastDateInMonth(oDT.BaseDate)
                        Case Else
                            oDT.AddDays(miWeekWithinMonth - 1)
                            dtDate = oDT.BaseDate
                    End Select
                Case Else
                    dtDate = oDM.GetWeekdayInMonth(oDT.BaseDate, miWeekWithinMonth, miDayWithinWeek)
            End Select
            tFM.StartDate = dtDate
            tFM.MonthInFiscalYear = i + 1
            moFiscalMonths.Add(tFM)
            ' Resets to the first-of-month base before stepping forward, so the day offset added
            ' above does not carry into the next month.
            oDT.BaseDate = dtBaseDate
            oDT.AddMonths(1)
            dtBaseDate = oDT.BaseDate
        Next
        ' Ordering by start date makes each month's next neighbour the one whose start fixes its
        ' end date.
        moFiscalMonths.Sort(Function(x, y) x.StartDate.CompareTo(y.StartDate))
        For i As Integer = 1 To 12
            oDT.BaseDate = moFiscalMonths(i).StartDate
            oDT.AddDays(-1)
            ' Each end date is the day before the next start; a next start on the 1st gives an end
            ' on the last day of the month before.
            moFiscalMonths(i - 1).EndDate = oDT.BaseDate
        Next
        'Remove the extra month added by the loop
        moFiscalMonths.RemoveAt(moFiscalMonths.Count - 1)

        Dim iQuarterCount As Integer = 0
        Dim FQ As New C_FiscalQuarter
        Dim i1 As Integer = -1
        For Each FM As C_FiscalMonth In moFiscalMonths
            i1 += 1
            ' Months are grouped by position, three per quarter. A quarter takes its start from
            ' its first month and its end from its third, and it is added to the list only at its
            ' third month.
            Select Case i1
                Case 0, 3, 6, 9
                    'Start of fiscal quarter
                    FQ = New C_FiscalQuarter
                    iQuarterCount += 1
                    FQ.Quarter = iQuarterCount
                    FQ.StartDate = moFiscalMonths(i1).StartDate
                    moFiscalMonths(i1).Quarter = iQuarterCount
                    moFiscalMonths(i1).MonthInQuarter = 1
                Case 1, 4, 7, 10
                    moFiscalMonths(i1).Quarter = iQuarterCount
                    moFiscalMonths(i1).MonthInQuarter = 2
                Case 2, 5, 8, 11
                    'End of fiscal quarter
                    FQ.EndDate = moFiscalMonths(i1).EndDate
                    moFiscalQuarters.Add(FQ)
                    moFiscalMonths(i1).Quarter = iQuarterCount
                    moFiscalMonths(i1).MonthInQuarter = 3
            End Select
        Next
    End Sub

    Private Sub ClearLists()
        moFiscalMonths.Clear()
        moFiscalQuarters.Clear()
    End Sub

    Friend Sub DisplayError(ByVal ErrMsg As String, Optional ByVal ErrTitle As String = _
                           "Error")
        ' Resets the cursor before the message box appears.
        Cursor.Current = Cursors.Default
        MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
