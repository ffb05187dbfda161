''' <summary>
''' A monthly schedule: the Nth day, the Nth workday or the Nth weekday (ordinal) of the month,
''' either every M months or in the checked months. An Nth value of 0 means "Last".
''' OrdinalSelectionPattern holds the weekday as filled by C_Populate_Pattern_Tabs: 3 (Sunday)
''' to 9 (Saturday).
''' </summary>
Public Class C_MonthlyPattern

    Private mbaMonths(11) As Boolean
    Private meMonthlyProgressionPattern As M_Enums.MonthlyProgression = M_Enums.MonthlyProgression.EveryNMonths
    Private meTypeOfPattern As M_Enums.TypeOfMonthlyPattern = M_Enums.TypeOfMonthlyPattern.NthDay
    Private miaNthValue() As Integer = {1}
    Private miEveryMMonths As Integer = 1
    Private miOrdinalSelectionPattern As Integer = 3
    Private mtErrorMsg As String = String.Empty

    ''' <summary>
    ''' Sort dates of the pattern that fall from StartDate through EndDate, in ascending order,
    ''' for the Nth value at NthIndex. Every M months counts from the month of StartDate.
    ''' </summary>
    Public Function GetDatesInRange(ByVal StartDate As Date, ByVal EndDate As Date, Optional ByVal NthIndex As Integer = 0) As List(Of String)

        Dim loDates As New List(Of String)
        Dim loDM As New C_DateMethods
        Dim loDP As New C_DateProperties
        Dim ltStart As String = loDP.SortDateString(StartDate)
        Dim ltEnd As String = loDP.SortDateString(EndDate)
        Dim ldMonth As Date = loDM.GetFirstDateInMonth(StartDate)
        Dim liStep As Integer = 1
        If meMonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths AndAlso miEveryMMonths > 1 Then liStep = miEveryMMonths

        Do While loDP.SortDateString(ldMonth) <= ltEnd
            If meMonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths OrElse mbaMonths(ldMonth.Month - 1) Then
                Dim ltDate As String = loDP.SortDateString(DateInMonth(ldMonth, meTypeOfPattern, miaNthValue(NthIndex), miOrdinalSelectionPattern))
                If ltDate >= ltStart AndAlso ltDate <= ltEnd Then loDates.Add(ltDate)
            End If
            ldMonth = ldMonth.AddMonths(liStep)
        Loop

        Return loDates

    End Function

    ''' <summary>
    ''' The date in the month of AnyDayInMonth for the pattern type. A day past the month's end
    ''' gives the last day, and a workday count past the month's workdays gives the last workday.
    ''' </summary>
    Friend Shared Function DateInMonth(ByVal AnyDayInMonth As Date, ByVal TypeOfPattern As M_Enums.TypeOfMonthlyPattern, _
                                       ByVal NthValue As Integer, ByVal OrdinalSelectionPattern As Integer) As Date
        Dim loDM As New C_DateMethods
        Select Case TypeOfPattern
            Case M_Enums.TypeOfMonthlyPattern.NthWorkday
                If NthValue <= 0 OrElse NthValue > loDM.GetWorkdaysInMonth(AnyDayInMonth) Then
                    Return loDM.GetLastWorkdayInMonth(AnyDayInMonth)
                End If
                Return loDM.GetNthWorkdayInMonth(AnyDayInMonth, NthValue)
            Case M_Enums.TypeOfMonthlyPattern.Ordinal
                Return loDM.GetNthWeekdayInMonth(AnyDayInMonth, OrdinalSelectionPattern - 2, NthValue)
            Case Else
                If NthValue <= 0 OrElse NthValue > loDM.GetDaysInMonth(AnyDayInMonth) Then
                    Return loDM.GetLastDateInMonth(AnyDayInMonth)
                End If
                Return New Date(AnyDayInMonth.Year, AnyDayInMonth.Month, NthValue)
        End Select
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

    Public Property EveryMMonths() As Integer
        Get
            Return miEveryMMonths
        End Get
        Set(ByVal value As Integer)
            miEveryMMonths = value
        End Set
    End Property

    Public Property MonthlyProgressionPattern() As M_Enums.MonthlyProgression
        Get
            Return meMonthlyProgressionPattern
        End Get
        Set(ByVal value As M_Enums.MonthlyProgression)
            meMonthlyProgressionPattern = value
        End Set
    End Property

    ''' <summary>
    ''' Months(0) is January.
    ''' </summary>
    Public Property Months() As Boolean()
        Get
            Return mbaMonths
        End Get
        Set(ByVal value As Boolean())
            mbaMonths = value
        End Set
    End Property

    Public Property NthValue() As Integer()
        Get
            Return miaNthValue
        End Get
        Set(ByVal value As Integer())
            miaNthValue = value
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

    Public Property TypeOfPattern() As M_Enums.TypeOfMonthlyPattern
        Get
            Return meTypeOfPattern
        End Get
        Set(ByVal value As M_Enums.TypeOfMonthlyPattern)
            meTypeOfPattern = value
        End Set
    End Property

End Class
