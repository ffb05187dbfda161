' Reconciles a checking account against a bank statement by listing the uncleared
' transaction-register entries in lvwRegister and letting the user mark each cleared entry with an
' "X" in sub-item 5. Calculate compares the statement figures with the register figures and the
' ledgers balance, and it is rerun after every toggle or edit of a money text box. A bank CSV can
' be imported into lvwTransactions, and entries matching it by amount and date are X'd
' automatically. OK or Balance stamps the X'd entries as cleared. Closing any other way copies the
' text box figures and X'd keys to moF_MDIMain, so the next Load can restore them.
Imports System.ComponentModel
Public Class F_Balance_Checking

#Region "Class level declarations"
    ''' <summary>
    ''' Stays True unless btnOK or btnBalance finishes. While True, FormClosing stores the
    ''' in-progress figures and X marks on the main form.
    ''' </summary>
    Private mbCancelClicked As Boolean = True
    ''' <summary>
    ''' Whether the current data set has a CSV column map. CSV import is only enabled when it does.
    ''' </summary>
    Private mbHasMap As Boolean = False
    ''' <summary>
    ''' Makes the first Open press ask the user to confirm the statement date before any matching is
    ''' done.
    ''' </summary>
    Private mbJustOpened As Boolean = True
    ''' <summary>
    ''' True only while ClearSelectedItem runs Calculate, so that Calculate folds the toggled row
    ''' into the running totals.
    ''' </summary>
    Private mbToggling As Boolean = False
    ''' <summary>
    ''' Running totals of the Add and Withdraw amounts on register rows that are not X'd.
    ''' DisplayNonCheckRegister sets them and Calculate adjusts them on each toggle.
    ''' </summary>
    Private meAdds As Decimal = 0
    ''' <summary>
    ''' Ledgers balance total read from the main form on Load and shown read-only in
    ''' txtRE_LedgersBalance.
    ''' </summary>
    Private meLedgersBal As Decimal = 0
    Private meWithdrawals As Decimal = 0
    ''' <summary>
    ''' Zero-based sub-item positions of the imported listview columns, computed in btnOpen_Click.
    ''' They stay -1 until a file has been imported.
    ''' </summary>
    Private miDateColumn As Integer = -1
    Private miDescriptionColumn As Integer = -1
    Private miDebitColumn As Integer = -1
    Private miCreditColumn As Integer = -1
    Private moNT As New C_NumericTextbox
    ''' <summary>
    ''' Back colour for X'd register rows and for downloaded rows that found a match.
    ''' </summary>
    Private mrXColor As Color = Color.LightSalmon
    ''' <summary>
    ''' These texts are written to lblResults by Calculate and read back by btnOK_Click to decide
    ''' which confirmation to show.
    ''' </summary>
    Private Const strBalanced As String = "Balanced"
    Private Const strNotBalanced As String = "Not balanced"
#End Region

