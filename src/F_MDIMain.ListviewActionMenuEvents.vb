' Handles the main form's context-menu, button and list events for the projection list, the
' checking account hub, and the income, spending money and bill sliders. Most handlers get a key
' from RowKey, moBill, moSaving or the selected list item. They set properties on a dialog form
' and show it modally between a C_GreyOutForm and a C_ClearForm built on this form. Afterwards
' they call ShowCurrentPanel with the Allowance panel to redraw, often only when the dialog
' returns OK or reports ChangesMade. Some state carries from one handler to the next. The Change
' Next Payment sub-items' Tags and the Link To Saving caption are set when a menu opens and read
' by later clicks. The bill category handler uses mbIgnoreIndexChange to stop itself from running
' again while it changes the selection.
#Region " Imports "

Imports System.ComponentModel

#End Region

Partial Public Class F_MDIMain
    Inherits Form

#Region " Event Handlers for Projected Bill Ledger Listview Action Menu "

    ''' <summary>
    ''' The submenu is rebuilt each time it drops down. Projection dates are computed, moBill's
    ''' projected payments are generated for them and adjusted for recorded amount changes, and the
    ''' first payment is treated as the next one. Of New and Edit, the code enables Edit when an
    ''' amount change already exists on that payment's date and New otherwise. The enabled item's
    ''' Tag receives the payment's sort date.
    ''' </summary>
    Private Sub cmnuBills_ChangeNextPayment_DropDownOpening(ByVal sender As Object, _
                                                            ByVal e As System.EventArgs) _
                            Handles cmnuLA_Bills_ChangeNextPayment.DropDownOpening

        Dim loProjectionDates As C_Projection_Dates
        Dim loProjectionPmts As C_Projection_Payments
        Dim loPayment As C_Projection_Payment
        Dim loBillPayment As Boolean

        loBillPayment = True

        ' Dates are computed first because both the payment generator and the adjustment step take
        ' them as input.
        loProjectionDates = New C_Calculate_Projection_Dates().ProjectionDates

        loProjectionPmts = New C_Get_Projection_Payments(moBill, loProjectionDates).ProjectionPayments

        ' Unpredictable and None patterns skip all New/Edit setup, so those sub-items keep the
        ' Enabled and Tag values left from an earlier opening. The parent item is disabled further
        ' down in that case, so they cannot be reached.
        If moBill.TypeOfPattern = M_Enums.PatternType.Unpredictable _
        OrElse moBill.TypeOfPattern = M_Enums.PatternType.None Then
            'skip any adjustments for unpredictable or none bills
        Else

            ' Adjustments are applied only when there are projected payments and the bill has at
            ' least one recorded amount change. Otherwise the unadjusted payments are used as they
            ' are.
            If loProjectionPmts.Count > 0 AndAlso moBill.AmountChangeCount > 0 Then
                loProjectionPmts = New C_Apply_Bill_Adjustments(moBill, _
                                                                 loProjectionPmts, _
                                                                 loProjectionDates).ProjectionPayments
            End If

            If loProjectionPmts.Items.Count > 0 Then

                ' Item 0 is taken as the next payment, so the code relies on the payment
                ' collection listing the earliest payment first.
                loPayment = loProjectionPmts.Item(0)

                ' When an amount change already exists for that date, a second one is not offered.
                ' The user gets Edit instead, which opens the amount-change list through the
                ' handler shared with Future Amount Changes.
                If moBill.AmountChangeExists(loPayment.PaymentDate) = True Then
                    cmnuLA_Bills_ChangeNextPayment_New.Enabled = False
                    cmnuLA_Bills_ChangeNextPayment_Edit.Enabled = True
                    cmnuLA_Bills_ChangeNextPayment_Edit.Tag = loPayment.PaymentSortDate
                Else
                    cmnuLA_Bills_ChangeNextPayment_New.Enabled = True
                    ' cmnuBills_ChangeNextPayment_New_Click reads this Tag and turns it into the
                    ' date shown in the next-payment dialog. The assignment must happen here,
                    ' before that click.
                    cmnuLA_Bills_ChangeNextPayment_New.Tag = loPayment.PaymentSortDate
                    cmnuLA_Bills_ChangeNextPayment_Edit.Enabled = False
                End If

            End If

        End If

        ' The parent item is reset to disabled on every opening. It is enabled again only for a
        ' patterned bill with at least one projected payment. For example, a monthly bill with
        ' three projected payments enables it, while an Unpredictable or None bill always leaves
        ' it disabled.
        cmnuLA_Bills_ChangeNextPayment.Enabled = False
        If moBill.TypeOfPattern = M_Enums.PatternType.Unpredictable _
        OrElse moBill.TypeOfPattern = M_Enums.PatternType.None Then
            'leave this disabled
        Else
            If loProjectionPmts.Items.Count > 0 Then
                cmnuLA_Bills_ChangeNextPayment.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the next-payment dialog in NewEvent mode. It is prefilled with the bill name, the date
    ''' from the Tag set during DropDownOpening, and an amount found in the selected projection row.
    ''' </summary>
    Private Sub cmnuBills_ChangeNextPayment_New_Click(ByVal sender As Object, _
                                                      ByVal e As System.EventArgs) _
                            Handles cmnuLA_Bills_ChangeNextPayment_New.Click

        Dim loListItem As ListViewItem
        Dim lsDate As String
        Dim lsAmount As String
        Dim liIdx As Integer
        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim loDateMethods As C_DateMethods
        Dim loFBillNextPayment As F_Bill_Next_Payment

        loListItem = lvwProjection_Projection.SelectedItems(0)
        loDateMethods = New C_DateMethods
        lsDate = String.Empty
        lsAmount = String.Empty
        ' Columns from index 1 onward are scanned, and the first non-blank cell gives the amount.
        ' For sub-items "Rent", "", "", "850.00", the loop stops at index 3 with amount "850.00".
        ' The date never comes from that column; it is always built from the New item's Tag.
        For liIdx = 1 To loListItem.SubItems.Count - 1
            If loListItem.SubItems(liIdx).Text.Trim.Length > 0 Then
                lsDate = loDateMethods.BuildDate(CStr(cmnuLA_Bills_ChangeNextPayment_New.Tag))
                lsAmount = loListItem.SubItems(liIdx).Text
                Exit For
            End If
        Next liIdx

        ' lsDate stays empty only when every scanned cell is blank, meaning no payment appears in
        ' the projected columns of the selected row.
        If lsDate.Length <= 0 Then
            Dim lsMessage As String
            lsMessage = "A next payment was not found. "
            ' With 11 or fewer projection months the message suggests widening to 12. For example,
            ' ProjectionMonths = 6 gives "A next payment was not found. Change the Spreadsheet
            ' Months to 12 and try again." At 12 or more it suggests a miscellaneous payment
            ' instead.
            If LocalINIValues.ProjectionMonths <= 11 Then
                lsMessage &= "Change the Spreadsheet Months to 12 and try again."
            Else
                lsMessage &= "Maybe add a miscellaneous payment?"
            End If
            MessageBox.Show(lsMessage, "Next Payment", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        loFBillNextPayment = New F_Bill_Next_Payment
        loFBillNextPayment.Key = moBill.Key
        loFBillNextPayment.txtBill.Text = moBill.Name
        loFBillNextPayment.txtDate.Text = lsDate
        loFBillNextPayment.txtAmount.Text = lsAmount
        loFBillNextPayment.PaymentDate = ""
        loFBillNextPayment.Mode = M_Enums.EventMode.NewEvent

        ' The grey-out object is created just before the modal dialog and the C_ClearForm just
        ' after it closes. Most dialog handlers in this class use the same pair, and the two
        ' belong together around ShowDialog.
        loGreyOut = New C_GreyOutForm(Me)
        If loFBillNextPayment.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The main panel is redrawn only when the dialog returns OK, so cancelling leaves the
            ' projection as it was.
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If
        loClearForm = New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' This one handler serves both the Future Amount Changes item and the Edit sub-item of Change
    ''' Next Payment. Choosing Edit therefore opens the whole amount-change list for moBill, with
    ''' ItemType set to Bill.
    ''' </summary>
    Private Sub cmnuBills_FutureAmountChanges_Click(ByVal sender As Object, _
                                                    ByVal e As System.EventArgs) _
                            Handles cmnuLA_Bills_FutureAmountChanges.Click, _
                                    cmnuLA_Bills_ChangeNextPayment_Edit.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim loFAmtChange As F_Amount_Changes

        loFAmtChange = New F_Amount_Changes
        loFAmtChange.ItemType = M_Enums.ProjectionItemType.Bill
        loFAmtChange.ItemKey = moBill.Key

        loGreyOut = New C_GreyOutForm(Me)
        loFAmtChange.ShowDialog(Me)
        ' ChangesMade is read after the dialog has closed. When it is False, the redraw is
        ' skipped.
        If loFAmtChange.ChangesMade Then ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        loClearForm = New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' The online payment form receives only the bill key taken from moBill. The projection is
    ''' redrawn only when the form returns OK.
    ''' </summary>
    Private Sub cmnuBills_MakeOneOnlinePayment_Click(ByVal sender As Object, _
                                                    ByVal e As System.EventArgs) _
                            Handles cmnuLA_Bills_MakeOneOnlinePayment.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim lsBillKey As String
        Dim loOneOnlineFrm As F_Bill_One_Online_Payment

        lsBillKey = moBill.Key

        loOneOnlineFrm = New F_Bill_One_Online_Payment
        loOneOnlineFrm.BillKey = lsBillKey

        loGreyOut = New C_GreyOutForm(Me)

        If loOneOnlineFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If

        loClearForm = New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' This dialog's ShowDialog result is not checked. The refresh decision rests on the form's
    ''' ChangesMade flag instead.
    ''' </summary>
    Private Sub cmnuBills_MiscPayments_Click(ByVal sender As Object, _
                                             ByVal e As System.EventArgs) _
                            Handles cmnuLA_Bills_MiscPayments.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim lsBillKey As String
        Dim loBillMiscPmts As F_Bill_Misc_Payments

        lsBillKey = moBill.Key

        loBillMiscPmts = New F_Bill_Misc_Payments
        loBillMiscPmts.BillKey = lsBillKey

        loGreyOut = New C_GreyOutForm(Me)

        loBillMiscPmts.ShowDialog(Me)

        If loBillMiscPmts.ChangesMade = True Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If

        loClearForm = New C_ClearForm(Me)

    End Sub

