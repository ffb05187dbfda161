''' <summary>
''' Applies each of the bill's amount changes to the already projected payments that fall in that
''' change's date range: the bill is projected again over the change's lifespan, and the payments
''' dated from the first through the last of those dates take the change's amount. Changes are
''' applied in start date order, so a later change wins on shared dates. The passed collection is
''' changed in place.
''' </summary>
Public Class C_Apply_Bill_Adjustments

    Private moProjectionPayments As C_Projection_Payments

    Public Sub New(ByVal Bill As C_Bill, _
                   ByVal ProjectionPayments As C_Projection_Payments, _
                   ByVal ProjectionDates As C_Projection_Dates)

        moProjectionPayments = ProjectionPayments

        For Each oAmountChange As C_Amount_Change In Bill.AmountChangeItems

            ' The bill's schedule over the change's lifespan only.
            Dim oChangeBill As New C_Bill
            With oChangeBill
                .TypeOfPattern = Bill.TypeOfPattern
                .Pattern = Bill.Pattern
                .OnWeekend = Bill.OnWeekend
                .Holidays = Bill.Holidays
                .PaymentLeadTime = Bill.PaymentLeadTime
                .LifeSpan = oAmountChange.LifeSpan
            End With

            Dim oChangePayments As C_Projection_Payments = (New C_Get_Projection_Payments(oChangeBill, ProjectionDates, False)).ProjectionPayments
            If oChangePayments.Count > 0 Then
                Dim tFirst As String = oChangePayments.Items(0).PaymentSortDate
                Dim tLast As String = oChangePayments.Items(oChangePayments.Count - 1).PaymentSortDate
                For Each oPayment As C_Projection_Payment In moProjectionPayments.Items
                    If oPayment.PaymentSortDate >= tFirst AndAlso oPayment.PaymentSortDate <= tLast Then
                        oPayment.PaymentAmount = oAmountChange.Amount
                    End If
                Next
            End If

        Next

    End Sub

    Public ReadOnly Property ProjectionPayments() As C_Projection_Payments
        Get
            Return moProjectionPayments
        End Get
    End Property

End Class
