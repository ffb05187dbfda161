Option Explicit On

Public Class C_DateMethods

#Region "Declarations"
    Private Const strZERO As String = "0"
    Private Const strONE As String = "1"
    Private Const strTWO As String = "2"
    Private Const strTHREE As String = "3"
#End Region

    '------------------------------------------------------------------------------
    ' Method:  BuildDate (Public Function)
    '
    ' Arguments:    DateMonth - Month (1-based)
    '               DateDay - Day
    '               DateYear - Year
    '
    ' Results:      Returns date or system.datetime.minvalue if error
    '------------------------------------------------------------------------------
    Public Function BuildDate(ByVal DateMonth As String, ByVal DateDay As String, ByVal DateYear As String) As Date
        Return BuildADate(DateMonth, DateDay, DateYear)
    End Function

    '------------------------------------------------------------------------------
    ' Method:  BuildDate (Public Function)
    '
    ' Arguments:    SortDate - Sort date as string
    '
    ' Results:      Returns date or system.datetime.minvalue if error
    '------------------------------------------------------------------------------
    Public Function BuildDate(ByVal SortDate As String) As Date
        Return BuildADate(SortDate.Substring(4, 2), SortDate.Substring(6), SortDate.Substring(0, 4))
    End Function

    '------------------------------------------------------------------------------
    ' Method:  CalculateSpan (Public Function)
    '
    ' Arguments:    StartDate - Start date (or the earlier date)
    '               EndDate - End date (or the later date)
    '
    ' Results:      Returns date span including number of weeks, days, 1st/15ths and workdays
    '------------------------------------------------------------------------------
    Function CalculateSpan(ByVal StartDate As Date, ByVal EndDate As Date) As C_DateSpan

        ' declare variables + instantiate objects
        Dim sDateSpan As New C_DateSpan
        Dim lDate As New C_Date(StartDate)
        Dim startSortDate As String = lDate.SortDateString
        Dim lDate2 As New C_Date(EndDate)
        Dim endSortDate As String = lDate2.SortDateString
        Dim lworkdays As Integer
        Dim lHoliday1sts As Integer
        Dim lHoliday15ths As Integer
        Dim lWeeks As Integer

        ' check to make sure start date is before end date
        If startSortDate > endSortDate Then
            sDateSpan.SpanError = "Start date is after the end date"
            Return sDateSpan
        End If

        ' get weeks
        lWeeks = 0
        Do
            lDate.AddDays(7)
            If lDate.SortDateString > endSortDate Then
                lDate.AddDays(-7)
                Exit Do
            Else
                lWeeks += 1
            End If
        Loop

        ' get days
        Dim lDays As Integer = 0
        Do While lDate.SortDateString <= endSortDate
            lDate.AddDays(1)
            lDays += 1
        Loop

        If lDays = 7 Then
            lWeeks += 1
            lDays = 0
        End If

        ' create date methods object
        Dim lDateMethods As New C_DateMethods

        ' get 1sts
        lHoliday1sts = 0
        lDate.BaseDate = StartDate
        If StartDate.Day > 1 Then lDate.BaseDate = lDateMethods.BuildDate(lDate.BaseDate.Month.ToString, "1", lDate.BaseDate.Year.ToString) : lDate.AddMonths(1)
        While lDate.SortDateString <= endSortDate
            lHoliday1sts += 1
            lDate.AddMonths(1)
        End While

        ' get 15ths
        lHoliday15ths = 0
        lDate.BaseDate = StartDate
        Select Case StartDate.Day
            Case 15
            Case Is < 15
                lDate.BaseDate = lDateMethods.BuildDate(lDate.BaseDate.Month.ToString, "15", lDate.BaseDate.Year.ToString)
            Case Else
                lDate.AddMonths(1) : lDate.BaseDate = lDateMethods.BuildDate(lDate.BaseDate.Month.ToString, "15", lDate.BaseDate.Year.ToString)
        End Select
        While lDate.SortDateString <= endSortDate
            lHoliday15ths += 1
            lDate.AddMonths(1)
        End While

        ' get workdays
        lDate.BaseDate = StartDate
        While lDate.SortDateString <= endSortDate
            Select Case lDate.BaseDate.DayOfWeek
                Case DayOfWeek.Saturday, DayOfWeek.Sunday
                Case Else
                    lworkdays += 1
            End Select
            lDate.AddDays(1)
        End While

        ' assign values to date span object
        sDateSpan.Weeks = lWeeks
        sDateSpan.Days = lDays
        sDateSpan.Number1sts = lHoliday1sts
        sDateSpan.Number15ths = lHoliday15ths
        sDateSpan.Workdays = lworkdays

        ' return datespan structure
        Return sDateSpan
    End Function

    '------------------------------------------------------------------------------
    ' Method:  ConvertToSortDate (Public Function)
    '
    ' Arguments:    InDate - Date to convert to sort date
    '
    ' Results:      Returns sort date
    '------------------------------------------------------------------------------
    Default Public ReadOnly Property ConvertToSortDate(ByVal InDate As Date) As String
        Get
            ' declare sort date
            Dim sortDate As New System.Text.StringBuilder

            sortDate.Append(InDate.Year.ToString)
            sortDate.Append(InDate.Month.ToString.PadLeft(2, strZERO))
            sortDate.Append(InDate.Day.ToString.PadLeft(2, strZERO))

            Return sortDate.ToString
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' The names the callers use for ConvertToSortDate (yyyyMMdd sort date)
    '------------------------------------------------------------------------------
    Public ReadOnly Property Item(ByVal InDate As Date) As String
        Get
            Return ConvertToSortDate(InDate)
        End Get
    End Property
    Public Function ConvertDate(ByVal InDate As Date) As String
        Return ConvertToSortDate(InDate)
    End Function
    Public Function DateFromDate(ByVal InDate As Date) As String
        Return ConvertToSortDate(InDate)
    End Function
    Public Function DateString(ByVal InDate As Date) As String
        Return ConvertToSortDate(InDate)
    End Function
    Public Function DateVal(ByVal InDate As Date) As String
        Return ConvertToSortDate(InDate)
    End Function
    Public Function GetLocalSortDateString(ByVal InDate As Date) As String
        Return ConvertToSortDate(InDate)
    End Function
    Public Function Sort(ByVal InDate As Date) As String
        Return ConvertToSortDate(InDate)
    End Function
    Public Function SortDate(ByVal InDate As Date) As String
        Return ConvertToSortDate(InDate)
    End Function

    '------------------------------------------------------------------------------
    ' Method:  MonthYear (Public Function)
    '
    ' Results:      Returns month and year as C_Date.MonthYear gives them (m/yyyy)
    '------------------------------------------------------------------------------
    Public Function MonthYear(ByVal InDate As Date) As String
        Return (New C_Date(InDate)).MonthYear
    End Function

    '------------------------------------------------------------------------------
    ' Method:  DatesAreEqual (Public Function)
    '
    ' Arguments:    DateOne -   First date for comparison
    '               DateTwo -   Second date for comparison
    '
    ' Results:      Returns true if dates are equal.  False of not.
    '------------------------------------------------------------------------------
    Public Function DatesAreEqual(ByVal DateOne As Date, ByVal DateTwo As Date) As Boolean
        Dim lDate As New C_Date(DateOne)
        Dim sortDate As String = lDate.SortDateString
        lDate.BaseDate = DateTwo
        Return If(sortDate = lDate.SortDateString, True, False)
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetDaysInMonth (Public Function)
    '
    ' Arguments:    PassedDate - Passed By Reference - Date for number of days in month
    '
    ' Results:      Returns number of days in month
    '------------------------------------------------------------------------------
    Public Function GetDaysInMonth(ByRef PassedDate As Date) As Integer
        Return Date.DaysInMonth(PassedDate.Year, PassedDate.Month)
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetFirstDateInMonth (Public Function)
    '
    ' Arguments:    PassedDate - Date for first day in month function
    '
    ' Results:      Returns first date in month
    '------------------------------------------------------------------------------
    Public Function GetFirstDateInMonth(ByVal PassedDate As Date) As Date
        Return BuildDate(PassedDate.Month.ToString, "1", PassedDate.Year.ToString)
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetLastDateInMonth (Public Function)
    '
    ' Arguments:    PassedDate - Passed By Reference - Date for Last day in month function
    '
    ' Results:      Returns Last date in month
    '------------------------------------------------------------------------------
    Public Function GetLastDateInMonth(ByRef PassedDate As Date) As Date
        Return BuildDate(PassedDate.Month.ToString, Date.DaysInMonth(PassedDate.Year, PassedDate.Month).ToString, PassedDate.Year.ToString)
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetLastWeekdayInMonth (Public Function)
    '
    ' Arguments:    PassedDate - Date for Last day in month function
    '               Weekday - Weekday to find (1-based)
    '
    ' Results:      Returns date of last week day in month
    '------------------------------------------------------------------------------
    Public Function GetLastWeekdayInMonth(ByVal PassedDate As Date, ByVal Weekday As Integer) As Date

        ' get the last date of the month
        Dim lDate As New C_Date(GetLastDateInMonth(PassedDate))

        ' convert nth weekday to its enumeration
        Dim searchDayOfWeek As DayOfWeek = CType(Weekday - 1, DayOfWeek)

        ' loop while current date isn't the nth requested weekday
        While lDate.BaseDate.DayOfWeek <> searchDayOfWeek
            lDate.AddDays(-1)
        End While

        ' return nth weekday in the month
        Return lDate.BaseDate

    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetLastWorkdayInMonth (Public Function)
    '
    ' Arguments:    PassedDate - Date for Last day in month function
    '
    ' Results:      Returns last workday in month
    '------------------------------------------------------------------------------
    Public Function GetLastWorkdayInMonth(ByVal PassedDate As Date) As Date

        ' get the last date of the month
        Dim lDate As New C_Date(GetLastDateInMonth(PassedDate))

        ' loop while current date is saturday or sunday
        While lDate.IsOnSaturday OrElse lDate.IsOnSunday
            lDate.AddDays(-1)
        End While

        ' return last workday of month
        Return lDate.BaseDate
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetNthDayInMonth (Public Function)
    '
    ' Arguments:    PassedDate - Date for Last day in month function
    '               NthDay - Day of the month to get
    '
    ' Results:      Returns Nth Day in Month or minvalue for date if error
    '------------------------------------------------------------------------------
    Public Function GetNthDayInMonth(ByVal PassedDate As Date, ByVal NthDay As Integer) As Date
        Return BuildADate(PassedDate.Month.ToString, NthDay.ToString, PassedDate.Year.ToString)
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetNthWeekdayInMonth (Public Function)
    '
    ' Arguments:    PassedDate - Date to get nth weekday in
    '               Weekday - Nth weekday to find
    '               NthWeekday - Nth week to find
    '
    ' Results:      Returns date of nth weekday in month
    '------------------------------------------------------------------------------
    Public Function GetNthWeekdayInMonth(ByVal PassedDate As Date, ByVal Weekday As Integer, ByVal NthWeekday As Integer) As Date

        ' declare variables
        Dim lDate As New C_Date
        Dim offsetValue As Integer = 1
        Dim searchDayOfWeek As DayOfWeek

        ' what week are we looking for; if zero, look for last weekday
        Select Case NthWeekday
            Case 0  ' get last weekday
                lDate.BaseDate = GetLastDateInMonth(PassedDate) : offsetValue = -1
            Case Else   'get weekday
                lDate.BaseDate = GetFirstDateInMonth(PassedDate)
        End Select

        ' convert nth weekday to its enumeration
        searchDayOfWeek = CType(Weekday - 1, DayOfWeek)

        ' loop while current date isn't the nth requested weekday
        While lDate.BaseDate.DayOfWeek <> searchDayOfWeek
            lDate.AddDays(offsetValue)
        End While

        ' increment weeks, as necessary
        If NthWeekday > 0 Then lDate.AddWeeks(NthWeekday - 1)

        ' return nth weekday
        Return lDate.BaseDate
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetNthWorkdayInMonth (Public Function)
    '
    ' Arguments:    PassedDate - Date to use for Nth workday in month
    '               NthDay - Nth workday to use
    '
    ' Results:      Returns in nth workday in month
    '------------------------------------------------------------------------------
    Public Function GetNthWorkdayInMonth(ByVal PassedDate As Date, ByVal NthDay As Integer) As Date

        ' declare variables
        Dim currentDate As New C_Date(GetFirstDateInMonth(PassedDate))
        Dim workdayCounter As Integer = 0

        Do While True
            If currentDate.IsOnSaturday = False AndAlso currentDate.IsOnSunday = False Then
                workdayCounter += 1
                If workdayCounter = NthDay Then
                    Exit Do
                End If
            End If
            currentDate.AddDays(1)
        Loop

        ' return nth workday
        Return currentDate.BaseDate
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetNumberDaysInSpan (Public Function)
    '
    ' Arguments:    StartDate - Start point for counting days
    '               EndDate - End point for counting days
    '               Days - List of days to count (e.g. any day with a 1 or 15 for the 1sts or 15ths)
    '
    ' Results:      Returns int or zero if error
    '               Initially adding to numberOfDays for all instances of dayCounter.Day is in the
    '               value resides in days.  Then iterate any instance afterward where the date is
    '               in the days list.
    '------------------------------------------------------------------------------
    Public Function GetNumberDaysInSpan(ByVal StartDate As Date, ByVal EndDate As Date, ByVal Days As List(Of Integer)) As Integer

        ' declare variables
        Dim lDateSpan As New C_DateSpan
        lDateSpan = CalculateSpan(StartDate, EndDate)

        ' set number of days to that all days are covered in the weeks portion of calculation
        Dim numberOfDays As Integer = Days.Count * lDateSpan.Weeks
        If lDateSpan.Days > 0 Then
            EndDate = EndDate.AddDays(-lDateSpan.Days)

            ' loop through all days left over so a day not in the preceding value is added
            For indx As Integer = 1 To lDateSpan.Days
                EndDate = EndDate.AddDays(1)
                ' if the current day is in the days list and it wasn't covered in the previously added
                ' days, add 1
                If Days.Contains(EndDate.Day) Then numberOfDays += 1
            Next
        End If

        ' return number of days
        Return numberOfDays
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetWeekdayInMonth (Public Function)
    '
    ' Arguments:    PassedDate - Passed By Reference - Date to get weekday in month
    '               WeekWithinMonth - Specifies the week in month the fiscal year begins
    '               DayWithinWeek -     Specifies the day within week the fiscal year begins
    '
    ' Results:      Returns weekday in month or passed date if error
    '               The calculation for the NthDayOfWeekInMonth variable:
    '                   [first date of week in month] + 7 days for each week after the first
    '               NOTE:  Return a copy of passed date so as to not alter original...
    '               in case error occurs, original value is returned.
    '------------------------------------------------------------------------------
    Public Function GetWeekdayInMonth(ByRef PassedDate As Date, ByVal WeekWithinMonth As Integer, ByVal DayWithinWeek As Integer) As Date

        ' declare return variable + assign passed value; will get updated if no error
        Dim returnValue As Date = PassedDate

        ' verify week and day values
        Select Case WeekWithinMonth
            Case 1 To 5
                Select Case DayWithinWeek
                    Case 0 To 6
                    Case Else
                        Return returnValue
                End Select
            Case Else
                Return returnValue
        End Select

        ' declare variables
        Dim lDateProperties As New C_DateProperties
        Dim weekdayName As String = lDateProperties.WeekdayName(DayWithinWeek + 1)
        Dim newDate As Date = PassedDate

        ' set date to be updated
        Select Case WeekWithinMonth
            Case 5
                newDate = GetLastDateInMonth(PassedDate)
                While newDate.DayOfWeek.ToString <> weekdayName
                    newDate = newDate.AddDays(-1)
                End While
            Case Else
                newDate = GetFirstDateInMonth(PassedDate)
                While newDate.DayOfWeek.ToString <> weekdayName
                    newDate = newDate.AddDays(1)
                End While
                newDate = newDate.AddDays((WeekWithinMonth - 1) * 7)
        End Select

        returnValue = newDate

        ' return date
        Return returnValue
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetWorkdaysInMonth (Public Function)
    '
    ' Arguments:    PassedDate -    Date to use to count number of workdays in month
    '
    ' Results:      Returns number of workdays in the month
    '------------------------------------------------------------------------------
    Public Function GetWorkdaysInMonth(ByVal PassedDate As Date) As Integer

        ' declare and instantiate variables
        Dim numWorkdays As Integer = 0
        Dim currentDate As New C_Date(GetFirstDateInMonth(PassedDate))

        ' loop until it's no longer in the same month as the passed date
        ' pseudocode:
        '               if day is a workday, increment number of workdays
        '               continue adding days and testing; falls out of loop once last day of current month is acted upon
        Do
            If currentDate.IsOnSaturday = False AndAlso currentDate.IsOnSunday = False Then
                numWorkdays += 1
            End If
            currentDate.AddDays(1)
        Loop While currentDate.BaseDate.Month = PassedDate.Month

        ' return number of workdays
        Return numWorkdays
    End Function

    '------------------------------------------------------------------------------
    ' Method:  GetYearsAndMonths (Public Function)
    '
    ' Arguments:    TotalMonths
    '
    ' Results:      Return years and months representation of months
    '------------------------------------------------------------------------------
    Public Function GetYearsAndMonths(ByVal TotalMonths As Decimal) As String

        ' declare variables
        Dim moMonths As Decimal = 0
        Dim moYears As Decimal = 0
        Dim lString As New C_StringBuilder

        ' get months and pluralize
        moMonths = TotalMonths Mod 12
        moYears = TotalMonths - moMonths

        With lString

            .AppendString(TotalMonths.ToString)
            .AppendString(" months ")

            ' calculate years
            If moYears > 0 Then
                moYears /= 12
                .AppendString("(")
                .AppendString(moYears.ToString & " year")
                If moYears > 1 Then
                    .AppendString("s")
                End If
                If moMonths > 0 Then
                    .AppendString(" " & moMonths.ToString & " month")
                End If
                If moMonths > 1 Then
                    .AppendString("s")
                End If
                .AppendString(")")
            End If

        End With

        ' return value
        Return lString.FullText
    End Function

    '------------------------------------------------------------------------------
    ' Method:  BuildADate (Private Function)
    '
    ' Arguments:    DateMonth - Month (1-based)
    '               DateDay - Day
    '               DateYear - Year
    '
    ' Results:      Returns date or system.datetime.minvalue if error
    '------------------------------------------------------------------------------
    Private Function BuildADate(ByVal DateMonth As String, ByVal DateDay As String, ByVal DateYear As String) As Date
        Try
            Return New Date(CInt(DateYear), CInt(DateMonth), CInt(DateDay))
        Catch ex As Exception
            Return System.DateTime.MinValue
        End Try

    End Function

End Class
