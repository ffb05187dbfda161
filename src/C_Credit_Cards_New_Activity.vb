''' <summary>
''' Totals of a card's transactions that are not yet on a statement (C_Credit_Card.NewActivityAmount).
''' Refunds are positive amounts.
''' </summary>
Public Class C_Credit_Cards_New_Activity
    Public NewCharges As Decimal = 0D
    Public Refunds As Decimal = 0D
    Public RefundsLastStmt As Decimal = 0D
    Public RefundsNextStmt As Decimal = 0D
End Class