#Region "Form events"

    ''' <summary>
    ''' Saves the window geometry and, unless OK or Balance completed, stores the current figures
    ''' and the Tag keys of X'd rows on the main form for the next session.
    ''' </summary>
    Private Sub F_Balance_Checking_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) _
    Handles Me.FormClosing
        With LocalINIValues
            .BalChkWindowState = Me.WindowState

            ' A maximized form stores only its state. A minimized one is restored to normal first
            ' so the saved position and size are usable ones, and the state is saved as Normal.
            If Me.WindowState <> FormWindowState.Maximized Then
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If
                .BalChkWindowState = FormWindowState.Normal

                .BalChkTop = Me.Top
                .BalChkLeft = Me.Left
                .BalChkHeight = Me.Height
                .BalChkWidth = Me.Width
            End If

            .WriteINI()
        End With

        ' The main form's cleared-entries collection is replaced, not merged, so it holds exactly
        ' the rows X'd at close. DisplayNonCheckRegister consumes and empties it on the next Load.
        If mbCancelClicked Then
            With moF_MDIMain
                .mdStatementEndingBalance = DecimalFromText(txtST_EndingBalance.Text)
                .mdDepositsNotOnStatement = DecimalFromText(txtCR_Deposits.Text)
                .mdChecksNotOnStatement = DecimalFromText(txtCR_Checks.Text)
                .mdRegisterEndingBalance = DecimalFromText(txtCR_EndingBalance.Text)

                moF_MDIMain.moClearedEntries.Clear()
            End With
            If lvwRegister.Items.Count > 0 Then
                For Each liItem As ListViewItem In lvwRegister.Items
                    If liItem.SubItems(5).Text = "X" Then
                        moF_MDIMain.moClearedEntries.Add(liItem.Tag.ToString, "X")
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+Shift+F6 runs Balance. Ctrl+V in one of the four money boxes is checked by the numeric
    ''' helper. Enter runs OK, Escape closes as a cancel, and Delete removes the selected downloaded
    ''' rows.
    ''' </summary>
    Private Sub F_Balance_Checking_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
    Handles Me.KeyDown
        If e.Control = True Then
            If e.Shift = True Then
                Select Case e.KeyCode
                    Case Keys.F6
                        Call btnBalance.PerformClick()
                End Select
            Else
                Select Case e.KeyCode
                    Case Keys.V
                        Select Case Me.ActiveControl.Name
                            Case "txtST_EndingBalance"    ' ctrl+v possible problem
                                moNT.ValidateCtrlV(txtST_EndingBalance)
                            Case "txtCR_Deposits"    ' ctrl+v possible problem
                                moNT.ValidateCtrlV(txtCR_Deposits)
                            Case "txtCR_Checks"    ' ctrl+v possible problem
                                moNT.ValidateCtrlV(txtCR_Checks)
                            Case "txtCR_EndingBalance"    ' ctrl+v possible problem
                                moNT.ValidateCtrlV(txtCR_EndingBalance)
                        End Select
                End Select
            End If
        Else
            Select Case e.KeyCode
                Case Keys.Enter
                    e.SuppressKeyPress = True
                    Call btnOK.PerformClick()
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                Case Keys.Delete
                    If Me.ActiveControl.Name = "lvwTransactions" Then
                        lvwTransactions.BeginUpdate()
                        ' Removes items from the last selected one backwards, because each Remove
                        ' shrinks SelectedItems and would shift a forward index.
                        For liCount As Integer = lvwTransactions.SelectedItems.Count - 1 To 0 Step -1
                            lvwTransactions.SelectedItems(liCount).Remove()    ' delete
                        Next
                        lvwTransactions.EndUpdate()
                        lvwRegister.Focus()
                    End If
                    Exit Sub
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Restores the saved window geometry, zeroes the money boxes, reads the ledgers balance,
    ''' decides whether CSV import is allowed, loads the contacts and finally fills the register.
    ''' </summary>
    Private Sub F_Balance_Checking_Load(ByVal sender As Object, ByVal e As EventArgs) _
    Handles MyBase.Load
        Dim loDataSet As C_DataSet

        With LocalINIValues
            ' All four values at -1 means no geometry has been saved yet. A saved position with a
            ' negative top or left also falls back to a centred normal window.
            If .BalChkTop = -1 AndAlso .BalChkLeft = -1 AndAlso .BalChkHeight = -1 AndAlso .BalChkWidth = -1 Then
                Call Me.CenterToScreen()
            Else
                Me.Height = .BalChkHeight
                Me.Width = .BalChkWidth
                If .BalChkTop < 0 OrElse .BalChkLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Call Me.CenterToScreen()
                Else
                    Me.Top = .BalChkTop
                    Me.Left = .BalChkLeft
                    Me.WindowState = .BalChkWindowState
                End If
            End If
        End With

        ' Each assignment raises TextChanged and so Calculate. DisplayNonCheckRegister later
        ' overwrites these with the stored figures.
        txtST_EndingBalance.Text = MoneyFormat(0, True, 2, False)
        txtCR_Checks.Text = MoneyFormat(0, True, 2, False)
        txtCR_Deposits.Text = MoneyFormat(0, True, 2, False)
        txtCR_EndingBalance.Text = MoneyFormat(0, True, 2, False)

        meLedgersBal = DecimalFromText(moF_MDIMain.lblHubAccount_LedgerBalancesTotal.Text)
        txtRE_LedgersBalance.Text = MoneyFormat(meLedgersBal, False, 2, False)

        ' Does the data set have a map?
        With New C_DataSets(gtApp_Data_Set_Path)
            loDataSet = .ItemByKey(GlobalINIValues.CurrentDataSetKey)
            mbHasMap = loDataSet.HasMap
            loDataSet = Nothing
        End With

        ' Saved X marks mean a previous session is being resumed, and import stays disabled.
        ' Otherwise it is allowed only when the data set has a map.
        If moF_MDIMain.moClearedEntries.Count > 0 Then
            btnOpen.Enabled = False
        Else
            btnOpen.Enabled = mbHasMap
        End If
        ' Show Conatcts button
        cmbContacts.DisplayMember = "DisplayText"
        Call PopulateContacts(cmbContacts)
        If cmbContacts.Items.Count <= 0 Then
            btnShowContact.Enabled = False
        End If
        ' Fill the non-check register
        Call DisplayNonCheckRegister()
    End Sub
    ''' <summary>
    ''' Resets the date-confirmation flag each time the form is displayed.
    ''' </summary>
    Private Sub F_Balance_Checking_Shown(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Me.Shown

        txtRE_Difference.BackColor = txtRE_LedgersBalance.BackColor
        mbJustOpened = True
    End Sub

#End Region

#Region "Button events"

    ''' <summary>
    ''' Posts the remaining difference to the ledger under strCUSHION_KEY, then stamps the X'd
    ''' entries as cleared. A difference shown with a leading "-" is posted as a Withdraw and
    ''' anything else as an Add; declining the prompt leaves everything unchanged.
    ''' </summary>
    Private Sub btnBalance_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles btnBalance.Click
        Dim ldAmount As Decimal

        ldAmount = DecimalFromText(txtRE_Difference.Text)
        ' The amount is negated when the text starts with "-", so the figure in the prompt and in
        ' the ledger transaction is the same one for either direction.
        If txtRE_Difference.Text.StartsWith("-") Then
            ldAmount *= -1

            If UserIsSerious(Me, MoneyFormat(ldAmount, False, 2, False) & " will be subtracted from the unallocated balance" & vbCrLf & "to balance the account and the X'd entries" & vbCrLf & "will be cleared in the transaction register", "Balance Checking", True, True) Then
                Call AddCushionTransaction(ldAmount, LedgerTransType.Withdraw)
            Else
                lvwRegister.Focus()
                Exit Sub
            End If
        Else
            If UserIsSerious(Me, MoneyFormat(ldAmount, False, 2, False) & " will be added to the unallocated balance" & vbCrLf & "to balance the account and the X'd entries" & vbCrLf & "will be cleared in the transaction register", "Balance Checking", True, True) Then
                Call AddCushionTransaction(ldAmount, LedgerTransType.Add)
            Else
                lvwRegister.Focus()
                Exit Sub
            End If
        End If
        ' Order matters here. The ledger entry and the register update come before mbCancelClicked
        ' is cleared, so the close that follows does not stash the session on the main form.
        Call UpdateNonCheckRegister()
        mbCancelClicked = False

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' When balanced, asks whether to clear the X'd entries, defaulting to No. When not balanced,
    ''' the user must confirm going ahead anyway. Either refusal returns focus to the register
    ''' without closing.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles btnOK.Click

        Select Case lblResults.Text
            Case strBalanced
                If MessageBox.Show("Clear the X'd entries?", "Balance Checking", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    lvwRegister.Focus()
                    Exit Sub
                End If
            Case Else
                If Not UserIsSerious(Me, "The results are not balanced", "Balance Checking", True, True) Then
                    lvwRegister.Focus()
                    Exit Sub
                End If
        End Select

        ' Writes the cleared dates and closes with OK. A False mbCancelClicked stops FormClosing
        ' from saving the figures for another session.
        Call UpdateNonCheckRegister()
        mbCancelClicked = False

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Imports a bank CSV into lvwTransactions using the data set's column map. For each downloaded
    ''' row dated on or before the statement date, it finds a register row with the same absolute
    ''' amount and an entry date no later than the download date, X's it and tints both rows.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles btnOpen.Click
        Dim lsFilePath As String
        Dim lo_DownloadTransListB As C_Populate_Transaction_Listview
        Dim lo_DataSet As C_DataSet
        Dim liSubItemCount As Integer
        Dim loListview As C_Listview
        Dim loArrays As C_Arrays
        Dim llAmountArray() As Decimal
        Dim laDates() As String
        Dim lsDownloadTranDate As String
        Dim loTransaction As C_Download_CC_Transaction
        Dim liMatchIndex As Integer
        Dim lsHammerTimeDate As String
        Dim lbMatch As Boolean
        Dim leAmount As Decimal
        Dim liCount As Integer
        Dim lsBalanceCheckingDate As String
        Dim loDateMethods As C_DateMethods

        ' Make sure the statement date is right before matching
        If mbJustOpened Then
            ' The prompt defaults to No. Answering No moves focus to the date picker and cancels
            ' the import, but the flag is already cleared so the next press does not ask again.
            mbJustOpened = False
            If MessageBox.Show("Is the statment date correct?", "Auto Balancing", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                dtpDate.Focus()
                Exit Sub
            End If
        End If

        ' Open and get the path
        With New C_Folders_And_Files
            lsFilePath = String.Empty
            If .BrowseForFile(".csv", "Delimited File (CSV)|*.csv", "Transaction File", lsFilePath) = True Then
                Call TurnOnHourglass()

                ' The data set's column numbers tell the populate helper which CSV columns to
                ' read. Any error is reported and ends the import before matching.
                lo_DataSet = (New C_DataSets(gtApp_Data_Set_Path)).ItemByKey(GlobalINIValues.CurrentDataSetKey)
                lo_DownloadTransListB = New C_Populate_Transaction_Listview
                With lo_DownloadTransListB
                    .FilePath = lsFilePath
                    .FirstRowOfData = lo_DataSet.FirstRowOfData
                    .DateColumn = lo_DataSet.DateColumn
                    .CheckNumberColumn = lo_DataSet.CheckNumberColumn
                    .DescriptionColumn = lo_DataSet.DescriptionColumn
                    .CategoryColumn = lo_DataSet.CategoryColumn
                    .DebitColumn = lo_DataSet.DebitColumn
                    .CreditColumn = lo_DataSet.CreditColumn
                    .StatusColumn = lo_DataSet.StatusColumn
                    Call .PopulateListview(lvwTransactions)
                    If .AnError Then
                        ' reset the cursor
                        Call TurnOnArrow()
                        ' tell the user
                        Call DisplayError(.ErrorMsg, "Error", False)
                        lo_DataSet = Nothing
                        ' Send focus to the listview
                        lvwTransactions.Focus()
                        Exit Sub
                    End If
                End With

                ' Only mapped columns (number > 0) become sub-items, and in this fixed order, so
                ' each position is a running count. With date 1, check 0, description 3, category
                ' 0, debit 4 and credit 5, the date lands at 0, description at 1, debit at 2 and
                ' credit at 3.
                liSubItemCount = -1
                If lo_DataSet.DateColumn > 0 Then
                    liSubItemCount += 1
                    miDateColumn = liSubItemCount
                End If
                If lo_DataSet.CheckNumberColumn > 0 Then
                    liSubItemCount += 1
                End If
                If lo_DataSet.DescriptionColumn > 0 Then
                    liSubItemCount += 1
                    miDescriptionColumn = liSubItemCount
                End If
                If lo_DataSet.CategoryColumn > 0 Then
                    liSubItemCount += 1
                End If
                If lo_DataSet.DebitColumn > 0 Then
                    liSubItemCount += 1
                    miDebitColumn = liSubItemCount
                End If
                If lo_DataSet.CreditColumn > 0 Then
                    liSubItemCount += 1
                    miCreditColumn = liSubItemCount
                End If

                lo_DataSet = Nothing

                loListview = New C_Listview
                loArrays = New C_Arrays
                ReDim llAmountArray(-1)
                ReDim laDates(-1)
                lsDownloadTranDate = String.Empty
                loDateMethods = New C_DateMethods
                ' Loop through the Balance Checking listview
                For Each liItem As ListViewItem In lvwRegister.Items
                    ' Builds two arrays in step with lvwRegister's item order: the absolute amount
                    ' from the withdrawal column, or from the deposit column when that is blank,
                    ' and the entry date converted by ConvertDate. An array index is therefore
                    ' also a register row index.
                    If liItem.SubItems(6).Text.Trim.Length > 0 Then
                        lsDownloadTranDate = liItem.SubItems(6).Text
                    Else
                        lsDownloadTranDate = liItem.SubItems(7).Text
                    End If
                    Call loArrays.AddDecimalToArray(llAmountArray, Math.Abs(DecimalFromText(lsDownloadTranDate)))
                    Call loArrays.AddStringToArray(laDates, loDateMethods.ConvertDate(Convert.ToDateTime(liItem.SubItems(1).Text)))
                Next

                lbMatch = False
                leAmount = 0
                liMatchIndex = 0
                ' Dates are compared as the strings ConvertDate returns, so the ordering tests
                ' below depend on that format.
                lsHammerTimeDate = loDateMethods.ConvertDate(dtpDate.Value)
                lsBalanceCheckingDate = String.Empty
                ' Loop through the download transactions and compare them to the balance checking listview
                For liCount = lvwTransactions.Items.Count - 1 To 0 Step -1
                    ' Downloaded rows are walked from last to first. Each one is wrapped so its
                    ' date and amount come from the column positions just computed.
                    loTransaction = New C_Download_CC_Transaction(lvwTransactions.Items.Item(liCount), miDateColumn, miDescriptionColumn, miDebitColumn, miCreditColumn, MapAmountCol.None)

                    '####################################
                    ' set flag if amount and date match
                    lsBalanceCheckingDate = loDateMethods.ConvertDate(Convert.ToDateTime(loTransaction.TranDate))
                    If lsBalanceCheckingDate <= lsHammerTimeDate Then
                        leAmount = DecimalFromText(loTransaction.Amount)

                        lbMatch = False
                        ' Searches register rows from the highest index down and takes the first
                        ' row whose amount equals the download amount and whose entry date is not
                        ' after the download date. After a match, that row's amount becomes -1 so
                        ' a later download row cannot claim it too.
                        For liMatchIndex = llAmountArray.GetUpperBound(0) To 0 Step -1
                            If llAmountArray(liMatchIndex) = leAmount AndAlso lsBalanceCheckingDate >= laDates(liMatchIndex) Then
                                lbMatch = True
                                Exit For
                            End If
                        Next

                        ' Did the flag match?
                        If lbMatch Then
                            ' Set the item to salmon
                            loListview.SetBackcolor(lvwTransactions.Items(liCount), mrXColor)
                            ' Check the corresponding entry in the transaction register
                            If lvwRegister.Items(liMatchIndex).SubItems(5).Text <> "X" Then
                                ' Selects only the matched row, because ClearSelectedItem toggles
                                ' SelectedItems(0). A row already X'd is left alone, since
                                ' toggling it would un-clear it.
                                lvwRegister.SelectedItems.Clear()
                                lvwRegister.Items(liMatchIndex).Selected = True
                                Call ClearSelectedItem()
                            End If
                            ' Set the flag to prevent rematching
                            llAmountArray(liMatchIndex) = -1
                        End If
                    End If
                Next

                ' Import is disabled after a successful run. btnClear is the way to re-enable it.
                Call TurnOnArrow()
                ' Send the focus to the transaction listview
                btnOpen.Enabled = False
                lvwTransactions.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Empties the downloaded list and rebuilds the register without restoring saved figures or
    ''' saved X marks, so all manual and automatic X marks are dropped and the totals start over.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles btnClear.Click

        lvwTransactions.Clear()
        Call DisplayNonCheckRegister(True)
        btnOpen.Enabled = mbHasMap
        lvwTransactions.Focus()
    End Sub

    ''' <summary>
    ''' Shows the chosen contact read-only. The combo is reloaded afterwards because the dialog may
    ''' have changed contacts, and it is reselected by the dialog's name text when that differs.
    ''' </summary>
    Private Sub btnShowContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnShowContact.Click
        Dim lsContactName As String

        If cmbContacts.Items.Count > 0 Then
            With New F_Contact
                .Mode = EventMode.DisplayOnly
                .ContactKey = ComboboxItemTagAsString(cmbContacts)
                lsContactName = .Name
                Call .ShowDialog()
                Call PopulateContacts(cmbContacts)

                If .txtName.Text.Trim <> lsContactName Then
                    ' assume there was a name change
                    Call SelectComboBoxItem(cmbContacts, .txtName.Text.Trim)
                End If
                Call .Dispose()
            End With
        Else
            Beep()
        End If
        lvwTransactions.Focus()
    End Sub

    ''' <summary>
    ''' Adds a new contact. Only on OK are the combo reloaded, the new name selected and the show
    ''' button enabled.
    ''' </summary>
    Private Sub btnContacts_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles btnContacts.Click
        With New F_Contact
            .Mode = EventMode.NewEvent
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call PopulateContacts(cmbContacts)
                Call SelectComboBoxItem(cmbContacts, .txtName.Text.Trim)
                btnShowContact.Enabled = True
            End If
            Call .Dispose()
        End With
        lvwTransactions.Focus()
    End Sub

    ''' <summary>
    ''' Double-clicking a register row toggles its X mark. The count check keeps ClearSelectedItem's
    ''' SelectedItems(0) valid.
    ''' </summary>
    Private Sub lvwRegister_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) _
    Handles lvwRegister.DoubleClick
        If lvwRegister.SelectedItems.Count > 0 Then
            Call ClearSelectedItem()
        End If
    End Sub

    ''' <summary>
    ''' Passes column 3, the description column, to the listview helper whenever the register is
    ''' resized.
    ''' </summary>
    Private Sub lvwRegister_Resize(ByVal sender As Object, ByVal e As EventArgs) _
    Handles lvwRegister.Resize
        With New C_Listview
            Call .ResizeColumn(lvwRegister, 3)
        End With
    End Sub
