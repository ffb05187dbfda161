' Handles main-form actions for the projection list: dispatching right-clicks on its rows,
' importing contacts, seeding a new data set's ledgers, linking bills and credit cards to savings
' or special focus ledgers, and opening the list dialogs. Most dialog methods follow one pattern:
' build a C_GreyOutForm over this form, show a modal dialog, redraw through ShowCurrentPanel when
' the dialog reports InfoChanged, then build a C_ClearForm. Each collection is reloaded from its
' global gtApp_..._Path file on every call, changed in memory and saved back. Which panel a redraw
' shows depends on moCurrentPanel, which OpenSlider switches for a moment and then restores.
Option Strict On

Imports System.Windows.Forms
Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

#End Region

#Region "Controls"
#End Region

#Region "Projection"
    ''' <summary>
    ''' mbDidProjectionAction is set True up front and cleared only when nothing is selected, so
    ''' callers can tell whether a right-click was handled. The first selected row's Tag is the key
    ''' that picks the action: subtotal rows, group header keys, special summary keys, or an
    ''' ordinary row in its group.
    ''' </summary>
    Private Sub HandleRightClickOnProjection(ByVal e As System.Windows.Forms.MouseEventArgs)
        mbDidProjectionAction = True
        ' With no selection there is nothing to act on, so the flag is reset and no menu appears.
        If lvwProjection_Projection.SelectedItems.Count <= 0 Then
            mbDidProjectionAction = False
            Return
        End If

        Dim oListViewItem As System.Windows.Forms.ListViewItem = lvwProjection_Projection.SelectedItems.Item(0)

        ' Every projection row must carry a Tag, because ToString is called on it with no null
        ' check.
        Dim strKey As String = oListViewItem.Tag.ToString

        If strKey = strSUBTOTAL_KEY Then
            ' The group's Name must hold the integer text of a ProjectionGroup value;
            ' Convert.ToInt32 throws on any other text.
            Select Case CType(System.Convert.ToInt32(oListViewItem.Group.Name), M_Enums.ProjectionGroup)
                Case M_Enums.ProjectionGroup.ExpectedIncome
                    mnuProjection_Spreadsheet_Subtotal_Income.Checked = False
                    ' Unchecking the subtotal menu entry before calling ShowCurrentPanel means the
                    ' redraw reads the updated setting.
                    ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

                Case M_Enums.ProjectionGroup.BillPayments
                    ' Bills behave like the other groups only while payment categories are shown;
                    ' otherwise SetSubtotal(Subtotal.Bills, True) is called.
                    If LocalINIValues.ShowPaymentCategories Then
                        mnuProjection_Spreadsheet_Subtotal_Bills.Checked = False
                        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
                    Else
                        SetSubtotal(Subtotal.Bills, True)
                    End If

                Case M_Enums.ProjectionGroup.CreditCardPayments
                    mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = False
                    ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

                Case M_Enums.ProjectionGroup.SinkingFundSetAsides
                    mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = False
                    ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

                Case M_Enums.ProjectionGroup.SavingSetAsides
                    mnuProjection_Spreadsheet_Subtotal_Saving.Checked = False
                    ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            End Select
        ElseIf strKey.Length > 0 AndAlso
            strKey <> strTOTAL_AVAIL_KEY AndAlso
            strKey <> strSUBTOTAL_KEY Then
            ' Bill category headers are matched by the strBILL_CAT prefix, because each category
            ' has its own key. The other headers are matched exactly, and each opens its group's
            ' context menu at the cursor.
            If strKey.StartsWith(strBILL_CAT) Then
                cmnuLAGrp_Bills.Show(Cursor.Position)
            ElseIf strKey = strCCs Then
                cmnuLAGrp_CreditCards_Sep1.Show(Cursor.Position)
            ElseIf strKey = strSFs Then
                cmnuLAGrp_SF.Show(Cursor.Position)
            ElseIf strKey = strSAVINGS_ID Then
                cmnuLAGrp_Savings.Show(Cursor.Position)
            ElseIf strKey = strLEDGERS Then
                ' The ledgers row opens the balances form modally, passing the shared
                ' bill-and-card balances and projection dates.
                Dim lvTheBills As New F_From_Bills_And_CC
                lvTheBills.Bill_And_CC_Balances = moBill_And_CC_Balances
                lvTheBills.ProjectionDates = moProjectionDates
                Dim oClear = New C_ClearForm

                ' The grey-out is built before ShowDialog, and ClearIt runs after the dialog
                ' closes.
                Dim oGrey = New C_GreyOutForm(Me)
                lvTheBills.ShowDialog(Me)
                oClear.ClearIt(Me)
            Else
                Select Case strKey
                    Case strNET_CASH_FLOW
                        ' These two summary rows run calculations rather than showing a menu.
                        NewCushionBalance()
                    Case strPLUS_MINUS
                        ChangeInCushionBalance()
                    Case strPAID_WITH_CC
                        ' The same form is reused for charged payments, with its caption changed
                        ' and moCharged_Payments passed in place of the bill balances.
                        Dim lvTheCCs As New F_From_Bills_And_CC
                        lvTheCCs.Text = "Credit Card Payments"
                        lvTheCCs.Bill_And_CC_Balances = moCharged_Payments
                        lvTheCCs.ProjectionDates = moProjectionDates
                        Dim oClear = New C_ClearForm

                        Dim oGrey = New C_GreyOutForm(Me)
                        lvTheCCs.ShowDialog(Me)
                        oClear.ClearIt(Me)
                    Case Else
                        ' Rows whose first column is blank get no menu.
                        If oListViewItem.SubItems.Item(0).Text.Trim.Length > 0 Then
                            Select Case CType(System.Convert.ToInt32(oListViewItem.Group.Name), M_Enums.ProjectionGroup)
                                Case M_Enums.ProjectionGroup.ExpectedIncome
                                    ' The income collection is loaded only to fetch the item for
                                    ' RowKey into moIncome, where the menu's handlers can use it.
                                    Dim oList As New C_Incomes(gtApp_Incomes_Path)
                                    moIncome = oList.ItemByKey(RowKey)
                                    oList = Nothing
                                    cmnuLA_Income.Show(Cursor.Position)
                                Case M_Enums.ProjectionGroup.Allowance
                                    cmnuLA_Allowance.Show(Cursor.Position)
                                Case M_Enums.ProjectionGroup.BillPayments
                                    ' Bill and sinking fund rows show a menu only when RowKey is
                                    ' numeric; a non-numeric key does nothing.
                                    If IsNumeric(RowKey) Then
                                        Dim oList As New C_Bills(gtApp_Bills_Path)
                                        moBill = oList.ItemByKey(RowKey)
                                        cmnuLA_Bills.Show(Cursor.Position)
                                    End If
                                Case M_Enums.ProjectionGroup.CreditCardPayments
                                    cmnuLA_CreditCards.Show(Cursor.Position)
                                Case M_Enums.ProjectionGroup.SinkingFundSetAsides
                                    If IsNumeric(RowKey) Then
                                        cmnuLA_SF.Show(Cursor.Position)
                                    End If
                                Case M_Enums.ProjectionGroup.SavingSetAsides
                                    ' The matching saving is stored in moSaving before its menu
                                    ' opens, the same way as income and bills.
                                    Dim oList As New C_Savings(gtApp_Savings_Path)
                                    moSaving = oList.ItemByKey(RowKey)
                                    cmnuLA_Savings.Show(Cursor.Position)
                            End Select
                        End If
                End Select
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sets each slide-out panel's width to zero. DoEvents then lets the layout change be processed
    ''' before the caller continues.
    ''' </summary>
    Private Sub HideSliders()
        pnlIncome.Width = 0
        pnlAllowance.Width = 0
        pnlBills.Width = 0
        pnlCreditCards.Width = 0
        pnlSinkingFund.Width = 0
        pnlSaving.Width = 0
        pnlCheckingAccount.Width = 0
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Lets the user choose another data set and replaces this data set's contacts file with that
    ''' set's contacts file, after a confirmation.
    ''' </summary>
    Private Sub ImportContact()
        Dim ls As New F_List
        ls.TypeOfList = F_List.ListType.DataSets
        ls.TypeOfImport = F_List.ImportType.Contacts
        Dim oG As New C_GreyOutForm(Me)
        If ls.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim bu As New C_BuildPaths
            ' After OK, the chosen list row's Tag gives the data-set location that BuildOnePath
            ' combines with the contacts file name. This assumes a row is selected.
            Dim path As String = bu.BuildOnePath("IncComp_contacts.xml", CStr(ls.lvwList.SelectedItems(0).Tag))
            If IO.File.Exists(path) Then
                Dim m As String = "The contacts file in this budget space will be replaced" & ControlChars.NewLine
                m &= "with the contacts file in the " & ls.lvwList.SelectedItems(0).SubItems(0).Text & " budget space"
                If UserIsSerious(Me, m, "Serious?", True, True) Then
                    ' The old file is deleted first because File.Copy without the overwrite flag
                    ' throws when the destination exists. PopulateFavContacts then reloads the
                    ' favourites from the new file.
                    IO.File.Delete(gtApp_Contacts_Path)
                    IO.File.Copy(path, gtApp_Contacts_Path)
                    PopulateFavContacts()
                End If
            Else
                'Should never get here
                DisplayError("The selected contacts file not found", "Error", False)
            End If
        End If
        ' The C_ClearForm is built whether the dialog was accepted or cancelled.
        Dim oClr As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Makes sure the ledger file holds at least one Cushion, one SpendingMoney and one
    ''' NonCheckRegister ledger, adding any that are missing with fixed keys. It then rewrites the
    ''' spending money file with one entry.
    ''' </summary>
    Friend Sub InitializeDataSet()
        Dim blSave As Boolean = False

        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim lstLedgers As New List(Of C_Ledger)

        lstLedgers = oLedgers.ItemsByType(M_Enums.LedgerType.Cushion)
        If lstLedgers.Count <= 0 Then
            oLedgers.Add(NewLedger(M_Enums.LedgerType.Cushion, M_Common.strCUSHION_KEY))
            blSave = True
        End If

        lstLedgers = oLedgers.ItemsByType(M_Enums.LedgerType.SpendingMoney)
        If lstLedgers.Count <= 0 Then
            oLedgers.Add(NewLedger(M_Enums.LedgerType.SpendingMoney, M_Common.strSPENDING_MONEY_KEY))
            blSave = True
        End If

        lstLedgers = oLedgers.ItemsByType(M_Enums.LedgerType.NonCheckRegister)
        If lstLedgers.Count <= 0 Then
            oLedgers.Add(NewLedger(M_Enums.LedgerType.NonCheckRegister, M_Common.strNON_CHECK_REGISTER_KEY))
            blSave = True
        End If


        ' The ledger file is written only when a ledger was added, so repeated calls on a complete
        ' data set leave it untouched.
        If blSave Then oLedgers.Save()

        Dim SpendingMoney As New C_Spending_Money
        Dim SpendingMoneys As C_Spending_Moneys_Change

        SpendingMoneys = New C_Spending_Moneys_Change
        With SpendingMoneys
            .Description = "Default Entry"
            ' The default entry starts at the current base date with an amount of 0.
            .StartDate = goCurrentDate.BaseDate
            .NewAmount = 0
        End With
        SpendingMoney.AddAmountChange(SpendingMoneys)

        Dim oSpnMoneys As New C_Spending_Moneys(gtApp_Spending_Money_Path)
        ' Clear drops any existing entries, so after each call the file holds exactly this one
        ' default record, whatever it held before.
        oSpnMoneys.Clear()
        oSpnMoneys.Add(SpendingMoney)
        oSpnMoneys.Save()
    End Sub

    ''' <summary>
    ''' Asks through F_LinkToSaving which special focus or saving ledger a credit card should link
    ''' to, stores that key and type on the card, saves, and redisplays the card.
    ''' </summary>
    Private Sub AddCreditCardLinkToSaving(ByVal CreditCardName As String, ByVal CreditCardKey As String)
        Dim oForm As New F_LinkToSaving()
        oForm.txtName.Text = CreditCardName
        Dim oGrey As New C_GreyOutForm(Me)
        If oForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim oList As New C_Credit_Cards(gtApp_Credit_Card_Path)
            ' The card is found by its index, edited, and assigned back at the same index before
            ' the whole list is saved.
            Dim nIdx As Integer = oList.IndexOf(CreditCardKey)
            Dim oItem As C_Credit_Card = oList.Item(nIdx)

            ' The radio button decides which combo box supplies the ledger key. If the special
            ' focus option is not checked, the link is treated as a saving.
            If oForm.rdoSpecialFocus.Checked Then
                oItem.LinkLedgerKey = ComboboxItemTagAsString(oForm.cmbSpecialFocus)
                oItem.LinkLedgerType = M_Enums.LedgerType.SpecialFocus
            Else
                oItem.LinkLedgerKey = ComboboxItemTagAsString(oForm.cmbSaving)
                oItem.LinkLedgerType = M_Enums.LedgerType.Savings
            End If

            oList.Item(nIdx) = oItem
            oList.Save()
            oItem = Nothing
            DisplaySelectedChargeCard(CreditCardKey)
        End If
        Dim oClr As New C_ClearForm(Me)
    End Sub
    ''' <summary>
    ''' Looks up the linked ledger only to name it in the confirmation message. A card whose link
    ''' type is neither SpecialFocus nor Savings is treated as unlinked, so the method exits without
    ''' asking.
    ''' </summary>
    Private Sub RemoveCreditCardLinkToSaving(ByVal CreditCardKey As String)

        Dim oList As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim nIdx As Integer = oList.IndexOf(CreditCardKey)
        Dim oItem As C_Credit_Card = oList.Item(nIdx)
        Dim strName As String = String.Empty

        Select Case oItem.LinkLedgerType
            Case M_Enums.LedgerType.SpecialFocus
                Dim oLedger As C_Special_Focus
                Dim olist2 As New C_Special_Focuses(gtApp_Special_Focus_Path)
                oLedger = olist2.ItemByKey(oItem.LinkLedgerKey)
                strName = oLedger.GetNameWithStatus
            Case M_Enums.LedgerType.Savings
                Dim oLedger As C_Saving
                Dim olist2 As New C_Savings(gtApp_Savings_Path)
                oLedger = olist2.ItemByKey(oItem.LinkLedgerKey)
                strName = oLedger.GetNameWithStatus
            Case Else
                Exit Sub
        End Select

        Dim oGrey As New C_GreyOutForm(Me)
        Dim oClear = New C_ClearForm

        If UserIsSerious(Me, "The link to the " & strName & " " &
                         InsertSpacesInEnumName(oItem.LinkLedgerType.ToString, False, False).ToLower & " will be removed", "Serious?", True, True) Then
            oItem.LinkLedgerKey = String.Empty
            ' Resetting the type to Cushion marks the card as unlinked, because the Select Case
            ' above treats Cushion as having no link.
            oItem.LinkLedgerType = M_Enums.LedgerType.Cushion
            oList.Item(nIdx) = oItem
            oList.Save()
            oItem = Nothing
            oList = Nothing
        Else
            oItem = Nothing
            oList = Nothing
            ' On cancel the form is cleared and the method returns early, skipping the redisplay.
            oClear.ClearIt(Me)
            Exit Sub
        End If

        ' The card panel is refreshed only after a confirmed removal.
        DisplaySelectedChargeCard(CreditCardKey)

        oClear.ClearIt(Me)
    End Sub
    ''' <summary>
    ''' Works like the credit card version against the bills file, but does not redisplay anything
    ''' after saving.
    ''' </summary>
    Private Sub AddBillLinkToSaving(ByVal BillName As String, ByVal BillKey As String)
        Dim oForm As New F_LinkToSaving()
        oForm.txtName.Text = BillName
        Dim oGrey As New C_GreyOutForm(Me)
        If oForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim oList As New C_Bills(gtApp_Bills_Path)
            Dim nIdx As Integer = oList.IndexOf(BillKey)
            Dim oItem As C_Bill = oList.Item(nIdx)

            If oForm.rdoSpecialFocus.Checked Then
                oItem.LinkLedgerKey = ComboboxItemTagAsString(oForm.cmbSpecialFocus)
                oItem.LinkLedgerType = M_Enums.LedgerType.SpecialFocus
            Else
                oItem.LinkLedgerKey = ComboboxItemTagAsString(oForm.cmbSaving)
                oItem.LinkLedgerType = M_Enums.LedgerType.Savings
            End If

            ' The edited bill is written back at its index before the list is saved.
            oList.Item(nIdx) = oItem
            oList.Save()
        End If
        Dim oClr As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Mirrors the credit card removal for bills: unlinked types exit early, Cushion marks a bill
    ''' as unlinked, and nothing is redisplayed afterwards.
    ''' </summary>
    Private Sub RemoveBillLinkToSaving(ByVal BillKey As String)

        Dim oList As New C_Bills(gtApp_Bills_Path)
        Dim nIdx As Integer = oList.IndexOf(BillKey)
        Dim oItem As C_Bill = oList.Item(nIdx)
        Dim strName As String = String.Empty

        Select Case oItem.LinkLedgerType
            Case M_Enums.LedgerType.SpecialFocus
                Dim oLedger As C_Special_Focus
                Dim olist2 As New C_Special_Focuses(gtApp_Special_Focus_Path)
                oLedger = olist2.ItemByKey(oItem.LinkLedgerKey)
                strName = oLedger.GetNameWithStatus
            Case M_Enums.LedgerType.Savings
                Dim oLedger As C_Saving
                Dim olist2 As New C_Savings(gtApp_Savings_Path)
                oLedger = olist2.ItemByKey(oItem.LinkLedgerKey)
                strName = oLedger.GetNameWithStatus
            Case Else
                Exit Sub
        End Select

        Dim oGrey As New C_GreyOutForm(Me)
        Dim oClear = New C_ClearForm

        If UserIsSerious(Me, "The link to the " & strName & " " &
                         InsertSpacesInEnumName(oItem.LinkLedgerType.ToString, False, False).ToLower & " will be removed", "Serious?", True, True) Then
            oItem.LinkLedgerKey = String.Empty
            oItem.LinkLedgerType = M_Enums.LedgerType.Cushion
            oList.Item(nIdx) = oItem
            oList.Save()
        Else
            oItem = Nothing
            oList = Nothing
            oClear.ClearIt(Me)
            Exit Sub
        End If

        oClear.ClearIt(Me)
    End Sub
    ''' <summary>
    ''' Shows the full bill list modally and does not redraw afterwards.
    ''' </summary>
    Private Sub ListAllBills()
        Dim lv As New F_Bill_List_All
        Dim oGrey As New C_GreyOutForm(Me)
        lv.ShowDialog(Me)
        Dim oClear As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Opens the credit card payments dialog starting from the payment start date, and redraws only
    ''' if the dialog reports a change.
    ''' </summary>
    Private Sub ListAllCreditCards(Optional ByVal Key As String = "")
        Dim lv As New F_Credit_Card_Payments
        lv.BillStartDate = moProjectionDates.PaymentsStartDate.BaseDate
        lv.CallingForm = Me
        Dim oGrey As New C_GreyOutForm(Me)
        lv.ShowDialog(Me)
        If lv.InfoChanged Then ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        Dim oClear As New C_ClearForm(Me)
    End Sub
    ''' <summary>
    ''' Opens the card details dialog for the card identified by Key.
    ''' </summary>
    Private Sub ListCreditCardCards(ByVal Key As String)
        Dim lv As New F_Credit_Card_Cards_Info
        lv.CreditCardKey = Key
        Dim oGrey As New C_GreyOutForm(Me)
        lv.ShowDialog(Me)
        Dim oClear As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Same dialog as above. When OpenSli is True, which is the default, a change also reopens the
    ''' credit card slider through OpenSlider.
    ''' </summary>
    Private Sub ListCreditCardPayments(Optional ByVal OpenSli As Boolean = True)
        Dim lv As New F_Credit_Card_Payments
        lv.BillStartDate = moProjectionDates.PaymentsStartDate.BaseDate
        lv.CallingForm = Me
        Dim oGrey As New C_GreyOutForm(Me)
        lv.ShowDialog(Me)
        If lv.InfoChanged Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            If OpenSli Then
                OpenSlider(M_Enums.ShownMainPanel.CreditCards)
            End If
        End If
        Dim oClear As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Passes the payment start date to the sinking fund list and redraws only when the list
    ''' reports a change.
    ''' </summary>
    Private Sub ListAllSpecialFocus()
        Dim lv As New F_Sinking_Fund_List_All
        lv.PaymentsStartDate = moProjectionDates.PaymentsStartDate
        Dim oGrey As New C_GreyOutForm(Me)
        lv.ShowDialog(Me)
        If lv.InfoChanged Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If
        Dim oClear As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' Same pattern for savings: the redraw depends on InfoChanged.
    ''' </summary>
    Private Sub ListAllSavings()
        Dim lv As New F_Savings_List_All
        lv.PaymentsStartDate = moProjectionDates.PaymentsStartDate
        Dim oGrey As New C_GreyOutForm(Me)
        lv.ShowDialog(Me)
        If lv.InfoChanged Then ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        Dim oClear As New C_ClearForm(Me)
    End Sub
    ''' <summary>
    ''' The ledger summary is updated after the dialog closes, however it was closed.
    ''' </summary>
    Private Sub MoveMoney()
        Dim lv As New F_Move_Money
        lv.CallingForm = Me
        Dim oGrey As New C_GreyOutForm(Me)
        lv.ShowDialog(Me)
        UpdateLedgerSummary()
        Dim oClear As New C_ClearForm(Me)
    End Sub

    ''' <summary>
    ''' If another panel is current, the projection is first redrawn as the current panel.
    ''' moCurrentPanel is then set to Slider for a single redraw and set back to Projection, so
    ''' later redraws treat the projection as current. For example, calling this with CreditCards
    ''' while Bills is current causes two redraws.
    ''' </summary>
    Private Sub OpenSlider(ByVal Slider As M_Enums.ShownMainPanel)
        If moCurrentPanel <> M_Enums.ShownMainPanel.Projection Then
            moCurrentPanel = M_Enums.ShownMainPanel.Projection
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If
        moCurrentPanel = Slider
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        moCurrentPanel = M_Enums.ShownMainPanel.Projection
    End Sub

End Class