#End Region

#Region " Event Handlers for Selected Bill Group Listview Action Menu "

    ''' <summary>
    ''' Passes the Bills subtotal category with True. The credit card, sinking fund and savings
    ''' group handlers further down call SetSubtotal the same way, each with its own category.
    ''' </summary>
    Private Sub cmnuLAGrp_Bills_Subtotal_Click(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) _
                            Handles cmnuLAGrp_Bills_Subtotal.Click

        SetSubtotal(Subtotal.Bills, True)

    End Sub

#End Region

#Region " Event Handlers for Bill Ledger Listview Action Menu "

    ''' <summary>
    ''' The bill identified by RowKey is edited, and the main panel is always redrawn afterwards,
    ''' whether or not anything changed.
    ''' </summary>
    Private Sub cmnuLA_Bills_Edit_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                            Handles cmnuLA_Bills_Edit.Click

        EditBill(RowKey)
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

#End Region

#Region " Event Handlers for Selected Credit Card Group Listview Action Menu "

    ''' <summary>
    ''' Runs before the credit card menu appears. It hides the sliders, enables Bills Paid only when
    ''' C_Bills.Item returns True for the row key, and sets the Link To Saving caption from the
    ''' card's IsLinkedToALedger flag.
    ''' </summary>
    Private Sub cmnuLA_CreditCards_Opening(ByVal sender As Object, _
                                           ByVal e As System.ComponentModel.CancelEventArgs) _
                            Handles cmnuLA_CreditCards.Opening

        Dim loCreditCard As C_Credit_Card
        Dim loBills As C_Bills
        Dim lbResult As Boolean
        Dim lbLinkedToALedger As Boolean

        HideSliders()

        loBills = New C_Bills(M_Common.gtApp_Bills_Path)
        lbResult = loBills.Item(RowKey)
        If lbResult = True Then
            cmnuLA_CCs_BillsPaid.Enabled = True
        Else
            cmnuLA_CCs_BillsPaid.Enabled = False
        End If

        ' The caption set below is the only state cmnuLA_CCs_LinkToSaving_Click uses to choose
        ' between adding and removing a link. This opening handler therefore has to run before
        ' that click to keep the two in step.
        loCreditCard = New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path).ItemByKey(RowKey)
        lbLinkedToALedger = loCreditCard.IsLinkedToALedger

        If lbLinkedToALedger = True Then
            cmnuLA_CCs_LinkToSaving.Text = mtRemoveLinkToSaving
        Else
            cmnuLA_CCs_LinkToSaving.Text = mtLinkToSaving
        End If

    End Sub

    ''' <summary>
    ''' Shows the card information for RowKey, then returns focus to the projection list. No redraw
    ''' follows.
    ''' </summary>
    Private Sub cmnuLA_CCs_Info_Click(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                            Handles cmnuLA_CCs_Info.Click

        ShowCreditCardInfo(RowKey)
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Shows the ledgers for the selected row, then redraws, because ledger changes can alter the
    ''' projection.
    ''' </summary>
    Private Sub cmnuLA_CCs_Ledger_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                            Handles cmnuLA_CCs_Ledger.Click

        ShowLedgers(RowKey)
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    ''' <summary>
    ''' The history form is shared with the sinking fund and savings handlers. Each handler sets
    ''' only its own key property, here CreditCardKey. No redraw follows this dialog.
    ''' </summary>
    Private Sub cmnuLA_CCs_PaymentHistory_Click(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                            Handles cmnuLA_CCs_PaymentHistory.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim lsCreditCardKey As String

        lsCreditCardKey = RowKey()

        Dim loFHistoryPayments As New F_History_Payments
        loFHistoryPayments.CreditCardKey = lsCreditCardKey

        loGreyOut = New C_GreyOutForm(Me)
        loFHistoryPayments.ShowDialog(Me)
        loClearForm = New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' Lists earlier statements for the card in RowKey and puts focus back on the projection list.
    ''' </summary>
    Private Sub cmnuLA_CCs_ListStmtDates_Click(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) _
                            Handles cmnuLA_CCs_ListStmtDates.Click

        ShowPreviousCCStatements(RowKey)
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' The list form is switched to its BillsPaidWithCreditCard mode and given the card key. This
    ''' item is only enabled when the Opening handler found a matching bill for the row key.
    ''' </summary>
    Private Sub cmnuLA_CCs_BillsPaid_Click(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) _
                            Handles cmnuLA_CCs_BillsPaid.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim lsCreditCardKey As String

        lsCreditCardKey = RowKey()

        Dim loFList As New F_List
        loFList.TypeOfList = F_List.ListType.BillsPaidWithCreditCard
        loFList.CreditCardKey = lsCreditCardKey

        loGreyOut = New C_GreyOutForm(Me)
        loFList.ShowDialog(Me)
        loClearForm = New C_ClearForm(Me)


    End Sub

    ''' <summary>
    ''' Opens the card form in EditEvent mode for the row's key. The redraw happens only on OK, and
    ''' focus always returns to the projection list.
    ''' </summary>
    Private Sub cmnuLA_CCs_Edit_CreditCard_Click(ByVal sender As Object, _
                                                 ByVal e As System.EventArgs) _
                            Handles cmnuLA_CCs_Edit_CreditCard.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm

        Dim lsCreditCardKey As String

        lsCreditCardKey = RowKey()

        Dim loFCreditCard As New F_Credit_Card
        loFCreditCard.Mode = M_Enums.EventMode.EditEvent
        loFCreditCard.CreditCardKey = lsCreditCardKey

        loGreyOut = New C_GreyOutForm(Me)
        If loFCreditCard.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If
        loClearForm = New C_ClearForm(Me)

        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Acts only when a projection row is selected. The current caption decides the action. Adding
    ''' a link also passes the row's column-0 text; removing needs only the key. If the caption
    ''' matches neither constant, nothing is done.
    ''' </summary>
    Private Sub cmnuLA_CCs_LinkToSaving_Click(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) _
                            Handles cmnuLA_CCs_LinkToSaving.Click

        If lvwProjection_Projection.SelectedItems.Count > 0 Then

            Dim lsCreditCardKey As String
            Dim lsAction As String

            lsCreditCardKey = RowKey()
            lsAction = cmnuLA_CCs_LinkToSaving.Text

            Select Case lsAction
                Case mtLinkToSaving
                    AddCreditCardLinkToSaving(lvwProjection_Projection.SelectedItems(0).SubItems(0).Text, lsCreditCardKey)
                Case mtRemoveLinkToSaving
                    RemoveCreditCardLinkToSaving(lsCreditCardKey)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Runs only with a selected row. The card key comes from that row's Tag. The source
    ''' description is the trimmed column-0 text plus a suffix, so "Home Card" becomes "Home Card
    ''' credit card transactions". The redraw runs whatever the dialog returned.
    ''' </summary>
    Private Sub cmnuLA_CCs_MapTranFile_Click(ByVal sender As Object, _
                                             ByVal e As System.EventArgs) _
                            Handles cmnuLA_CCs_MapTranFile.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm

        If lvwProjection_Projection.SelectedItems.Count > 0 Then
            Dim loFMapTranFile As New F_Map_Transaction_File
            loFMapTranFile.txtFileSource.Text = lvwProjection_Projection.SelectedItems(0).SubItems(0).Text.Trim + " credit card transactions"
            loFMapTranFile.CreditCardKey = lvwProjection_Projection.SelectedItems(0).Tag.ToString()
            loFMapTranFile.MapType = M_Enums.MapType.CreditCard
            loGreyOut = New C_GreyOutForm(Me)
            loFMapTranFile.ShowDialog(Me)
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            loClearForm = New C_ClearForm(Me)

        End If

    End Sub

    ''' <summary>
    ''' Loads the card for the row key and, for a new card, first asks through
    ''' F_Credit_Card_Has_Statement whether a statement exists. It then shows the activity form and
    ''' redraws when that form reports changes. An open reconcile form is refreshed, and the card
    ''' balance is updated at the end.
    ''' </summary>
    Private Sub cmnuLA_CCs_Edit_Activity_Click(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) _
                        Handles cmnuLA_CCs_Edit_Activity.Click

        Dim loCreditCard As C_Credit_Card
        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim lsCreditCardKey As String
        Dim loHasStatement As F_Credit_Card_Has_Statement
        Dim lbNewCard As Boolean
        Dim lsCardName As String
        Dim lsCardKey As String
        Dim loFCCActivity As F_Credit_Card_Activity
        Dim loCCReconcile As F_Credit_Card_Reconcile

        lsCreditCardKey = RowKey()
        loCreditCard = New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path).ItemByKey(lsCreditCardKey)
        lbNewCard = loCreditCard.NewCard
        lsCardName = loCreditCard.GetCardNameWithStatus()
        lsCardKey = loCreditCard.Key

        ' The statement question is shown before the grey-out is created. If the user cancels it,
        ' the handler returns before the activity form opens, so nothing further runs.
        If lbNewCard = True Then
            loHasStatement = New F_Credit_Card_Has_Statement
            loHasStatement.lblCardName.Text = lsCardName
            loHasStatement.CreditCardKey = lsCardKey
            loHasStatement.ShowDialog(Me)
            If loHasStatement.UserCancelled = True Then
                Exit Sub
            End If
        End If

        loFCCActivity = New F_Credit_Card_Activity
        loFCCActivity.CallingForm = Me
        loFCCActivity.CreditCardKey = lsCreditCardKey

        loGreyOut = New C_GreyOutForm(Me)
        loFCCActivity.ShowDialog(Me)

        ' A redraw is needed when the activity form either flags a projection update or reports
        ' that a transaction was moved. Either flag is enough.
        If loFCCActivity.UpdateProjection OrElse loFCCActivity.TransactionMoved Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            'update the Reconcile table, if the Reconcile form is open
            loCCReconcile = New F_Credit_Card_Reconcile
            For Each loOwnedForm As Form In OwnedForms
                If loOwnedForm.Name = loCCReconcile.Name Then
                    DirectCast(loOwnedForm, F_Credit_Card_Reconcile).UpdateTheForm()
                    Exit For
                End If
            Next
        Else
            ' A new card still gets a redraw even when the activity form reports no changes.
            If lbNewCard = True Then ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If
        loClearForm = New C_ClearForm(Me)
        ' UpdateCreditCardBalance runs after every pass that reaches this point, including passes
        ' with no changes.
        UpdateCreditCardBalance()

    End Sub

    ''' <summary>
    ''' Reconciliation is started with the row key and the card's Amortized flag, so the card is
    ''' loaded first just to read that flag.
    ''' </summary>
    Private Sub cmnuLA_CCs_Reconcile_Click(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) _
                            Handles cmnuLA_CCs_Reconcile.Click

        Dim loCreditCard As C_Credit_Card
        Dim lsCreditCardKey As String

        lsCreditCardKey = RowKey()
        loCreditCard = New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path).ItemByKey(lsCreditCardKey)

        ReconcileCreditCard(lsCreditCardKey, loCreditCard.Amortized)

    End Sub

    ''' <summary>
    ''' Amortizes the card in RowKey, then redraws without checking whether anything was changed.
    ''' </summary>
    Private Sub cmnuLA_CCs_Amortize_Click(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                            Handles cmnuLA_CCs_Amortize.Click

        AmortizeCreditCard(RowKey)

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

#End Region

#Region " Event Handlers for Selected Credit Card Group Listview Action Menu "

    ''' <summary>
    ''' Lists credit card payments, passing False, from the credit card group menu.
    ''' </summary>
    Private Sub cmnuLAGrp_CreditCards_CreditCardPayments_Click(ByVal sender As Object, _
                                                               ByVal e As System.EventArgs) _
                            Handles cmnuLAGrp_CreditCards_CreditCardPayments.Click

        ListCreditCardPayments(False)

    End Sub

    Private Sub cmnuLAGrp_CreditCards_Subtotal_Click(ByVal sender As Object, _
                                                     ByVal e As System.EventArgs) _
                            Handles cmnuLAGrp_CreditCards_Subtotal.Click

        SetSubtotal(Subtotal.CreditCards, True)

    End Sub

