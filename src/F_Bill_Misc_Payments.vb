''' <summary>
''' Lists, adds, edits and deletes the miscellaneous (unscheduled) payments of a regular bill. Each
''' change is saved at once. Set BillKey before showing; ChangesMade tells whether anything
''' changed.
''' </summary>
Public Class F_Bill_Misc_Payments

    ''' <summary>
    ''' Set after any successful add, edit or delete; the caller reads it through ChangesMade.
    ''' </summary>
    Private mbChangesMade As Boolean = False
    Private mtBillKey As String = String.Empty

    Private Sub F_Bill_Misc_Payments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub F_Bill_Misc_Payments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DisplayPayments()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim oForm As New F_Unscheduled_Payment
        oForm.Mode = M_Enums.EventMode.NewEvent
        oForm.ItemType = M_Enums.ProjectionItemType.Bill
        oForm.Key = mtBillKey
        ' A new payment's date starts at goCurrentDate.BaseDate.
        oForm.dtpDate.Value = goCurrentDate.BaseDate
        ' The flag is set and the list is redrawn only when the payment dialog returns OK.
        If oForm.ShowDialog(Me) = DialogResult.OK Then
            mbChangesMade = True
            DisplayPayments()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lvwPayments.SelectedItems.Count <= 0 Then Exit Sub
        If Not UserIsSerious(Me, "The selected payment will be deleted", "Serious?", True, True) Then Exit Sub
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        ' The row's Tag holds the payment's index in the bill. The list is rebuilt after every
        ' change, so the Tags match the bill's order again.
        oBills.ItemByKey(mtBillKey).RemoveAtUnscheduledPayment(Convert.ToInt32(lvwPayments.SelectedItems(0).Tag))
        oBills.Save()
        mbChangesMade = True
        DisplayPayments()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EditPayment()
    End Sub

    Private Sub lvwPayments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.DoubleClick
        ' EditPayment checks btnEdit.Enabled, so double-clicking a paid payment does nothing.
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

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangesMade
        End Get
    End Property

    ''' <summary>
    ''' A paid payment can no longer be edited or deleted.
    ''' </summary>
    Private Sub ConfigureButtons()
        ' Column 3 holds the paid date. An unpaid payment shows a single space there, which trims
        ' to length 0, so only unpaid payments can be edited or deleted.
        Dim bEditable As Boolean = lvwPayments.SelectedItems.Count > 0 AndAlso lvwPayments.SelectedItems(0).SubItems(3).Text.Trim.Length = 0
        btnEdit.Enabled = bEditable
        btnDelete.Enabled = bEditable
    End Sub

    ''' <summary>
    ''' Each row's Tag holds the payment's index in the bill.
    ''' </summary>
    Private Sub DisplayPayments()
        ' The bill is reread from the file on each call, so the list shows what the payment dialog
        ' or a delete has just saved.
        Dim oBill As C_Bill = (New C_Bills(gtApp_Bills_Path)).ItemByKey(mtBillKey)
        lblBillName.Text = oBill.Name
        lvwPayments.BeginUpdate()
        lvwPayments.Items.Clear()
        For iIndex As Integer = 0 To oBill.UnscheduledPayments.Count - 1
            Dim oPayment As C_Unscheduled_Payment = oBill.UnscheduledPayments(iIndex)
            Dim oItem As New ListViewItem(oPayment.DueDate.ToShortDateString)
            oItem.SubItems.Add(oPayment.Description)
            oItem.SubItems.Add(MoneyFormat(oPayment.Amount, False, 2, False))
            If oPayment.HasDatePaid Then
                oItem.SubItems.Add(oPayment.DatePaid.ToShortDateString)
            Else
                ' A space rather than an empty string still adds the column 3 subitem that
                ' ConfigureButtons reads.
                oItem.SubItems.Add(" ")
            End If
            oItem.Tag = iIndex
            lvwPayments.Items.Add(oItem)
        Next
        lvwPayments.EndUpdate()
        ' Clearing the list removes the selection, so the buttons are reset after every refresh.
        ConfigureButtons()
    End Sub

    Private Sub EditPayment()
        If Not btnEdit.Enabled Then Exit Sub
        Dim oForm As New F_Unscheduled_Payment
        oForm.Mode = M_Enums.EventMode.EditEvent
        oForm.ItemType = M_Enums.ProjectionItemType.Bill
        oForm.Key = mtBillKey
        oForm.Index = Convert.ToInt32(lvwPayments.SelectedItems(0).Tag)
        If oForm.ShowDialog(Me) = DialogResult.OK Then
            mbChangesMade = True
            DisplayPayments()
        End If
    End Sub

End Class
