''' <summary>
''' Lists the outgo categories and whether a bill or a card charge uses each one. Order changes are
''' kept on screen until a save is needed.
''' </summary>
Public Class F_Outgo_Categories

    'This form displays all outgo categories.

#Region "Class-level declarations"

    ''' <summary>
    ''' Set by any add, rename, delete, move, sort or import, and exposed to the caller through
    ''' ChangesMade.
    ''' </summary>
    Private mbChangesMade As Boolean = False
    ''' <summary>
    ''' True while the on-screen order differs from the saved list order. UpdateListorder clears it.
    ''' </summary>
    Private mbListChanged As Boolean = False

#End Region

#Region "Public procedures"

    ''' <summary>
    ''' Lets the form that opened this one know whether anything was altered.
    ''' </summary>
    Public ReadOnly Property ChangesMade() As Boolean
        Get
            ChangesMade = mbChangesMade
        End Get
    End Property

#End Region

#Region "Private procedures"

    Private Sub AddNew()
        'Adds a new outgo category.

        'Update the list order, if necessary.
        If mbListChanged Then
            ' PopulateListview reloads everything from the file, so an on-screen reorder that has
            ' not been saved would be lost without this.
            UpdateListorder()
        End If

        Dim frmNew As F_Outgo_Categories_New
        Dim iAnswer As DialogResult
        Dim cCategorys As C_Outgo_Categorys
        Dim cCategory As C_Outgo_Category

        'Create the child form.
        frmNew = New F_Outgo_Categories_New

        'Set the properties.
        With frmNew
            .FormText = "New Outgo Category"
            .Message = "Enter the name of the new outgo category"
            .ValueRequired = True
        End With

        'Display the form modally and collect the input.
        iAnswer = frmNew.ShowDialog()

        'What action was taken?
        If iAnswer = Windows.Forms.DialogResult.OK Then
            'Create a collection object.
            cCategorys = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
            'Is the name already used?
            If cCategorys.DupName(frmNew.NewValue) = False Then
                'Create a new object and save it.
                cCategory = New C_Outgo_Category
                cCategory.Name = frmNew.NewValue
                cCategorys.Add(cCategory)
                cCategorys.Save()
                cCategorys = Nothing
                'Update the list view.
                PopulateListview()
                ConfigureButtons()
                'Hide the ">> is pressed" arrow on the main form.
                mbChangesMade = True
                'Update after each addition.
                mbListChanged = True
            Else
                'An identically-named outgo category already exists.
                DisplayError("That outgo category is a duplicate", "Error", False)
            End If
        End If

        'Hide the selection rectangle on the listview.
        ClearListviewFocus(lvwCategories)

    End Sub

    Private Sub ConfigureButtons()
        'Enable/disable the buttons depending on whether or not
        'there are items selected.

        Dim lviItem As ListViewItem
        Dim iCount As Integer

        'Are there any items selected?
        If lvwCategories.SelectedIndices.Count <= 0 Then
            'No, so disable the buttons.
            picUp.Enabled = False
            picDown.Enabled = False
            picEdit.Enabled = False
            picTrash.Enabled = False
        Else
            'Yes, so enable some of the buttons.
            picUp.Enabled = True
            picDown.Enabled = True
            picEdit.Enabled = True
            'Is the selected category assigned to any bills or
            'credit cards?
            lviItem = lvwCategories.SelectedItems(0)
            'Yes, so disable the delete button.
            If lviItem.SubItems(1).Text = "Yes" _
                OrElse lviItem.SubItems(2).Text = "Yes" Then
                picTrash.Enabled = False
            Else
                'No, so enable the delete button.
                picTrash.Enabled = True
            End If
        End If

        'Are there enough items in the list view?
        If lvwCategories.Items.Count <= 1 Then
            'No, so disable the sort buttons.
            picSortAsc.Enabled = False
            picSortDesc.Enabled = False
        Else
            'Yes, so enable the sort buttons.
            picSortAsc.Enabled = True
            picSortDesc.Enabled = True
        End If

        'Are there any unassigned outgo categories?
        picClear.Enabled = False
        ' Clear stays enabled only if at least one row is used by neither a bill nor a charge.
        For iCount = 0 To lvwCategories.Items.Count - 1
            lviItem = lvwCategories.Items(iCount)
            'Yes.
            If lviItem.SubItems(1).Text = " " AndAlso lviItem.SubItems(2).Text = " " Then
                picClear.Enabled = True
                Exit For
            End If
        Next

    End Sub

    Private Sub EditIt()
        'Edits an outgo category.

        'Update the list order, if necessary.
        If mbListChanged Then
            ' Saves any pending reorder first, because a successful rename reloads the list from
            ' the file.
            UpdateListorder()
        End If

        Dim iIndex As Integer
        Dim frmEdit As F_Outgo_Categories_New
        Dim iAnswer As DialogResult
        Dim sNewValue As String
        Dim cCategorys As C_Outgo_Categorys
        Dim cCategory As C_Outgo_Category
        Dim lviItem As ListViewItem
        Dim sOldValue As String

        'Get the list index.
        lviItem = lvwCategories.SelectedItems(0)
        iIndex = lviItem.Index

        'Create the child form.
        frmEdit = New F_Outgo_Categories_New

        sOldValue = lviItem.SubItems(0).Text

        'Set the properties.
        With frmEdit
            .FormText = "Edit Outgo Category"
            .Message = "Enter the new name for the outgo category"
            .DefaultValue = sOldValue
            .ValueRequired = True
        End With

        'Display the form modally and collect the input.
        iAnswer = frmEdit.ShowDialog()

        If iAnswer = Windows.Forms.DialogResult.OK Then

            sNewValue = frmEdit.NewValue

            cCategorys = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

            'Is there no change because the user is just changing the case
            'or retyping the name exactly as it already is?
            If sNewValue.ToLower = sOldValue.ToLower() Then
                'Yes, so there's nothing to do. Exit the procedure.
                Exit Sub
            End If

            If Not cCategorys.DupName(sNewValue) Then
                'returns false if the item does not already exist
                cCategory = cCategorys.Item(cCategorys(lviItem.Tag.ToString))
                cCategory.Name = sNewValue
                cCategorys.Item(cCategorys(lviItem.Tag.ToString)) = cCategory
                cCategorys.Save()
                cCategorys = Nothing
                'Update the list view.
                PopulateListview()
                ConfigureButtons()
                'Hide the ">> is pressed" arrow on the main form.
                mbChangesMade = True
            Else
                'Items is already in the list view.
                DisplayError("That outgo category is a duplicate", "Error", False)
            End If

        End If

    End Sub

    Private Sub MoveDown()
        'Moves the selected item down one row and alters the item's list order
        'to reflect the new position.

        Dim cListview As C_Listview

        'Move the item.
        cListview = New C_Listview
        If cListview.MoveItemDown(lvwCategories) Then
            mbChangesMade = True
            mbListChanged = True
        End If

        'Hide the selection rectangle on the listview.
        ClearListviewFocus(lvwCategories)

    End Sub

    Private Sub MoveUp()
        'Moves the selected item up one row and alters the item's list order
        'to reflect the new position.

        Dim cListview As C_Listview

        'Move the item.
        cListview = New C_Listview
        If cListview.MoveItemUp(lvwCategories) Then
            mbChangesMade = True
            mbListChanged = True
        End If

        'Hide the selection rectangle on the listview.
        ClearListviewFocus(lvwCategories)

    End Sub

    ''' <summary>
    ''' Rebuilds the rows from the saved file, so the on-screen order always matches what is stored.
    ''' Each row has the name, a bill flag and a charge flag, where "Yes" means used and a space
    ''' means unused.
    ''' </summary>
    Private Sub PopulateListview(Optional ByVal SelectFirst As Boolean = False)
        'Adds all outgo categories to the list view.

        Dim cCategorys As C_Outgo_Categorys
        Dim lviItem As ListViewItem
        Dim cCategory As C_Outgo_Category
        Dim sCategoryKey As String
        Dim cBills As C_Bills
        Dim cCreditCards As C_Credit_Cards

        'Don't update the screen until all items have been added.
        lvwCategories.BeginUpdate()

        'Remove all existing items.
        lvwCategories.Items.Clear()

        'Create a collection object to hold the outgo category objects.
        cCategorys = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

        'Create Bills and CreditCards objects so we can find if this category
        'exists in any bills or credit cards.
        cBills = New C_Bills(gtApp_Bills_Path)
        Dim alBills As New Generic.List(Of C_Bill)
        cCreditCards = New C_Credit_Cards(gtApp_Credit_Card_Path)

        'Add each item to the list view.
        For Each cCategory In cCategorys.Items
            'Add the item and bind it to the object.
            lviItem = New ListViewItem
            lviItem.SubItems(0).Text = cCategory.Name

            sCategoryKey = cCategory.Key
            'Does this category exist in any bills?
            If cBills.ItemsByOutgoCategory(sCategoryKey).Count > 0 Then
                'Yes.
                lviItem.SubItems.Add("Yes")
            Else
                lviItem.SubItems.Add(" ")
            End If
            'Does this category exist in any credit cards?
            If cCreditCards.ExistsInCharges(sCategoryKey) Then
                'Yes.
                lviItem.SubItems.Add("Yes")
            Else
                lviItem.SubItems.Add(" ")
            End If

            ' The key is the link back to the stored object. Edit, delete and list-order updates
            ' all depend on it.
            lviItem.Tag = cCategory.Key()
            lvwCategories.Items.Add(lviItem)
        Next
        cBills = Nothing
        cCreditCards = Nothing

        'Select the first item in the list view, if necessary.
        If SelectFirst Then
            ' Guards against an empty list before selecting the first row.
            If lvwCategories.Items.Count > 0 Then
                lvwCategories.Items(0).Selected = True
            End If
        End If

        'Now update the screen.
        lvwCategories.EndUpdate()

    End Sub

    Private Sub ShowPredefinedList()
        'Adds outgo categories from a predefined list to 
        'the outgo categories table.

        Dim frmPredefined As F_Auto_Fill_List
        Dim iAnswer As DialogResult
        Dim sCategoryName As String
        Dim cCategories As C_Outgo_Categorys
        Dim lviChecked As ListViewItem
        Dim cCategory As C_Outgo_Category

        'Create the child form.
        frmPredefined = New F_Auto_Fill_List

        'Set the properties.
        frmPredefined.TypeOfList = ListType.Categories

        'Open the child modally and get the response.
        iAnswer = frmPredefined.ShowDialog()

        'Is the a response from the user?
        If iAnswer = Windows.Forms.DialogResult.OK Then
            'Yes, so update the array list.

            'Start with an empty string.
            sCategoryName = String.Empty

            'Create a Categories object.
            cCategories = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
            'Loop through the list view and add every checked item to the arraylist.
            For Each lviChecked In frmPredefined.lvwList.CheckedItems
                'Get the next category name.
                sCategoryName = lviChecked.SubItems(0).Text
                ' Names that already exist are skipped without a message, unlike in AddNew.
                If cCategories.DupName(sCategoryName) = False Then
                    cCategory = New C_Outgo_Category
                    cCategory.Name = sCategoryName
                    cCategories.Add(cCategory)
                End If
            Next
            cCategories.Save()
            cCategories = Nothing

            'Update the listview.
            PopulateListview()
            ConfigureButtons()

            'Hide the ">> is pressed" arrow on the main form.
            mbChangesMade = True

            ' Marks the order as changed, so the on-screen order is written back later.
            mbListChanged = True
        End If

        'Set the focus to the List icon.
        picList.Focus()

    End Sub

    Private Sub SortAscending()
        'Sorts the listview in ascending order.

        With lvwCategories
            ' Setting Sorting to Ascending sorts the rows once by name. Setting it back to None
            ' leaves them in that order but stops automatic sorting, so later Move up and Move
            ' down steps are not undone.
            .Sorting = SortOrder.Ascending
            .Sorting = SortOrder.None
        End With

        mbChangesMade = True

        mbListChanged = True

        'Set the focus to the List icon.
        picList.Focus()

    End Sub

    Private Sub SortDescending()
        'Sorts the listview in descending order.

        With lvwCategories
            ' Same one-shot sort as SortAscending, but descending.
            .Sorting = SortOrder.Descending
            .Sorting = SortOrder.None
        End With

        mbChangesMade = True

        mbListChanged = True

        'Set the focus to the List icon.
        picList.Focus()

    End Sub

    ''' <summary>
    ''' Writes each row's position as its list order, sorts the collection by list order and saves
    ''' it.
    ''' </summary>
    Private Sub UpdateListorder()
        'Updates the list order of all outgo category objects.

        Dim cCategorys As C_Outgo_Categorys
        Dim iPosition As Integer
        Dim cCategory As C_Outgo_Category = New C_Outgo_Category()
        Dim lviItem As ListViewItem

        TurnOnHourglass()

        'Create a collection object.
        cCategorys = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

        'Update the collection with the list order.
        For Each lviItem In lvwCategories.Items
            ' Each row's Tag holds the category key, and indexing the collection by that key gives
            ' the object's position in it.
            iPosition = cCategorys(lviItem.Tag.ToString)
            cCategory = cCategorys.Item(iPosition)
            ' The stored list order is the row's zero-based position on screen, so the third row
            ' gets 2.
            cCategory.ListOrder = lviItem.Index
            cCategorys.Item(iPosition) = cCategory
        Next

        'Now sort the collection.
        cCategorys.SortByListOrder()

        'Save the collection.
        cCategorys.Save()

        'Reset the flag.
        mbListChanged = False

        TurnOnArrow()

    End Sub

#End Region

#Region "Control procedures"

    Private Sub F_Payment_Categories_FormClosing(ByVal sender As System.Object, _
                                                 ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                                 Handles Me.FormClosing
        'Update the list order before closing.

        If mbChangesMade Or mbListChanged Then
            UpdateListorder()
        End If

    End Sub

    Private Sub F_Payment_Categories_KeyDown(ByVal sender As System.Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'User can move items up, and move items down, and close the form using the keyboard.

        Select Case e.KeyCode
            Case Keys.Up
                ' KeyPreview is on, so suppressing the key stops the list view from also moving
                ' its own selection with the arrow keys.
                e.SuppressKeyPress = True
                MoveUp()
            Case Keys.Down
                e.SuppressKeyPress = True
                MoveDown()
            Case Keys.Escape
                e.SuppressKeyPress = True
                ' Closing raises FormClosing, which saves any pending order.
                Me.Close()
        End Select

    End Sub

    Private Sub F_Payment_Categories_Load(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles MyBase.Load
        'Populate the listview and adjust the buttons.

        PopulateListview()

        ConfigureButtons()

    End Sub

    Private Sub lvwCategories_SelectedIndexChanged(ByVal sender As Object, _
                                                   ByVal e As EventArgs) Handles lvwCategories.SelectedIndexChanged
        'When an item is en/dis-abled, so are the command buttons.

        ConfigureButtons()

    End Sub

    Private Sub picClear_Click(ByVal sender As Object, _
                               ByVal e As EventArgs) Handles picClear.Click
        'This procedure deletes any outgo category that is not assigned to
        'bill or a credit card.

        Dim cCategories As C_Outgo_Categorys
        Dim iIndex As Integer
        Dim iText1 As String
        Dim iText2 As String

        ' UserIsSerious asks the user to confirm. Nothing is changed unless they agree.
        If UserIsSerious(Me, "All unassigned outgo categories will be deleted", "Serious?", True, True) Then

            'Update the list order, if necessary.
            If mbListChanged Then
                ' Saves any pending reorder first, because the list is reloaded from the file
                ' after the deletions.
                UpdateListorder()
            End If

            TurnOnHourglass()

            cCategories = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

            'For each listview item...
            For iIndex = lvwCategories.Items.Count - 1 To 0 Step -1
                With lvwCategories.Items(iIndex)
                    'Find out if it is assigned to a bill or credit card.
                    iText1 = .SubItems(1).Text
                    iText2 = .SubItems(2).Text
                    'If it's not assigned to either.
                    If iText1 = " " AndAlso iText2 = " " Then
                        'Delete it.
                        cCategories.RemoveByKey(.Tag.ToString)
                    End If
                End With
            Next

            cCategories.Save()

            mbChangesMade = True

            mbListChanged = True

            PopulateListview()

            ConfigureButtons()

            TurnOnArrow()

        End If

    End Sub

    Private Sub picDown_Click(ByVal sender As Object, _
                              ByVal e As EventArgs) Handles picDown.Click
        'Move the selected item down 1 notch.

        MoveDown()

    End Sub

    Private Sub picEdit_Click(ByVal sender As Object, _
                              ByVal e As EventArgs) Handles picEdit.Click
        'Edit the selected item.

        EditIt()

    End Sub

    Private Sub picList_Click(ByVal sender As Object, _
                              ByVal e As EventArgs) Handles picList.Click
        ' Picturebox clicked.

        ShowPredefinedList()

    End Sub

    Private Sub picNew_Click(ByVal sender As Object, _
                             ByVal e As EventArgs) Handles picNew.Click
        'New item added.

        AddNew()

    End Sub

    Private Sub picSortAsc_Click(ByVal sender As Object, _
                                 ByVal e As EventArgs) Handles picSortAsc.Click
        'Sort in ascending order.

        SortAscending()

    End Sub

    Private Sub picSortDesc_Click(ByVal sender As Object, _
                                  ByVal e As EventArgs) Handles picSortDesc.Click
        'Sort in descending order.

        SortDescending()

    End Sub

    Private Sub picTrash_Click(ByVal sender As Object, _
                               ByVal e As EventArgs) Handles picTrash.Click
        'Delete the current category.

        Dim cCategory As String
        Dim cCategories As C_Outgo_Categorys

        ' SelectedItems(0) needs a selection. ConfigureButtons disables this button when nothing
        ' is selected.
        If UserIsSerious(Me, "The " + lvwCategories.SelectedItems(0).SubItems(0).Text + " outgo category will be deleted", "Serious?", True, True) Then

            'Update the list order, if necessary.
            If mbListChanged Then
                ' Saves any pending reorder first, because the list is reloaded from the file
                ' after the delete.
                UpdateListorder()
            End If

            TurnOnHourglass()

            'Get the key of the selected item.
            cCategory = lvwCategories.SelectedItems(0).Tag.ToString

            'Delete this item.
            cCategories = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

            cCategories.RemoveByKey(cCategory)

            cCategories.Save()

            mbChangesMade = True

            mbListChanged = True

            PopulateListview()

            ConfigureButtons()

            TurnOnArrow()

        End If

    End Sub

    Private Sub picUp_Click(ByVal sender As Object, _
                            ByVal e As EventArgs) Handles picUp.Click
        'Move the selected item up 1 notch.

        MoveUp()

    End Sub

#End Region

End Class
