''' <summary>
''' Computes the level periodic payment on a loan that ends with a balloon amount still owing. It
''' works from a loan amount, a balloon amount, an annual rate and a payment count given in months
''' or years. Keystrokes and pastes in the four input boxes go through one C_NumericTextbox
''' instance. Any edit clears the shown result, so the result never describes old inputs. The
''' calculate picture box runs DoCalculation, which validates in a fixed order and writes the
''' formatted payment to txtCalculatedValue, and the copy picture box copies that text only when it
''' is present.
''' </summary>
Public Class F_Loan_Balloon_Loan_Payment
    Private moNT As New C_NumericTextbox

#Region " Key Processing "
    ''' <summary>
    ''' Ctrl+V goes to the numeric helper only when one of the four input boxes is active, so pasted
    ''' text can be checked. Escape without Ctrl closes the form and is suppressed so no control
    ''' also acts on it, and other keys are left alone.
    ''' </summary>
    Private Sub F_Loan_Balloon_Loan_Payment_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case Me.ActiveControl.Name
                            Case "txtLoanAmount", "txtBalloonAmount", "txtRate", "txtNumberOfPayments"
                                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
                        End Select
                End Select
            Case False
                Select Case e.KeyCode
                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        Me.Close()
                End Select
        End Select
    End Sub
#End Region

