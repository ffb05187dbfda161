Public Class F_AnnuitySolveForN

    Dim moNT As New C_NumericTextbox
    ''' <summary>
    ''' Starts as "Future" to match rdoFutureValue, which the designer checks by default.
    ''' </summary>
    Dim mtValueText As String = "Future"

    ''' <summary>
    ''' KeyPreview is on, so the form sees Ctrl+V and Escape before the focused control does.
    ''' </summary>
    Private Sub F_AnnuitySolveForN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Const CTRL_ON As Boolean = True

        With e
            If .Control = CTRL_ON Then
                Select Case .KeyCode
                    Case Keys.V
                        ' Only these three names are cast, so DirectCast never meets a radio
                        ' button or the read-only result box.
                        Select Case Me.ActiveControl.Name
                            Case "txtValue", "txtRate", "txtPayment"
                                Dim txtActive As TextBox = DirectCast(Me.ActiveControl, TextBox)
                                moNT.ValidateCtrlV(txtActive, e)
                        End Select
                End Select
            Else
                If .KeyCode = Keys.Escape Then
                    Me.Close()
                End If
            End If
        End With
    End Sub

    Private Sub F_AnnuitySolveForN_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Populate the intervals dropdown
        Dim cPop As New C_PopulateIntervalsCombobox(Me.cmbIntervals, False)

        'Set the label for the Value textbox based on the default radio button
        SetValueLabel()

    End Sub

    ''' <summary>
    ''' Any input change clears the result, so a shown count always matches the current inputs.
    ''' </summary>
    Private Sub ControlChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged, txtPayment.TextChanged, txtRate.TextChanged, cmbIntervals.SelectedIndexChanged
        ClearCalculatedValue()
    End Sub

    Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click
        CalculateIt()
    End Sub

    Private Sub picCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    ''' <summary>
    ''' Both buttons raise CheckedChanged on a switch, so SetValueLabel runs twice; it gives the
    ''' same result each time.
    ''' </summary>
    Private Sub PresentValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPresentValue.CheckedChanged, rdoFutureValue.CheckedChanged
        SetValueLabel()
    End Sub

    Private Sub TextBoxGetsFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus, txtPayment.GotFocus, txtRate.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown, txtPayment.KeyDown, txtRate.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    Private Sub txtValue_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtValue.LostFocus
        If txtValue.TextLength > 0 Then
            ' An empty box is left empty so the calculation can report it.
            txtValue.Text = MoneyFormat(DecimalFromText(txtValue.Text), False)
        End If
    End Sub

    Private Sub CalculateIt()

        'The PresentValues are PV = P1 + P2 + P3 +...+Pn
        'The FutureValues are   PV = Pn(+1+R)^-n
        '  where PV = Present value (value), R = interest rate per period (rate), P = payment amount (payment), n = number of terms (calculated value)
        '  n = Log(P / (P - PV * R) / Log(1 + r)
        '    In QBasic: N = LOG(B / (B - PV * iP)) / LOG(1 + ip)
        '    where PV = The loan amount
        '               iP = The monthly interest rate (Annual interest rate / 12)
        '                 P = The monthly payment amount
        '                 N = The number of months the loan will be outstanding

        'If the value field is blank, then make it zero (this will cause an error msg later)
        If txtValue.TextLength <= 0 Then
            txtValue.Text = "0"
        End If

        'Get the original value as a clean string and then convert it to a float
        Dim cCln As New C_CleanNumericString
        ' The same cleaner is reused for value, rate and payment, so OriginalDecimalPlaces holds
        ' only the last CleanString call; each rounding must come before the next CleanString.
        Dim vlValue As Double = Convert.ToDouble(cCln.CleanString(txtValue.Text))

        'Round the value to the number of decimal points entered by the user
        vlValue = RoundDouble(vlValue, cCln.OriginalDecimalPlaces)

        'Error message if the value does not have a value
        If vlValue <= 0 Then
            DisplayError("The " & mtValueText & " Value must be more than zero")
            txtValue.Focus()
            Exit Sub
        End If
        txtValue.Text = MoneyFormat(CDec(vlValue), False)

        'Get the interval value from our intervals combobox (the itemdata has the interval value and the item has the interval name)
        Dim vlInterval As Single = DirectCast(cmbIntervals.SelectedItem, C_ComboboxItemWithTag).ItemTag

        'If the user did not enter in a rate, display an error message
        If txtRate.TextLength <= 0 Then
            DisplayError("The Rate is required")
            txtRate.Focus()
            Exit Sub
        End If

        'Get the original rate as a clean string and then convert it to a float
        Dim vlRate As Single = Convert.ToSingle(cCln.CleanString(txtRate.Text))

        'Round the rate to the number of decimal points entered by the user
        vlRate = RoundSingle(vlRate, cCln.OriginalDecimalPlaces)

        'Error message if the rate does not have a value
        If vlRate <= 0 Then
            DisplayError("The Rate must be more than zero")
            txtRate.Focus()
            Exit Sub
        End If

        'Determine if the rate is a percentage or a decimal.  If it is more than 1, then it is a percentage ie: 6.5.  Otherwise it is a decimal ie: .065 
        '   If it is a percentage, then we need to convert it to a decimal by dividing by 100 ie:  6.25 / 100 = .0625
        If vlRate > 1 Then
            ' A rate above 1 is read as a percentage and one of 1 or less as a decimal, e.g. 6.5
            ' becomes 0.065 while 0.065 is kept as is.
            vlRate = vlRate / 100
        End If

        'It is divided by the number of intervals if the original value is yearly AND an interval other than a year IS selected.  
        '    Eg - if the original rate value is an interest rate per year, but then the user has selected months from the interval dropdown, then 
        '    we need to take the original rate divided by 12 to give us the monthly interest rate (which is what we need for the calculation below)
        vlRate = vlRate / vlInterval

        'If the user did not enter in a payment, display an error message
        If txtPayment.TextLength <= 0 Then
            DisplayError("A Payment is required")
            txtPayment.Focus()
            Exit Sub
        End If

        'Get the orginal payment amount as a clean string and then convert it to a float
        Dim vlPayment As Double = Convert.ToDouble(cCln.CleanString(txtPayment.Text))

        'Round the payment to the number of decimal points entered by the user
        vlPayment = RoundDouble(vlPayment, cCln.OriginalDecimalPlaces)

        'Error message if the payment does not have a value
        If vlPayment <= 0 Then
            DisplayError("The Payment must be more than zero")
            txtPayment.Focus()
            Exit Sub
        End If
        txtPayment.Text = MoneyFormat(CDec(vlPayment), False)

        'Do the calculation here using the var names as if they were from the BASIC program (use try-catch in case something goes wrong)
        Dim vlCalculatedValue As Single
        ' The periodic rate is the annual rate divided by the selected interval's tag, so 6% with
        ' a tag of 12 gives 0.005 per period.
        Try

            ' Present value uses n = Log(P / (P - PV * r)) / Log(1 + r); e.g. PV 1000, r 0.01, P
            ' 100 gives Log(1.1111) / Log(1.01) = 10.59 payments. The payment must exceed PV * r
            ' for the log argument to be positive.
            If rdoPresentValue.Checked = True Then
                'Present Value calculation
                vlCalculatedValue = System.Math.Log(vlPayment / (vlPayment - vlValue * vlRate))
            Else
                'Future value calculation
                vlCalculatedValue = System.Math.Log(1 + vlValue * vlRate / vlPayment)
            End If

            'Divide by the Log of the interest rate to get the final answer
            vlCalculatedValue = vlCalculatedValue / System.Math.Log(1 + vlRate)
            If Single.IsNaN(vlCalculatedValue) OrElse Single.IsInfinity(vlCalculatedValue) Then
                Throw New ArithmeticException()
            End If

        Catch ex As Exception
            DisplayError("Calculation failed with the given values")
            lblCalculating.Focus()
            Exit Sub
        End Try

        'Display the number of payments value
        txtCalculatedValue.Text = MoneyFormat(CDec(vlCalculatedValue), True)

        'Calculate button is disabled after calculating, and copy is enabled
        picCalculate.Enabled = False
        ' Calculate stays disabled until an input changes, and Copy is only enabled while a result
        ' is shown.
        picCopy.Enabled = True

        'Shift focus away from current text box
        lblCalculating.Focus()

    End Sub

    Private Sub ClearCalculatedValue()
        txtCalculatedValue.Text = ""
        picCalculate.Enabled = True
        picCopy.Enabled = False
    End Sub

    ''' <summary>
    ''' The formatted result is turned back into a number, so the clipboard gets a plain decimal
    ''' rather than the display text.
    ''' </summary>
    Private Sub CopyIt()
        'Copy the value result to the clipboard (as a string)
        CopyToClipboard(DecimalFromText(txtCalculatedValue.Text).ToString)
        'Shift focus away from current text box
        lblCalculating.Focus()
    End Sub

    Private Sub SetValueLabel()

        'Determine the text for the value, based on which radio button is checked
        If rdoPresentValue.Checked = True Then
            mtValueText = "Present"
        Else
            mtValueText = "Future"
        End If

        'Set the label and clear the calculated value 
        lblValue.Text = mtValueText & " Value"
        ' This also runs on load, which leaves Copy disabled until the first calculation.
        ClearCalculatedValue()

    End Sub
End Class
