' Lets the user reorder the special-focus entries in a list view and mark each one shown or
' hidden, then writes the new order and shown flags back to the store at gtApp_Special_Focus_Path.
' Load fills one row per item, with its name, a shown column and a reach-by date coloured by
' whether it has passed. Buttons, arrow keys, sort icons and double-clicks change only the list
' view and set mbChangeMade. Nothing is written until the form closes: UpdateListOrder runs when
' OK closed it with changes pending, or when KeepChangedData returns 0 on any other close.
Imports A_Real_Budget.M_Common

Public Class F_Sinking_Fund_Reorder

    ''' <summary>
    ''' Set by every edit, read when closing and exposed through ChangesMade; only the discard
    ''' choice clears it.
    ''' </summary>
    Private mbChangeMade As Boolean = False
    ''' <summary>
    ''' True only when OK closes the form with changes pending, which skips the keep-changes prompt.
    ''' </summary>
    Private mbOKClicked As Boolean = False


    Private Sub F_Special_Focus_Reorder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        Const cProcedure As String = "F_Special_Focus_Reorder_FormClosing()"

        Select Case mbOKClicked

            Case True

                If mbChangeMade Then

                    UpdateListOrder()

                End If

            Case False

                ' The result decides the outcome: 0 saves the list, 1 drops the changes so
                ' ChangesMade reports False, and 2 cancels the close and puts focus back on the
                ' list.
                Select Case KeepChangedData(Me, mbChangeMade, "")

                    Case 0

                        UpdateListOrder()

                    Case 1

                        mbChangeMade = False

                    Case 2

                        lvwSpecialFocuses.Focus()

                        e.Cancel = True

                End Select

        End Select


    End Sub


    Private Sub F_Special_Focus_Reorder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Const cProcedure = "FSpecialFOcusReorder_KeyDown"


        Select Case e.KeyCode

            ' Suppressing the key keeps the list view from also handling the arrow itself.
            Case Keys.Up

                e.SuppressKeyPress = True
                MoveUp()

            Case Keys.Down

                e.SuppressKeyPress = True
                MoveDown()

            Case Keys.Escape

                e.SuppressKeyPress = True
                ' Closing this way still passes through FormClosing with mbOKClicked False, so
                ' pending changes still reach the keep-changes prompt.
                Me.DialogResult = DialogResult.Cancel
                Me.Close()

        End Select

    End Sub


    Private Sub F_Special_Focus_Reorder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim loItem As C_Special_Focus
        Dim loSpecialFocuses As C_Special_Focuses
        Dim lrListViewItem As ListViewItem
        Dim lsToday As String
        Dim loDates As New C_DateMethods

        ' Compared below as text with each ReachByDateSortDate, so both strings must share a
        ' format whose text order matches date order.
        lsToday = loDates(Now)

        loSpecialFocuses = New C_Special_Focuses(gtApp_Special_Focus_Path)

        For Each loItem In loSpecialFocuses.Items()

            lrListViewItem = New ListViewItem
            ' Without this, each row's own style would override the ForeColor set on the date
            ' column.
            lrListViewItem.UseItemStyleForSubItems = False

            With lrListViewItem

                ' Columns are 0 name, 1 shown ("Yes", or a single space for hidden) and 2 reach-by
                ' date.
                .SubItems(0).Text = loItem.Name()

                Select Case loItem.Shown()

                    Case True

                        .SubItems.Add("Yes")

                    Case Else

                        .SubItems.Add(" ")

                End Select

                .SubItems.Add(loItem.ReachByDate.ToShortDateString())

                ' A date on or after today gets the normal colour; an earlier date gets the
                ' warning colour.
                If loItem.ReachByDateSortDate >= lsToday Then

                    lrListViewItem.SubItems(2).ForeColor = moF_MDIMain.mrNormalAmountForecolor

                Else

                    lrListViewItem.SubItems(2).ForeColor = moF_MDIMain.mrAmountWarningForecolor


                End If

                ' The key lets UpdateListOrder match each row back to its stored item.
                .Tag = loItem.Key

            End With

            lvwSpecialFocuses.Items.Add(lrListViewItem)

        Next

        ConfigureButtons()

    End Sub


    Private Sub btnHideAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcludeAll.Click

        Const cProcedure = "btnHideAll_Click"

        Dim loListViewItem As ListViewItem

        With lvwSpecialFocuses

            ' An empty list leaves mbChangeMade unchanged.
            If .Items.Count > 0 Then

                For Each loListViewItem In .Items
                    ' A single space is the hidden marker, the same one Load writes and the
                    ' double-click toggle checks.
                    loListViewItem.SubItems(1).Text = " "
                Next loListViewItem

                mbChangeMade = True

            End If

        End With

        lvwSpecialFocuses.Focus()

    End Sub


    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncludeAll.Click

        Const cProcedure = "btnShowAll_Click"

        Dim loListViewItem As ListViewItem

        With lvwSpecialFocuses

            If .Items.Count > 0 Then

                For Each loListViewItem In .Items
                    loListViewItem.SubItems(1).Text = "Yes"
                Next loListViewItem

                mbChangeMade = True

            End If

        End With

        lvwSpecialFocuses.Focus()

    End Sub


    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' With no changes the form closes as Cancel, and the prompt in FormClosing is then called
        ' with mbChangeMade False.
        If mbChangeMade Then

            mbOKClicked = True
            Me.DialogResult = DialogResult.OK

        Else

            Me.DialogResult = DialogResult.Cancel

        End If

        Me.Close()

    End Sub


    Private Sub lvwSpecialFocuses_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSpecialFocuses.DoubleClick

        Dim lsSubItem As String
        Dim lrListViewItem As System.Windows.Forms.ListViewItem

        If lvwSpecialFocuses.SelectedItems.Count > 0 Then

            lrListViewItem = lvwSpecialFocuses.SelectedItems(0)

            lsSubItem = lrListViewItem.SubItems(1).Text


            ' Any text other than "Yes" flips to "Yes", so a row can only ever hold one of the two
            ' markers.
            If lsSubItem = "Yes" Then

                lrListViewItem.SubItems(1).Text = " "

            Else

                lrListViewItem.SubItems(1).Text = "Yes"

            End If

            ' Set even when two toggles restore the original value.
            mbChangeMade = True

        End If

    End Sub


    Private Sub lvwSpecialFocuses_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSpecialFocuses.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    Private Sub picDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDown.Click

        MoveDown()

    End Sub

    Private Sub picSortAsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSortAsc.Click

        SortAsc()

    End Sub

    Private Sub picSortDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSortDesc.Click

        SortDesc()

    End Sub

    Private Sub picUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picUp.Click

        MoveUp()

    End Sub


    Public ReadOnly Property ChangesMade() As Boolean

        Get

            ChangesMade = mbChangeMade

        End Get

    End Property

    Private Sub ConfigureButtons()

        ' Only the move icons depend on a selection; the sort icons stay enabled whatever is
        ' selected.
        If lvwSpecialFocuses.SelectedIndices.Count > 0 Then

            picUp.Enabled = True
            picDown.Enabled = True

        Else

            picUp.Enabled = False
            picDown.Enabled = False

        End If

    End Sub

    Private Sub MoveDown()

        With New C_Listview

            ' The flag is raised only when MoveItemDown reports that an item actually moved.
            If .MoveItemDown(lvwSpecialFocuses) Then

                mbChangeMade = True

            End If

        End With

        lvwSpecialFocuses.Focus()

    End Sub


    Private Sub MoveUp()

        With New C_Listview

            If .MoveItemUp(lvwSpecialFocuses) Then

                mbChangeMade = True

            End If

        End With

        lvwSpecialFocuses.Focus()

    End Sub

    Private Sub SortAsc()

        With lvwSpecialFocuses

            ' With no custom sorter, the list view sorts rows by their first-column text.
            ' Switching back to None keeps that order but stops automatic re-sorting, so later
            ' moves stick. The flag is set even if the order was already sorted.
            .Sorting = SortOrder.Ascending
            .Sorting = SortOrder.None

        End With

        mbChangeMade = True
        lvwSpecialFocuses.Focus()

    End Sub


    Private Sub SortDesc()

        With lvwSpecialFocuses

            .Sorting = SortOrder.Descending
            .Sorting = SortOrder.None

        End With

        mbChangeMade = True
        lvwSpecialFocuses.Focus()

    End Sub

    Private Sub UpdateListOrder()

        Dim liOrder As Integer
        Dim loItem As C_Special_Focus
        Dim loSpecialFocuses As C_Special_Focuses
        Dim loListItem As System.Windows.Forms.ListViewItem

        loSpecialFocuses = New C_Special_Focuses(gtApp_Special_Focus_Path)

        ' Starting at -1 numbers the rows from 0, so three rows get orders 0, 1 and 2.
        liOrder = -1

        For Each loListItem In lvwSpecialFocuses.Items

            liOrder += 1

            ' The shown column text ("Yes" or " ") is passed as it stands.
            loSpecialFocuses.ChangeListOrderAndHidden(loListItem.Tag.ToString(), liOrder, loListItem.SubItems(1).Text)

        Next

        ' Items are sorted into their new order before the store is saved.
        loSpecialFocuses.SortByListOrder()

        loSpecialFocuses.Save()

    End Sub

End Class
