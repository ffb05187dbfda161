''' <summary>
''' Lets the user browse, pick, add, edit and delete data sets (budget spaces) stored through
''' C_DataSets, showing each in lvwDataSets as key, name, checking account, folder and static
''' projection date, with the folder also kept in the item's Tag. ListDataSets is the hub: loading
''' the form, changing the combo, adding, editing and deleting all rebuild the list through it, and
''' it also drops stored entries whose folder no longer exists. Each data set keeps its own
''' IncComp_ini.txt in its folder. To reach it, the code repoints the shared gtApp_INI_Path and
''' LocalINIValues at that file, then restores the path and rereads it so the app's own values are
''' back in LocalINIValues. Window placement persists through GlobalINIValues between sessions.
''' </summary>
Public Class F_Data_Sets

#Region "Form functions"

    Private Sub F_Data_Sets_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        With GlobalINIValues

            ' The state is recorded first, so a maximized window keeps its state while the bounds
            ' saved from an earlier session stay untouched.
            .DSetWindowState = Me.WindowState

            '
            ' Save the form's location
            '
            If Me.WindowState <> FormWindowState.Maximized Then

                ' A minimized window is restored before its bounds are read, so the saved
                ' Top/Left/Height/Width are those of the normal window rather than the minimized
                ' one.
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If

                .DSetWindowState = FormWindowState.Normal
                .DSetTop = Me.Top
                .DSetLeft = Me.Left
                .DSetHeight = Me.Height
                .DSetWidth = Me.Width

            End If

            ' Persists every DSet value, whichever branch ran.
            .WriteDSKey()

        End With

    End Sub

    Private Sub F_Data_Sets_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape closes as Cancel, the same result btnOK gives when nothing new is chosen;
        ' SuppressKeyPress keeps the key from reaching the focused control.
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If

    End Sub

    Private Sub F_Data_Sets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

#Region "Set the location and size of the form"

        With GlobalINIValues

            ' All four values at -1 mean no placement was ever saved, so the form is simply
            ' centered.
            If .DSetTop = -1 AndAlso .DSetLeft = -1 AndAlso .DSetHeight = -1 AndAlso .DSetWidth = -1 Then

                Me.CenterToScreen()

            Else

                Me.Height = .DSetHeight
                Me.Width = .DSetWidth

                ' A saved negative Top or Left is not trusted, so the saved size is kept but the
                ' form is centered in the normal state.
                If .DSetTop < 0 OrElse .DSetLeft < 0 Then

                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()

                Else

                    Me.Top = .DSetTop
                    Me.Left = .DSetLeft
                    Me.WindowState = .DSetWindowState

                End If

            End If

        End With

#End Region

        ' Moving the combo from its initial unselected index to 0 raises SelectedIndexChanged,
        ' which fills the list through ListDataSets with all data sets.
        cmbList.SelectedIndex = 0

    End Sub

#End Region

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' OK is returned only when a data set other than the current one (matched on the key in
        ' column 0) is selected; picking the current one, or nothing, closes as Cancel.
        If lvwDataSets.SelectedItems.Count > 0 Then
            If lvwDataSets.SelectedItems.Item(0).SubItems.Item(0).Text = GlobalINIValues.CurrentDataSetKey Then
                Me.DialogResult = DialogResult.Cancel
            Else
                Me.DialogResult = DialogResult.OK
            End If
        Else
            Me.DialogResult = DialogResult.Cancel
        End If


        Me.Close()
    End Sub

#Region "Selection Box change"

    Private Sub cmbList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbList.SelectedIndexChanged

        ' Index 0 lists every data set; any other entry filters by the combo's text as a letter.
        ListDataSets()

    End Sub

#End Region

