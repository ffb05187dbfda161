''' <summary>
''' Works out how many payments it takes to repay a loan, given the loan amount, the payment per
''' period and a yearly rate, using the Visual Basic NPer function. The three input boxes filter
''' keystrokes and pasted text through the shared moNT helper, and the amount and payment boxes are
''' reformatted as money when they lose focus. Any edit to an input or to the due-at choice clears
''' the result box. Clicking the calculate picture runs DoCalculation, which checks the inputs and
''' fills the result box, and the copy picture puts that result on the clipboard.
''' </summary>
Public Class F_Loan_Number_Of_Payments

    ''' <summary>
    ''' One helper instance handles keystroke and paste filtering for all three input boxes.
    ''' </summary>
    Private moNT As New C_NumericTextbox

    Private Sub F_Loan_Number_Of_Payments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Intercept CTRL+V and clean up accordingly
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.V
                        ' Matching is by control name, so a renamed input box would no longer have
                        ' its pasted text cleaned up.
                        Select Case Me.ActiveControl.Name
                            Case "txtLoanAmount", "txtPayment", "txtRate"
                                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
                            Case Else
                        End Select
                    Case Else

                End Select
            Case Else
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Escape
                        e.SuppressKeyPress = True
                        Me.Close()
                    Case Else

                End Select
        End Select

    End Sub

    Private Sub F_Loan_Number_Of_Payments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Windows sometimes wipes these out
        Me.cmbDueAt.Items.Clear()

        Me.cmbDueAt.Items.Add("Interval Beginning")
        Me.cmbDueAt.Items.Add("Interval End")

        ' The item order must match the Select Case in DoCalculation, where index 0 means
        ' beginning of period and index 1 means end of period.
        Me.cmbDueAt.SelectedIndex = 1
    End Sub

    Private Sub ControlChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoanAmount.TextChanged, txtPayment.TextChanged, txtRate.TextChanged, cmbDueAt.SelectedIndexChanged
        'Reset the output value when anything changes that
        'could affect the calculation

        Me.txtCalculatedValue.Text = String.Empty
    End Sub

    Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        DoCalculation()
    End Sub

    Private Sub picCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoanAmount.GotFocus, txtPayment.GotFocus, txtRate.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLoanAmount.KeyDown, txtPayment.KeyDown, txtRate.KeyDown
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub

    ''' <summary>
    ''' txtRate is not wired here, so the rate keeps its typed text. An empty amount or payment box
    ''' becomes a formatted zero.
    ''' </summary>
    Private Sub TextboxLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoanAmount.LostFocus, txtPayment.LostFocus
        Dim loTXT As TextBox = CType(sender, TextBox)
        If loTXT.Text.Length > 0 Then
            loTXT.Text = MoneyFormat(DecimalFromText(loTXT.Text), True, 2, False)
        Else
            loTXT.Text = MoneyFormat(0, True, 2, False)
        End If
    End Sub

    Private Sub CopyIt()
        ' An empty result box, either before a calculation or after an input change, beeps and
        ' copies nothing.
        If txtCalculatedValue.Text.Length > 0 Then
            CopyToClipboard(txtCalculatedValue.Text, "")
        Else
            Beep()
        End If

        Me.lblLoanAmount.Focus()
    End Sub

    Private Function DoCalculation() As Boolean
        Dim lsRate As Decimal
        Dim lsLoan As Decimal
        Dim lsPayment As Decimal
        Dim lnPercent As Double
        Dim liDue As Microsoft.VisualBasic.DueDate

        DoCalculation = False

        lsLoan = DecimalFromText(Me.txtLoanAmount.Text)
        If lsLoan <= 0 Then
            DisplayError("A loan amount more than zero is required", "Error", False)
            Me.txtLoanAmount.Focus()
            Me.txtLoanAmount.SelectAll()
            Exit Function
        End If

        lsPayment = DecimalFromText(Me.txtPayment.Text)
        If lsPayment <= 0 Then
            DisplayError("A payment more than zero is required", "Error", False)
            Me.txtPayment.Focus()
            Me.txtPayment.SelectAll()
            Exit Function
        End If

        If Me.txtRate.TextLength <= 0 Then
            Me.txtRate.Text = "0"
        End If

        lsRate = DecimalFromText(Me.txtRate.Text)
        ' A rate above 1 is read as a percentage, so 6 becomes 0.06. A rate of exactly 1 stays a
        ' fraction and means 100%.
        If lsRate > 1 Then
            lsRate = lsRate / 100
        End If
        ' Converts the yearly rate to a monthly one, e.g. 0.06 / 12 = 0.005. The division stays
        ' in Decimal, so the monthly rate keeps full precision.
        lsRate = lsRate / 12

        ' If nothing is selected, liDue keeps its default value of 0, which is
        ' DueDate.EndOfPeriod.
        Select Case Me.cmbDueAt.SelectedIndex
            Case 0 : liDue = DueDate.BegOfPeriod
            Case 1 : liDue = DueDate.EndOfPeriod
        End Select

        lnPercent = 0
        Try
            ' The payment is negated for NPer's sign convention, where the loan received is
            ' positive and the payments made are negative. Example: with a loan of 1000, a payment
            ' of 100 and a rate of 0, NPer gives 10.
            lnPercent = NPer(lsRate, -lsPayment, lsLoan, 0, liDue)
        Catch ex As Exception
            DisplayError("Calculation failed with given values", "Error", False)
            Me.lblLoanAmount.Focus()
            Exit Function
        End Try

        ' The sign test is on the rounded count, so a result such as -0.4 rounds to 0 and passes.
        If CInt(Math.Round(lnPercent, 0, MidpointRounding.AwayFromZero)) < 0 Then
            DisplayError("The given values result in a negative number of payments", "Error", False)
            Me.lblLoanAmount.Focus()
            Exit Function
        End If

        ' The count is shown with zero decimal places. The True result marks success, although
        ' picCalculate_Click ignores it.
        Me.txtCalculatedValue.Text = MoneyFormat(CDec(lnPercent), True, 0, False)
        Me.lblLoanAmount.Focus()
        DoCalculation = True
    End Function
End Class
