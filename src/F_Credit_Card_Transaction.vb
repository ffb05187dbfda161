''' <summary>
''' Enters a new credit card transaction or edits one in the card activity list. The caller reads
''' the controls back after OK. Refunds and payments come back as negative amounts, every other
''' type as a positive one.
''' </summary>
Public Class F_Credit_Card_Transaction

    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private meTransactionType As M_Enums.LedgerTransType = M_Enums.LedgerTransType.Add
    Private moCallingForm As F_Credit_Card_Activity
    Private mtCategory As String = String.Empty
    Private mtCreditCardKey As String = String.Empty
    Private mtTransactionAmount As String = String.Empty
    Private mtTransactionDate As String = String.Empty
    Private mtTransactionDescription As String = String.Empty
    Private mtType As String = String.Empty

    Private Sub F_Credit_Card_Transaction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Credit_Card_Transaction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        PopulateTransType(cmbType, M_Enums.LedgerType.CreditCard, True)
        PopulateCategories(cmbCategories, False)

        If meMode = M_Enums.EventMode.EditEvent Then
            Me.Text = "Edit Credit Card Transaction"
            SelectComboBoxItem(cmbCategories, mtCategory)
            SelectComboBoxItem(cmbType, mtType)
            btnAgain.Visible = False
        Else
            Me.Text = "New Credit Card Transaction"
            If mtTransactionDate.Length > 0 Then
                dtpDate.Value = Convert.ToDateTime(mtTransactionDate)
            Else
                dtpDate.Value = goCurrentDate.BaseDate
            End If
            txtDescription.Text = mtTransactionDescription
            txtAmount.Text = mtTransactionAmount
            SelectComboboxItemByTag(cmbType, CInt(meTransactionType).ToString)
        End If
        If cmbType.SelectedIndex < 0 AndAlso cmbType.Items.Count > 0 Then cmbType.SelectedIndex = 0

        ' The sign follows the type, so the amount is shown without one.
        If txtAmount.TextLength > 0 Then
            txtAmount.Text = MoneyFormat(Math.Abs(DecimalFromText(txtAmount.Text)), False, 2, False)
        End If

    End Sub

    Private Sub btnAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        If Not EntryOK() Then Exit Sub

        ' The entry goes into the activity list now and the form stays open for the next one.
        moCallingForm.AddCreditCardTransaction(Me)
        moCallingForm.UpdateTotalActivity()
        txtDescription.Clear()
        txtMemo.Clear()
        txtAmount.Clear()
        txtDescription.Focus()
    End Sub

    Private Sub btnMoveMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveMoney.Click
        If Not EntryOK() Then Exit Sub

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        ' A payment has no outgo category.
        cmbCategories.Enabled = (SelectedType() <> M_Enums.LedgerTransType.Payment)
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        If txtAmount.TextLength > 0 Then
            txtAmount.Text = MoneyFormat(DecimalFromText(txtAmount.Text), False, 2, False)
        End If
    End Sub

    ''' <summary>
    ''' Checks the entry and gives the amount the sign of its type.
    ''' </summary>
    Private Function EntryOK() As Boolean
        txtDescription.Text = txtDescription.Text.Trim
        If txtDescription.TextLength <= 0 Then
            DisplayError("A description is required", "Error", False)
            txtDescription.Focus()
            Return False
        End If

        Dim lcAmount As Decimal = Math.Abs(DecimalFromText(txtAmount.Text))
        If lcAmount = 0D Then
            DisplayError("An amount is required", "Error", False)
            txtAmount.Enabled = True
            txtAmount.Focus()
            Return False
        End If

        Select Case SelectedType()
            Case M_Enums.LedgerTransType.Refund, M_Enums.LedgerTransType.Payment
                lcAmount = -lcAmount
        End Select
        txtAmount.Text = MoneyFormat(lcAmount, False, 2, False)

        Return True
    End Function

    Private Function SelectedType() As M_Enums.LedgerTransType
        If cmbType.SelectedIndex < 0 Then Return M_Enums.LedgerTransType.Charge
        Return CType(ComboboxItemTagAsInteger(cmbType), M_Enums.LedgerTransType)
    End Function

    Public WriteOnly Property CallingFormCardActivity() As F_Credit_Card_Activity
        Set(ByVal value As F_Credit_Card_Activity)
            moCallingForm = value
        End Set
    End Property

    ''' <summary>
    ''' The outgo category name to select when editing.
    ''' </summary>
    Public WriteOnly Property Category() As String
        Set(ByVal value As String)
            mtCategory = value
        End Set
    End Property

    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

    Public WriteOnly Property TransactionAmount() As String
        Set(ByVal value As String)
            mtTransactionAmount = value
        End Set
    End Property

    Public WriteOnly Property TransactionDate() As String
        Set(ByVal value As String)
            mtTransactionDate = value
        End Set
    End Property

    Public WriteOnly Property TransactionDescription() As String
        Set(ByVal value As String)
            mtTransactionDescription = value
        End Set
    End Property

    ''' <summary>
    ''' The type of a downloaded transaction; Add means one typed in by hand.
    ''' </summary>
    Public WriteOnly Property TransactionType() As M_Enums.LedgerTransType
        Set(ByVal value As M_Enums.LedgerTransType)
            meTransactionType = value
        End Set
    End Property

    ''' <summary>
    ''' The transaction type name to select when editing.
    ''' </summary>
    Public WriteOnly Property Type() As String
        Set(ByVal value As String)
            mtType = value
        End Set
    End Property

End Class
