''' <summary>
''' The sort dates of the holidays assigned to an income or a bill, for every year the projection
''' covers plus the year before and after it, so that a date moved off a holiday near either end is
''' still checked. The list is in date order.
''' </summary>
Public Class C_Get_Holidays

    Private moProjectionHolidays As New List(Of String)

    Public Sub New(ByVal Income As C_Income, ByVal ProjectionDates As C_Projection_Dates)
        GetHolidays(Income.Holidays, ProjectionDates)
    End Sub

    Public Sub New(ByVal Bill As C_Bill, ByVal ProjectionDates As C_Projection_Dates)
        GetHolidays(Bill.Holidays, ProjectionDates)
    End Sub

    Private Sub GetHolidays(ByVal HolidayKeys As List(Of String), ByVal ProjectionDates As C_Projection_Dates)

        If HolidayKeys Is Nothing OrElse HolidayKeys.Count <= 0 Then Exit Sub

        Dim oHolidays As New C_Holidays(gtApp_Holiday_Events_Path)
        Dim oInterpreter As New C_Pattern_Interpreter
        Dim iYears() As Integer = ProjectionDates.ProjectionYears

        For Each oHoliday As C_Holiday In oHolidays.Items
            If HolidayKeys.Contains(oHoliday.Key) Then
                For iYear As Integer = iYears(0) - 1 To iYears(iYears.Length - 1) + 1
                    For Each tDate As String In oInterpreter.ObservedDates(oHoliday.Pattern, oHoliday.NumberDays, oHoliday.ObserveOnWeekend, iYear)
                        If Not moProjectionHolidays.Contains(tDate) Then moProjectionHolidays.Add(tDate)
                    Next
                Next
            End If
        Next

        moProjectionHolidays.Sort()

    End Sub

    Public ReadOnly Property ProjectionHolidays() As List(Of String)
        Get
            Return moProjectionHolidays
        End Get
    End Property

End Class
