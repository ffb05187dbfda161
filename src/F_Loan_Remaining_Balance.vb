' Computes the balance left on a loan after a given number of payments, from the loan amount,
' payment, yearly rate and payment count typed into four textboxes. Keystrokes and pastes in those
' boxes go through the shared moNT helper. Editing any input clears the last result. The calculate
' image runs DoCalculation, which validates the inputs in order and writes a money-formatted
' balance, and the copy image puts that balance on the clipboard.
Option Explicit On

Public Class F_Loan_Remaining_Balance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One helper instance serves the per-box keystroke checks and the form-level Ctrl+V check.
    ''' </summary>
    Private moNT As New C_NumericTextbox

#Region " Form events "

    Private Sub F_Loan_Balloon_Loan_Payment_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        ' Paste is checked only when one of the four input boxes has focus; the
                        ' DirectCast relies on those names being TextBoxes.
                        Select Case Me.ActiveControl.Name
                            Case "txtLoanAmount", "txtPayment", "txtRate", "txtNumberOfPayments"
                                Dim oActiveTextbox As TextBox = DirectCast(Me.ActiveControl, TextBox)
                                moNT.ValidateCtrlV(oActiveTextbox, e)
                        End Select
                End Select
            ' Escape without Ctrl closes the form, and the keypress is suppressed first.
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        Me.Close()
                End Select
        End Select
    End Sub

    Private Sub ControlChanged(sender As Object, e As EventArgs) Handles txtLoanAmount.TextChanged, txtNumberOfPayments.TextChanged,
                                                                         txtPayment.TextChanged, txtRate.TextChanged
        ' Blanking the result keeps a stale balance from sitting beside edited inputs, and it
        ' leaves CopyIt nothing to copy until the next calculation.
        txtCalculatedValue.Text = String.Empty
    End Sub

    Private Sub picCalculate_Click(sender As Object, e As EventArgs) Handles picCalculate.Click
        DoCalculation()
    End Sub

    Private Sub picCopy_Click(sender As Object, e As EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

#End Region 'Form events

#Region "Focus and keydown events"

    Private Sub TextboxGotFocus(sender As Object, e As EventArgs) Handles txtLoanAmount.GotFocus, txtNumberOfPayments.GotFocus,
                                                                          txtPayment.GotFocus, txtRate.GotFocus
        ' Selecting everything on focus lets typing replace the old value.
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLoanAmount.KeyDown,
                                                                txtNumberOfPayments.KeyDown, txtPayment.KeyDown, txtRate.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    ''' <summary>
    ''' Only the money fields are reformatted on leave; rate and payment count stay as typed. An
    ''' empty box becomes a formatted zero.
    ''' </summary>
    Private Sub TextboxLostFocus(sender As Object, e As EventArgs) Handles txtLoanAmount.LostFocus, txtPayment.LostFocus
        With DirectCast(sender, TextBox)
            If .Text.Length <= 0 Then
                .Text = M_Common.MoneyFormat(0, True, 2, False)
            Else
                .Text = M_Common.MoneyFormat(M_Common.DecimalFromText(.Text), True, 2, False)
            End If
        End With
    End Sub

#End Region 'Focus and keydown events

#Region "Private functions and subs"

    Private Sub CopyIt()
        If txtCalculatedValue.Text.Length > 0 Then
            M_Common.CopyToClipboard(txtCalculatedValue.Text, "")
        Else
            Beep()
        End If
        ' Focus moves to the label whether or not anything was copied.
        lblLoanAmount.Focus()
    End Sub

    ''' <summary>
    ''' Returns True only when a balance is shown. Success starts False, so every early return
    ''' reports failure, and the first invalid input gets focus with its text selected.
    ''' </summary>
    Private Function DoCalculation() As Boolean
        Dim Success As Boolean
        Dim mdLoanAmount As Decimal = M_Common.DecimalFromText(txtLoanAmount.Text)
        If mdLoanAmount <= 0 Then
            M_Common.DisplayError("A loan amount more than zero is required", "Error", False)
            txtLoanAmount.Focus()
            txtLoanAmount.SelectAll()
            Return Success
        End If

        Dim mdPayment As Decimal = M_Common.DecimalFromText(txtPayment.Text)
        If mdPayment <= 0 Then
            M_Common.DisplayError("A payment more than zero is required", "Error", False)
            txtPayment.Focus()
            txtPayment.SelectAll()
            Return Success
        End If

        If txtRate.TextLength <= 0 Then
            ' An empty rate is written back as "0" so a zero-interest loan is allowed.
            txtRate.Text = "0"
        End If
        Dim mdRate As Decimal = M_Common.DecimalFromText(txtRate.Text)
        ' Values above 1 are read as percentages, e.g. 6 becomes 0.06; 1 or less is taken as a
        ' fraction already.
        If mdRate > 1 Then mdRate /= 100
        ' Turns the yearly rate into a monthly one, e.g. 0.06 / 12 = 0.005. The division stays
        ' in Decimal, so the monthly rate keeps full precision.
        mdRate = mdRate / 12

        Dim mdNumberOfPayments As Decimal = M_Common.DecimalFromText(txtNumberOfPayments.Text)
        If mdNumberOfPayments <= 0 Then
            M_Common.DisplayError("A number of payments more than zero is required", "Error", False)
            txtNumberOfPayments.Focus()
            txtNumberOfPayments.SelectAll()
            Return Success
        End If

        Dim mdCalculated As Single
        Try
            ' The formula divides by the rate, so a zero rate takes the straight subtraction
            ' below.
            If CType(mdRate, Single) > 0 Then
                'http://financeformulas.net/Remaining_Balance_of_a_Loan.html
                'VG(n) = LA x (1 + r)^n - PMT x [((1 + r)^n - 1) / r]
                mdCalculated = CType(mdLoanAmount * (1 + mdRate) ^ mdNumberOfPayments -
                               mdPayment * (((1 + mdRate) ^ mdNumberOfPayments - 1) / mdRate), Single)
            Else
                ' E.g. 1000 - 100 x 5 = 500.
                mdCalculated = CType(mdLoanAmount - (mdPayment * mdNumberOfPayments), Single)
            End If
        Catch ex As Exception
            M_Common.DisplayError("Calculation failed with given values", "Error", False)
            lblLoanAmount.Focus()
            Return Success
        End Try
        ' A negative result means the payments more than cover the loan.
        If mdCalculated < 0 Then
            M_Common.DisplayError("The given values result in a negative balance", "Error", False)
            lblLoanAmount.Focus()
        ElseIf Single.IsNaN(mdCalculated) OrElse mdCalculated >= CType(Decimal.MaxValue, Single) Then
            M_Common.DisplayError("Calculation failed with given values", "Error", False)
            lblLoanAmount.Focus()
        Else
            txtCalculatedValue.Text = M_Common.MoneyFormat(CType(mdCalculated, Decimal), True, 2, False)
            lblLoanAmount.Focus()
            Success = True
        End If
        Return Success
    End Function

#End Region 'Private functions and subs

End Class
