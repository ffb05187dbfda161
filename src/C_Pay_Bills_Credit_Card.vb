''' <summary>
''' A bill paid with a credit card in Pay Bills, listed in the credit card payments checklist.
''' </summary>
Public Class C_Pay_Bills_Credit_Card
    Public Amount As Decimal = 0D
    Public AutoPayment As Boolean = False
    Public BillName As String = String.Empty
    Public CardName As String = String.Empty
    Public DueDate As Date
End Class
