Imports A_Real_Budget.M_Common
Public Class F_Credit_Card_Reorder

#Region "Variables."
    Private mbChangeMade As Boolean = False
    Private mbOKClicked As Boolean = False

    Private mtCategoryKey As String = String.Empty
    Private mtItemKey As String = String.Empty
#End Region

#Region "Form handling."
    ' =================================================================================================
    '   Handles the FormClosing event of the F_Credit_Card_Reorder control.
    ' =================================================================================================
    Private Sub F_Credit_Card_Reorder_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' OK with changes saves straight away with no prompt. Every other close (Escape, OK with
        ' nothing changed, the title bar button) goes through KeepChangedData.
        Select Case mbOKClicked
            Case True
                If mbChangeMade Then
                    UpdateListOrder()
                End If

            Case Else

                Select Case KeepChangedData(Me, mbChangeMade, "")

                    ' Answer 0 keeps the edits and writes them out. Any value not listed here lets
                    ' the form close without saving.
                    Case 0
                        UpdateListOrder()

                    Case 1
                        ' The flag is cleared so that ChangesMade reads False to the caller once
                        ' the edits are dropped.
                        mbChangeMade = False

                    ' Answer 2 stops the close, and the dialog stays open with focus back on the
                    ' list.
                    Case 2
                        Me.lvwCreditCards.Focus()
                        e.Cancel = True
                End Select
        End Select
    End Sub

    ' =================================================================================================
    '   Handles the KeyDown event of the F_Credit_Card_Reorder control.
    ' =================================================================================================
    Private Sub F_Credit_Card_Reorder_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' KeyPreview is set on the form, so these keys arrive here before the ListView sees them.
        Select Case e.KeyCode

            Case Keys.Up
                ' Suppressing the key stops the ListView moving its own selection, so the arrow
                ' key reorders the item instead of navigating.
                e.SuppressKeyPress = True
                MoveUp()

            Case Keys.Down
                e.SuppressKeyPress = True
                MoveDown()

            Case Keys.Escape
                e.SuppressKeyPress = True
                ' Close still raises FormClosing with mbOKClicked False, so unsaved changes are
                ' prompted for rather than lost.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()

        End Select
    End Sub

    ' =================================================================================================
    '   Handles the Load event of the F_Credit_Card_Reorder control.
    ' =================================================================================================
    Private Sub F_Credit_Card_Reorder_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        '   Credit Cards are a collection.
        Dim oListViewItem As ListViewItem
        Dim oCC As New C_Credit_Cards(gtApp_Credit_Card_Path)

        '   List the Items in a ListView - sorted.
        For Each oCreditCard As C_Credit_Card In oCC.Items

            oListViewItem = New ListViewItem

            With oListViewItem
                ' Items show in the order oCC.Items returns them, which becomes the starting list
                ' order.
                .SubItems(0).Text = oCreditCard.GetCardNameWithStatus
                Select Case oCreditCard.Active
                    Case True
                        ' The Included column holds exactly "Yes" or a single space. Every toggle
                        ' and the save compare against these two strings, so both must stay in
                        ' step.
                        .SubItems.Add("Yes")

                    Case False
                        .SubItems.Add(" ")
                End Select

                ' The card key in Tag is how UpdateListOrder finds each card again. Every row
                ' needs one, or Tag.ToString fails on save.
                .Tag = oCreditCard.Key
            End With

            ' Show the ListViewItem.
            Me.lvwCreditCards.Items.Add(oListViewItem)

        Next

    End Sub

    ' =================================================================================================
    '   Handles the Shown event of the F_Credit_Card_Reorder control.
    ' =================================================================================================
    Private Sub F_Credit_Card_Reorder_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        ConfigureButtons()
        ' Loading the rows must not count as an edit, so the flag is reset once the form is shown.
        mbChangeMade = False

    End Sub

#End Region

