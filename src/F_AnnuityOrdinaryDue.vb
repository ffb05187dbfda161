''' <summary>
''' Computes the present or future value of equal monthly payments made at the end (ordinary) or
''' beginning (due) of each period. Any edit to the payment, rate, periods, years/months choice or
''' due timing clears the shown result and re-enables the calculate picture, so a result on screen
''' belongs to the current inputs. A calculation disables calculate and enables copy until the next
''' edit. All three input boxes share one numeric textbox helper for keystroke and paste checks.
''' </summary>
Public Class F_AnnuityOrdinaryDue


#Region "Class constants and variables"

    ''' <summary>
    ''' One helper instance serves the three input boxes, both for typed keys and for Ctrl+V pastes.
    ''' </summary>
    Private moNT As New C_NumericTextbox
    Private mtCalcText As String = "Future"

#End Region ' Class constants and variables


#Region "Form Event Handlers"
    Private Sub F_Annuity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        ' Select Case True takes the first true branch, so while Ctrl is held only the paste check
        ' runs and Ctrl+Escape does not close the form.
        Select Case True
            Case e.Control
                Select Case e.KeyCode
                    Case Keys.V
                        ' Matching is by control name, so renaming an input box silently drops its
                        ' paste check.
                        Select Case Me.ActiveControl.Name
                            Case "txtPayment", "txtPeriods", "txtRate"
                                Dim toTextBox As TextBox = CType(Me.ActiveControl, TextBox)
                                moNT.ValidateCtrlV(toTextBox, e)
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode

                    Case Keys.Escape
                        Me.Close()


                End Select
        End Select

    End Sub 'F_Annuity_KeyDown


    Private Sub F_Annuity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmbDueAt.Items.Clear()
        cmbDueAt.Items.Add("Beginning (Due)")
        cmbDueAt.Items.Add("End (Ordinary)")
        ' Index 1 is the ordinary (end) default; CalculateIt treats index 0 as due, so the item
        ' order must stay as added.
        cmbDueAt.SelectedIndex = 1
        SetValueLabel()

    End Sub 'F_Annuity_Load
#End Region ' EventHandlers


