''' <summary>
''' The annual interest rate of a loan from its amount, its monthly payment and the number of
''' payments: twelve times the monthly rate that Rate finds.
''' </summary>
Public Class F_Loan_Interest_Rate

    ''' <summary>
    ''' One helper handles both keystroke checks and paste checks for the three input boxes.
    ''' </summary>
    Private moNT As New C_NumericTextbox

    Private Sub F_Loan_Interest_Rate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+V is checked only in the three inputs, picked by control name; renaming one of them
        ' drops its paste check.
        If e.Control Then
            If e.KeyCode = Keys.V Then
                Select Case Me.ActiveControl.Name
                    Case "txtLoanAmount", "txtPayment", "txtNumberOfPayments"
                        moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
                End Select
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            ' Escape closes without setting DialogResult.
            Me.Close()
        End If
    End Sub

    Private Sub F_Loan_Interest_Rate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbDueAt.Items.Clear()
        cmbDueAt.Items.Add("Interval Beginning")
        cmbDueAt.Items.Add("Interval End")
        ' Index 1 (Interval End) is the default, matching EndOfPeriod in DoCalculation; only index
        ' 0 switches to BegOfPeriod.
        cmbDueAt.SelectedIndex = 1
    End Sub

    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoanAmount.TextChanged, txtPayment.TextChanged,
        txtNumberOfPayments.TextChanged, rdoMonths.CheckedChanged, rdoYears.CheckedChanged, cmbDueAt.SelectedIndexChanged

        ' Any change to an input clears the result and disables Copy, so a shown rate always
        ' matches the current inputs.
        txtCalculatedValue.Text = String.Empty
        btnCopy.Enabled = False
    End Sub

    Private Sub btnCalculate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        DoCalculation()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' The rate is copied together with the text of lblPerYear.
        CopyToClipboard(txtCalculatedValue.Text & " " & lblPerYear.Text, "")
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoanAmount.GotFocus, txtPayment.GotFocus, txtNumberOfPayments.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLoanAmount.KeyDown, txtPayment.KeyDown, txtNumberOfPayments.KeyDown
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub

    Private Sub MoneyLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoanAmount.LostFocus, txtPayment.LostFocus
        With CType(sender, TextBox)
            ' Reformats the amount to two decimals on leaving the box; an empty box stays empty.
            If .TextLength > 0 Then .Text = MoneyFormat(DecimalFromText(.Text), True, 2, False)
        End With
    End Sub

    Private Function DoCalculation() As Boolean
        Dim lcLoanAmount As Decimal = DecimalFromText(txtLoanAmount.Text)
        If lcLoanAmount <= 0 Then
            DisplayError("A loan amount more than zero is required", "Error", False)
            txtLoanAmount.Focus()
            Return False
        End If

        Dim lcPayment As Decimal = DecimalFromText(txtPayment.Text)
        If lcPayment <= 0 Then
            DisplayError("A payment more than zero is required", "Error", False)
            txtPayment.Focus()
            Return False
        End If

        Dim lcNumberOfPayments As Decimal = DecimalFromText(txtNumberOfPayments.Text)
        If lcNumberOfPayments <= 0 Then
            DisplayError("A number of payments more than zero is required", "Error", False)
            txtNumberOfPayments.Focus()
            Return False
        End If
        ' A count in years becomes months, since the payment is monthly.
        If rdoYears.Checked Then lcNumberOfPayments *= 12

        Dim leDueAt As DueDate = DueDate.EndOfPeriod
        If cmbDueAt.SelectedIndex = 0 Then leDueAt = DueDate.BegOfPeriod

        Dim ldRate As Double
        Try
            ' The loan is passed as a negative present value against positive payments, with
            ' future value 0. The monthly rate is turned into an annual percent. Example: 1000
            ' repaid by 12 payments of 100 gives about 2.92% a month, about 35.1.
            ldRate = Rate(CDbl(lcNumberOfPayments), CDbl(lcPayment), CDbl(-lcLoanAmount), 0, leDueAt) * 12 * 100
        Catch ex As Exception
            DisplayError("Calculation failed with given values", "Error", False)
            Return False
        End Try

        ' Rounded to three places and shown with three decimals. Copy is enabled only once a
        ' result is in place.
        txtCalculatedValue.Text = MoneyFormat(CDec(Math.Round(ldRate, 3)), True, 3, False)
        btnCopy.Enabled = True
        Return True
    End Function

End Class
