' Moves an amount out of a ledger picked in lvwFrom, either into a ledger picked in lvwTo or out
' through the check register, an online transfer or an ATM, depending on which of three
' destination checkboxes is on. Load fills both listviews and wires memo auto-complete, and the OK
' and Again buttons both run SavedOK. SavedOK validates the input and hands off to one Move
' function. Each Move function reloads ledgers from disk, applies overdraft rules by ledger group,
' asks OKToMove for confirmation, then writes transactions and saves. Memos typed during the
' session are collected and saved once, when the form closes.
Option Explicit On

Imports System.ComponentModel

Public Class F_Move_Money

    ''' <summary>
    ''' Passed when lvwFrom is populated so zero-balance ledgers can be left out; lvwTo is always
    ''' populated with True in that position. Only PopulateLedgerListview reads it.
    ''' </summary>
    Private mbHideZeroBalances As Boolean = True
    ''' <summary>
    ''' Set True while code changes checkbox states, so the CheckedChanged handlers return at once
    ''' instead of unchecking the other boxes and clearing the To highlight again.
    ''' </summary>
    Private mbIgnoreClick As Boolean = False
    ''' <summary>
    ''' Row indices from the last mouse click in each listview, -1 for none. SavedOK and the Move
    ''' functions read SelectedItems directly rather than these.
    ''' </summary>
    Private miFromIndex As Integer = -1
    Private miToIndex As Integer = -1

    ''' <summary>
    ''' Main window set through CallingForm; when present, each successful move asks it to redraw
    ''' its allowance panel so balances shown there match.
    ''' </summary>
    Private moCF As F_MDIMain = Nothing
    'auto-complete elements
    Private moMEMO As New AutoCompleteStringCollection()
    ''' <summary>
    ''' Memo store loaded from the memos path. Its auto-complete list becomes moMEMO on load, and
    ''' memos typed this session are appended and saved only at close.
    ''' </summary>
    Private moMEMO_COLL As New C_Memos(M_Common.gtApp_Memos_Path)
    ''' <summary>
    ''' Numeric helper that screens keystrokes and Ctrl+V pastes for txtAmount.
    ''' </summary>
    Private moNT As New C_NumericTextbox()
    ''' <summary>
    ''' Tag of a ledger to preselect in lvwFrom; an empty string means nothing is preselected.
    ''' </summary>
    Private mtListviewKey As String = String.Empty
    ''' <summary>
    ''' Starts as a zero-length array, so GetUpperBound(0) returns -1 until AddAutoItems appends a
    ''' memo.
    ''' </summary>
    Private mtNewMemos() As String = New String() {}

#Region " F_Move_Money_FormClosing "
    ''' <summary>
    ''' Flushes the memos gathered by AddAutoItems into the store with one Save per form session
    ''' rather than one per move; every way of closing the form passes through here.
    ''' </summary>
    Private Sub F_Move_Money_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'copy strings in the new memo array to the memo collection
        If mtNewMemos.GetUpperBound(0) > (-1) Then
            For Each ltMemo As String In mtNewMemos
                Dim loMemo As New C_Memo
                loMemo.Memo = ltMemo
                moMEMO_COLL.Add(loMemo)
                loMemo = Nothing
            Next
            moMEMO_COLL.Save()
        End If
    End Sub
#End Region