#Region "Control Event Handlers"


    ''' <summary>
    ''' Any input change invalidates the shown result.
    ''' </summary>
    Private Sub ControlChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeriods.TextChanged, txtPayment.TextChanged, txtRate.TextChanged, rdoYears.CheckedChanged, rdoMonths.CheckedChanged, cmbDueAt.SelectedIndexChanged

        ClearCalculatedValue()

    End Sub 'ControlChanged


    Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click

        CalculateIt()

    End Sub 'picCalculate_Click


    Private Sub picCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy.Click

        CopyIt()

    End Sub ' picCopy_Click


    Private Sub PresentValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPresentValue.CheckedChanged, rdoFutureValue.CheckedChanged

        SetValueLabel()

    End Sub 'PresentValue_CheckedChanged


    Private Sub TextBoxGetsFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPayment.GotFocus, txtRate.GotFocus, txtPeriods.GotFocus

        ' Selecting all lets a typed value replace the old one instead of appending.
        CType(sender, TextBox).SelectAll()

    End Sub 'TextBoxGetsFocus


    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPayment.KeyDown, txtRate.KeyDown, txtPeriods.KeyDown

        moNT.ValidateKeystroke(sender, e, False, True)

    End Sub 'TextboxKeyDown


    Private Sub txtPayment_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPayment.LostFocus

        ' An empty box is left empty; CalculateIt later treats it as zero and rejects it.
        If txtPayment.TextLength > 0 Then
            txtPayment.Text = MoneyFormat(DecimalFromText(txtPayment.Text), False, 2, False)
        End If

    End Sub 'txtPayment_LostFocus


#End Region ' Control Event Handlers


#Region "Methods"
    '////////////////////////////////////////////////////////////////////////////////////////
    '    Sub        : CalculateIt
    '
    '    Description: Calculate the Annuity value

    Private Sub CalculateIt()

        'Make sure that payment amount value is there
        If txtPayment.TextLength <= 0 Then txtPayment.Text = "0"
        ' One cleaner is reused for all three fields, so OriginalDecimalPlaces must be read right
        ' after each CleanString call.
        Dim ocDecimalString As New C_CleanNumericString

        Dim tnPayment As Double = Convert.ToDouble(ocDecimalString.CleanString(txtPayment.Text, False))
        tnPayment = RoundDouble(tnPayment, ocDecimalString.OriginalDecimalPlaces)
        If tnPayment <= 0 Then
            DisplayError("The Payment must be more than zero", "Error", False)
            txtPayment.Focus()
            Exit Sub
        Else
            txtPayment.Text = MoneyFormat(Convert.ToDecimal(tnPayment), False, 2, False)
        End If

        'Get the rate - keep in mind that this is an annual percentage
        'but periods have to be in months
        If txtRate.TextLength <= 0 Then txtRate.Text = "0"
        Dim tnRateAnnual As Single = Convert.ToSingle(ocDecimalString.CleanString(txtRate.Text, False))
        tnRateAnnual = RoundSingle(tnRateAnnual, ocDecimalString.OriginalDecimalPlaces)
        ' Values above 1 are taken as percentages, e.g. 6 becomes 0.06; 0.5 or exactly 1 are kept
        ' as fractions.
        If tnRateAnnual > 1 Then
            tnRateAnnual = tnRateAnnual / 100
        End If
        ' Annual to monthly rate, e.g. 0.06 / 12 = 0.005.
        Dim tnRate As Single = tnRateAnnual / 12

        If txtPeriods.TextLength <= 0 Then
            DisplayError("Number of periods is required", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If
        'Get the number of periods. These need to be in months
        'If a year value is given, convert it to months
        Dim tnPeriods As Single = Convert.ToSingle(ocDecimalString.CleanString(txtPeriods.Text, False))
        tnPeriods = RoundSingle(tnPeriods, ocDecimalString.OriginalDecimalPlaces)
        If tnPeriods <= 0 Then
            DisplayError("The number of periods must be more than zero", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        Else
            If rdoYears.Checked Then
                ' Years become months, e.g. 5 years gives 60 periods; otherwise the entry is
                ' already months.
                tnPeriods = tnPeriods * 12
            End If
        End If

        'Check for PV vs. FV, calculate, and display
        Dim tnCalculatedValue As Double = 0
        Dim tnResult As Decimal = 0
        Try
            If tnRate > 0 Then
                If rdoPresentValue.Checked Then
                    ' With payment 100, rate 0.005 and 60 periods, 1.005^60 ≈ 1.34885, giving 100
                    ' / 0.005 × (1 − 0.74137) ≈ 5172.56.
                    tnCalculatedValue = tnPayment / tnRate * (1 - ((1 / ((1 + tnRate) ^ tnPeriods))))

                Else
                    ' With the same inputs, 100 × (1.34885 − 1) / 0.005 ≈ 6977.00.
                    tnCalculatedValue = tnPayment * ((((1 + tnRate) ^ tnPeriods) - 1) / (tnRate))

                End If
                ' A due annuity earns one extra period of interest, e.g. 6977.00 × 1.005 ≈
                ' 7011.89.
                If cmbDueAt.SelectedIndex = 0 Then
                    tnCalculatedValue = tnCalculatedValue * (1 + tnRate)
                End If
            Else
                ' A zero or negative monthly rate skips the formulas, which divide by the rate,
                ' and gives the plain sum of payments; due timing is not applied here.
                tnCalculatedValue = tnPayment * tnPeriods
            End If
            ' Convert.ToDecimal throws on values outside the Decimal range, including infinity and
            ' NaN, which lands in the Catch below.
            tnResult = Convert.ToDecimal(tnCalculatedValue)
        Catch ex As Exception
            DisplayError("Calculation failed with the given values", "Error", False)
            lblCalculating.Focus()
            Exit Sub
        End Try

        txtCalculatedValue.Text = MoneyFormat(tnResult, False, 2, False)
        ' Calculate stays disabled until an input change calls ClearCalculatedValue.
        picCalculate.Enabled = False
        picCopy.Enabled = True
        lblCalculating.Focus()

    End Sub 'CalculateIt


    Private Sub ClearCalculatedValue()

        txtCalculatedValue.Text = ""
        picCalculate.Enabled = True
        picCopy.Enabled = False

    End Sub ' ClearCalculatedValue


    Private Sub CopyIt()

        ' The copied number is re-read from the displayed text, so it matches what the box shows,
        ' rounded to two places.
        Dim tnCalculatedValue As Decimal = DecimalFromText(txtCalculatedValue.Text)
        CopyToClipboard(tnCalculatedValue.ToString, "")
        lblCalculating.Focus()

    End Sub ' CopyIt


#Region "private methods"


    Private Sub SetValueLabel()

        If rdoPresentValue.Checked Then
            mtCalcText = "Present"
        Else
            mtCalcText = "Future"
        End If
        lblCalculatedValue.Text = mtCalcText & " Value"
        ' Switching between present and future value also discards the old result.
        ClearCalculatedValue()

    End Sub ' SetValueLabel


#End Region ' private methods

#End Region ' Methods

End Class