#Region "lvwDataSets methods"

    Private Sub lvwDataSets_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwDataSets.MouseDoubleClick
        btnOK.PerformClick()
    End Sub

    Private Sub lvwDataSets_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwDataSets.Resize

        Dim clsResize As New C_Listview

        ' Column 2 is the checking account column in the layout built by ListDataSets.
        clsResize.ResizeColumn(lvwDataSets, 2)

    End Sub

    Private Sub lvwDataSets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwDataSets.SelectedIndexChanged
        ' Keeps the edit and trash icons in step with the selection.
        ConfigureButtons()
    End Sub

#End Region

#Region "Edit fields"

    Private Sub picEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEdit.Click
        EditItem()
    End Sub

#End Region

#Region "Add new"

    Private Sub picNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNew.Click
        AddNew()
    End Sub

#End Region

#Region "Delete DataSet"

    Private Sub picTrash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTrash.Click
        DeleteItem()
    End Sub

#End Region

#Region "AddNew"

    ''' <summary>
    ''' Add a new item
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddNew()

        ' 
        ' Display the add dialog
        Dim frmAdd As New F_Data_Set
        Dim clsDS As C_DataSets
        Dim NewDS As C_DataSet
        Dim clsBuildPath As C_BuildPaths
        Dim clsDateMethods As C_DateMethods
        Dim sIniPath As String

        ' The same F_Data_Set dialog serves add and edit; Mode tells it which.
        frmAdd.Mode = EventMode.NewEvent

        '
        ' Add the new data set
        ' cancel if user said no
        If frmAdd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            NewDS = New C_DataSet

            NewDS.Name = frmAdd.txtName.Text
            NewDS.CheckingAccount = frmAdd.txtCheckingAccount.Text
            NewDS.Path = frmAdd.txtFolder.Text


            ' The data set's own INI is only written when a static projection is requested;
            ' otherwise the new folder gets no INI from this method.
            If frmAdd.chkStaticProjection.Checked Then
                clsBuildPath = New C_BuildPaths
                clsDateMethods = New C_DateMethods
                sIniPath = gtApp_INI_Path

                ' Points the shared INI path at the new data set's folder so ReadINI and WriteINI
                ' act on that data set's IncComp_ini.txt.
                gtApp_INI_Path = clsBuildPath.BuildOnePath("IncComp_ini.txt", NewDS.Path)

                LocalINIValues.ReadINI()
                LocalINIValues.StaticProjection = True
                LocalINIValues.StaticProjectionDate = clsDateMethods(frmAdd.dtpStart.Value)
                LocalINIValues.WriteINI()

                ' Restores the app's INI path and rereads it so LocalINIValues again holds the
                ' app's own settings, not the new data set's.
                gtApp_INI_Path = sIniPath
                LocalINIValues.ReadINI()

            End If

            '
            ' add and save
            clsDS = New C_DataSets(gtApp_Data_Set_Path)
            ' The data set is stored only after its INI was written, and Save writes the
            ' collection back to gtApp_Data_Set_Path.
            clsDS.Add(NewDS, True)
            clsDS.Save()

            '
            ' refresh the grid
            ListDataSets(frmAdd.txtName.Text)

        End If

        '
        ' Cleanup
        frmAdd.Dispose()
        ' The new name passed above makes ListDataSets select the added data set.
        lvwDataSets.Focus()

    End Sub

#End Region

#Region "ConfigureButtons"
    Private Sub ConfigureButtons()

        Dim sKey As String = String.Empty

        ' Reading SelectedItems(0) with nothing selected throws, so the Catch doubles as the
        ' empty-selection case and disables both icons.
        Try
            sKey = lvwDataSets.SelectedItems(0).SubItems(0).Text

        Catch ex As Exception
            picEdit.Enabled = False
            picTrash.Enabled = False
            Exit Sub
        End Try

        If lvwDataSets.SelectedIndices.Count <= 0 Then
            picEdit.Enabled = False
            picTrash.Enabled = False
            Exit Sub
        End If

        ' Key "1" and the current data set can be edited but never deleted; any other key allows
        ' both.
        Select Case sKey

            ' Personal
            Case "1", GlobalINIValues.CurrentDataSetKey

                picEdit.Enabled = True
                picTrash.Enabled = False

            Case Else
                picEdit.Enabled = True
                picTrash.Enabled = True
        End Select

    End Sub

