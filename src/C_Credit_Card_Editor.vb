''' <summary>
''' Validates the name and statement dates on a credit card form, returning True when the input
''' passes. Otherwise it calls DisplayError and focuses the control at fault.
''' </summary>
Public Class C_Credit_Card_Editor

    Public Function NameOK(ByRef Name As TextBox) As Boolean
        Name.Text = Name.Text.Trim

        If Name.TextLength <= 0 Then
            DisplayError("A Name is required", "Error", False)
            Name.Focus()
            NameOK = False
        Else
            NameOK = True
        End If

    End Function

    Public Function StatementOK(ByRef ClosingDate As DateTimePicker,
                                ByRef PaymentDueDate As DateTimePicker) As Boolean
        ' Returns True if OK (No errors)
        Dim loDates As New C_DateMethods

        Dim ltClosingDate As String = loDates.DateString(ClosingDate.Value)
        Dim ltPaymentDueDate As String = loDates.DateString(PaymentDueDate.Value)

        ' The dates are compared as the strings DateString returns, and equal dates fail, so the
        ' closing date must fall strictly before the due date.
        If ltClosingDate >= ltPaymentDueDate Then
            DisplayError("The statment closing date must be before the payment due date", "Error", False)
            ClosingDate.Focus()
            Return False
        End If

        If ltPaymentDueDate < loDates.DateString(goCurrentDate.BaseDate) Then
            ' A past due date only warns: if UserIsSerious returns True, the check still passes.
            If Not UserIsSerious("The payment due date is past due", "Due Date", True, False) Then
                PaymentDueDate.Focus()
                Return False
            End If
        End If

        Return True

    End Function
End Class
