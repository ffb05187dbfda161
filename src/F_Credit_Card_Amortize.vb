' Lets the user spread the unpaid balance of one credit card over generated monthly payments,
' either by choosing a payment amount or a number of payments. The caller sets CreditCardKey,
' BillStartDate, CallingForm and optionally ClearPayments before showing the form, and Load then
' either wipes the card's scheduled payments or shows its current balances. Every edit to the
' rate, payment or count fields, and every switch of the radio buttons, reruns DoCalculation,
' which uses the Visual Basic financial functions NPer and Pmt. Apply writes the payments into the
' credit card file, saves it and refreshes the main form's Allowance panel.
Imports System.Math

Imports A_Real_Budget.F_MDIMain
Imports A_Real_Budget.M_Enums

Public Class F_Credit_Card_Amortize
    ''' <summary>
    ''' Earliest allowed due date for generated payments; ClearAllPayments also removes every
    ''' payment after it.
    ''' </summary>
    Private maBillStartDate As Date
    ''' <summary>
    ''' Read once in Load to choose between clearing payments and displaying the card, so it must be
    ''' set before the form is shown.
    ''' </summary>
    Private mbClearPayments As Boolean = False
    ''' <summary>
    ''' Stays True until Shown, so TextChanged events fired while the form is being filled do not
    ''' run DoCalculation.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    ''' <summary>
    ''' Statement balance used in the uncovered total; left at zero when payments made since the
    ''' statement exactly cancel it.
    ''' </summary>
    Private mcNewBalance As Decimal = 0D
    Private mcScheduledPayments As Decimal = 0D
    ''' <summary>
    ''' Must be set before Apply or a clear, because both call ShowCurrentPanel on it.
    ''' </summary>
    Private moCF As F_MDIMain
    Private moNewActivity As New C_Credit_Cards_New_Activity
    ''' <summary>
    ''' Shared helper that filters keystrokes and pasted text for the numeric entry boxes.
    ''' </summary>
    Private moNT As New C_NumericTextbox
    Private mtCreditCardKey As String = String.Empty

    ''' <summary>
    ''' Ctrl+V in the rate, payment or count box goes through paste validation; Escape without Ctrl
    ''' closes the form and suppresses the key.
    ''' </summary>
    Private Sub F_Amortize_Credit_Card_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.Control = True Then
            If e.KeyCode = Keys.V Then
                Select Case ActiveControl.Name

                    Case "txtRate", "txtPayment", "txtNumberOfPayments"
                        moNT.ValidateCtrlV(CType(ActiveControl, TextBox))

                End Select
            End If
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.Close()
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Chooses one of two start-up paths; ClearAllPayments also ends by calling DisplayCreditCard,
    ''' so both paths fill the form.
    ''' </summary>
    Private Sub F_Amortize_Credit_Card_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        If mbClearPayments = True Then
            ClearAllPayments()
        Else
            DisplayCreditCard()
        End If

    End Sub
    Private Sub F_Credit_Card_Amortize_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        mbLoadingForm = False
    End Sub

    ''' <summary>
    ''' Checks the start date and that the chosen calculation has results, asks for confirmation,
    ''' then writes one payment per month starting at the picked date.
    ''' </summary>
    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click

        Dim ldtNewDate As Date
        Dim loDate As New C_DateMethods

        ldtNewDate = dtpStartDate.Value
        ' Both dates go through the C_DateMethods default member so they are compared in the same
        ' form, not as raw Date values.
        If loDate(ldtNewDate) < loDate(maBillStartDate) Then
            DisplayError("The start date must be on or after " & maBillStartDate.ToShortDateString(), "Error", False)
            dtpStartDate.Focus()
            Exit Sub
        End If

        Dim lbError As Boolean = False
        Dim liNumberOfPayments As Integer = 0
        Dim lcPayment As Decimal = 0@

        If rdoPayment.Checked Then
            If txtPayment.TextLength <= 0 OrElse txtResultingNumberOfPayments.TextLength <= 0 Then
                lbError = True
            Else
                liNumberOfPayments = Convert.ToInt32(txtResultingNumberOfPayments.Text)
                lcPayment = DecimalFromText(txtPayment.Text)
            End If
        ElseIf txtNumberOfPayments.TextLength <= 0 OrElse txtResultingPayment.TextLength <= 0 Then
            lbError = True
        Else
            liNumberOfPayments = Convert.ToInt32(txtNumberOfPayments.Text)
            lcPayment = DecimalFromText(txtResultingPayment.Text)
        End If

        If lbError Then
            DisplayError("The selected calculation has not been completed", "Error", False)
            txtRate.Focus()
            Exit Sub
        End If

        With New C_StringBuilder
            .AppendString("The selected amortization schedule is:")
            .AppendString(vbNewLine)
            .AppendString(vbNewLine)
            .AppendString("Make ")
            If rdoPayment.Checked Then
                ' A negative remaining balance means the last regular payment overpays. With 11
                ' payments of 100.00 and -41.01 remaining, the message reads 10 payments plus a
                ' final 58.99.
                If txtResultingRemainingBalance.Text.StartsWith("-") Then
                    Dim liPayments As Integer = Convert.ToInt32(txtResultingNumberOfPayments.Text) - 1
                    Dim lcFinal As Decimal = Convert.ToDecimal(txtPayment.Text) + Convert.ToDecimal(txtResultingRemainingBalance.Text)
                    .AppendString(liPayments.ToString)
                    .AppendString(" payments in the amount of ")
                    .AppendString(txtPayment.Text)
                    .AppendString(" with a final residual payment in the amount of ")
                    .AppendString(MoneyFormat(lcFinal, True, 2, False))
                Else
                    ' A positive or zero remainder is paid as an extra payment after the full
                    ' count.
                    .AppendString(txtResultingNumberOfPayments.Text)
                    .AppendString(" payments in the amount of ")
                    .AppendString(txtPayment.Text)
                    .AppendString(" with a final residual payment in the amount of ")
                    .AppendString(txtResultingRemainingBalance.Text)
                End If
            Else
                .AppendString(txtNumberOfPayments.Text)
                .AppendString(" payments in the amount of ")
                .AppendString(txtResultingPayment.Text)
            End If

            If UserIsSerious(Me, .FullText, "Amortize", True, True) = False Then
                txtRate.Focus()
                Exit Sub
            End If

        End With

        '   Do the work.
        Dim loCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim liIndex As Integer
        Dim loCC As C_Credit_Card
        liIndex = loCCs.IndexOf(mtCreditCardKey)
        loCC = loCCs(liIndex)

        Dim loPayment As C_Unscheduled_Payment = Nothing
        Dim ltDueDate As C_Date = New C_Date(dtpStartDate.Value)
        Dim lcResiduePayment As Decimal = 0D

        ' Only the last AddPayment call passes True as its second argument; all earlier calls pass
        ' False.
        For I As Integer = 1 To liNumberOfPayments
            loPayment = New C_Unscheduled_Payment
            loPayment.DueDate = ltDueDate.BaseDate
            loPayment.Description = "Generated payment"
            loPayment.Amount = lcPayment
            If I < liNumberOfPayments Then
                loCC.AddPayment(loPayment, False)
            Else
                If rdoPayment.Checked Then
                    '   Deal with the final payment.  It may be bigger or smaller.
                    lcResiduePayment = DecimalFromText(txtResultingRemainingBalance.Text)
                    ' Shrinks the last payment by the overpayment, matching the amount shown in
                    ' the confirmation message.
                    If lcResiduePayment < 0D Then
                        '   The final payment is smaller than the payments before it.
                        '       Add the negative balance to give the final payment.
                        loPayment.Amount += lcResiduePayment
                    End If
                End If
                loCC.AddPayment(loPayment, True)
            End If

            ltDueDate.BaseDate = dtpStartDate.Value
            ltDueDate.AddMonths(I)
        Next

        ' After the loop the due date is start plus N months, so a leftover balance becomes one
        ' more payment a month after the last regular one.
        If rdoPayment.Checked Then

            ' lcResiduePayment is only assigned on the final pass in payment mode, so this is
            ' skipped in count mode and when the remainder was negative.
            If lcResiduePayment > 0@ Then

                '   Add a payment for the balance.
                '       It is less than the others.
                loPayment = New C_Unscheduled_Payment
                loPayment.DueDate = ltDueDate.BaseDate
                loPayment.Description = "Generated payment"
                loPayment.Amount = lcResiduePayment

                loCC.AddPayment(loPayment, True)

            End If

        End If

        ' The card is written back into the collection before Save, so the Amortized flag and the
        ' new payments are stored together.
        loCC.Amortized = True
        loCCs(liIndex) = loCC
        loCCs.Save()
        moCF.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

        Me.Close()

    End Sub
    ''' <summary>
    ''' Asks for confirmation, then clears all payments after the bill start date and refreshes the
    ''' balances.
    ''' </summary>
    Private Sub picTrash_Click(sender As System.Object, e As System.EventArgs) Handles picTrash.Click

        If UserIsSerious(Me, "All scheduled payments will be deleted", "Serious?", True, True) Then
            ClearAllPayments()
            txtRate.Focus()
        End If

    End Sub
    ''' <summary>
    ''' The two radio buttons are kept mutually exclusive here, and switching mode recalculates at
    ''' once.
    ''' </summary>
    Private Sub rdoNumberOfPayments_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoNumberOfPayments.CheckedChanged

        If rdoNumberOfPayments.Checked Then rdoPayment.Checked = False
        DoCalculation()

    End Sub
    Private Sub rdoPayment_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoPayment.CheckedChanged

        If rdoPayment.Checked Then rdoNumberOfPayments.Checked = False
        DoCalculation()

    End Sub
    ''' <summary>
    ''' Selecting the whole text on focus lets a typed value replace the old one.
    ''' </summary>
    Private Sub Textbox_GotFocus(sender As Object, e As EventArgs) Handles txtNumberOfPayments.GotFocus, txtRate.GotFocus, txtPayment.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub
    Private Sub txtRate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRate.KeyDown, txtNumberOfPayments.KeyDown, txtPayment.KeyDown
        Call moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub

    Private Sub txtNumberOfPayments_TextChanged(sender As Object, e As EventArgs) Handles txtNumberOfPayments.TextChanged
        DoCalculation()
    End Sub
    ''' <summary>
    ''' Zero, negative or empty entries are cleared; otherwise the amount is reformatted as money
    ''' with two decimals.
    ''' </summary>
    Private Sub txtPayment_LostFocus(sender As Object, e As EventArgs) Handles txtPayment.LostFocus

        If DecimalFromText(txtPayment.Text) <= 0@ Then
            txtPayment.Text = String.Empty
        Else
            txtPayment.Text = MoneyFormat(Convert.ToDecimal(txtPayment.Text), True, 2, False)
        End If

    End Sub
    Private Sub txtPayment_TextChanged(sender As Object, e As EventArgs) Handles txtPayment.TextChanged
        DoCalculation()
    End Sub
    Private Sub txtRate_TextChanged(sender As Object, e As EventArgs) Handles txtRate.TextChanged
        DoCalculation()
    End Sub

    ''' <summary>
    ''' The write-only properties only pass values from the caller into the form's fields before it
    ''' is shown.
    ''' </summary>
    Public WriteOnly Property BillStartDate As Date
        Set(value As Date)
            maBillStartDate = value
        End Set
    End Property
    Public WriteOnly Property CallingForm As F_MDIMain
        Set(value As F_MDIMain)
            moCF = value
        End Set
    End Property
    Public WriteOnly Property ClearPayments As Boolean
        Set(value As Boolean)
            mbClearPayments = value
        End Set
    End Property
    Public WriteOnly Property CreditCardKey As String
        Set(value As String)
            mtCreditCardKey = value
        End Set
    End Property

    ''' <summary>
    ''' Removes the card's payments after the bill start date, clears its Amortized flag, saves,
    ''' then redisplays the balances and refreshes the main form.
    ''' </summary>
    Private Sub ClearAllPayments()

        Dim loCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim liCCIndex As Integer
        Dim loCC As C_Credit_Card
        liCCIndex = loCCs.IndexOf(mtCreditCardKey)
        loCC = loCCs(liCCIndex)

        loCC.RemoveAllPaymentsAfter(maBillStartDate)
        loCC.Amortized = False
        loCCs(liCCIndex) = loCC
        loCCs.Save()
        loCC = Nothing
        DisplayCreditCard()
        moCF.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

    End Sub
    ''' <summary>
    ''' Loads the card, sets the default start date and works out the uncovered amount, then enables
    ''' or disables the buttons, or closes the form if the card pays a bill.
    ''' </summary>
    Private Sub DisplayCreditCard()

        Dim loCCs As C_Credit_Cards
        Dim loCC As C_Credit_Card

        loCCs = New C_Credit_Cards(gtApp_Credit_Card_Path)
        loCC = loCCs.ItemByKey(mtCreditCardKey)
        txtCreditCard.Text = loCC.CardName

        Dim loPayments As C_Payments
        loPayments = New C_Payments(PaymentsPath(M_Common.moF_MDIMain.lvwProjection_Projection.Columns(1).Text))

        Dim loStatement As C_Credit_Cards_Statement = Nothing
        Dim loDate As New C_DateMethods

        mcNewBalance = 0D
        Dim lcMadePayments As Decimal = 0D
        Dim lcDeductedPayments As Decimal = 0D
        Dim lcUncovered As Decimal

        If loCC.HasStatement Then
            loStatement = loCC.LastStatement

            '   Find the next due date from the selected statement.
            '       Is it before the start of the bill?
            Dim ldtDueDate As String = loStatement.PaymentDueDateSortDate
            Dim ltBillStartDate As String = loDate(maBillStartDate)
            Dim liMonths As Integer = 0
            ' Steps the last statement's due date forward a month at a time until it is on or
            ' after the bill start. With a due date of the 10th of March and a bill start of the
            ' 1st of May, it stops after two steps at the 10th of May.
            While ldtDueDate < ltBillStartDate
                '   Move up one month and test again.
                liMonths += 1
                ldtDueDate = loDate(loStatement.PaymentDueDate.AddMonths(liMonths))
            End While
            dtpStartDate.Value = loDate.BuildDate(ldtDueDate)

            If loCC.HasStatement Then

                '   The most recent statement is the one from
                '       which to get current balances.
                loStatement = loCC.LastStatement
                ' Example: NewBalance 500 with 200 paid since closing gives mcNewBalance 500 and
                ' 200 deducted; if 500 had been paid, both stay zero.
                If loStatement.NewBalance <> 0D Then
                    If loCC.PaymentsMade(loStatement.ClosingDate) >= 0D Then
                        '   Deduct this from the unpaid balance on the statement.
                        lcMadePayments = loCC.PaymentsMade(loStatement.ClosingDate)
                        If loStatement.NewBalance - lcMadePayments <> 0D Then
                            mcNewBalance = loStatement.NewBalance
                            lcDeductedPayments = lcMadePayments
                        End If
                    End If
                End If
            End If

        Else
            dtpStartDate.Value = maBillStartDate
        End If

        moNewActivity = loCC.NewActivityAmount
        mcScheduledPayments = loCC.ScheduledPaymentsAmount
        txtScheduledPayments.Text = MoneyFormat(mcScheduledPayments, True, 2, False)

        '   Calculate the amount that is required to pay this card.
        lcUncovered = mcNewBalance - lcDeductedPayments + moNewActivity.NewCharges - mcScheduledPayments
        txtUncovered.Text = MoneyFormat(lcUncovered, True, 2, False)

        '   See whether this card is used to pay a bill.
        If (New C_Bills(gtApp_Bills_Path))(loCC.Key) Then
            Me.Visible = False
            With New C_StringBuilder
                .AppendString("The selected credit card is used to pay at")
                .AppendString(vbNewLine)
                .AppendString("least one bill and cannot be amortized")

                DisplayError(.FullText, "Error", False)
                Close()
            End With
            Exit Sub
        Else
            btnApply.Enabled = True
        End If

        ' Trash is usable only when scheduled payments exist, and Apply only when something is
        ' left uncovered.
        If mcScheduledPayments <= 0@ Then
            picTrash.Enabled = False
        Else
            picTrash.Enabled = True
        End If
        If lcUncovered <= 0@ Then
            btnApply.Enabled = False
        Else
            btnApply.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Fills the result boxes of the selected mode from the uncovered amount and the annual rate,
    ''' treating payments as due at the end of each month.
    ''' </summary>
    Private Sub DoCalculation()

        If mbLoadingForm = False Then

            '   The "uncovered" amount must be covered in a number
            '       of monthly payments calculated using an interest
            '       rate owing on the credit card.
            '
            '   This is a reverse Net Present Value calculation.
            '       The NPV is the unpaid balance and the
            '       Payment is the total in coverage of that payment.
            '
            Dim lnNPV As Single = DecimalFromText(txtUncovered.Text)
            Dim lnInterestRate As Single = DecimalFromText(txtRate.Text)

            ' Without a positive uncovered amount and rate, the result boxes keep whatever they
            ' showed before.
            If lnNPV <= 0@ Then Exit Sub
            If lnInterestRate <= 0@ Then Exit Sub

            Try

                ' A rate above 1 is read as a percentage and one of 1 or below as a fraction, so
                ' 12 and 0.12 both become 0.01 per month.
                If lnInterestRate > 1@ Then
                    lnInterestRate /= 100@
                End If
                lnInterestRate /= 12!

                Dim loType As DueDate = DueDate.EndOfPeriod
                Dim lnCount As Double = 0.0#

                If rdoPayment.Checked Then
                    '   Calculate the number of payments.
                    '       This is in the Finance Namespace.
                    Dim lnPayment As Single = Convert.ToSingle(txtPayment.Text)
                    If lnPayment <= 0@ Then
                        txtResultingNumberOfPayments.Text = String.Empty
                        txtResultingRemainingBalance.Text = String.Empty
                        Exit Sub
                    End If
                    ' Example: 1000 uncovered at 12% with payments of 100 gives about 10.59
                    ' periods, which Convert.ToInt32 rounds to 11.
                    lnCount = NPer(lnInterestRate, -lnPayment, lnNPV, 0.0#, loType)
                    Dim liCount As Integer = Convert.ToInt32(lnCount)
                    If liCount <= 0 Then
                        txtResultingNumberOfPayments.Text = String.Empty
                    Else
                        txtResultingNumberOfPayments.Text = liCount.ToString
                    End If

                    '   Find the unpaid amount for the remaining payments.
                    If lnInterestRate > 0@ Then
                        ' Balance left after liCount payments: grown balance minus grown payments.
                        ' For the example, 1115.67 minus 1156.68 gives about -41.01, meaning the
                        ' last payment overpays.
                        lnCount = CDbl(lnNPV * CDbl((1@ + lnInterestRate) ^ liCount) - lnPayment * ((CDbl(1@ + lnInterestRate) ^ liCount - 1@) / lnInterestRate))
                    Else
                        lnCount = lnNPV - lnPayment * liCount
                    End If

                    '   Leave the remainder
                    Dim lcPayment As Decimal = Convert.ToDecimal(Round(lnCount, 2, MidpointRounding.ToEven))
                    txtResultingRemainingBalance.Text = MoneyFormat(lcPayment, True, 2, False)

                Else

                    '   Calculate the payment in a specific number of payments.
                    Dim lnPayments As Single = Convert.ToSingle(txtNumberOfPayments.Text)
                    If lnPayments <= 0@ Then
                        txtResultingPayment.Text = String.Empty
                        Exit Sub
                    End If
                    ' Example: 1000 uncovered at 12% over 12 payments gives a monthly payment of
                    ' about 88.85.
                    lnCount = Round(Pmt(lnInterestRate, lnPayments, -lnNPV, 0.0#, loType), 2)
                    If lnCount <= 0@ Then
                        txtResultingPayment.Text = String.Empty
                    Else
                        Dim lcPayment As Decimal = Convert.ToDecimal(Round(lnCount, 2, MidpointRounding.AwayFromZero))
                        txtResultingPayment.Text = MoneyFormat(lcPayment, True, 2, False)
                    End If
                End If

            Catch ex As Exception
                ' Any failure, such as converting an empty payment or count box or a financial
                ' function rejecting its arguments, blanks the result boxes of the current mode.
                Try
                    If rdoPayment.Checked Then
                        txtResultingNumberOfPayments.Text = String.Empty
                        txtResultingRemainingBalance.Text = String.Empty
                    Else
                        txtResultingPayment.Text = String.Empty
                    End If
                Catch ex2 As Exception
                End Try
            End Try

        End If

    End Sub
    End Class
