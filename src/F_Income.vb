''' <summary>
''' Adds or edits a scheduled income: name, amount (paycheck or hourly rate), pattern (daily,
''' weekly, monthly, yearly), lifespan, weekend and holiday handling. The Unpredictable tab hands
''' a new income over to F_Income_Unpredictable. Set Mode, and IncomeKey when editing, before
''' showing. NewIncomeKey holds the key of a saved new income, or is empty.
''' </summary>
Public Class F_Income

    ''' <summary>
    ''' Defaults to NewEvent. Mode, and IncomeKey when editing, are read in Load, so they must be
    ''' set before the form is shown.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private mtIncomeKey As String = String.Empty
    ''' <summary>
    ''' Filled by SavedOK when a new income is added, or by NewUnpredictableIncome from the reloaded
    ''' list. Editing leaves it empty.
    ''' </summary>
    Private mtNewIncomeKey As String = String.Empty

#Region " Form events "

    Private Sub F_Income_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Every tab's lists are filled before ShowIncome runs, so the stored pattern has items to
        ' select.
        Dim oPopulate As New C_Populate_Pattern_Tabs
        oPopulate.PopulateDailyTab(tabDaily)
        oPopulate.PopulateWeeklyTab(tabWeekly)
        oPopulate.PopulateNthDayCombobox(cmbMonthlyDayInMonth)
        oPopulate.PopulateMonthlyColumn(cmbMonthlyWorkdayInMonth, cmbMonthlyWeekInMonth, cmbMonthlyDayOfWeek, grpMonths)
        oPopulate.PopulateYearlyTab(cmbYearlyDayInMonth, cmbYearlyWorkdayInMonth, cmbYearlyWeekInMonth, cmbYearlyDayOfWeek, cmbYearlyMonth)
        oPopulate.PopulateHolidays(clbHolidays)

        Dim oDP As New C_DateProperties
        Dim oHourLabels() As Label = {lblHours0, lblHours1, lblHours2, lblHours3, lblHours4, lblHours5, lblHours6}
        ' Label i gets WeekdayNameAbbrev(i + 1), so the 1-based weekday names line up with the
        ' 0-based nudHours0..6 that GetHours reads in the same order.
        For i As Integer = 0 To 6
            oHourLabels(i).Text = oDP.WeekdayNameAbbrev(i + 1)
        Next

        cmbOnWeekend.Items.Clear()
        cmbOnWeekend.DisplayMember = "DisplayText"
        ' Each OnWeekendAction value becomes an item whose tag is its integer value as text.
        ' SavedOK turns that tag back into the enum, and ShowIncome selects by it.
        For Each eAction As M_Enums.OnWeekendAction In [Enum].GetValues(GetType(M_Enums.OnWeekendAction))
            AddComboboxItem(cmbOnWeekend, SplitEnumName(eAction.ToString, False), CInt(eAction).ToString)
        Next
        ' ThatDay is the starting choice; ShowIncome replaces it when an income is being edited.
        SelectComboboxItemByTag(cmbOnWeekend, CInt(M_Enums.OnWeekendAction.ThatDay).ToString)

        Select Case meMode
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
                ' An unpredictable income is edited in its own dialog.
                tabPattern.TabPages.Remove(tabUnpredictable)
                ShowIncome()
            Case Else
                Me.Text = "New " & Me.Text
                ' A blank income is built only to take its default HoursPerDay for the hour boxes.
                Dim oIncome As New C_Income
                SetHours(oIncome.HoursPerDay)
        End Select

        ' Runs last, after ShowIncome has chosen the tab and income type, so enabling matches the
        ' loaded income.
        ConfigureControls()

    End Sub

    Private Sub F_Income_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' SuppressKeyPress keeps Escape from also reaching the focused control, and the form
            ' closes with Cancel.
            e.SuppressKeyPress = True
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' On the Unpredictable tab nothing is validated here; NewUnpredictableIncome sets
        ' DialogResult and closes the form itself.
        If tabPattern.SelectedTab Is tabUnpredictable Then
            NewUnpredictableIncome()
            Exit Sub
        End If

        If SavedOK() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub btnMonthlyAddDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonthlyAddDay.Click
        ' The combo's items are C_ComboboxItemWithTag. With nothing selected the cast gives
        ' Nothing and no day is added.
        Dim oItem As C_ComboboxItemWithTag = CType(cmbMonthlyDayInMonth.SelectedItem, C_ComboboxItemWithTag)
        If oItem Is Nothing Then Exit Sub
        Dim oShow As New C_Show_Pattern_Tabs
        oShow.AddMonthlyDay(lvwMonthlyDays, oItem.ItemTag, oItem.DisplayText)
    End Sub

    Private Sub btnMonthlyRemoveDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonthlyRemoveDay.Click
        ' Only the first selected day is removed on each click.
        If lvwMonthlyDays.SelectedItems.Count > 0 Then
            lvwMonthlyDays.Items.Remove(lvwMonthlyDays.SelectedItems(0))
        End If
    End Sub

    Private Sub PatternChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tabPattern.SelectedIndexChanged, rdoHourly.CheckedChanged, rdoPaycheck.CheckedChanged
        ' One handler covers both tab changes and the hourly/paycheck switch, since each can
        ' change which controls are allowed.
        ConfigureControls()
    End Sub

#End Region

#Region " Properties "

    Public WriteOnly Property IncomeKey() As String
        Set(ByVal value As String)
            mtIncomeKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

    Public ReadOnly Property NewIncomeKey() As String
        Get
            Return mtNewIncomeKey
        End Get
    End Property

#End Region

#Region " Private "

    ''' <summary>
    ''' Hourly pay is projected for weekly and monthly patterns only, so the hourly choice and the
    ''' hours per day are offered there.
    ''' </summary>
    Private Sub ConfigureControls()
        Dim bHourlyAllowed As Boolean = (tabPattern.SelectedTab Is tabWeekly OrElse tabPattern.SelectedTab Is tabMonthly)
        ' Setting rdoPaycheck raises CheckedChanged, which re-enters ConfigureControls through
        ' PatternChanged; the nested call finds Hourly off and ends in the same state. Example: on
        ' the Daily tab with Hourly checked, the income becomes Paycheck and the hours group is
        ' disabled.
        If Not bHourlyAllowed AndAlso rdoHourly.Checked Then rdoPaycheck.Checked = True
        rdoHourly.Enabled = bHourlyAllowed
        grpHours.Enabled = rdoHourly.Checked
        If rdoHourly.Checked Then
            lblAmount.Text = "Net hourly rate"
        Else
            lblAmount.Text = "Normal amount"
        End If
        ' Amount, start, lifespan, weekend and holiday fields are disabled for an unpredictable
        ' income. The name and Shown stay enabled because NewUnpredictableIncome passes them on.
        Dim bScheduled As Boolean = Not (tabPattern.SelectedTab Is tabUnpredictable)
        grpIncomeType.Enabled = bScheduled
        txtAmount.Enabled = bScheduled
        dtpStart.Enabled = bScheduled
        grpLifespan.Enabled = bScheduled
        grpWeekend.Enabled = bScheduled
        clbHolidays.Enabled = bScheduled
    End Sub

    Private Function GetHours() As Decimal()
        ' Returns seven values, index 0 to 6, in the same order as the weekday labels.
        Return New Decimal() {nudHours0.Value, nudHours1.Value, nudHours2.Value, nudHours3.Value, nudHours4.Value, nudHours5.Value, nudHours6.Value}
    End Function

    ''' <summary>
    ''' A new unpredictable income is named, saved and given its expected deposits in
    ''' F_Income_Unpredictable.
    ''' </summary>
    Private Sub NewUnpredictableIncome()
        Dim oForm As New F_Income_Unpredictable
        oForm.Mode = M_Enums.EventMode.NewEvent
        ' TryCast gives Nothing when the owner is not an F_MDIMain.
        oForm.CallingForm = TryCast(Me.Owner, F_MDIMain)
        oForm.txtName.Text = txtName.Text
        oForm.chkShown.Checked = chkShown.Checked
        oForm.ShowDialog(Me.Owner)
        ' The other dialog saved the income itself, so the list is reloaded from the file to find
        ' its key.
        If oForm.ChangesMade Then
            Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
            If oIncomes.Count > 0 Then
                ' The income saved last holds the highest list order.
                mtNewIncomeKey = oIncomes.Item(oIncomes.Count - 1).Key
            End If
            Me.DialogResult = DialogResult.OK
        Else
            ' Whether or not anything was saved, this form closes; Cancel tells the caller there
            ' is no new key.
            Me.DialogResult = DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Function SavedOK() As Boolean

        Dim oEditor As New C_Income_Editor
        ' cAmount is passed to the amount check, and its value after that check is what gets
        ' stored as NormalAmount.
        Dim cAmount As Decimal = 0D

        ' Returns at the first failed check, before anything is loaded or written.
        If Not oEditor.NameOK(txtName) Then Return False
        If rdoHourly.Checked Then
            If Not oEditor.HourlyAmountOK(txtAmount, cAmount) Then Return False
        Else
            If Not oEditor.NormalAmountOK(txtAmount, cAmount) Then Return False
        End If

        Dim ePatternType As M_Enums.PatternType
        Dim oPattern As Object = Nothing
        ' Stays empty on the weekly path, since only the daily, monthly and yearly builders are
        ' asked for an error here.
        Dim tError As String = String.Empty

        If tabPattern.SelectedTab Is tabDaily Then
            ' The weekday checkboxes are validated only when the on-these-days choice is used;
            ' every-N-days ignores them.
            If rdoDailyOnDays.Checked AndAlso Not oEditor.OccursOnOK(chkDaily0, chkDaily1, chkDaily2, chkDaily3, chkDaily4, chkDaily5, chkDaily6) Then Return False
            Dim oBuild As New C_Build_Daily_Pattern(rdoDailyEveryNDays.Checked, nudDailyEveryNDays.Value, tabDaily)
            ePatternType = M_Enums.PatternType.Daily
            oPattern = oBuild.DailyPattern
            tError = oBuild.ErrorMsg
        ElseIf tabPattern.SelectedTab Is tabWeekly Then
            Dim oBuild As New C_Build_Weekly_Pattern(nudWeeklyEveryNWeeks.Value, tabWeekly)
            ePatternType = M_Enums.PatternType.Weekly
            oPattern = oBuild.WeeklyPattern
        ElseIf tabPattern.SelectedTab Is tabMonthly Then
            ' Each extra check applies only to the monthly option that uses it: the day list for
            ' day-in-month, and the month checkboxes for in-months.
            If rdoMonthlyDayInMonth.Checked AndAlso Not oEditor.DaysInMoneyOK(lvwMonthlyDays) Then Return False
            If rdoMonthlyInMonths.Checked AndAlso Not oEditor.OccursInMonthOK(chkMonth1, chkMonth2, chkMonth3, chkMonth4, chkMonth5, chkMonth6, _
                                                                               chkMonth7, chkMonth8, chkMonth9, chkMonth10, chkMonth11, chkMonth12) Then Return False
            Dim oBuild As New C_Build_Monthly_Pattern(rdoMonthlyDayInMonth.Checked, lvwMonthlyDays, _
                                                      rdoMonthlyWorkday.Checked, cmbMonthlyWorkdayInMonth, _
                                                      cmbMonthlyWeekInMonth, cmbMonthlyDayOfWeek, _
                                                      rdoMonthlyEveryMMonths.Checked, nudMonthlyEveryMMonths.Value, grpMonths)
            ePatternType = M_Enums.PatternType.Monthly
            oPattern = oBuild.MonthlyPattern
            tError = oBuild.ErrorMsg
        Else
            Dim oBuild As New C_Build_Yearly_Pattern(rdoYearlyDayInMonth, rdoYearlyWorkday, cmbYearlyDayInMonth, cmbYearlyWorkdayInMonth, _
                                                     cmbYearlyWeekInMonth, cmbYearlyDayOfWeek, cmbYearlyMonth, nudYearlyEveryYYears)
            ePatternType = M_Enums.PatternType.Yearly
            oPattern = oBuild.YearlyPattern
            tError = oBuild.ErrorMsg
        End If
        ' One test after the branches covers the error from whichever builder ran.
        If tError.Length > 0 Then
            DisplayError(tError, "Error", False)
            Return False
        End If

        ' The lifespan is read and checked only after the pattern has passed, so an error reports
        ' the first problem found.
        Dim oLifespan As C_Lifespan = (New C_Show_Pattern_Tabs).ReadLifespan(dtpStart, rdoOccurs, nudOccurs, rdoStopDate, dtpStop)
        If oLifespan.AnError Then
            DisplayError(oLifespan.ErrorMsg, "Error", False)
            Return False
        End If

        ' The incomes are reloaded here, so anything the file gained while the form was open is
        ' kept when it is saved.
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oIncome As C_Income
        If meMode = M_Enums.EventMode.EditEvent Then
            oIncome = oIncomes.ItemByKey(mtIncomeKey)
        Else
            oIncome = New C_Income
        End If

        With oIncome
            .Name = txtName.Text
            .Shown = chkShown.Checked
            .NormalAmount = cAmount
            If rdoHourly.Checked Then
                .TypeOfIncome = M_Enums.IncomeType.Hourly
            Else
                .TypeOfIncome = M_Enums.IncomeType.Paycheck
            End If
            ' The hours are stored for paycheck incomes too, so switching back to hourly later
            ' still finds them.
            .HoursPerDay = GetHours()
            .TypeOfPattern = ePatternType
            .Pattern = oPattern
            .LifeSpan = oLifespan
            .OnWeekend = CType(ComboboxItemTagAsInteger(cmbOnWeekend), M_Enums.OnWeekendAction)
            .PaycheckDelay = nudPaycheckDelay.Value
            ' Clearing first drops holidays that were unchecked. Holidays are stored by key, not
            ' as objects.
            .Holidays.Clear()
            For Each oHoliday As C_Holiday In clbHolidays.CheckedItems
                .Holidays.Add(oHoliday.Key)
            Next
        End With

        If meMode = M_Enums.EventMode.EditEvent Then
            ' The edited income goes back at its own position, keeping the list order.
            oIncomes.Item(oIncomes.IndexOf(mtIncomeKey)) = oIncome
        Else
            oIncomes.Add(oIncome)
            ' The key is read after Add, and the caller reads it through NewIncomeKey.
            mtNewIncomeKey = oIncome.Key
        End If

        ' The form closes only when Save reports success; otherwise it stays open.
        Return oIncomes.Save()

    End Function

    Private Sub SetHours(ByVal Hours() As Decimal)
        Dim oNuds() As NumericUpDown = {nudHours0, nudHours1, nudHours2, nudHours3, nudHours4, nudHours5, nudHours6}
        ' Bounded by the array's length. A 5-element array fills nudHours0..4 and leaves 5 and 6
        ' as they were; an empty array (upper bound -1) sets nothing; extra elements are ignored.
        For i As Integer = 0 To Math.Min(6, Hours.GetUpperBound(0))
            oNuds(i).Value = Hours(i)
        Next
    End Sub

    ''' <summary>
    ''' Fills the controls from the income being edited.
    ''' </summary>
    Private Sub ShowIncome()

        Dim oIncome As C_Income = (New C_Incomes(gtApp_Incomes_Path)).ItemByKey(mtIncomeKey)
        ' An unknown key leaves the form with its new-income defaults.
        If oIncome Is Nothing Then Exit Sub

        txtName.Text = oIncome.Name
        chkShown.Checked = oIncome.Shown
        txtAmount.Text = MoneyFormat(oIncome.NormalAmount, True, 2, False)
        SetHours(oIncome.HoursPerDay)
        SelectComboboxItemByTag(cmbOnWeekend, CInt(oIncome.OnWeekend).ToString)
        nudPaycheckDelay.Value = oIncome.PaycheckDelay

        Dim oShow As New C_Show_Pattern_Tabs
        oShow.ShowLifespan(oIncome.LifeSpan, dtpStart, rdoOccurs, nudOccurs, rdoStopDate, dtpStop, rdoNoEndDate)

        ' Checks each listed holiday whose key the income holds. Stored keys with no matching item
        ' are skipped.
        For i As Integer = 0 To clbHolidays.Items.Count - 1
            If oIncome.Holidays.Contains(CType(clbHolidays.Items(i), C_Holiday).Key) Then clbHolidays.SetItemChecked(i, True)
        Next

        Select Case oIncome.TypeOfPattern
            Case M_Enums.PatternType.Daily
                tabPattern.SelectedTab = tabDaily
                With oIncome.DailyPattern
                    ' Both radios are set explicitly, so exactly one daily choice is on.
                    rdoDailyEveryNDays.Checked = (.TypeOfPattern = M_Enums.TypeOfDailyPattern.EveryNDays)
                    rdoDailyOnDays.Checked = Not rdoDailyEveryNDays.Checked
                    nudDailyEveryNDays.Value = Math.Max(1, .EveryNDays)
                    Dim oChecks() As CheckBox = {chkDaily0, chkDaily1, chkDaily2, chkDaily3, chkDaily4, chkDaily5, chkDaily6}
                    ' DaysOfWeek is indexed 0 to 6, in step with chkDaily0..6.
                    For i As Integer = 0 To 6
                        oChecks(i).Checked = .DaysOfWeek(i)
                    Next
                End With
            Case M_Enums.PatternType.Weekly
                tabPattern.SelectedTab = tabWeekly
                oShow.ShowWeeklyTab(oIncome.WeeklyPattern, nudWeeklyEveryNWeeks, tabWeekly)
            Case M_Enums.PatternType.Monthly
                tabPattern.SelectedTab = tabMonthly
                oShow.ShowMonthlyTab(oIncome.MonthlyPattern, rdoMonthlyDayInMonth, cmbMonthlyDayInMonth, lvwMonthlyDays, rdoMonthlyWorkday, cmbMonthlyWorkdayInMonth, _
                                     rdoMonthlyOrdinal, cmbMonthlyWeekInMonth, cmbMonthlyDayOfWeek, rdoMonthlyEveryMMonths, nudMonthlyEveryMMonths, rdoMonthlyInMonths, grpMonths)
            Case M_Enums.PatternType.Yearly
                tabPattern.SelectedTab = tabYearly
                oShow.ShowYearlyTab(oIncome.YearlyPattern, rdoYearlyDayInMonth, rdoYearlyWorkday, rdoYearlyOrdinal, cmbYearlyDayInMonth, cmbYearlyWorkdayInMonth, _
                                    cmbYearlyWeekInMonth, cmbYearlyDayOfWeek, cmbYearlyMonth)
                nudYearlyEveryYYears.Value = Math.Max(1, oIncome.YearlyPattern.EveryYYears)
        End Select
        ' Set after the pattern's tab is chosen, as hourly pay is offered on the weekly and monthly tabs only.
        rdoHourly.Checked = (oIncome.TypeOfIncome = M_Enums.IncomeType.Hourly)
        ' Set explicitly so one of the two income types is always checked after loading.
        rdoPaycheck.Checked = Not rdoHourly.Checked

    End Sub

#End Region

End Class
