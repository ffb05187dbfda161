Option Explicit On

Public Class C_Date

#Region "Declarations"
    Private maBaseDate As New Date
    Private Const strZERO As String = "0"
#End Region

#Region "Constructors"
    '------------------------------------------------------------------------------
    ' Constructor:  Use this constructor for today's date
    '
    ' Arguments:    none
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub New()
        maBaseDate = Date.Now
    End Sub

    '------------------------------------------------------------------------------
    ' Constructor:  Use this constructor to pass in a specific date
    '
    ' Arguments:    BaseDate -      Date to use
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub New(ByVal BaseDate As Date)
        maBaseDate = Date.Now
        maBaseDate = BaseDate
    End Sub

    '------------------------------------------------------------------------------
    ' Constructor:  Use this constructor to pass in a sort date as a string
    '
    ' Arguments:    SortDate -  sort date to use
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub New(ByVal SortDate As String)
        maBaseDate = Date.Now
        Dim lDateMethods As New C_DateMethods
        maBaseDate = lDateMethods.BuildDate(SortDate.Substring(4, 2), SortDate.Substring(6), SortDate.Substring(0, 4))
    End Sub
#End Region

#Region "Public Methods/Functions"

#Region "Object Methods"

    '------------------------------------------------------------------------------
    ' Method:  AddDays
    '
    ' Arguments:    NbrDays -   How many days to add
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub AddDays(ByVal NbrDays As Integer)
        maBaseDate = maBaseDate.AddDays(NbrDays)
    End Sub

    '------------------------------------------------------------------------------
    ' Method:  AddDays
    '
    ' Arguments:    NbrDays -   How many days to add
    '               HolidaySortDates -  List of holidays to not count as workdays
    '               OnWeekend  -    What to do when landing on a weekend
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub AddDays(ByVal NbrDays As Integer, ByVal HolidaySortDates As List(Of String), ByVal OnWeekend As OnWeekendAction)

        Dim lDateMethods As New C_DateMethods

        ' establish year modifier
        Dim yearMod As Integer = Math.Sign(NbrDays)

        For imndx As Integer = 1 To Math.Abs(NbrDays)

            AddDays(yearMod)

            ' loop while maBaseDate is on a weekend or holiday
            While maBaseDate.DayOfWeek = DayOfWeek.Saturday OrElse _
                  maBaseDate.DayOfWeek = DayOfWeek.Sunday OrElse _
                  HolidaySortDates.Contains(lDateMethods.ConvertToSortDate(maBaseDate))
                Select Case OnWeekend
                    Case OnWeekendAction.ThatDay
                        Exit While
                    Case OnWeekendAction.WorkdayAfter
                        ' counting back, a weekend or holiday passed on the way counts; only the last day moves to the workday after
                        If yearMod < 0 AndAlso imndx < Math.Abs(NbrDays) Then Exit While
                        AddDays(1)
                        ' loop will check this date to see if it should be a workdar or not
                    Case OnWeekendAction.WorkdayBefore
                        ' counting forward, a weekend or holiday passed on the way counts; only the last day moves to the workday before
                        If yearMod > 0 AndAlso imndx < Math.Abs(NbrDays) Then Exit While
                        AddDays(-1)
                        ' loop will check this date to see if it should be a workdar or not
                    Case Else
                        Exit While
                End Select

                ' loop will check this date to see if it should be a workdar or not
            End While
        Next

    End Sub

    '------------------------------------------------------------------------------
    ' Method:  AddWorkdays
    '
    ' Arguments:    NbrWorkdays -   How many workdays to add
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub AddWorkdays(ByVal NbrWorkdays As Integer)

        Dim days As Integer = 1
        If NbrWorkdays < 0 Then
            days = days * -1
            NbrWorkdays = NbrWorkdays * -1
        End If

        While NbrWorkdays <> 0

            maBaseDate = maBaseDate.AddDays(days)
            Select Case maBaseDate.DayOfWeek
                Case DayOfWeek.Saturday, DayOfWeek.Sunday
                Case Else
                    If days < 0 Then
                        NbrWorkdays += days
                    Else
                        NbrWorkdays -= days
                    End If
            End Select

        End While

    End Sub

    '------------------------------------------------------------------------------
    ' Method:  AddWorkdays
    '
    ' Arguments:    NbrWorkdays -   How many workdays to add
    '               HolidaySortDates -  List of holidays to not count as workdays
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub AddWorkdays(ByVal NbrWorkdays As Integer, ByVal HolidaySortDates As List(Of String))

        ' establish year modifier
        Dim days As Integer = 1
        If NbrWorkdays < 0 Then
            days = days * -1
            NbrWorkdays = NbrWorkdays * -1
        End If

        ' create date methods object
        Dim lDateMethods As New C_DateMethods

        ' loop for number of workdays
        While NbrWorkdays <> 0

            ' add days
            maBaseDate = maBaseDate.AddDays(days)

            ' if date is a workday, decrement number of workdays due to the day
            If (maBaseDate.DayOfWeek <> DayOfWeek.Saturday AndAlso _
                maBaseDate.DayOfWeek <> DayOfWeek.Sunday) AndAlso _
                HolidaySortDates.Contains(lDateMethods.ConvertToSortDate(maBaseDate)) = False Then
                NbrWorkdays -= 1
            End If
        End While
    End Sub

    '------------------------------------------------------------------------------
    ' Method: AddWeeks
    '
    ' Arguments:    NbrWeeks -  Number of weeks to add to the current date
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub AddWeeks(ByVal NbrWeeks As Integer)
        AddDays(NbrWeeks * 7)
    End Sub

    '------------------------------------------------------------------------------
    ' Method: AddWeeks
    '
    ' Arguments:    NbrWeeks -  Number of weeks to add to the current date
    '               HolidaySortDates -  List of holidays to not count as workdays
    '               OnWeekend  -    What to do when landing on a weekend
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub AddWeeks(ByVal NbrWeeks As Integer, ByVal HolidaySortDates As List(Of String), ByVal OnWeekend As OnWeekendAction)

        AddDays(NbrWeeks * 7)

        Dim lDateMethods As New C_DateMethods

        ' loop while maBaseDate is on a weekend or holiday
        While maBaseDate.DayOfWeek = DayOfWeek.Saturday OrElse _
              maBaseDate.DayOfWeek = DayOfWeek.Sunday OrElse _
              HolidaySortDates.Contains(lDateMethods.ConvertToSortDate(maBaseDate))

            Select Case OnWeekend
                Case OnWeekendAction.ThatDay
                    Exit While
                Case OnWeekendAction.WorkdayAfter
                    maBaseDate = maBaseDate.AddDays(1)
                Case OnWeekendAction.WorkdayBefore
                    maBaseDate = maBaseDate.AddDays(-1)
                Case Else
                    Exit While
            End Select

        End While

    End Sub

    '------------------------------------------------------------------------------
    ' Method: AddMonths
    '
    ' Arguments:    NbrMonths - Number of months to add to the current date
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub AddMonths(NbrMonths As Integer)
        maBaseDate = maBaseDate.AddMonths(NbrMonths)
    End Sub

    '------------------------------------------------------------------------------
    ' Method: AddMonths
    '
    ' Arguments:    NbrMonths -  Number of months to add to the current date
    '               HolidaySortDates -  List of holidays to not count as workdays
    '               OnWeekend  -    What to do when landing on a weekend
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub AddMonths(NbrMonths As Integer, ByVal HolidaySortDates As List(Of String), ByVal OnWeekend As OnWeekendAction)

        maBaseDate = maBaseDate.AddMonths(NbrMonths)

        Dim lDateMethods As New C_DateMethods

        ' loop while maBaseDate is on a weekend or holiday
        While maBaseDate.DayOfWeek = DayOfWeek.Saturday OrElse _
              maBaseDate.DayOfWeek = DayOfWeek.Sunday OrElse _
              HolidaySortDates.Contains(lDateMethods.ConvertToSortDate(maBaseDate))

            Select Case OnWeekend
                Case OnWeekendAction.ThatDay
                    Exit While
                Case OnWeekendAction.WorkdayAfter
                    maBaseDate = maBaseDate.AddDays(1)
                Case OnWeekendAction.WorkdayBefore
                    maBaseDate = maBaseDate.AddDays(-1)
                Case Else
                    Exit While
            End Select

        End While

    End Sub

    '------------------------------------------------------------------------------
    ' Method:  AddYears
    '
    ' Arguments:    NbrYears -  Number of years to add to the current date
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub AddYears(NbrYears As Integer)
        maBaseDate = maBaseDate.AddYears(NbrYears)
    End Sub

    '------------------------------------------------------------------------------
    ' Method:  AddYears
    '
    ' Arguments:    NbrYears -  Number of years to add to the current date
    '               HolidaySortDates -  List of holidays to not count as workdays
    '               OnWeekend  -    What to do when landing on a weekend
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub AddYears(NbrYears As Integer, ByVal HolidaySortDates As List(Of String), ByVal OnWeekend As OnWeekendAction)
        maBaseDate = maBaseDate.AddYears(NbrYears)

        Dim lDateMethods As New C_DateMethods

        ' loop while maBaseDate is on a weekend or holiday
        While maBaseDate.DayOfWeek = DayOfWeek.Saturday OrElse _
              maBaseDate.DayOfWeek = DayOfWeek.Sunday OrElse _
              HolidaySortDates.Contains(lDateMethods.ConvertToSortDate(maBaseDate))

            Select Case OnWeekend
                Case OnWeekendAction.ThatDay
                    Exit While
                Case OnWeekendAction.WorkdayAfter
                    maBaseDate = maBaseDate.AddDays(1)
                Case OnWeekendAction.WorkdayBefore
                    maBaseDate = maBaseDate.AddDays(-1)
                Case Else
                    Exit While
            End Select

        End While
    End Sub

    '------------------------------------------------------------------------------
    ' Method:  FindNextDay
    '
    ' Arguments:    NextDay - next day to find (going forward)
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub FindNextDay(ByVal NextDay As Integer)
        While maBaseDate.Day <> NextDay
            AddDays(1)
        End While
    End Sub

    '------------------------------------------------------------------------------
    ' Method:  FindPreviousDay
    '
    ' Arguments:    PreviousDay - Previous day to find (going backward)
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub FindPreviousDay(ByVal PreviousDay As Integer)
        While maBaseDate.Day <> PreviousDay
            AddDays(-1)
        End While
    End Sub

    '------------------------------------------------------------------------------
    ' Method:  SwitchToDay
    '
    ' Arguments:    TheDay - Day to get to
    '               GoForward - Go forward to get to the day, if not go backward
    '
    ' Results:      none
    '------------------------------------------------------------------------------
    Public Sub SwitchToDay(ByVal TheDay As DayOfWeek, Optional ByVal GoForward As Boolean = True)

        Dim mult As Integer = 1

        If Not GoForward Then mult = -1

        While maBaseDate.DayOfWeek <> TheDay
            maBaseDate = maBaseDate.AddDays(mult)
        End While
    End Sub

