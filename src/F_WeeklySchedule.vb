''' <summary>
''' Changes the hours of one week of an hourly income: regular hours, overtime hours and overtime
''' rate of each day. A saved week replaces the income's normal hours per day in the projection;
''' "Normal hours" takes the week's changes away again. Set IncomeKey and IncomeName before
''' showing; ChangesMade tells whether anything was saved.
''' </summary>
Public Class F_WeeklySchedule

    ''' <summary>
    ''' Set by Save and Remove and never cleared, so it stays True for the rest of the dialog once
    ''' either has written the file.
    ''' </summary>
    Private mbChangesMade As Boolean = False
    ''' <summary>
    ''' True only while ShowWeek fills the controls, so ValueChanged does nothing during that time.
    ''' </summary>
    Private mbLoading As Boolean = False
    Private mtIncomeKey As String = String.Empty
    Private mtIncomeName As String = String.Empty

    Private Sub F_WeeklySchedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblIncomeName.Text = mtIncomeName
        ' Weeks start on Sunday.
        dtpWeekStart.Value = Date.Today.AddDays(-CInt(Date.Today.DayOfWeek))
        ' DayOfWeek counts Sunday as 0, so on a Wednesday (3) the line above steps back three days
        ' to the Sunday.
        ShowWeek()
    End Sub

    Private Sub F_WeeklySchedule_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub dtpWeekStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpWeekStart.ValueChanged
        If mbLoading Then Exit Sub
        ' Any day picked moves to the Sunday of its week.
        If dtpWeekStart.Value.DayOfWeek <> DayOfWeek.Sunday Then
            ' Setting Value raises ValueChanged again; that call sees a Sunday and runs ShowWeek,
            ' so this one stops. A Thursday (4) moves back four days.
            dtpWeekStart.Value = dtpWeekStart.Value.Date.AddDays(-CInt(dtpWeekStart.Value.DayOfWeek))
            Exit Sub
        End If
        ShowWeek()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Saves all seven days, changed or not, so after a save ShowWeek reads every day of the
        ' week from the file instead of the income's normal hours.
        Dim oSchedules As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        Dim oDP As New C_DateProperties
        For i As Integer = 0 To 6
            Dim oDay As New C_Weeks_Hours
            oDay.IncomeKey = mtIncomeKey
            ' Day i is WeekStart plus i, the same offset ShowWeek uses for the labels and the
            ' control arrays, so index 0 is the Sunday.
            oDay.SortDate = oDP.SortDateString(WeekStart.AddDays(i))
            oDay.RegularHours = RegularNuds(i).Value
            oDay.OvertimeHours = OvertimeNuds(i).Value
            oDay.OvertimeMultiplier = MultiplierNuds(i).Value
            oSchedules.AddOrReplace(oDay)
        Next
        oSchedules.Save()
        mbChangesMade = True
        dtpWeekStart.Focus()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim oSchedules As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)
        ' Removes this income's saved days from the shown Sunday to the following Saturday; the
        ' ShowWeek after the save then falls back to the normal hours.
        oSchedules.RemoveInDateRange(mtIncomeKey, WeekStart, WeekStart.AddDays(6))
        oSchedules.Save()
        mbChangesMade = True
        ShowWeek()
    End Sub

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangesMade
        End Get
    End Property

    Public WriteOnly Property IncomeKey() As String
        Set(ByVal value As String)
            mtIncomeKey = value
        End Set
    End Property

    Public WriteOnly Property IncomeName() As String
        Set(ByVal value As String)
            mtIncomeName = value
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a new array in day order 0 to 6; index i must stay the control of day
    ''' WeekStart plus i.
    ''' </summary>
    Private Function MultiplierNuds() As NumericUpDown()
        Return New NumericUpDown() {nudMultiplier0, nudMultiplier1, nudMultiplier2, nudMultiplier3, nudMultiplier4, nudMultiplier5, nudMultiplier6}
    End Function

    Private Function OvertimeNuds() As NumericUpDown()
        Return New NumericUpDown() {nudOvertime0, nudOvertime1, nudOvertime2, nudOvertime3, nudOvertime4, nudOvertime5, nudOvertime6}
    End Function

    Private Function RegularNuds() As NumericUpDown()
        Return New NumericUpDown() {nudRegular0, nudRegular1, nudRegular2, nudRegular3, nudRegular4, nudRegular5, nudRegular6}
    End Function

    ''' <summary>
    ''' Shows the saved hours of the week, or the income's normal hours per day where none are
    ''' saved.
    ''' </summary>
    Private Sub ShowWeek()
        mbLoading = True
        Dim oIncome As C_Income = (New C_Incomes(gtApp_Incomes_Path)).ItemByKey(mtIncomeKey)
        ' Saved days of the week keyed by sort date string, looked up below with the same
        ' SortDateString of each day.
        Dim oWeek As Hashtable = (New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)).SchedulesInDateRange(mtIncomeKey, WeekStart, WeekStart.AddDays(6))
        Dim oDP As New C_DateProperties
        Dim oLabels() As Label = {lblDay0, lblDay1, lblDay2, lblDay3, lblDay4, lblDay5, lblDay6}
        For i As Integer = 0 To 6
            Dim dDay As Date = WeekStart.AddDays(i)
            oLabels(i).Text = oDP.WeekdayNameAbbrev(i + 1) & " " & dDay.ToShortDateString
            Dim tSortDate As String = oDP.SortDateString(dDay)
            If oWeek.ContainsKey(tSortDate) Then
                Dim oDay As C_Weeks_Hours = CType(oWeek(tSortDate), C_Weeks_Hours)
                RegularNuds(i).Value = oDay.RegularHours
                OvertimeNuds(i).Value = oDay.OvertimeHours
                ' NumericUpDown.Value throws when set below Minimum, so a saved multiplier under
                ' the control's minimum is raised to it; regular and overtime hours get no such
                ' guard.
                MultiplierNuds(i).Value = Math.Max(MultiplierNuds(i).Minimum, oDay.OvertimeMultiplier)
            Else
                ' With no saved day, regular hours come from the income's HoursPerDay at the same
                ' day offset, or 0 when the key finds no income; overtime is cleared and the
                ' multiplier starts at 1.5.
                RegularNuds(i).Value = If(oIncome Is Nothing, 0D, oIncome.HoursPerDay(i))
                OvertimeNuds(i).Value = 0D
                MultiplierNuds(i).Value = 1.5D
            End If
        Next
        mbLoading = False
    End Sub

    Private ReadOnly Property WeekStart() As Date
        Get
            ' .Date drops the time of day, so AddDays and SortDateString work from midnight of the
            ' Sunday.
            Return dtpWeekStart.Value.Date
        End Get
    End Property

End Class
