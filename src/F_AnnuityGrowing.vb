''' <summary>
''' Calculates the present or future value of a growing annuity from a first payment, an annual
''' interest rate, an annual growth rate and a period count entered in text boxes. CalculateIt
''' cleans and rounds each input, turns both rates into monthly rates and converts years to months.
''' It then applies the growing-annuity formula, adjusting it when payments fall at the start of
''' each period. A successful result disables Calculate and enables Copy. Any later change to an
''' input, option or timing choice clears the result through ClearCalculatedValue, which turns
''' Calculate back on.
''' </summary>
Public Class F_AnnuityGrowing
    Dim moNT As New C_NumericTextbox
    ''' <summary>
    ''' Holds "Present" or "Future" as set by SetValueLabel, and supplies the prefix of the result
    ''' label.
    ''' </summary>
    Dim mtCalcText As String = "Present"

    Private Sub F_GrowingAnnuity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case True
            Case e.Control
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case Me.ActiveControl.Name
                            ' Paste checking applies only to these four input boxes; a paste into
                            ' any other control passes through unchecked.
                            Case "txtFirstPayment", "txtRate", "txtGrowthRate", "txtPeriods"
                                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        Me.Close()
                End Select
        End Select
    End Sub

    Private Sub F_GrowingAnnuity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cmbDueAt.Items.Clear()
        cmbDueAt.Items.Add("Beginning (Due)")
        cmbDueAt.Items.Add("End (Ordinary)")
        ' Index 1 makes End (Ordinary) the default, so the beginning-of-period adjustment in
        ' CalculateIt is off until the user picks index 0.
        cmbDueAt.SelectedIndex = 1
        SetValueLabel()
    End Sub

    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrowthRate.TextChanged, txtFirstPayment.TextChanged, txtRate.TextChanged, txtPeriods.TextChanged, rdoYears.CheckedChanged, rdoMonths.CheckedChanged, cmbDueAt.SelectedIndexChanged
        ClearCalculatedValue()
    End Sub

    Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        CalculateIt()
    End Sub

    Private Sub picCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    Private Sub PresentValue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoFutureValue.CheckedChanged, rdoPresentValue.CheckedChanged
        SetValueLabel()
    End Sub

    Private Sub TextBoxGetsFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstPayment.GotFocus, txtRate.GotFocus, _
                txtPeriods.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFirstPayment.KeyDown, txtRate.KeyDown, _
                txtGrowthRate.KeyDown, txtPeriods.KeyDown
        ' The third argument is True only for the growth-rate box, so that box is validated
        ' differently from the other three.
        Call moNT.ValidateKeystroke(CType(sender, TextBox), e, sender Is txtGrowthRate, True)
    End Sub

    Private Sub txtFirstPayment_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles txtFirstPayment.LostFocus
        If txtFirstPayment.TextLength > 0 Then
            ' Reformats the payment as money when the user leaves the box; an empty box is left
            ' empty so CalculateIt can default it.
            txtFirstPayment.Text = MoneyFormat(DecimalFromText(txtFirstPayment.Text))
        End If
    End Sub

    Private Sub CalculateIt()
        Dim lnPayment, lnRate, lnGrowthRate, lnPeriods, lnCalculatedValue As Double
        Dim loCleanNumericString As New C_CleanNumericString

        If txtFirstPayment.TextLength <= 0 Then
            ' An empty payment becomes "0", which then fails the more-than-zero check below
            ' instead of failing to convert.
            txtFirstPayment.Text = "0"
        End If
        ' Get and clean the First Payment and make sure it contains a value
        lnPayment = Convert.ToDouble(loCleanNumericString.CleanString(txtFirstPayment.Text))
        ' Rounds to the decimal places the cleaner recorded for the text it just cleaned, and
        ' writes the rounded value back to the box.
        lnPayment = RoundDouble(lnPayment, loCleanNumericString.OriginalDecimalPlaces)

        ' First payment must be more than zero
        If lnPayment <= 0 Then
            DisplayError("The Payment must be more than zero")
            txtFirstPayment.Focus()
            Exit Sub
        End If
        txtFirstPayment.Text = MoneyFormat(Convert.ToDecimal(lnPayment))

        If txtRate.TextLength <= 0 Then
            txtRate.Text = "0"
        End If
        ' Get and clean the rate and make sure it contains a value
        lnRate = Convert.ToSingle(loCleanNumericString.CleanString(txtRate.Text))
        lnRate = RoundSingle(lnRate, loCleanNumericString.OriginalDecimalPlaces)

        ' Values above 1 are read as percentages, so 6 becomes 0.06 and then 0.005 per month; a
        ' value of 1 or less is kept as a fraction.
        If lnRate > 1 Then
            lnRate = lnRate / 100
        End If
        ' Convert rate to a per period rate
        lnRate = lnRate / 12

        If txtGrowthRate.TextLength <= 0 Then
            txtGrowthRate.Text = "0"
        End If
        ' Get and clean the Growth Rate
        lnGrowthRate = Convert.ToSingle(loCleanNumericString.CleanString(txtGrowthRate.Text))
        lnGrowthRate = RoundSingle(lnGrowthRate, loCleanNumericString.OriginalDecimalPlaces)
        If lnGrowthRate > 1 Then
            lnGrowthRate = lnGrowthRate / 100
        End If
        ' Convert growth rate to a per period rate
        lnGrowthRate = lnGrowthRate / 12

        ' Unlike the rates, an empty period count is not defaulted to zero; it is rejected.
        If txtPeriods.TextLength <= 0 Then
            DisplayError("Number of periods is required")
            txtPeriods.Focus()
            Exit Sub
        End If
        ' Get and clean the periods and make sure it contains a value
        lnPeriods = Convert.ToSingle(loCleanNumericString.CleanString(txtPeriods.Text))
        lnPeriods = RoundSingle(lnPeriods, loCleanNumericString.OriginalDecimalPlaces)

        ' Periods must be more than zero
        If lnPeriods <= 0 Then
            DisplayError("The number of periods must be more than zero")
            txtPeriods.Focus()
            Exit Sub
        End If

        If rdoYears.Checked Then
            ' Years become months, so 5 becomes 60. The rates are divided by 12 whether Years or
            ' Months is chosen.
            lnPeriods = lnPeriods * 12
        End If

        lnCalculatedValue = 0
        Try
            ' When the two rates are exactly equal, the general formula would divide by zero, so
            ' the level form is used instead. For example, a payment of 100 with both rates at
            ' 0.005 over 12 periods gives a present value of 1200/1.005, about 1194.03.
            Select Case lnGrowthRate
                Case lnRate
                    If rdoPresentValue.Checked Then
                        lnCalculatedValue = (lnPayment * lnPeriods) / (1 + lnRate)
                    Else
                        lnCalculatedValue = lnPayment * lnPeriods * ((1 + lnRate) ^ (lnPeriods - 1))
                    End If

                Case Else
                    If rdoPresentValue.Checked Then
                        ' With a payment of 100, a rate of 0.01, no growth and 2 periods: 100/0.01
                        ' × (1 − 1/1.0201) gives about 197.04, which matches 100/1.01 +
                        ' 100/1.0201.
                        lnCalculatedValue = (lnPayment / (lnRate - lnGrowthRate)) * (1 - ((1 + lnGrowthRate) / (1 + lnRate)) ^ (lnPeriods))
                    Else
                        lnCalculatedValue = lnPayment * (((1 + lnRate) ^ lnPeriods - (1 + lnGrowthRate) ^ lnPeriods) / (lnRate - lnGrowthRate))
                    End If
            End Select

            ' Index 0 is Beginning (Due). Paying each amount one period earlier multiplies either
            ' value by (1 + monthly rate).
            If cmbDueAt.SelectedIndex = 0 Then
                lnCalculatedValue = lnCalculatedValue * (1 + lnRate)
            End If

            ' Convert.ToDecimal throws for results that are too large, infinite or NaN. The
            ' handler below reports those as a failed calculation and leaves the buttons as they
            ' were.
            txtCalculatedValue.Text = MoneyFormat(Convert.ToDecimal(lnCalculatedValue))
        Catch lpException As Exception
            DisplayError("Calculation failed with the given values")
            lblCalculating.Focus()
            Exit Sub
        End Try

        ' Calculate stays disabled until ControlChanged or SetValueLabel clears the result after
        ' an input changes.
        picCalculate.Enabled = False
        picCopy.Enabled = True
        lblCalculating.Focus()
    End Sub

    Private Sub ClearCalculatedValue()
        txtCalculatedValue.Text = ""
        picCalculate.Enabled = True
        picCopy.Enabled = False
    End Sub

    Private Sub CopyIt()
        ' Copies the value DecimalFromText parses back out of the displayed result, rather than
        ' the formatted text itself.
        Call CopyToClipboard(DecimalFromText(txtCalculatedValue.Text).ToString)
        lblCalculating.Focus()
    End Sub

    Private Sub SetValueLabel()
        If rdoPresentValue.Checked Then
            mtCalcText = "Present"
        Else
            mtCalcText = "Future"
        End If
        lblCalculatedValue.Text = mtCalcText & " Value"
        ' Switching between present and future value also clears any result shown, so the label
        ' never sits beside a value from the other calculation.
        Call ClearCalculatedValue()
    End Sub


End Class