#End Region

#Region "Date Read/Writes"

    '------------------------------------------------------------------------------
    ' Method:  BaseDate (Read/Write)
    '
    ' Arguments:    none
    '
    ' Results:      Returns Date
    '------------------------------------------------------------------------------
    Public Property BaseDate() As Date
        Get
            Return maBaseDate
        End Get
        Set(ByVal value As Date)
            maBaseDate = value
        End Set
    End Property

#End Region

#Region "Date Read Onlys"

    '------------------------------------------------------------------------------
    ' Method:  DayInYear (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns day of year
    '------------------------------------------------------------------------------
    Public ReadOnly Property DayInYear() As Integer
        Get
            Return maBaseDate.DayOfYear
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  DayInWeek (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns day of week as DayOfWeek enumeration
    '------------------------------------------------------------------------------
    Public ReadOnly Property DayInWeek As DayOfWeek
        Get
            Return maBaseDate.DayOfWeek
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  DaysInMonth (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns number of days in the month
    '------------------------------------------------------------------------------
    Public ReadOnly Property DaysInMonth As Integer
        Get
            Return Date.DaysInMonth(maBaseDate.Year, maBaseDate.Month)
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  FiscalMonth (Read Only Function)
    '
    ' Arguments:    FirstFiscalMonth -  Specifies how fiscal year is set-up
    '               WeekWithinMonth - Specifies the week in month the fiscal year begins
    '               DayWithinWeek -     Specifies the day within week the fiscal year begins
    '
    ' Results:      Returns fiscal month
    '------------------------------------------------------------------------------
    Default Public ReadOnly Property FiscalMonth(ByVal FirstFiscalMonth As Integer, ByVal WeekWithinMonth As Integer, ByVal DayWithinWeek As Integer) As Integer
        Get
            ' variable declaration + object instantiation
            Dim fiscalMo As Integer
            Dim lDateProperties As New C_DateProperties
            Dim lFiscalYear As New C_FiscalYear
            Dim lFiscalMonth As New C_FiscalMonth
            Dim currentYear As Integer = maBaseDate.Year

            ' get date as a sort date string
            Dim currentSortDate As String = Me.SortDateString

            ' assign fiscal year parameters
            lFiscalYear.FirstFiscalMonth = FirstFiscalMonth
            lFiscalYear.WeekWithinMonth = WeekWithinMonth
            lFiscalYear.DayWithinWeek = DayWithinWeek

            Do While True

                ' set fiscal year
                lFiscalYear.FiscalYear = currentYear

                ' get fiscal month, if successful exit the do loop
                lFiscalMonth = lFiscalYear(maBaseDate)
                If Not lFiscalMonth Is Nothing Then
                    ' assign fiscal month
                    fiscalMo = lFiscalMonth.MonthInFiscalYear
                    Exit Do
                Else
                    ' set current sort date
                    If currentSortDate < lDateProperties.SortDateString(lFiscalYear.FirstMonthStartDate) Then

                        ' reset year
                        currentYear -= 1

                    Else

                        ' reset year
                        currentYear += 1

                    End If

                End If
            Loop
            ' return value
            Return fiscalMo
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  FiscalYea (Read Only Function)
    '
    ' Arguments:    FirstFiscalMonth -  Specifies how fiscal year is set-up
    '               WeekWithinMonth - Specifies the week in month the fiscal year begins
    '               DayWithinWeek -     Specifies the day within week the fiscal year begins
    '
    ' Results:      Returns FiscalYear
    '------------------------------------------------------------------------------
    Public ReadOnly Property FiscalYear(ByVal FirstFiscalMonth As Integer, ByVal WeekWithinMonth As Integer, ByVal DayWithinWeek As Integer) As Integer
        Get
            ' variable declaration + object instantiation
            Dim fiscalYr As Integer
            Dim lDateProperties As New C_DateProperties
            Dim lFiscalYear As New C_FiscalYear
            Dim currentYear As Integer = maBaseDate.Year

            ' get date as a sort date string
            Dim currentSortDate As String = Me.SortDateString

            ' assign fiscal year parameters
            lFiscalYear.FirstFiscalMonth = FirstFiscalMonth
            lFiscalYear.WeekWithinMonth = WeekWithinMonth
            lFiscalYear.DayWithinWeek = DayWithinWeek

            Do While True

                ' set fiscal year
                lFiscalYear.FiscalYear = currentYear

                ' check is current date is in range.  if so, assign year and exit the do loop
                If IsInDateRange(lFiscalYear.FirstMonthStartDate, lFiscalYear.LastMonthEndDate) Then
                    ' assign fiscal year
                    fiscalYr = currentYear
                    Exit Do
                Else
                    ' set current sort date
                    If currentSortDate < lDateProperties.SortDateString(lFiscalYear.FirstMonthStartDate) Then

                        ' reset year
                        currentYear -= 1

                    Else

                        ' reset year
                        currentYear += 1

                    End If

                End If
            Loop
            ' return value
            Return fiscalYr
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  IsInDateRange (Read Only Function)
    '
    ' Arguments:    StartDate - Start date
    '               EndDate - End date
    '
    ' Results:      Returns true if in date range.  False if not.
    '------------------------------------------------------------------------------
    Public ReadOnly Property IsInDateRange(ByVal StartDate As Date, ByVal EndDate As Date) As Boolean
        Get
            Dim lDateProperties As New C_DateProperties
            Dim baseSortDate As String = lDateProperties.SortDateString(maBaseDate)

            If baseSortDate >= lDateProperties.SortDateString(StartDate) AndAlso baseSortDate <= lDateProperties.SortDateString(EndDate) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  IsInDateRange (Read Only Function)
    '
    ' Arguments:    StartDate - Start date
    '               EndDate - End date
    '
    ' Results:      Returns true if in date range.  False if not.
    '------------------------------------------------------------------------------
    Public ReadOnly Property IsInDateRange(ByVal StartDate As String, ByVal EndDate As String) As Boolean
        Get
            Dim lDateProperties As New C_DateProperties
            Dim baseSortDate As String = lDateProperties.SortDateString(maBaseDate)

            If baseSortDate >= StartDate AndAlso baseSortDate <= EndDate Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  IsInLeapYear (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns true if date is in a leap year.  False if not.
    '------------------------------------------------------------------------------
    Public ReadOnly Property IsInLeapYear() As Boolean
        Get
            Return Date.IsLeapYear(maBaseDate.Year)
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  IsWorkday (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns true if date is a workday.  False if not.
    '------------------------------------------------------------------------------
    Public ReadOnly Property IsWorkday() As Boolean
        Get
            Select Case maBaseDate.DayOfWeek
                Case DayOfWeek.Sunday, DayOfWeek.Saturday
                    Return False
                Case Else
                    Return True
            End Select
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  IsOnSaturday (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns true if date is on a Saturday.  False if not.
    '------------------------------------------------------------------------------
    Public ReadOnly Property IsOnSaturday As Boolean
        Get
            Return maBaseDate.DayOfWeek = DayOfWeek.Saturday
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  IsOnSunday (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns true if date is on a Sunday.  False if not.
    '------------------------------------------------------------------------------
    Public ReadOnly Property IsOnSunday As Boolean
        Get
            Return maBaseDate.DayOfWeek = DayOfWeek.Sunday
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  JulianDate (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns julian date
    '------------------------------------------------------------------------------
    Public ReadOnly Property JulianDate As String
        Get
            Return maBaseDate.Year.ToString + Me.JulianDay
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  JulianDay (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns julian date
    '------------------------------------------------------------------------------
    Public ReadOnly Property JulianDay As String
        Get
            Return maBaseDate.DayOfYear.ToString.PadLeft(3, strZERO)
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  MonthName (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns month name
    '------------------------------------------------------------------------------
    Public ReadOnly Property MonthName As String
        Get
            Dim lDateProperties As New C_DateProperties
            Return lDateProperties.MonthName(maBaseDate.Month)
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  MonthNameAbbrev (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns abbreviated month name
    '------------------------------------------------------------------------------
    Public ReadOnly Property MonthNameAbbrev As String
        Get
            Dim lDateProperties As New C_DateProperties
            Return lDateProperties.MonthNameAbbrev(maBaseDate.Month)
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  MonthYear (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns month and year as mm/yyyy
    '------------------------------------------------------------------------------
    Public ReadOnly Property MonthYear As String
        Get
            Return maBaseDate.Month.ToString & gtDateSeparator & maBaseDate.Year.ToString
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  SortDateString (Read/Write)
    '
    ' Arguments:    SortDate -  Sort date to use
    '
    ' Results:      Returns (or sets) Sort date string
    '------------------------------------------------------------------------------
    Public Property SortDateString As String
        Get
            Dim lDateProperties As New C_DateProperties
            Return lDateProperties.SortDateString(maBaseDate)
        End Get
        Set(value As String)
            Dim lDateMethods As New C_DateMethods
            maBaseDate = lDateMethods.BuildDate(value.Substring(4, 2), value.Substring(6, 2), value.Substring(0, 4))
        End Set
    End Property

    '------------------------------------------------------------------------------
    ' Method:  WeekDayName (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns week day name
    '------------------------------------------------------------------------------
    Public ReadOnly Property WeekDayName As String
        Get
            Dim lDateProperties As New C_DateProperties
            Return lDateProperties.WeekdayName(Convert.ToInt32(maBaseDate.DayOfWeek) + 1)
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  WeekDayNameAbbrev (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns abbreviated week day name
    '------------------------------------------------------------------------------
    Public ReadOnly Property WeekDayNameAbbrev As String
        Get
            Dim lDateProperties As New C_DateProperties
            Return lDateProperties.WeekdayNameAbbrev(Convert.ToInt32(maBaseDate.DayOfWeek) + 1)
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:   WeekWithinMonth (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns week within month
    '------------------------------------------------------------------------------
    Public ReadOnly Property WeekWithinMonth As Integer
        Get
            Dim weekNum As Integer = 0
            Dim tempDay As Integer = maBaseDate.Day
            Do
                weekNum += 1
                tempDay -= 7
            Loop While tempDay > 0
            Return weekNum
        End Get
    End Property

    '------------------------------------------------------------------------------
    ' Method:  YearMonth (Read Only Function)
    '
    ' Arguments:    none
    '
    ' Results:      Returns year and month as YYYYmm
    '------------------------------------------------------------------------------
    Public ReadOnly Property YearMonth As String
        Get
            Return maBaseDate.Year.ToString + maBaseDate.Month.ToString.PadLeft(2, strZERO)
        End Get
    End Property

#End Region

#End Region

End Class
