''' <summary>
''' Adds, edits or clones a bill: name, outgo category, normal amount, how it is paid, pattern
''' (weekly, monthly, yearly), lifespan, weekend and holiday handling, and the days it is paid
''' early. The Unscheduled tab saves a new unscheduled bill and opens F_Bill_Unscheduled for its
''' payments. Set Mode, and BillKey when editing, before showing; OutgoCategoryKey preselects the
''' category of a new bill. With UpdateMain the main window is refreshed after a save.
''' </summary>
Public Class F_Bill

    ''' <summary>
    ''' When set through UpdateMain, a successful save redraws the main window's Allowance panel.
    ''' </summary>
    Private mbUpdateMain As Boolean = False
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private mtBillKey As String = String.Empty
    ''' <summary>
    ''' Used only for a new bill, to preselect its category; when editing, ShowBill selects the
    ''' bill's own category.
    ''' </summary>
    Private mtOutgoCategoryKey As String = String.Empty

#Region " Form events "

    Private Sub F_Bill_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The pattern tab controls are filled before ShowBill runs, because ShowBill selects
        ' values among their items.
        Dim oPopulate As New C_Populate_Pattern_Tabs
        oPopulate.PopulateWeeklyTab(tabWeekly)
        oPopulate.PopulateNthDayCombobox(cmbMonthlyDayInMonth)
        oPopulate.PopulateMonthlyColumn(cmbMonthlyWorkdayInMonth, cmbMonthlyWeekInMonth, cmbMonthlyDayOfWeek, grpMonths)
        oPopulate.PopulateYearlyTab(cmbYearlyDayInMonth, cmbYearlyWorkdayInMonth, cmbYearlyWeekInMonth, cmbYearlyDayOfWeek, cmbYearlyMonth)
        oPopulate.PopulateHolidays(clbHolidays)

        cmbCategories.Items.Clear()
        cmbCategories.DisplayMember = "DisplayText"
        ' Each item's text is the category name and its tag is the key, so a bill's category is
        ' found and stored by key.
        For Each oCategory As C_Outgo_Category In (New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)).Items
            AddComboboxItem(cmbCategories, oCategory.Name, oCategory.Key)
        Next

        ' C_Bill_Editor.HowPaidOK takes the selected index as the HowPaid value, so the methods are
        ' listed in value order.
        cmbHowPaid.Items.Clear()
        cmbHowPaid.DisplayMember = "DisplayText"
        For Each eHowPaid As M_Enums.HowPaid In [Enum].GetValues(GetType(M_Enums.HowPaid))
            AddComboboxItem(cmbHowPaid, SplitEnumName(eHowPaid.ToString, False), CInt(eHowPaid).ToString)
        Next
        ' Other is the default for a new bill; ShowBill replaces it with the stored method when
        ' editing.
        SelectComboboxItemByTag(cmbHowPaid, CInt(M_Enums.HowPaid.Other).ToString)

        cmbCreditCard.Items.Clear()
        cmbCreditCard.DisplayMember = "DisplayText"
        For Each oCard As C_Credit_Card In (New C_Credit_Cards(gtApp_Credit_Card_Path)).Items
            AddComboboxItem(cmbCreditCard, oCard.GetCardNameWithStatus, oCard.Key)
        Next

        cmbOnWeekend.Items.Clear()
        cmbOnWeekend.DisplayMember = "DisplayText"
        For Each eAction As M_Enums.OnWeekendAction In [Enum].GetValues(GetType(M_Enums.OnWeekendAction))
            AddComboboxItem(cmbOnWeekend, SplitEnumName(eAction.ToString, False), CInt(eAction).ToString)
        Next
        ' ThatDay is the default for a new bill; ShowBill replaces it when editing.
        SelectComboboxItemByTag(cmbOnWeekend, CInt(M_Enums.OnWeekendAction.ThatDay).ToString)

        Select Case meMode
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
                ' An unscheduled bill is edited in its own dialog.
                tabPattern.TabPages.Remove(tabUnscheduled)
                ' ShowBill runs after every list is filled, since it selects items by tag.
                ShowBill()
            Case Else
                Me.Text = "New " & Me.Text
                If mtOutgoCategoryKey.Length > 0 Then SelectComboboxItemByTag(cmbCategories, mtOutgoCategoryKey)
                tabPattern.SelectedTab = tabMonthly
        End Select

        ' Called here as well as from PatternChanged, so the enabled states match the final tab
        ' and payment method even when loading raised no change event.
        ConfigureControls()

    End Sub

    Private Sub F_Bill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Suppressing the key press keeps Escape from also reaching the focused control.
            e.SuppressKeyPress = True
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' When SavedOK returns False the dialog stays open with the user's entries, so they can be
        ' corrected.
        If SavedOK() Then
            If mbUpdateMain Then moF_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub btnMonthlyAddDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonthlyAddDay.Click
        ' With no day selected in the combobox, nothing is added.
        Dim oItem As C_ComboboxItemWithTag = CType(cmbMonthlyDayInMonth.SelectedItem, C_ComboboxItemWithTag)
        If oItem Is Nothing Then Exit Sub
        Dim oShow As New C_Show_Pattern_Tabs
        oShow.AddMonthlyDay(lvwMonthlyDays, oItem.ItemTag, oItem.DisplayText)
    End Sub

    Private Sub btnMonthlyRemoveDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonthlyRemoveDay.Click
        ' Only the first selected row is removed.
        If lvwMonthlyDays.SelectedItems.Count > 0 Then
            lvwMonthlyDays.Items.Remove(lvwMonthlyDays.SelectedItems(0))
        End If
    End Sub

    Private Sub PatternChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tabPattern.SelectedIndexChanged, cmbHowPaid.SelectedIndexChanged
        ConfigureControls()
    End Sub