#Region "Control events."
    ' =================================================================================================
    '   Handles the Click event of the btnIncludeAll control.
    ' =================================================================================================
    Private Sub btnIncludeAll_Click(sender As System.Object, e As System.EventArgs) Handles btnIncludeAll.Click

        If Me.lvwCreditCards.Items.Count > 0 Then

            For Each oListviewItem As ListViewItem In Me.lvwCreditCards.Items
                If oListviewItem.SubItems(1).Text = (" ") Then oListviewItem.SubItems(1).Text = "Yes"
            Next

            ' The flag is set whenever the list has rows, even if every row was already included.
            mbChangeMade = True
        End If

        '   Shift focus to ListView.
        Me.lvwCreditCards.Focus()

    End Sub

    ' =================================================================================================
    '   Handles the Click event of the btnExcludeAll control.
    ' =================================================================================================
    Private Sub btnExcludeAll_Click(sender As System.Object, e As System.EventArgs) Handles btnExcludeAll.Click

        If Me.lvwCreditCards.Items.Count > 0 Then

            For Each oListviewItem As ListViewItem In Me.lvwCreditCards.Items
                If oListviewItem.SubItems(1).Text = ("Yes") Then oListviewItem.SubItems(1).Text = " "
            Next

            mbChangeMade = True
        End If

        '   Shift focus to ListView.
        Me.lvwCreditCards.Focus()

    End Sub

    ' =================================================================================================
    '   Handles the Click event of the btnOK control.
    ' =================================================================================================
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        ' Set Flag
        Select Case mbChangeMade
            ' mbOKClicked lets FormClosing save without asking.
            Case True
                mbOKClicked = True
                Me.DialogResult = DialogResult.OK

            Case False
                ' With nothing changed, closing takes the prompt path with mbChangeMade False.
                Me.DialogResult = DialogResult.Cancel

        End Select

        Me.Close()

    End Sub

    Private Sub chkHideCreditCardsWhenNoPaymentDue_CheckedChanged(sender As System.Object, e As System.EventArgs)
        mbChangeMade = True
    End Sub

    ' =================================================================================================
    '   Handles the DoubleClick event of the lvwCreditCards control.
    ' =================================================================================================
    Private Sub lvwCreditCards_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lvwCreditCards.DoubleClick

        ' MultiSelect is off, so at most one row is selected. Any text other than "Yes" toggles to
        ' "Yes".
        If Me.lvwCreditCards.SelectedItems.Count > 0 Then

            '   Fetch the single ListView Item, and swap the text over.
            With Me.lvwCreditCards.SelectedItems(0)

                Select Case .SubItems(1).Text
                    Case "Yes"
                        .SubItems(1).Text = " "
                    Case Else
                        .SubItems(1).Text = "Yes"
                End Select

            End With

            mbChangeMade = True
        End If

    End Sub

    ' =================================================================================================
    '   Handles the SelectedIndexChanged event of the lvwCreditCards control.
    ' =================================================================================================
    Private Sub lvwCreditCards_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvwCreditCards.SelectedIndexChanged

        ConfigureButtons()

    End Sub

    ' =================================================================================================
    '   Handles the Click event of the picDown control.
    ' =================================================================================================
    Private Sub picDown_Click(sender As System.Object, e As System.EventArgs) Handles picDown.Click

        MoveDown()

    End Sub

    ' =================================================================================================
    '   Handles the Click event of the picSortAsc control.
    ' =================================================================================================
    Private Sub picSortAsc_Click(sender As System.Object, e As System.EventArgs) Handles picSortAsc.Click

        SortAsc()

    End Sub

    ' =================================================================================================
    '   Handles the Click event of the picSortDesc control.
    ' =================================================================================================
    Private Sub picSortDesc_Click(sender As System.Object, e As System.EventArgs) Handles picSortDesc.Click

        SortDesc()

    End Sub

    ' =================================================================================================
    '   Handles the Click event of the picUp control.
    ' =================================================================================================
    Private Sub picUp_Click(sender As System.Object, e As System.EventArgs) Handles picUp.Click

        MoveUp()

    End Sub

#End Region

