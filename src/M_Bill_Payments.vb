''' <summary>
''' The tests the projection uses to find a projected bill payment already recorded in the payments
''' file, so it is not projected again.
''' </summary>
Public Module M_Bill_Payments

    ''' <summary>
    ''' True when the recorded payment is the one due on the projected payment's date.
    ''' </summary>
    Public Function PresentBillPayment(ByVal Payment As C_Payment, ByVal ProjectedAmount As Decimal, ByVal ProjectedSortDate As String) As Boolean
        Return Payment.PaymentSortDate = ProjectedSortDate
    End Function

    ''' <summary>
    ''' True when the recorded payment is due on or after the projected payment's date and is not
    ''' zero.
    ''' </summary>
    Public Function NotZeroAfterBillPayment(ByVal Payment As C_Payment, ByVal ProjectedAmount As Decimal, ByVal ProjectedSortDate As String) As Boolean
        Return Payment.PaymentSortDate >= ProjectedSortDate AndAlso Payment.PaymentAmount <> 0D
    End Function

End Module
