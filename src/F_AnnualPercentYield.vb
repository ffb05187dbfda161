''' <summary>
''' Annual percentage yield of a nominal annual rate compounded a number of times a year:
''' (1 + rate / n) ^ n - 1, or e ^ rate - 1 when compounded continuously (interval tag 0).
''' </summary>
Public Class F_AnnualPercentYield

    Private moNT As New C_NumericTextbox

    Private Sub F_AnnualPercentYield_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            If e.KeyCode = Keys.V AndAlso Me.ActiveControl.Name = "txtRate" Then
                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub F_AnnualPercentYield_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        txtCalculatedValue.Text = CalculatedValue(lnRate, lnInterval)
        btnCalculate.Enabled = False
        btnCopy.Enabled = True
    End Sub

    ''' <summary>
    ''' The yield of Rate (a fraction) compounded Interval times a year (0: continuously), as shown.
    ''' </summary>
    Protected Overridable Function CalculatedValue(ByVal Rate As Double, ByVal Interval As Double) As String
        Dim lnYield As Double
        If Interval = 0 Then
            lnYield = Math.Exp(Rate) - 1
        Else
            lnYield = (1 + Rate / Interval) ^ Interval - 1
        End If
        Return MoneyFormat(Convert.ToDecimal(lnYield * 100), True, 3, False)
    End Function

    Private Sub ClearCalculatedValue()
        txtCalculatedValue.Text = String.Empty
        btnCalculate.Enabled = True
        btnCopy.Enabled = False
    End Sub

End Class
