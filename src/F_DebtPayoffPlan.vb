' Builds a month-by-month debt payoff schedule from a balance, an annual rate and either a fixed
' payment or a number of payments, chosen by the tabMethod tab. Every input change goes through
' ControlChanged, which clears the schedule and calls DoCalculation to fill the result boxes with
' the Financial annuity functions. CalculatePlan runs from the Calculate picture and reads those
' result boxes back, so it needs DoCalculation to have succeeded first. It writes one row per
' payment, then a dash row and a totals row, into lvwSchedule. Print and Export are enabled only
' after a schedule is built, and any input change disables them again; PrintIt caches its heading
' in mtHeading until such a change clears it.
#Region "Imports"
Imports A_Real_Budget.M_Common
#End Region

Public Class F_DebtPayoffPlan

#Region "Variables"
    ''' <summary>
    ''' Set while chkShowDates changes the date column width, so the ColumnWidthChanged event this
    ''' raises does not let GetDateColWidth save a width of 0.
    ''' </summary>
    Private mbIgnoreChange As Boolean = False
    ''' <summary>
    ''' Stays True until the Shown event, so chkShowDates_CheckedChanged does not resize columns
    ''' while the form is still being set up.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    ''' <summary>
    ''' Last width of the due-date column (index 2) that was not set by hiding, restored when Show
    ''' Dates is checked again.
    ''' </summary>
    Private miDateColWidth As Integer
    Private moCN As C_Debt_Number_Of_Payments = New C_Debt_Number_Of_Payments
    ''' <summary>
    ''' Shared by every numeric-box key handler; built with the global decimal separator
    ''' gtDecimalPoint.
    ''' </summary>
    Private moNumericTextbox As New C_NumericTextbox(gtDecimalPoint)
    Private moRB As C_Debt_Remaining_Balance = New C_Debt_Remaining_Balance
    ''' <summary>
    ''' Cached print heading; emptied on every input or tab change so PrintIt rebuilds it from the
    ''' current values.
    ''' </summary>
    Private mtHeading As String = ""
    Private Const strPAYOFF_PLAN_TITLE As String = "Debt Payoff Plan"
#End Region

#Region "Form Events"
    ''' <summary>
    ''' Ctrl+V is passed to ValidateCtrlV only when the active control is one of the four numeric
    ''' boxes, found by name; Escape without Ctrl closes the form, and all other keys fall through.
    ''' </summary>
    Private Sub F_AmortizeCreditCard_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.V
                    'Handle validation
                    Select Case Me.ActiveControl.Name
                        Case "txtBalance"
                            moNumericTextbox.ValidateCtrlV(txtBalance)
                        Case "txtRate"
                            moNumericTextbox.ValidateCtrlV(txtRate)
                        Case "txtNumberOfPayments"
                            moNumericTextbox.ValidateCtrlV(txtNumberOfPayments)
                        Case "txtPayment"
                            moNumericTextbox.ValidateCtrlV(txtPayment)
                    End Select
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    Me.Close()
            End Select
        End If
    End Sub
    Private Sub F_AmortizeCreditCard_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The first schedule row is due on this date, which defaults to one month from today.
        dtpFirstPayment.Value = Now.AddMonths(1)
        ' Records the starting width of the date column before any hiding can set it to 0.
        GetDateColWidth()
    End Sub
    Private Sub F_AmortizeCreditCard_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        mbLoadingForm = False
    End Sub
#End Region

#Region "Control Events"
    Private Sub chkShowDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowDates.CheckedChanged
        '~~~
        Const YES As Boolean = True

        If mbLoadingForm = False Then
            ' Hiding writes width 0, which raises ColumnWidthChanged; the flag stops
            ' GetDateColWidth from storing that 0 over the remembered width.
            mbIgnoreChange = True

            Select Case chkShowDates.Checked
                Case YES
                    lvwSchedule.Columns(2).Width = miDateColWidth
                Case Else
                    lvwSchedule.Columns(2).Width = 0
            End Select

            mbIgnoreChange = False

            lblName.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Any input edit discards the built schedule, re-enables Calculate, disables Print and Export
    ''' and recalculates the result boxes; chkShowDates is wired here as well, so toggling it clears
    ''' the schedule too.
    ''' </summary>
    Private Sub ControlChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBalance.TextChanged, txtNumberOfPayments.TextChanged, chkShowDates.CheckedChanged, txtPayment.TextChanged, txtRate.TextChanged, dtpFirstPayment.ValueChanged
        lvwSchedule.Items.Clear()
        lblRemainingBalance.Visible = False
        Me.picCalculate.Enabled = True
        Me.picPrint.Enabled = False
        Me.picExport.Enabled = False
        mtHeading = ""
        DoCalculation()
    End Sub
    Private Sub lvwSchedule_ColumnWidthChanged(ByVal sender As Object, ByVal e As ColumnWidthChangedEventArgs) Handles lvwSchedule.ColumnWidthChanged
        ' Only the date column's width is tracked, and GetDateColWidth ignores it while
        ' mbIgnoreChange is set.
        If e.ColumnIndex = 2 Then
            GetDateColWidth()
        End If
    End Sub
    Private Sub picCalculate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picCalculate.Click
        CalculatePlan()
    End Sub
    Private Sub picExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExport.Click
        ' Hands C_ExportPlan the list view just as CalculatePlan left it, including the dash and
        ' totals rows.
        Dim liTest As C_ExportPlan = New C_ExportPlan(" ", lvwSchedule, True, False)
    End Sub
    Private Sub picPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPrint.Click
        PrintIt()
    End Sub
    ''' <summary>
    ''' Switching between the payment-amount tab (index 0) and the number-of-payments tab resets the
    ''' results the same way an input edit does.
    ''' </summary>
    Private Sub tabMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMethod.SelectedIndexChanged
        lvwSchedule.Items.Clear()
        Me.picCalculate.Enabled = True
        Me.picPrint.Enabled = False
        Me.picExport.Enabled = False
        mtHeading = ""
        DoCalculation()
    End Sub
    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalance.GotFocus, txtRate.GotFocus, txtPayment.GotFocus, txtNumberOfPayments.GotFocus, txtName.GotFocus
        ' Selecting the whole text on focus lets typing replace the value outright.
        CType(sender, TextBox).SelectAll()
    End Sub
    Private Sub TextboxKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRate.KeyDown, txtPayment.KeyDown, txtNumberOfPayments.KeyDown, txtBalance.KeyDown
        moNumericTextbox.ValidateKeystroke(sender, e, False, True)
    End Sub
