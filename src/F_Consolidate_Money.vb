' A dialog that gathers money from several ledgers and moves it to one destination: another
' ledger, the check register, an online destination or an ATM. Source ledgers are picked in
' lvwFrom and copied, at their full or a partial amount, into lvwFrom_List, which FromTotal keeps
' ending with a computed Total row. The destination is either the selected lvwTo row or one of
' three check boxes that clear each other and that selection. SavedOK validates, asks for
' confirmation, then writes one set of transactions per listed ledger, skipping the Total row, and
' queues any new memo. Queued memos reach disk only when the form closes.
Option Explicit On

Public Class F_Consolidate_Money
   ''' <summary>
   ''' True while code itself changes the destination check boxes, so their CheckedChanged handlers
   ''' return at once instead of clearing each other or lvwTo in turn.
   ''' </summary>
   Private mbIgnoreClick            As Boolean
   ''' <summary>
   ''' Index of the last clicked lvwFrom row; -1 means none.
   ''' </summary>
   Private miFromIndex              As Integer
   ''' <summary>
   ''' Index of the selected lvwTo ledger; -1 means none or a check box destination.
   ''' </summary>
   Private miToIndex                As Integer
   Private moCF                     As F_MDIMain
   Private moMEMO                   As AutoCompleteStringCollection
   Private moMEMO_COLL              As C_Memos
   ''' <summary>
   ''' Memos typed this session that the memo store did not already hold; filled by AddAutoItems and
   ''' written out in FormClosing.
   ''' </summary>
   Private mtNewMemos()             As String
   Sub New()
      mbIgnoreClick = False
      miFromIndex = -1
      miToIndex = -1
      moCF = Nothing

      moMEMO = New AutoCompleteStringCollection
      moMEMO_COLL = New C_Memos(gtApp_Memos_Path)
      ' An empty array whose GetUpperBound(0) is -1, which is the test FormClosing uses to skip
      ' saving.
      ReDim mtNewMemos(-1)

      InitializeComponent()
   End Sub

   Private Sub F_Move_Money_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      Dim oMEMO               As C_Memo
      Dim tEle                As String

      ' Each pending memo is wrapped in a C_Memo and added to the store, followed by a single
      ' Save; with nothing pending the store file is left alone.
      If (mtNewMemos.GetUpperBound(0) > -1) Then
         For Each tEle In mtNewMemos
            oMEMO = New C_Memo
            oMEMO.Memo = tEle
            moMEMO_COLL.Add(oMEMO)
            oMEMO = Nothing
         Next tEle
         moMEMO_COLL.Save()
      End If
   End Sub
   Private Sub F_Move_Money_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      Select Case e.KeyCode

         Case Keys.Enter
            ' Enter goes through btnOK so it gets the same validation and confirmation as a click;
            ' SuppressKeyPress keeps the key from also reaching the focused control.
            e.SuppressKeyPress = True
            btnOK.PerformClick()

         Case Keys.Escape
            e.SuppressKeyPress = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()

      End Select

   End Sub
   Private Sub F_Move_Money_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

      ' Replaces the empty collection made in New with the store's list; because txtMemo uses this
      ' same object as its source, memos added later by AddAutoItems are suggested at once.
      moMEMO = moMEMO_COLL.AutoCompleteCollection
      With txtMemo
         .AutoCompleteCustomSource = moMEMO
         .AutoCompleteMode = AutoCompleteMode.Append
         .AutoCompleteSource = AutoCompleteSource.CustomSource
      End With

      ' Both lists must be filled before FromTotal, which does nothing while the center list is
      ' empty.
      PopulateLedgerListview()
      FromTotal()

   End Sub

   ''' <summary>
   ''' Commits the consolidation and then resets the form for another one without closing it.
   ''' Ledgers are reloaded so the balances reflect the saves just made, and the boxes are cleared
   ''' with mbIgnoreClick set so no handler runs.
   ''' </summary>
   Private Sub btnAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click
      If (SavedOK()) Then
         PopulateLedgerListview()
         ' moCF is set only through CallingForm; when it was never set, the main window refresh is
         ' skipped.
         If ((moCF IsNot Nothing)) Then moCF.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
         txtMemo.Text = String.Empty
         mbIgnoreClick = True
         chkToCheckRegister.Checked = False
         chkToETransfer.Checked = False
         chkToATM.Checked = False
         mbIgnoreClick = False

         miFromIndex = -1
         miToIndex = -1

         lvwFrom_List.Items.Clear()
         FromTotal()
         dtpEntryDate.Focus()
      End If
   End Sub
   Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
      If (SavedOK()) Then
         If ((moCF IsNot Nothing)) Then moCF.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
         Me.DialogResult = Windows.Forms.DialogResult.OK
         Me.Close()
      End If
   End Sub
   ''' <summary>
   ''' Checking this box clears the other two boxes and the lvwTo selection, so only one destination
   ''' kind remains; unchecking only forgets the ledger index. The ATM and online handlers below
   ''' follow the same pattern.
   ''' </summary>
   Private Sub chkToCheckRegister_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToCheckRegister.CheckedChanged
      If (Not (mbIgnoreClick)) Then
         miToIndex = -1
         Select Case chkToCheckRegister.Checked
            Case True
               mbIgnoreClick = True
               chkToETransfer.Checked = False
               chkToATM.Checked = False
               ClearListviewFocus(lvwTo)
               mbIgnoreClick = False
         End Select
      End If
   End Sub
   Private Sub chkToATM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToATM.CheckedChanged
      If (Not (mbIgnoreClick)) Then
         miToIndex = -1
         Select Case chkToATM.Checked
            Case True
               mbIgnoreClick = True
               chkToCheckRegister.Checked = False
               chkToETransfer.Checked = False
               ClearListviewFocus(lvwTo)
               mbIgnoreClick = False
         End Select
      End If
   End Sub
   Private Sub chkToETransfer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToETransfer.CheckedChanged
      If (Not (mbIgnoreClick)) Then
         miToIndex = -1
         Select Case chkToETransfer.Checked
            Case True
               mbIgnoreClick = True
               chkToCheckRegister.Checked = False
               chkToATM.Checked = False
               ClearListviewFocus(lvwTo)
               mbIgnoreClick = False
         End Select
      End If
   End Sub

   Private Sub lvwFrom_List_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwFrom_List.MouseClick
      If (lvwFrom_List.SelectedItems.Count > 0) Then
         ' The last row is the Total, so the move-back arrow is offered only for a real ledger row
         ' above it.
         If (lvwFrom_List.SelectedIndices(0) < (lvwFrom_List.Items.Count - 1)) Then
            picLeft.Visible = True
         End If
      End If
   End Sub
   Private Sub lvwFrom_List_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwFrom_List.MouseDown
      ' Both arrows are hidden on every press; MouseClick then shows picLeft again if a ledger row
      ' ends up selected.
      picRight.Visible = False
      picLeft.Visible = False
   End Sub
   ''' <summary>
   ''' Offers the move-right arrow only if the clicked ledger, matched by its Tag, is not already in
   ''' the center list, so each ledger can appear there at most once.
   ''' </summary>
   Private Sub lvwFrom_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwFrom.MouseClick
      Dim iCT                   As Integer
      Dim tWD                   As String

      If (lvwFrom.SelectedItems.Count > 0) Then
         miFromIndex = lvwFrom.SelectedIndices(0)
         picRight.Visible = True
         picLeft.Visible = False
         If (lvwFrom_List.Items.Count > 0) Then
            tWD = CType(lvwFrom.SelectedItems(0).Tag, String)
            For iCT = 0 To lvwFrom_List.Items.Count - 1
               If (lvwFrom_List.Items(iCT).Tag = tWD) Then
                  picRight.Visible = False
                  Exit For
               End If
            Next iCT
         End If
      Else
         miFromIndex = -1
      End If
   End Sub
   ''' <summary>
   ''' Double-click adds the ledger at its full amount. If the Tag is already listed, the jump to
   ''' Done leaves everything unchanged; otherwise the Total row is dropped, the row is copied in,
   ''' and FromTotal rebuilds the total.
   ''' </summary>
   Private Sub lvwFrom_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwFrom.MouseDoubleClick
      Dim iCT                 As Integer
      Dim oItem               As ListViewItem
      Dim tDA As String
      Dim oWDLI               As ListViewItem

      If (lvwFrom.SelectedItems.Count > 0) Then
         oItem = lvwFrom.SelectedItems(0)

         If (lvwFrom_List.Items.Count > 0) Then
            tDA = CType(oItem.Tag, String)
            For iCT = 0 To lvwFrom_List.Items.Count - 1
               If (lvwFrom_List.Items(iCT).Tag = tDA) Then
                  GoTo Done
               End If
            Next iCT
         End If
         picRight.Visible = False
         If (lvwFrom_List.Items.Count > 0) Then lvwFrom_List.Items.RemoveAt(lvwFrom_List.Items.Count - 1)
         miFromIndex = lvwFrom.SelectedIndices(0)
         DecimalFromText(oItem.SubItems(1).Text)

         oWDLI = New ListViewItem
         oWDLI = CType(oItem.Clone, ListViewItem)
         ' The group is set on the copy so it is shown under the same heading it had in lvwFrom.
         oWDLI.Group = oItem.Group
         lvwFrom_List.Items.Add(oWDLI)
         FromTotal()

      Else
         miFromIndex = -1

      End If

Done:
   End Sub
   Private Sub lvwFrom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFrom.SelectedIndexChanged
      ' Hides the move-right arrow when the selection is cleared, e.g. by clicking empty space.
      If (lvwFrom.SelectedItems.Count <= 0) Then
         picRight.Visible = False
      End If
   End Sub

   Private Sub lvwTo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwTo.MouseClick
      ' Clicking a ledger here clears all three boxes, with their handlers suppressed, which makes
      ' that ledger the destination.
      mbIgnoreClick = True
      chkToCheckRegister.Checked = False
      chkToETransfer.Checked = False
      chkToATM.Checked = False
      mbIgnoreClick = False

      If (lvwTo.SelectedItems.Count > 0) Then
         miToIndex = lvwTo.SelectedIndices(0)
      Else
         miToIndex = -1
      End If
   End Sub

   ''' <summary>
   ''' Moves a row out of the center list and reselects its source ledger in lvwFrom so it can be
   ''' added again.
   ''' </summary>
   Private Sub picLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLeft.Click
      Dim oCL                           As C_Listview
      Dim iItemIndex                    As Integer
      Dim oItems                        As ListView.ListViewItemCollection

      '   We know the image is visible; turn it off for now
      oCL = New C_Listview
      ' The lookup must run before any removal because it reads the selected row's Tag.
      iItemIndex = oCL.FindInTag(lvwFrom, CType(lvwFrom_List.SelectedItems(0).Tag, String), True)
      oItems = lvwFrom_List.Items
      picLeft.Visible = False
      ' The Total row is removed first; the selected index stays valid because picLeft is shown
      ' only for rows above the Total.
      oItems.RemoveAt(lvwFrom_List.Items.Count - 1)
      oItems.RemoveAt(lvwFrom_List.SelectedIndices(0))
      lvwFrom.Items(iItemIndex).Selected = True
      lvwFrom.Items(iItemIndex).EnsureVisible()
      picRight.Visible = True
      FromTotal()
      lvwFrom.Focus()

   End Sub
   Private Sub picLookUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLookUp.Click
      Dim oFRM                As F_List

      oFRM = New F_List
      oFRM.TypeOfList = F_List.ListType.Memos
      If (oFRM.ShowDialog = Windows.Forms.DialogResult.OK) Then
         ' Takes the first column of the row chosen in the memo list as the memo text.
         txtMemo.Text = oFRM.lvwList.SelectedItems(0).SubItems(0).Text
      End If
      oFRM.Dispose()

      txtMemo.Focus()

   End Sub
   Private Sub picRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picRight.Click
      GetAmountToMove()
   End Sub

   Public WriteOnly Property CallingForm() As Form
      '   No reader is implemented
      Set(ByVal Value As Form)
         ' The value is cast to F_MDIMain, so passing a form of another type throws here; Nothing
         ' leaves moCF unset.
         moCF = CType(Value, F_MDIMain)
      End Set
   End Property

   Private Sub AddAutoItems()
      Dim oARRY                     As C_Arrays
      Dim tMEMO                     As String

      oARRY = New C_Arrays

      ' A trimmed, non-empty memo the store does not already hold goes into the live suggestions
      ' and the pending list; blank or known memos are ignored.
      tMEMO = txtMemo.Text.Trim
      If ((tMEMO.Length > 0) AndAlso Not (moMEMO_COLL.DupMemo(tMEMO))) Then
         moMEMO.Add(tMEMO)
         oARRY.AddStringToArray(mtNewMemos, tMEMO)
      End If

   End Sub
   ''' <summary>
   ''' Sums the center list and appends a Total row, so any old Total row must be removed before
   ''' calling or it would be counted. Sorting is switched off again right after sorting so the
   ''' appended Total stays last. E.g. rows of 10.00 and 25.50 give a Total row showing 35.50.
   ''' </summary>
   Private Sub FromTotal()
      Dim iCT           As Integer
      Dim mTOTAL        As Decimal
      Dim oLI           As ListViewItem

      If (lvwFrom_List.Items.Count > 0) Then
         lvwFrom_List.Sorting = SortOrder.Ascending
         lvwFrom_List.Sort()
         lvwFrom_List.Sorting = SortOrder.None

         mTOTAL = 0D
         For iCT = 0 To lvwFrom_List.Items.Count - 1
            mTOTAL += DecimalFromText(lvwFrom_List.Items(iCT).SubItems(1).Text)
         Next iCT

         '   Add the Total line
         oLI = New ListViewItem
         ' Lets the Total row's sub-items carry their own style rather than the row's.
         oLI.UseItemStyleForSubItems = False
         With oLI
            .SubItems(0).Text = "        Total"
            .SubItems.Add(MoneyFormat(mTOTAL, True, 2, False))
         End With
         lvwFrom_List.Items.Add(oLI)
      End If

   End Sub
   ''' <summary>
   ''' Asks for a partial amount, defaulting to and capped at the ledger's current amount, with
   ''' negatives refused. On OK the Total row is dropped, a copy of the ledger row showing the
   ''' entered amount is appended, and the total is rebuilt. E.g. a ledger holding 200.00 with 75
   ''' entered lists 75.00.
   ''' </summary>
   Private Sub GetAmountToMove()
      Dim oLVWI               As ListViewItem
      Dim mFROM_Amount        As Decimal
      Dim oFRM                As F_NumericInputBox
      Dim oNewItem            As ListViewItem

      ' Relies on a selected lvwFrom row, which is the only time picRight is visible.
      oLVWI = lvwFrom.SelectedItems(0)
      mFROM_Amount = DecimalFromText(oLVWI.SubItems(1).Text)

      oFRM = New F_NumericInputBox
      With oFRM
         .DefaultValue = MoneyFormat(mFROM_Amount, True, 2, False)
         .MaxValue = mFROM_Amount
         .FormText = Me.Text
         .IconPath = String.Empty
         .Message = "Enter the amount being moved"
         .MinusOK = False

         If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
            ' BeginUpdate and EndUpdate hold off redrawing while the Total row is removed,
            ' re-sorted and re-added.
            lvwFrom_List.BeginUpdate()
            If (lvwFrom_List.Items.Count > 0) Then lvwFrom_List.Items.RemoveAt(lvwFrom_List.Items.Count - 1)

            oNewItem = New ListViewItem
            oNewItem = CType(oLVWI.Clone, ListViewItem)
            oNewItem.Group = oLVWI.Group
            oNewItem.SubItems(1).Text = MoneyFormat(DecimalFromText(.txtValue.Text), True, 2, False)
            lvwFrom_List.Items.Add(oNewItem)

            FromTotal()
            lvwFrom_List.EndUpdate()
            picRight.Visible = False
         End If
      End With
      oFRM.Dispose()

   End Sub

   ''' <summary>
   ''' Loads the ledger store from disk on each call, withdraws the row's amount from the source
   ''' ledger, adds the same amount to the lvwTo ledger, and saves. Because every row reloads, each
   ''' call sees the saves made for the rows before it.
   ''' </summary>
   Private Sub MoveLedgerToLedger(ByVal FromItem As ListViewItem)
      '   From a ledger to a ledger
      Dim lg                    As C_Ledgers
      Dim leFromLedger          As C_Ledger
      Dim leToLedger            As C_Ledger
      Dim oAMT                  As Decimal
      Dim tns                   As C_Ledgers_Transaction
      Dim tnsTo                 As C_Ledgers_Transaction
      Dim iFrom                 As Integer
      Dim iTo                   As Integer
      Dim oLVWI                 As ListViewItem
      Dim bWDWhere              As String
      Dim bWhat                 As String

      '   The From ledger
      lg = New C_Ledgers(gtApp_Ledgers_Path)
      iFrom = lg.IndexOf(CType(FromItem.Tag, String))
      leFromLedger = lg.Item(iFrom)

      '   The To ledger
      oLVWI = lvwTo.SelectedItems(0)
      iTo = lg.IndexOf(oLVWI.Tag.ToString)
      leToLedger = lg.Item(iTo)

      '   The Titles
      With New C_Ledger_Parent_Name(FromItem, leFromLedger.ParentKey)
         bWhat = .Title(leFromLedger.TypeOfLedger)
         .ListviewControl = oLVWI
         .ParentKey = leToLedger.ParentKey
         bWDWhere = .Title(leToLedger.TypeOfLedger)
      End With

      '   The amount to move
      oAMT = DecimalFromText(FromItem.SubItems(1).Text)

      '   Register the transfer
      tns = New C_Ledgers_Transaction
      With tns
         .Amount = oAMT
         .Description = "Move to " & bWDWhere
         .Memo = txtMemo.Text
         .TransactionDate = dtpEntryDate.Value
         .OutgoCategoryKey = String.Empty
         .TransType = LedgerTransType.Withdraw
      End With

      tnsTo = New C_Ledgers_Transaction
      With tnsTo
         .Amount = oAMT
         .Description = "Move from " & bWhat
         .Memo = txtMemo.Text
         .TransactionDate = dtpEntryDate.Value
         ' A credit into the spending money ledger gets the category key "X"; other destinations
         ' keep the transaction's default key.
         If (leToLedger.ParentKey = strSPENDING_MONEY_KEY) Then
            .OutgoCategoryKey = "X"
         End If
         .TransType = LedgerTransType.Add
      End With

      ' Each changed ledger is written back into the collection before the single Save that
      ' persists both sides.
      leFromLedger.AddTransaction(tns)
      lg.Item(iFrom) = leFromLedger
      leToLedger.AddTransaction(tnsTo)
      lg.Item(iTo) = leToLedger
      lg.Save()

   End Sub
   ''' <summary>
   ''' Only withdraws the amount from the source ledger; no entry is written to the transaction
   ''' register here.
   ''' </summary>
   Private Sub MoveToCheckRegister(ByVal FromItem As ListViewItem)
      Dim lg                  As C_Ledgers
      Dim ld                  As C_Ledger
      Dim index               As Integer
      Dim iRP                 As String
      Dim mAmt                As Decimal
      Dim tns                 As C_Ledgers_Transaction

      lg = New C_Ledgers(gtApp_Ledgers_Path)
      index = lg.IndexOf(FromItem.Tag.ToString)
      ld = lg.Item(index)

      iRP = String.Empty

      mAmt = DecimalFromText(FromItem.SubItems(1).Text)
      tns = New C_Ledgers_Transaction
      With tns
         .Amount = mAmt
         .Description = "Move to Check Register (or other record)"
         .Memo = txtMemo.Text
         .TransactionDate = dtpEntryDate.Value
         .OutgoCategoryKey = iRP
         .TransType = LedgerTransType.Withdraw
      End With
      ld.AddTransaction(tns)
      lg.Item(index) = ld
      lg.Save()

   End Sub
   ''' <summary>
   ''' Withdraws from the ledger and saves it, then writes two register entries with the same
   ''' amount: an Add crediting the money from the ledger, cleared on the entry date, and a Withdraw
   ''' to the destination with no cleared date. The register is saved after the ledger store.
   ''' </summary>
   Private Sub MoveToETransfer(ByVal FromItem As ListViewItem, ByVal Destination As String)
      '   Move to an ATM or an online destination
      Dim lg                  As C_Ledgers
      Dim ld                  As C_Ledger
      Dim index               As Integer
      Dim iRP                 As String
      Dim mAmt                As Decimal
      Dim tns                 As C_Ledgers_Transaction
      Dim crte                As C_Transaction_Register_Entry
      Dim iTR                 As C_Transaction_Register_Entries

      lg = New C_Ledgers(gtApp_Ledgers_Path)
      index = lg.IndexOf(FromItem.Tag.ToString)
      ld = lg.Item(index)
      iRP = String.Empty
      mAmt = DecimalFromText(FromItem.SubItems(1).Text)
      tns = New C_Ledgers_Transaction
      With tns
         .Amount = mAmt
         .Description = "Move to transaction register"
         .Memo = Destination
         .TransactionDate = dtpEntryDate.Value
         .OutgoCategoryKey = iRP
         .TransType = LedgerTransType.Withdraw
      End With
      ld.AddTransaction(tns)
      lg.Item(index) = ld
      lg.Save()

      crte = New C_Transaction_Register_Entry
      With crte
         .Amount = mAmt
         .Description = "Move from " & FromItem.SubItems(0).Text
         .Memo = Destination
         .EntryDate = dtpEntryDate.Value
         .DateCleared = dtpEntryDate.Value
         .TransType = LedgerTransType.Add
      End With

      iTR = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
      iTR.Add(crte)
      ' A fresh entry object is needed because the first one has already been added to the
      ' register.
      crte = New C_Transaction_Register_Entry
      With crte
         .Amount = mAmt
         .Description = Destination
         .Memo = txtMemo.Text
         .EntryDate = dtpEntryDate.Value
         .TransType = LedgerTransType.Withdraw
      End With

      iTR.Add(crte)
      iTR.Save()

   End Sub

   ''' <summary>
   ''' Fills lvwFrom and lvwTo with separate populators and different flags, so the two lists can
   ''' differ in what they show.
   ''' </summary>
   Private Sub PopulateLedgerListview()
      Dim oPU                 As C_Populate_Ledger_Listview

      oPU = New C_Populate_Ledger_Listview
      oPU.AddListviewControl(lvwFrom, True, False)
      oPU.AddGroups()
      oPU.ListLedgers(False)

      oPU = New C_Populate_Ledger_Listview
      oPU.AddListviewControl(lvwTo, True, True)
      oPU.AddGroups()
      oPU.ListLedgers(True)

   End Sub
   ''' <summary>
   ''' Validates, asks for confirmation, performs the moves, and returns True only when everything
   ''' was written. A count of one or less means the list is empty or holds only the Total row.
   ''' </summary>
   Private Function SavedOK() As Boolean
      Dim iCT                 As Integer

      If (lvwFrom_List.Items.Count <= 1) Then
         DisplayError("Add at least one ledger to the center list", "Error", False)
         lvwFrom.Focus()
         Return False
      End If

      ' A destination exists if any box is checked or a ledger is selected in lvwTo.
      If Not (chkToATM.Checked) AndAlso Not (chkToCheckRegister.Checked) AndAlso Not (chkToETransfer.Checked) AndAlso (lvwTo.SelectedItems.Count <= 0) Then
         DisplayError("Select where the consolidated money is going to / through", "Error", False)
         lvwTo.Focus()
         Return False
      End If

      ' With no box checked, the selected lvwTo row is the destination, so this
      ' same-ledger check runs only when a ledger is the destination.
      If Not (chkToATM.Checked) AndAlso Not (chkToCheckRegister.Checked) AndAlso Not (chkToETransfer.Checked) Then
         ' The loops run to Count - 2 to skip the trailing Total row; e.g. three ledgers plus
         ' Total give Count 4 and rows 0 to 2.
         For iCT = 0 To lvwFrom_List.Items.Count - 2
            If (lvwFrom_List.Items(iCT).Tag.ToString = lvwTo.SelectedItems(0).Tag.ToString) Then
               picLeft.Visible = True
               DisplayError("Money cannot be moved from and to the same ledger", "Error", False)
               lvwFrom_List.Items(iCT).Selected = True
               lvwFrom_List.Focus()
               Return False
            End If
         Next iCT
      End If

      If Not (UserIsSerious("Move the amounts from the listed ledgers to the selected destination?", "Serious?", False, True)) Then
         dtpEntryDate.Focus()
         Return False
      End If

      ' The boxes are tested in this order, although the handlers normally keep at most one of
      ' them checked.
      If (chkToCheckRegister.Checked) Then
         '   Move to the check register (or other record)
         For iCT = 0 To lvwFrom_List.Items.Count - 2
            MoveToCheckRegister(lvwFrom_List.Items(iCT))
         Next iCT
      ElseIf (chkToETransfer.Checked) Then
         '   An Online destination
         For iCT = 0 To lvwFrom_List.Items.Count - 2
            MoveToETransfer(lvwFrom_List.Items(iCT), "An Online Destination")
         Next iCT
      ElseIf (chkToATM.Checked) Then
         For iCT = 0 To lvwFrom_List.Items.Count - 2
            MoveToETransfer(lvwFrom_List.Items(iCT), "An ATM")
         Next iCT
      Else
         '   A Ledger
         For iCT = 0 To lvwFrom_List.Items.Count - 2
            MoveLedgerToLedger(lvwFrom_List.Items(iCT))
         Next iCT
      End If

      ' The memo is queued only after every move succeeded, so a cancelled or failed validation
      ' records nothing.
      AddAutoItems()

      Return True

   End Function

End Class
