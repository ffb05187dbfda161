''' <summary>
''' Computes compound interest on a form, turning the value typed in txtValue into the value shown
''' in txtCalculatedValue. Editing any input, the interval or the period unit clears the result and
''' re-enables the calculate picture, and a successful CalculateIt disables it and enables copying,
''' so the two pictures switch roles in turn. SetValueLabel runs on load and on each mode switch and
''' stores the label words that CalculateIt's error message reuses. Keystrokes and pastes in the
''' three input boxes go through the shared numeric-textbox helper.
''' </summary>
Public Class F_CompoundInterest

#Region "     Private variables"
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' These defaults match present-value mode, and SetValueLabel overwrites both on load.
    ''' </summary>
    Private mtValueText As String = "Future"
    Private mtCalcText As String = "Present"
#End Region

#Region "     Form event handlers"
    Private Sub F_CompoundingInterest_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        With e
            If .Control Then
                Select Case .KeyCode
                    Case Keys.V
                        ' Only the three input boxes have their pastes checked; a paste into any
                        ' other control passes through untouched.
                        Select Case Me.ActiveControl.Name
                            Case "txtValue", "txtRate", "txtPeriods"
                                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
                        End Select
                End Select
            Else
                ' Escape closes the form only when Ctrl is not held.
                If .KeyCode = Keys.Escape Then Me.Close()
            End If
        End With
    End Sub ' F_CompoundingInterest_KeyDown

    Private Sub F_CompoundingInterest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetValueLabel()
    End Sub ' F_CompoundingInterest_Load
    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtValue.TextChanged, txtRate.TextChanged, txtPeriods.TextChanged, cmbIntervals.SelectedIndexChanged _
            , rdoYears.CheckedChanged, rdoMonths.CheckedChanged

        ClearCalculatedValue()
    End Sub ' ControlChanged
   
    Private Sub picCalculate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        CalculateIt()
    End Sub ' picCalculate_Click
    Private Sub picCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub ' picCopy_Click
    Private Sub PresentValue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoPresentValue.CheckedChanged _
            , rdoFutureValue.CheckedChanged

        SetValueLabel()
    End Sub ' PresentValue_CheckedChanged
    Private Sub TextBoxGetsFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus _
        , txtRate.GotFocus _
        , txtPeriods.GotFocus

        DirectCast(sender, TextBox).SelectAll()
    End Sub ' TextBoxGetsFocus
    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown _
          , txtRate.KeyDown _
          , txtPeriods.KeyDown

        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub ' TextboxKeyDown
    Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        If txtValue.TextLength > 0 Then
            ' The value is reformatted as money with 2 decimals when focus leaves the box; an
            ' empty box stays empty.
            txtValue.Text = MoneyFormat(DecimalFromText(txtValue.Text), False, 2, False)
        End If
    End Sub ' txtValue_LostFocus
#End Region

#Region "     Private methods"
    Private Sub CalculateIt()

        ' An empty value becomes 0, which then fails the zero check below, so the user sees the
        ' error rather than a blank result.
        If txtValue.TextLength <= 0 Then txtValue.Text = "0" '-- Always have a value of 0 if no value specified

        Dim lo As New C_CleanNumericString

        '-- Value
        Dim lnValue As Double = Convert.ToDouble(lo.CleanString(txtValue.Text, False))
        '-- Set number of decimal places to metch number of decimal places in original string
        lnValue = RoundDouble(lnValue, lo.OriginalDecimalPlaces)
        If lnValue <= 0 Then
            DisplayError("The " & mtValueText & " Value must be more than zero", "Error", False)
            txtValue.Focus()
            Exit Sub
        Else
            txtValue.Text = MoneyFormat(Convert.ToDecimal(lnValue), False, 2, False)
        End If

        '-- Interval
        Dim lnInterval As Single = CSng(CType(cmbIntervals.SelectedItem, C_ComboboxItemWithTag).ItemTag)

        '-- Rate
        If txtRate.TextLength <= 0 Then txtRate.Text = "0" '-- Always have a value of 0 if no value specified

        ' An empty rate is allowed and becomes 0, giving a growth factor of 1, so the result
        ' equals the input value.
        Dim lnRate As Single = Convert.ToSingle(lo.CleanString(txtRate.Text, False))
        '-- Set number of decimal places to metch number of decimal places in original string
        lnRate = RoundSingle(lnRate, lo.OriginalDecimalPlaces)
        ' Rates above 1 are read as percentages, so 5 becomes 0.05. A rate of 1 or less is used as
        ' typed, so 0.5 means 50 percent.
        If lnRate > 1 Then lnRate /= 100

        '-- Periods
        If txtPeriods.TextLength <= 0 Then
            DisplayError("Number of periods is required", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If

        Dim lnPeriods As Single = Convert.ToSingle(lo.CleanString(txtPeriods.Text, False))
        '-- Set number of decimal places to metch number of decimal places in original string
        lnPeriods = RoundSingle(lnPeriods, lo.OriginalDecimalPlaces)
        If lnPeriods <= 0 Then
            DisplayError("The number of periods must be more than zero", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If
        ' Months are turned into years, so 18 months becomes 1.5 years.
        If rdoMonths.Checked Then lnPeriods = lnPeriods / 12 '-- Convert periods to years

        Dim lnCalculatedValue As Double
        Try
            ' An interval tag of 0 selects the continuous formula. It multiplies in both modes.
            If lnInterval = 0 Then '-- Continuous interest
                lnCalculatedValue = CDbl(lnValue * Math.E ^ (lnRate * lnPeriods))
            Else '-- Blocked interest
                ' The tag is used as compoundings per year. For example, value 1000, rate 5, tag
                ' 12 and 2 years gives (1 + 0.05/12)^24 ≈ 1.10494. That is about 1104.94 as a
                ' future value, or about 905.03 as a present value.
                lnCalculatedValue = CType((1 + lnRate / lnInterval) ^ (lnInterval * lnPeriods), Double)
                If rdoPresentValue.Checked Then
                    lnCalculatedValue = lnValue / lnCalculatedValue
                Else
                    lnCalculatedValue = lnValue * lnCalculatedValue
                End If
            End If

            ' Convert.ToDecimal throws if the result is infinite, NaN or beyond the decimal range.
            ' The catch turns this into the error message and leaves the pictures as they were.
            txtCalculatedValue.Text = MoneyFormat(Convert.ToDecimal(lnCalculatedValue), False, 2, False)
        Catch ex As Exception
            DisplayError("Calculation failed with the given values", "Error", False)
            lblCalculating.Focus()
            Exit Sub
        End Try


        picCalculate.Enabled = False
        picCopy.Enabled = True

        lblCalculating.Focus()
    End Sub ' CalculateIt
    Private Sub ClearCalculatedValue()
        txtCalculatedValue.Text = ""
        picCalculate.Enabled = True
        picCopy.Enabled = False
    End Sub ' ClearCalculatedValue
    Private Sub CopyIt()
        ' The clipboard gets the plain decimal's ToString text, not the formatted money text in
        ' the box.
        CopyToClipboard(DecimalFromText(txtCalculatedValue.Text).ToString, "")
        lblCalculating.Focus()
    End Sub ' CopyIt
    Private Sub SetValueLabel()
        If rdoPresentValue.Checked Then
            mtValueText = "Future"
            mtCalcText = "Present"
        Else
            mtValueText = "Present"
            mtCalcText = "Future"
        End If
        lblValue.Text = mtValueText & " Value"
        lblCalculatedValue.Text = mtCalcText & " Value"

        ClearCalculatedValue()

        ' The instance is not kept. Its constructor receives the combobox and whether future-value
        ' mode is selected, and it runs on load and after every mode switch.
        Dim lo As New C_PopulateIntervalsCombobox(cmbIntervals, rdoFutureValue.Checked)

    End Sub ' SetValueLabel
#End Region

End Class