#End Region

#Region " Properties "

    Public WriteOnly Property BillKey() As String
        Set(ByVal value As String)
            mtBillKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

    Public WriteOnly Property OutgoCategoryKey() As String
        Set(ByVal value As String)
            mtOutgoCategoryKey = value
        End Set
    End Property

    Public WriteOnly Property UpdateMain() As Boolean
        Set(ByVal value As Boolean)
            mbUpdateMain = value
        End Set
    End Property

#End Region

#Region " Private "

    ''' <summary>
    ''' The card list is offered for payment by card only; an unscheduled bill has no amount,
    ''' schedule or lifespan of its own.
    ''' </summary>
    Private Sub ConfigureControls()
        ' The selected index is compared with HowPaid values. This relies on cmbHowPaid being
        ' filled in value order at load.
        Dim bByCard As Boolean = (cmbHowPaid.SelectedIndex = M_Enums.HowPaid.CreditCard OrElse cmbHowPaid.SelectedIndex = M_Enums.HowPaid.AutomaticCreditCard)
        cmbCreditCard.Enabled = bByCard
        ' Clearing the card selection when the bill is not paid by card makes SavedOK store an
        ' empty CreditCardKey.
        If Not bByCard Then cmbCreditCard.SelectedIndex = -1
        ' On the Unscheduled tab these controls are disabled, and SavedOK ignores them: the amount
        ' stays 0 and the lifespan has no end date.
        Dim bScheduled As Boolean = Not (tabPattern.SelectedTab Is tabUnscheduled)
        txtAmount.Enabled = bScheduled
        dtpStart.Enabled = bScheduled
        grpLifespan.Enabled = bScheduled
        grpWeekend.Enabled = bScheduled
        clbHolidays.Enabled = bScheduled
    End Sub

    Private Function SavedOK() As Boolean

        Dim oEditor As New C_Bill_Editor
        Dim oPatternEditor As New C_Income_Editor
        Dim cAmount As Decimal = 0D
        Dim eHowPaid As M_Enums.HowPaid = M_Enums.HowPaid.Other
        Dim bUnscheduled As Boolean = (tabPattern.SelectedTab Is tabUnscheduled)

        ' The checks run in order and stop at the first failure: name, category, amount (scheduled
        ' bills only), then payment method. cAmount and eHowPaid are passed to these checks and
        ' later stored on the bill.
        If Not oEditor.NameOK(txtName) Then Return False
        If Not oEditor.OutgoCategoryOK(cmbCategories) Then Return False
        If Not bUnscheduled AndAlso Not oEditor.NormalAmountOK(txtAmount, cAmount) Then Return False
        If Not oEditor.HowPaidOK(cmbHowPaid, cmbCreditCard, eHowPaid) Then Return False

        ' These defaults are what an unscheduled bill keeps: Unpredictable type, a blank pattern,
        ' and a lifespan from dtpStart's date with no end.
        Dim ePatternType As M_Enums.PatternType = M_Enums.PatternType.Unpredictable
        Dim oPattern As Object = New C_BlankPattern
        Dim oLifespan As New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, dtpStart.Value.Date)

        If Not bUnscheduled Then
            Dim tError As String = String.Empty

            If tabPattern.SelectedTab Is tabWeekly Then
                Dim oBuild As New C_Build_Weekly_Pattern(nudWeeklyEveryNWeeks.Value, tabWeekly)
                ePatternType = M_Enums.PatternType.Weekly
                oPattern = oBuild.WeeklyPattern
            ElseIf tabPattern.SelectedTab Is tabMonthly Then
                ' Which monthly check runs depends on the radio choice. The day list must pass
                ' DaysInMoneyOK when days in the month are chosen, and the month boxes must pass
                ' OccursInMonthOK when specific months are chosen.
                If rdoMonthlyDayInMonth.Checked AndAlso Not oPatternEditor.DaysInMoneyOK(lvwMonthlyDays) Then Return False
                If rdoMonthlyInMonths.Checked AndAlso Not oPatternEditor.OccursInMonthOK(chkMonth1, chkMonth2, chkMonth3, chkMonth4, chkMonth5, chkMonth6, _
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
            ' Only the monthly and yearly builders set tError; a weekly pattern is not checked
            ' here.
            If tError.Length > 0 Then
                DisplayError(tError, "Error", False)
                Return False
            End If

            ' For a scheduled bill, the lifespan read from the controls replaces the default, and
            ' an error in it stops the save.
            oLifespan = (New C_Show_Pattern_Tabs).ReadLifespan(dtpStart, rdoOccurs, nudOccurs, rdoStopDate, dtpStop)
            If oLifespan.AnError Then
                DisplayError(oLifespan.ErrorMsg, "Error", False)
                Return False
            End If

        End If

        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oBill As C_Bill
        If meMode = M_Enums.EventMode.EditEvent Then
            oBill = oBills.ItemByKey(mtBillKey)
        Else
            oBill = New C_Bill
        End If

        With oBill
            .Name = txtName.Text
            .Active = chkShown.Checked
            .OutgoCategoryKey = ComboboxItemTagAsString(cmbCategories)
            .NormalAmount = cAmount
            .HowIsPaid = eHowPaid
            ' A card key is stored only while a card is selected, which ConfigureControls allows
            ' only for card payments.
            If cmbCreditCard.SelectedIndex >= 0 Then
                .CreditCardKey = ComboboxItemTagAsString(cmbCreditCard)
            Else
                .CreditCardKey = String.Empty
            End If
            .TypeOfPattern = ePatternType
            .Pattern = oPattern
            .LifeSpan = oLifespan
            .OnWeekend = CType(ComboboxItemTagAsInteger(cmbOnWeekend), M_Enums.OnWeekendAction)
            .PaymentLeadTime = nudPaymentLeadTime.Value
            .ShowWhenNoPaymentsScheduled = chkShowWhenNoPayments.Checked
            ' The holiday list is rebuilt from the checked items, so unchecking a holiday removes
            ' it; only each C_Holiday's key is stored.
            .Holidays.Clear()
            For Each oHoliday As C_Holiday In clbHolidays.CheckedItems
                .Holidays.Add(oHoliday.Key)
            Next
        End With

        If meMode = M_Enums.EventMode.EditEvent Then
            ' The edited object is written back at the index of its key before the whole
            ' collection is saved.
            oBills.Item(oBills.IndexOf(mtBillKey)) = oBill
        Else
            oBills.Add(oBill, True)
        End If
        ' The bill is saved before the dialog opens, so it is already in the file when
        ' F_Bill_Unscheduled is given its key in EditEvent mode.
        oBills.Save()

        If bUnscheduled Then
            ' The payments of a new unscheduled bill are entered in its own dialog.
            Dim oForm As New F_Bill_Unscheduled
            oForm.Mode = M_Enums.EventMode.EditEvent
            oForm.BillKey = oBill.Key
            oForm.ShowDialog(Me)
        End If

        ' Returns True however F_Bill_Unscheduled was closed; the bill has already been saved.
        Return True

    End Function

    ''' <summary>
    ''' Fills the controls from the bill being edited.
    ''' </summary>
    Private Sub ShowBill()

        Dim oBill As C_Bill = (New C_Bills(gtApp_Bills_Path)).ItemByKey(mtBillKey)
        ' If the bill is not found, the controls keep their load defaults.
        If oBill Is Nothing Then Exit Sub

        txtName.Text = oBill.Name
        chkShown.Checked = oBill.Active
        SelectComboboxItemByTag(cmbCategories, oBill.OutgoCategoryKey)
        txtAmount.Text = MoneyFormat(oBill.NormalAmount, True, 2, False)
        SelectComboboxItemByTag(cmbHowPaid, CInt(oBill.HowIsPaid).ToString)
        ' The card is selected only when the bill stores a card key.
        If oBill.CreditCardKey.Length > 0 Then SelectComboboxItemByTag(cmbCreditCard, oBill.CreditCardKey)
        SelectComboboxItemByTag(cmbOnWeekend, CInt(oBill.OnWeekend).ToString)
        ' Capped at the spinner's maximum, because assigning a NumericUpDown a Value above Maximum
        ' throws ArgumentOutOfRangeException.
        nudPaymentLeadTime.Value = Math.Min(nudPaymentLeadTime.Maximum, oBill.PaymentLeadTime)
        chkShowWhenNoPayments.Checked = oBill.ShowWhenNoPaymentsScheduled

        Dim oShow As New C_Show_Pattern_Tabs
        oShow.ShowLifespan(oBill.LifeSpan, dtpStart, rdoOccurs, nudOccurs, rdoStopDate, dtpStop, rdoNoEndDate)

        ' Each holiday is checked when its key is among the bill's stored keys.
        For i As Integer = 0 To clbHolidays.Items.Count - 1
            If oBill.Holidays.Contains(CType(clbHolidays.Items(i), C_Holiday).Key) Then clbHolidays.SetItemChecked(i, True)
        Next

        Select Case oBill.TypeOfPattern
            Case M_Enums.PatternType.Weekly
                tabPattern.SelectedTab = tabWeekly
                oShow.ShowWeeklyTab(oBill.WeeklyPattern, nudWeeklyEveryNWeeks, tabWeekly)
            Case M_Enums.PatternType.Monthly
                tabPattern.SelectedTab = tabMonthly
                oShow.ShowMonthlyTab(oBill.MonthlyPattern, rdoMonthlyDayInMonth, cmbMonthlyDayInMonth, lvwMonthlyDays, rdoMonthlyWorkday, cmbMonthlyWorkdayInMonth, _
                                     rdoMonthlyOrdinal, cmbMonthlyWeekInMonth, cmbMonthlyDayOfWeek, rdoMonthlyEveryMMonths, nudMonthlyEveryMMonths, rdoMonthlyInMonths, grpMonths)
            Case M_Enums.PatternType.Yearly
                tabPattern.SelectedTab = tabYearly
                oShow.ShowYearlyTab(oBill.YearlyPattern, rdoYearlyDayInMonth, rdoYearlyWorkday, rdoYearlyOrdinal, cmbYearlyDayInMonth, cmbYearlyWorkdayInMonth, _
                                    cmbYearlyWeekInMonth, cmbYearlyDayOfWeek, cmbYearlyMonth)
                ' Raised to at least 1, so a stored value below 1 shows as 1.
                nudYearlyEveryYYears.Value = Math.Max(1, oBill.YearlyPattern.EveryYYears)
        End Select

    End Sub

#End Region

End Class
