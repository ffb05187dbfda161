''' <summary>
''' Years for money to double at a nominal annual rate compounded n times a year:
''' ln 2 / (n * ln(1 + rate / n)), or ln 2 / rate when compounded continuously (interval tag 0).
''' </summary>
Public Class F_DoublingTime

    Private moNT As New C_NumericTextbox

    Private Sub F_DoublingTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            If e.KeyCode = Keys.V AndAlso Me.ActiveControl.Name = "txtRate" Then
                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub F_DoublingTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lo As New C_PopulateIntervalsCombobox(cmbIntervals, True)
        ClearCalculatedValue()
    End Sub

    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRate.TextChanged, cmbIntervals.SelectedIndexChanged
        ClearCalculatedValue()
    End Sub

    Private Sub btnCalculate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        CalculateIt()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        CopyToClipboard(DecimalFromText(txtCalculatedValue.Text).ToString, "")
    End Sub

    Private Sub txtRate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRate.GotFocus
        txtRate.SelectAll()
    End Sub

    Private Sub txtRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRate.KeyDown
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub

    Private Sub CalculateIt()
        Dim lnRate As Double = Convert.ToDouble(DecimalFromText(txtRate.Text))
        If lnRate <= 0 Then
            DisplayError("An interest rate more than zero is required", "Error", False)
            txtRate.Focus()
            Exit Sub
        End If
        ' As in the other calculators, a rate above 1 is a percentage and one up to 1 a fraction.
        If lnRate > 1 Then lnRate /= 100

        Dim lnInterval As Double = CDbl(CType(cmbIntervals.SelectedItem, C_ComboboxItemWithTag).ItemTag)
        Dim lnYears As Double
        If lnInterval = 0 Then
            lnYears = Math.Log(2) / lnRate
        Else
            lnYears = Math.Log(2) / (lnInterval * Math.Log(1 + lnRate / lnInterval))
        End If

        txtCalculatedValue.Text = MoneyFormat(Convert.ToDecimal(lnYears), True, 2, False)
        btnCalculate.Enabled = False
        btnCopy.Enabled = True
    End Sub

    Private Sub ClearCalculatedValue()
        txtCalculatedValue.Text = String.Empty
        btnCalculate.Enabled = True
        btnCopy.Enabled = False
    End Sub

End Class
