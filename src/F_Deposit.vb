''' <summary>
''' Enters a deposit into the checking account register. It is opened modeless from an income
''' row, from the "Other" deposit button, and by AutoDeposit at start with one form per receipt
''' that came due since the budget space was last opened.
''' </summary>
Public Class F_Deposit

    Private mbAutoDeposit As Boolean = False
    Private mtIncomeKey As String = String.Empty

    Private Sub F_Deposit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mbAutoDeposit Then
            ' An automatic deposit is a proposal the user may skip.
            Me.Text = "Expected Deposit"
            btnCancel.Text = "Skip"
        End If
    End Sub

    Private Sub F_Deposit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If txtDescription.Text.Trim.Length <= 0 Then
            DisplayError("A Description is required", "Error", False)
            txtDescription.Focus()
            Exit Sub
        End If
        Dim cAmount As Decimal = DecimalFromText(txtAmount.Text)
        If cAmount <= 0D Then
            DisplayError("The deposit amount must be more than zero", "Error", False)
            txtAmount.Focus()
            Exit Sub
        End If

        SaveDeposit(dtpEntryDate.Value, txtDescription.Text.Trim, txtMemo.Text.Trim, cAmount)

        Dim oMain As F_MDIMain = TryCast(Me.Owner, F_MDIMain)
        ' The projection and its ledger summary (PopulateProjection updates both) come from the ledgers.
        If oMain IsNot Nothing Then oMain.PopulateProjection()

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Adds the deposit to the checking account register file and to the unallocated (cushion)
    ''' ledger, so the ledgers keep matching the account.
    ''' </summary>
    Friend Shared Sub SaveDeposit(ByVal EntryDate As Date, ByVal Description As String, ByVal Memo As String, ByVal Amount As Decimal)
        Dim oTransaction As New C_Ledgers_Transaction
        With oTransaction
            .Amount = Amount
            .Description = Description
            .Memo = Memo
            .TransactionDate = EntryDate
            .TransType = M_Enums.LedgerTransType.Add
        End With
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.ItemByParentKey(strCUSHION_KEY).AddTransaction(oTransaction)
        oLedgers.Save()

        Dim oEntry As New C_Transaction_Register_Entry
        With oEntry
            .Amount = Amount
            .Description = Description
            .Memo = Memo
            .EntryDate = EntryDate
            .TransType = M_Enums.LedgerTransType.Add
        End With
        Dim oEntries As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        oEntries.Add(oEntry)
        oEntries.Save()
    End Sub

    Public WriteOnly Property AutoDeposit() As Boolean
        Set(ByVal value As Boolean)
            mbAutoDeposit = value
        End Set
    End Property

    Public Property IncomeKey() As String
        Get
            Return mtIncomeKey
        End Get
        Set(ByVal value As String)
            mtIncomeKey = value
        End Set
    End Property

End Class
