''' <summary>
''' Writes a check from the checking account. The amount is withdrawn from the chosen ledger and
''' the transaction register gets two entries: a cleared deposit from that ledger and the check
''' itself, outstanding until a statement clears it.
''' </summary>
Public Class F_Write_A_Check

    ''' <summary>
    ''' Filters the keys typed into txtAmount in txtAmount_KeyDown.
    ''' </summary>
    Private moNT As New C_NumericTextbox

    Private Sub F_Write_A_Check_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim loPopulate As New C_Populate_Ledger_Listview
        Dim loListview As New C_Listview

        ' Each listed item's Tag holds its ledger key, which btnOK_Click passes to ItemByKey.
        loPopulate.AddListviewControl(lvwLedgers, True, True)
        loPopulate.AddGroups()
        loPopulate.ListLedgers(False)

        ' The cushion ledger is offered first.
        Dim loCushion As C_Ledger = New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(strCUSHION_KEY)
        ' Without a cushion ledger nothing is preselected, and OK then asks for a selection.
        If loCushion IsNot Nothing Then loListview.SelectItemByTag(lvwLedgers, loCushion.Key, True)
        txtAmount.Text = MoneyFormat(0, True, 2, False)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The checks run in order: payee, amount, ledger, check number, then balance; each failure
        ' focuses its control and returns before anything is written.
        Dim lcAmount As Decimal = DecimalFromText(txtAmount.Text)

        If txtPayTo.Text.Trim.Length <= 0 Then
            DisplayError("Enter who the check is paid to", "Error", False)
            txtPayTo.Focus()
            Exit Sub
        End If
        If lcAmount <= 0 Then
            DisplayError("The Amount must be more than zero", "Error", False)
            txtAmount.Focus()
            Exit Sub
        End If
        If lvwLedgers.SelectedItems.Count <= 0 Then
            DisplayError("Select the ledger the money comes from", "Error", False)
            lvwLedgers.Focus()
            Exit Sub
        End If
        If txtCheckNumber.Text.Trim.Length <= 0 Then
            ' A blank check number is allowed only when the user confirms; declining returns to
            ' the box.
            If Not UserIsSerious(Me, "A check number was not entered", "Write A Check", True) Then
                txtCheckNumber.Focus()
                Exit Sub
            End If
        End If

        Dim loLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim loItem As ListViewItem = lvwLedgers.SelectedItems(0)
        Dim loLedger As C_Ledger = loLedgers.ItemByKey(loItem.Tag.ToString)
        ' A check larger than the ledger's current balance also needs confirmation, e.g. 150
        ' against a balance of 100.
        If lcAmount > loLedger.CurrentBalance Then
            If Not UserIsSerious(Me, "The check amount is more than the ledger balance", "Write A Check", True, False) Then
                txtAmount.Focus()
                Exit Sub
            End If
        End If
        Dim lsLedgerName As String = New C_Ledger_Parent_Name(loItem, loLedger.ParentKey).Title(loLedger.TypeOfLedger)

        Dim loTransaction As New C_Ledgers_Transaction
        loTransaction.Amount = lcAmount
        loTransaction.Description = "To check register"
        loTransaction.Memo = txtPayTo.Text.Trim
        loTransaction.TransactionDate = dtpDate.Value
        loTransaction.TransType = LedgerTransType.Withdraw
        ' The ledger withdrawal is saved first, then the two register entries; the ledger
        ' transaction's Memo keeps the payee.
        loLedger.AddTransaction(loTransaction)
        loLedgers.Save()

        Dim loEntries As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        Dim loEntry As New C_Transaction_Register_Entry
        loEntry.EntryDate = dtpDate.Value
        loEntry.Description = "From " & lsLedgerName
        loEntry.Memo = "Wrote a check"
        ' This entry has a DateCleared and the check entry below has none, so the money moved into
        ' the register is cleared at once while the check stays outstanding.
        loEntry.DateCleared = dtpDate.Value
        loEntry.Amount = lcAmount
        loEntry.TransType = LedgerTransType.Add
        loEntries.Add(loEntry)
        ' The second entry is the check itself: a Withdraw of the same amount that carries the
        ' check number, payee and memo.
        loEntry = New C_Transaction_Register_Entry
        loEntry.EntryDate = dtpDate.Value
        loEntry.CheckNumber = txtCheckNumber.Text.Trim
        loEntry.Description = txtPayTo.Text.Trim
        loEntry.Memo = txtMemo.Text.Trim
        loEntry.Amount = lcAmount
        loEntry.TransType = LedgerTransType.Withdraw
        loEntries.Add(loEntry)
        loEntries.Save()

        ' The projection and its ledger summary (PopulateProjection updates both) come from the ledgers.
        If moF_MDIMain IsNot Nothing Then moF_MDIMain.PopulateProjection()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus
        txtAmount.SelectAll()
    End Sub

    Private Sub txtAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        moNT.ValidateKeystroke(txtAmount, e, False, True)
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        ' Rewrites the text as formatted money on leaving, so the box shows the value that
        ' DecimalFromText reads at OK.
        txtAmount.Text = MoneyFormat(DecimalFromText(txtAmount.Text), True, 2, False)
    End Sub

End Class
