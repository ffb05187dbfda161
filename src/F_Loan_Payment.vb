''' <summary>
''' Collects a loan amount, an annual rate and a payment count, and shows the rounded periodic
''' payment computed by the Financial Pmt function. Each input text box sends its keystrokes and
''' Ctrl+V pastes to the numeric validation object. Any change to an input, the years/months choice
''' or the due-at combo blanks the result, so a shown payment always matches the current inputs. The
''' calculate picture runs DoCalculation, which writes txtCalculatedValue only on success. The copy
''' picture puts that result on the clipboard only after it has been filled.
''' </summary>
Public Class F_Loan_Payment

    ' create a numeric validation object
    Private moNT As New C_NumericTextbox

    Private Sub F_Loan_Payment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+V is checked only while one of the three numeric boxes is active, and Escape closes
        ' the form whenever Ctrl is not held.
        Select Case True
            Case e.Control
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case Me.ActiveControl.Name
                            Case "txtLoanAmount", "txtRate", "txtNumberOfPayments"
                                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        Me.Close()
                End Select
        End Select
    End Sub

    Private Sub F_Loan_Payment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' initialize the interval indicator combo
        cmbDueAt.Items.Clear()
        cmbDueAt.Items.Add("Interval Beginning")
        cmbDueAt.Items.Add("Interval End")
        ' Index 1 makes end-of-interval payments the default, matching the Case 1 branch in
        ' DoCalculation.
        cmbDueAt.SelectedIndex = 1

    End Sub

#Region "Events"

    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoanAmount.TextChanged, txtNumberOfPayments.TextChanged, txtRate.TextChanged, rdoMonths.CheckedChanged, cmbDueAt.SelectedIndexChanged, rdoYears.CheckedChanged

        ' With the result blank, CopyIt beeps instead of copying until the payment is
        ' recalculated.
        txtCalculatedValue.Text = String.Empty

    End Sub

    Private Sub picCalculate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        DoCalculation()
    End Sub

    Private Sub picCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoanAmount.GotFocus, txtRate.GotFocus, txtNumberOfPayments.GotFocus
        ' Selecting the whole text means a new entry replaces the old one rather than appending to
        ' it.
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumberOfPayments.KeyDown, txtLoanAmount.KeyDown, txtRate.KeyDown
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub

    Private Sub txtLoanAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoanAmount.LostFocus
        If txtLoanAmount.Text.Length > 0 Then
            ' An empty box is rewritten as a formatted zero, so the amount field is never left
            ' blank once focus leaves it.
            txtLoanAmount.Text = MoneyFormat(DecimalFromText(txtLoanAmount.Text), True, 2, False)
        Else
            txtLoanAmount.Text = MoneyFormat(0D, True, 2, False)
        End If
    End Sub

#End Region

#Region "Helpers"

    Private Sub CopyIt()
        If txtCalculatedValue.Text.Length > 0 Then
            ' The label text is appended so the copied string carries its unit as well as the
            ' amount.
            CopyToClipboard(txtCalculatedValue.Text & " " & lblPerMonth.Text, "")
        Else
            Beep()
        End If
        lblLoanAmount.Focus()
    End Sub

    Private Function DoCalculation() As Boolean

        ' time to do the actual calculation

        Dim sngRate As Decimal
        Dim dblPmt As Double
        Dim dueAt As DueDate

        ' Every early exit below leaves the result False; only a non-negative payment returns
        ' True.
        DoCalculation = False

        Dim mintLoanAmount As Decimal = DecimalFromText(txtLoanAmount.Text)

        If mintLoanAmount <= 0 Then

            DisplayError("A loan amount more than zero is required", "Error", False)
            txtLoanAmount.Focus()
            txtLoanAmount.SelectAll()

            Exit Function

        End If

        ' A blank rate becomes zero, so the payment falls back to the loan amount spread evenly
        ' over the payments.
        If txtRate.TextLength <= 0 Then txtRate.Text = "0"

        sngRate = DecimalFromText(txtRate.Text)

        ' Entries above 1 count as percentages (6 becomes 0.06), while 1 or less is already taken
        ' as a fraction.
        If sngRate > 1 Then

            sngRate /= 100

        End If

        ' get the monthly rate from the annual one
        sngRate = sngRate / 12

        Dim mintNumberOfPayments As Decimal = DecimalFromText(txtNumberOfPayments.Text)

        If mintNumberOfPayments <= 0 Then

            DisplayError("A number of payments more than zero is required", "Error", False)
            txtNumberOfPayments.Focus()
            txtNumberOfPayments.SelectAll()

            Exit Function

        End If

        ' The term in years is turned into months so that it matches the monthly rate.
        If rdoYears.Checked Then mintNumberOfPayments *= 12

        Select Case cmbDueAt.SelectedIndex
            Case 0 ' beginning of period
                dueAt = DueDate.BegOfPeriod
            Case 1 ' end of period
                dueAt = DueDate.EndOfPeriod
        End Select

        Try

            ' The negated loan amount makes Pmt return a positive outflow. For 10000 at 6 over 5
            ' years, rate 0.005 and 60 payments give 193.33.
            dblPmt = Math.Round(Pmt(CDbl(sngRate), CDbl(mintNumberOfPayments), CDbl(-mintLoanAmount), 0, dueAt), 2)

        Catch exception As Exception

            DisplayError("Calculation failed with given values", "Error", False)
            lblLoanAmount.Focus()

            Exit Function

        End Try

        ' A negative result is reported as an error, and the result box stays blank.
        If dblPmt < 0 Then

            DisplayError("The given values result in a negative payment", "Error", False)
            lblLoanAmount.Focus()

        Else

            txtCalculatedValue.Text = MoneyFormat(CDec(dblPmt), True, 2, False)
            lblLoanAmount.Focus()

            Return True

        End If

    End Function

#End Region

End Class
