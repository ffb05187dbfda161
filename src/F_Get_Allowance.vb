''' <summary>
''' Lets the user withdraw planned spending money and split it across four payment boxes (check
''' register, online, ATM, check) and amounts typed against individual ledgers in the list view.
''' Load reads the first spending-money record for the planned amount and week count. Shown then
''' checks it against the Balance the caller must set beforehand. UpdateTotal runs after every edit
''' and enables OK and Again only while the split does not exceed the planned amount. SavedOK
''' reloads the ledgers, posts one withdrawal per nonzero amount plus a deposit into each chosen
''' ledger, saves once, and for a check also writes paired register entries; LedgersChanged then
''' reports that a save happened.
''' </summary>
Public Class F_Get_Allowance

#Region "Property variables"

    ''' <summary>
    ''' Set by the form's KeyDown on every Ctrl+V and cleared by the KeyPress that follows, so the
    ''' paste character event is swallowed after the paste has been validated.
    ''' </summary>
    Private mbKeyHandled As Boolean
    Private mbLedgersChanged As Boolean = False

    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so if the caller never sets Balance, Shown treats
    ''' the ledger as empty and closes the form.
    ''' </summary>
    Private mcBalance As Decimal = Nothing
    ''' <summary>
    ''' Planned withdrawal from the spending-money record, lowered to mcBalance in Shown when it is
    ''' larger; UpdateTotal uses it as the upper limit for the split.
    ''' </summary>
    Private mcCurrentAmount As Decimal = Nothing
    Private mcWeeks As Decimal = Nothing

    ''' <summary>
    ''' These three are loaded fresh from disk at the start of each save and hold the in-memory
    ''' ledgers until moLedgers.Save.
    ''' </summary>
    Private moSpendingMoneyLedger As C_Ledger = Nothing
    Private moSpendingMoneyLedgerIndex As Integer = Nothing
    Private moLedgers As C_Ledgers = Nothing

    Private moNT As New C_NumericTextbox

    ''' <summary>
    ''' The label's design-time text, captured once so each InitializeControls call can append the
    ''' period without repeating it.
    ''' </summary>
    Private mtPlannedAmount As String

#End Region

#Region "Event handlers"

    Private Sub F_Weekly_Spending_Money_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.V
                        mbKeyHandled = True
                        Select Case Me.ActiveControl.Name
                            Case "txtCheckRegisterAmount", "txtOnlineAmount", "txtATMAmount", "txtCheckAmount"
                                ' Only the four amount boxes have their pasted text checked;
                                ' Ctrl+V elsewhere is still flagged as handled.
                                moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox))
                        End Select
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        ' Escape cancels the dialog without saving and suppresses the key so no
                        ' character reaches the active control.
                        e.SuppressKeyPress = True
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        Me.Close()
                End Select
        End Select
    End Sub

    Private Sub F_Spending_Money_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If mbKeyHandled Then
            e.Handled = True
            mbKeyHandled = False
        End If
    End Sub

    ''' <summary>
    ''' If no spending-money record exists, the amount and weeks stay 0 and the controls and form
    ''' title are not set up.
    ''' </summary>
    Private Sub F_Weekly_Spending_Money_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        M_Common.TurnOnHourglass()
        txtTotal.BackColor = Color.White
        Dim oSpendingMoneys As New C_Spending_Moneys(M_Common.gtApp_Spending_Money_Path)
        If oSpendingMoneys.Count > 0 Then
            Dim oSpendingMoney As C_Spending_Money = oSpendingMoneys.Item(0)
            mcCurrentAmount = oSpendingMoney.CurrentAmount
            mcWeeks = oSpendingMoney.Weeks
            ConfigureFormText()
            ' Must run before InitializeControls, which overwrites the label with this text plus
            ' the period.
            mtPlannedAmount = lblPlannedAmount.Text
            InitializeControls()
            M_Common.TurnOnArrow()
        End If
    End Sub

    ''' <summary>
    ''' Runs after Load, once the caller has set Balance. For example, with a balance of 30 and a
    ''' planned 50, the user is warned and the withdrawal box shows 30.00.
    ''' </summary>
    Private Sub F_Spending_Money_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If mcBalance <= 0 Then
            M_Common.DisplayError("There is no " & M_Common.gtSpendingMoneyName & " available", "Error", False)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Else
            If mcCurrentAmount > mcBalance Then
                M_Common.DisplayError("The " & M_Common.gtSpendingMoneyName & " ledger balance is less than the planned withdrawal amount", "Error", False)
                mcCurrentAmount = mcBalance
                txtWithdrawalAmount.Text = M_Common.MoneyFormat(mcCurrentAmount)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves, then resets every box and reloads the ledger list for another withdrawal, refreshing
    ''' the main window's summary and this form's title balance.
    ''' </summary>
    Private Sub btnAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        If SavedOK() Then
            InitializeControls()
            M_Common.moF_MDIMain.UpdateLedgerSummary()
            ConfigureFormText()
            dtpDate.Focus()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SavedOK() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The default offered is what is still unallocated, unless this row already has an amount.
    ''' With a withdrawal of 50 and a total of 20, an empty row gets 30; a row holding 10 gets 10.
    ''' </summary>
    Private Sub cmnuLedgers_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLedgers_Edit.Click
        Dim remainingAmount As Decimal = M_Common.DecimalFromText(txtWithdrawalAmount.Text) - M_Common.DecimalFromText(txtTotal.Text)
        Dim existingAmount As Decimal = M_Common.DecimalFromText(lvwLedgers.SelectedItems(0).SubItems(1).Text)
        If existingAmount > 0 Then
            remainingAmount = existingAmount
        End If
        Dim oNID As New F_NumericInputBox
        oNID.DefaultValue = M_Common.MoneyFormat(remainingAmount)
        oNID.FormText = Me.Text
        oNID.IconPath = ""
        oNID.Message = "Enter the amount you want moved to the " + lvwLedgers.SelectedItems(0).SubItems(0).Text + " ledger"
        ' Negative amounts are refused, so a ledger row can only receive money.
        oNID.MinusOK = False
        If oNID.ShowDialog = Windows.Forms.DialogResult.OK Then
            lvwLedgers.SelectedItems(0).SubItems(1).Text = M_Common.MoneyFormat(CDec(oNID.NewValue))
            UpdateTotal()
        End If
    End Sub

    Private Sub cmnuLedgers_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLedgers_Clear.Click
        lvwLedgers.SelectedItems(0).SubItems(1).Text = M_Common.MoneyFormat(0)
        UpdateTotal()
    End Sub

    ''' <summary>
    ''' The menu is shown only when a row is selected, because Edit and Clear both read
    ''' SelectedItems(0).
    ''' </summary>
    Private Sub lvwLedgers_MouseClick(ByVal sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvwLedgers.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If lvwLedgers.SelectedItems.Count > 0 Then
                cmnuLedgers.Show(Cursor.Position)
            End If
        End If
    End Sub

    Private Sub lvwLedgers_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lvwLedgers.MouseDoubleClick
        If lvwLedgers.SelectedItems.Count > 0 Then
            cmnuLedgers.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Fills the ATM box with the unallocated amount, replacing what it held. With a withdrawal of
    ''' 40 and a total of 15 with ATM at 0, ATM becomes 25 and the total 40. Nothing changes when
    ''' the split is already full or over.
    ''' </summary>
    Private Sub picATM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picATM.Click
        Dim remainingAmount As Decimal = RemainingAmt()
        If remainingAmount > 0 Then
            txtATMAmount.Text = M_Common.MoneyFormat(remainingAmount)
            UpdateTotal()
        End If
        txtATMAmount.Focus()
    End Sub

    ''' <summary>
    ''' Same pattern as the ATM picture, for the check-register box.
    ''' </summary>
    Private Sub picCheckRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCheckRegister.Click
        Dim remainingAmount As Decimal = RemainingAmt()
        If remainingAmount > 0 Then
            txtCheckRegisterAmount.Text = M_Common.MoneyFormat(remainingAmount)
            UpdateTotal()
        End If
        txtCheckRegisterAmount.Focus()
    End Sub

    ''' <summary>
    ''' Same pattern, for the online-transfer box.
    ''' </summary>
    Private Sub picOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picOnline.Click
        Dim remainingAmount As Decimal = RemainingAmt()
        If remainingAmount > 0 Then
            txtOnlineAmount.Text = M_Common.MoneyFormat(remainingAmount)
            UpdateTotal()
        End If
        txtOnlineAmount.Focus()
    End Sub

    ''' <summary>
    ''' Same pattern, for the check box; a positive amount here makes SavedOK ask for a check
    ''' number.
    ''' </summary>
    Private Sub picWroteACheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picWroteACheck.Click
        Dim remainingAmount As Decimal = RemainingAmt()
        If remainingAmount > 0 Then
            txtCheckAmount.Text = M_Common.MoneyFormat(remainingAmount)
            UpdateTotal()
        End If
        txtCheckAmount.Focus()
    End Sub

    Private Sub textbox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCheckRegisterAmount.GotFocus, txtOnlineAmount.GotFocus, txtATMAmount.GotFocus, txtCheckAmount.GotFocus
        ' Selecting all on focus lets a typed value replace the formatted amount outright.
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub textbox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCheckRegisterAmount.KeyDown, txtOnlineAmount.KeyDown, txtATMAmount.KeyDown, txtCheckAmount.KeyDown
        moNT.ValidateKeystroke(sender, e, False)
    End Sub

    Private Sub txtCheckRegisterAmount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCheckRegisterAmount.KeyUp, txtATMAmount.KeyUp, txtCheckAmount.KeyUp, txtOnlineAmount.KeyUp
        ' Recalculating on every key release keeps the total and the OK and Again buttons current
        ' while the user types.
        UpdateTotal()
    End Sub

    Private Sub textbox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCheckRegisterAmount.LostFocus, txtCheckAmount.LostFocus, txtOnlineAmount.LostFocus, txtATMAmount.LostFocus
        Dim oTextbox As TextBox = CType(sender, TextBox)
        ' Normalises whatever was typed into money format when the box is left, then re-totals.
        oTextbox.Text = M_Common.MoneyFormat(M_Common.DecimalFromText(oTextbox.Text))
        UpdateTotal()
    End Sub

#End Region

#Region "Property accessors"

    ''' <summary>
    ''' Write-only; the caller must set it before the form is shown, because Shown decides from it
    ''' whether the form can be used at all.
    ''' </summary>
    Public WriteOnly Property Balance() As Decimal
        Set(ByVal value As Decimal)
            mcBalance = value
        End Set
    End Property

    Public ReadOnly Property LedgersChanged() As Boolean
        Get
            Return mbLedgersChanged
        End Get
    End Property
#End Region

#Region "Private methods"

    Private Sub ConfigureFormText()
        ' The balance in the title comes from the main form at call time, not from mcBalance, so
        ' it reflects earlier saves when called again after Again.
        Me.Text = "Get " & M_Common.gtSpendingMoneyName & " (Balance " & F_MDIMain.AllowanceBalance() & ")"
    End Sub

    Private Sub InitializeControls()

        txtWithdrawalAmount.Text = M_Common.MoneyFormat(mcCurrentAmount)

        txtCheckRegisterAmount.Text = M_Common.MoneyFormat(0)
        txtOnlineAmount.Text = M_Common.MoneyFormat(0)
        txtATMAmount.Text = M_Common.MoneyFormat(0)
        txtCheckAmount.Text = M_Common.MoneyFormat(0)
        txtTotal.Text = M_Common.MoneyFormat(0)
        Dim tPeriod As String = String.Empty
        ' A week count of 1 or less reads "the week"; for example, 3 gives "3 weeks".
        If mcWeeks <= 1 Then
            tPeriod = "the week"
        Else
            tPeriod = mcWeeks.ToString & " weeks"
        End If
        lblPlannedAmount.Text = mtPlannedAmount & tPeriod
        ' Re-listing the ledgers drops any per-ledger amounts. UpdateTotal then gives each
        ' single-column row a zero amount column.
        Dim oPLV As New C_Populate_Ledger_Listview
        oPLV.AddListviewControl(lvwLedgers)
        oPLV.AddGroups()
        oPLV.ListLedgers(False)
        UpdateTotal()
    End Sub

    ''' <summary>
    ''' Adds a withdrawal to the in-memory spending-money ledger only; moSpendingMoneyLedger must
    ''' already be loaded by SavedOK and is written to disk later.
    ''' </summary>
    Private Sub PostSpendingMoneyTransaction(ByVal TransactionAmount As Decimal, ByVal Destination As String)
        Dim oLT As New C_Ledgers_Transaction
        oLT.Amount = TransactionAmount
        oLT.Description = "To " & Destination
        oLT.TransactionDate = dtpDate.Value
        oLT.OutgoCategoryKey = ""
        oLT.TransType = M_Enums.LedgerTransType.Withdraw
        moSpendingMoneyLedger.AddTransaction(oLT)
    End Sub

    ''' <summary>
    ''' Finds the target ledger by the key stored in the row's Tag, then adds a deposit equal to the
    ''' row's amount column.
    ''' </summary>
    Private Sub PostToLedgerTransaction(ByRef lviTo As System.Windows.Forms.ListViewItem)
        Dim oTo As C_Ledger
        Dim iToIndex As Integer
        iToIndex = moLedgers.IndexOf(CStr(lviTo.Tag))
        oTo = moLedgers.Item(iToIndex)
        Dim ProfileName As String = (New C_Ledger_Parent_Name(lviTo, oTo.ParentKey)).Title(oTo.TypeOfLedger)
        Dim oLT As New C_Ledgers_Transaction
        oLT.Amount = M_Common.DecimalFromText(lviTo.SubItems(1).Text)
        oLT.Description = "Move from " & M_Common.gtSpendingMoneyName
        oLT.Memo = "Weekly " & M_Common.gtSpendingMoneyName
        oLT.TransactionDate = dtpDate.Value
        oLT.TransType = M_Enums.LedgerTransType.Add
        oTo.AddTransaction(oLT)
        ' Puts the updated ledger back into the collection so the single Save in SavedOK persists
        ' it.
        moLedgers.Item(iToIndex) = oTo
    End Sub

    ''' <summary>
    ''' Goes negative when the split exceeds the withdrawal; callers act only on a positive result.
    ''' </summary>
    Private Function RemainingAmt() As Decimal
        Return M_Common.DecimalFromText(txtWithdrawalAmount.Text) - M_Common.DecimalFromText(txtTotal.Text)
    End Function

    ''' <summary>
    ''' Returns False on any abort. The check-number prompt and its confirmation come before
    ''' anything is loaded or posted, so cancelling leaves the files untouched.
    ''' </summary>
    Private Function SavedOK() As Boolean
        SavedOK = False
        Dim bWroteACheck As Boolean = False
        Dim tCheckNumber As String = String.Empty
        Dim tMemo As String = String.Empty
        Dim tEmptySerial As Boolean = False
        Dim cCheckAmount As Decimal
        cCheckAmount = M_Common.DecimalFromText(txtCheckAmount.Text)
        If cCheckAmount > 0 Then
            bWroteACheck = True
            Dim oECN As New F_Enter_Check_Number
            oECN.CheckNbrRequired = False
            ' Cancelling the check-number dialog aborts the save, as declining a blank number does.
            If oECN.ShowDialog = Windows.Forms.DialogResult.OK Then
                tCheckNumber = oECN.txtCheckNumber.Text
                tMemo = oECN.txtMemo.Text
                ' A number made only of spaces counts as missing.
                If tCheckNumber.Trim.Length <= 0 Then
                    tEmptySerial = True
                End If
            Else
                txtCheckAmount.Focus()
                Exit Function
            End If
            oECN = Nothing
        End If

        If bWroteACheck Then
            If tEmptySerial Then
                ' A blank check number is allowed only after the user confirms it.
                If M_Common.UserIsSerious(Me, "A check number was not entered", "Wrote A Check", True) = False Then
                    txtCheckAmount.Focus()
                    Exit Function
                End If
            End If
        End If

        Dim cAmount As Decimal      'convenience variable
        ' Ledgers are reread from disk on each save, so posts build on the stored balances rather
        ' than on a copy from an earlier save.
        moLedgers = New C_Ledgers(M_Common.gtApp_Ledgers_Path)
        moSpendingMoneyLedgerIndex = moLedgers.IndexOfParent(M_Common.strSPENDING_MONEY_KEY)
        moSpendingMoneyLedger = moLedgers.Item(moSpendingMoneyLedgerIndex)

        ' The total, including the ledger-row amounts, must not exceed the spending-money ledger's
        ' current balance; on failure nothing is posted.
        If M_Common.DecimalFromText(txtTotal.Text) > moSpendingMoneyLedger.CurrentBalance Then
            M_Common.DisplayError("The " & M_Common.gtSpendingMoneyName & " ledger balance is less than the amount being withdrawn", "Error", False)
            txtCheckRegisterAmount.Focus()
            moSpendingMoneyLedger = Nothing
            moLedgers = Nothing
            Exit Function
        End If

        'transactions to the spending money ledger will always be withdrawals, so we can hard-code that as the transaction type            
        cAmount = M_Common.DecimalFromText(txtCheckRegisterAmount.Text)
        ' Each payment box with a positive amount becomes its own withdrawal, labelled with the
        ' destination.
        If cAmount > 0 Then PostSpendingMoneyTransaction(cAmount, "other means")
        cAmount = M_Common.DecimalFromText(txtOnlineAmount.Text)
        If cAmount > 0 Then PostSpendingMoneyTransaction(cAmount, "transfer")
        cAmount = M_Common.DecimalFromText(txtATMAmount.Text)
        If cAmount > 0 Then PostSpendingMoneyTransaction(cAmount, "ATM")
        ' Uses the check amount read at the start, the same figure recorded in the register below.
        If bWroteACheck Then
            PostSpendingMoneyTransaction(cCheckAmount, "check") 'cashed the check
        End If

        'add funds to all selected ledgers
        For Each lviTo As ListViewItem In lvwLedgers.Items
            ' Each ledger row with a positive amount yields two postings: a withdrawal from
            ' spending money named after the ledger, and a deposit into that ledger.
            cAmount = M_Common.DecimalFromText(lviTo.SubItems(1).Text)
            If cAmount > 0 Then
                PostSpendingMoneyTransaction(cAmount, lviTo.SubItems(0).Text)

                'to transaction
                PostToLedgerTransaction(lviTo)
            End If
        Next

        ' Nothing reaches disk until this write-back and the single Save that follows.
        moLedgers.Item(moSpendingMoneyLedgerIndex) = moSpendingMoneyLedger
        moLedgers.Save()

        If bWroteACheck Then
            ' Records the check as two register entries on the same date: a cleared deposit from
            ' spending money, then a withdrawal carrying the check number and memo.
            Dim oTREs As New C_Transaction_Register_Entries(M_Common.gtApp_Transaction_Register_Path)
            Dim oTRE As New C_Transaction_Register_Entry
            oTRE.EntryDate = dtpDate.Value
            oTRE.Description = "From " & M_Common.gtSpendingMoneyName
            oTRE.Memo = "Wrote a check"
            oTRE.DateCleared = dtpDate.Value
            oTRE.Amount = cCheckAmount
            oTRE.TransType = M_Enums.LedgerTransType.Add
            oTREs.Add(oTRE)
            oTRE = New C_Transaction_Register_Entry
            oTRE.EntryDate = dtpDate.Value
            oTRE.CheckNumber = tCheckNumber
            oTRE.Description = M_Common.gtSpendingMoneyName
            oTRE.Memo = tMemo
            oTRE.Amount = cCheckAmount
            oTRE.TransType = M_Enums.LedgerTransType.Withdraw
            oTREs.Add(oTRE)
            oTREs.Save()
            oTRE = Nothing
        End If
        mbLedgersChanged = True
        SavedOK = True

    End Function

    ''' <summary>
    ''' Sums the four boxes and every ledger row's amount column. Rows that have only a name get a
    ''' zero amount column here, so this must run after the list is filled.
    ''' </summary>
    Private Sub UpdateTotal()
        Dim cTotal As Decimal
        cTotal = 0
        cTotal += M_Common.DecimalFromText(txtCheckRegisterAmount.Text)
        cTotal += M_Common.DecimalFromText(txtOnlineAmount.Text)
        cTotal += M_Common.DecimalFromText(txtATMAmount.Text)
        cTotal += M_Common.DecimalFromText(txtCheckAmount.Text)
        For Each lviTo As ListViewItem In lvwLedgers.Items
            Dim iSubitemsCount As Integer = CType(lviTo, ListViewItem).SubItems.Count
            Select Case iSubitemsCount
                Case 1
                    CType(lviTo, ListViewItem).SubItems.Add(M_Common.MoneyFormat(0))
                Case Else
                    cTotal += M_Common.DecimalFromText((lviTo).SubItems(1).Text)
            End Select
        Next
        txtTotal.Text = M_Common.MoneyFormat(cTotal)
        ' Compared with the planned amount, not with the withdrawal box. With a planned 50, a
        ' total of 55 leaves -5, which turns the total red and disables OK and Again; a total of
        ' 50 leaves 0 and keeps both enabled.
        Dim cRemainder As Decimal = mcCurrentAmount - cTotal
        If cRemainder >= 0 Then
            txtTotal.ForeColor = Color.Black
            btnAgain.Enabled = True
            btnOK.Enabled = True
        ElseIf cRemainder < 0 Then
            txtTotal.ForeColor = Color.Red
            btnAgain.Enabled = False
            btnOK.Enabled = False
        End If
    End Sub

#End Region

End Class
