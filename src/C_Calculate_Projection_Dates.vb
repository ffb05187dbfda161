''' <summary>
''' The projection's column dates for the number of months, counted from the projection base
''' date (the day after the last bills-paid period, or the current date). Without Months the
''' Spreadsheet Months setting is used.
''' </summary>
Public Class C_Calculate_Projection_Dates

    Private moProjectionDates As C_Projection_Dates

    Public Sub New(Optional ByVal Months As Integer = -1)

        If Months < 0 Then Months = Convert.ToInt32(LocalINIValues.ProjectionMonths)
        moProjectionDates = New C_Projection_Dates(Months, goProjectionBaseDate.BaseDate)

    End Sub

    Public ReadOnly Property ProjectionDates() As C_Projection_Dates
        Get
            Return moProjectionDates
        End Get
    End Property

End Class
