''' <summary>
''' Lists the contacts, all or those starting with one letter, to add, edit and delete them.
''' ListIndex picks the list shown first (0 all, 1 to 26 the letters A to Z).
''' </summary>
Public Class F_Contacts

    ''' <summary>
    ''' Zero, or a value outside the list's range, falls back to all contacts.
    ''' </summary>
    Private miListIndex As Integer = 0

    Private Sub F_Contacts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the index raises SelectedIndexChanged, which fills the list.
        cmbList.SelectedIndex = If(miListIndex > 0 AndAlso miListIndex < cmbList.Items.Count, miListIndex, 0)
        ConfigureButtons()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Only reachable with a selection, since ConfigureButtons disables Delete otherwise.
        Dim oItem As ListViewItem = lvwContacts.SelectedItems(0)

        If UserIsSerious(Me, "Contact " & oItem.Text & " will be permanently deleted", "Serious?", True, True) Then
            Dim oContacts As New C_Contacts(gtApp_Contacts_Path)
            oContacts.RemoveByKey(oItem.Tag.ToString)
            oContacts.Save()
            ' The list is refilled with nothing selected, so Edit and Delete become disabled
            ' again.
            ListContacts()
        End If
        lvwContacts.Focus()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EditContact()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim oForm As New F_Contact
        oForm.Mode = EventMode.NewEvent
        ' The new contact is selected only if it appears in the current letter's list.
        If oForm.ShowDialog(Me) = DialogResult.OK Then ListContacts(oForm.ContactKey)
        lvwContacts.Focus()
    End Sub

    Private Sub cmbList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbList.SelectedIndexChanged
        ListContacts()
    End Sub

    Private Sub lvwContacts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwContacts.DoubleClick
        If lvwContacts.SelectedItems.Count > 0 Then EditContact()
    End Sub

    Private Sub lvwContacts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwContacts.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    Private Sub ConfigureButtons()
        btnEdit.Enabled = lvwContacts.SelectedItems.Count > 0
        btnDelete.Enabled = lvwContacts.SelectedItems.Count > 0
    End Sub

    Private Sub EditContact()
        ' The key is taken before the dialog, because refilling the list afterwards replaces every
        ' row.
        Dim tKey As String = lvwContacts.SelectedItems(0).Tag.ToString
        Dim oForm As New F_Contact
        oForm.Mode = EventMode.EditEvent
        oForm.ContactKey = tKey
        If oForm.ShowDialog(Me) = DialogResult.OK Then ListContacts(tKey)
        lvwContacts.Focus()
    End Sub

    ''' <summary>
    ''' Fills the list for the chosen letter and selects the contact with SelectKey, if given.
    ''' </summary>
    Private Sub ListContacts(Optional ByVal SelectKey As String = "")
        Dim oContacts As New C_Contacts(gtApp_Contacts_Path)
        Dim oList As List(Of C_Contact)

        ' Index 0, or no selection, lists every contact. Otherwise the combo's text, a letter,
        ' picks the contacts.
        If cmbList.SelectedIndex <= 0 Then
            oList = oContacts.Items(True)
        Else
            oList = oContacts.ItemsByLetter(cmbList.Text)
        End If

        lvwContacts.BeginUpdate()
        lvwContacts.Items.Clear()
        For Each oContact As C_Contact In oList
            Dim oItem As New ListViewItem(oContact.Name)
            oItem.SubItems.Add(If(oContact.Favorite, "Yes", " "))
            oItem.Tag = oContact.Key
            lvwContacts.Items.Add(oItem)
            ' Selection is matched by key while rows are added, so an edited contact stays
            ' selected even if its name changed.
            If oContact.Key = SelectKey Then oItem.Selected = True
        Next
        lvwContacts.EndUpdate()

        ' The buttons follow whether a row was reselected.
        ConfigureButtons()
    End Sub

    Public WriteOnly Property ListIndex() As Integer
        Set(ByVal value As Integer)
            miListIndex = value
        End Set
    End Property

End Class