#Region " F_Move_Money_KeyDown "
    ''' <summary>
    ''' Ctrl+V in txtAmount goes through the numeric helper, Enter acts as Move &amp; Exit, and
    ''' Escape cancels. Every Ctrl+Shift combination and every other key is left for normal
    ''' handling.
    ''' </summary>
    Private Sub F_Move_Money_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Const YES As Boolean = True

        ' Select Case on a Boolean against the constant YES reads as If e.Control, then If e.Shift
        ' below.
        Select Case e.Control
            Case YES
                Select Case e.Shift
                    Case YES
                        Select Case e.KeyCode
                            Case Else
                                Exit Sub
                        End Select
                    Case Else
                        Select Case e.KeyCode
                            Case Keys.V
                                ' Matching the active control by name limits the paste check to
                                ' txtAmount; pastes into other controls proceed normally.
                                If Me.ActiveControl.Name = "txtAmount" Then
                                    moNT.ValidateCtrlV(txtAmount)
                                End If
                            Case Else
                                Exit Sub
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Enter
                        ' Suppressing the key press keeps the focused control from also acting on
                        ' Enter.
                        e.SuppressKeyPress = True
                        'Move & Exit
                        btnOK.PerformClick()
                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        ' DialogResult is set before Close so the caller sees Cancel.
                        Me.DialogResult = DialogResult.Cancel
                        Me.Close()
                    Case Else
                        Exit Sub
                End Select
        End Select

    End Sub
#End Region

#Region " F_Move_Money_Load "
    ''' <summary>
    ''' moMEMO is replaced by the store's own collection, so later moMEMO.Add calls feed the same
    ''' list txtMemo suggests from.
    ''' </summary>
    Private Sub F_Move_Money_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set up auto-complete for txtMemo
        moMEMO = moMEMO_COLL.AutoCompleteCollection
        With txtMemo
            .AutoCompleteCustomSource = moMEMO
            .AutoCompleteMode = AutoCompleteMode.Append
            .AutoCompleteSource = AutoCompleteSource.CustomSource
        End With

        'populate ledger listview
        PopulateLedgerListview()
    End Sub
#End Region

#Region " F_Move_Money_Shown "
        ''' <summary>
        ''' When the caller prefilled txtAmount and there are ledgers to choose from, focus moves to
        ''' lvwFrom so the source ledger is the next choice.
        ''' </summary>
        Private Sub F_Move_Money_Shown(sender As Object, e As EventArgs) Handles Me.Shown
            'put focus where it belongs
            If txtAmount.Text.Length > 0 _
            AndAlso lvwFrom.Items.Count > 0 Then
                lvwFrom.Focus()
            End If
        End Sub
#End Region

#Region "buttons"
    ''' <summary>
    ''' Move &amp; Do Another: after a successful move, both listviews are rebuilt so the new
    ''' balances show, and inputs are cleared for the next entry. A failed move leaves every field
    ''' as it was.
    ''' </summary>
    Private Sub btnAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        If SavedOK() Then
            PopulateLedgerListview()
            'the MDIMain could be displaying an allowance screen, which needs
            'the balance updated
            If moCF IsNot Nothing Then
                moCF.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, String.Empty, String.Empty)
            End If

            txtMemo.Text = String.Empty
            txtAmount.Text = String.Empty
            ' The guard stops the three unchecks from running their handlers' logic.
            mbIgnoreClick = True
            chkToCheckRegister.Checked = False
            chkToETransfer.Checked = False
            chkToATM.Checked = False
            mbIgnoreClick = False
            miFromIndex = -1
            miToIndex = -1
            txtAmount.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Closes with OK only after a successful move; on failure the form stays open with focus where
    ''' the failing check put it.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SavedOK() Then
            'the MDIMain could be displaying an allowance screen, which needs
            'the balance updated
            If moCF IsNot Nothing Then
                moCF.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, String.Empty, String.Empty)
            End If
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
#End Region

#Region "checkboxes"
    ''' <summary>
    ''' The three destination boxes behave like radio buttons that may all be off. Checking one
    ''' unchecks the other two and clears the lvwTo highlight, since a checked box means the money
    ''' leaves the ledgers rather than reaching a To ledger.
    ''' </summary>
    Private Sub chkToCheckRegister_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToCheckRegister.CheckedChanged
        Const btYES As Boolean = True

        If mbIgnoreClick Then Exit Sub

        ' Runs on check and on uncheck alike, so any change forgets the To index.
        miToIndex = -1
        Select Case chkToCheckRegister.Checked
            Case btYES
                ' Without the guard, the two unchecks below would re-enter these handlers.
                mbIgnoreClick = True
                chkToETransfer.Checked = False
                chkToATM.Checked = False
                'remove any highlight
                M_Common.ClearListviewFocus(lvwTo)
                mbIgnoreClick = False

            Case Else
                'do nothing
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern as the check register box, for the ATM destination.
    ''' </summary>
    Private Sub chkToATM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToATM.CheckedChanged
        Const btYES As Boolean = True

        If mbIgnoreClick Then Exit Sub

        miToIndex = -1
        Select Case chkToATM.Checked
            Case btYES
                mbIgnoreClick = True
                chkToCheckRegister.Checked = False
                chkToETransfer.Checked = False
                'remove any highlight
                M_Common.ClearListviewFocus(lvwTo)
                mbIgnoreClick = False
            Case Else
                'do nothing
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern as the check register box, for the online transfer destination.
    ''' </summary>
    Private Sub chkToETransfer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToETransfer.CheckedChanged
        Const btYES As Boolean = True

        If mbIgnoreClick Then Exit Sub

        miToIndex = -1
        Select Case chkToETransfer.Checked
            Case btYES
                mbIgnoreClick = True
                chkToCheckRegister.Checked = False
                chkToATM.Checked = False
                'remove any highlight
                M_Common.ClearListviewFocus(lvwTo)
                mbIgnoreClick = False
            Case Else
                'do nothing
        End Select
    End Sub
