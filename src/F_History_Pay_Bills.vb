''' <summary>
''' Shows a history report of payment files as a ListView, with one row per item and one amount
''' column per month file in a date range the user picks. On load, the form restores its saved size
''' and placement, fills both date combo boxes from the payment files that have a projection column
''' date, and builds the report at once. Changing any selection clears the list and enables Apply,
''' and Apply rebuilds the report from the file paths stored on the first-date combo items. Rows are
''' grouped by projection group; the content combo chooses between rows only, rows with subtotals
''' and totals, or totals only. Bill payments can be itemized under category headings or summarized
''' to one line per category. The print icon converts the ListView to text and sends it to the print
''' window.
''' </summary>
Public Class F_History_Pay_Bills

#Region " Event handlers"

    Private Sub F_History_Pay_Bills_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Save form size and placement
        With LocalINIValues
            ' The window state is stored first so that a maximized form reopens maximized; the
            ' bounds below are stored only when the form is not maximized, which leaves the last
            ' normal bounds in the settings.
            .PBHistWindowState = Me.WindowState
            If Me.WindowState <> FormWindowState.Maximized Then
                ' A minimized window is restored before its bounds are read so that the stored
                ' top, left, height and width are those of the restored window and not the
                ' minimized one.
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If
                ' Anything that was not maximized is saved as Normal, so the form never reopens
                ' minimized.
                .PBHistWindowState = FormWindowState.Normal
                .PBHistTop = Me.Top
                .PBHistLeft = Me.Left
                .PBHistHeight = Me.Height
                .PBHistWidth = Me.Width
            End If
            ' The settings are written to disk here, so size and placement persist even when they
            ' did not change.
            .WriteINI()
        End With
    End Sub

    Private Sub F_History_Pay_Bills_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and SuppressKeyPress stops the key from reaching the focused
        ' control.
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub F_History_Pay_Bills_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Initialize the form's size and placement
        With LocalINIValues
            ' All four values at -1 mark settings that were never saved, so the form is centered
            ' instead of being sized.
            If .PBHistTop = -1 AndAlso .PBHistLeft = -1 AndAlso .PBHistHeight = -1 AndAlso .PBHistWidth = -1 Then
                ' this is the first time this window is used. Center on screen
                Me.CenterToScreen()
            Else
                ' form size
                Me.Height = .PBHistHeight
                Me.Width = .PBHistWidth
                ' form location
                If .PBHistTop < 0 OrElse .PBHistLeft < 0 Then
                    ' A negative top or left keeps the saved size but centers the form in the
                    ' Normal state, so it does not open partly off screen.
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .PBHistTop
                    Me.Left = .PBHistLeft
                    ' Only valid saved positions restore the saved window state, which may be
                    ' Maximized.
                    Me.WindowState = .PBHistWindowState
                End If
            End If
        End With

        ' Set up the date combo boxes
        cmbFirstDate.DisplayMember = "DisplayText"
        ' Items added through AddComboboxItem are shown through their DisplayText property.
        cmbLastDate.DisplayMember = "DisplayText"

        Dim dm As New C_DateMethods
        Dim dtDate As Date
        Dim strFileDate As String = String.Empty

        ' Get the month files
        Dim apFiles As New C_Payment_Files()
        ' With no payment files, the date combos stay empty and the report controls are disabled
        ' in the Else branch.
        If apFiles.FilePaths.Count > 0 Then

            ' Add dates to the combobox
            For i As Integer = apFiles.FileDates.Count - 1 To 0 Step -1
                ' Index i is used on FileDates, ProjColumnDates and FilePaths alike, so these are
                ' read as parallel lists; files whose projection column date is blank are skipped.
                strFileDate = apFiles.ProjColumnDates(i)
                If strFileDate.Trim.Length > 0 Then
                    ' file date actually has a projection column date
                    dtDate = dm.BuildDate(strFileDate)
                    strFileDate = dtDate.ToShortDateString
                    ' The loop runs from the last file to the first, so combo index 0 holds the
                    ' last file. Only the first-date combo carries file paths as tags, and
                    ' BuildHistory reads every path from it.
                    AddComboboxItem(cmbFirstDate, strFileDate, apFiles.FilePaths.Item(i))
                    AddComboboxItem(cmbLastDate, strFileDate, "")
                End If
            Next
            If cmbFirstDate.Items.Count > 0 Then
                ' Both combos start on index 0, so the first report covers the single file at that
                ' index.
                cmbFirstDate.SelectedIndex = 0
                cmbLastDate.SelectedIndex = 0
            End If

            ' Content index 0 shows rows without subtotals or totals. Setting it here fires the
            ' change handler, which clears the list before BuildHistory fills it.
            cmbContent.SelectedIndex = 0

            ' Build the report
            BuildHistory()
        Else
            cmbContent.Enabled = False
            Me.btnApply.Enabled = False
            Me.picPrint.Enabled = False
        End If

    End Sub

    Private Sub F_History_Pay_Bills_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Setting SelectedIndex during Load fires the change handler, which enables Apply; Apply
        ' is turned off here because the report on display already matches the selections.
        Me.btnApply.Enabled = False
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        BuildHistory()
    End Sub

    Private Sub Combobox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbContent.SelectedIndexChanged, cmbFirstDate.SelectedIndexChanged, cmbLastDate.SelectedIndexChanged, chkSummarizeBills.CheckedChanged
        ' The old report is removed as soon as a selection changes, so a list that no longer
        ' matches the settings is never on screen; Apply builds the new one.
        ClearListview()
        btnApply.Enabled = True
    End Sub

    Private Sub picPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPrint.Click
        PrintIt()
    End Sub

#End Region

#Region " Methods"

    Private Sub AddListviewColumn(ByVal ColText As String, ByVal ColWidth As Integer, ByVal ColAlign As HorizontalAlignment)
        ' Adds one ListView column with the given header text, width and alignment; BuildHistory
        ' adds columns in order, label column first.
        Dim ch As New ColumnHeader
        ch.Text = ColText
        ch.Width = ColWidth
        ch.TextAlign = ColAlign
        lvwHistory.Columns.Add(ch)
    End Sub
    ''' <summary>
    ''' Adds an optional underline row and then a totals row to the group whose name is GroupIndex
    ''' as text. Each row has a blank label cell and one cell per entry in Totals, so Totals must
    ''' have one entry per date column.
    ''' </summary>
    Private Sub AddTotals(ByVal Totals As System.Collections.Generic.List(Of Decimal), ByVal GroupIndex As Integer, ByVal Underline As String, Optional ByVal AddUnderline As Boolean = True)
        Dim lvi As ListViewItem
        If AddUnderline = True Then
            lvi = New ListViewItem
            With lvi
                .SubItems(0).Text = " "
                For i As Integer = 0 To Totals.Count - 1
                    lvi.SubItems.Add(Underline)
                Next
                .Group = lvwHistory.Groups.Item(GroupIndex.ToString)
            End With
            lvwHistory.Items.Add(lvi)
        End If

        lvi = New ListViewItem
        With lvi
            .SubItems(0).Text = " "
            For i As Integer = 0 To Totals.Count - 1
                ' Totals of zero or below are shown as a blank cell rather than as a formatted
                ' amount.
                If Totals(i) <= 0 Then .SubItems.Add(" ") Else .SubItems.Add(MoneyFormat(Totals(i), False, 2, False))
            Next
            .Group = lvwHistory.Groups.Item(GroupIndex.ToString)
        End With
        lvwHistory.Items.Add(lvi)
    End Sub
    Private Sub BuildHistory()
        ' bStart is never changed from True, so the test that compares the summarize box with it
        ' below checks only whether summarizing is on.
        Dim bStart As Boolean = True
        btnApply.Enabled = False
        If cmbFirstDate.Items.Count <= 0 Then
            cmbFirstDate.Focus()
        ElseIf cmbFirstDate.SelectedIndex < cmbLastDate.SelectedIndex Then
            DisplayError("The first column date must be on or before the last column date", "Error", False)
            cmbFirstDate.Focus()
        Else
            TurnOnHourglass()
            lvwHistory.BeginUpdate()
            ClearListview()

            ' get the file paths from the dates in the combobox
            Dim strFilePaths As New List(Of String)
            ' Each index in the range is selected in turn so that ComboboxItemTagAsString can read
            ' its tag. BeginUpdate holds off repainting the combo while this runs.
            cmbFirstDate.BeginUpdate()
            Dim iFirst As Integer = cmbFirstDate.SelectedIndex
            For i As Integer = iFirst To cmbLastDate.SelectedIndex Step -1
                cmbFirstDate.SelectedIndex = i
                strFilePaths.Add(ComboboxItemTagAsString(cmbFirstDate))
            Next
            ' The user's first date is selected again after the loop. The selection changes above
            ' fired the change handler, which enabled Apply, so Apply is disabled again on the
            ' next line.
            cmbFirstDate.SelectedIndex = iFirst
            cmbFirstDate.EndUpdate()
            btnApply.Enabled = False

            ' The history rows are built from the collected paths, which run from the first date
            ' toward the last; each row's ColAmounts is read by position to match the columns
            ' added below.
            Dim xH As New C_Pay_Bills_History_Rows(strFilePaths)

            ' Add the Listview column heading
            AddListviewColumn(" ", 160, HorizontalAlignment.Left)
            ' Column headers follow the same index order as the paths, so header k matches path k
            ' and amount k.
            For i As Integer = iFirst To cmbLastDate.SelectedIndex Step -1
                AddListviewColumn(cmbFirstDate.Items.Item(i).DisplayText, 80, HorizontalAlignment.Right)
            Next

            ' Add the listview groups and initialize totals
            Dim iGroups() As Integer = CType([Enum].GetValues(GetType(ProjectionGroup)), Integer())
            Dim strEnumNames() As String = System.Enum.GetNames(GetType(ProjectionGroup))
            For i As Integer = 0 To iGroups.GetUpperBound(0)
                Dim lvg As New ListViewGroup
                lvg.Header = ">>>  " & SplitEnumName(strEnumNames(i), False) & "  "
                lvg.Name = iGroups(i).ToString
                lvwHistory.Groups.Add(lvg)
            Next
            ' prvGroup stays -1 until the first row when subtotals or totals are shown; with
            ' content index 0 it is never set.
            Dim prvGroup As Integer = -1
            Dim savCategory As String = String.Empty

            ' Section subtotals
            Dim pbSubTotal As New List(Of Decimal)
            ' Regular listview item subtotals
            Dim colSubTotals As New List(Of Decimal)
            ' Grand totals
            Dim totals As New List(Of Decimal)
            ' Each running total list gets one zero per file path. Rows are indexed by their
            ' ColAmounts count, so that count must not exceed the number of paths.
            For i As Integer = 0 To strFilePaths.Count - 1
                pbSubTotal.Add(0)
                colSubTotals.Add(0)
                totals.Add(0)
            Next

            ' For summarize bills
            Dim bFirstItem As Boolean = True
            ' bFlushLastBill is True while bill rows have been seen and the summary line for the
            ' current category may still be pending. iBillGroup records the group in which summary
            ' lines were written.
            Dim bFlushLastBill As Boolean = False
            Dim iBillGroup As Integer = 0
            ' This prefix indents itemized bill names under their category heading.
            Dim otline As String = "... "

            ' Add row data
            For Each rw As C_Pay_Bills_History_Row In xH.Rows
                Dim lvi As ListViewItem

                Dim iGroup As Integer = CInt(rw.ProjGroup)
                ' Content indexes 1 and 2 track group changes so that a subtotal can be written
                ' when the projection group changes.
                If cmbContent.SelectedIndex = 1 OrElse cmbContent.SelectedIndex = 2 Then
                    ' show totals
                    If prvGroup = -1 Then
                        prvGroup = iGroup
                    ElseIf prvGroup <> iGroup Then
                        ' A pending summary line for the last bill category is written before the
                        ' subtotal of the bill group. bFlushLastBill is then cleared, so the
                        ' non-bill branch below does not write it a second time.
                        If bFlushLastBill = True Then
                            If chkSummarizeBills.Checked = True Then
                                lvi = New ListViewItem
                                lvi.UseItemStyleForSubItems = False
                                With lvi
                                    .SubItems(0).Text = savCategory
                                    For i As Integer = 0 To rw.ColAmounts.Count - 1
                                        If colSubTotals(i) > 0 Then
                                            .SubItems.Add(MoneyFormat(colSubTotals(i), True, 2, False))
                                        Else
                                            .SubItems.Add(" ")
                                        End If
                                    Next
                                    .Group = lvwHistory.Groups.Item(iBillGroup.ToString)
                                End With
                                lvwHistory.Items.Add(lvi)
                            End If
                            bFlushLastBill = False
                        End If
                        ' Index 1 puts an underline row above the subtotal, while index 2 writes
                        ' the subtotal alone because no item rows stand above it.
                        If cmbContent.SelectedIndex = 1 Then
                            AddTotals(pbSubTotal, prvGroup, "---------------------", True)
                        Else
                            AddTotals(pbSubTotal, prvGroup, "---------------------", False)
                        End If
                        ' reset the subtotals
                        For i As Integer = 0 To strFilePaths.Count - 1
                            ' Only the section subtotals are reset; the grand totals keep growing
                            ' through all groups.
                            pbSubTotal(i) = 0
                        Next
                        prvGroup = iGroup
                    End If
                End If

                Select Case cmbContent.SelectedIndex
                    Case 0, 1
                        ' Included as labels and sets the totals
                        If rw.ProjGroup = ProjectionGroup.BillPayments Then
                            bFlushLastBill = True
                            ' Headings and summary lines are written only when the parent category
                            ' changes, so bill rows must come grouped by category for each
                            ' category to appear once.
                            If rw.ParentOutgoCategory <> savCategory Then
                                If chkSummarizeBills.Checked = bStart Then
                                    ' When summarizing, nothing is written for the first category
                                    ' because its sums are not known yet. Each later category
                                    ' change writes the sums of the category before it and then
                                    ' resets them.
                                    If bFirstItem = True Then
                                        bFirstItem = False
                                        savCategory = rw.ParentOutgoCategory
                                    Else
                                        lvi = New ListViewItem
                                        lvi.UseItemStyleForSubItems = False
                                        With lvi
                                            .SubItems(0).Text = savCategory
                                            For i As Integer = 0 To rw.ColAmounts.Count - 1
                                                If colSubTotals(i) > 0 Then
                                                    .SubItems.Add(MoneyFormat(colSubTotals(i), True, 2, False))
                                                Else
                                                    .SubItems.Add(" ")
                                                End If
                                            Next
                                            .Group = lvwHistory.Groups.Item(iGroup.ToString)
                                            iBillGroup = iGroup
                                        End With
                                        lvwHistory.Items.Add(lvi)
                                        ' initialize the substotals
                                        For i As Integer = 0 To rw.ColAmounts.Count - 1
                                            colSubTotals(i) = 0
                                        Next
                                    End If
                                Else
                                    ' When itemizing, the category heading is written in the bill
                                    ' category color with blank amount cells, and the bills under
                                    ' it follow with the indent prefix.
                                    lvi = New ListViewItem
                                    lvi.UseItemStyleForSubItems = False
                                    With lvi
                                        .SubItems(0).Text = rw.ParentOutgoCategory
                                        .SubItems(0).ForeColor = F_MDIMain.mrBillCategoryForecolor
                                        For i As Integer = 0 To rw.ColAmounts.Count - 1
                                            .SubItems.Add(" ")
                                        Next
                                        .Group = lvwHistory.Groups.Item(iGroup.ToString)
                                    End With
                                    lvwHistory.Items.Add(lvi)
                                End If
                            End If
                            savCategory = rw.ParentOutgoCategory
                        Else
                            ' A non-bill row after bill rows ends the last category, so its
                            ' pending summary line is written into the group recorded in
                            ' iBillGroup.
                            If bFlushLastBill = True Then
                                If chkSummarizeBills.Checked = True Then
                                    lvi = New ListViewItem
                                    lvi.UseItemStyleForSubItems = False
                                    With lvi
                                        .SubItems(0).Text = savCategory
                                        For i As Integer = 0 To rw.ColAmounts.Count - 1
                                            If colSubTotals(i) > 0 Then
                                                .SubItems.Add(MoneyFormat(colSubTotals(i), True, 2, False))
                                            Else
                                                .SubItems.Add(" ")
                                            End If
                                        Next
                                        .Group = lvwHistory.Groups.Item(iBillGroup.ToString)
                                    End With
                                    lvwHistory.Items.Add(lvi)
                                End If
                                bFlushLastBill = False
                            End If
                        End If

                        Select Case rw.ProjGroup
                            Case ProjectionGroup.BillPayments
                                ' When summarizing, each bill amount, whatever its sign, is added
                                ' to the category, section and grand totals, and no row is written
                                ' for the bill itself.
                                If chkSummarizeBills.Checked = True Then
                                    For i As Integer = 0 To rw.ColAmounts.Count - 1
                                        pbSubTotal(i) += rw.ColAmounts(i)
                                        colSubTotals(i) += rw.ColAmounts(i)
                                        totals(i) += rw.ColAmounts(i)
                                    Next
                                Else
                                    lvi = New ListViewItem
                                    With lvi
                                        .SubItems(0).Text = otline & rw.ParentName
                                        For i As Integer = 0 To rw.ColAmounts.Count - 1
                                            ' Itemized rows show amounts of zero or below as blank
                                            ' and leave them out of the totals; only positive
                                            ' amounts are added.
                                            If rw.ColAmounts(i) <= 0 Then
                                                .SubItems.Add(" ")
                                            Else
                                                .SubItems.Add(MoneyFormat(rw.ColAmounts(i), False, 2, False))
                                                pbSubTotal(i) += rw.ColAmounts(i)
                                                totals(i) += rw.ColAmounts(i)
                                            End If
                                        Next
                                        .Group = lvwHistory.Groups.Item(iGroup.ToString)
                                    End With
                                    lvwHistory.Items.Add(lvi)
                                End If
                            Case Else
                                lvi = New ListViewItem
                                With lvi
                                    .SubItems(0).Text = rw.ParentName
                                    For i As Integer = 0 To rw.ColAmounts.Count - 1
                                        If rw.ColAmounts(i) <= 0 Then
                                            .SubItems.Add(" ")
                                        Else
                                            .SubItems.Add(MoneyFormat(rw.ColAmounts(i), False, 2, False))
                                            pbSubTotal(i) += rw.ColAmounts(i)
                                            totals(i) += rw.ColAmounts(i)
                                        End If
                                    Next
                                    .Group = lvwHistory.Groups.Item(iGroup.ToString)
                                End With
                                lvwHistory.Items.Add(lvi)
                        End Select

                    ' Totals-only mode writes no item rows and only adds amounts to the section
                    ' and grand totals.
                    Case 2
                        ' Sets totals, only
                        For i As Integer = 0 To rw.ColAmounts.Count - 1
                            pbSubTotal(i) += rw.ColAmounts(i)
                            totals(i) += rw.ColAmounts(i)
                        Next

                End Select

            Next

            ' When the bill rows are the last rows, the pending summary line for the last
            ' category is written here.
            If bFlushLastBill = True Then
                If chkSummarizeBills.Checked = True Then
                    Dim lviLast As New ListViewItem
                    lviLast.UseItemStyleForSubItems = False
                    With lviLast
                        .SubItems(0).Text = savCategory
                        For i As Integer = 0 To colSubTotals.Count - 1
                            If colSubTotals(i) > 0 Then
                                .SubItems.Add(MoneyFormat(colSubTotals(i), True, 2, False))
                            Else
                                .SubItems.Add(" ")
                            End If
                        Next
                        ' This last summary line always goes into the BillPayments group rather
                        ' than the group in iBillGroup.
                        .Group = lvwHistory.Groups.Item(CInt(ProjectionGroup.BillPayments).ToString)
                    End With
                    lvwHistory.Items.Add(lviLast)
                End If
                bFlushLastBill = False
            End If

            ' The last group's subtotal is written here, because subtotals are otherwise written
            ' only when the group changes. The grand total is then placed in the same last group
            ' below it.
            If cmbContent.SelectedIndex = 1 Then
                AddTotals(pbSubTotal, prvGroup, "---------------------", True)
                AddTotals(totals, prvGroup, "===========", True)
            ElseIf cmbContent.SelectedIndex = 2 Then
                AddTotals(pbSubTotal, prvGroup, "---------------------", False)
                AddTotals(totals, prvGroup, "===========", True)
            End If

            ' EndUpdate must follow the BeginUpdate above so that the ListView redraws with all
            ' the rows added in between.
            lvwHistory.EndUpdate()
            lvwHistory.Focus()
            TurnOnArrow()
        End If
    End Sub
    Private Sub ClearListview()
        ' Columns are cleared along with the items because BuildHistory adds the columns again for
        ' the current date range.
        lvwHistory.Items.Clear()
        lvwHistory.Columns.Clear()
    End Sub
    Private Sub PrintIt()
        ' Open the print window
        Dim s As New C_StringBuilder
        ' The print title has two lines: the form caption, then the date range as shown in the two
        ' combos.
        s.AppendString(Me.Text)
        s.AppendString(ControlChars.NewLine)
        s.AppendString("Column range ")
        s.AppendString(cmbFirstDate.Text)
        s.AppendString(" to ")
        s.AppendString((cmbLastDate.Text))
        Dim Title As String = s.FullText

        ' A False result from the print parameters dialog means the user cancelled, so nothing is
        ' printed.
        If GetPrintParameters(Me, Title, True) = False Then
            ' cancelled
            lvwHistory.Focus()
            Exit Sub
        End If

        ' The ListView is turned into text using the column spacing and font size from the local
        ' settings, and that text becomes the source the print window prints.
        Dim txtSource As New C_ConvertListviewToListbox(Me.lvwHistory, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        Dim printSource As New C_Print_Source(txtSource(False))
        txtSource = Nothing
        With printSource
            .HeaderText = Title
            .CenterHeaderText = LocalINIValues.PrintCenterHeading
            .FooterText = gtPreparedWith
        End With

        ' The print window is used only within this With block, and Go receives both the print
        ' source and this form.
        With New F_Print_Window()
            .DocumentName = Title
            .Go(printSource, Me)
        End With
        lvwHistory.Focus()
    End Sub

#End Region

End Class
