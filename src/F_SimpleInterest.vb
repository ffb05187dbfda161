''' <summary>
''' Computes the simple-interest present or future value from an entered value, an annual rate and a
''' period count in months or years. The present/future radio buttons decide which value is entered
''' and which is computed, and set mtValueText and mtCalcText for the labels and error messages. Any
''' change to an input or option clears the result, enables Calculate and disables Copy, so Copy
''' only acts on a result computed from the current inputs. Keystrokes and Ctrl-V pastes in the
''' three input boxes go through moNT, and Escape closes the form.
''' </summary>
Public Class F_SimpleInterest
    Private moNT As New C_NumericTextbox
    Private mtValueText As String = "Future"
    Private mtCalcText As String = "Present"

    Private Sub F_SimpleInterest_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' handle control character KeyDown
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V ' ctrl-V = paste
                        ' Pastes are checked only in the three input boxes, looked up by name, and
                        ' the cast relies on each of those controls being a TextBox.
                        Select Case Me.ActiveControl.Name
                            Case "txtValue", "txtRate", "txtPeriods"
                                Dim loTextBox As TextBox = CType(Me.ActiveControl, TextBox)
                                moNT.ValidateCtrlV(loTextBox, e)
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        Me.Close()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Labels and button states are set at load to match whichever radio button starts checked.
    ''' </summary>
    Private Sub F_SimpleInterest_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SetValueLabel()
    End Sub

    Private Sub ControlChanged(sender As Object, e As System.EventArgs) Handles txtValue.TextChanged, txtRate.TextChanged, txtPeriods.TextChanged, _
        rdoMonths.CheckedChanged, rdoYears.CheckedChanged
        ClearCalculatedValue()
    End Sub

    Private Sub picCalculate_Click(sender As System.Object, e As System.EventArgs) Handles picCalculate.Click
        CalculateIt()
    End Sub

    Private Sub picCopy_Click(sender As System.Object, e As System.EventArgs) Handles picCopy.Click
        CopyIt()
    End Sub

    Private Sub PresentValue_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoPresentValue.CheckedChanged, rdoFutureValue.CheckedChanged
        SetValueLabel()
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets typing replace the whole value.
    ''' </summary>
    Private Sub TextBoxGetsFocus(sender As Object, e As System.EventArgs) Handles txtValue.GotFocus, txtRate.GotFocus, txtPeriods.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown, txtRate.KeyDown, txtPeriods.KeyDown
        moNT.ValidateKeystroke(sender, e, False, True)
    End Sub

    Private Sub txtValue_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtValue.LostFocus
        ' An empty box is left empty rather than formatted as zero.
        If txtValue.TextLength > 0 Then
            txtValue.Text = MoneyFormat(DecimalFromText(txtValue.Text), False, 2, False)
        End If
    End Sub

    Private Sub CalculateIt()
        Dim loCNS As New C_CleanNumericString
        Dim liValue As Double
        Dim liRate As Single
        Dim liPeriods As Single
        Dim liResult As Double

        ' An empty value becomes "0", so it fails the zero check below with the usual message.
        If txtValue.TextLength <= 0 Then
            txtValue.Text = "0"
        End If
        liValue = loCNS.CleanString(txtValue.Text, False)
        ' The cleaned number is rounded to the decimal places that loCNS reports for the entered
        ' text.
        liValue = RoundDouble(liValue, loCNS.OriginalDecimalPlaces)
        If liValue <= 0 Then
            DisplayError("The " & mtValueText & " Value must be more than zero", "Error", False)
            txtValue.Focus()
            Exit Sub
        Else
            ' Setting the text fires ControlChanged and clears the old result, which is why the
            ' new result is written only afterwards.
            txtValue.Text = MoneyFormat(liValue, False, 2, False)
        End If

        ' An empty rate becomes zero, so the result equals the entered value.
        If txtRate.TextLength <= 0 Then
            txtRate.Text = "0"
        End If
        liRate = loCNS.CleanString(txtRate.Text, False)
        liRate = RoundSingle(liRate, loCNS.OriginalDecimalPlaces)
        ' A rate above 1 is read as a percent, so 12 becomes 0.12, while 0.12 and 1 are kept as
        ' fractions.
        If liRate > 1 Then ' do it for the user
            liRate = liRate / 100
        End If
        ' The annual rate becomes a monthly rate, and periods are counted in months, so the two
        ' units match.
        liRate = liRate / 12 ' applies to each of the 12 months

        If txtPeriods.TextLength <= 0 Then
            DisplayError("Number of periods is required", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If
        liPeriods = loCNS.CleanString(txtPeriods.Text, False)
        liPeriods = RoundSingle(liPeriods, loCNS.OriginalDecimalPlaces)
        If liPeriods <= 0 Then
            DisplayError("The number of periods must be more than zero", "Error", False)
            txtPeriods.Focus()
            Exit Sub
        End If
        If rdoYears.Checked = True Then
            liPeriods = liPeriods * 12 ' 12 months in the year
        End If

        liResult = 0
        Try
            If rdoPresentValue.Checked = True Then
                ' Both ways use simple interest. Example: 1000 at 12 over 2 years gives 0.01 per
                ' month for 24 months, so the future value is 1000 + 1000 * 0.01 * 24 = 1240 and
                ' the present value of 1240 is 1240 / 1.24 = 1000.
                liResult = liValue / (1 + liRate * liPeriods)
            Else
                liResult = liValue + (liValue * liRate * liPeriods)
            End If
        Catch ex As Exception
            DisplayError("Calculation failed with the given values", "Error", False)
            lblCalculating.Focus()
            Exit Sub
        End Try

        ' Calculate stays disabled until an input changes, because ControlChanged is what enables
        ' it again.
        txtCalculatedValue.Text = MoneyFormat(liResult, False, 2, False)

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
        ' The formatted result is parsed back to a number, so the clipboard gets the plain number
        ' rather than the displayed text.
        CopyToClipboard(DecimalFromText(txtCalculatedValue.Text).ToString, "")
        lblCalculating.Focus()
    End Sub

    Private Sub SetValueLabel()
        ' With Present checked, the entered value is the future value and the present value is
        ' computed, and the reverse when Future is checked.
        If rdoPresentValue.Checked = True Then
            mtValueText = "Future"
            mtCalcText = "Present"
        Else
            mtValueText = "Present"
            mtCalcText = "Future"
        End If
        lblValue.Text = mtValueText & " Value"
        lblCalculatedValue.Text = mtCalcText & " Value"
        ClearCalculatedValue()
    End Sub
End Class
