''' <summary>
''' Loads the income records from the income file into a list view, lets the user reorder them and
''' toggle each record's shown flag, then writes the new order and flags back to the same file. Load
''' puts the name in column 0, "Yes" or a single space in column 1 and the record key in Tag, and
''' UpdateListOrder reads back those same three places. Each editing action sets mbChangeMade, and
''' OK sets mbOKClicked only when changes are pending. FormClosing reads both flags to decide
''' whether to save at once, prompt the user or cancel the close. ChangesMade passes the final
''' change flag to the caller once the dialog has closed.
''' </summary>
Public Class F_Income_Reorder

#Region "Member variables"

    ''' <summary>
    ''' Set True by any edit that may alter the list (sorting sets it even when the order ends up
    ''' the same) and cleared only when the user chooses Discard while closing.
    ''' </summary>
    Private mbChangeMade As Boolean = False
    ''' <summary>
    ''' True only when OK was pressed with changes pending, which lets FormClosing save without
    ''' asking.
    ''' </summary>
    Private mbOKClicked As Boolean = False

#End Region

#Region "Form events"

    Private Sub F_Income_Reorder_FormClosing(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles MyBase.FormClosing
        '***************************************************************
        ' PURPOSE: Handle any unsaved changes
        '***************************************************************
        Select Case mbOKClicked
            Case Is = True
                ' Save the changes ------------------------------------------
                If mbChangeMade = True Then
                    UpdateListOrder()
                End If
            ' Every other way of closing, including Escape, the window's close box and OK with no
            ' changes, goes through KeepChangedData with the current change flag, and its answer
            ' decides the outcome.
            Case Else
                ' The user did not select OK
                ' Handle possible unsaved changes
                Select Case M_Common.KeepChangedData(Me, mbChangeMade, "")
                    ' Clearing the flag makes ChangesMade report False to the caller after a
                    ' discard.
                    Case eKeepChangeData.Discard
                        ' Discard any changes
                        mbChangeMade = False
                    Case eKeepChangeData.Save
                        UpdateListOrder()
                    ' Cancelling the close keeps the dialog open with focus on the list, so the
                    ' user can carry on editing.
                    Case eKeepChangeData.Undefined
                        ' Do not close; return control to the user-----------
                        lvwIncomes.Focus()
                        e.Cancel = True
                End Select
        End Select
    End Sub

    Private Sub F_Income_Reorder_KeyDown(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        '****************************************************************
        'PURPOSE: Handle keyboard shortcuts
        '****************************************************************
        Select Case e.KeyCode
            ' SuppressKeyPress stops the list view from also handling the arrow key, so the key
            ' moves the selected item rather than just the highlight.
            Case Is = Windows.Forms.Keys.Up
                ' Move item up ----------------------------------------
                e.SuppressKeyPress = True
                MoveUp()
            Case Is = Windows.Forms.Keys.Down
                ' Move item down --------------------------------------
                e.SuppressKeyPress = True
                MoveDown()
            ' Escape closes with Cancel, and FormClosing still offers to keep any unsaved changes.
            Case Is = Windows.Forms.Keys.Escape
                ' Close the form --------------------------------------
                e.SuppressKeyPress = True
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Builds one row per income in file order, and that order becomes the starting list order.
    ''' </summary>
    Private Sub F_Income_Reorder_Load(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        '***************************************************************
        ' PURPOSE: Initialise
        '***************************************************************
        Dim oIncomes As New C_Incomes(M_Common.gtApp_Incomes_Path)
        Dim oItem As C_Income
        Dim lviDisplay As ListViewItem
        For Each oItem In oIncomes.Items
            lviDisplay = New ListViewItem
            With lviDisplay
                ' Income description ----------------------------------
                .SubItems.Item(0).Text = oItem.Name
                ' Include in Money manager flag -----------------------
                Dim bShown As Boolean = oItem.Shown
                ' Column 1 holds exactly "Yes" or a single space, because the toggle handlers
                ' compare and assign these strings and UpdateListOrder passes the text on
                ' unchanged.
                Select Case bShown
                    Case Is = True
                        .SubItems.Add("Yes")
                    Case Else
                        .SubItems.Add(" ")
                End Select
                ' Key -------------------------------------------------
                .Tag = oItem.Key
            End With
            lvwIncomes.Items.Add(lviDisplay)
            lviDisplay = Nothing
        Next

        ' Nothing is selected straight after loading, so the move buttons start disabled.
        ConfigureButtons()
    End Sub

    Private Sub btnIncludeAll_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnIncludeAll.Click
        '***************************************************************
        ' PURPOSE: Set Shown to 'Yes' for every item
        '***************************************************************
        Dim oItem As ListViewItem
        ' On an empty list nothing is touched and the change flag stays as it was.
        If lvwIncomes.Items.Count > 0 Then
            For Each oItem In lvwIncomes.Items
                oItem.SubItems.Item(1).Text = "Yes"
            Next
            ' Signal unsaved change ---------------------------------------
            mbChangeMade = True
        End If
        lvwIncomes.Focus()
    End Sub

    Private Sub btnExcludeAll_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnExcludeAll.Click
        '***************************************************************
        ' PURPOSE: Set Shown to space for every item
        '***************************************************************
        Dim oItem As ListViewItem
        ' Same as Include All but writes the single space that marks an item as not shown.
        If lvwIncomes.Items.Count > 0 Then
            For Each oItem In lvwIncomes.Items
                oItem.SubItems.Item(1).Text = " "
            Next
            ' Signal unsaved change -----------------------------------
            mbChangeMade = True
        End If
        lvwIncomes.Focus()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnOK.Click
        '***************************************************************
        ' PURPOSE: Close the dialog box
        '***************************************************************
        Select Case mbChangeMade
            ' Without pending changes the result is Cancel and mbOKClicked stays False, so closing
            ' takes the prompt path with a False change flag.
            Case Is = True
                mbOKClicked = True
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
        Me.Close()

    End Sub

    Private Sub lvwIncomes_DoubleClick(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles lvwIncomes.DoubleClick
        '***************************************************************
        ' PURPOSE: Select or deselect the shown flag
        '***************************************************************
        Dim lviSelected As ListViewItem
        If Me.lvwIncomes.SelectedItems.Count > 0 Then
            lviSelected = Me.lvwIncomes.SelectedItems(0)
            ' Only the first selected item is toggled, and any text other than "Yes" counts as not
            ' shown, so it flips to "Yes".
            Select Case lviSelected.SubItems.Item(1).Text
                Case Is = "Yes"
                    lviSelected.SubItems.Item(1).Text = " "
                Case Else
                    lviSelected.SubItems.Item(1).Text = "Yes"
            End Select

            ' Set flag for unsaved changes ------------------------------
            mbChangeMade = True
        End If

    End Sub

    Private Sub lvwIncomes_SelectedIndexChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles lvwIncomes.SelectedIndexChanged
        ' Keeps the move buttons in step with the current selection.
        ConfigureButtons()
    End Sub

    Private Sub picDown_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles picDown.Click
        MoveDown()
    End Sub

    Private Sub picSortAsc_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles picSortAsc.Click
        SortAsc()
    End Sub

    Private Sub picSortDesc_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles picSortDesc.Click
        SortDesc()
    End Sub

    Private Sub picUp_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles picUp.Click
        MoveUp()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' After a close through OK with changes this reads True, and after Discard it reads False.
    ''' </summary>
    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangeMade
        End Get
    End Property

#End Region

#Region "Controls"

    ''' <summary>
    ''' Enabling depends only on whether something is selected, not on its position, so a move at
    ''' either end is left to C_Listview, whose return value decides whether the change flag is set.
    ''' </summary>
    Private Sub ConfigureButtons()
        '*************************************************************************
        ' PURPOSE: Enable/Disable the buttons according to the rules
        '*************************************************************************
        If lvwIncomes.SelectedIndices.Count <= 0 Then
            'disable buttons
            picUp.Enabled = False
            picDown.Enabled = False
        Else
            'Enable buttons
            picUp.Enabled = True
            picDown.Enabled = True
        End If
    End Sub

#End Region

#Region "Private subs"

    Private Sub MoveDown()
        '****************************************************************
        'PURPOSE:   Move an item down
        '****************************************************************
        Dim oLvw As New C_Listview
        ' The change flag is set only when MoveItemDown returns True, so a move that reports
        ' nothing done leaves it untouched.
        Dim bMoved As Boolean = oLvw.MoveItemDown(Me.lvwIncomes)

        ' Signal unsaved change -------------------------------------
        If bMoved = True Then
            mbChangeMade = True
        End If

        Me.lvwIncomes.Focus()

    End Sub

    Private Sub MoveUp()
        '****************************************************************
        'PURPOSE:    Move an item up
        '****************************************************************
        Dim oLvw As New C_Listview
        ' Mirrors MoveDown: the flag is raised only when MoveItemUp reports a move.
        Dim bMoved As Boolean = oLvw.MoveItemUp(Me.lvwIncomes)

        ' Signal unsaved change -------------------------------------
        If bMoved = True Then
            mbChangeMade = True
        End If
        Me.lvwIncomes.Focus()

    End Sub

    Private Sub SortAsc()
        '*************************************************************************
        'PURPOSE:   Sort the list 
        '*************************************************************************
        With Me.lvwIncomes
            ' Setting Ascending sorts the Items collection itself by first-column text, and
            ' switching back to None leaves that order in place while stopping automatic
            ' re-sorting, so later manual moves are not undone.
            .Sorting = Windows.Forms.SortOrder.Ascending
            .Sorting = Windows.Forms.SortOrder.None
        End With
        ' Signal unsaved change -------------------------------------
        mbChangeMade = True

        Me.lvwIncomes.Focus()

    End Sub

    Private Sub SortDesc()
        '*************************************************************************
        'PURPOSE:   Sort the list 
        '*************************************************************************
        With Me.lvwIncomes
            ' Same two-step pattern as SortAsc, in descending order.
            .Sorting = Windows.Forms.SortOrder.Descending
            .Sorting = Windows.Forms.SortOrder.None
        End With

        ' Signal unsaved change -------------------------------------
        mbChangeMade = True

        Me.lvwIncomes.Focus()

    End Sub

    Private Sub UpdateListOrder()
        '************************************************************************
        ' PURPOSE: Update the list order
        '************************************************************************

        Dim oIncs As New C_Incomes(M_Common.gtApp_Incomes_Path)
        Dim lvi As ListViewItem
        ' Starting at -1 and incrementing before use numbers the rows from zero: three rows get 0,
        ' 1 and 2 in display order.
        Dim iListorder As Integer = -1

        'Write the income list order
        For Each lvi In lvwIncomes.Items
            iListorder += 1
            ' The key comes from the Tag set in Load, and the column-1 text ("Yes" or a space) is
            ' passed as the shown value for that record.
            oIncs.ChangeListOrderAndHidden(lvi.Tag.ToString, _
                    iListorder, lvi.SubItems.Item(1).Text)
        Next

        ' Reorders the collection by the new numbers before Save writes it out.
        oIncs.SortByListOrder()
        oIncs.Save()
    End Sub

#End Region

End Class
