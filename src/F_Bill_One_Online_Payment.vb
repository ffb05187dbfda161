Imports System.Windows.Forms
Imports A_Real_Budget.M_Common
Imports A_Real_Budget.M_Constants
Imports A_Real_Budget.M_Enums
Public Class F_Bill_One_Online_Payment
    ''' <summary> True when any data changes on this form.</summary>
    Private mbDataChanged As Boolean = False
    ''' <summary>The collection of autoitems - in this case, it is the memo.</summary>
    Private moMEMO As New AutoCompleteStringCollection
    ''' <summary>The collection of memos.</summary>
    Private moMEMO_COLL As New C_Memos(gtApp_Memos_Path)
    ''' <summary>Only numeric text box.</summary>
    Private moNT As New C_NumericTextbox
    ''' <summary>The bill key passed in from the other form.</summary>
    Private mtBillKey As String = String.Empty
    ''' <summary>Array of new memos.</summary>
    Private mtNewMemos() As String = {}

    '************************************************************
    ' A Real Budget One Online Payment Form - Form Close
    ' This rountine ends the form.
    '************************************************************
    Private Sub F_One_Online_Payment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '**************************************
        ' Save data if any has changed.
        '**************************************
        Select Case M_Common.KeepChangedData(Me, mbDataChanged, "")

            ' A result of 0 saves through SavedOK and keeps the form open when validation or
            ' saving fails.
            Case 0

                ' Determine if all mandatory and validation
                ' requirements are met before closing form.
                If Not SavedOK() Then

                    ' If save fails, don't close the form.
                    e.Cancel = True

                End If

            ' A result of 2 keeps the form open without saving.
            Case 2

                ' Don't want to close this form.
                dtpDate.Focus()
                e.Cancel = True

        End Select

        '**************************************
        ' Add any new memos to the collection.
        '**************************************
        If mtNewMemos.GetUpperBound(0) > -1 Then

            ' Load the Memo objects and write them to disk.
            For Each ltMemo As String In mtNewMemos
                ' This block runs on every close attempt, including ones cancelled above. The memo
                ' file is saved once after all adds.
                Dim loMemo As New C_Memo
                loMemo.Memo = ltMemo
                moMEMO_COLL.Add(loMemo)
                loMemo = Nothing
            Next

            moMEMO_COLL.Save()

        End If

    End Sub

    ''' <summary>
    ''' This form-level handler sees keys from child controls because KeyPreview is True in the
    ''' designer.
    ''' </summary>
    Private Sub F_One_Online_Payment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.Control

            Case True

                Select Case e.KeyCode

                    Case Windows.Forms.Keys.V

                        ' Ctrl+V is passed to moNT only while the amount box has focus.
                        If Me.ActiveControl.Name = "txtAmount" Then

                            moNT.ValidateCtrlV(txtAmount)

                        End If

                End Select

            Case False

                Select Case e.KeyCode

                    Case Windows.Forms.Keys.Escape

                        ' SuppressKeyPress stops Escape from reaching the focused control. Close
                        ' still raises FormClosing, so KeepChangedData runs for Escape too.
                        e.SuppressKeyPress = True
                        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                        Me.Close()

                End Select

        End Select

    End Sub

    '************************************************************
    ' A Real Budget One Online Payment Form - Form Load
    ' This rountine runs when the form loads.
    '************************************************************
    Private Sub F_One_Online_Payment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Get recurring payment object.
        Dim loBill As A_Real_Budget.C_Bill = New A_Real_Budget.C_Bills(gtApp_Bills_Path).ItemByKey(mtBillKey)

        ' Display the recurring transaction name.
        txtBill.Text = loBill.Name

        ' Add the memos to text box auto complete collection.
        moMEMO = moMEMO_COLL.AutoCompleteCollection

        With txtMemo

            ' moMEMO is now the same collection object used as the custom source, so moMEMO.Add in
            ' AddAutoItems shows new memos in autocomplete at once.
            .AutoCompleteCustomSource = moMEMO

            ' Initializes the AutoCompleteMode and AutoCompleteSource
            .AutoCompleteMode = AutoCompleteMode.Append
            .AutoCompleteSource = AutoCompleteSource.CustomSource

        End With

    End Sub

    '************************************************************
    ' A Real Budget One Online Payment Form - Form Shown
    ' This rountine runs when the form is shown.
    '************************************************************
    Private Sub F_One_Online_Payment_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Set that no data has yet been changed on this form.
        mbDataChanged = False

    End Sub

    '************************************************************
    ' One Online Payment form - OK button
    ' This rountine saves information from this form.
    '************************************************************
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' SavedOK clears mbDataChanged, so the FormClosing check that follows sees no pending
        ' changes.
        If SavedOK() Then

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        End If

    End Sub

    '************************************************************
    ' One Online Payment Form - Look Up a Memo
    ' The user clicked a picture used to do a look up. Get
    ' the look up form.
    '************************************************************
    Private Sub picLookUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLookUp.Click

        Dim loF_List As New F_List

        ' Assign list type.
        loF_List.TypeOfList = F_List.ListType.Memos

        ' If user picks an item, return a value.
        If loF_List.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' Set the memo text.
            txtMemo.Text = loF_List.lvwList.SelectedItems(0).SubItems(0).Text

        End If
        loF_List.Dispose()

        ' Set the focus on the Memo text box.
        txtMemo.Focus()

    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus, txtMemo.GotFocus

        ' Select all the text.
        DirectCast(sender, System.Windows.Forms.TextBox).SelectAll()

    End Sub

    ''' <summary>
    ''' The date picker shares this handler, so changing the date also counts as a change.
    ''' </summary>
    Private Sub TextboxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged, dtpDate.ValueChanged, txtMemo.TextChanged

        mbDataChanged = True

    End Sub

    ''' <summary>
    ''' Traps invalid ketstrokes.
    ''' </summary>
    ''' <param name="sender">Object sent to this subroutine.</param>
    ''' <param name="e">Key pressed.</param>
    ''' <remarks>Allows valid keystrokes.</remarks>
    Private Sub txtPayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown

        moNT.ValidateKeystroke(sender, e, False, True)

    End Sub

    ''' <summary>
    ''' User exited the amount field. Format it to the money display format.
    ''' </summary>
    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus

        ' If the formatted text differs, setting it raises TextChanged and marks the data changed.
        txtAmount.Text = M_Common.MoneyFormat(M_Common.DecimalFromText(txtAmount.Text), True, 2, False)

    End Sub

    ''' <summary>
    ''' Set the bill key passed in.
    ''' </summary>
    ''' <value>Bill key.</value>
    Public WriteOnly Property BillKey() As String
        Set(ByVal value As String)

            ' This must be set before the form loads, because Load looks up the bill by this key.
            mtBillKey = value

        End Set
    End Property

    ''' <summary>
    ''' Procedure to add the autocomplete items.
    ''' </summary>
    Private Sub AddAutoItems()

        Dim loArrays As New C_Arrays
        Dim ltText As String

        ' Add memo if it is not already there.
        ltText = txtMemo.Text.Trim

        If ltText.Length > 0 Then

            ' Duplicates are checked against the stored memo collection. An empty memo is never
            ' added.
            If Not moMEMO_COLL.DupMemo(ltText) Then

                ' Add to the auto complete collection.
                moMEMO.Add(ltText)

                ' Add to the array of new memos.
                loArrays.AddStringToArray(mtNewMemos, ltText)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Determine if all datais saved. Display an error if it is not.
    ''' </summary>
    ''' <returns>True if all data saved correctly.</returns>
    Private Function SavedOK() As Boolean

        ' This stays False on every early exit, so any path that returns before the end reports
        ' failure.
        SavedOK = False

        ' Get the amount.
        Dim ldAmount As Decimal = M_Common.DecimalFromText(txtAmount.Text)
        Dim loLedgers As C_Ledgers

        ' Make sure the amount is more than zero.
        If ldAmount <= 0 Then

            M_Common.DisplayError("The Amount must be more zero", "Error", False)
            txtAmount.Focus()

        Else

            ' Get the ledgers.
            loLedgers = New C_Ledgers(gtApp_Ledgers_Path)

            ' Get the cushion object.
            Dim liCushionPosition As Integer = loLedgers.IndexOfParent(M_Common.strCUSHION_KEY)
            Dim loCushionParent As C_Ledger = loLedgers.Item(liCushionPosition)

            ' Get the child object.
            Dim liChildPosition As Integer = loLedgers.IndexOfParent(mtBillKey)
            ' The bill's fund is the ledger whose parent key is the bill key.
            Dim loChildLedger As C_Ledger = loLedgers.Item(liChildPosition)

            ' Determine if there is anything to move.
            Dim ldDiff As Decimal = ldAmount - loChildLedger.CurrentBalance

            ' There are not enough funds in the child to withdraw the amount entered.
            ' This will result in a negative balance in the cushion.
            ' Ask the user if they want to proceed.
            ' Write the data using the amount entered
            ' if they determine to proceed with a negative cushion.
            If ldDiff > 0D AndAlso loCushionParent.CurrentBalance - ldDiff < 0D Then

                ' The warning appears only when the move would leave the cushion negative. With
                ' ldDiff 50 and a cushion of 30, 30 - 50 < 0 triggers it. Declining exits before
                ' any file is written.
                If M_Common.UserIsSerious(Me, "Making this payment will result in a negative unallocated balance", "One Online Payment", True, True) Then

                    ' Do nothing. Fall through using the ldAmount value.

                Else
                    ' Don't save the data.
                    txtAmount.Focus()
                    Exit Function

                End If

            End If

            ' If an amount needs to be moved to the cushion.
            If ldDiff > 0D Then

                ' Withdraw from child. Move the difference to the parent.
                Dim loLedgersTransaction As New C_Ledgers_Transaction
                loLedgersTransaction.Amount = ldDiff
                loLedgersTransaction.Description = String.Concat("Move to ", txtBill.Text)
                loLedgersTransaction.Memo = "Fund one online payment"
                loLedgersTransaction.TransactionDate = dtpDate.Value
                ' This Withdraw entry is added to the cushion ledger below, not to the child,
                ' despite the comment above it. It takes ldDiff out of the unallocated reserve.
                loLedgersTransaction.TransType = LedgerTransType.Withdraw

                ' Add to parent, which is the cushion account. Move the difference to the parent.
                Dim loLedgersTransaction1 As New C_Ledgers_Transaction
                ' This Add entry goes to the child and tops it up by exactly ldDiff, so its
                ' balance equals ldAmount before the payment is withdrawn.
                loLedgersTransaction1.Amount = ldDiff
                loLedgersTransaction1.Description = String.Concat("From ", strCUSHION)
                loLedgersTransaction1.Memo = "Fund one online payment"
                loLedgersTransaction1.TransactionDate = dtpDate.Value
                loLedgersTransaction1.TransType = LedgerTransType.Add

                ' Add transaction to parent.
                loCushionParent.AddTransaction(loLedgersTransaction)

                ' Add transaction to child.
                loChildLedger.AddTransaction(loLedgersTransaction1)

            End If

            ' Add to become the child.
            Dim oNewLedgersTransaction As New C_Ledgers_Transaction
            ' The child is charged the full amount. With balance 100 and amount 150, ldDiff is 50:
            ' the child gets +50, then -150, and ends at 0. With balance 200 it ends at 50 and
            ' nothing is moved.
            oNewLedgersTransaction.Amount = ldAmount
            oNewLedgersTransaction.Description = "To transaction register"
            oNewLedgersTransaction.Memo = txtBill.Text
            oNewLedgersTransaction.TransactionDate = dtpDate.Value
            oNewLedgersTransaction.TransType = LedgerTransType.Withdraw

            ' Add transaction to child.
            loChildLedger.AddTransaction(oNewLedgersTransaction)

            ' Save parent.
            loLedgers.Item(liCushionPosition) = loCushionParent
            ' All ledger changes are written in one Save. The ledgers, the register and the bill
            ' are each saved separately, ledgers first.
            loLedgers.Item(liChildPosition) = loChildLedger
            loLedgers.Save()

            '*****************************************************************
            ' Transaction Register Entries file.
            ' Register this transaction at the cushion level.
            '*****************************************************************
            ' Credit the amount to the cushion.
            Dim loTransactionRegisterEntry As New C_Transaction_Register_Entry
            ' The register gets two entries of the same amount: an Add at the cushion level, then
            ' a Withdraw for the bill.
            loTransactionRegisterEntry.Amount = ldAmount
            loTransactionRegisterEntry.Description = String.Concat("From ", txtBill.Text)
            loTransactionRegisterEntry.EntryDate = dtpDate.Value
            ' Only the cushion entry is cleared on the payment date. The bill entry gets no
            ' DateCleared here.
            loTransactionRegisterEntry.DateCleared = dtpDate.Value
            loTransactionRegisterEntry.TransType = LedgerTransType.Add

            ' Register the entries.
            Dim loTransactionRegisterEntries As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
            loTransactionRegisterEntries.Add(loTransactionRegisterEntry)

            ' Debit the amount from the bill.
            loTransactionRegisterEntry = New C_Transaction_Register_Entry
            loTransactionRegisterEntry.Amount = ldAmount
            loTransactionRegisterEntry.Description = txtBill.Text
            loTransactionRegisterEntry.Memo = txtMemo.Text
            loTransactionRegisterEntry.EntryDate = dtpDate.Value
            loTransactionRegisterEntry.TransType = LedgerTransType.Withdraw

            ' Register the entries.
            loTransactionRegisterEntries.Add(loTransactionRegisterEntry)

            ' Save.
            loTransactionRegisterEntries.Save()
            loTransactionRegisterEntry = Nothing

            '*****************************************************************
            ' Write to the unscheduled payments file.
            '*****************************************************************
            Dim loUnscheduledPayment As New C_Unscheduled_Payment
            With loUnscheduledPayment
                .Amount = ldAmount
                .OneOnlinePayment = True
                .DueDate = dtpDate.Value
                .DatePaid = dtpDate.Value
                ' A memo of only spaces counts as blank and the bill name is used instead. A
                ' non-blank memo is stored untrimmed.
                If txtMemo.Text.Trim.Length > 0 Then
                    .Description = txtMemo.Text
                Else
                    .Description = txtBill.Text
                End If
            End With

            ' Create the recurring payments collection.
            Dim loRecurringPayments As New C_Bills(M_Common.gtApp_Bills_Path)

            ' Get the key to find the object.
            Dim liPosition As Integer = loRecurringPayments.IndexOf(mtBillKey)

            ' Find the object and add the unscheduled payment.
            Dim loRecurringPayment As C_Bill = loRecurringPayments.Item(liPosition)
            loRecurringPayment.AddUnscheduledPayment(loUnscheduledPayment)
            loRecurringPayments.Item(liPosition) = loRecurringPayment
            ' The bills file is reloaded here rather than reusing the object read in Load, and it
            ' is saved with the unscheduled payment added.
            loRecurringPayments.Save()

            ' Memos are remembered only after every save succeeded. They reach disk when the form
            ' closes.
            AddAutoItems()

            ' Set that no data has yet been changed on this form.
            mbDataChanged = False

            SavedOK = True

        End If

    End Function

End Class
