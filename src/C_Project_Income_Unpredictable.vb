''' <summary>
''' Takes the income's own unpredictable receipts that fall between the projection's income start
''' and end dates, and it fixes that list at construction.
''' </summary>
Public Class C_Project_Income_Unpredictable
    Private moProjectionIncomes As New C_Projection_Incomes

    Public Sub New(ByVal Income As C_Income, ByVal ProjectionDates As C_Projection_Dates)
        moProjectionIncomes = Income.UnpredictableIncomesInDateRange(ProjectionDates.IncomeStartDate, ProjectionDates.IncomeEndDate)
    End Sub

    Public ReadOnly Property ProjectionIncomes() As C_Projection_Incomes
        Get
            Return moProjectionIncomes
        End Get
    End Property
End Class
