''' <summary>
''' The hours scheduled on one day (SortDate) of a week for an hourly income, entered in
''' F_WeeklySchedule. They replace the income's normal HoursPerDay for that day.
''' </summary>
Public Class C_Weeks_Hours

    Private mcOvertimeHours As Decimal = 0D
    Private mcOvertimeMultiplier As Decimal = 1.5D
    Private mcRegularHours As Decimal = 0D
    Private mtIncomeKey As String = String.Empty
    Private mtSortDate As String = String.Empty

    Public Property IncomeKey() As String
        Get
            Return mtIncomeKey
        End Get
        Set(ByVal value As String)
            mtIncomeKey = value
        End Set
    End Property

    Public Property OvertimeHours() As Decimal
        Get
            Return mcOvertimeHours
        End Get
        Set(ByVal value As Decimal)
            mcOvertimeHours = value
        End Set
    End Property

    Public Property OvertimeMultiplier() As Decimal
        Get
            Return mcOvertimeMultiplier
        End Get
        Set(ByVal value As Decimal)
            mcOvertimeMultiplier = value
        End Set
    End Property

    Public Property RegularHours() As Decimal
        Get
            Return mcRegularHours
        End Get
        Set(ByVal value As Decimal)
            mcRegularHours = value
        End Set
    End Property

    Public Property SortDate() As String
        Get
            Return mtSortDate
        End Get
        Set(ByVal value As String)
            mtSortDate = value
        End Set
    End Property

End Class
