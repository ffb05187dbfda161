''' <summary>
''' Shows the stored savings in a list so the user can reorder them and switch each one's shown
''' flag, then writes the new order and flags back to the store. Load fills one row per saving, with
''' the saving's key in the row's Tag. Arrow keys, the picture buttons, sorting, double-click and
''' the include/exclude-all buttons edit the rows and set mbChangeMade. On closing, UpdateListOrder
''' saves straight away if OK was pressed with changes. Otherwise KeepChangedData decides whether to
''' save, discard or keep the form open.
''' </summary>
Public Class F_Savings_Reorder

#Region "Constants and variables"
    ''' <summary>
    ''' Set by every edit. FormClosing reads it to decide whether to save, and ChangesMade exposes
    ''' it to the caller.
    ''' </summary>
    Private mbChangeMade As Boolean = False
    ''' <summary>
    ''' Set only when OK is pressed after a change, so closing saves without asking the user.
    ''' </summary>
    Private mbOKClicked As Boolean = False
#End Region

#Region "Form events"
    Private Sub F_Saving_Reorder_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case mbOKClicked
            Case True
                If mbChangeMade = True Then
                    UpdateListOrder()
                End If
            Case Else
                ' Result 0 saves. Result 1 clears the flag, so ChangesMade reports False. Result 2
                ' cancels the close and returns focus to the list. Any other result closes without
                ' saving.
                Select Case M_Common.KeepChangedData(Me, mbChangeMade, "")
                    Case 0
                        UpdateListOrder()
                    Case 1
                        mbChangeMade = False
                    Case 2
                        lvwSavings.Focus()
                        e.Cancel = True
                End Select
        End Select
    End Sub

    Private Sub F_Saving_Reorder_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                e.SuppressKeyPress = True   'avoid ding-sound
                MoveUp()
            Case Keys.Down
                e.SuppressKeyPress = True   'avoid ding-sound
                MoveDown()
            ' Closing from here goes through FormClosing with mbOKClicked False, so pending
            ' changes still prompt.
            Case Keys.Escape
                e.SuppressKeyPress = True   'avoid ding-sound
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    Private Sub F_Saving_Reorder_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Reads a fresh copy of the store, and rows are added in the store's current item order.
        Dim oSavings As New C_Savings(M_Common.gtApp_Savings_Path)
        Dim oList As ListViewItem

        For Each oSaving As C_Saving In oSavings.Items
            oList = New ListViewItem
            With oList
                .SubItems(0).Text = oSaving.Name
                If oSaving.Shown = True Then
                    .SubItems.Add("Yes")
                Else
                    ' A single space, not an empty string, marks "not shown". The toggles treat
                    ' any text other than "Yes" as hidden.
                    .SubItems.Add(" ")
                End If
                ' The key is what UpdateListOrder uses to match each row back to its stored
                ' saving.
                .Tag = oSaving.Key
            End With
            lvwSavings.Items.Add(oList)
            oList = Nothing
        Next

        ' Nothing is selected after loading, so the up and down buttons start disabled.
        ConfigureButtons()
    End Sub
#End Region

#Region "Events"
    Private Sub btnHideAll_Click(sender As Object, e As System.EventArgs) Handles btnExcludeAll.Click
        ' On an empty list the flag stays unchanged, so no save or prompt follows.
        If lvwSavings.Items.Count > 0 Then
            For Each oItem As ListViewItem In lvwSavings.Items
                oItem.SubItems(1).Text = " "
            Next
            mbChangeMade = True
        End If
        lvwSavings.Focus()
    End Sub

    Private Sub btnShowAll_Click(sender As Object, e As System.EventArgs) Handles btnIncludeAll.Click
        If lvwSavings.Items.Count > 0 Then
            For Each oItem As ListViewItem In lvwSavings.Items
                oItem.SubItems(1).Text = "Yes"
            Next
            mbChangeMade = True
        End If
        lvwSavings.Focus()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        ' OK with no changes returns Cancel, so the caller can skip reloading.
        Select Case mbChangeMade
            Case True
                mbOKClicked = True
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Case False
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
        Me.Close()
    End Sub

    Private Sub lvwSavings_DoubleClick(sender As Object, e As System.EventArgs) Handles lvwSavings.DoubleClick
        Dim oLI As ListViewItem

        ' Only the first selected row is toggled, even when several are selected.
        If lvwSavings.SelectedItems.Count > 0 Then
            oLI = lvwSavings.SelectedItems(0)
            If oLI.SubItems(1).Text = "Yes" Then
                oLI.SubItems(1).Text = " "
            Else
                oLI.SubItems(1).Text = "Yes"
            End If
            mbChangeMade = True
        End If
    End Sub

    Private Sub lvwSavings_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvwSavings.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    Private Sub picDown_Click(sender As Object, e As System.EventArgs) Handles picDown.Click
        MoveDown()
    End Sub

    Private Sub picSortAsc_Click(sender As Object, e As System.EventArgs) Handles picSortAsc.Click
        SortAsc()
    End Sub

    Private Sub picSortDesc_Click(sender As Object, e As System.EventArgs) Handles picSortDesc.Click
        SortDesc()
    End Sub

    Private Sub picUp_Click(sender As Object, e As System.EventArgs) Handles picUp.Click
        MoveUp()
    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property ChangesMade() As Boolean
        Get
            ChangesMade = mbChangeMade
        End Get
    End Property
#End Region

#Region "Private methods"
    Private Sub ConfigureButtons()
        If lvwSavings.SelectedIndices.Count > 0 Then
            picUp.Enabled = True
            picDown.Enabled = True
        Else
            picUp.Enabled = False
            picDown.Enabled = False
        End If
    End Sub

    Private Sub MoveDown()
        Dim oListView As New C_Listview

        ' The flag is set only when the helper reports that a row actually moved, for example not
        ' when the top row is moved up.
        If oListView.MoveItemDown(lvwSavings) = True Then
            mbChangeMade = True
        End If

        lvwSavings.Focus()
    End Sub

    Private Sub MoveUp()
        Dim oListView As New C_Listview

        If oListView.MoveItemUp(lvwSavings) = True Then
            mbChangeMade = True
        End If

        lvwSavings.Focus()
    End Sub

    Private Sub SortAsc()
        With lvwSavings
            ' Setting a sort order reorders the rows at once. Resetting to None keeps that order,
            ' but later moves are not re-sorted. The flag is set even if the order was already
            ' sorted.
            .Sorting = Windows.Forms.SortOrder.Ascending
            .Sorting = Windows.Forms.SortOrder.None
        End With
        mbChangeMade = True
        lvwSavings.Focus()
    End Sub

    Private Sub SortDesc()
        With lvwSavings
            .Sorting = Windows.Forms.SortOrder.Descending
            .Sorting = Windows.Forms.SortOrder.None
        End With
        mbChangeMade = True
        lvwSavings.Focus()
    End Sub


    Private Sub UpdateListOrder()
        Dim oSavings As New C_Savings(M_Common.gtApp_Savings_Path)
        ' Starts at -1 so the first row gets position 0. For three rows, the positions are 0, 1
        ' and 2 in display order.
        Dim i As Integer = -1

        For Each oList As ListViewItem In lvwSavings.Items
            i += 1
            ' Passes the column text as it appears ("Yes" or " ") along with the row's position.
            oSavings.ChangeListOrderAndHidden(oList.Tag.ToString, i, oList.SubItems(1).Text)
        Next

        ' Items are sorted by the new positions before saving, so the stored order matches the
        ' list.
        oSavings.SortByListOrder()
        oSavings.Save()
    End Sub
#End Region

End Class
