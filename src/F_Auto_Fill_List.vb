''' <summary>
''' The lists F_Auto_Fill_List shows: a predefined list of outgo categories to pick from, or the
''' remembered descriptions or memos of the open budget space.
''' </summary>
Public Enum ListType As Integer
    Categories = 0
    Descriptions = 1
    Memos = 2
End Enum

''' <summary>
''' With Categories, the checked names are read from lvwList by the caller after OK. With
''' Descriptions or Memos, OK deletes the checked entries from their file.
''' </summary>
Public Class F_Auto_Fill_List

    Private meTypeOfList As ListType = ListType.Categories

    ''' <summary>
    ''' The categories offered for a new budget space.
    ''' </summary>
    Private ReadOnly mtCategories() As String = {"Auto", "Charity", "Child Care", "Clothing", "Dining Out", _
        "Education", "Entertainment", "Gifts", "Groceries", "Health", "Home Maintenance", "Insurance", _
        "Loans", "Medical", "Personal Care", "Pets", "Rent or Mortgage", "Subscriptions", "Taxes", _
        "Telephone", "Transportation", "Travel", "Utilities"}

    Private Sub F_Auto_Fill_List_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lvwList.BeginUpdate()
        lvwList.Items.Clear()

        Select Case meTypeOfList
            Case ListType.Categories
                Me.Text = "Outgo Categories"
                lblMessage.Text = "Check the outgo categories to add"
                btnOK.Text = "Add"
                For Each tName As String In mtCategories
                    lvwList.Items.Add(tName)
                Next
            Case Else
                Me.Text = If(meTypeOfList = ListType.Memos, "Memos", "Descriptions")
                lblMessage.Text = "Check the " & Me.Text.ToLower & " to delete"
                btnOK.Text = "Delete"
                For Each oMemo As C_Memo In New C_Memos(ListPath).Items
                    lvwList.Items.Add(oMemo.Memo)
                Next
                lvwList.Sorting = SortOrder.Ascending
        End Select

        lvwList.EndUpdate()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If lvwList.CheckedItems.Count <= 0 Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        If meTypeOfList <> ListType.Categories Then
            If Not UserIsSerious(Me, "The checked " & Me.Text.ToLower & " will be deleted", "Serious?", True, True) Then Exit Sub

            Dim oMemos As New C_Memos(ListPath)
            For Each oItem As ListViewItem In lvwList.CheckedItems
                oMemos.Items.RemoveAll(Function(x) x.Memo = oItem.Text)
            Next
            oMemos.Save()
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private ReadOnly Property ListPath() As String
        Get
            If meTypeOfList = ListType.Memos Then Return gtApp_Memos_Path
            Return gtApp_Descriptions_Path
        End Get
    End Property

    Public WriteOnly Property TypeOfList() As ListType
        Set(ByVal value As ListType)
            meTypeOfList = value
        End Set
    End Property

End Class