#End Region

#Region "Private Methods"
    Private Sub CalculatePlan()
        Const DEFAULT_MONTHS_PER_YEAR_SINGLE As Single = 12

        '~~~
        Dim ldRate As Decimal
        Dim ldBalance As Decimal

        txtName.Text = txtName.Text.Trim

        ' Checked after trimming, so a name made only of spaces is rejected.
        If (txtName.TextLength <= 0) Then
            DisplayError("A Name is required", "Error", False)
            txtName.Focus()
            Exit Sub
        End If

        If txtBalance.TextLength <= 0 Then
            DisplayError("A Balance is required", "Error", False)
            txtBalance.Focus()
            Exit Sub
        End If
        ldBalance = M_Common.DecimalFromText(txtBalance.Text)
        If ldBalance <= 0 Then
            DisplayError("The Balance must be more than zero", "Error", False)
            txtBalance.Focus()
            Exit Sub
        End If
        If txtRate.TextLength <= 0 Then
            txtRate.Text = "0"
        End If
        ldRate = M_Common.DecimalFromText(txtRate.Text)
        ' A rate above 1 is read as a percentage, so 18 becomes 0.18 while 0.18 is kept; a rate of
        ' exactly 1 stays as 100 percent.
        If ldRate > 1 Then
            ldRate = ldRate / 100
        End If

        'ANNUITY FUNCTION
        Dim lsngRate As Single = DEFAULT_MONTHS_PER_YEAR_SINGLE '***
        Dim liDueDate As DueDate = DueDate.EndOfPeriod

        'Default blank answers
        Dim lbErrors As Boolean = False
        Dim liMonths As Integer = 0
        Dim ldPaymentAmount As Decimal = 0
        ' On tab 0 the user gives the payment and DoCalculation supplied the count; otherwise the
        ' user gives the count and DoCalculation supplied the payment. Either way the computed
        ' half comes from a result box, which is empty when DoCalculation failed.
        If tabMethod.SelectedIndex = 0 Then
            'payment Amount
            If txtPayment.TextLength <= 0 OrElse txtResultingNumberOfPayments.TextLength <= 0 Then
                lbErrors = True
            Else
                liMonths = Convert.ToInt32(txtResultingNumberOfPayments.Text)
                ldPaymentAmount = M_Common.DecimalFromText(txtPayment.Text)
                Dim ldResidue As Decimal = M_Common.DecimalFromText(txtResultingRemainingBalance.Text)
                ' Any nonzero residue shows the label; the extra row for a positive residue is
                ' added after the loop.
                Select Case ldResidue
                    Case Is > 0
                        lblRemainingBalance.Visible = True
                    Case Is < 0
                        lblRemainingBalance.Visible = True
                    Case Else
                        lblRemainingBalance.Visible = False
                End Select
            End If
        Else
            'payment
            If txtNumberOfPayments.TextLength <= 0 OrElse txtResultingPayment.TextLength <= 0 Then
                lbErrors = True
            Else
                liMonths = Convert.ToInt32(txtNumberOfPayments.Text)
                ldPaymentAmount = M_Common.DecimalFromText(txtResultingPayment.Text)
            End If
        End If
        If lbErrors = True Then
            DisplayError("The selected calculation method is missing needed information", "Error", False)
            txtRate.Focus()
            Exit Sub
        End If
        Dim loDate As C_Date = New C_Date(dtpFirstPayment.Value)
        Dim ldBeginBalance As Double = Convert.ToDouble(ldBalance)
        Dim ldInterestPayment As Double = 0
        Dim ldPrincipalPayment As Double = 0
        Dim ldInterestTotal As Double = 0
        Dim ldPrincipalTotal As Double = 0
        Dim ldPaymentTotal As Double = 0
        Dim lsPayment As Double = Convert.ToDouble(ldPaymentAmount)
        Dim liIndex As Integer
        lvwSchedule.Items.Clear()
        lvwSchedule.BeginUpdate()
        Dim loItem As New ListViewItem
        ' Loop through months
        For liIndex = 1 To liMonths
            Try
                ' The month's interest on the running balance, so it also holds when the payment
                ' is not the level payment for liMonths.
                ldInterestPayment = ldBeginBalance * Convert.ToDouble(ldRate) / lsngRate
            Catch excep As Exception
                'Interest calculation failed with given values
                DisplayError("Interest calculation failed with given values", "Error", False)
                txtBalance.Focus()
                Exit Sub
            End Try
            ' Principal is whatever the payment leaves after interest; for a balance of 1000 at 18
            ' percent, interest is 1000 × 0.18 / 12 = 15, so a payment of 100 cuts the balance by
            ' 85.
            ldPrincipalPayment = lsPayment - ldInterestPayment
            ldBeginBalance = ldBeginBalance - ldPrincipalPayment
            ' In the final month an overshoot is folded back: a balance of -20 lowers both that
            ' payment and its principal by 20, and the balance becomes 0.
            If liIndex = liMonths AndAlso ldBeginBalance < 0 Then
                'Encorporate remaining balance into last transaction
                lsPayment += ldBeginBalance
                ldPrincipalPayment += ldBeginBalance
                ldBeginBalance = 0
            End If

            'Accumulate the total interest and principle values
            ldInterestTotal += ldInterestPayment
            ldPaymentTotal += lsPayment
            ldPrincipalTotal += ldPrincipalPayment

            loItem = New ListViewItem
            With loItem
                ' Subitem 0 is blank, followed by number, due date, payment, principal, interest
                ' and balance, so column 2 is the due date that chkShowDates hides.
                .SubItems(0).Text = String.Empty
                .SubItems.Add(liIndex.ToString) 'Rev Num
                .SubItems.Add(loDate.BaseDate.ToShortDateString) 'Due Date
                .SubItems.Add(M_Common.MoneyFormat(lsPayment, True, 2, False)) 'Payment
                .SubItems.Add(M_Common.MoneyFormat(ldPrincipalPayment, False, 2, False)) 'Principle
                .SubItems.Add(M_Common.MoneyFormat(ldInterestPayment, False, 2, False)) 'interest
                .SubItems.Add(M_Common.MoneyFormat(ldBeginBalance, False, 2, False)) 'balance
                lvwSchedule.Items.Add(loItem)
            End With
            ' Each due date is recomputed from the first payment date plus liIndex months, not
            ' stepped from the previous row's date.
            loDate.BaseDate = dtpFirstPayment.Value
            loDate.AddMonths(liIndex)
        Next

        ' After the For loop liIndex is liMonths + 1 and loDate holds the next due date, so this
        ' row carries on the numbering. It pays the positive residue that DoCalculation left when
        ' it rounded the count down or dropped an overpaying last payment.
        If tabMethod.SelectedIndex = 0 AndAlso ldBeginBalance > 0 Then
            'There is a remaining balance to report.
            ldInterestPayment = -Financial.IPmt(ldRate / lsngRate, 1, 1, ldBeginBalance, 0, liDueDate)
            ' IPmt for one period on the leftover balance returns minus one month's interest, so
            ' after the negation the final payment is the balance plus that interest, and the
            ' balance column shows 0.
            ldPrincipalPayment = ldBeginBalance
            lsPayment = ldPrincipalPayment + ldInterestPayment
            ldInterestTotal += ldInterestPayment
            ldPaymentTotal += lsPayment
            ldPrincipalTotal += ldPrincipalPayment
            loItem = New ListViewItem
            With loItem
                .SubItems(0).Text = String.Empty
                .SubItems.Add(liIndex.ToString) 'Rev Num
                .SubItems.Add(loDate.BaseDate.ToShortDateString) 'Due Date
                .SubItems.Add(M_Common.MoneyFormat(lsPayment, True, 2, False)) 'Payment
                .SubItems.Add(M_Common.MoneyFormat(ldPrincipalPayment, False, 2, False)) 'Principle
                .SubItems.Add(M_Common.MoneyFormat(ldInterestPayment, False, 2, False)) 'interest
                .SubItems.Add(M_Common.MoneyFormat(0, False, 2, False)) 'balance
                lvwSchedule.Items.Add(loItem)
            End With
        End If

        'Display totals
        Dim tsPaymentTotal As String = M_Common.MoneyFormat(ldPaymentTotal, True, 2, False)
        Dim tsPrincipleTotal As String = M_Common.MoneyFormat(ldPrincipalTotal, True, 2, False)
        Dim tsInterestTotal As String = M_Common.MoneyFormat(ldInterestTotal, True, 2, False)

        Dim loDashs As New ListViewItem
        With loDashs
            .SubItems(0).Text = ""
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            ' Each dash run matches its total's text length, so the rule lines up over the totals
            ' row.
            .SubItems.Add(New String("-"c, tsPaymentTotal.Length))
            .SubItems.Add(New String("-"c, tsPrincipleTotal.Length))
            .SubItems.Add(New String("-"c, tsInterestTotal.Length))
            .SubItems.Add(" ")
            lvwSchedule.Items.Add(loDashs)
        End With

        Dim loTotal As New ListViewItem
        With loTotal
            .SubItems(0).Text = ""
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(tsPaymentTotal)
            .SubItems.Add(tsPrincipleTotal)
            .SubItems.Add(tsInterestTotal)
            .SubItems.Add(" ")
            lvwSchedule.Items.Add(loTotal)
        End With

        ' The dash and totals rows are always added, so item 0 exists even when the loop ran zero
        ' times.
        lvwSchedule.Items.Item(0).EnsureVisible()
        lvwSchedule.EndUpdate()
        ' Calculate stays disabled until an input or tab change marks the schedule stale.
        Me.picCalculate.Enabled = False
        Me.picPrint.Enabled = True
        Me.picExport.Enabled = True
        lblName.Focus()
    End Sub
    Private Sub DoCalculation()
        Const DEFAULT_MONTHS_PER_YEAR_SINGLE As Single = 12

        'Default blank answers
        txtResultingNumberOfPayments.Text = String.Empty
        lblRemainingBalance.Visible = False
        txtResultingRemainingBalance.Text = String.Empty
        txtResultingPayment.Text = String.Empty

        ' Any exception here, such as an empty or non-numeric box or values that NPer or Pmt
        ' cannot use, lands in the empty Catch and leaves every result box blank.
        Try
            'Get balance
            Dim lsBalance As Double = Convert.ToDouble(M_Common.DecimalFromText(txtBalance.Text))

            'Get the rate
            Dim lsRate As Single = Convert.ToSingle(M_Common.DecimalFromText(txtRate.Text))
            'set the rate to decimal if the value is not
            If lsRate > 1 Then lsRate /= 100
            ' Turns the annual fraction into a monthly one: 0.18 becomes 0.015.
            lsRate /= DEFAULT_MONTHS_PER_YEAR_SINGLE

            Dim liDueDate As DueDate = DueDate.EndOfPeriod

            'NPer Is the value that Will reflect dates
            Dim ldAnswer As Double = 0
            If tabMethod.SelectedIndex = 0 Then
                'a quick change
                Dim lsPayment As Double = Convert.ToDouble(txtPayment.Text)
                ' The payment is passed as negative against a positive balance. NPer gives a
                ' fractional count, and Convert.ToInt32 rounds it to the nearest whole number with
                ' halves going to even, so 2.857 becomes 3 and 2.5 becomes 2.
                ldAnswer = Financial.NPer(lsRate, -lsPayment, lsBalance, 0, liDueDate)
                Dim liTotalPayments As Integer = Convert.ToInt32(ldAnswer)
                ' Present value with an annuity consisting of two Or more payments
                '   in this equation, priciple (pv) payment (pmt) interest(r) nper(n)
                ' pv * (1 + r) ^ n - pmt * ((1+r)^n - 1) / r
                'If PER = 0, then PV - PMT * NP 
                If lsRate > 0 Then
                    ' This is the balance left after liTotalPayments end-of-month payments:
                    ' positive means still owed, negative means overpaid. At zero rate with 1000
                    ' and a payment of 350, NPer is 2.857, giving 3 payments and 1000 − 3 × 350 =
                    ' −50.
                    ldAnswer = lsBalance * ((1 + lsRate) ^ liTotalPayments) - lsPayment * (((1 + lsRate) ^ liTotalPayments - 1) / lsRate)
                Else
                    ldAnswer = lsBalance - lsPayment * liTotalPayments
                End If
                Dim ldResidue As Decimal = Convert.ToDecimal(Math.Round(ldAnswer, 2, MidpointRounding.ToEven))
                'handle answer
                Select Case ldResidue
                    Case Is > 0
                        lblRemainingBalance.Visible = True
                    Case Is < 0
                        lblRemainingBalance.Visible = True
                        ' Overpaid, so one payment fewer, which leaves a positive residual
                        ' payment. The box then shows the balance before that last payment:
                        ' the overpaid balance plus the payment, less that month's interest.
                        liTotalPayments -= 1
                        ' Steps back one month with B(n−1) = (B(n) + pmt) / (1 + r); in the
                        ' example (−50 + 350) / 1 = 300 after 2 payments, and CalculatePlan pays
                        ' that 300 as its extra row.
                        ldResidue = Convert.ToDecimal(Math.Round((ldAnswer + lsPayment) / (1 + lsRate), 2, MidpointRounding.ToEven))
                    Case Else
                        lblRemainingBalance.Visible = False
                End Select
                txtResultingRemainingBalance.Text = M_Common.MoneyFormat(ldResidue, True, 2, False)
                'Update areas
                If liTotalPayments <= 0 Then
                    txtResultingNumberOfPayments.Text = String.Empty
                Else
                    txtResultingNumberOfPayments.Text = liTotalPayments.ToString
                End If
            Else
                ' Convert.ToSingle throws on an empty box, and the Catch then leaves the payment
                ' blank.
                Dim sngMon As Single = Convert.ToSingle(txtNumberOfPayments.Text)
                ' The balance is passed as negative so that Pmt returns a positive level payment,
                ' rounded here to cents.
                ldAnswer = Math.Round(Financial.Pmt(lsRate, sngMon, -lsBalance, 0, liDueDate), 2)
                ' A zero or negative payment leaves the box empty, and CalculatePlan then refuses
                ' to build the schedule.
                If ldAnswer <= 0 Then
                    txtResultingPayment.Text = String.Empty
                Else
                    Dim ldMonthlyPayment As Decimal = Convert.ToDecimal(Math.Round(ldAnswer, 2, MidpointRounding.AwayFromZero))
                    txtResultingPayment.Text = M_Common.MoneyFormat(ldMonthlyPayment, True, 2, False)
                End If
            End If
        Catch exep As Exception
            'Incomplete or invalid input leaves the results blank
        End Try
    End Sub
    Private Sub GetDateColWidth()
        ' While mbIgnoreChange is set the stored width is kept, so hiding the column never
        ' overwrites it.
        If mbIgnoreChange = False Then
            miDateColWidth = Me.lvwSchedule.Columns(2).Width
        End If
    End Sub
    Private Sub PrintIt()
        Dim loLvTemplate As C_ConvertListviewToListbox
        Dim loPrintDocs As C_Print_Source
        Dim loSB As C_StringBuilder

        ' The heading is built only when the cache is empty, from the name, the formatted balance
        ' and the rate text as typed.
        If Len(mtHeading) <= 0 Then
            loSB = New C_StringBuilder
            loSB.AppendString(strPAYOFF_PLAN_TITLE)
            loSB.AppendString(vbCrLf)
            loSB.AppendString(vbCrLf)
            loSB.AppendString(Me.txtName.Text)
            loSB.AppendString(vbCrLf)
            loSB.AppendString("Balance: ")
            loSB.AppendString(M_Common.MoneyFormat(M_Common.DecimalFromText(Me.txtBalance.Text), False, 2, False))
            loSB.AppendString(vbCrLf)
            loSB.AppendString("Interest Rate: ")
            loSB.AppendString(Me.txtRate.Text)

            mtHeading = loSB.FullText
            loSB = Nothing
        End If

        ' When GetPrintParameters returns False nothing is printed and focus goes back to the
        ' schedule.
        If M_Common.GetPrintParameters(Me, mtHeading, True) = False Then
            lvwSchedule.Focus()
            Exit Sub
        End If

        ' The list view rows, including the dash and totals rows, are laid out with the column
        ' spacing and font size from LocalINIValues.
        loLvTemplate = New C_ConvertListviewToListbox(lvwSchedule, M_Common.LocalINIValues.PrintColumnSpacing, 8, True)
        loLvTemplate.FontSize = M_Common.LocalINIValues.PrintFontSize

        loPrintDocs = New C_Print_Source(loLvTemplate.GetPages(False))
        loLvTemplate = Nothing


        loPrintDocs.HeaderText = mtHeading
        loPrintDocs.CenterHeaderText = M_Common.LocalINIValues.PrintCenterHeading
        ' Each page carries the heading built above and the global gtPreparedWith footer.
        loPrintDocs.FooterText = gtPreparedWith

        Dim loPrinter As New F_Print_Window
        loPrinter.DocumentName = strPAYOFF_PLAN_TITLE
        ' F_Print_Window receives the paged source and this form, and its document name is the
        ' fixed plan title.
        loPrinter.Go(loPrintDocs, Me)
        lvwSchedule.Focus()
    End Sub
#End Region
End Class
