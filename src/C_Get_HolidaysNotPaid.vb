''' <summary>
''' The holidays assigned to an hourly income are days off that the income does not pay.
''' </summary>
Public Class C_Get_HolidaysNotPaid

    Private moUnpaidHolidays As List(Of String)

    Public Sub New(ByVal Income As C_Income, ByVal ProjectionDates As C_Projection_Dates)
        moUnpaidHolidays = New C_Get_Holidays(Income, ProjectionDates).ProjectionHolidays
    End Sub

    Public ReadOnly Property DateIsUnpaidHoliday(ByVal SortDate As String) As Boolean
        Get
            Return moUnpaidHolidays.Contains(SortDate)
        End Get
    End Property

End Class
