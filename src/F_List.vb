''' <summary>
''' Shows one of four lists in a single list view: memos, other budget spaces that hold a file to
''' import, holiday download files, or bills paid with a given credit card. The caller picks the
''' list with TypeOfList. Load fills and sorts the list and selects the first row, and OK or a
''' double click returns OK only when a row is selected. TypeOfImport and CreditCardKey are read
''' only during load, so they must be set before the form is shown, and the bills list has OK
''' hidden.
''' </summary>
Public Class F_List
    Public Enum ImportType As Integer
        Holidays = 0
        OutgoCategories = 2
        Contacts = 3
        None = 4
        HolidayDownload = 5
    End Enum

    Public Enum ListType As Integer
        Memos = 0
        DataSets = 1
        HolidayDownloadFiles = 2
        BillsPaidWithCreditCard = 3
    End Enum

    ''' <summary>
    ''' Only the DataSets list uses this, to choose which file a budget space must contain.
    ''' </summary>
    Dim meImportType As ImportType = ImportType.None
    Dim meListType As ListType = ListType.Memos
    ''' <summary>
    ''' Only the BillsPaidWithCreditCard list uses this, as the filter for its bills.
    ''' </summary>
    Dim mtCreditCardKey As String = String.Empty

    Private Sub F_List_Memos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_List_Memos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim bError As Boolean = False

        lvwList.Items.Clear()
        lvwList.BeginUpdate()
        Dim MyListviewItem As ListViewItem
        Select Case meListType
            Case ListType.Memos
                Me.Text = "Memos"
                Dim tMemos As New C_Memos(gtApp_Memos_Path)
                For Each myMemo As C_Memo In tMemos.Items
                    MyListviewItem = New ListViewItem
                    MyListviewItem.SubItems(0).Text = myMemo.Memo
                    lvwList.Items.Add(MyListviewItem)
                Next
            Case ListType.DataSets
                Me.Text = "Budget Spaces"
                Dim tPath As New C_BuildPaths
                Dim tNews As String = String.Empty
                Dim tDataSets As New C_DataSets(gtApp_Data_Set_Path)
                For Each tDataSet As C_DataSet In tDataSets.Items
                    'Do not show current.
                    If tDataSet.Key <> GlobalINIValues.CurrentDataSetKey Then
                        If System.IO.Directory.Exists(tDataSet.Path) Then
                            ' OutgoCategories looks for the outgo categories file and Contacts for
                            ' the contacts file, and every other import type, None included, falls
                            ' back to the holidays file. Budget spaces whose folder or file is
                            ' missing are left out, and the Tag keeps the folder path for the
                            ' caller.
                            If System.IO.File.Exists(tPath.BuildOnePath(If(meImportType = ImportType.OutgoCategories, "IncComp_outgo_categories.xml", If(meImportType = ImportType.Contacts, "IncComp_contacts.xml", "IncComp_holidays.xml")), tDataSet.Path)) Then
                                MyListviewItem = New ListViewItem
                                With MyListviewItem
                                    .SubItems(0).Text = tDataSet.Name
                                    .Tag = tDataSet.Path
                                End With
                                lvwList.Items.Add(MyListviewItem)
                            End If
                        End If
                    End If
                Next
            Case ListType.HolidayDownloadFiles
                Me.Text = "Holiday Download Files"
                Dim tHolidayDownloadList As New C_Holiday_Download_List
                ' On error no rows are added, and the form closes with Cancel once the load ends.
                bError = tHolidayDownloadList.AnError
                If bError = False Then
                    Dim tName As String = String.Empty
                    For Each FilePath As String In tHolidayDownloadList.HolidayList.Lines
                        ' Blank lines are skipped.
                        If FilePath.Length > 0 Then
                            ' The display name is the text after the first underscore with the
                            ' .xml ending dropped. For example, "x_Easter.xml" has IndexOf 1,
                            ' which gives "Easter.xml" and then "Easter". With no underscore,
                            ' IndexOf returns -1, so the whole path is kept before trimming.
                            tName = FilePath.Substring(FilePath.IndexOf("_") + 1)
                            tName = tName.Substring(0, tName.Length - ".xml".Length)
                            MyListviewItem = New ListViewItem
                            With MyListviewItem
                                .SubItems(0).Text = tName
                                .Tag = FilePath
                            End With
                            lvwList.Items.Add(MyListviewItem)
                        End If
                    Next
                End If
            Case ListType.BillsPaidWithCreditCard
                Me.Text = "Bills Paid With Credit Card"
                Dim tBills As New C_Bills(gtApp_Bills_Path)
                Dim tBillsPayedWithCreditCard As List(Of C_Bill) = tBills.BillsPaidWithCreditCard(mtCreditCardKey)
                For Each tBill As C_Bill In tBillsPayedWithCreditCard
                    MyListviewItem = New ListViewItem
                    MyListviewItem.SubItems(0).Text = tBill.GetNameWithStatus
                    lvwList.Items.Add(MyListviewItem)
                Next
                ' This list is view-only, so there is no OK to return a selection.
                btnOK.Visible = False
        End Select
        Dim tLV As New C_Listview
        ' Sorts on the first column as text.
        tLV.Sort(lvwList, 0, True, True, C_Listview.ListviewColType.StringCol)
        ' Comparisons group left to right, so this is true for every list except the bills list.
        ' The bills list therefore gets no preselected row and no change to OK.
        If meListType = ListType.BillsPaidWithCreditCard = False Then
            If lvwList.Items.Count > 0 Then
                lvwList.Items(0).Selected = True
            Else
                ' An empty list leaves nothing to choose, so OK is disabled.
                btnOK.Enabled = False
            End If
        End If

        lvwList.EndUpdate()

        ' Closing from Load hands Cancel back to the caller before the form is used.
        If bError = True Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With no row selected, OK acts as Cancel.
        If lvwList.SelectedItems.Count <= 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        Me.Close()
    End Sub

    Private Sub lvwList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwList.DoubleClick
        ' The selection check stops a double click on empty space from closing with OK.
        ' PerformClick does nothing on a hidden button, so double clicks on the bills list are
        ' ignored.
        If lvwList.SelectedItems.Count > 0 Then
            btnOK.PerformClick()
        End If
    End Sub

    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal Value As String)
            mtCreditCardKey = Value
        End Set
    End Property

    Public WriteOnly Property TypeOfImport() As ImportType
        Set(ByVal Value As ImportType)
            meImportType = Value
        End Set
    End Property

    Public WriteOnly Property TypeOfList() As ListType
        Set(ByVal Value As ListType)
            meListType = Value
        End Set
    End Property
End Class
