''' <summary>
''' Reorders the bills of one outgo category and includes or excludes them. The category's bills
''' take the list order positions they held between them, so bills of other categories keep
''' theirs. Set CategoryKey before showing; ChangesMade tells whether anything was saved.
''' </summary>
Public Class F_Bill_Reorder_Bills

    ''' <summary>
    ''' Raised by every move, sort, include or exclude, and double-click toggle. FormClosing reads
    ''' it to decide whether to save, and ChangesMade returns it. A discard choice on closing resets
    ''' it, so the caller then sees no change.
    ''' </summary>
    Private mbChangeMade As Boolean = False
    ''' <summary>
    ''' Set only when OK is clicked with changes pending, so FormClosing saves without asking.
    ''' </summary>
    Private mbOKClicked As Boolean = False
    Private mtCategoryKey As String = String.Empty

    ''' <summary>
    ''' Every close comes through here, including OK, Escape and the title bar. Only the OK path
    ''' saves without a question. Any other close hands the choice to KeepChangedData.
    ''' </summary>
    Private Sub F_Bill_Reorder_Bills_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbOKClicked Then
            If mbChangeMade Then UpdateListOrder()
        Else
            ' The result is read as 0 to save, 1 to drop the changes and report none, or 2 to stay
            ' open with the list focused. Cancelling the close is what keeps the form open.
            Select Case KeepChangedData(Me, mbChangeMade, "")
                Case 0
                    UpdateListOrder()
                Case 1
                    mbChangeMade = False
                Case 2
                    lvwBills.Focus()
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub F_Bill_Reorder_Bills_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' Suppressing the key press keeps the list view from also moving its own selection
                ' as the item moves.
                e.SuppressKeyPress = True
                MoveUp()
            Case Keys.Down
                e.SuppressKeyPress = True
                MoveDown()
            Case Keys.Escape
                e.SuppressKeyPress = True
                ' The Cancel result does not skip saving. Close still runs FormClosing, where
                ' unsaved changes are offered for keeping.
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    Private Sub F_Bill_Reorder_Bills_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Rows follow the order ItemsByOutgoCategory returns. The Tag holds the bill key that
        ' UpdateListOrder looks up. A single space marks an excluded bill, because only the text
        ' "Yes" counts as included.
        For Each oBill As C_Bill In (New C_Bills(gtApp_Bills_Path)).ItemsByOutgoCategory(mtCategoryKey)
            Dim oItem As New ListViewItem(oBill.Name)
            If oBill.Active Then
                oItem.SubItems.Add("Yes")
            Else
                oItem.SubItems.Add(" ")
            End If
            oItem.Tag = oBill.Key
            lvwBills.Items.Add(oItem)
        Next
        ' Up and Down stay disabled until a row is selected.
        ConfigureButtons()
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        MoveDown()
    End Sub

    Private Sub btnExcludeAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcludeAll.Click
        SetIncluded(" ")
    End Sub

    Private Sub btnIncludeAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncludeAll.Click
        SetIncluded("Yes")
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With nothing changed the result is Cancel, and FormClosing takes its non-OK branch with
        ' no change flagged.
        If mbChangeMade Then
            mbOKClicked = True
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub btnSortAsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortAsc.Click
        ' Setting Ascending sorts the rows by name once. Setting None right after stops the list
        ' from staying sorted, so later Up and Down moves are not undone. The sort counts as a
        ' change even if the order was already sorted.
        lvwBills.Sorting = SortOrder.Ascending
        lvwBills.Sorting = SortOrder.None
        mbChangeMade = True
        lvwBills.Focus()
    End Sub

    Private Sub btnSortDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortDesc.Click
        lvwBills.Sorting = SortOrder.Descending
        lvwBills.Sorting = SortOrder.None
        mbChangeMade = True
        lvwBills.Focus()
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        MoveUp()
    End Sub

    Private Sub lvwBills_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwBills.DoubleClick
        If lvwBills.SelectedItems.Count > 0 Then
            ' Sub-item 1 is the included column; the toggle switches it between "Yes" and a space.
            With lvwBills.SelectedItems(0).SubItems(1)
                If .Text = "Yes" Then
                    .Text = " "
                Else
                    .Text = "Yes"
                End If
            End With
            mbChangeMade = True
        End If
    End Sub

    Private Sub lvwBills_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwBills.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    Public WriteOnly Property CategoryKey() As String
        Set(ByVal value As String)
            mtCategoryKey = value
        End Set
    End Property

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangeMade
        End Get
    End Property

    Private Sub ConfigureButtons()
        ' Only moving needs a selection. The sort, include and exclude buttons work on the whole
        ' list.
        btnUp.Enabled = lvwBills.SelectedIndices.Count > 0
        btnDown.Enabled = lvwBills.SelectedIndices.Count > 0
    End Sub

    Private Sub MoveDown()
        With New C_Listview
            ' The change flag is raised only when MoveItemDown returns True.
            If .MoveItemDown(lvwBills) Then mbChangeMade = True
        End With
        lvwBills.Focus()
    End Sub

    Private Sub MoveUp()
        With New C_Listview
            If .MoveItemUp(lvwBills) Then mbChangeMade = True
        End With
        lvwBills.Focus()
    End Sub

    Private Sub SetIncluded(ByVal Included As String)
        ' An empty list flags no change.
        If lvwBills.Items.Count > 0 Then
            For Each oItem As ListViewItem In lvwBills.Items
                oItem.SubItems(1).Text = Included
            Next
            mbChangeMade = True
        End If
        lvwBills.Focus()
    End Sub

    ''' <summary>
    ''' The category's list order positions, lowest first, go to its rows from the top.
    ''' </summary>
    Private Sub UpdateListOrder()
        ' Positions come from the stored bills, not from the rows. For example, category bills
        ' with ListOrder 7, 2 and 12 sort to 2, 7, 12, so the top row gets 2, the next 7 and the
        ' last 12. Positions held by other categories are never touched.
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oOrders As List(Of Integer) = oBills.ItemsByOutgoCategory(mtCategoryKey).ConvertAll(Function(x As C_Bill) x.ListOrder)
        oOrders.Sort()
        Dim iRow As Integer = 0
        For Each oItem As ListViewItem In lvwBills.Items
            Dim oBill As C_Bill = oBills.ItemByKey(oItem.Tag.ToString)
            ' A row whose key is no longer found is skipped and uses up no position. The count
            ' check stops rows beyond the stored bills from reading past the list.
            If oBill IsNot Nothing AndAlso iRow < oOrders.Count Then
                oBill.ListOrder = oOrders(iRow)
                oBill.Active = (oItem.SubItems(1).Text = "Yes")
                iRow += 1
            End If
        Next
        ' Sorting before saving writes the bills in their new list order.
        oBills.SortByListOrder()
        oBills.Save()
    End Sub

End Class
