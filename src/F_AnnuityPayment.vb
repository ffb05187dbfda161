''' <summary>
''' Computes the periodic payment of an annuity from a present or future value, a rate and a number
''' of periods, paid at the beginning (due) or end (ordinary) of each period. CalculateIt reads and
''' checks the three text boxes, writes the formatted payment, disables Calculate and enables Copy.
''' Editing any input, the period unit, the due-at choice or the value type calls
''' ClearCalculatedValue, which empties the result and turns Calculate back on. SetValueLabel keeps
''' mtCalcText and the result label in step with the present/future choice, and CalculateIt uses
''' mtCalcText in its error message. moNT filters keystrokes and pastes into the numeric boxes.
''' </summary>
Public Class F_AnnuityPayment
    Private moNT As New C_NumericTextbox()
    ''' <summary>
    ''' Holds "Present" or "Future", as set by SetValueLabel, for the label and error text.
    ''' </summary>
    Private mtCalcText As String = "Present"
    Private Sub F_AnnuityPaymentOrdinaryDue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Ctrl+V in the named boxes is checked by the numeric helper before it lands, and Escape
        ' without Ctrl closes the form.
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case ActiveControl.Name
                            Case "txtCalculatedValue", "txtPeriods", "txtRate"
                                Dim toTextBox As TextBox = CType(ActiveControl, TextBox)
                                moNT.ValidateCtrlV(toTextBox, e)
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        Me.Close()
                End Select
        End Select
    End Sub
    Private Sub F_AnnuityPaymentOrdinaryDue_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmbDueAt.Items.Clear()
        cmbDueAt.Items.Add(("Beginning (Due)"))
        cmbDueAt.Items.Add(("End (Ordinary)"))
        ' Index 1 is End (Ordinary). CalculateIt branches on these indexes, so the order of the
        ' Add calls matters.
        cmbDueAt.SelectedIndex = 1

        SetValueLabel()

    End Sub
    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoMonths.CheckedChanged, rdoYears.CheckedChanged, txtPeriods.TextChanged, txtRate.TextChanged, txtValue.TextChanged, cmbDueAt.SelectedIndexChanged
        ClearCalculatedValue()
    End Sub
    Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        CalculateIt()
    End Sub
    Private Sub picCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub
    Private Sub PresentValue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoFutureValue.CheckedChanged, rdoPresentValue.CheckedChanged
        SetValueLabel()
    End Sub
    Private Sub TextBoxGetsFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus, txtRate.GotFocus, txtPeriods.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub
    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriods.KeyDown, txtRate.KeyDown, txtValue.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub
    Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        If txtValue.TextLength > 0 Then
            txtValue.Text = MoneyFormat(DecimalFromText(txtValue.Text), False, 2, False)
        End If
    End Sub
    Private Sub CalculateIt()

        If txtValue.TextLength <= 0 Then
            txtValue.Text = "0"
        End If

        Dim c As New C_CleanNumericString
        ' OriginalDecimalPlaces reflects only the latest CleanString call, so each rounding must
        ' follow its own cleaning call.
        Dim tnValue As Double = Convert.ToDouble(c.CleanString(txtValue.Text, False))
        tnValue = RoundDouble(tnValue, c.OriginalDecimalPlaces)

        If tnValue < 0 Then
            DisplayError("The " & mtCalcText & " Value cannot be less than zero", "Error", False)
            txtValue.Focus()
            Exit Sub
        Else
            txtValue.Text = MoneyFormat(Convert.ToDecimal(tnValue), False, 2, False)
        End If

        If txtRate.TextLength <= 0 Then
            txtRate.Text = "0"
        End If

        Dim tnRate As Single = Convert.ToSingle(c.CleanString(txtRate.Text, False))
        tnRate = RoundSingle(tnRate, c.OriginalDecimalPlaces)

        ' A rate above 1 is read as a percentage and one of 1 or less as a fraction, so 6 and 0.06
        ' both give 0.06.
        If tnRate > 1 Then
            tnRate = tnRate / 100
        End If

        ' The annual rate becomes a monthly one, so 0.06 becomes 0.005.
        tnRate = tnRate / 12

        If txtPeriods.TextLength <= 0 Then
            DisplayError("Number of periods is required", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If

        Dim tnPeriod As Single = Convert.ToSingle(c.CleanString(txtPeriods.Text, False))
        tnPeriod = RoundSingle(tnPeriod, c.OriginalDecimalPlaces)
        If tnPeriod <= 0 Then
            DisplayError("The number of periods must be more than zero", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If

        ' Years are turned into months to match the monthly rate, so 5 years becomes 60 periods.
        If rdoYears.Checked = True Then
            tnPeriod = tnPeriod * 12
        End If

        Dim tnCalcValue As Double = 0

        Try
            If tnRate > 0 Then
                If rdoPresentValue.Checked Then
                    Select Case cmbDueAt.SelectedIndex
                        Case 0
                            ' The due payment is the ordinary payment divided by (1 + rate). With
                            ' PV 1000, rate 0.005 and 60 periods, the ordinary payment is about
                            ' 19.33 and the due payment about 19.24.
                            tnCalcValue = tnValue * ((tnRate / (1 - (1 + tnRate) ^ (-tnPeriod))) * (1 / (1 + tnRate)))
                        Case 1
                            tnCalcValue = tnValue * tnRate / (1 - (1 + tnRate) ^ (-tnPeriod))
                    End Select
                Else    'future value
                    Select Case cmbDueAt.SelectedIndex
                        Case 0
                            ' This is the sinking-fund payment. FV 1000 over the same terms gives
                            ' about 14.33 ordinary, and dividing by 1.005 gives about 14.26 due.
                            tnCalcValue = tnValue * ((tnRate / ((1 + tnRate) ^ tnPeriod - 1)) * (1 / (1 + tnRate)))
                        Case 1
                            tnCalcValue = tnValue * tnRate / ((1 + tnRate) ^ tnPeriod - 1)
                    End Select
                End If
            Else
                ' A rate of zero or less spreads the value evenly, so 1200 over 12 months gives
                ' 100.
                tnCalcValue = (tnValue / tnPeriod)
            End If
        Catch ex As Exception
            DisplayError("Calculation failed with the given values", "Error", False)
            lblCalculating.Focus()
            Exit Sub
        End Try

        txtCalculatedValue.Text = MoneyFormat(Convert.ToDecimal(tnCalcValue), False, 2, False)

        ' Calculate stays off until an input changes, and Copy turns on only once a result is
        ' shown.
        picCalculate.Enabled = False
        picCopy.Enabled = True
        lblCalculating.Focus()
        
    End Sub
    Private Sub ClearCalculatedValue()
        txtCalculatedValue.Text = ("")
        picCalculate.Enabled = True
        picCopy.Enabled = False
    End Sub
    Private Sub CopyIt()
        ' The clipboard gets the number parsed back from the displayed text, not the formatted
        ' text itself.
        CopyToClipboard(DecimalFromText(txtCalculatedValue.Text).ToString, "")
        lblCalculating.Focus()
    End Sub
    Private Sub SetValueLabel()
        If rdoPresentValue.Checked = True Then
            mtCalcText = "Present"
        Else
            mtCalcText = "Future"
        End If
        lblCalculatedValue.Text = mtCalcText & " Value"
        ' Switching between present and future changes the label and formulas, so any shown result
        ' is cleared.
        ClearCalculatedValue()
    End Sub
End Class
