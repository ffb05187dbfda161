' Implements the main window's actions for deleting, showing and editing credit cards, incomes,
' savings, sinking funds, bills, contacts, data sets and related dialogs. Each delete method loads
' its collection from a path, refuses when a balance, payment record or dependency exists, and
' asks for confirmation. Savings and sinking fund deletes also clear any ledger link held by a
' credit card or bill. Each delete then removes the item, saves, and redraws the Allowance panel.
' Every path that builds a C_GreyOutForm on this form before a prompt ends by running a
' C_ClearForm on it. DoABackup sets the shared mbUserCancelled flag that EditDataSets reads right
' after calling it, and the scheduled-payments view replaces the shared moPayments field.
Imports A_Real_Budget.M_Enums

Partial Public Class F_MDIMain

    Inherits System.Windows.Forms.Form

#Region "Module level variables"

#End Region


    ''' <summary>
    ''' The checks run in this order: balance, then recorded payments, then bills paid with the
    ''' card. The first one that matches ends the method before anything is greyed out or saved. For
    ''' example, a ledger balance of -12.50 is nonzero and blocks deletion, while 0.00 passes on to
    ''' the payments check.
    ''' </summary>
    Private Sub DeleteCreditCard(ByVal CCKey As String)
        Dim lrCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim lnIndex As Integer = lrCreditCards.IndexOf(CCKey)
        Dim lrCreditCard As C_Credit_Card = lrCreditCards.Item(lnIndex)
        Dim lrSB As New C_StringBuilder
        Dim lrClear As C_ClearForm
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        If lrCreditCard.LedgerBalance <> 0D Then
            lrSB.AppendString("The ")
            lrSB.AppendString(lrCreditCard.CardName)
            lrSB.AppendString(" ledger has a balance of ")
            lrSB.AppendString(MoneyFormat(lrCreditCard.LedgerBalance, True, 2, False))
            lrSB.AppendString(vbCrLf)
            lrSB.AppendString(vbCrLf)
            lrSB.AppendString("Unable to delete this credit card")
            DisplayError(lrSB.FullText, "Error", False)
            lrCreditCard = Nothing
            lrCreditCards = Nothing
            Exit Sub
        ElseIf ObjectInAPaymentsFile(lrCreditCard.Key) Then
            DisplayError("The " & lrCreditCard.CardName & " credit card has payments on file and cannot be deleted", "Delete Credit Card", False)
            lrCreditCard = Nothing
            lrCreditCards = Nothing
            Exit Sub
        ElseIf AnyBillsArePaidWithCreditCard(lrCreditCard.Key, lrCreditCard.CardName, "delete") Then
            lrCreditCard = Nothing
            lrCreditCards = Nothing
            Exit Sub
        End If
        ' Give the user one last chance to cancel
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        ' From here on, every exit runs lrClear.ClearIt on this form, matching the C_GreyOutForm
        ' built just above.
        lrClear = New C_ClearForm
        With lrSB
            .Clear()
            .AppendString("Credit card ")
            .AppendString(lrCreditCard.CardName)
            .AppendString(" will be permanently deleted")
            .AppendString(vbCrLf)
            .AppendString(vbCrLf)
            .AppendString("*** Deleting a credit card cannot be undone! ***")
        End With
        If Not UserIsSerious(lrFrm, lrSB.FullText, "Serious?", True, True) Then
            lrCreditCard = Nothing
            lrCreditCards = Nothing
            lrClear.ClearIt(lrFrm)
            Exit Sub
        End If
        lrSB = Nothing

        ' Removal uses the index found at the start, which still points at the same card because
        ' this collection has not been reloaded.
        lrCreditCards.RemoveAt(lnIndex)
        lrCreditCards.Save()
        lrCreditCards = Nothing
        lrCreditCard = Nothing
        ' The Allowance panel is redrawn after the save and before the form is cleared.
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        lrClear.ClearIt(lrFrm)

    End Sub

    ''' <summary>
    ''' Deletion is refused when the savings collection, indexed by the income key, evaluates True.
    ''' In that case only an error is shown and nothing is saved. The grey-out is built first, so
    ''' both the refused path and the cancelled path clear the form.
    ''' </summary>
    Private Sub DeleteIncome(ByVal Name As String, ByVal Key As String)
        Dim lrClear As C_ClearForm
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm
        Dim lrSavings As C_Savings
        Dim lrSB As C_StringBuilder, lrXferSB As C_StringBuilder

        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrClear = New C_ClearForm
        lrSavings = New C_Savings(gtApp_Savings_Path)
        lrSB = New C_StringBuilder
        If lrSavings(Key) Then
            With lrSB
                .AppendString("The ")
                .AppendString(Name)
                .AppendString(" income is tied to at least one savings")
                .AppendString(vbCrLf)
                .AppendString(vbCrLf)
                .AppendString("Unable to delete this income (hide to remove from Look Ahead)")
            End With
            DisplayError(lrSB.FullText, "Error", False)
            lrClear.ClearIt(lrFrm)
            Exit Sub
        End If
        ' Give the user one last chance to cancel
        lrXferSB = lrSB
        With lrXferSB
            .AppendString("Income ")
            .AppendString(Name)
            .AppendString(" will be permanently deleted")
            .AppendString(vbCrLf)
            .AppendString(vbCrLf)
            .AppendString("*** Deleting an income cannot be undone! ***")
        End With
        If Not UserIsSerious(lrFrm, lrXferSB.FullText, "Serious?", True, True) Then
            lrClear.ClearIt(lrFrm)
            Exit Sub
        End If
        lrXferSB = Nothing
        lrSB = Nothing

        ' A fresh incomes collection is loaded, the key removed and the file saved; the savings
        ' collection loaded above is never written.
        With New C_Incomes(gtApp_Incomes_Path)
            .RemoveByKey(Key)
            .Save()
        End With
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        lrClear.ClearIt(lrFrm)
    End Sub

    ''' <summary>
    ''' Unlike the credit card path, the balance and payment checks run before any grey-out exists,
    ''' so their exits do not clear the form. After the first confirmation, a ledger link is
    ''' searched for among credit cards first and only then among bills, so at most one link is
    ''' cleared. Declining the second prompt leaves every file unchanged.
    ''' </summary>
    Private Sub DeleteSaving(ByVal SKey As String)
        Dim lrSB As New C_StringBuilder
        Dim lrSavings As New C_Savings(gtApp_Savings_Path)
        Dim lnSavingIndex As Integer = lrSavings.IndexOf(SKey)
        Dim lrSaving As C_Saving = lrSavings.Item(lnSavingIndex)

        If lrSaving.LedgerBalance <> 0D Then
            lrSB.AppendString("The ")
            lrSB.AppendString(lrSaving.Name)
            lrSB.AppendString(" saving has a balance of ")
            lrSB.AppendString(MoneyFormat(lrSaving.LedgerBalance, True, 2, False))
            lrSB.AppendString(vbCrLf)
            lrSB.AppendString(vbCrLf)
            lrSB.AppendString("Unable to delete this saving")
            DisplayError(lrSB.FullText, "Error", False)
            Exit Sub
        ElseIf ObjectInAPaymentsFile(lrSaving.Key) Then
            DisplayError("The " & lrSaving.Name & " saving has payments on file and cannot be deleted", "Delete Saving", False)
            Exit Sub
        End If
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As New C_GreyOutForm(lrFrm)
        Dim lrClear As New C_ClearForm
        ' Give the user one last chance to cancel
        With lrSB
            .Clear()
            .AppendString("Saving ")
            .AppendString(lrSaving.Name)
            .AppendString(" will be permanently deleted")
            .AppendString(vbCrLf)
            .AppendString(vbCrLf)
            .AppendString("*** Deleting a saving cannot be undone! ***")
        End With
        If Not UserIsSerious(lrFrm, lrSB.FullText, "Serious?", True, True) Then
            lrClear.ClearIt(lrFrm)
            Exit Sub
        End If
        Dim loCCKey As String = String.Empty
        Dim lnCCIndex As Integer = 0
        Dim lrCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' IndexOf then uses the key left in loCCKey to find the linked card's position in the same
        ' collection.
        If lrCreditCards.LedgerIsLinked(lrSaving.Key, loCCKey) Then
            lnCCIndex = lrCreditCards.IndexOf(loCCKey)
            Dim lrCreditCard As C_Credit_Card = lrCreditCards.Item(lnCCIndex)
            With lrSB
                .Clear()
                .AppendString("Saving ")
                .AppendString(lrSaving.Name)
                .AppendString(" is linked to the ")
                .AppendString(lrCreditCard.GetCardNameWithStatus())
                .AppendString(" credit card")
            End With
            If Not UserIsSerious(lrFrm, lrSB.FullText, "Serious?", True, True) Then
                lrCreditCard = Nothing
                lrCreditCards = Nothing
                lrClear.ClearIt(lrFrm)
                Exit Sub
            End If
            ' Unlinking sets an empty LinkLedgerKey and resets LinkLedgerType to Cushion. The card
            ' is written back at its index and saved before the saving itself is removed.
            lrCreditCard.LinkLedgerKey = String.Empty
            lrCreditCard.LinkLedgerType = LedgerType.Cushion
            lrCreditCards.Item(lnCCIndex) = lrCreditCard
            lrCreditCards.Save()
            lrCreditCard = Nothing
            lrCreditCards = Nothing
        Else
            lrCreditCards = Nothing
            Dim lrBills As New C_Bills(gtApp_Bills_Path)
            ' Bills are searched only when no credit card holds the link, and loCCKey is reused to
            ' carry the bill's key.
            If lrBills.LedgerIsLinked(lrSaving.Key, loCCKey) Then
                Dim lnBillIndex As Integer = lrBills.IndexOf(loCCKey)
                Dim lrBill As C_Bill = lrBills.Item(lnBillIndex)
                With lrSB
                    .Clear()
                    .AppendString("Saving ")
                    .AppendString(lrSaving.Name)
                    .AppendString(" is linked to the ")
                    .AppendString(lrBill.GetNameWithStatus())
                    .AppendString(" bill")
                End With
                If Not UserIsSerious(lrFrm, lrSB.FullText, "Serious?", True, True) Then
                    lrBill = Nothing
                    lrBills = Nothing
                    lrClear.ClearIt(lrFrm)
                    Exit Sub
                End If
                lrBill.LinkLedgerKey = String.Empty
                lrBill.LinkLedgerType = LedgerType.Cushion
                lrBills.Item(lnBillIndex) = lrBill
                lrBills.Save()
                lrBill = Nothing

            End If
            lrBills = Nothing
        End If
        ' The index found at the start stays valid because lrSavings was not reloaded during the
        ' prompts.
        lrSavings.RemoveAt(lnSavingIndex)
        lrSavings.Save()
        lrSavings = Nothing
        lrSaving = Nothing
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        lrClear.ClearIt(lrFrm)
    End Sub

    ''' <summary>
    ''' Follows the same sequence as DeleteSaving, but looks up the fund by key and removes it with
    ''' RemoveByKey, so no index has to stay in step with the collection.
    ''' </summary>
    Private Sub DeleteSinkingFund(ByVal SFKey As String)
        Dim lrSpecialFocuses As New C_Special_Focuses(gtApp_Special_Focus_Path)
        Dim lrSF As C_Special_Focus = lrSpecialFocuses.ItemByKey(SFKey)
        Dim lrSB As New C_StringBuilder
        Dim lrClear As C_ClearForm
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        If lrSF.LedgerBalance <> 0D Then
            lrSB.AppendString("The ")
            lrSB.AppendString(lrSF.Name)
            lrSB.AppendString(" has a balance of ")
            lrSB.AppendString(MoneyFormat(lrSF.LedgerBalance, True, 2, False))
            lrSB.AppendString(vbCrLf)
            lrSB.AppendString(vbCrLf)
            lrSB.AppendString("Unable to delete this sinking fund")
            DisplayError(lrSB.FullText, "Error", False)
            Exit Sub
        ElseIf ObjectInAPaymentsFile(lrSF.Key) Then
            ' Any entry in a payments file under this fund's key blocks deletion, even when the
            ' balance is zero.
            DisplayError("The " & lrSF.Name & " sinking fund has activity on file and cannot be deleted", "Delete Sinking Fund", False)
            Exit Sub
        End If
        ' Give the user one last chance to cancel
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrClear = New C_ClearForm
        With lrSB
            .Clear()
            .AppendString("Sinking fund ")
            .AppendString(lrSF.Name)
            .AppendString(" will be permanently deleted")
            .AppendString(vbCrLf)
            .AppendString(vbCrLf)
            .AppendString("*** Deleting a sinking fund cannot be undone! ***")
        End With
        If Not UserIsSerious(lrFrm, lrSB.FullText, "Serious?", True, True) Then
            lrClear.ClearIt(lrFrm)
            Exit Sub
        End If

        Dim loCCKey As String = String.Empty
        Dim lnCCIndex As Integer = 0
        Dim lrCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' Credit cards are checked first; the bills check below runs only when no card holds the
        ' link.
        If lrCreditCards.LedgerIsLinked(lrSF.Key, loCCKey) Then
            lnCCIndex = lrCreditCards.IndexOf(loCCKey)
            Dim lrCreditCard As C_Credit_Card = lrCreditCards.Item(lnCCIndex)
            With lrSB
                .Clear()
                .AppendString("Sinking fund ")
                .AppendString(lrSF.Name)
                .AppendString(" is linked to the ")
                .AppendString(lrCreditCard.GetCardNameWithStatus)
                .AppendString(" credit card")
            End With
            If Not UserIsSerious(lrFrm, lrSB.FullText, "Serious?", True, True) Then
                lrCreditCard = Nothing
                lrCreditCards = Nothing
                lrClear.ClearIt(lrFrm)
                Exit Sub
            End If
            lrCreditCard.LinkLedgerKey = String.Empty
            lrCreditCard.LinkLedgerType = LedgerType.Cushion
            lrCreditCards.Item(lnCCIndex) = lrCreditCard
            lrCreditCards.Save()
            lrCreditCard = Nothing
            lrCreditCards = Nothing
        Else
            lrCreditCards = Nothing
            Dim lrBills As New C_Bills(gtApp_Bills_Path)
            If lrBills.LedgerIsLinked(lrSF.Key, loCCKey) Then
                Dim lnBillIndex As Integer = lrBills.IndexOf(loCCKey)
                Dim lrBill As C_Bill = lrBills.Item(lnBillIndex)
                With lrSB
                    .Clear()
                    .AppendString("Sinking fund ")
                    .AppendString(lrSF.Name)
                    .AppendString(" is linked to the ")
                    .AppendString(lrBill.GetNameWithStatus)
                    .AppendString(" bill")
                End With
                If Not UserIsSerious(lrFrm, lrSB.FullText, "Serious?", True, True) Then
                    lrBill = Nothing
                    lrBills = Nothing
                    ' When the user declines the bill-link prompt, focus returns to lvwSF_Items
                    ' before the form is cleared.
                    lvwSF_Items.Focus()
                    lrClear.ClearIt(lrFrm)
                    Exit Sub
                End If
                lrBill.LinkLedgerKey = String.Empty
                lrBill.LinkLedgerType = LedgerType.Cushion
                lrBills.Item(lnBillIndex) = lrBill
                lrBills.Save()
                lrBill = Nothing
            End If
            lrBills = Nothing
        End If

        ' The fund is removed only after any link has been cleared and saved, so a declined link
        ' prompt leaves both the fund and its link in place.
        lrSpecialFocuses.RemoveByKey(SFKey)
        lrSpecialFocuses.Save()
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        lrClear.ClearIt(lrFrm)

    End Sub

    ''' <summary>
    ''' Shows the contact in display-only mode with CalculatorLink set. After the dialog closes, the
    ''' calculators page is repopulated before the form is cleared.
    ''' </summary>
    Private Sub DisplayCalculatorLink(ByVal Key As String)
        Dim lrSearch As F_Contact
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        lrSearch = New F_Contact
        lrSearch.Mode = EventMode.DisplayOnly
        lrSearch.ContactKey = Key
        lrSearch.CalculatorLink = True
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrSearch.ShowDialog(Me)
        PopulatePage_Calculators()
        Dim lrClear As New C_ClearForm(lrFrm)
    End Sub

    ''' <summary>
    ''' After the display-only dialog closes, both the contacts page (with empty filter arguments)
    ''' and the favourite contacts list are repopulated.
    ''' </summary>
    Private Sub DisplayContact(ByVal Key As String)
        Dim lrDispContact As F_Contact
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        lrDispContact = New F_Contact
        lrDispContact.Mode = EventMode.DisplayOnly
        lrDispContact.ContactKey = Key
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrDispContact.ShowDialog(Me)
        PopulatePage_Contacts(String.Empty, String.Empty)
        PopulateFavContacts()
        Dim lrClear As New C_ClearForm(lrFrm)
    End Sub

    ''' <summary>
    ''' An empty date string skips the dialog entirely. Otherwise the date is shown, and an OK
    ''' result opens a web page through OpenWebsite.
    ''' </summary>
    Private Sub DisplayExpirationDate(ByVal ExpDate As String)
        If ExpDate.Length > 0 Then
            Dim lrExpireDate As New F_ExpirationDate
            lrExpireDate.txtExpireDate.Text = ExpDate

            If lrExpireDate.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                OpenWebsite("https://shop.example/product/buy")
            End If
        End If
    End Sub

    Private Sub DisplaySelectedChargeCard(ByVal CreditCardKey As Object)
        Dim lrCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim lrCC As C_Credit_Card = lrCCs.ItemByKey(CStr(CreditCardKey))

        lrCC = Nothing
        lrCCs = Nothing

    End Sub

    ''' <summary>
    ''' Projects the card's payments through the bill returned by BuildDummyCreditCardBill and
    ''' moProjectionDates, then drops projections that are already recorded. The rest are listed in
    ''' TheListView, and TheLabel shows whether the card is active.
    ''' </summary>
    Private Sub DisplayScheduledCreditCardPayments(ByVal CreditCardKey As String, ByRef TheLabel As Label, ByRef TheListView As ListView)
        Dim lrCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim lrCreditCard As C_Credit_Card = lrCreditCards.ItemByKey(CreditCardKey)
        Dim lrCCBill As New C_Bill
        lrCCBill = BuildDummyCreditCardBill(lrCreditCard)
        Dim lrProjPayments As C_Projection_Payments = (New C_Get_Projection_Payments(lrCCBill, moProjectionDates, False)).ProjectionPayments
        Dim lrProjDates As C_Projection_Dates
        lrProjDates = (New C_Calculate_Projection_Dates(12)).ProjectionDates
        ' The payments file is chosen by the short-date text of item 1 of 12 calculated projection
        ' dates. The result replaces whatever the shared moPayments field held before.
        moPayments = New C_Payments(PaymentsPath(lrProjDates.Item(1, False).ToShortDateString))
        Dim lcAmount As Decimal = 0D
        Dim lcSortDate As String = String.Empty
        Dim lrPayments As List(Of C_Payment) = moPayments.ItemsByObjectKey(lrCreditCard.Key)
        Dim lrProjPayment As C_Projection_Payment
        Dim lnCtr As Integer
        ' Walks backwards so that removing an item does not shift the positions still to be
        ' visited.
        For lnCtr = lrProjPayments.Count - 1 To 0 Step -1
            lrProjPayment = lrProjPayments.Items(lnCtr)
            lcAmount = lrProjPayment.PaymentAmount
            lcSortDate = lrProjPayment.PaymentSortDate
            ' A projection is dropped only when two conditions hold. First, a recorded payment for
            ' this card matches its amount rounded to 2 places and its sort date. Second, some
            ' recorded payment has PaymentCreditCard equal to that rounded amount and type
            ' PayFromCustomPmnt. For example, a projection of 125.004 rounds to 125.00 and matches
            ' a recorded 125.00 with the same sort date.
            If lrPayments.Exists(Function(pp) Math.Round(pp.PaymentAmount, 2) = Math.Round(lcAmount, 2) AndAlso
                pp.PaymentSortDate = lcSortDate) Then
                If lrPayments.Exists(Function(p) p.PaymentCreditCard = Math.Round(lcAmount, 2) AndAlso
                    p.PaymentType = PaymentType.PayFromCustomPmnt.ToString) Then
                    lrProjPayments.Remove(lrProjPayment)
                End If
            End If
        Next lnCtr
        Dim llActive As Boolean = True
        Dim lrListViewItem As ListViewItem
        Dim lrDateProp As New C_DateProperties
        With TheListView
            .BeginUpdate()
            .Items.Clear()
            For Each lrProjPayment In lrProjPayments.Items
                lrListViewItem = New ListViewItem
                With lrListViewItem
                    ' The first column holds a single space; the date, weekday name and formatted
                    ' amount follow as subitems.
                    .SubItems(0).Text = " "
                    .SubItems.Add(lrProjPayment.PaymentDate.ToShortDateString)
                    ' DayOfWeek counts from 0 for Sunday, so adding 1 passes 1 for Sunday through
                    ' 7 for Saturday.
                    .SubItems.Add(lrDateProp.WeekdayName(lrProjPayment.PaymentDate.DayOfWeek + 1))
                    .SubItems.Add(MoneyFormat(lrProjPayment.PaymentAmount, False, 2, False))
                End With
                .Items.Add(lrListViewItem)
            Next
            .EndUpdate()
        End With
        ' Case llActive matches when Active is True. An active card gets the scheduled-payments
        ' caption in black; an inactive one gets the not-included caption in yellow.
        Select Case lrCreditCard.Active
            Case llActive
                TheLabel.Text = mtScheduledPayments
                TheLabel.ForeColor = mrBlack
            Case Else
                TheLabel.Text = mtPaymentsNotIncluded
                TheLabel.ForeColor = mrYellow
        End Select

    End Sub

    ''' <summary>
    ''' Opens the transaction register modally; afterwards nothing is refreshed and only the form is
    ''' cleared.
    ''' </summary>
    Private Sub DisplayTransactionRegister()
        Dim lrTxnRegister As F_Transaction_Register
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        lrTxnRegister = New F_Transaction_Register
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrTxnRegister.ShowDialog(Me)
        Dim lrClear As New C_ClearForm(lrFrm)

    End Sub

    ''' <summary>
    ''' Returns True only when the user chose Yes and the backup was not cancelled. mbUserCancelled
    ''' is reset on entry and becomes True on Cancel or when TakeABackup reports a cancel. With the
    ''' nag screen turned off, the result is False with no cancel, so callers must read the flag to
    ''' tell a skipped backup from an abort.
    ''' </summary>
    Private Function DoABackup(ByVal Caption As String) As Boolean
        Dim llBackup As Boolean

        mbUserCancelled = False
        llBackup = True
        If Not LocalINIValues.ShowBackupNagScreen Then
            llBackup = False
        Else
            Dim lrReminder As New F_BackupReminder
            Dim lrFrm As System.Windows.Forms.Form = Me
            Dim loGreyOutForm As C_GreyOutForm

            lrReminder.Text = lrReminder.Text & Caption
            lrReminder.lblBackupMsg.Text = "Backup " & gtCurrentDataSetName & " budget space?"
            loGreyOutForm = New C_GreyOutForm(lrFrm)
            Select Case lrReminder.ShowDialog()
                Case System.Windows.Forms.DialogResult.Yes
                    TakeABackup(mbUserCancelled)
                    If mbUserCancelled Then
                        llBackup = False
                    End If
                Case System.Windows.Forms.DialogResult.No
                    llBackup = False
                Case System.Windows.Forms.DialogResult.Cancel
                    mbUserCancelled = True
                    llBackup = False
            End Select
            Dim lrClear As New C_ClearForm(lrFrm)
            ' The do-not-show choice is saved whichever button closed the dialog.
            If lrReminder.chkDoNotShow.Checked Then
                With LocalINIValues
                    .ShowBackupNagScreen = False
                    .WriteINI()
                End With
            End If
        End If
        Return llBackup
    End Function

    ''' <summary>
    ''' Unpredictable bills go to the unscheduled editor; every other pattern uses the regular
    ''' editor with UpdateMain False.
    ''' </summary>
    Private Sub EditBill(ByVal BillKey As String)
        Dim lrBills As New C_Bills(gtApp_Bills_Path)
        Dim lrBill As C_Bill = lrBills.ItemByKey(BillKey)

        Select Case lrBill.TypeOfPattern
            Case PatternType.Unpredictable
                EditUnscheduledBill(lrBill.Key)
            Case Else
                EditRegularBill(lrBill.Key, False)
        End Select

    End Sub

    Private Sub EditDataSets()
        ' Proceeds unless the user aborted. Nag off gives False with no cancel, No gives False
        ' with no cancel, and Yes with a finished backup gives True. Cancel, or a cancelled
        ' backup, sets mbUserCancelled and skips the data set dialog.
        If DoABackup("Budget Space") OrElse Not mbUserCancelled Then
            Dim lrDataSet As C_DataSet
            Dim lrDataSets As C_DataSets
            Dim lrFolder As System.IO.DirectoryInfo
            Dim lrFrm As System.Windows.Forms.Form = Me
            Dim loGreyOutForm As C_GreyOutForm
            Dim lrSets As F_Data_Sets

            Application.DoEvents()
            lrSets = New F_Data_Sets
            loGreyOutForm = New C_GreyOutForm(lrFrm)
            If (lrSets.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' Subtotalling and SaveControlProperties run while the old data set key and paths
                ' are still current, before the key is switched.
                If LocalINIValues.SubtotalAllOnExit AndAlso AllGroupsSubtotaled() = False Then
                    SetSubtotal(Subtotal.CheckAll, True)
                End If
                SaveControlProperties()
                ' The new key comes from column 0 of the first selected row, so an OK result
                ' depends on a row being selected.
                GlobalINIValues.CurrentDataSetKey = lrSets.lvwDataSets.SelectedItems(0).SubItems(0).Text
                GlobalINIValues.WriteDSKey()
                lrDataSets = New C_DataSets(gtApp_Data_Set_Path)
                lrDataSet = lrDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)
                ' Paths are rebuilt from the new key before gtApp_Data_Folder is inspected, so the
                ' empty-folder check looks at the newly chosen set.
                Call New C_BuildPaths().BuildDataPaths()
                lrFolder = New System.IO.DirectoryInfo(gtApp_Data_Folder)
                If lrFolder.GetFiles.Length <= 0 Then 'No files; set dataset to initial conditions
                    InitializeDataSet()
                End If
                LocalINIValues.ReadINI()
                SetControlProperties()
                SetSpendingMoneyName()
                goCurrentDate.BaseDate = Now
                SetProjectionStatus()
                ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
                ShowDataSet(lrDataSet.Name, lrDataSet.CheckingAccount)
                PopulateFavContacts()
                AutoDeposit()
            Else
                ' On any other result, the current set is looked up again and redisplayed without
                ' changing any setting.
                lrDataSets = New C_DataSets(gtApp_Data_Set_Path)
                lrDataSet = lrDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)
                ShowDataSet(lrDataSet.Name, lrDataSet.CheckingAccount)
            End If
            Dim lrClear As New C_ClearForm(lrFrm)
        End If
    End Sub

    Private Sub EditHolidays()
        Dim lrHolidays As F_Holidays
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        lrHolidays = New F_Holidays
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrHolidays.ShowDialog(Me)
        ' The Allowance panel is redrawn only when the holidays dialog reports changes.
        If lrHolidays.ChangesMade Then ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        Dim lrClear As New C_ClearForm(lrFrm)
    End Sub

    ''' <summary>
    ''' Unpredictable incomes open the unpredictable-income form; every other pattern opens the
    ''' regular income form.
    ''' </summary>
    Private Sub EditIncome(ByVal IncomeKey As String)
        Dim lrIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim lrIncome As C_Income = lrIncomes.ItemByKey(IncomeKey)

        Select Case lrIncome.TypeOfPattern
            Case PatternType.Unpredictable
                EditUnpredictableIncome(lrIncome.Key)
            Case Else
                EditRegularIncome(lrIncome.Key)
        End Select
    End Sub

    ''' <summary>
    ''' Panels are refreshed only when the categories dialog reports changes. With RefreshSlider,
    ''' the Bills panel is then reopened on the tag of the category captured before the dialog
    ''' opened.
    ''' </summary>
    Private Sub EditOutgoCategories(Optional ByVal RefreshSlider As Boolean = False)
        Dim lsCategory As C_ComboboxItemWithTag = New C_ComboboxItemWithTag
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm


        ' Load the list box selection from the current combobox value so when
        ' the list is reloaded, it will be in the same place
        lsCategory = CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)
        Dim lrOutgoCategories As F_Outgo_Categories = New F_Outgo_Categories

        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrOutgoCategories.ShowDialog(Me)
        If lrOutgoCategories.ChangesMade Then
            ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
            If RefreshSlider Then
                ShowCurrentPanel(ShownMainPanel.Bills, lsCategory.ItemTag, "")
            End If
        End If
        Dim lrClear As New C_ClearForm(lrFrm)

    End Sub


    Private Sub EditRegularIncome(ByVal Key As String)
        Dim lrIncome As F_Income
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        lrIncome = New F_Income
        lrIncome.Mode = EventMode.EditEvent
        lrIncome.IncomeKey = Key
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrIncome.ShowDialog(Me)
        Dim lrClear As New C_ClearForm(lrFrm)
    End Sub

    ''' <summary>
    ''' UpdateMain defaults to True and is handed to the bill form; EditBill passes False.
    ''' </summary>
    Private Sub EditRegularBill(ByVal Key As String, Optional ByVal UpdateMain As Boolean = True)
        Dim lrBill As F_Bill
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        lrBill = New F_Bill
        lrBill.Mode = EventMode.EditEvent
        lrBill.BillKey = Key
        lrBill.UpdateMain = UpdateMain
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrBill.ShowDialog(Me)
        Dim lrClear As New C_ClearForm(lrFrm)
    End Sub

    ''' <summary>
    ''' The saving is looked up to get its key, and the form receives the payments start date from
    ''' moProjectionDates. Both results clear the form. Only OK then redraws the Allowance panel
    ''' and, when OpenSli is True, opens the Saving slider.
    ''' </summary>
    Private Sub EditSaving(ByVal SavingKey As String, Optional ByVal OpenSli As Boolean = True)
        Dim lrSavings As New C_Savings(gtApp_Savings_Path)
        Dim lrSaving As C_Saving = lrSavings.ItemByKey(SavingKey)
        Dim lrSaving_Form As New F_Savings
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        With lrSaving_Form
            .Mode = EventMode.EditEvent
            .Key = lrSaving.Key
            .PaymentsStartDate = moProjectionDates.PaymentsStartDate
            loGreyOutForm = New C_GreyOutForm(lrFrm)
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim lrClear As New C_ClearForm(lrFrm)
                ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
                If OpenSli Then
                    OpenSlider(ShownMainPanel.Saving)
                End If
            Else
                Dim lrClear As New C_ClearForm(lrFrm)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same flow as EditSaving for a sinking fund, opening the SpecialFocus slider on OK when
    ''' OpenSli is True.
    ''' </summary>
    Private Sub EditSinkingFund(ByVal SFKey As String, Optional ByVal OpenSli As Boolean = True)
        Dim lrSpecialFocuses As New C_Special_Focuses(gtApp_Special_Focus_Path)
        Dim lrSinkingFund As C_Special_Focus = lrSpecialFocuses.ItemByKey(SFKey)
        Dim lrSinking_Fund_Form As New F_Sinking_Fund
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        With lrSinking_Fund_Form
            .Mode = EventMode.EditEvent
            .Key = lrSinkingFund.Key
            .PaymentsStartDate = moProjectionDates.PaymentsStartDate
            loGreyOutForm = New C_GreyOutForm(lrFrm)
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim lrClear As New C_ClearForm(lrFrm)
                ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
                If OpenSli Then
                    OpenSlider(ShownMainPanel.SpecialFocus)
                End If
            Else
                Dim lrClear As New C_ClearForm(lrFrm)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The setup form gets this window as CallingForm, and the Allowance panel is redrawn only when
    ''' the form reports changes.
    ''' </summary>
    Private Sub EditSpendingMoney()
        Dim lrSMSetups As F_Setup_Spending_Money
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm


        lrSMSetups = New F_Setup_Spending_Money
        lrSMSetups.CallingForm = Me
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrSMSetups.ShowDialog(Me)
        If lrSMSetups.ChangesMade Then ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        Dim lrClear As New C_ClearForm(lrFrm)

    End Sub

    Private Sub EditUnscheduledBill(ByVal Key As String)
        Dim lrBill As F_Bill_Unscheduled
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        lrBill = New F_Bill_Unscheduled
        lrBill.Mode = EventMode.EditEvent
        lrBill.BillKey = Key
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrBill.ShowDialog(Me)
        Dim lrClear As New C_ClearForm(lrFrm)

    End Sub

    ''' <summary>
    ''' The unpredictable-income form receives this window as CallingForm along with the key, in
    ''' edit mode.
    ''' </summary>
    Private Sub EditUnpredictableIncome(ByVal Key As String)
        Dim lrIncome As F_Income_Unpredictable
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm


        lrIncome = New F_Income_Unpredictable
        lrIncome.Mode = EventMode.EditEvent
        lrIncome.CallingForm = Me
        lrIncome.IncomeKey = Key
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrIncome.ShowDialog(Me)
        Dim lrClear As New C_ClearForm(lrFrm)

    End Sub

    ''' <summary>
    ''' The allowance balance text is converted with DecimalFromText for the dialog. The Allowance
    ''' panel is redrawn after every close, whatever the result.
    ''' </summary>
    Private Sub GetAllowance()
        Dim lrGetAllowance As F_Get_Allowance
        Dim lrFrm As System.Windows.Forms.Form = Me
        Dim loGreyOutForm As C_GreyOutForm

        lrGetAllowance = New F_Get_Allowance
        lrGetAllowance.Balance = DecimalFromText(AllowanceBalance())
        loGreyOutForm = New C_GreyOutForm(lrFrm)
        lrGetAllowance.ShowDialog(Me)
        Dim lrClear As New C_ClearForm(lrFrm)

        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End Sub

    ''' <summary>
    ''' Edit visibility is set on every call, so a hidden Edit item from an earlier click does not
    ''' carry over. The menu opens at the cursor only when the row's Tag text is numeric: a Tag of
    ''' "12" opens it, "Total" does not.
    ''' </summary>
    Private Sub HandleRightClickOnBalSht(ByVal ClickedItem As ListViewItem, Optional ByVal HideEdit As Boolean = False)
        If HideEdit = True Then
            cmnuBalSht_Edit.Visible = False
        Else
            cmnuBalSht_Edit.Visible = True
        End If

        If IsNumeric(ClickedItem.Tag.ToString) Then
            cmnuBalSht.Show(System.Windows.Forms.Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same numeric Tag test as the balance sheet handler, but any exception raised while
    ''' reading the Tag is caught and no menu is shown.
    ''' </summary>
    Private Sub HandleRightClickOnDTIRatio(ByVal ClickedItem As ListViewItem)
        Try
            If IsNumeric(ClickedItem.Tag.ToString) Then
                cmnuDTIRatio.Show(System.Windows.Forms.Cursor.Position)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
