''' <summary>
''' Computes a net hourly rate in one of three modes chosen by radio buttons. Every edit to the
''' seven numeric input boxes, and every mode switch, reruns CalculateNet. CalculateNet maps the
''' checked button to a C_NetHourlyRate.calcType, parses all seven boxes and writes HourlyRate into
''' txtNetHourlyRate. The mbLoadingForm flag blocks these recalculations until the form is first
''' shown. OK returns DialogResult.OK only when a net rate is present, while Escape or an empty rate
''' returns Cancel.
''' </summary>
Public Class F_Calculate_Net

    ''' <summary>
    ''' Stays True through construction and load, so the TextChanged and CheckedChanged events
    ''' raised while controls are initialised don't compute anything.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    Private moNT As New C_NumericTextbox

    Private Sub F_Calculate_Net_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If (e.Control) Then
            Select Case e.KeyCode
                Case Keys.V
                    ' Swallows a keyboard paste in the seven input boxes, so their text arrives
                    ' only through keystrokes handed to ValidateKeystroke.
                    Select Case Me.ActiveControl.Name
                        Case "txtPaycheckCalcGrossRate", "txtPaycheckCalcGrossAmt",
                             "txtPaycheckCalcNetAmt", "txtGrossHourlyRate",
                             "txtDeductionsPercent", "txtPaycheckAmount", "txtHours"
                            e.SuppressKeyPress = True
                    End Select
            End Select
            ' Any Ctrl combination stops here, so Ctrl+Escape does not cancel the form.
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Escape
                e.SuppressKeyPress = True
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    Private Sub F_Calculate_Net_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Recalculation is enabled only from here on.
        mbLoadingForm = False
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Pressing OK while the net rate is empty is reported as Cancel.
        If (txtNetHourlyRate.TextLength > 0) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub rdoPaycheckCalcGross_CheckedChanged(sender As Object, e As EventArgs) Handles rdoPaycheckCalcGross.CheckedChanged
        ' Only the newly checked button acts. Unchecking the other two fires their handlers with
        ' Checked False, which do nothing, so CalculateNet runs once per switch.
        If (rdoPaycheckCalcGross.Checked = True) Then
            rdoPaycheckAmount.Checked = False
            rdoGrossHourlyRate.Checked = False
            CalculateNet()
            txtPaycheckCalcGrossRate.Focus()
        End If
    End Sub

    Private Sub rdoPaycheckAmount_CheckedChanged(sender As Object, e As EventArgs) Handles rdoPaycheckAmount.CheckedChanged
        If (rdoPaycheckAmount.Checked = True) Then
            rdoPaycheckCalcGross.Checked = False
            rdoGrossHourlyRate.Checked = False
            CalculateNet()
            txtPaycheckAmount.Focus()
        End If
    End Sub

    Private Sub rdoGrossHourlyRate_CheckedChanged(sender As Object, e As EventArgs) Handles rdoGrossHourlyRate.CheckedChanged
        If (rdoGrossHourlyRate.Checked = True) Then
            rdoPaycheckCalcGross.Checked = False
            rdoPaycheckAmount.Checked = False
            CalculateNet()
            txtGrossHourlyRate.Focus()
        End If
    End Sub

    Private Sub Textbox_GotFocus(sender As Object, e As EventArgs) _
        Handles txtHours.GotFocus, txtPaycheckAmount.GotFocus, txtGrossHourlyRate.GotFocus, _
        txtDeductionsPercent.GotFocus, txtPaycheckCalcGrossRate.GotFocus, txtPaycheckCalcGrossAmt.GotFocus, _
        txtPaycheckCalcNetAmt.GotFocus

        ' Selecting everything on focus lets typing replace the old value.
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub Textbox_KeyDown(sender As Object, e As KeyEventArgs) _
        Handles txtHours.KeyDown, txtPaycheckAmount.KeyDown, txtGrossHourlyRate.KeyDown, _
        txtDeductionsPercent.KeyDown, txtPaycheckCalcGrossRate.KeyDown, txtPaycheckCalcGrossAmt.KeyDown, _
        txtPaycheckCalcNetAmt.KeyDown

        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    Private Sub Textbox_TextChanged(sender As Object, e As EventArgs) _
        Handles txtHours.TextChanged, txtPaycheckAmount.TextChanged, txtGrossHourlyRate.TextChanged, _
        txtDeductionsPercent.TextChanged, txtPaycheckCalcGrossRate.TextChanged, txtPaycheckCalcGrossAmt.TextChanged, _
        txtPaycheckCalcNetAmt.TextChanged

        ' Runs on every change, including the reformat done in Textbox_LostFocus.
        CalculateNet()
    End Sub

    Private Sub Textbox_LostFocus(sender As Object, e As EventArgs) _
        Handles txtPaycheckAmount.LostFocus, txtGrossHourlyRate.LostFocus, _
        txtPaycheckCalcGrossRate.LostFocus, txtPaycheckCalcGrossAmt.LostFocus, _
        txtPaycheckCalcNetAmt.LostFocus

        With CType(sender, TextBox)
            ' txtHours and txtDeductionsPercent are not handled here and keep their raw text. The
            ' money boxes are rewritten to two decimals, which raises TextChanged and recalculates
            ' again.
            .Text = M_Common.MoneyFormat(M_Common.DecimalFromText(.Text), True, 2, False)
        End With

    End Sub

    Private Sub CalculateNet()
        If (mbLoadingForm = True) Then Exit Sub

        ' Gross maps to Paycheck and GrossHourlyRate to DeductionPercent. Anything else, including
        ' rdoPaycheckAmount or no button checked, maps to PaycheckWithNoOvertime.
        Dim leCalcType As C_NetHourlyRate.calcType
        If (rdoPaycheckCalcGross.Checked = True) Then
            leCalcType = C_NetHourlyRate.calcType.Paycheck
        ElseIf (rdoGrossHourlyRate.Checked = True) Then
            leCalcType = C_NetHourlyRate.calcType.DeductionPercent
        Else
            leCalcType = C_NetHourlyRate.calcType.PaycheckWithNoOvertime
        End If

        ' All seven values are passed whatever the mode, so boxes belonging to other modes are
        ' parsed too.
        Dim loNR As New C_NetHourlyRate(leCalcType, _
            M_Common.DecimalFromText(txtPaycheckCalcGrossRate.Text), _
            M_Common.DecimalFromText(txtPaycheckCalcGrossAmt.Text), _
            M_Common.DecimalFromText(txtPaycheckCalcNetAmt.Text), _
            M_Common.DecimalFromText(txtGrossHourlyRate.Text), _
            M_Common.DecimalFromText(txtDeductionsPercent.Text), _
            M_Common.DecimalFromText(txtPaycheckAmount.Text), _
            M_Common.DecimalFromText(txtHours.Text))

        ' This box is the one btnOK tests for a non-empty result.
        txtNetHourlyRate.Text = loNR.HourlyRate
    End Sub
End Class