#End Region

#Region "Delete selected Item"

    Private Sub DeleteItem()

        Dim clsSB As New C_StringBuilder
        Dim sFolder As String
        Dim clsDS As C_DataSets

        '
        ' first warning
        With clsSB
            ' Column 1 holds the name, so the warning shows the budget space's name rather than
            ' its key.
            .AppendString("Budget space ")
            .AppendString(lvwDataSets.SelectedItems(0).SubItems(1).Text.Trim)
            .AppendString(" will be permanently deleted")
            .AppendString(vbCrLf)
            .AppendString(vbCrLf)
            .AppendString("*** Deleting a budget space cannot be undone! ***")

            '
            ' See if he's really sure
            If Not UserIsSerious(Me, .FullText, "Serious?", True, True) Then
                lvwDataSets.Focus()
                Exit Sub
            End If

        End With

        '
        ' Second warning
        With clsSB

            .Clear()
            .AppendString("All files in budget space ")
            .AppendString(lvwDataSets.SelectedItems(0).SubItems(1).Text.Trim)
            .AppendString(vbCrLf)

            .AppendString(" (plus any folders below the budget space folder)")
            .AppendString(vbCrLf)

            .AppendString(" are being permanently deleted!")

            '
            ' See if he's really sure
            If Not UserIsSerious(Me, .FullText, "Serious?", True, True) Then
                lvwDataSets.Focus()
                Exit Sub
            End If

        End With

        clsSB = Nothing

        '
        ' delete the folder and all files and folders in it. 
        Try
            ' Column 3 holds the data set's folder; the delete is recursive, so every subfolder
            ' goes too.
            sFolder = lvwDataSets.SelectedItems(0).SubItems(3).Text
            System.IO.Directory.Delete(sFolder, True)

        Catch ex As Exception
            ' If the folder cannot be deleted, the stored entry is kept, so the list still shows
            ' the data set.
            DisplayError("Unable to delete folder" & vbCrLf & vbCrLf & ex.Message, "Error", False)
            lvwDataSets.Focus()
            Exit Sub
        End Try


        '
        ' Delete the key
        clsDS = New C_DataSets(gtApp_Data_Set_Path)

        ' The entry is removed by the key in column 0 only after its folder is gone.
        clsDS.RemoveByKey(lvwDataSets.SelectedItems(0).SubItems(0).Text)

        '
        ' Save The file
        clsDS.Save()

        ' 
        ' Reload all of the items minus the deleted item
        ListDataSets()

        lvwDataSets.Focus()

    End Sub

#End Region

