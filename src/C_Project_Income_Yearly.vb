''' <summary>
''' Projects receipts for an income on a yearly pattern. DoProjection fetches holidays, configures
''' the shared C_New_Projection_Income and runs BuildDatesForYearly once. The builder walks the
''' pattern dates from the income start to the income end date and applies the pay-date delay to
''' each. It passes each accepted date to the shared object and collects the receipts in
''' ProjectionIncomes.
''' </summary>
Public Class C_Project_Income_Yearly
    Private moIncome As C_Income
    Private moNewProjectionIncome As New C_New_Projection_Income
    Private moProjectionDates As C_Projection_Dates
    Private moProjectionIncomes As New C_Projection_Incomes
    Private moProjectionHolidays As New List(Of String)
#Region "Do Projection"
    Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)
        If moIncome.LifeSpan.StartDateSortString > moProjectionDates.IncomeEndDate.SortDateString Then Return

        Dim lxGetHolidays As New C_Get_Holidays(moIncome, moProjectionDates)
        moProjectionHolidays = lxGetHolidays.ProjectionHolidays
        lxGetHolidays = Nothing

        With moNewProjectionIncome
            .Income = moIncome
            .ProjectionDates = moProjectionDates
            .ProjectionHolidays = moProjectionHolidays
        End With


        BuildDatesForYearly()
        moNewProjectionIncome = Nothing
    End Sub
#End Region
#Region "Public Properties"
    Public WriteOnly Property Income() As C_Income
        Set(ByVal value As C_Income)
            moIncome = value
        End Set
    End Property
    Public WriteOnly Property ProjectionDates() As C_Projection_Dates
        Set(ByVal value As C_Projection_Dates)
            moProjectionDates = value
        End Set
    End Property
    Public ReadOnly Property ProjectionIncomes() As C_Projection_Incomes
        Get
            Return moProjectionIncomes
        End Get
    End Property
#End Region
#Region "Private Section"
    Private Sub BuildDatesForYearly()

        Dim lbNextMonth As Boolean = True
        Dim lxDates As New List(Of String)
        ' The list returned by GetDatesInRange replaces the new one and is used in the order
        ' returned. Unlike the monthly builder, this list is not sorted.
        lxDates = moIncome.YearlyPattern.GetDatesInRange(moIncome.LifeSpan.StartDate, moProjectionDates.IncomeEndDate.BaseDate)
        Dim lnNumberOccurances As Integer = 1

        Dim lxPayDate As New C_Date
        For Each ls In lxDates
            lxPayDate.SortDateString = ls
            AddPaycheckDelay(lxPayDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)

            If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.StopDate) AndAlso (lxPayDate.SortDateString >= moIncome.LifeSpan.StopDateSortString) Then Exit Sub

            ' lbNextMonth is never changed, so only pay dates the projection dates accept are
            ' offered to GetProjectionIncome. Rejected dates still use up an occurrence.
            If moProjectionDates(lxPayDate) = lbNextMonth Then
                If moNewProjectionIncome.GetProjectionIncome(lxPayDate.BaseDate) Then
                    moProjectionIncomes.Add(moNewProjectionIncome.NewProjectionIncome)
                    lnNumberOccurances += 1
                End If
            Else
                lnNumberOccurances += 1
            End If

            ' The counter starts at 1, so with an OccursTimes of 3, the loop ends after the third
            ' pattern date that is either rejected or received.
            If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes) AndAlso (lnNumberOccurances > moIncome.LifeSpan.OccursTimes) Then Exit Sub
        Next

    End Sub
#End Region
End Class
