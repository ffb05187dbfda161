''' <summary>
''' Drops the projected payments dated on or before the overdue date, the day before the first
''' payment column. The passed collection is changed in place.
''' </summary>
Public Class C_Remove_Payments_Past_Due

    Private moProjectionPayments As C_Projection_Payments

    Public Sub New(ByVal ProjectionPayments As C_Projection_Payments, ByVal OverdueDate As C_Date)

        moProjectionPayments = ProjectionPayments
        Dim tOverdue As String = OverdueDate.SortDateString
        moProjectionPayments.Items.RemoveAll(Function(x As C_Projection_Payment) x.PaymentSortDate <= tOverdue)

    End Sub

    Public ReadOnly Property ProjectionPayments() As C_Projection_Payments
        Get
            Return moProjectionPayments
        End Get
    End Property

End Class
