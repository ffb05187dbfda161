''' <summary>
''' Edits an unscheduled bill: its name, category, how it is paid, whether it is included, and its
''' payments. Payments are added, edited and deleted at once through F_Unscheduled_Payment; the
''' other fields are saved on OK. Set Mode and BillKey before showing.
''' </summary>
Public Class F_Bill_Unscheduled

    ''' <summary>
    ''' In edit mode, Load reads the bill named by mtBillKey.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.EditEvent
    ''' <summary>
    ''' Empty until a new bill is first saved. DisplayPayments and btnAdd_Click test its length to
    ''' tell a new bill from an existing one.
    ''' </summary>
    Private mtBillKey As String = String.Empty

    Private Sub F_Bill_Unscheduled_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape discards only unsaved field edits. A new bill already saved by adding a payment
        ' stays stored.
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Bill_Unscheduled_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Each combo item keeps a key as its tag. SelectComboboxItemByTag matches on it, and
        ' ComboboxItemTagAsString reads it back when saving.
        cmbCategories.Items.Clear()
        cmbCategories.DisplayMember = "DisplayText"
        For Each oCategory As C_Outgo_Category In (New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)).Items
            AddComboboxItem(cmbCategories, oCategory.Name, oCategory.Key)
        Next
        ' In value order, as C_Bill_Editor.HowPaidOK reads the index as the HowPaid value.
        cmbHowPaid.Items.Clear()
        cmbHowPaid.DisplayMember = "DisplayText"
        For Each eHowPaid As M_Enums.HowPaid In [Enum].GetValues(GetType(M_Enums.HowPaid))
            ' The tag is the enum's integer value as text, the same form Load uses to select a
            ' bill's stored HowIsPaid.
            AddComboboxItem(cmbHowPaid, SplitEnumName(eHowPaid.ToString, False), CInt(eHowPaid).ToString)
        Next
        cmbCreditCard.Items.Clear()
        cmbCreditCard.DisplayMember = "DisplayText"
        For Each oCard As C_Credit_Card In (New C_Credit_Cards(gtApp_Credit_Card_Path)).Items
            AddComboboxItem(cmbCreditCard, oCard.GetCardNameWithStatus, oCard.Key)
        Next

        If meMode = M_Enums.EventMode.EditEvent Then
            Me.Text = "Edit " & Me.Text
            Dim oBill As C_Bill = (New C_Bills(gtApp_Bills_Path)).ItemByKey(mtBillKey)
            txtName.Text = oBill.Name
            chkShown.Checked = oBill.Active
            SelectComboboxItemByTag(cmbCategories, oBill.OutgoCategoryKey)
            SelectComboboxItemByTag(cmbHowPaid, CInt(oBill.HowIsPaid).ToString)
            ' A bill with no card key leaves the card list unselected.
            If oBill.CreditCardKey.Length > 0 Then SelectComboboxItemByTag(cmbCreditCard, oBill.CreditCardKey)
        Else
            Me.Text = "New " & Me.Text
            SelectComboboxItemByTag(cmbHowPaid, CInt(M_Enums.HowPaid.Other).ToString)
        End If

        ' For a new bill the key is empty, so the payments list stays empty.
        DisplayPayments()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' A payment needs a bill key. A new bill must therefore pass validation and be saved
        ' before the payment dialog opens. If validation fails, nothing opens.
        If mtBillKey.Length = 0 AndAlso Not SavedOK() Then Exit Sub
        Dim oForm As New F_Unscheduled_Payment
        oForm.Mode = M_Enums.EventMode.NewEvent
        oForm.ItemType = M_Enums.ProjectionItemType.Bill
        oForm.Key = mtBillKey
        ' A new payment starts on goCurrentDate.BaseDate.
        oForm.dtpDate.Value = goCurrentDate.BaseDate
        If oForm.ShowDialog(Me) = DialogResult.OK Then DisplayPayments()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lvwPayments.SelectedItems.Count <= 0 Then Exit Sub
        If Not UserIsSerious(Me, "The selected payment will be deleted", "Serious?", True, True) Then Exit Sub
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        ' The Tag is the payment's index in the bill. Removing it shifts later payments down, so
        ' the list is rebuilt to give every row its new index.
        oBills.ItemByKey(mtBillKey).RemoveAtUnscheduledPayment(Convert.ToInt32(lvwPayments.SelectedItems(0).Tag))
        oBills.Save()
        DisplayPayments()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EditPayment()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When validation fails the form stays open with the entered values.
        If SavedOK() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cmbHowPaid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHowPaid.SelectedIndexChanged
        ' The selected index is compared directly with HowPaid values. This only works because
        ' Load adds one item per enum value, in value order.
        Dim bByCard As Boolean = (cmbHowPaid.SelectedIndex = M_Enums.HowPaid.CreditCard OrElse cmbHowPaid.SelectedIndex = M_Enums.HowPaid.AutomaticCreditCard)
        cmbCreditCard.Enabled = bByCard
        ' Clearing the card selection makes SavedOK store an empty card key.
        If Not bByCard Then cmbCreditCard.SelectedIndex = -1
    End Sub

    Private Sub lvwPayments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.DoubleClick
        EditPayment()
    End Sub

    Private Sub lvwPayments_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    Public WriteOnly Property BillKey() As String
        Set(ByVal value As String)
            mtBillKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

    ''' <summary>
    ''' A paid payment can no longer be edited or deleted.
    ''' </summary>
    Private Sub ConfigureButtons()
        ' Column 3 holds the date paid, or a single space when unpaid. Trim lets that space count
        ' as empty.
        Dim bEditable As Boolean = lvwPayments.SelectedItems.Count > 0 AndAlso lvwPayments.SelectedItems(0).SubItems(3).Text.Trim.Length = 0
        btnEdit.Enabled = bEditable
        btnDelete.Enabled = bEditable
    End Sub

    ''' <summary>
    ''' Each row's Tag holds the payment's index in the bill.
    ''' </summary>
    Private Sub DisplayPayments()
        ' BeginUpdate and EndUpdate hold repainting while the rows are rebuilt.
        lvwPayments.BeginUpdate()
        lvwPayments.Items.Clear()
        If mtBillKey.Length > 0 Then
            Dim oBill As C_Bill = (New C_Bills(gtApp_Bills_Path)).ItemByKey(mtBillKey)
            For iIndex As Integer = 0 To oBill.UnscheduledPayments.Count - 1
                Dim oPayment As C_Unscheduled_Payment = oBill.UnscheduledPayments(iIndex)
                Dim oItem As New ListViewItem(oPayment.DueDate.ToShortDateString)
                oItem.SubItems.Add(oPayment.Description)
                oItem.SubItems.Add(MoneyFormat(oPayment.Amount, False, 2, False))
                If oPayment.HasDatePaid Then
                    oItem.SubItems.Add(oPayment.DatePaid.ToShortDateString)
                Else
                    oItem.SubItems.Add(" ")
                End If
                oItem.Tag = iIndex
                lvwPayments.Items.Add(oItem)
            Next
        End If
        lvwPayments.EndUpdate()
        ' Clearing the rows drops the selection, so Edit and Delete become disabled again.
        ConfigureButtons()
    End Sub

    Private Sub EditPayment()
        ' Double-click reaches this too, so btnEdit's state also blocks editing a paid payment or
        ' editing with no row selected.
        If Not btnEdit.Enabled Then Exit Sub
        Dim oForm As New F_Unscheduled_Payment
        oForm.Mode = M_Enums.EventMode.EditEvent
        oForm.ItemType = M_Enums.ProjectionItemType.Bill
        oForm.Key = mtBillKey
        oForm.Index = Convert.ToInt32(lvwPayments.SelectedItems(0).Tag)
        If oForm.ShowDialog(Me) = DialogResult.OK Then DisplayPayments()
    End Sub

    ''' <summary>
    ''' Saves the bill's own fields; a new bill is added with its ledger and gets its key here.
    ''' </summary>
    Private Function SavedOK() As Boolean
        Dim oEditor As New C_Bill_Editor
        ' Starts as Other and holds whatever HowPaidOK leaves in it, which is then stored as
        ' HowIsPaid.
        Dim eHowPaid As M_Enums.HowPaid = M_Enums.HowPaid.Other

        ' Checks run in order, and the first failure stops the save with nothing written.
        If Not oEditor.NameOK(txtName) Then Return False
        If Not oEditor.OutgoCategoryOK(cmbCategories) Then Return False
        If Not oEditor.HowPaidOK(cmbHowPaid, cmbCreditCard, eHowPaid) Then Return False

        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oBill As C_Bill = oBills.ItemByKey(mtBillKey)
        ' A new bill has an empty key, which finds no bill here, so it is created and added.
        If oBill Is Nothing Then
            oBill = New C_Bill
            oBill.TypeOfPattern = M_Enums.PatternType.Unpredictable
            oBill.Pattern = New C_BlankPattern
            oBills.Add(oBill, True)
            ' Keeping the new key makes later adds, deletes and a second OK work on this bill
            ' instead of adding another one.
            mtBillKey = oBill.Key
        End If
        oBill.Name = txtName.Text
        oBill.Active = chkShown.Checked
        oBill.OutgoCategoryKey = ComboboxItemTagAsString(cmbCategories)
        oBill.HowIsPaid = eHowPaid
        ' Without a selection, including when the method is not a card, the bill keeps no card
        ' key.
        If cmbCreditCard.SelectedIndex >= 0 Then
            oBill.CreditCardKey = ComboboxItemTagAsString(cmbCreditCard)
        Else
            oBill.CreditCardKey = String.Empty
        End If
        oBills.Save()
        Return True
    End Function

End Class
