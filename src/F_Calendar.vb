''' <summary>
''' Shows a MonthCalendar whose window geometry, layout, first weekday, week-number display and
''' today marker are read from LocalINIValues on load and written back through WriteINI on close or
''' whenever a menu setting changes. Each settings drop-down refreshes its check and enabled state
''' from the stored values as it opens, so the current choice is checked and cannot be picked again.
''' Column and row clicks store the new count and call SetCalendarDimensions; the calendar then
''' resizes itself, and its Resize handler fits the form around it with fixed margins chosen per
''' column and row combination.
''' </summary>
Public Class F_Calendar

    Private Sub F_Reference_Calendar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            .RefCalWindowState = Me.WindowState
            ' When maximized, only the state is saved and the previous normal bounds stay in the
            ' INI values. A minimized form is first restored so that Top, Left, Height and Width
            ' hold its normal bounds. The state is then stored as Normal, so the form never
            ' reopens minimized.
            If Me.WindowState <> FormWindowState.Maximized Then
                If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
                .RefCalWindowState = FormWindowState.Normal
                .RefCalTop = Me.Top
                .RefCalLeft = Me.Left
                .RefCalHeight = Me.Height
                .RefCalWidth = Me.Width
            End If
            .WriteINI()
        End With
    End Sub

    Private Sub F_Reference_Calendar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub F_Reference_Calendar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With LocalINIValues
            ' All four values at -1 mean no geometry has been saved yet, so the form is centered
            ' at its designer size.
            If .RefCalTop = -1 AndAlso .RefCalLeft = -1 AndAlso .RefCalHeight = -1 AndAlso .RefCalWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .RefCalHeight
                Me.Width = .RefCalWidth
                ' A negative top or left would place the window partly off screen, so the saved
                ' size is kept but the form is centered and shown normal.
                If .RefCalTop < 0 OrElse .RefCalLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .RefCalTop
                    Me.Left = .RefCalLeft
                    Me.WindowState = .RefCalWindowState
                End If
            End If
        End With

        ' Anchor the calendar and set the multiselect to 18250 (50 years)
        With mcaCalendar
            ' FirstColumn holds the Day enum's integer, because mnuCalendar_FirstDay_Click stores
            ' it through a cast to DayOfWeek. Casting back here therefore restores the same Day.
            .FirstDayOfWeek = CType(LocalINIValues.FirstColumn, Day)
            .ShowWeekNumbers = LocalINIValues.ShowWeekNbrs
            SetCalendarDimensions(LocalINIValues.CalendarColumns, LocalINIValues.CalendarRows)
            .MaxSelectionCount = 18250
            .Dock = DockStyle.Top
            .ShowToday = LocalINIValues.ShowTodaysDate
        End With

        'Setup the First Column Menu
        Dim clsCalendar As New C_DateProperties
        Dim _MenuItem As ToolStripMenuItem
        For XX As Integer = 1 To 7
            _MenuItem = New ToolStripMenuItem
            ' The "&" makes the digit the access key. The click and drop-down handlers drop the
            ' first three characters and parse the rest as a Day name. For example, "&2 Tuesday"
            ' gives "Tuesday". WeekdayName must therefore return names that Enum.Parse accepts for
            ' Day.
            _MenuItem.Text = "&" & XX.ToString & " " & clsCalendar.WeekdayName(XX)
            _MenuItem.Tag = XX.ToString
            AddHandler _MenuItem.Click, AddressOf mnuCalendar_FirstDay_Click
            mnuCalendar_Settings_FirstColumn.DropDownItems.Add(_MenuItem)
        Next
    End Sub

    Private Sub F_Calendar_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Gives the form the focus so that key presses such as Escape reach its KeyDown handler.
        Me.Focus()
    End Sub

    Private Sub mnuCalendar_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings.DropDownOpening
        ' The click handler toggles the setting without touching Checked, so the check mark is
        ' synced here each time the menu opens.
        mnuCalendar_Settings_ShowWeekNumbers.Checked = LocalINIValues.ShowWeekNbrs
    End Sub

    ' Set the Dimensions for the Calendar 
    Private Sub mnuCalendar_Columns_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_Columns.DropDownOpening
        Dim _Dim As String = LocalINIValues.CalendarColumns.ToString
        For Each _Item As ToolStripMenuItem In mnuCalendar_Settings_Columns.DropDownItems
            ' An item matches only when its whole text equals the stored count. A count of 3
            ' matches an item whose text is exactly "3".
            If _Item.Text = _Dim Then
                _Item.Enabled = False
                _Item.Checked = True
            Else
                _Item.Enabled = True
                _Item.Checked = False
            End If
        Next
    End Sub

    Private Sub mnuCalendar_Columns_n_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_Columns_1.Click, mnuCalendar_Settings_Columns_2.Click, mnuCalendar_Settings_Columns_3.Click, mnuCalendar_Settings_Columns_4.Click
        Dim _Cols As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' Only the first character of the item text is converted. A text that does not start with
        ' a digit makes Convert.ToInt16 throw.
        LocalINIValues.CalendarColumns = Convert.ToInt16(_Cols.Text.Substring(0, 1))
        LocalINIValues.WriteINI()
        ' Changing CalendarDimensions resizes the MonthCalendar, which raises mcaCalendar_Resize
        ' and refits the form.
        SetCalendarDimensions(LocalINIValues.CalendarColumns, LocalINIValues.CalendarRows)
    End Sub

    Private Sub mnuCalendar_Dimensions_Rows_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_Rows.DropDownOpening
        Dim _Dim As String = LocalINIValues.CalendarRows.ToString
        For Each _Item As ToolStripMenuItem In mnuCalendar_Settings_Rows.DropDownItems
            If _Item.Text = _Dim Then
                _Item.Enabled = False
                _Item.Checked = True
            Else
                _Item.Enabled = True
                _Item.Checked = False
            End If
        Next
    End Sub

    Private Sub mnuCalendar_Dimensions_Rows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_Rows_1.Click, mnuCalendar_Settings_Rows_2.Click, mnuCalendar_Settings_Rows_3.Click
        Dim _Rows As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        LocalINIValues.CalendarRows = Convert.ToInt16(_Rows.Text.Substring(0, 1))
        LocalINIValues.WriteINI()
        ' Columns are passed as well so that the current column setting is kept while the rows
        ' change.
        SetCalendarDimensions(LocalINIValues.CalendarColumns, LocalINIValues.CalendarRows)
    End Sub

    ' Set the First Column in the Calendar
    Private Sub mnuCalendar_FirstColumn_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_FirstColumn.DropDownOpening
        For Each _Item As ToolStripMenuItem In mnuCalendar_Settings_FirstColumn.DropDownItems
            ' Enum.Parse throws if the text after the "&n " prefix is not a Day name.
            Dim _Dim As Integer = CType([Enum].Parse(GetType(Day), _Item.Text.Substring(3)), Integer)
            If _Dim = CType(LocalINIValues.FirstColumn, Integer) Then
                _Item.Enabled = False
                _Item.Checked = True
            Else
                _Item.Enabled = True
                _Item.Checked = False
            End If
        Next
    End Sub

    Private Sub mnuCalendar_FirstDay_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _FirstColumn As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The calendar and the INI value are updated together so that the next load and the next
        ' drop-down check agree with what is shown.
        Dim _DayNbr As Day = CType([Enum].Parse(GetType(Day), _FirstColumn.Text.Substring(3)), Day)
        Me.mcaCalendar.FirstDayOfWeek = _DayNbr
        LocalINIValues.FirstColumn = CType(_DayNbr, DayOfWeek)
        LocalINIValues.WriteINI()
    End Sub

    ' Set In/Out ShowWeekNumbers
    Private Sub mnuCalendar_ShowWeekNumbers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_Settings_ShowWeekNumbers.Click
        ' The setting is toggled and saved first, and then applied to the calendar from the saved
        ' value.
        LocalINIValues.ShowWeekNbrs = Not LocalINIValues.ShowWeekNbrs
        LocalINIValues.WriteINI()
        mcaCalendar.ShowWeekNumbers = LocalINIValues.ShowWeekNbrs
    End Sub

    ' Control the Calendar Menu
    Private Sub mnuCalendar_CopySelectedDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_CopySelectedDate.Click
        ' Only the start of a selected range is copied, in the short date format of the current
        ' culture.
        If IsDate(mcaCalendar.SelectionStart) Then CopyToClipboard(mcaCalendar.SelectionStart.ToShortDateString, "")
    End Sub

    Private Sub mnuCalendar_GoToToday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalendar_GoToToday.Click
        ' Setting both ends collapses any multi-day selection to today alone.
        mcaCalendar.SelectionStart = mcaCalendar.TodayDate
        mcaCalendar.SelectionEnd = mcaCalendar.TodayDate
    End Sub

    Private Sub mcaCalendar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcaCalendar.Resize
        ' The form width is the calendar width plus 5 pixels, or 6 pixels when there is one
        ' column.
        Dim _Width As Integer = 5
        Dim _Heigh As Integer
        Select Case LocalINIValues.CalendarColumns
            Case 1
                _Width = 6
        End Select

        ' The height margin depends on both counts. For example, 2 rows by 3 columns gives 55, so
        ' the form is 55 pixels taller than the calendar. Counts outside 1–3 rows or 1–4 columns
        ' keep the default of 50.
        _Heigh = 50
        Select Case LocalINIValues.CalendarRows
            Case 1
                Select Case LocalINIValues.CalendarColumns
                    Case 1
                        _Heigh = 53
                    Case 2
                        _Heigh = 57
                    Case 3
                        _Heigh = 62
                    Case 4
                        _Heigh = 67
                End Select
            Case 2
                Select Case LocalINIValues.CalendarColumns
                    Case 1
                        _Heigh = 46
                    Case 2
                        _Heigh = 50
                    Case 3
                        _Heigh = 55
                    Case 4
                        _Heigh = 60
                End Select
            Case 3
                Select Case LocalINIValues.CalendarColumns
                    Case 1
                        _Heigh = 39
                    Case 2
                        _Heigh = 43
                    Case 3
                        _Heigh = 49
                    Case 4
                        _Heigh = 53
                End Select
        End Select
        Me.Width = mcaCalendar.Width + _Width
        Me.Height = mcaCalendar.Height + _Heigh
        ' If a resize happens while the form is minimized, the stored dimensions are applied to
        ' the calendar again.
        If Me.WindowState = FormWindowState.Minimized Then SetCalendarDimensions(LocalINIValues.CalendarColumns, LocalINIValues.CalendarRows)
    End Sub

    Private Sub SetCalendarDimensions(ByVal Cols As Int16, ByVal Rows As Int16)
        ' Size's width is the number of month columns and its height the number of rows.
        ' MonthCalendar allows at most 12 months, and the largest menu choice, 4 by 3, fits that
        ' limit.
        mcaCalendar.CalendarDimensions = New Size(Cols, Rows)
    End Sub
End Class