#End Region

#Region " Event Handlers for Sinking Fund Ledger Listview Action Menu "

    ''' <summary>
    ''' The sinking fund menu only hides the sliders on opening. Unlike the bill and savings menus,
    ''' it sets no item states.
    ''' </summary>
    Private Sub cmnuLA_SF_Opening(ByVal sender As Object, _
                                  ByVal e As System.ComponentModel.CancelEventArgs) _
                            Handles cmnuLA_SF.Opening

        HideSliders()

    End Sub

    ''' <summary>
    ''' Edits the sinking fund in RowKey, passing False. No redraw follows in this handler.
    ''' </summary>
    Private Sub cmnuLA_SF_Edit_Click(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                            Handles cmnuLA_SF_Edit.Click

        EditSinkingFund(RowKey, False)

    End Sub

    ''' <summary>
    ''' The shared history form is keyed through its SpecialFocusKey property here. Focus returns to
    ''' the projection list afterwards.
    ''' </summary>
    Private Sub cmnuLA_SF_SetAsideHistory_Click(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                            Handles cmnuLA_SF_SetAsideHistory.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim lsSinkingFundKey As String

        lsSinkingFundKey = RowKey()

        Dim loFHistoryPayments As New F_History_Payments
        loFHistoryPayments.SpecialFocusKey = lsSinkingFundKey

        loGreyOut = New C_GreyOutForm(Me)
        loFHistoryPayments.ShowDialog(Me)
        loClearForm = New C_ClearForm(Me)

        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Same as the other Ledger handlers: the ledgers for RowKey are shown, then the panel is
    ''' redrawn.
    ''' </summary>
    Private Sub cmnuLA_SF_Ledger_Click(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                            Handles cmnuLA_SF_Ledger.Click

        ShowLedgers(RowKey)
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub cmnuLAGrp_SF_Subtotal_Click(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                            Handles cmnuLAGrp_SF_Subtotal.Click

        SetSubtotal(Subtotal.SpecialFocus, True)

    End Sub

#End Region

#Region " Event Handlers for Savings Ledger Listview Action Menu "

    ''' <summary>
    ''' A Fixed saving enables Future Amount Changes and disables Unscheduled Amounts, and an
    ''' Unscheduled saving does the reverse. Any other savings type matches neither case and leaves
    ''' both items as they were from the previous opening.
    ''' </summary>
    Private Sub cmnuLA_Savings_Opening(ByVal sender As Object, _
                                       ByVal e As System.ComponentModel.CancelEventArgs) _
                            Handles cmnuLA_Savings.Opening

        HideSliders()
        Select Case moSaving.TypeOfSavings
            Case M_Enums.SavingsType.Fixed
                cmnuLA_Savings_FutureAmountChanges.Enabled = True
                cmnuLA_Savings_UnscheduledAmounts.Enabled = False
            Case M_Enums.SavingsType.Unscheduled
                cmnuLA_Savings_FutureAmountChanges.Enabled = False
                cmnuLA_Savings_UnscheduledAmounts.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Uses the shared history form with SavingKey set to the row key, then returns focus to the
    ''' projection list.
    ''' </summary>
    Private Sub cmnuLA_Savings_SetAsideHistory_Click(ByVal sender As Object, _
                                                     ByVal e As System.EventArgs) _
                            Handles cmnuLA_Savings_SetAsideHistory.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim lsSavingKey As String

        lsSavingKey = RowKey()

        Dim loFHistoryPayments As New F_History_Payments
        loFHistoryPayments.SavingKey = lsSavingKey

        loGreyOut = New C_GreyOutForm(Me)
        loFHistoryPayments.ShowDialog(Me)
        loClearForm = New C_ClearForm(Me)

        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Uses the same amount-change form as bills, but with ItemType Savings and moSaving's key. The
    ''' redraw happens only when ChangesMade is set.
    ''' </summary>
    Private Sub cmnuLA_Savings_FutureAmountChanges_Click(ByVal sender As Object, _
                                                         ByVal e As System.EventArgs) _
                            Handles cmnuLA_Savings_FutureAmountChanges.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim loFAmtChange As F_Amount_Changes
        Dim lsSavingKey As String

        lsSavingKey = moSaving.Key

        loFAmtChange = New F_Amount_Changes
        loFAmtChange.ItemType = M_Enums.ProjectionItemType.Savings
        loFAmtChange.ItemKey = lsSavingKey

        loGreyOut = New C_GreyOutForm(Me)
        loFAmtChange.ShowDialog(Me)
        If loFAmtChange.ChangesMade Then ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        loClearForm = New C_ClearForm(Me)

    End Sub

    ''' <summary>
    ''' The dialog receives the saving key, moSaving's name with status, and the header text of
    ''' projection column 1. Column 1 is the first column after column 0, the one that holds row
    ''' names elsewhere in this class.
    ''' </summary>
    Private Sub cmnuLA_Savings_UnscheduledAmounts_Click(ByVal sender As Object, _
                                                        ByVal e As System.EventArgs) _
                        Handles cmnuLA_Savings_UnscheduledAmounts.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim lsSavingKey As String

        lsSavingKey = moSaving.Key

        Dim loFUnschedAmts As F_Savings_Unscheduled
        loFUnschedAmts = New F_Savings_Unscheduled
        loFUnschedAmts.SavingKey = lsSavingKey
        loFUnschedAmts.FirstColumnDate = lvwProjection_Projection.Columns(1).Text
        loFUnschedAmts.lblSavingsName.Text = moSaving.GetNameWithStatus

        loGreyOut = New C_GreyOutForm(Me)
        loFUnschedAmts.ShowDialog(Me)
        If loFUnschedAmts.ChangesMade Then ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        loClearForm = New C_ClearForm(Me)

    End Sub

    Private Sub cmnuLA_Savings_Ledger_Click(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                            Handles cmnuLA_Savings_Ledger.Click

        ShowLedgers(RowKey)
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    ''' <summary>
    ''' Edits the saving in RowKey with False. As with sinking funds, no redraw follows here.
    ''' </summary>
    Private Sub cmnuLA_Savings_Edit_Click(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                            Handles cmnuLA_Savings_Edit.Click

        EditSaving(RowKey, False)

    End Sub

#End Region

#Region " Event Handlers for Selected Savings Group Listview Action Menu "

    Private Sub cmnuLAGrp_Savings_Subtotal_Click(ByVal sender As Object, ByVal e As EventArgs) _
                            Handles cmnuLAGrp_Savings_Subtotal.Click

        SetSubtotal(Subtotal.Savings, True)

    End Sub

#End Region

#Region " Event Handlers for Cash Projection Listview "

    ''' <summary>
    ''' A double-click is passed to the right-click handler whatever mouse button was used.
    ''' </summary>
    Private Sub lvwProjection_Projection_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                            Handles lvwProjection_Projection.MouseDoubleClick

        HandleRightClickOnProjection(e)

    End Sub

    ''' <summary>
    ''' A single click reaches the same handler only for the right mouse button. Left clicks are
    ''' ignored here.
    ''' </summary>
    Private Sub lvwProjection_Projection_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                            Handles lvwProjection_Projection.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then
            HandleRightClickOnProjection(e)
        End If

    End Sub

#End Region

#Region " Event Handlers for Checking Account "

    ''' <summary>
    ''' Offers a backup, then shows the checking balance dialog. On completion it resets the
    ''' module's statement-balancing state and redraws.
    ''' </summary>
    Private Sub BtnHubAccount_BalanceAccount_Click(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) _
                            Handles btnHubAccount_BalanceAccount.Click

        ' This C_ClearForm is built without a form, so ClearIt(Me) is called explicitly, both on
        ' the cancel path and after the dialog.
        Dim loClearForm As New C_ClearForm
        Dim loGreyOut As C_GreyOutForm
        Dim loDateMethods As C_DateMethods
        Dim loFBalanceChecking As F_Balance_Checking

        ' A False result from DoABackup aborts only when mbUserCancelled is also set. If it is
        ' False without a cancel, the handler still goes on to the balance dialog.
        If DoABackup("Balance Statement") = False Then
            If mbUserCancelled = True Then
                loClearForm.ClearIt(Me)
                lblCheckingAccount_Title.Focus()
                Exit Sub
            End If
        End If

        loFBalanceChecking = New F_Balance_Checking()
        loGreyOut = New C_GreyOutForm(Me)
        loFBalanceChecking.ShowDialog(Me)
        loClearForm.ClearIt(Me)

        ' After a completed balance, the stored statement-balancing state is reset.
        ' maStatementDate is taken from loDateMethods applied to Now, the four decimal totals go
        ' to zero, and moClearedEntries is emptied, so the next balancing starts from nothing.
        If Not loFBalanceChecking.CancelClicked Then
            loDateMethods = New C_DateMethods
            maStatementDate = loDateMethods(Now)
            mdStatementEndingBalance = 0
            mdDepositsNotOnStatement = 0
            mdChecksNotOnStatement = 0
            mdRegisterEndingBalance = 0
            moClearedEntries.Clear()

            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If

        lblCheckingAccount_Title.Focus()

    End Sub

    ''' <summary>
    ''' The hub buttons here and below end by moving focus to the checking account title label.
    ''' </summary>
    Private Sub BtnHubAccount_DisplayLedgers_Click(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) _
                            Handles btnHubAccount_DisplayLedgers.Click

        ' Unlike the ledger menu items, this passes an empty key instead of RowKey.
        ShowLedgers("")
        lblCheckingAccount_Title.Focus()

    End Sub

    Private Sub BtnHubAccount_TransactionRegister_Click(ByVal sender As Object, _
                                                        ByVal e As System.EventArgs) _
                            Handles btnHubAccount_TransactionRegister.Click

        DisplayTransactionRegister()
        lblCheckingAccount_Title.Focus()

    End Sub

    ''' <summary>
    ''' F_Deposit is shown modeless with Show(Me), so there is no grey-out pair and the handler
    ''' returns at once. Focus is moved before the form opens, and the description is prefilled with
    ''' "Other".
    ''' </summary>
    Private Sub btnHubAccount_OtherDeposit_Click(ByVal sender As Object, _
                                                 ByVal e As System.EventArgs) _
                            Handles btnHubAccount_OtherDeposit.Click

        Dim loFDeposit As F_Deposit

        lblCheckingAccount_Title.Focus()
        loFDeposit = New F_Deposit()
        loFDeposit.txtDescription.Text = "Other"
        loFDeposit.Show(Me)

    End Sub

    Private Sub BtnHubAccount_WriteACheck_Click(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                            Handles btnHubAccount_WriteACheck.Click

        WriteACheck()
        lblCheckingAccount_Title.Focus()

    End Sub

    ''' <summary>
    ''' The mapping form gets no card key here. It gets MapType CheckingAccount and a source
    ''' description made from gtCurrentDataSetName. No redraw follows.
    ''' </summary>
    Private Sub btnHubAccount_MapTransactionFile_Click(ByVal sender As Object, _
                                                       ByVal e As System.EventArgs) _
                            Handles btnHubAccount_MapTransactionFile.Click

        Dim loClearForm As C_ClearForm
        Dim loGreyOut As C_GreyOutForm

        Dim loFMapTranFile As New F_Map_Transaction_File
        loFMapTranFile.txtFileSource.Text = gtCurrentDataSetName + " checking account transactions"
        loFMapTranFile.MapType = M_Enums.MapType.CheckingAccount
        loGreyOut = New C_GreyOutForm(Me)
        loFMapTranFile.ShowDialog(Me)
        loClearForm = New C_ClearForm(Me)
        lblCheckingAccount_Title.Focus()

    End Sub

    Private Sub picCheckingAccount_Cancel_Click(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                            Handles picCheckingAccount_Cancel.Click

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

#End Region

#Region " Event Handlers for Right Side Control - Income Sliding Form "

    ''' <summary>
    ''' A redraw happens only when the income form leaves a non-empty NewIncomeKey. The Allowance
    ''' panel is then shown, followed by the Income panel.
    ''' </summary>
    Private Sub btnIncomes_Add_Click(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                            Handles btnIncomes_Add.Click

        Dim loFIncome As F_Income
        Dim loGreyOut As C_GreyOutForm
        Dim loClearForm As C_ClearForm

        loFIncome = New F_Income
        loFIncome.Mode = M_Enums.EventMode.NewEvent

        loGreyOut = New C_GreyOutForm(Me)
        loFIncome.ShowDialog(Me)
        loClearForm = New C_ClearForm(Me)

        If loFIncome.NewIncomeKey.Length > 0 Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Income, "", "")
        End If

        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Reads SelectedItems(0), so it depends on Clone being enabled only while a row is selected
    ''' (see SelectedIndexChanged). The name comes from column 1 and the key from the row's Tag.
    ''' </summary>
    Private Sub btnIncomes_Clone_Click(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                            Handles btnIncomes_Clone.Click

        Dim loDataItem As ListViewItem
        Dim lsSourceIncomeKey As String
        Dim lsSourceIncomeName As String

        loDataItem = lvwIncomes_Incomes.SelectedItems(0)
        lsSourceIncomeName = loDataItem.SubItems(1).Text
        lsSourceIncomeKey = loDataItem.Tag.ToString()
        CloneIncome(lsSourceIncomeName, lsSourceIncomeKey)
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.Income)

    End Sub

    ''' <summary>
    ''' Same selection dependency as Clone. Deletes by column-1 name and Tag key, then redraws and
    ''' reopens the income slider.
    ''' </summary>
    Private Sub btnIncomes_Delete_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                            Handles btnIncomes_Delete.Click

        Dim loDataItem As ListViewItem

        loDataItem = lvwIncomes_Incomes.SelectedItems(0)
        DeleteIncome(loDataItem.SubItems(1).Text, loDataItem.Tag.ToString())
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.Income)

    End Sub

    ''' <summary>
    ''' The redraw and slider reopen happen only when ReorderIncome returns True.
    ''' </summary>
    Private Sub btnIncomes_Reorder_Click(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) _
                            Handles btnIncomes_Reorder.Click

        If ReorderIncome() Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            OpenSlider(M_Enums.ShownMainPanel.Income)
        End If

    End Sub

    ''' <summary>
    ''' A double-click on a selected income toggles its "Yes" cell in column 3 and saves the new
    ''' Shown value to the incomes file.
    ''' </summary>
    Private Sub lvwIncomes_Incomes_MouseDoubleClick(ByVal sender As Object, _
                                                    ByVal e As System.Windows.Forms.MouseEventArgs) _
                            Handles lvwIncomes_Incomes.MouseDoubleClick

        Dim loProjIncomes As ListViewItem
        Dim lsClick As String
        Dim lsShown As String
        Dim loIncomes As C_Incomes
        Dim lbShown As Boolean
        Dim lbResult As Boolean
        Dim loIncome As C_Income
        Dim liIndex As Integer

        If lvwIncomes_Incomes.SelectedItems.Count > 0 Then

            loProjIncomes = lvwIncomes_Incomes.SelectedItems(0)
            lsClick = loProjIncomes.SubItems(3).Text

            ' Only the exact text "Yes" becomes " "; anything else, including a blank, becomes
            ' "Yes".
            If lsClick = "Yes" Then
                loProjIncomes.SubItems(3).Text = " "
            Else
                loProjIncomes.SubItems(3).Text = "Yes"
            End If

            ' The income collection is reloaded from its file and the entry is found by the row's
            ' Tag key. Shown is then derived from the freshly toggled cell text, so the display
            ' and the saved value agree.
            loIncomes = New C_Incomes(M_Common.gtApp_Incomes_Path)
            liIndex = loIncomes.IndexOf(loProjIncomes.Tag.ToString)
            loIncome = loIncomes.Item(liIndex)

            lsShown = loProjIncomes.SubItems(3).Text
            If lsShown = "Yes" Then
                lbShown = True
            Else
                lbShown = False
            End If

            ' The changed income is written back at its index before Save is called. The Boolean
            ' that Save returns is stored but not acted on.
            loIncome.Shown = lbShown
            loIncomes.Item(liIndex) = loIncome
            lbResult = loIncomes.Save()

            ' After the redraw the income slider is opened again, so the user stays in the income
            ' list.
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            OpenSlider(M_Enums.ShownMainPanel.Income)

        End If

    End Sub

    ''' <summary>
    ''' A right-button mouse-up on a selected income opens EditIncome for its Tag key, then redraws
    ''' and opens the income slider again.
    ''' </summary>
    Private Sub lvwIncomes_Incomes_MouseUp(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.MouseEventArgs) _
                            Handles lvwIncomes_Incomes.MouseUp

        Dim loDataItem As ListViewItem

        'Handle Right Mouse Click
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'determine if an item was selected
            If lvwIncomes_Incomes.SelectedItems.Count > 0 Then
                loDataItem = lvwIncomes_Incomes.SelectedItems(0)
                'goto edit income
                EditIncome(loDataItem.Tag.ToString())
                ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
                OpenSlider(M_Enums.ShownMainPanel.Income)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clone and Delete are enabled only while at least one income is selected. Both handlers read
    ''' SelectedItems(0) and depend on this.
    ''' </summary>
    Private Sub lvwIncomes_Incomes_SelectedIndexChanged(ByVal sender As Object, _
                                                        ByVal e As System.EventArgs) _
                            Handles lvwIncomes_Incomes.SelectedIndexChanged

        If lvwIncomes_Incomes.SelectedItems.Count > 0 Then
            btnIncomes_Clone.Enabled = True
            btnIncomes_Delete.Enabled = True
        Else
            btnIncomes_Clone.Enabled = False
            btnIncomes_Delete.Enabled = False
        End If

    End Sub

    Private Sub picIncomes_Cancel_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                            Handles picIncomes_Cancel.Click

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

#End Region

#Region " Event Handlers for Right Side Control - Spending Money Sliding Form "

    ''' <summary>
    ''' After editing, SetSpendingMoneyName runs before the redraw, and the allowance slider is
    ''' opened again at the end.
    ''' </summary>
    Private Sub btnAllowance_Edit_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                            Handles btnAllowance_Edit.Click

        EditSpendingMoney()
        SetSpendingMoneyName()
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        OpenSlider(M_Enums.ShownMainPanel.Allowance)

    End Sub

    ''' <summary>
    ''' GetAllowance is followed by reopening the slider only; the main panel is not redrawn here.
    ''' </summary>
    Private Sub btnAllowance_Get_Click(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                            Handles btnAllowance_Get.Click

        GetAllowance()
        OpenSlider(M_Enums.ShownMainPanel.Allowance)

    End Sub

    ''' <summary>
    ''' Include and Do Not Include both call the same toggle. The result depends on the current
    ''' flag, not on which button was pressed.
    ''' </summary>
    Private Sub btnSpendingMoney_Include_Click(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) _
                            Handles btnAllowance_Include.Click

        SwitchAllowanceIncludeFlag()
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub btnSpendingMoney_DoNotInclude_Click(ByVal sender As Object, _
                                                    ByVal e As System.EventArgs) _
                            Handles btnAllowance_DoNotInclude.Click

        SwitchAllowanceIncludeFlag()
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub picAllowance_Cancel_Click(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                            Handles picAllowance_Cancel.Click

        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

    End Sub

#End Region

#Region " Event Handlers for Right Side Control - Bill Sliding Form "

    ''' <summary>
    ''' Opens the outgo category editor with True, then returns focus to the projection list.
    ''' </summary>
    Private Sub btnBills_ReorderCategories_Click(ByVal sender As Object, _
                                                 ByVal e As System.EventArgs) _
                            Handles btnBills_ReorderCategories.Click

        EditOutgoCategories(True)
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' The new bill form is prefilled with the category selected in the combo. On OK, the bill
    ''' slider reopens on the category chosen inside the bill form, which may differ from the
    ''' prefilled one. Otherwise it reopens with an empty category.
    ''' </summary>
    Private Sub btnBills_Add_Click(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) _
                            Handles btnBills_Add.Click

        Dim loFBill As F_Bill
        Dim loGreyOut As C_GreyOutForm
        Dim loCBoxItem As C_ComboboxItemWithTag

        loFBill = New F_Bill
        loFBill.Mode = M_Enums.EventMode.NewEvent
        loFBill.OutgoCategoryKey = ComboboxItemTagAsString(cmbBills_OutgoCategory)
        loGreyOut = New C_GreyOutForm(Me)
        loFBill.ShowDialog(Me)

        If loFBill.DialogResult = Windows.Forms.DialogResult.OK Then
            loCBoxItem = New C_ComboboxItemWithTag
            loCBoxItem = CType(loFBill.cmbCategories.SelectedItem, C_ComboboxItemWithTag)
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, loCBoxItem.ItemTag, "")
        Else
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, "", "")
        End If

        Dim loClearForm As New C_ClearForm(Me)

        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' The current category is read from the combo before cloning, so the bill slider reopens on
    ''' the same category. The selected bill's name comes from column 1 and its key from Tag.
    ''' </summary>
    Private Sub btnBills_Clone_Click(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                            Handles btnBills_Clone.Click

        Dim loCBoxItem As C_ComboboxItemWithTag
        Dim loDataItem As ListViewItem
        Dim lsSourceBillKey As String
        Dim lsSourceBillName As String

        loCBoxItem = New C_ComboboxItemWithTag
        loCBoxItem = CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)
        loDataItem = lvwBills_Bills.SelectedItems(0)
        lsSourceBillName = loDataItem.SubItems(1).Text
        lsSourceBillKey = loDataItem.Tag.ToString
        CloneBill(lsSourceBillName, lsSourceBillKey)
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, loCBoxItem.ItemTag, "")
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Same pattern as Clone: category from the combo, bill name and key from the selected row,
    ''' then the redraw and the slider reopened on that category.
    ''' </summary>
    Private Sub btnBills_Delete_Click(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                            Handles btnBills_Delete.Click

        Dim loCBoxItem As C_ComboboxItemWithTag
        Dim loDataItem As ListViewItem

        loCBoxItem = New C_ComboboxItemWithTag
        loCBoxItem = CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)
        loDataItem = lvwBills_Bills.SelectedItems(0)
        DeleteBill(loDataItem.SubItems(1).Text, loDataItem.Tag.ToString())
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, loCBoxItem.ItemTag, "")
        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Reordering is limited to the bills of the selected category. The redraw happens only when
    ''' ReorderBills returns True.
    ''' </summary>
    Private Sub btnBills_ReorderBills_Click(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                            Handles btnBills_ReorderBills.Click

        Dim loCBoxItem As C_ComboboxItemWithTag

        loCBoxItem = New C_ComboboxItemWithTag
        loCBoxItem = CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)

        If ReorderBills(loCBoxItem.ItemTag) = True Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            ShowCurrentPanel(M_Enums.ShownMainPanel.Bills, loCBoxItem.ItemTag, "")
        End If

        lvwProjection_Projection.Focus()

    End Sub

    ''' <summary>
    ''' Rebuilds the bill slider list for the selected outgo category, then enables reordering only
    ''' when there is more than one bill.
    ''' </summary>
    Private Sub cmbBills_OutgoCategory_SelectedIndexChanged(ByVal sender As Object, _
                                                            ByVal e As System.EventArgs) _
                            Handles cmbBills_OutgoCategory.SelectedIndexChanged
        Const kbINCLUDED As Boolean = True
        ' mbIgnoreIndexChange is raised while this handler sets SelectedIndex itself. That change
        ' raises this event again, and the flag makes that second call do nothing.
        If mbIgnoreIndexChange = False Then

            Dim loCboxItem As C_ComboboxItemWithTag
            Dim loDataItem As ListViewItem
            Dim loBills As C_Bills
            Dim loBill As C_Bill
            Dim lbActive As Boolean
            Dim lsYesNo As String
            Dim lsTypeOfBill As String
            Dim ldBalance As Decimal

            loCboxItem = New C_ComboboxItemWithTag
            loCboxItem = CType(cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)

            ' With no selection, an empty combo leaves the list untouched. Otherwise the first
            ' category is selected without a rebuild being triggered, and that category is used.
            If loCboxItem Is Nothing Then
                If cmbBills_OutgoCategory.Items.Count <= 0 Then Exit Sub
                mbIgnoreIndexChange = True
                cmbBills_OutgoCategory.SelectedIndex = 0
                mbIgnoreIndexChange = False
                loCboxItem = CType(cmbBills_OutgoCategory.Items(0), C_ComboboxItemWithTag)
            End If

            ' BeginUpdate and EndUpdate wrap the clear and refill so the list is redrawn once, not
            ' once per added bill.
            lvwBills_Bills.BeginUpdate()
            lvwBills_Bills.Items.Clear()

            loBills = New C_Bills(M_Common.gtApp_Bills_Path)
            For Each loBill In loBills.ItemsByOutgoCategory(loCboxItem.ItemTag)
                lbActive = loBill.Active
                ' The same "Yes" or " " text fills both column 0 and column 3. Both come from the
                ' bill's Active flag.
                If lbActive = kbINCLUDED Then
                    lsYesNo = "Yes"
                Else
                    lsYesNo = " "
                End If
                loDataItem = New ListViewItem
                With loDataItem
                    'active
                    .SubItems(0).Text = lsYesNo
                    'name
                    .SubItems.Add(loBill.Name)
                    'type of pattern
                    Select Case loBill.TypeOfPattern
                        ' Only the Unpredictable pattern is shown as "Unscheduled"; every other
                        ' pattern, None included, is shown as "Regular".
                        Case M_Enums.PatternType.Unpredictable
                            lsTypeOfBill = "Unscheduled"
                        Case Else
                            lsTypeOfBill = "Regular"
                    End Select
                    .SubItems.Add(lsTypeOfBill)
                    'include in projection
                    .SubItems.Add(lsYesNo)
                    'balance
                    ldBalance = loBill.LedgerBalance
                    ' A zero balance shows a single space. Any other value, negative included,
                    ' goes through MoneyFormat with 2 decimal places.
                    If ldBalance <> 0 Then
                        .SubItems.Add(MoneyFormat(ldBalance, True, 2, False))
                    Else
                        .SubItems.Add(" ")
                    End If
                    'key
                    .Tag = loBill.Key
                End With
                lvwBills_Bills.Items.Add(loDataItem)
            Next
            lvwBills_Bills.EndUpdate()


            ' Reordering needs at least two bills, so a category with 0 or 1 bill disables the
            ' button, and 2 or more enable it.
            If lvwBills_Bills.Items.Count <= 1 Then
                btnBills_ReorderBills.Enabled = False
            Else
                btnBills_ReorderBills.Enabled = True
            End If

            cmbBills_OutgoCategory.Focus()

        End If

    End Sub

#End Region

End Class
