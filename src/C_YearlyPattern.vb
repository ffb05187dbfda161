''' <summary>
''' A yearly schedule: in SelectedMonth (1 to 12), the Nth day, the Nth workday or the Nth
''' weekday (ordinal), every Y years. An Nth value of 0 means "Last".
''' </summary>
Public Class C_YearlyPattern

    Private meTypeOfPattern As M_Enums.TypeOfYearlyPattern = M_Enums.TypeOfYearlyPattern.NthDay
    Private miEveryYYears As Integer = 1
    Private miNthValue As Integer = 1
    Private miOrdinalSelectionPattern As Integer = 3
    Private miSelectedMonth As Integer = 1
    ''' <summary>
    ''' Not serialized; an empty message means no error, and AnError is True for any non-empty text.
    ''' </summary>
    Private mtErrorMsg As String = String.Empty

    ''' <summary>
    ''' Sort dates of the pattern from StartDate through EndDate in ascending order. Every Y
    ''' years counts from the year of StartDate.
    ''' </summary>
    Public Function GetDatesInRange(ByVal StartDate As Date, ByVal EndDate As Date) As List(Of String)

        Dim loDates As New List(Of String)
        Dim loDP As New C_DateProperties
        Dim ltStart As String = loDP.SortDateString(StartDate)
        Dim ltEnd As String = loDP.SortDateString(EndDate)
        ' An EveryYYears of 0 or less is treated as 1, so the year loop always moves forward.
        Dim liStep As Integer = Math.Max(1, miEveryYYears)
        Dim leType As M_Enums.TypeOfMonthlyPattern

        ' Maps the yearly type onto the monthly type so that C_MonthlyPattern.DateInMonth does the
        ' per-month work; any other yearly type is treated as NthDay.
        Select Case meTypeOfPattern
            Case M_Enums.TypeOfYearlyPattern.NthWorkday : leType = M_Enums.TypeOfMonthlyPattern.NthWorkday
            Case M_Enums.TypeOfYearlyPattern.Ordinal : leType = M_Enums.TypeOfMonthlyPattern.Ordinal
            Case Else : leType = M_Enums.TypeOfMonthlyPattern.NthDay
        End Select

        ' With EveryYYears 2 and a range covering five calendar years, the loop visits the first,
        ' third and fifth years only.
        For liYear As Integer = StartDate.Year To EndDate.Year Step liStep
            ' SelectedMonth must be 1 to 12, or building the first day of the month throws.
            Dim ltDate As String = loDP.SortDateString(C_MonthlyPattern.DateInMonth(New Date(liYear, miSelectedMonth, 1), leType, miNthValue, miOrdinalSelectionPattern))
            ' The date found in the first or last year can fall outside the range, for example
            ' earlier in the start year than StartDate, so each candidate is checked against the
            ' range before it is kept.
            If ltDate >= ltStart AndAlso ltDate <= ltEnd Then loDates.Add(ltDate)
        Next

        Return loDates

    End Function

    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property AnError() As Boolean
        Get
            Return mtErrorMsg.Length > 0
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property ErrorMsg() As String
        Get
            Return mtErrorMsg
        End Get
        Set(ByVal value As String)
            mtErrorMsg = value
        End Set
    End Property

    Public Property EveryYYears() As Integer
        Get
            Return miEveryYYears
        End Get
        Set(ByVal value As Integer)
            miEveryYYears = value
        End Set
    End Property

    Public Property NthValue() As Integer
        Get
            Return miNthValue
        End Get
        Set(ByVal value As Integer)
            miNthValue = value
        End Set
    End Property

    Public Property OrdinalSelectionPattern() As Integer
        Get
            Return miOrdinalSelectionPattern
        End Get
        Set(ByVal value As Integer)
            miOrdinalSelectionPattern = value
        End Set
    End Property

    Public Property SelectedMonth() As Integer
        Get
            Return miSelectedMonth
        End Get
        Set(ByVal value As Integer)
            miSelectedMonth = value
        End Set
    End Property

    Public Property TypeOfPattern() As M_Enums.TypeOfYearlyPattern
        Get
            Return meTypeOfPattern
        End Get
        Set(ByVal value As M_Enums.TypeOfYearlyPattern)
            meTypeOfPattern = value
        End Set
    End Property

End Class