#End Region

#Region "listviews"
    Private Sub lvwFrom_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwFrom.MouseClick
        ' A click that leaves no row selected stores -1.
        If lvwFrom.SelectedItems.Count <= 0 Then
            miFromIndex = -1
        Else
            miFromIndex = lvwFrom.SelectedIndices(0)
        End If
    End Sub

    ''' <summary>
    ''' Clicking a To ledger returns the form to ledger-to-ledger mode by unchecking every
    ''' destination box under the guard.
    ''' </summary>
    Private Sub lvwTo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwTo.MouseClick
        mbIgnoreClick = True
        chkToCheckRegister.Checked = False
        chkToETransfer.Checked = False
        chkToATM.Checked = False
        mbIgnoreClick = False
        If lvwTo.SelectedItems.Count <= 0 Then
            miToIndex = -1
        Else
            miToIndex = lvwTo.SelectedIndices(0)
        End If
    End Sub
#End Region

#Region "picLookUp_Click"
    ''' <summary>
    ''' Opens the memo list; on OK the first column of its first selected row becomes txtMemo's
    ''' text. The dialog is disposed explicitly because a form shown with ShowDialog is not disposed
    ''' when it closes.
    ''' </summary>
    Private Sub picLookUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLookUp.Click
        Dim lfrmShow As New F_List
        lfrmShow.TypeOfList = F_List.ListType.Memos
        If lfrmShow.ShowDialog() = DialogResult.OK Then
            txtMemo.Text = lfrmShow.lvwList.SelectedItems(0).SubItems(0).Text
        End If
        lfrmShow.Dispose()
        txtMemo.Focus()
    End Sub
#End Region

#Region "textbox events"
    ''' <summary>
    ''' Shared by both text boxes: selecting all on focus lets typing replace the old value.
    ''' </summary>
    Private Sub TextboxGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus, txtMemo.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        ' Each keystroke in txtAmount is passed to the numeric helper together with its event
        ' args.
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        ' On leaving, the text is parsed to a Decimal and rebuilt by MoneyFormat with 2 as the
        ' decimals argument, so SavedOK and the confirmation dialog see one consistent form.
        txtAmount.Text = M_Common.MoneyFormat(M_Common.DecimalFromText(txtAmount.Text), True, 2, False)
    End Sub