#Region "Public methods."
    ''' <summary>
    ''' Read after the dialog closes. The discard answer clears it, while the save paths leave it
    ''' True.
    ''' </summary>
    Public ReadOnly Property ChangesMade As Boolean
        Get
            Return mbChangeMade
        End Get
    End Property

    Public WriteOnly Property ItemKey As String
        Set(value As String)
            mtItemKey = value
        End Set
    End Property
#End Region

#Region "Private functions."

    ' =================================================================================================
    '   Ensures that the relevant buttons are active/inactive.
    ' =================================================================================================
    Private Sub ConfigureButtons()

        ' Up and Down are enabled for any selection, including the first and last rows.
        If Me.lvwCreditCards.SelectedIndices.Count > 0 Then
            Me.picUp.Enabled = True
            Me.picDown.Enabled = True
            Return
        End If

        Me.picUp.Enabled = False
        Me.picDown.Enabled = False

    End Sub

    ' =================================================================================================
    '   Moves the selected item into a lower position on the list.
    ' =================================================================================================
    Private Sub MoveDown()

        Dim oListView As New C_Listview

        ' Call down routine passing the ByRef listview.
        If oListView.MoveItemDown(Me.lvwCreditCards) Then
            ' The flag is set only when MoveItemDown reports that it moved something.
            mbChangeMade = True
        End If

        ' Give focus to the list.
        Me.lvwCreditCards.Focus()

    End Sub

    ' =================================================================================================
    '   Moves the selected item into a higher position in the list.
    ' =================================================================================================
    Private Sub MoveUp()

        Dim oListView As New C_Listview

        '   Call routine passing the ByRef listview.
        If oListView.MoveItemUp(Me.lvwCreditCards) Then
            mbChangeMade = True
        End If

        '   Give focus to the list.
        Me.lvwCreditCards.Focus()

    End Sub

    ' =================================================================================================
    '   Sort ascending.
    ' =================================================================================================
    Private Sub SortAsc()

        ' Setting Sorting sorts the rows by card name text. Switching back to None leaves them in
        ' that order but stops automatic re-sorting, which would otherwise undo later moves.
        With Me.lvwCreditCards
            '   If sorted descending, clicking Sort ascending will first sort descending! This sccript prevents that from happening.
            ' Sort.
            .Sorting = SortOrder.Ascending

            ' Remove Sort.
            .Sorting = SortOrder.None
        End With

        ' The flag is set even if the sort leaves the order unchanged.
        mbChangeMade = True
        Me.lvwCreditCards.Focus()

    End Sub

    ' =================================================================================================
    '   Sort descending.
    ' =================================================================================================
    Private Sub SortDesc()

        With Me.lvwCreditCards
            '   If sorted, clicking Sort descending will first sort ascending! This sccript prevents that from happening.
            ' Sort.
            .Sorting = SortOrder.Descending

            ' Remove Sort.
            .Sorting = SortOrder.None
        End With

        mbChangeMade = True
        Me.lvwCreditCards.Focus()

    End Sub

    ' =================================================================================================
    '   Updates the object list, populates the Object and saves it.
    ' =================================================================================================
    Private Sub UpdateListOrder()

        ' Starting at -1 numbers the rows from 0. For example, three rows get list orders 0, 1 and
        ' 2.
        Dim lCounter As Int32 = -1
        ' The cards are reloaded from file, and only order and inclusion are changed on them
        ' before the whole collection is saved again.
        Dim oCC As New C_Credit_Cards(gtApp_Credit_Card_Path)

        ' Set ListOrder.
        For Each oLvi As ListViewItem In lvwCreditCards.Items
            lCounter = lCounter + 1
            ' Inclusion is passed as the row text, "Yes" or a single space.
            oCC.ChangeListOrderAndActive(oLvi.Tag.ToString, lCounter, oLvi.SubItems(1).Text)
        Next

        ' Save in list order.
        oCC.SortByListOrder()
        oCC.Save()

    End Sub

#End Region

End Class