#Region "Edit Item"
    Private Sub EditItem()

        Dim clsDS As C_DataSets
        Dim CurrentDS As C_DataSet
        Dim iKey As Integer
        Dim clsBuildPath As C_BuildPaths
        Dim clsDateMethods As C_DateMethods
        Dim sIniPath As String

        '
        ' Display the edit dialog
        Dim frmEdit As New F_Data_Set
        Dim lvwSelection As ListViewItem
        Dim blnDateFlag As Boolean = True

        frmEdit.Mode = EventMode.EditEvent

        '
        ' get the selected lvw item
        lvwSelection = lvwDataSets.SelectedItems(0)

        '
        ' Populate the add form with the selected item data
        frmEdit.txtName.Text = lvwSelection.SubItems(1).Text
        ' Columns 1 to 3 carry name, checking account and folder, in the order ListDataSets adds
        ' them.
        frmEdit.txtCheckingAccount.Text = lvwSelection.SubItems(2).Text
        frmEdit.txtFolder.Text = lvwSelection.SubItems(3).Text

        ' 
        ' If there is an advp date, keep the static projection on
        If lvwSelection.SubItems(4).Text.Trim.Length > 0 Then

            ' Column 4 holds the projection date, or a single space when there is none, so a
            ' trimmed length above zero means a static projection is on and stays editable.
            frmEdit.chkStaticProjection.Enabled = True
            frmEdit.chkStaticProjection.Checked = True

            frmEdit.dtpStart.Enabled = True
            frmEdit.dtpStart.Value = Convert.ToDateTime(lvwSelection.SubItems(4).Text)

        Else
            Dim clsPayFiles As C_Payment_Files
            Dim s As String = gtApp_Data_Folder

            ' Temporarily points the shared data folder at this data set's folder (from the item's
            ' Tag, with a trailing backslash added) while C_Payment_Files is constructed, then
            ' restores it straight after.
            gtApp_Data_Folder = New C_Strings().AddChar(lvwSelection.Tag.ToString, "\")

            clsPayFiles = New C_Payment_Files

            gtApp_Data_Folder = s

            ' A data set with no payment file dates may have a static projection switched on; once
            ' it holds data, the checkbox and date are locked.
            If clsPayFiles.FileSortDates.Count <= 0 Then

                ' 
                ' data set is empty, allow adv
                frmEdit.chkStaticProjection.Enabled = True
                frmEdit.dtpStart.Enabled = True

            Else

                '
                ' data set is not empty. don't mess
                frmEdit.chkStaticProjection.Enabled = False
                frmEdit.dtpStart.Enabled = False

            End If

        End If

        '
        ' change the data set 
        ' cancel if user said no 
        If frmEdit.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            clsDS = New C_DataSets(gtApp_Data_Set_Path)
            ' Looks up the index of the selected key in the collection, then works on the item at
            ' that index.
            iKey = clsDS(lvwSelection.SubItems(0).Text)
            CurrentDS = clsDS.Item(iKey)

            '
            ' Update the static projection date
            clsBuildPath = New C_BuildPaths
            clsDateMethods = New C_DateMethods
            sIniPath = gtApp_INI_Path

            gtApp_INI_Path = clsBuildPath.BuildOnePath("IncComp_ini.txt", CurrentDS.Path)

            LocalINIValues.ReadINI()
            ' blnDateFlag is always True, so this tests whether the checkbox is checked: checked
            ' stores the picked date, unchecked clears both the flag and the date.
            Select Case frmEdit.chkStaticProjection.Checked
                Case blnDateFlag
                    LocalINIValues.StaticProjection = True
                    LocalINIValues.StaticProjectionDate = clsDateMethods(frmEdit.dtpStart.Value)
                Case Else
                    LocalINIValues.StaticProjection = False
                    LocalINIValues.StaticProjectionDate = String.Empty
            End Select
            LocalINIValues.WriteINI()

            gtApp_INI_Path = sIniPath
            LocalINIValues.ReadINI()

            ' Only name and checking account are updated on the stored item; its key and folder
            ' are left as they were.
            CurrentDS.Name = frmEdit.txtName.Text
            CurrentDS.CheckingAccount = frmEdit.txtCheckingAccount.Text
            clsDS.Item(iKey) = CurrentDS
            clsDS.Save()

            '
            ' refresh the grid
            ListDataSets()

        End If

        '
        ' cleanup
        frmEdit.Dispose()
        lvwDataSets.Focus()

    End Sub

#End Region

#Region "ListDataSets"
    ''' <summary>
    ''' List the DataSets for the user to select
    ''' </summary>
    ''' <param name="NewName">If provided, we'll highlight this one after the listing is complete</param>
    ''' <remarks></remarks>
    Private Sub ListDataSets(Optional ByVal NewName As String = "")

        ' Reloaded from disk on each call, so the list always reflects the saved collection.
        Dim clsDS As New C_DataSets(gtApp_Data_Set_Path)
        Dim clsDSItem As C_DataSet
        Dim Items As New List(Of C_DataSet)
        Dim lviSelection As ListViewItem
        Dim sMissingKeys As List(Of String)
        Dim clsBuildPath As C_BuildPaths
        Dim sIniPath As String
        Dim clsDateMethods As C_DateMethods
        Dim iSelection As Integer
        Dim blnDateFlag As Boolean = True

        '
        ' List as selected
        Select Case cmbList.SelectedIndex
            Case 0
                Items = clsDS.Items
            Case Else
                Items = clsDS.ItemsByLetter(cmbList.Text)
        End Select

        lvwDataSets.BeginUpdate()

        '
        ' clear the lvw
        lvwDataSets.Items.Clear()

        sMissingKeys = New List(Of String)

        clsBuildPath = New C_BuildPaths
        sIniPath = gtApp_INI_Path
        clsDateMethods = New C_DateMethods

        '
        ' add the ones that have a physical folder to the list
        For Each clsDSItem In Items

            ' Entries whose folder no longer exists are not shown; their keys are collected and
            ' removed from the store after the loop.
            If System.IO.Directory.Exists(clsDSItem.Path) Then

                ' New 
                Dim lviItem As New ListViewItem

                With lviItem

                    ' Column order is key, name, checking account, folder, projection date;
                    ' EditItem, DeleteItem and ConfigureButtons read columns by these positions.
                    .SubItems(0).Text = clsDSItem.Key
                    .SubItems.Add(clsDSItem.Name)
                    .SubItems.Add(clsDSItem.CheckingAccount)

                    ' Key "1" shows a blank folder column, though its real path is still kept in
                    ' Tag.
                    Select Case clsDSItem.Key
                        Case "1"
                            .SubItems.Add(" ")
                        Case Else
                            .SubItems.Add(clsDSItem.Path)
                    End Select

                    ' Each visible data set's own INI is loaded in turn to fill the projection
                    ' date column; the shared path is restored after the loop.
                    gtApp_INI_Path = clsBuildPath.BuildOnePath("IncComp_ini.txt", clsDSItem.Path)


                    LocalINIValues.ReadINI()

                    Select Case LocalINIValues.StaticProjection
                        Case blnDateFlag
                            .SubItems.Add(clsDateMethods.BuildDate(LocalINIValues.StaticProjectionDate).ToShortDateString)
                        Case Else
                            ' A single space, not an empty string, fills the empty column;
                            ' EditItem trims it before testing.
                            .SubItems.Add(" ")
                    End Select

                    .Tag = clsDSItem.Path

                End With

                lvwDataSets.Items.Add(lviItem)
                lviItem = Nothing

            Else
                sMissingKeys.Add(clsDSItem.Key)
            End If

        Next

        lvwDataSets.EndUpdate()

        gtApp_INI_Path = sIniPath
        ' Rereads the app's INI so LocalINIValues no longer holds the last data set's settings.
        LocalINIValues.ReadINI()

        '
        ' If the user supplied a new name, select that data set
        iSelection = -1
        Dim bFlag As Boolean = False

        If NewName.Length <= 0 Then
            For Each lviSelection In lvwDataSets.Items

                iSelection = iSelection + 1

                If lviSelection.SubItems(0).Text = GlobalINIValues.CurrentDataSetKey Then
                    bFlag = True
                    GoTo Finished
                End If
            Next
        Else
            For Each lviSelection In lvwDataSets.Items

                iSelection = iSelection + 1

                If lviSelection.SubItems(1).Text = NewName Then
                    bFlag = True
                    GoTo Finished
                End If
            Next
        End If

Finished:

        If bFlag Then
            ' If nothing matched, nothing is selected and the edit and trash icons follow through
            ' ConfigureButtons.
            lvwDataSets.Items(iSelection).Selected = True
        End If

        '
        ' Remove the items from the data set
        ' that are not associated with actual data sets

        If sMissingKeys.Count > 0 Then
            ' Pruning happens on every listing, so a data set whose folder vanished is dropped
            ' from the saved collection the next time the list is built.
            For Each s As String In sMissingKeys
                clsDS.RemoveByKey(s)
            Next
            clsDS.Save()
        End If

        '
        ' That's all. 
    End Sub

#End Region

End Class
