''' <summary>
''' Picks the projector class that matches the bill's pattern type and keeps its result. An
''' unscheduled (Unpredictable) bill gives its unpaid unscheduled payments due in the payment range.
''' Any other pattern gives no payments.
''' </summary>
Public Class C_Get_Projection_Payments

    Private moProjectionPayments As New C_Projection_Payments

    Public Sub New(ByVal Bill As C_Bill, ByVal ProjectionDates As C_Projection_Dates, Optional ByVal SkipAdjustments As Boolean = False)

        Select Case Bill.TypeOfPattern
            Case M_Enums.PatternType.Weekly
                Dim oProject As New C_Project_Payment_Weekly
                oProject.Bill = Bill
                oProject.ProjectionDates = ProjectionDates
                oProject.DoProjection(SkipAdjustments)
                moProjectionPayments = oProject.ProjectionPayments
            Case M_Enums.PatternType.Monthly
                Dim oProject As New C_Project_Payment_Monthly
                oProject.Bill = Bill
                oProject.ProjectionDates = ProjectionDates
                oProject.DoProjection(SkipAdjustments)
                moProjectionPayments = oProject.ProjectionPayments
            Case M_Enums.PatternType.Yearly
                Dim oProject As New C_Project_Payment_Yearly
                oProject.Bill = Bill
                oProject.ProjectionDates = ProjectionDates
                oProject.DoProjection(SkipAdjustments)
                moProjectionPayments = oProject.ProjectionPayments
            Case M_Enums.PatternType.Unpredictable
                moProjectionPayments = Bill.UnscheduledPaymentsInDateRange(ProjectionDates.PaymentsStartDate, ProjectionDates.PaymentsEndDate())
        End Select

    End Sub

    Public ReadOnly Property ProjectionPayments() As C_Projection_Payments
        Get
            Return moProjectionPayments
        End Get
    End Property

End Class