#End Region

#Region "Texbox events"

    ''' <summary>
    ''' Selecting all the text on focus makes a typed amount replace the old one.
    ''' </summary>
    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As EventArgs) _
    Handles txtST_EndingBalance.GotFocus, _
    txtCR_Deposits.GotFocus, _
    txtCR_Checks.GotFocus, _
    txtCR_EndingBalance.GotFocus
        DirectCast(sender, TextBox).SelectAll()
    End Sub
    Private Sub txtST_EndingBalance_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
    Handles txtST_EndingBalance.KeyDown, _
    txtCR_Deposits.KeyDown, _
    txtCR_Checks.KeyDown, _
    txtCR_EndingBalance.KeyDown
        moNT.ValidateKeystroke(sender, e, True, True)
    End Sub
    ''' <summary>
    ''' Reformatting on leave changes Text, which raises TextChanged and reruns Calculate with the
    ''' formatted value.
    ''' </summary>
    Private Sub txtST_EndingBalance_LostFocus(ByVal sender As Object, ByVal e As EventArgs) _
    Handles txtST_EndingBalance.LostFocus, _
    txtCR_Deposits.LostFocus, _
    txtCR_Checks.LostFocus, _
    txtCR_EndingBalance.LostFocus
        With DirectCast(sender, TextBox)
            .Text = MoneyFormat(DecimalFromText(.Text), False, 2, False)
        End With
    End Sub
    Private Sub txtST_EndingBalance_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles txtST_EndingBalance.TextChanged, txtCR_Deposits.TextChanged, txtCR_Checks.TextChanged, txtCR_EndingBalance.TextChanged
        Call Calculate()
    End Sub


#End Region

#Region "Private routines"
    ''' <summary>
    ''' Builds a dated transaction for the given amount and direction and appends it to the ledger
    ''' found by parent key strCUSHION_KEY. The whole ledger collection is loaded and saved again.
    ''' </summary>
    Private Sub AddCushionTransaction(ByVal Amount As Decimal, _
                                      ByVal TranType As LedgerTransType)
        Dim loLedgersTransaction As New C_Ledgers_Transaction
        Dim loLedgers As C_Ledgers

        loLedgersTransaction.Description = "Balance checking account"
        loLedgersTransaction.TransactionDate = dtpDate.Value
        loLedgersTransaction.Amount = Amount
        loLedgersTransaction.TransType = TranType

        ' The ledger lookup assumes strCUSHION_KEY is present in the file at gtApp_Ledgers_Path.
        loLedgers = New C_Ledgers(gtApp_Ledgers_Path)
        loLedgers.ItemByParentKey(strCUSHION_KEY).AddTransaction(loLedgersTransaction)
        loLedgers.Save()
    End Sub
    ''' <summary>
    ''' Difference = statement ending balance + deposits not on statement − checks not on statement
    ''' − register ending balance + uncleared adds − uncleared withdrawals − ledgers balance. For
    ''' example, 1,000.00 + 200.00 − 50.00 − 1,100.00 + 0 − 30.00 − 20.00 = 0, which reads Balanced,
    ''' disables Balance and shows the difference in normal text. Any other value is shown in red
    ''' and enables Balance.
    ''' </summary>
    Private Sub Calculate()
        Dim leDifference As Decimal

        ' Runs only while a toggle is in progress, after the X has already flipped. A row now X'd
        ' is taken out of the uncleared totals and an un-X'd row is put back. Both amount columns
        ' are applied because each row fills only one of them. Clearing the selection stops the
        ' same row from being applied twice.
        If mbToggling AndAlso lvwRegister.SelectedItems.Count > 0 Then
            If lvwRegister.SelectedItems.Item(0).SubItems(5).Text = "X" Then
                meWithdrawals -= DecimalFromText(lvwRegister.SelectedItems.Item(0).SubItems(6).Text)
                meAdds -= DecimalFromText(lvwRegister.SelectedItems.Item(0).SubItems(7).Text)
            Else
                meWithdrawals += DecimalFromText(lvwRegister.SelectedItems.Item(0).SubItems(6).Text)
                meAdds += DecimalFromText(lvwRegister.SelectedItems.Item(0).SubItems(7).Text)
            End If
            lvwRegister.SelectedItems.Clear()
        End If

        ' Calculate the difference between our and their ending balances.
        leDifference = DecimalFromText(txtST_EndingBalance.Text) + _
                       DecimalFromText(txtCR_Deposits.Text) - _
                       DecimalFromText(txtCR_Checks.Text) - _
                       DecimalFromText(txtCR_EndingBalance.Text) + _
                       meAdds - _
                       meWithdrawals - _
                       DecimalFromText(txtRE_LedgersBalance.Text)
        ' Insert the results.
        txtNCR_Deposits.Text = MoneyFormat(meAdds, False, 2, False)
        txtNCR_Checks.Text = MoneyFormat(meWithdrawals, False, 2, False)
        txtRE_Difference.Text = MoneyFormat(leDifference, False, 2, False)
        ' Enable/disable the Balance button and set the difference color
        If leDifference = 0 Then
            ' Turning Balance off at zero means there is nothing left to post to the ledger.
            txtRE_Difference.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            btnBalance.Enabled = False
            lblResults.Text = strBalanced
        Else
            txtRE_Difference.ForeColor = Color.Red
            btnBalance.Enabled = True
            lblResults.Text = strNotBalanced
        End If
        Call TurnOnArrow()
    End Sub
    ''' <summary>
    ''' Toggles the X mark on the first selected register row and recolours it, then reruns
    ''' Calculate in toggle mode. At least one row must be selected.
    ''' </summary>
    Private Sub ClearSelectedItem()
        Dim loListview As C_Listview

        With lvwRegister.SelectedItems.Item(0)
            Select Case .SubItems(5).Text
                Case "X"
                    .SubItems(5).Text = " "
                    loListview = New C_Listview
                    ' Un-X'd rows get their banding back by index: even rows use grAltLedgerLines
                    ' and odd rows use white.
                    If .Index Mod 2 = 0 Then
                        Call loListview.SetBackcolor(lvwRegister.SelectedItems.Item(0), grAltLedgerLines)
                    Else
                        Call loListview.SetBackcolor(lvwRegister.SelectedItems.Item(0), Color.White)
                    End If
                Case Else
                    .SubItems(5).Text = "X"
                    loListview = New C_Listview
                    Call loListview.SetBackcolor(lvwRegister.SelectedItems.Item(0), mrXColor)
            End Select
        End With

        ' The flag is set just for this call, so Calculate adjusts the running totals only for a
        ' toggle and not for the text-box edits that also call it.
        mbToggling = True
        Call Calculate()
        mbToggling = False
    End Sub
    ''' <summary>
    ''' Loads every uncleared register entry into lvwRegister and totals them into meAdds and
    ''' meWithdrawals. When RegOnly is False it also restores the figures and X marks kept on the
    ''' main form, then recalculates.
    ''' </summary>
    Private Sub DisplayNonCheckRegister(Optional ByVal RegOnly As Boolean = False)
        Dim loTransactionRegister As C_Transaction_Register_Entries
        Dim loListview As C_Listview

        If Not RegOnly Then
            With moF_MDIMain
                txtST_EndingBalance.Text = MoneyFormat(.mdStatementEndingBalance, False, 2, False)
                txtCR_Deposits.Text = MoneyFormat(.mdDepositsNotOnStatement, False, 2, False)
                txtCR_Checks.Text = MoneyFormat(.mdChecksNotOnStatement, False, 2, False)
                txtCR_EndingBalance.Text = MoneyFormat(.mdRegisterEndingBalance, False, 2, False)
            End With
        End If

        ' Totals restart at zero, because they are rebuilt from every uncleared entry added below.
        meAdds = 0
        meWithdrawals = 0
        lvwRegister.Items.Clear()
        lvwRegister.BeginUpdate()
        loTransactionRegister = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        With loTransactionRegister
            ' Sub-item layout: 0 empty, 1 date, 2 check number, 3 description, 4 memo, 5 clear
            ' mark, 6 withdrawal, 7 deposit. Calculate, ClearSelectedItem, the import matcher and
            ' UpdateNonCheckRegister all index by these positions.
            For Each loTransactionRegisterEntry As C_Transaction_Register_Entry In .UnclearedItems
                Dim lviListviewItem As New ListViewItem
                With lviListviewItem
                    With .SubItems
                        .Item(0).Text = String.Empty
                        .Add(loTransactionRegisterEntry.EntryDate.ToShortDateString)
                        .Add(loTransactionRegisterEntry.CheckNumber)
                        .Add(loTransactionRegisterEntry.Description)
                        .Add(loTransactionRegisterEntry.Memo)
                        ' A single space, not an empty string, marks an unfilled mark or amount
                        ' column. The restore step below tests sub-item 6 against " " to tell a
                        ' withdrawal from a deposit.
                        .Add(" ")
                        Select Case loTransactionRegisterEntry.TransType
                            Case LedgerTransType.Add
                                .Add(" ")
                                .Add(MoneyFormat(loTransactionRegisterEntry.Amount, False, 2, False))
                                meAdds += loTransactionRegisterEntry.Amount
                            Case LedgerTransType.Withdraw
                                .Add(MoneyFormat(loTransactionRegisterEntry.Amount, False, 2, False))
                                .Add(" ")
                                meWithdrawals += loTransactionRegisterEntry.Amount
                        End Select
                    End With

                    ' The entry key lets X'd rows be found again in the saved cleared collection
                    ' and in the register file.
                    .Tag = loTransactionRegisterEntry.Key
                End With

                lvwRegister.Items.Add(lviListviewItem)
                lviListviewItem = Nothing
            Next
        End With

        ' Banding is applied before saved X's are restored, so restored rows end up with the X
        ' colour.
        loListview = New C_Listview
        Call loListview.SetListviewAltLines(lvwRegister, False, 2)

        If Not RegOnly Then
            If moF_MDIMain.moClearedEntries.Count > 0 Then
                For Each liItem As ListViewItem In lvwRegister.Items
                    ' Each restored X removes its amount from the matching uncleared total, the
                    ' same adjustment a toggle makes.
                    If moF_MDIMain.moClearedEntries.ContainsKey(liItem.Tag.ToString) Then
                        liItem.SubItems(5).Text = "X"
                        Call loListview.SetBackcolor(liItem, mrXColor)
                        If liItem.SubItems(6).Text <> " " Then
                            meWithdrawals -= DecimalFromText(liItem.SubItems(6).Text)
                        Else
                            meAdds -= DecimalFromText(liItem.SubItems(7).Text)
                        End If
                    End If
                Next
                ' The saved keys are cleared once applied, so a later Load without a new close
                ' does not apply them again.
                moF_MDIMain.moClearedEntries.Clear()
            End If
        End If

        lvwRegister.EndUpdate()

        Call Calculate()
    End Sub
    ''' <summary>
    ''' For each X'd row, looks up the entry by its key in a freshly loaded register and sets its
    ''' cleared date and statement date to the statement date picker value. The file is saved only
    ''' if at least one row was X'd.
    ''' </summary>
    Private Sub UpdateNonCheckRegister()
        Call TurnOnHourglass()

        With New C_DateMethods
            Dim lsClearedDate As String = .ConvertDate(dtpDate.Value)
            Dim loReg As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
            Dim loReg_Entry As C_Transaction_Register_Entry = Nothing
            Dim liIndex As Integer = 0
            Dim lbSave As Boolean = False

            For Each liItem As ListViewItem In lvwRegister.Items
                If liItem.SubItems(5).Text = "X" Then
                    ' The register's default member turns a key into an index, and Item then reads
                    ' and writes the entry at that index.
                    liIndex = loReg(liItem.Tag.ToString)
                    loReg_Entry = loReg.Item(liIndex)
                    loReg_Entry.DateClearedSortDate = lsClearedDate
                    loReg_Entry.StatementDateSortDate = lsClearedDate
                    loReg.Item(liIndex) = loReg_Entry
                    lbSave = True
                End If
            Next

            If lbSave Then
                loReg.Save()
            End If
            Call TurnOnArrow()
        End With
    End Sub
#End Region

#Region "Public properties"

    ''' <summary>
    ''' True unless OK or Balance completed the reconciliation.
    ''' </summary>
    Public ReadOnly Property CancelClicked() As Boolean
        Get
            Return mbCancelClicked
        End Get
    End Property

#End Region

End Class