#End Region

    ''' <summary>
    ''' The value is cast to F_MDIMain, so any other form type raises InvalidCastException here;
    ''' Nothing is accepted and turns off the allowance refresh.
    ''' </summary>
    Public WriteOnly Property CallingForm() As System.Windows.Forms.Form
        Set(ByVal value As System.Windows.Forms.Form)
            moCF = CType(value, F_MDIMain)
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads, because it is read only while the listviews are filled.
    ''' </summary>
    Public WriteOnly Property HideZeroBalances() As Boolean
        Set(ByVal value As Boolean)
            mbHideZeroBalances = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads to take effect; it is matched against item tags in
    ''' lvwFrom.
    ''' </summary>
    Public WriteOnly Property ListviewKey() As String
        Set(ByVal value As String)
            mtListviewKey = value
        End Set
    End Property

#Region " AddAutoItems "
    ''' <summary>
    ''' A trimmed, non-empty memo that DupMemo does not report as already stored goes into the live
    ''' auto-complete list and into mtNewMemos. The store itself is written only on close.
    ''' </summary>
    Private Sub AddAutoItems()
        Dim loArrays As New C_Arrays

        'add a Memo
        Dim ltMemo As String = txtMemo.Text.Trim
        If ltMemo.Length > 0 Then
            If Not moMEMO_COLL.DupMemo(ltMemo) Then
                moMEMO.Add(ltMemo)
                loArrays.AddStringToArray(mtNewMemos, ltMemo)
            End If
        End If
    End Sub
#End Region

#Region " MoveLedgerToLedger "
    ''' <summary>
    ''' Checks both selections, reloads the ledgers from disk so current balances apply, enforces
    ''' the source's overdraft rules, builds display names for both ends, confirms, then writes a
    ''' Withdraw to the source and an Add to the destination and saves both with one Save. Returns
    ''' False at any refusal.
    ''' </summary>
    Private Function MoveLedgerToLedger(ByVal Amount As Decimal) As Boolean
        Dim lbReturn As Boolean = False

        'make sure we have selected From and To ledgers
        If lvwFrom.SelectedItems.Count <= 0 Then
            M_Common.DisplayError("Select a From ledger", "Error", False)
            lvwFrom.Focus()
            GoTo Exit_Function
        End If

        If lvwTo.SelectedItems.Count <= 0 Then
            M_Common.DisplayError("Select a To ledger", "Error", False)
            lvwTo.Focus()
            GoTo Exit_Function
        End If

        Dim loLedgers As New C_Ledgers(M_Common.gtApp_Ledgers_Path)

        Dim loLVI As System.Windows.Forms.ListViewItem = lvwFrom.SelectedItems(0)
        ' A listview item's Tag holds the ledger key; IndexOf maps it to a position in the freshly
        ' loaded collection.
        Dim liIndex As Integer = loLedgers.IndexOf(loLVI.Tag.ToString)
        Dim loLedger As C_Ledger = loLedgers.Item(liIndex)

        'massage all the overdraft conditions into a case statement
        'first decide if we are ok if this ledger goes into overdraft
        If Amount > loLedger.CurrentBalance Then
            ' The group name is parsed as an integer and cast to LedgerType, so groups must be
            ' named by numeric enum values.
            Select Case CType(Convert.ToInt32(loLVI.Group.Name), M_Enums.LedgerType)
                Case M_Enums.LedgerType.SpendingMoney
                    M_Common.DisplayError("The " + M_Common.gtSpendingMoneyName + " ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    GoTo Exit_Function

                Case M_Enums.LedgerType.Bill
                    M_Common.DisplayError("A bill ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    GoTo Exit_Function

                Case M_Enums.LedgerType.CreditCard
                    M_Common.DisplayError("A credit card ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    GoTo Exit_Function

                Case Else
                    If Not M_Common.UserIsSerious(Me, "The amount being moved is more than the ledger balance", "Move Money", True, False) Then
                        txtAmount.Focus()
                        GoTo Exit_Function
                    End If
            End Select
        End If

        Dim loLVI2 As System.Windows.Forms.ListViewItem = lvwTo.SelectedItems(0)
        Dim liIndex2 As Integer = loLedgers.IndexOf(loLVI2.Tag.ToString)
        Dim loLedger2 As C_Ledger = loLedgers.Item(liIndex2)

        ' One name object serves both ends: after reading the source name, its listview item and
        ' parent key are swapped for the destination's before it is indexed again.
        Dim loParentName As New C_Ledger_Parent_Name(loLVI, loLedger.ParentKey)
        Dim tFrom As String = loParentName(loLedger.TypeOfLedger)
        loParentName.ListviewControl = loLVI2
        loParentName.ParentKey = loLedger2.ParentKey
        Dim tTo As String = loParentName(loLedger2.TypeOfLedger)

        If OKToMove(tFrom, tTo, Amount) Then
            'From Ledger
            Dim loTrans As New C_Ledgers_Transaction
            loTrans.Amount = Amount
            loTrans.Description = "Move to " + tTo
            loTrans.Memo = txtMemo.Text
            loTrans.TransactionDate = dtpEntryDate.Value
            loTrans.OutgoCategoryKey = String.Empty
            loTrans.TransType = M_Enums.LedgerTransType.Withdraw

            'To Ledger
            Dim loTrans2 As New C_Ledgers_Transaction
            With loTrans2
                .Amount = Amount
                .Description = "Move from " + tFrom
                .Memo = txtMemo.Text
                .TransactionDate = dtpEntryDate.Value
                ' A destination under the spending money parent gets "X" as its outgo category
                ' key; any other destination keeps the transaction's default.
                If loLedger2.ParentKey = M_Common.strSPENDING_MONEY_KEY Then
                    .OutgoCategoryKey = "X"
                End If
                .TransType = M_Enums.LedgerTransType.Add
            End With

            'apply the transaction
            loLedger.AddTransaction(loTrans)
            loLedgers.Item(liIndex) = loLedger
            loLedger2.AddTransaction(loTrans2)
            loLedgers.Item(liIndex2) = loLedger2
            loLedgers.Save()

            lbReturn = True
        End If

Exit_Function:
        Return lbReturn
    End Function
#End Region

#Region " MoveToCheckRegister "
    ''' <summary>
    ''' Only the source ledger gets a Withdraw here; nothing is written to the transaction register.
    ''' </summary>
    Private Function MoveToCheckRegister(ByVal Amount As Decimal) As Boolean
        Dim lbReturn As Boolean = False

        'make sure we have selected From ledger
        If lvwFrom.SelectedItems.Count <= 0 Then
            M_Common.DisplayError("Select a From ledger", "Error", False)
            lvwFrom.Focus()
            GoTo Exit_Function
        End If

        Dim loLVI As System.Windows.Forms.ListViewItem = lvwFrom.SelectedItems(0)
        Dim loLedgers As New C_Ledgers(M_Common.gtApp_Ledgers_Path)
        Dim liIndex As Integer = loLedgers.IndexOf(loLVI.Tag.ToString)
        Dim loLedger As C_Ledger = loLedgers.Item(liIndex)

        'massage all the overdraft conditions into a case statement
        'first decide if we are ok if this ledger goes into overdraft
        If Amount > loLedger.CurrentBalance Then
            Select Case CType(Convert.ToInt32(loLVI.Group.Name), M_Enums.LedgerType)
                Case M_Enums.LedgerType.SpendingMoney
                    M_Common.DisplayError("The " + M_Common.gtSpendingMoneyName + " ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    GoTo Exit_Function

                Case M_Enums.LedgerType.Bill
                    M_Common.DisplayError("A bill ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    GoTo Exit_Function

                Case M_Enums.LedgerType.CreditCard
                    M_Common.DisplayError("A credit card ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    GoTo Exit_Function

                Case Else
                    If Not M_Common.UserIsSerious(Me, "The amount being moved is more than the ledger balance", "Move Money", True, False) Then
                        txtAmount.Focus()
                        GoTo Exit_Function
                    End If
            End Select
        End If

        ' The "C" and "c" prefixes give "Check register" in the confirmation and "Move to check
        ' register" in the description.
        Dim lsToLedgerName As String = "heck register"
        ' The source name shown for confirmation is the first column text of the selected item.
        If OKToMove(loLVI.SubItems(0).Text, "C" + lsToLedgerName, Amount) Then
            Dim loTrans As New C_Ledgers_Transaction
            With loTrans
                .Amount = Amount
                .Description = "Move to c" + lsToLedgerName
                .Memo = txtMemo.Text
                .TransactionDate = dtpEntryDate.Value
                .OutgoCategoryKey = String.Empty
                .TransType = M_Enums.LedgerTransType.Withdraw
            End With

            'apply the transaction
            With loLedger
                .AddTransaction(loTrans)
                loLedgers.Item(liIndex) = loLedger
            End With
            loLedgers.Save()

            lbReturn = True
        End If

Exit_Function:
        Return lbReturn
    End Function
#End Region

#Region " MoveToETransfer "
    ''' <summary>
    ''' Serves both the online transfer and ATM boxes; Destination names the route and becomes the
    ''' memo on the ledger Withdraw and on the first register entry.
    ''' </summary>
    Private Function MoveToETransfer(ByVal Amount As Decimal, ByVal Destination As String) As Boolean
        Dim lbReturn As Boolean = False

        'make sure we have selected From ledger
        If lvwFrom.SelectedItems.Count <= 0 Then
            M_Common.DisplayError("Select a From ledger", "Error", False)
            lvwFrom.Focus()
            GoTo Exit_Function
        End If

        Dim loLVI As System.Windows.Forms.ListViewItem = lvwFrom.SelectedItems(0)
        Dim loLedgers As New C_Ledgers(M_Common.gtApp_Ledgers_Path)
        Dim liIndex As Integer = loLedgers.IndexOf(loLVI.Tag.ToString)
        Dim loLedger As C_Ledger = loLedgers.Item(liIndex)

        'massage all the overdraft conditions into a case statement
        'first decide if we are ok if this ledger goes into overdraft
        If Amount > loLedger.CurrentBalance Then
            Select Case CType(Convert.ToInt32(loLVI.Group.Name), M_Enums.LedgerType)
                Case M_Enums.LedgerType.SpendingMoney
                    M_Common.DisplayError("The " + M_Common.gtSpendingMoneyName + " ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    GoTo Exit_Function

                Case M_Enums.LedgerType.Bill
                    M_Common.DisplayError("A bill ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    GoTo Exit_Function

                Case M_Enums.LedgerType.CreditCard
                    M_Common.DisplayError("A credit card ledger cannot have a negative balance", "Error", False)
                    txtAmount.Focus()
                    GoTo Exit_Function

                Case Else
                    If Not M_Common.UserIsSerious(Me, "The amount being moved is more than the ledger balance", "Move Money", True, False) Then
                        txtAmount.Focus()
                        GoTo Exit_Function
                    End If
            End Select
        End If

        If OKToMove(loLVI.SubItems(0).Text, Destination, Amount) Then
            Dim loTrans As New C_Ledgers_Transaction
            With loTrans
                .Amount = Amount
                .Description = "Move to transaction register"
                .Memo = Destination
                .TransactionDate = dtpEntryDate.Value
                .OutgoCategoryKey = String.Empty
                .TransType = M_Enums.LedgerTransType.Withdraw
            End With

            'apply the transaction
            With loLedger
                .AddTransaction(loTrans)
                loLedgers.Item(liIndex) = loLedger
            End With
            loLedgers.Save()

            'also adjust the check register; treat as though the money went in,
            'and left under a different memo, with a cleared date so the money
            'doesn't go back into budgeting on the Account screen
            Dim loRegisterEntry As New C_Transaction_Register_Entry
            With loRegisterEntry
                .Amount = Amount
                .Description = "Move from " + loLVI.SubItems(0).Text
                .Memo = Destination
                .EntryDate = dtpEntryDate.Value
                .DateCleared = dtpEntryDate.Value
                .TransType = M_Enums.LedgerTransType.Add
            End With
            ' The register is reloaded from its path, both entries are added, and one Save writes
            ' them.
            Dim loRegisterEntries As New C_Transaction_Register_Entries(M_Common.gtApp_Transaction_Register_Path)
            loRegisterEntries.Add(loRegisterEntry)

            'now the money leaves with a Memo
            loRegisterEntry = New C_Transaction_Register_Entry
            With loRegisterEntry
                .Amount = Amount
                .Description = Destination
                .Memo = txtMemo.Text
                .EntryDate = dtpEntryDate.Value
                .TransType = M_Enums.LedgerTransType.Withdraw
            End With
            loRegisterEntries.Add(loRegisterEntry)
            loRegisterEntries.Save()

            lbReturn = True
        End If

Exit_Function:
        Return lbReturn
    End Function
#End Region

#Region " OKToMove "
    ''' <summary>
    ''' Shows the date, both ends, the formatted amount and the memo in a confirmation dialog. Any
    ''' result other than OK counts as a refusal, moves focus to the date picker and returns False.
    ''' </summary>
    Private Function OKToMove(ByVal FromDesc As String, ByVal ToDesc As String, ByVal Amount As Decimal) As Boolean
        Dim lbReturn As Boolean = True

        Dim lfrmShow As New F_Move_Money_Msg
        With lfrmShow
            .txtDate.Text = dtpEntryDate.Value.ToShortDateString
            .txtFrom.Text = FromDesc
            .txtTo.Text = ToDesc
            ' Uses the same MoneyFormat arguments as txtAmount's LostFocus, so both show the
            ' amount alike.
            .txtAmount.Text = M_Common.MoneyFormat(Amount, True, 2, False)
            .txtMemo.Text = txtMemo.Text
        End With
        If lfrmShow.ShowDialog <> DialogResult.OK Then
            dtpEntryDate.Focus()
            lbReturn = False
        End If

        Return lbReturn
    End Function
#End Region

#Region " PopulateLedgerListview "
    ''' <summary>
    ''' Each listview gets its own populator: lvwFrom honours mbHideZeroBalances and lists with
    ''' False, while lvwTo passes True in both places. Afterwards the ledger matching mtListviewKey
    ''' is selected and scrolled into view in lvwFrom.
    ''' </summary>
    Private Sub PopulateLedgerListview()
        Dim loPopulateLV As New C_Populate_Ledger_Listview
        loPopulateLV.AddListviewControl(lvwFrom, True, mbHideZeroBalances)
        loPopulateLV.AddGroups()
        loPopulateLV.ListLedgers(False)
        If lvwFrom.Items.Count > 0 _
        AndAlso mtListviewKey.Length > 0 Then
            Dim loListview As New C_Listview
            ' The index from FindInTag selects the lvwFrom item whose tag matches mtListviewKey.
            Dim liIndex As Integer = loListview.FindInTag(lvwFrom, mtListviewKey, True)
            lvwFrom.Items(liIndex).Selected = True
            lvwFrom.Items(liIndex).EnsureVisible()
        End If

        loPopulateLV = New C_Populate_Ledger_Listview
        loPopulateLV.AddListviewControl(lvwTo, True, True)
        loPopulateLV.AddGroups()
        loPopulateLV.ListLedgers(True)
    End Sub
#End Region

#Region " SavedOK "
    ''' <summary>
    ''' Validates, then runs exactly one Move function, with the checkboxes taken in a fixed order:
    ''' check register, online transfer, ATM, else ledger to ledger. Memos are recorded for
    ''' auto-complete only after a move succeeds.
    ''' </summary>
    Private Function SavedOK() As Boolean
        Dim lbReturn As Boolean = False

        ' miFromIndex and miToIndex are set only by mouse clicks on the listviews. They are reset
        ' when a destination checkbox changes and after Move & Do Another. The same-ledger check
        ' uses the current selections and runs only when no destination checkbox is on.
        If lvwFrom.SelectedItems.Count > 0 _
        AndAlso lvwTo.SelectedItems.Count > 0 _
        AndAlso Not (chkToCheckRegister.Checked OrElse chkToETransfer.Checked OrElse chkToATM.Checked) Then
            ' Equal tags mean the same ledger key on both sides.
            If lvwFrom.SelectedItems(0).Tag.ToString = lvwTo.SelectedItems(0).Tag.ToString Then
                M_Common.DisplayError("Money cannot be moved from and to the same ledger", "Error", False)
                lvwFrom.Focus()
                GoTo Exit_Function
            End If
        End If

        'check input fields
        Dim ldAmount As Decimal = M_Common.DecimalFromText(txtAmount.Text)
        ' Zero and negative amounts are rejected before any ledger is loaded.
        If ldAmount <= 0 Then
            M_Common.DisplayError("The Amount must be more than zero", "Error", False)
            txtAmount.Focus()
            GoTo Exit_Function
        End If

        ' The order only matters if more than one box were checked; the checkbox handlers keep at
        ' most one on.
        If chkToCheckRegister.Checked Then
            If Not MoveToCheckRegister(ldAmount) Then
                GoTo Exit_Function
            End If
        ElseIf chkToETransfer.Checked Then
            If Not MoveToETransfer(ldAmount, "Online transfer") Then
                GoTo Exit_Function
            End If
        ElseIf chkToATM.Checked Then
            If Not MoveToETransfer(ldAmount, "ATM") Then
                GoTo Exit_Function
            End If
        Else
            If Not MoveLedgerToLedger(ldAmount) Then
                GoTo Exit_Function
            End If
        End If

        ' Reached only when the chosen Move function returned True.
        AddAutoItems()
        lbReturn = True

Exit_Function:
        Return lbReturn
    End Function
#End Region

End Class