#Region " Event Processing "
    ''' <summary>
    ''' Because the result is cleared here, CopyIt beeps after any edit until the next successful
    ''' calculation.
    ''' </summary>
    Private Sub ControlChanged(sender As Object, e As System.EventArgs) Handles txtLoanAmount.TextChanged _
                , txtBalloonAmount.TextChanged, txtRate.TextChanged, txtNumberOfPayments.TextChanged
        '-----------------------------------------------------------------------------------------
        ' Clear any existing results when data is changed
        '-----------------------------------------------------------------------------------------
        txtCalculatedValue.Text = String.Empty
    End Sub

    Private Sub picCalculate_Click(sender As Object, e As System.EventArgs) Handles picCalculate.Click
        DoCalculation()
    End Sub

    Private Sub picCopy_Click(sender As System.Object, e As System.EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    ''' <summary>
    ''' Selecting all on entry lets a typed value replace the old one instead of being added to it.
    ''' </summary>
    Private Sub TextboxGotFocus(sender As Object, e As System.EventArgs) Handles txtLoanAmount.GotFocus, txtBalloonAmount.GotFocus _
                , txtRate.GotFocus, txtNumberOfPayments.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLoanAmount.KeyDown, txtBalloonAmount.KeyDown _
                , txtRate.KeyDown, txtNumberOfPayments.KeyDown
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub

    ''' <summary>
    ''' Only the two money boxes are reformatted on leaving, and the rate and payment count keep
    ''' their text as typed.
    ''' </summary>
    Private Sub TextboxLostFocus(sender As Object, e As System.EventArgs) Handles txtLoanAmount.LostFocus, txtBalloonAmount.LostFocus
        '-----------------------------------------------------------------------------------------
        ' Format the field
        '-----------------------------------------------------------------------------------------
        Dim lo_Sender As TextBox = DirectCast(sender, TextBox)

        ' An empty box becomes a formatted zero rather than staying blank.
        If lo_Sender.Text.Length <= 0 Then
            lo_Sender.Text = MoneyFormat(0, True, 2, False)
        Else
            lo_Sender.Text = MoneyFormat(DecimalFromText(lo_Sender.Text), True, 2, False)
        End If
    End Sub

#End Region

    Private Sub CopyIt()
        '-----------------------------------------------------------------------------------------
        ' Place the results on the clipboard
        '-----------------------------------------------------------------------------------------
        If txtCalculatedValue.Text.Length > 0 Then
            CopyToClipboard(txtCalculatedValue.Text, "")
        Else
            Beep()
        End If

        ' Focus moves to lblLoanAmount whether or not anything was copied, the same place
        ' DoCalculation leaves it.
        lblLoanAmount.Focus()
    End Sub

    ''' <summary>
    ''' The result is set to False first and only set True after the payment is shown, so every
    ''' early exit reports failure, though the click handler ignores the value. Checks run loan,
    ''' balloon, rate, then payment count, and each failure shows an error and focuses and selects
    ''' that box, so only the first problem is reported.
    ''' </summary>
    Private Function DoCalculation() As Boolean
        DoCalculation = False

        '-----------------------------------------------------------------------------------------
        ' Validation
        '-----------------------------------------------------------------------------------------
        Dim ldcLoanBalance As Decimal = DecimalFromText(txtLoanAmount.Text)
        Select Case ldcLoanBalance <= 0
            Case True
                DisplayError("A loan amount more than zero is required", "Error", False)
                Me.txtLoanAmount.Focus()
                Me.txtLoanAmount.SelectAll()
                Exit Function
        End Select

        Dim ldcBalloonBalance As Decimal = DecimalFromText(txtBalloonAmount.Text)
        Select Case ldcBalloonBalance <= 0
            Case True
                DisplayError("A balloon amount more than zero is required", "Error", False)
                Me.txtBalloonAmount.Focus()
                Me.txtBalloonAmount.SelectAll()
                Exit Function
            Case Else
                ' The balloon must be strictly below the loan, so equal amounts are rejected too.
                Select Case ldcBalloonBalance >= ldcLoanBalance
                    Case True
                        DisplayError("The balloon amount must be less than the loan amount", "Error", False)
                        Me.txtBalloonAmount.Focus()
                        Me.txtBalloonAmount.SelectAll()
                        Exit Function
                End Select
        End Select

        Dim ldcRate As Decimal

        ' An empty rate is written back as 0, so the box shows it and the zero-rate branch below
        ' is taken.
        If txtRate.TextLength <= 0 Then txtRate.Text = "0"
        ldcRate = DecimalFromText(txtRate.Text)
        ' Values above 1 are read as percentages and values up to 1 as fractions, so 6 and 0.06
        ' both mean six percent, while 1 itself means 100 percent.
        Select Case ldcRate > 1
            Case True
                ldcRate = ldcRate / 100 ' Convert percentage to a decimal
        End Select

        ' The yearly rate stays in Decimal for the divide. Example: 6 becomes 0.06 and then a
        ' monthly 0.005.
        ldcRate = ldcRate / 12 ' Convert to a monthly rate
        Dim ldcNumberOfPayments As Decimal = DecimalFromText(txtNumberOfPayments.Text)

        Select Case ldcNumberOfPayments <= 0
            Case True
                DisplayError("A number of payments more than zero is required", "Error", False)
                Me.txtNumberOfPayments.Focus()
                Me.txtNumberOfPayments.SelectAll()
                Exit Function
        End Select

        Select Case rdoYears.Checked
            Case True
                ' Example: 5 with years checked becomes 60 monthly payments.
                ldcNumberOfPayments *= 12 ' Convert to a number of monthly payments
        End Select


        ' The payment is held as a Decimal whichever branch computes it.
        Dim lsalPayment As Decimal
        '-----------------------------------------------------------------------------------------
        ' Calculate the payment
        '-----------------------------------------------------------------------------------------
        Try
            If ldcRate > 0 Then
                ' Discounts the balloon to present value and then amortises what remains. Example:
                ' a loan of 10000, a balloon of 4000, a monthly rate of 0.005 and 12 payments give
                ' (10000 - 3767.62) * 0.0860663, about 536.40.
                lsalPayment = (ldcLoanBalance - (ldcBalloonBalance / ((1 + ldcRate) ^ ldcNumberOfPayments))) * (ldcRate / (1 - ((1 + ldcRate) ^ (-ldcNumberOfPayments))))
            Else
                ' Reached when the monthly rate is zero or below. Pmt gets the loan less the
                ' balloon as a negative present value, so its result is positive, and at zero rate
                ' that amount is split evenly: 6000 over 12 payments gives 500. Only this branch
                ' rounds to cents.
                lsalPayment = Math.Round(Pmt(ldcRate / 12, ldcNumberOfPayments, -(ldcLoanBalance - ldcBalloonBalance)), 2)
            End If
        Catch ex As Exception
            ' Any exception from either formula ends the calculation with txtCalculatedValue left
            ' as it was.
            DisplayError("Calculation failed with given values", "Error", False)
            Me.lblLoanAmount.Focus()
            Exit Function
        End Try

        ' The way the formulas work, you can end up with a negative number, resulting in a payment error. We'll catch those here
        Select Case lsalPayment < 0
            Case True
                DisplayError("The given values result in a negative payment", "Error", False)
                Me.lblLoanAmount.Focus()
                Exit Function
        End Select

        ' Format the return
        txtCalculatedValue.Text = MoneyFormat(lsalPayment, True, 2, False)

        Me.lblLoanAmount.Focus()

        DoCalculation = True
    End Function

End Class
