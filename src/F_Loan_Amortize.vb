' Builds a loan amortization schedule in a list view from the loan amount, annual rate, payment
' count, payment interval and due timing, then hands that schedule to export or print. Window
' size, position and state are read from LocalINIValues on load and written back on closing.
' Editing any input clears the schedule and the cached print heading, so Calculate must be run
' again before export or print reflect the new values. DoCalculation adds one row per payment,
' then a dashed rule and a totals row. PrintIt builds the heading once per schedule and passes the
' rows to the print window.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class F_Loan_Amortize

	''' <summary>
	''' True only while chkShowDates_CheckedChanged resizes the date column; GetDateColWidth skips
	''' capturing the width while it is set, so a hidden width of 0 is not remembered.
	''' </summary>
	Private mbIgnoreChange As Boolean = False
	''' <summary>
	''' Stays True from construction until Shown, so CheckedChanged events raised during loading
	''' leave the column widths alone.
	''' </summary>
	Private mbLoadingForm As Boolean = True
	''' <summary>
	''' Date column width captured at load, restored when dates are shown again after being hidden
	''' with width 0.
	''' </summary>
	Private miDateColWidth As Integer
   Private moNT As New C_NumericTextbox
	''' <summary>
	''' Cached print heading; ControlChanged empties it so the next print rebuilds it from the
	''' current inputs.
	''' </summary>
	Private mtHeading As String = ""
   Private Const strLOAN_AMORTIZAION As String = "Loan Amortization"

	Private Sub F_Loan_Amortize_FormClosing( _
			ByVal sender As Object, _
			ByVal e As System.Windows.Forms.FormClosingEventArgs _
			) Handles MyBase.FormClosing
		'get the current values. LocalINIValues is treated as if IT were the name of the
		'object, instead of the Type. for example:
		'
		'with LocalINIValues
		'cFirstDayOfWeek = .FirstDayOfWeek
		'end with
		'
		'is expanded to look like:
		'
		'cFirstDayOfWeek = LocalINIValues.FirstDayOfWeek
		'
		With LocalINIValues
			.LnAmortWindowState = WindowState
			' A maximized form keeps the bounds stored earlier. Otherwise a minimized form is
			' first restored to Normal so Top, Left, Height and Width are the normal-state bounds,
			' and the state is saved as Normal.
			If WindowState <> FormWindowState.Maximized Then
				If WindowState = FormWindowState.Minimized Then
					WindowState = FormWindowState.Normal
				End If
				.LnAmortWindowState = FormWindowState.Normal
            .LnAmortTop = Top
            .LnAmortLeft = Left
            .LnAmortHeight = Height
            .LnAmortWidth = Width
         End If
         .WriteINI()

      End With

   End Sub

   Private Sub F_Loan_Amortize_KeyDown( _
         ByVal sender As Object, _
         ByVal e As System.Windows.Forms.KeyEventArgs _
         ) Handles MyBase.KeyDown

      'is control key also down?
      If e.Control = True Then
         'yes, process control-Keys
         Select Case e.KeyCode
            Case Keys.V
               ' Ctrl+V in the three numeric text boxes goes through moNT.ValidateCtrlV; other
               ' controls get no special handling.
               Select Case ActiveControl.Name
                  Case "txtLoanAmount", "txtRate", "txtNumberOfPayments"
                     moNT.ValidateCtrlV(CType(ActiveControl, TextBox), e)
                  Case Else
                     'do nothing
               End Select
            Case Else
               'do nothing
         End Select

      Else
         'no, process non-control keys
         Select Case e.KeyCode
            Case Keys.Escape
               ' SuppressKeyPress keeps Escape from reaching the focused control before the form
               ' closes.
               e.SuppressKeyPress = True
               Me.Close()
            Case Else
               'do nothing
         End Select
      End If
   End Sub

   Private Sub F_Loan_Amortize_Load( _
         ByVal sender As System.Object, _
         ByVal e As System.EventArgs _
         ) Handles MyBase.Load
		With LocalINIValues
			' All four stored bounds at -1 means nothing was saved, so the form keeps its default
			' size and is centered.
			If .LnAmortTop = -1 AndAlso .LnAmortLeft = -1 _
					AndAlso .LnAmortHeight = -1 AndAlso .LnAmortWidth = -1 Then
				CenterToScreen()
			Else
				Height = .LnAmortHeight
				Width = .LnAmortWidth
				' A negative saved top or left centers the form in Normal state instead of
				' restoring the saved position and state.
				If .LnAmortTop < 0 OrElse .LnAmortLeft < 0 Then
					WindowState = FormWindowState.Normal
               CenterToScreen()
            Else
               Top = .LnAmortTop
               Left = .LnAmortLeft
               WindowState = .LnAmortWindowState
            End If
         End If
      End With

      ' cmbFrequency's items must be C_ComboboxItemWithTag, because DoCalculation and PrintIt cast
      ' SelectedItem to that type.
      Dim loDL As New C_PopulateIntervalsCombobox(cmbFrequency, False)

      cmbDueAt.Items.Clear()
      cmbDueAt.Items.Add("Interval Beginning")
      cmbDueAt.Items.Add("Interval End")
      ' Item order matters: DoCalculation maps index 0 to BegOfPeriod and 1 to EndOfPeriod; the
      ' default is end of interval.
      cmbDueAt.SelectedIndex = 1

      dtpFirstPayment.Value = Now.AddMonths(1)

      ' Captures the date column's starting width before any toggle can set it to 0.
      Call GetDateColWidth()

   End Sub

   Private Sub F_Loan_Amortize_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
      mbLoadingForm = False
   End Sub

   Private Sub chkShowDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowDates.CheckedChanged
      If mbLoadingForm = False Then
         mbIgnoreChange = True

         ' Hides the date column by setting its width to 0 and brings it back at the width saved
         ' at load.
         Select Case chkShowDates.Checked
            Case True
               lvwSchedule.Columns(2).Width = miDateColWidth
            Case Else
               lvwSchedule.Columns(2).Width = 0
         End Select

         mbIgnoreChange = False

         lblLoanAmount.Focus()
      End If

   End Sub

   Private Sub ControlChanged( _
         ByVal sender As Object, _
         ByVal e As System.EventArgs _
         ) Handles txtRate.TextChanged, rdoMonths.CheckedChanged, rdoYears.CheckedChanged, _
		txtNumberOfPayments.TextChanged, cmbFrequency.SelectedIndexChanged, cmbDueAt.SelectedIndexChanged, _
		dtpFirstPayment.ValueChanged, txtLoanAmount.TextChanged

		' Any input change invalidates the shown schedule and the heading built from the old
		' inputs.
		lvwSchedule.Items.Clear()
      mtHeading = String.Empty
    End Sub

   Private Sub picCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCalculate.Click
      Call DoCalculation()
   End Sub

	Private Sub picExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExport.Click
      Dim loEP As New C_ExportPlan(" ", lvwSchedule, True, False)

      lvwSchedule.Focus()
   End Sub

	Private Sub picPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrint.Click
      Call PrintIt()
   End Sub

   Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
               Handles txtNumberOfPayments.GotFocus, _
               txtLoanAmount.GotFocus, txtRate.GotFocus
      Dim lotxt As TextBox = DirectCast(sender, TextBox)

      lotxt.SelectAll()
   End Sub

   Private Sub TextboxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
               Handles txtNumberOfPayments.KeyDown, _
               txtLoanAmount.KeyDown, txtRate.KeyDown

      Call moNT.ValidateKeystroke(DirectCast(sender, TextBox), e, False, True)

   End Sub

   Private Sub txtLoanAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoanAmount.LostFocus
      If txtLoanAmount.Text.Length > 0 Then
         ' Reformats the amount as money with 2 decimals; an empty box becomes a formatted zero.
         txtLoanAmount.Text = MoneyFormat(DecimalFromText(txtLoanAmount.Text), True, 2, False)
      Else
         txtLoanAmount.Text = MoneyFormat(0D, True, 2, False)
      End If
   End Sub


   Private Function DoCalculation() As Boolean
      Dim ldAmount As Decimal
      Dim ldItemPayment As Double
      Dim loPeriodDate As C_AdvanceDate
      Dim liMethod As DueDate
      Dim ltPayment As String, ltPrincipal As String, ltTotalInterest As String
      Dim ldBalance As Double, ldCalcBalance As Double
      Dim ldItemPrincipal As Double, ldItemInterest As Double, ldTotalInterest As Double, ldTotalPrincipal As Double
      Dim loItem As ListViewItem

      DoCalculation = False

      ldAmount = DecimalFromText(txtLoanAmount.Text)
      ' On invalid input the error is shown, the box is focused and the function returns False
      ' with the list left as it was.
      If ldAmount <= 0 Then
         DisplayError("A loan amount more than zero is required", "Error", False)
         txtLoanAmount.Focus()
         txtLoanAmount.SelectAll()
         Exit Function
      End If

      If txtRate.TextLength <= 0 Then
         txtRate.Text = "0"
      End If
      Dim ldRate As Decimal = DecimalFromText(txtRate.Text)
      ' A rate above 1 is read as a percentage: 7.5 becomes 0.075. A rate of 1 or less is used as
      ' a fraction, so 0.9 means 90%.
      If ldRate > 1 Then
         ldRate /= 100
      End If


      ' ItemTag is used as periods per year: the annual rate is divided by it, and a year count is
      ' multiplied by it.
      Dim liCompounding As Single = CSng(CType(cmbFrequency.SelectedItem, C_ComboboxItemWithTag).ItemTag)

      Dim ldNumPmts As Decimal = DecimalFromText(txtNumberOfPayments.Text)
      If ldNumPmts <= 0 Then
         DisplayError("A number of payments more than zero is required", "Error", False)
         txtNumberOfPayments.Focus()
         txtNumberOfPayments.SelectAll()
         Exit Function
      End If

      ' With Years checked the count becomes periods: 30 years with a tag of 12 gives 360
      ' payments.
      If rdoYears.Checked = True Then
         ldNumPmts = CDec(CSng(ldNumPmts) * liCompounding)
      End If

      Select Case cmbDueAt.SelectedIndex
         Case 0
            liMethod = DueDate.BegOfPeriod
         Case 1
            liMethod = DueDate.EndOfPeriod
      End Select
      loPeriodDate = New C_AdvanceDate(dtpFirstPayment.Value, liCompounding)

      Try
         ' Pmt returns a negative payment for a positive present value, so it is negated; future
         ' value is 0, so the loan is fully repaid.
         ldItemPayment = -Pmt(CDbl(ldRate) / liCompounding, CDbl(ldNumPmts), CDbl(ldAmount), 0, liMethod)
      Catch ex2 As Exception
         DisplayError("Payment calculation failed with given values", "Error", False)
         lblLoanAmount.Focus()
         Exit Function
      End Try
      ltPayment = MoneyFormat(CDec(ldItemPayment), True, 2, False)

      ldBalance = CDbl(ldAmount)
      ldCalcBalance = 0
      ldTotalPrincipal = 0
      ldTotalInterest = 0

      lvwSchedule.Items.Clear()

      lvwSchedule.BeginUpdate()
      ' CInt rounds a fractional payment count for the row loop, while Pmt and IPmt get the
      ' unrounded count.
      For X As Integer = 1 To CInt(ldNumPmts)
         Try
            ' IPmt gives the interest part of payment X from the original amount and the schedule,
            ' not from ldBalance; it is negated like the payment.
            ldItemInterest = -IPmt((CDbl(ldRate) / liCompounding), CDbl(X), CDbl(ldNumPmts), CDbl(ldAmount), 0, liMethod)
         Catch ex2 As Exception
            lvwSchedule.Items.Clear()
            lvwSchedule.EndUpdate()
            DisplayError("Interest calculation failed with given values", "Error", False)
            lblLoanAmount.Focus()
            Exit Function
         End Try
         ldTotalInterest += ldItemInterest

         ' The last row absorbs accumulated rounding: its principal is whatever balance is left,
         ' its payment is that balance plus interest, and the balance is forced to 0.
         If X = CInt(ldNumPmts) Then
            ldItemPayment = ldBalance + ldItemInterest
            ltPayment = MoneyFormat(CDec(ldItemPayment), True, 2, False)
            ldItemPrincipal = ldBalance
            ldBalance = 0
         Else
            ldItemPrincipal = ldItemPayment - ldItemInterest
            ldBalance -= ldItemPrincipal
         End If

         ' ldCalcBalance is the running sum of payments and feeds the totals row's payment column.
         ldCalcBalance += ldItemPayment
         ldTotalPrincipal += ldItemPrincipal

         ' Column 2 holds the date, which is the column chkShowDates hides; subitem 0 is blank.
         loItem = New ListViewItem
         With loItem
            .SubItems(0).Text = ""
            .SubItems.Add(X.ToString)
            .SubItems.Add(loPeriodDate.NextDate.ToShortDateString())
            .SubItems.Add(ltPayment)
            .SubItems.Add(MoneyFormat(CDec(ldItemPrincipal), True, 2, False))
            .SubItems.Add(MoneyFormat(CDec(ldItemInterest), True, 2, False))
            .SubItems.Add(MoneyFormat(CDec(ldBalance), True, 2, False))

            lvwSchedule.Items.Add(loItem)
         End With

      Next X

      'Totals line
      ltPayment = MoneyFormat(CDec(ldCalcBalance), True, 2, False)
      ltPrincipal = MoneyFormat(CDec(ldTotalPrincipal), True, 2, False)
      ltTotalInterest = MoneyFormat(CDec(ldTotalInterest), True, 2, False)

      ' Dashes as long as each total's text underline the payment, principal and interest columns.
      loItem = New ListViewItem
      With loItem
         .SubItems(0).Text = ""
         .SubItems.Add(" ")
         .SubItems.Add(" ")
         .SubItems.Add(New String("-"c, ltPayment.Length))
         .SubItems.Add(New String("-"c, ltPrincipal.Length))
         .SubItems.Add(New String("-"c, ltTotalInterest.Length))
         .SubItems.Add(" ")

         lvwSchedule.Items.Add(loItem)
      End With

      'Totals line
      loItem = New ListViewItem
      ' Totals row: total paid, total principal and total interest.
      With loItem
         .SubItems(0).Text = ""
         .SubItems.Add(" ")
         .SubItems.Add(" ")
         .SubItems.Add(ltPayment)
         .SubItems.Add(ltPrincipal)
         .SubItems.Add(ltTotalInterest)
         .SubItems.Add(" ")

         lvwSchedule.Items.Add(loItem)
      End With

      ' Scrolls back to the first payment after the list is refilled.
      lvwSchedule.Items(0).EnsureVisible()
      lvwSchedule.EndUpdate()

      lblLoanAmount.Focus()
      DoCalculation = True

   End Function

   Private Sub GetDateColWidth()
      ' Only called from Load, so this stores the starting width of the date column.
      If mbIgnoreChange = False Then
         miDateColWidth = lvwSchedule.Columns(2).Width
      End If
   End Sub

   Private Sub PrintIt()

      With LocalINIValues
         ' Built only when no heading is cached; the rate text is followed by lblPerYear's text.
         If mtHeading.Length <= 0 Then
            With New C_StringBuilder()
               .AppendString(strLOAN_AMORTIZAION)
               .AppendString(vbCrLf)
               .AppendString(vbCrLf)
               .AppendString("Loan amount: ")
               .AppendString(txtLoanAmount.Text)
               .AppendString(vbCrLf)
               .AppendString("Interest Rate: ")
               .AppendString(txtRate.Text)
               .AppendString(lblPerYear.Text)
               .AppendString(vbCrLf)
               .AppendString("Number Of Payments: ")
               .AppendString(txtNumberOfPayments.Text)
               .AppendString(vbCrLf)
               .AppendString("Payment Due At: ")
               .AppendString(CStr(cmbDueAt.SelectedItem))
               .AppendString(vbCrLf)
               .AppendString("Payments At: ")
               .AppendString(CType(cmbFrequency.SelectedItem, C_ComboboxItemWithTag).DisplayText)
               mtHeading = .FullText
            End With
         End If

         ' A False return from GetPrintParameters cancels the print before anything is converted.
         If GetPrintParameters(Me, mtHeading, True) = False Then
            lblLoanAmount.Focus()
            Exit Sub
         End If

         ' The list view rows are converted for printing, using the column spacing and font size
         ' from the saved settings.
         Dim loCL As New C_ConvertListviewToListbox(lvwSchedule, LocalINIValues.PrintColumnSpacing, 8, True)
         loCL.FontSize = LocalINIValues.PrintFontSize

         Dim loPS As New C_Print_Source(loCL(False))
         loCL = Nothing

         loPS.HeaderText = mtHeading
         loPS.CenterHeaderText = LocalINIValues.PrintCenterHeading
         ' The footer is always gtPreparedWith, and the heading is centered or not per the saved
         ' setting.
         loPS.FooterText = gtPreparedWith

         Dim loPW As New F_Print_Window()

         loPW.DocumentName = strLOAN_AMORTIZAION
         loPW.Go(loPS, Me)

         lblLoanAmount.Focus()
      End With

   End Sub

End Class
