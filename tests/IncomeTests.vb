' Runs the income features end to end: each fact either drives a Windows Forms dialog by setting
' its controls and clicking its buttons, or builds a C_Income and checks the receipt dates and
' amounts its projection gives. The constructor points every shared M_Common path at a fresh temp
' folder, so dialogs and collections read and write only there. Dialogs save through the incomes
' file, and Stored reloads from it, so the checks see what was written, not the object the test
' still holds. Receipts projects one income over the fixed window from Dates and applies amount
' changes only when the income has some.
Imports System.Reflection

''' <summary>
''' The income jobs (add, edit, clone, delete, reorder, amount changes, weekly schedules, deposits,
''' unpredictable income, preview) and the date rules of each income pattern. Every test works in
''' its own temp folder; the projection runs 12 months from 1 Jan 2027, so receipts count from
''' 16 Dec 2026 through 1 Jan 2028.
''' </summary>
Public Class IncomeTests
    Implements IDisposable

    ''' <summary>
    ''' The temp folder owned by this instance; its GUID suffix keeps parallel or repeated runs
    ''' apart.
    ''' </summary>
    Private ReadOnly mtFolder As String

    Public Sub New()
        mtFolder = Path.Combine(Path.GetTempPath(), "IncomeTests_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(mtFolder)
        ' Every file path the program uses is set here, before any form or collection is created,
        ' because they read these shared fields when they load or save.
        M_Common.gtApp_Data_Folder = mtFolder & Path.DirectorySeparatorChar
        M_Common.gtApp_Incomes_Path = Path.Combine(mtFolder, "incomes.xml")
        M_Common.gtAPP_Weekly_Schedule_Path = Path.Combine(mtFolder, "weekly_schedules.xml")
        M_Common.gtApp_Holiday_Events_Path = Path.Combine(mtFolder, "holidays.xml")
        M_Common.gtApp_Transaction_Register_Path = Path.Combine(mtFolder, "register.xml")
        M_Common.gtApp_Savings_Path = Path.Combine(mtFolder, "savings.xml")
        M_Common.gtApp_Bills_Path = Path.Combine(mtFolder, "bills.xml")
        M_Common.gtApp_Ledgers_Path = Path.Combine(mtFolder, "ledgers.xml")
        M_Common.gtApp_INI_Path = Path.Combine(mtFolder, "local.ini")
        ' Separators come from the current culture so that amounts typed into text boxes, such as
        ' "2500", parse the same way the program parses them.
        M_Common.gtGroupSeparator = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator
        M_Common.gtDecimalPoint = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' A fresh local settings object, so no value left by another test or machine changes
        ' column layout or auto-deposit behaviour.
        M_Common.LocalINIValues = New S_Local_INI
        M_Common.LocalINIValues.ColumnAdjustment = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' Deleting with recursion removes every file the test wrote; any failure is swallowed
            ' so cleanup never fails a test that passed.
            Directory.Delete(mtFolder, True)
        Catch
        End Try
    End Sub

#Region " Helpers "

    ''' <summary>
    ''' Shared base date: every projection starts here, so the expected dates in the rule tests are
    ''' fixed and don't depend on today.
    ''' </summary>
    Private Shared ReadOnly mdBase As New Date(2027, 1, 1)

    Private Shared Function Dates() As C_Projection_Dates
        ' A new window each call, 12 months from mdBase.
        Return New C_Projection_Dates(12, mdBase)
    End Function

    Private Shared Function Receipts(ByVal Income As C_Income) As C_Projection_Incomes
        Dim oReceipts As C_Projection_Incomes = New C_Get_Projection_Incomes(Income, Dates(), False).ProjectionIncomes
        ' Amount changes are applied only when there are receipts to adjust and the income has at
        ' least one change; otherwise the plain projection is returned as is.
        If oReceipts.Count > 0 AndAlso Income.AmountChangeCount > 0 Then
            oReceipts = New C_Apply_Income_Adjustments(Income, oReceipts, Dates()).ProjectionIncomes
        End If
        Return oReceipts
    End Function

    ''' <summary>
    ''' The first Count receipt dates as sort strings.
    ''' </summary>
    Private Shared Function FirstDates(ByVal Income As C_Income, ByVal Count As Integer) As String()
        ' Dates come back as yyyyMMdd sort strings in projection order; Take gives fewer than
        ' Count when the window holds fewer receipts, which lets tests ask for 5 and expect 2.
        Return Receipts(Income).Items.Select(Function(x) x.ReceiptSortDate).Take(Count).ToArray
    End Function

    ''' <summary>
    ''' Builds an unsaved income of 1000 named "Pay" with the given pattern; Start is a yyyyMMdd
    ''' string and defaults to the first day of the window.
    ''' </summary>
    Private Shared Function NewIncome(ByVal Pattern As Object, ByVal PatternType As M_Enums.PatternType, _
                                      Optional ByVal Start As String = "20270101") As C_Income
        Dim oIncome As New C_Income
        oIncome.Name = "Pay"
        oIncome.NormalAmount = 1000D
        oIncome.TypeOfPattern = PatternType
        oIncome.Pattern = Pattern
        ' No end date, so only the pattern and the window limit the receipts unless a test
        ' replaces LifeSpan.
        oIncome.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, New C_Date(Start).BaseDate)
        Return oIncome
    End Function

    ''' <summary>
    ''' Nth is passed straight to NthValue, so Monthly(NthDay, 15, 0) asks for the 15th and, as the
    ''' tests use it, 0 for the last day.
    ''' </summary>
    Private Shared Function Monthly(ByVal TypeOfPattern As M_Enums.TypeOfMonthlyPattern, ByVal ParamArray Nth() As Integer) As C_MonthlyPattern
        Return New C_MonthlyPattern With {.TypeOfPattern = TypeOfPattern, .NthValue = Nth}
    End Function

    ''' <summary>
    ''' Loads the stored incomes, adds this one and writes the file back, so repeated calls
    ''' accumulate incomes in one file.
    ''' </summary>
    Private Shared Function SaveIncome(ByVal Income As C_Income) As String
        Dim oIncomes As New C_Incomes(M_Common.gtApp_Incomes_Path)
        oIncomes.Add(Income)
        oIncomes.Save()
        ' The key is read after Add, so callers get the key the saved income carries.
        Return Income.Key
    End Function

    ''' <summary>
    ''' A fresh load each call; callers get the stored copy, not the object they passed to
    ''' SaveIncome.
    ''' </summary>
    Private Shared Function Stored(ByVal Key As String) As C_Income
        Return New C_Incomes(M_Common.gtApp_Incomes_Path).ItemByKey(Key)
    End Function

    ''' <summary>
    ''' A control of the form by name (the designer's controls are Friend).
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(ByVal TheForm As Form, ByVal Name As String) As T
        ' Searches nested containers too; throws when no control has that name, which fails the
        ' test at the lookup.
        Return CType(TheForm.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Sub CallPrivate(ByVal Target As Object, ByVal MethodName As String)
        ' Invokes a private, parameterless instance method by name, to run a form step that has no
        ' button of its own.
        Target.GetType.GetMethod(MethodName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Nothing)
    End Sub

#End Region

#Region " Jobs "

    <Fact>
    Public Sub AddMonthlyIncomeThroughTheDialogSavesItAndProjectsIt()
        Using oForm As New F_Income
            ' NewEvent mode must be set before Show so the form opens empty for a new income.
            oForm.Mode = M_Enums.EventMode.NewEvent
            oForm.Show()
            Ctl(Of TextBox)(oForm, "txtName").Text = "Salary"
            Ctl(Of TextBox)(oForm, "txtAmount").Text = "2500"
            Ctl(Of DateTimePicker)(oForm, "dtpStart").Value = New Date(2027, 1, 1)
            Ctl(Of TabControl)(oForm, "tabPattern").SelectedTab = Ctl(Of TabPage)(oForm, "tabMonthly")
            ' Index 14 of the day list selects the 15th.
            Ctl(Of ComboBox)(oForm, "cmbMonthlyDayInMonth").SelectedIndex = 14          ' the 15th
            ' The chosen day becomes part of the pattern only once it is added; OK alone would
            ' save no day.
            Ctl(Of Button)(oForm, "btnMonthlyAddDay").PerformClick()
            Ctl(Of Button)(oForm, "btnOK").PerformClick()
            ' A non-empty key shows OK saved the income rather than rejecting the input.
            Assert.True(oForm.NewIncomeKey.Length > 0)

            Dim oIncome As C_Income = Stored(oForm.NewIncomeKey)
            Assert.Equal("Salary", oIncome.Name)
            Assert.Equal(M_Enums.PatternType.Monthly, oIncome.TypeOfPattern)
            ' Start 1 Jan and day 15 give 15 Jan, then 15 Feb.
            Assert.Equal({"20270115", "20270215"}, FirstDates(oIncome, 2))
            Assert.Equal(2500D, Receipts(oIncome).Item(0).ReceiptAmount)
        End Using
    End Sub

    <Fact>
    Public Sub EditIncomeThroughTheDialogKeepsItsPatternAndChangesIt()
        ' An hourly income: 15 an hour, 8 hours Monday to Friday, paid every 2 weeks on Friday.
        Dim oHourly As C_Income = NewIncome(New C_WeeklyPattern With {.EveryNthWeek = 2, .WeekdayNumber = 6}, M_Enums.PatternType.Weekly)
        ' Hourly income: NormalAmount is the hourly rate and HoursPerDay lists hours from Sunday
        ' (index 0) to Saturday.
        oHourly.TypeOfIncome = M_Enums.IncomeType.Hourly
        oHourly.NormalAmount = 15D
        oHourly.HoursPerDay = {0D, 8D, 8D, 8D, 8D, 8D, 0D}
        Dim tKey As String = SaveIncome(oHourly)
        Using oForm As New F_Income
            ' Edit mode with IncomeKey set before Show, so the form loads the stored income into
            ' its controls.
            oForm.Mode = M_Enums.EventMode.EditEvent
            oForm.IncomeKey = tKey
            oForm.Show()
            Assert.Equal("Pay", Ctl(Of TextBox)(oForm, "txtName").Text)
            Assert.Same(Ctl(Of TabPage)(oForm, "tabWeekly"), Ctl(Of TabControl)(oForm, "tabPattern").SelectedTab)
            Assert.Equal(2D, Ctl(Of NumericUpDown)(oForm, "nudWeeklyEveryNWeeks").Value)
            Assert.True(Ctl(Of RadioButton)(oForm, "rdoHourly").Checked)
            Ctl(Of TextBox)(oForm, "txtAmount").Text = "16"
            Ctl(Of Button)(oForm, "btnOK").PerformClick()
        End Using
        Dim oIncome As C_Income = Stored(tKey)
        Assert.Equal(M_Enums.IncomeType.Hourly, oIncome.TypeOfIncome)
        Assert.Equal(16D, oIncome.NormalAmount)
        ' Fridays every second week from 1 Jan 2027, itself a Friday: 1 Jan, then 15 Jan.
        Assert.Equal({"20270101", "20270115"}, FirstDates(oIncome, 2))
        ' The second receipt covers two full weeks: 16 an hour × 8 hours × 10 weekdays = 1280.
        Assert.Equal(1280D, Receipts(oIncome).Item(1).ReceiptAmount)
    End Sub

    <Fact>
    Public Sub CloneIsADeepCopyThatIsSavedBesideTheOriginal()
        Dim oOriginal As C_Income = NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 1), M_Enums.PatternType.Monthly)
        SaveIncome(oOriginal)
        Dim oIncomes As New C_Incomes(M_Common.gtApp_Incomes_Path)
        ' Clone is taken from the stored copy, and the changes below must not reach the original.
        Dim oClone As C_Income = oIncomes.ItemByKey(oOriginal.Key).Clone
        oClone.Name = "Pay (Clone)"
        ' A new key is needed; with the copied key both incomes would share one key and ItemByKey
        ' could not tell them apart.
        oClone.Key = New C_Key().Key
        ' Changing the clone's day array checks that the pattern was copied, not shared: the
        ' original must keep 1.
        oClone.MonthlyPattern.NthValue(0) = 20
        oIncomes.Add(oClone)
        oIncomes.Save()

        oIncomes = New C_Incomes(M_Common.gtApp_Incomes_Path)
        ' Reloaded from the file, so both incomes were written with their own days.
        Assert.Equal(2, oIncomes.Count)
        Assert.Equal(1, oIncomes.ItemByKey(oOriginal.Key).MonthlyPattern.NthValue(0))
        Assert.Equal(20, oIncomes.ItemByKey(oClone.Key).MonthlyPattern.NthValue(0))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheIncomeAndRenumbersTheRest()
        Dim tFirst As String = SaveIncome(NewIncome(New C_WeeklyPattern, M_Enums.PatternType.Weekly))
        Dim tSecond As String = SaveIncome(NewIncome(New C_WeeklyPattern, M_Enums.PatternType.Weekly))
        With New C_Incomes(M_Common.gtApp_Incomes_Path)
            ' Removing the first of two saved incomes leaves the second.
            .RemoveByKey(tFirst)
            .Save()
        End With
        Dim oIncomes As New C_Incomes(M_Common.gtApp_Incomes_Path)
        Assert.Equal(1, oIncomes.Count)
        Assert.Equal(tSecond, oIncomes.Item(0).Key)
        ' The remaining income's ListOrder becomes 0 after the removal.
        Assert.Equal(0, oIncomes.Item(0).ListOrder)
    End Sub

    <Fact>
    Public Sub ReorderDialogSavesTheNewOrderAndTheIncludedFlags()
        Dim tFirst As String = SaveIncome(NewIncome(New C_WeeklyPattern, M_Enums.PatternType.Weekly))
        Dim tSecond As String = SaveIncome(NewIncome(New C_WeeklyPattern, M_Enums.PatternType.Weekly))
        Using oForm As New F_Income_Reorder
            oForm.Show()
            Ctl(Of ListView)(oForm, "lvwIncomes").Items(0).Selected = True
            ' MoveDown is private; calling it moves the selected first row below the second.
            CallPrivate(oForm, "MoveDown")
            ' Excluding all clears the included flag of every income, which is saved as Shown =
            ' False.
            Ctl(Of Button)(oForm, "btnExcludeAll").PerformClick()
            Ctl(Of Button)(oForm, "btnOK").PerformClick()
            Assert.True(oForm.ChangesMade)
        End Using
        Dim oIncomes As New C_Incomes(M_Common.gtApp_Incomes_Path)
        ' After the move the stored order is second then first.
        Assert.Equal({tSecond, tFirst}, oIncomes.Items.Select(Function(x) x.Key).ToArray)
        Assert.False(oIncomes.Item(0).Shown)
    End Sub

    <Fact>
    Public Sub FutureAmountChangeFromTheDialogChangesLaterReceiptsOnly()
        ' A monthly income of 1000 on the 15th, starting 1 Jan 2027.
        Dim tKey As String = SaveIncome(NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 15), M_Enums.PatternType.Monthly))
        Using oForm As New F_Amount_Changes
            oForm.ItemType = M_Enums.ProjectionItemType.Income
            oForm.ItemKey = tKey
            oForm.Show()
            ' The change takes effect from 1 Mar, between the February and March receipts.
            Ctl(Of DateTimePicker)(oForm, "dtpStart").Value = New Date(2027, 3, 1)
            Ctl(Of TextBox)(oForm, "txtAmount").Text = "1200"
            Ctl(Of Button)(oForm, "btnAdd").PerformClick()
            Assert.True(oForm.ChangesMade)
            Assert.Equal(1, Ctl(Of ListView)(oForm, "lvwChanges").Items.Count)
        End Using
        ' 15 Jan and 15 Feb stay at 1000; 15 Mar and 15 Apr get 1200.
        Dim oAmounts = Receipts(Stored(tKey)).Items.Select(Function(x) x.ReceiptAmount).Take(4).ToArray
        Assert.Equal({1000D, 1000D, 1200D, 1200D}, oAmounts)
        ' Projecting the same income again gives the same receipts.
        Dim oIncome As C_Income = Stored(tKey)
        ' A first projection whose result is discarded; the next one must match, so projecting
        ' doesn't alter the stored income or stack the change twice.
        Receipts(oIncome)
        Assert.Equal(oAmounts, Receipts(oIncome).Items.Select(Function(x) x.ReceiptAmount).Take(4).ToArray)
    End Sub

    <Fact>
    Public Sub WeeklyScheduleChangeReplacesTheNormalHoursOfThatWeek()
        ' Paid every Friday, starting Monday 4 Jan 2027; the first receipt is Friday 8 Jan.
        Dim oIncome As C_Income = NewIncome(New C_WeeklyPattern With {.WeekdayNumber = 6}, M_Enums.PatternType.Weekly, "20270104")
        oIncome.TypeOfIncome = M_Enums.IncomeType.Hourly
        oIncome.NormalAmount = 10D
        oIncome.HoursPerDay = {0D, 8D, 8D, 8D, 8D, 8D, 0D}
        Dim tKey As String = SaveIncome(oIncome)
        ' A normal week: 10 an hour × 8 hours × 5 days = 400.
        Assert.Equal({400D, 400D}, Receipts(Stored(tKey)).Items.Select(Function(x) x.ReceiptAmount).Take(2).ToArray)

        Using oForm As New F_WeeklySchedule
            oForm.IncomeKey = tKey
            oForm.IncomeName = "Pay"
            oForm.Show()
            ' The week of the schedule is picked by a date in it, here Sunday 3 Jan, the week that
            ' holds the 8 Jan payday.
            Ctl(Of DateTimePicker)(oForm, "dtpWeekStart").Value = New Date(2027, 1, 3)
            Assert.Equal(8D, Ctl(Of NumericUpDown)(oForm, "nudRegular1").Value)
            Ctl(Of NumericUpDown)(oForm, "nudRegular1").Value = 4D
            Ctl(Of NumericUpDown)(oForm, "nudOvertime1").Value = 2D
            Ctl(Of Button)(oForm, "btnSave").PerformClick()
            Assert.True(oForm.ChangesMade)
        End Using
        ' Monday: 4 regular hours and 2 overtime hours at 1.5 = 7 hours instead of 8.
        Assert.Equal({390D, 400D}, Receipts(Stored(tKey)).Items.Select(Function(x) x.ReceiptAmount).Take(2).ToArray)
    End Sub

    <Fact>
    Public Sub ExpectedDepositOfAnUnpredictableIncomeIsProjectedOnItsDate()
        ' An unpredictable income has no pattern dates of its own; only expected receipts added
        ' for it are projected.
        Dim oIncome As New C_Income With {.Name = "Tips", .TypeOfPattern = M_Enums.PatternType.Unpredictable}
        Dim tKey As String = SaveIncome(oIncome)
        Using oForm As New F_Income_Unpredictable_Expected_Receipt
            oForm.Mode = M_Enums.EventMode.NewEvent
            oForm.IncomeKey = tKey
            oForm.Show()
            ' 10 Feb 2027 lies inside the projection window, so the receipt is counted.
            Ctl(Of DateTimePicker)(oForm, "dtpStart").Value = New Date(2027, 2, 10)
            Ctl(Of TextBox)(oForm, "txtDescription").Text = "Bonus"
            Ctl(Of TextBox)(oForm, "txtAmount").Text = "250"
            Ctl(Of Button)(oForm, "btnOK").PerformClick()
        End Using
        ' Exactly one receipt, the expected one, on its date and with its amount.
        Dim oReceipts As C_Projection_Incomes = Receipts(Stored(tKey))
        Assert.Equal(1, oReceipts.Count)
        Assert.Equal("20270210", oReceipts.Item(0).ReceiptSortDate)
        Assert.Equal(250D, oReceipts.Item(0).ReceiptAmount)
    End Sub

    <Fact>
    Public Sub DepositIsWrittenToTheCheckingAccountRegisterAndTheUnallocatedLedger()
        ' The deposit form needs the shared current date, so it is set before the form is created.
        M_Common.goCurrentDate = New C_Date
        Dim oLedgers As New C_Ledgers(M_Common.gtApp_Ledgers_Path)
        ' The deposit lands in this ledger, so it must exist and be saved before the form opens.
        oLedgers.Add(M_Common.NewLedger(M_Enums.LedgerType.Cushion, M_Common.strCUSHION_KEY))
        oLedgers.Save()
        Using oForm As New F_Deposit
            oForm.Show()
            Ctl(Of DateTimePicker)(oForm, "dtpEntryDate").Value = New Date(2027, 1, 15)
            Ctl(Of TextBox)(oForm, "txtDescription").Text = "Pay"
            Ctl(Of TextBox)(oForm, "txtAmount").Text = "1000"
            Ctl(Of Button)(oForm, "btnOK").PerformClick()
        End Using
        Dim oEntries As New C_Transaction_Register_Entries(M_Common.gtApp_Transaction_Register_Path)
        Assert.Equal(1, oEntries.Items.Count)
        Assert.Equal(1000D, oEntries.Items(0).Amount)
        Assert.Equal(M_Enums.LedgerTransType.Add, oEntries.Items(0).TransType)
        ' A fresh load of the ledgers shows the 1000 was saved to the ledger, not only to the
        ' register.
        Assert.Equal(1000D, New C_Ledgers(M_Common.gtApp_Ledgers_Path).ItemByParentKey(M_Common.strCUSHION_KEY).CurrentBalance)
    End Sub

    <Fact>
    Public Sub PreviewListsTheComingReceiptsOfTheIncome()
        ' Starts a year before the window so receipts already exist by the time the preview is
        ' shown.
        Dim tKey As String = SaveIncome(NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 15), M_Enums.PatternType.Monthly, "20260101"))
        Using oForm As New F_Preview
            oForm.Key = tKey
            oForm.TypeOfPreview = F_Preview.PreviewType.Income
            oForm.Show()
            ' A lower bound, not an exact count, is checked for the listed rows.
            Assert.True(Ctl(Of ListView)(oForm, "lvwPreview").Items.Count >= 11)
            Assert.Equal("Pay", Ctl(Of Label)(oForm, "lblName").Text)
            ' The fourth column holds the amount formatted with two decimals in the current
            ' culture.
            Assert.Equal(1000D.ToString("N2"), Ctl(Of ListView)(oForm, "lvwPreview").Items(0).SubItems(3).Text)
        End Using
    End Sub

    <Fact>
    Public Sub AutoDepositOffersTheReceiptsDueSinceTheSpaceWasLastOpened()
        ' Showing a deposit over the main window creates its handle, which starts the program on the
        ' machine's own folders; NewMachine keeps them as they were.
        Using oMachine As New NewMachine
            ' The main window is created before AutoDeposit runs and placed in the shared field
            ' that other code uses to find it.
            Dim oMain As New F_MDIMain
            M_Common.moF_MDIMain = oMain
            M_Common.goCurrentDate = New C_Date
            ' An empty file in the data folder whose name ends in yesterday's sort date.
            File.WriteAllText(Path.Combine(mtFolder, "IncComp_payments_" & New C_Date(Date.Today.AddDays(-1)).SortDateString & ".xml"), "")
            M_Common.LocalINIValues.ShowAutoDeposit = True
            ' The space was last opened yesterday, so receipts due from then to today are the ones
            ' to offer.
            M_Common.LocalINIValues.LastDateDataSetOpened = New C_Date(Date.Today.AddDays(-1)).SortDateString

            ' A daily income: the projection moves the receipts up to today into the past-due list.
            Dim oIncome As C_Income = NewIncome(New C_DailyPattern, M_Enums.PatternType.Daily, New C_Date(Date.Today.AddDays(-10)).SortDateString)
            ' Unlike Dates, this window is built without a base date argument.
            Dim oDates As New C_Projection_Dates(12)
            Dim oReceipts As C_Projection_Incomes = New C_Get_Projection_Incomes(oIncome, oDates).ProjectionIncomes
            ' Creating this object is what moves the receipts up to today; the instance itself is
            ' not used afterwards.
            Dim oRemove As New C_Remove_Old_Receipts(oIncome, oDates, oReceipts)
            ' AutoDeposit is private; it opens one deposit form for each receipt it offers.
            CallPrivate(oMain, "AutoDeposit")

            ' The offered forms are found among the open forms by type, since AutoDeposit returns
            ' nothing.
            Dim oOffered As List(Of Form) = Application.OpenForms.OfType(Of F_Deposit).Cast(Of Form).ToList
            Try
                Assert.Equal(1, oOffered.Count)
                Assert.Equal(Date.Today, Ctl(Of DateTimePicker)(oOffered(0), "dtpEntryDate").Value.Date)
                Assert.Equal(1000D, Decimal.Parse(Ctl(Of TextBox)(oOffered(0), "txtAmount").Text))
                ' After offering, the last-opened date is moved to today, so the same receipts
                ' aren't offered again next time.
                Assert.Equal(New C_Date().SortDateString, M_Common.LocalINIValues.LastDateDataSetOpened)
            Finally
                ' Offered forms are closed and the main window disposed even when an assertion
                ' fails, so no window outlives the test.
                oOffered.ForEach(Sub(x) x.Close())
                oMain.Dispose()
            End Try
        End Using
    End Sub

#End Region

#Region " Date rules of the patterns "

    <Fact>
    Public Sub DailyEveryNDaysKeepsItsStepFromAStartBeforeTheProjection()
        ' Every 7 days from 1 Dec 2026: 1, 8 and 15 Dec fall before the window's 16 Dec start, so
        ' the first receipts are 22 Dec, 29 Dec and 5 Jan, still 7 days apart.
        Dim oIncome As C_Income = NewIncome(New C_DailyPattern With {.EveryNDays = 7}, M_Enums.PatternType.Daily, "20261201")
        Assert.Equal({"20261222", "20261229", "20270105"}, FirstDates(oIncome, 3))
    End Sub

    <Fact>
    Public Sub DailyOnDaysOfWeekGivesOnlyTheCheckedWeekdays()
        ' DaysOfWeek runs from Sunday at index 0, so indexes 1 and 3 are Monday and Wednesday.
        Dim oPattern As New C_DailyPattern With {.TypeOfPattern = M_Enums.TypeOfDailyPattern.OnDaysOfWeek, .DaysOfWeek = {False, True, False, True, False, False, False}}
        Dim oIncome As C_Income = NewIncome(oPattern, M_Enums.PatternType.Daily, "20270104")
        Assert.Equal({"20270104", "20270106", "20270111"}, FirstDates(oIncome, 3))
    End Sub

    <Fact>
    Public Sub WeeklyEveryNthWeekStartsOnTheFirstChosenWeekdayAfterTheStart()
        ' Starting Monday 4 Jan, the first Friday is 8 Jan, then every second Friday: 22 Jan, 5
        ' Feb.
        Dim oIncome As C_Income = NewIncome(New C_WeeklyPattern With {.EveryNthWeek = 2, .WeekdayNumber = 6}, M_Enums.PatternType.Weekly, "20270104")
        Assert.Equal({"20270108", "20270122", "20270205"}, FirstDates(oIncome, 3))
    End Sub

    <Fact>
    Public Sub MonthlyNthDayAndLastDayMergeInDateOrder()
        ' Day 15 and the last day merge into one date-ordered list: 15 Jan, 31 Jan, 15 Feb, 28
        ' Feb.
        Dim oIncome As C_Income = NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 15, 0), M_Enums.PatternType.Monthly)
        Assert.Equal({"20270115", "20270131", "20270215", "20270228"}, FirstDates(oIncome, 4))
    End Sub

    <Fact>
    Public Sub MonthlyWorkdayCountsMondayToFridayAndZeroIsTheLastWorkday()
        ' The first workday: 1 Jan 2027 is a Friday, and 1 Feb and 1 Mar are Mondays, so each
        ' receipt falls on the 1st.
        Assert.Equal({"20270101", "20270201", "20270301"}, FirstDates(NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthWorkday, 1), M_Enums.PatternType.Monthly), 3))
        ' The last workday: 31 Jan 2027 is a Sunday, so 29 Jan; 28 Feb is a Sunday, so 26 Feb.
        Assert.Equal({"20270129", "20270226"}, FirstDates(NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthWorkday, 0), M_Enums.PatternType.Monthly), 2))
    End Sub

    <Fact>
    Public Sub MonthlyOrdinalTakesTheWeekdayFromThePickerValue()
        ' Picker value 5 is the third weekday name, Tuesday: the 2nd Tuesday of each month.
        Dim oPattern As C_MonthlyPattern = Monthly(M_Enums.TypeOfMonthlyPattern.Ordinal, 2)
        oPattern.OrdinalSelectionPattern = 5
        ' 2nd Tuesdays: 12 Jan, 9 Feb, 9 Mar 2027.
        Assert.Equal({"20270112", "20270209", "20270309"}, FirstDates(NewIncome(oPattern, M_Enums.PatternType.Monthly), 3))
    End Sub

    <Fact>
    Public Sub MonthlyProgressionEveryMMonthsOrInTheCheckedMonths()
        Dim oEvery As C_MonthlyPattern = Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 10)
        ' The 10th every second month from January: January, March, May.
        oEvery.EveryMMonths = 2
        Assert.Equal({"20270110", "20270310", "20270510"}, FirstDates(NewIncome(oEvery, M_Enums.PatternType.Monthly), 3))

        Dim oInMonths As C_MonthlyPattern = Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 1)
        oInMonths.MonthlyProgressionPattern = M_Enums.MonthlyProgression.InOneOrMoreMonths
        ' Month flags run from January at index 0, so indexes 2 and 5 are March and June.
        oInMonths.Months = {False, False, True, False, False, True, False, False, False, False, False, False}
        ' Five are asked for but the window holds only March and June 2027; March 2028 falls after
        ' it ends.
        Assert.Equal({"20270301", "20270601"}, FirstDates(NewIncome(oInMonths, M_Enums.PatternType.Monthly), 5))
    End Sub

    <Fact>
    Public Sub YearlyFallsInTheSelectedMonthEveryYYears()
        ' Month 3 with NthValue 0 is 31 March; the window holds one March, so three asked give
        ' one.
        Dim oPattern As New C_YearlyPattern With {.SelectedMonth = 3, .NthValue = 0}
        Assert.Equal({"20270331"}, FirstDates(NewIncome(oPattern, M_Enums.PatternType.Yearly), 3))
        ' From 2026 every two years: 1 Mar 2026 is before the window and 1 Mar 2028 after it, so
        ' nothing is left.
        Dim oPast As New C_YearlyPattern With {.SelectedMonth = 3, .NthValue = 1, .EveryYYears = 2}
        Assert.Empty(FirstDates(NewIncome(oPast, M_Enums.PatternType.Yearly, "20260101"), 3))
    End Sub

    <Theory>
    <InlineData(M_Enums.OnWeekendAction.ThatDay, "20270515")>
    <InlineData(M_Enums.OnWeekendAction.WorkdayBefore, "20270514")>
    <InlineData(M_Enums.OnWeekendAction.WorkdayAfter, "20270517")>
    <InlineData(M_Enums.OnWeekendAction.NotReceived, "")>
    Public Sub AReceiptOnAWeekendIsHandledAsTheIncomeSays(ByVal OnWeekend As M_Enums.OnWeekendAction, ByVal Expected As String)
        ' 15 May 2027 is a Saturday.
        Dim oIncome As C_Income = NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 15), M_Enums.PatternType.Monthly)
        ' Stop dates limit the income to the May receipt, Saturday 15 May, so only the weekend
        ' rule decides the date.
        oIncome.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.StopDate, New Date(2027, 5, 1), 0, New Date(2027, 6, 1))
        oIncome.OnWeekend = OnWeekend
        ' Joining turns the one-or-no date into a single string, so the NotReceived case compares
        ' against no date at all.
        Assert.Equal(Expected, String.Join("", FirstDates(oIncome, 1)))
    End Sub

    <Fact>
    Public Sub AReceiptOnACheckedHolidayMovesToTheNextWorkday()
        ' A one-day holiday every 15 January.
        Dim oHoliday As New C_Holiday With {.Name = "Mid January", .NumberDays = 1, .Pattern = New C_YearlyPattern With {.SelectedMonth = 1, .NthValue = 15}}
        Dim oHolidays As New C_Holidays(M_Common.gtApp_Holiday_Events_Path)
        oHolidays.Add(oHoliday)
        oHolidays.Save()
        Dim oIncome As C_Income = NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 15), M_Enums.PatternType.Monthly)
        oIncome.OnWeekend = M_Enums.OnWeekendAction.WorkdayAfter
        ' Saved holidays alone don't move the receipt; the income must list the holiday.
        Assert.Equal({"20270115"}, FirstDates(oIncome, 1))
        oIncome.Holidays.Add(oHoliday.Key)
        ' With the holiday listed, 15 Jan moves past Saturday and Sunday to Monday 18 Jan; 15 Feb
        ' is not a holiday and stays.
        Assert.Equal({"20270118", "20270215"}, FirstDates(oIncome, 2))
    End Sub

    <Fact>
    Public Sub PaycheckDelayMovesByWorkdaysLaterOrEarlier()
        ' 15 Jan 2027 is a Friday.
        Dim oIncome As C_Income = NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 15), M_Enums.PatternType.Monthly)
        oIncome.OnWeekend = M_Enums.OnWeekendAction.WorkdayAfter
        ' Two workdays later from Friday 15 Jan: Monday 18, then Tuesday 19.
        oIncome.PaycheckDelay = 2D
        Assert.Equal({"20270119"}, FirstDates(oIncome, 1))
        ' Two workdays earlier: Thursday 14, then Wednesday 13.
        oIncome.PaycheckDelay = -2D
        Assert.Equal({"20270113"}, FirstDates(oIncome, 1))
    End Sub

    <Fact>
    Public Sub LifespanOccursNTimesAndStopDateEndTheReceipts()
        Dim oCounted As C_Income = NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 15), M_Enums.PatternType.Monthly)
        ' Three receipts from 1 Jan: 15 Jan, 15 Feb, 15 Mar; the count, not the window, ends them.
        oCounted.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.OccursNTimes, New Date(2027, 1, 1), 3)
        Assert.Equal(3, Receipts(oCounted).Count)
        Dim oWeekdays As C_Income = NewIncome(New C_DailyPattern With {.TypeOfPattern = M_Enums.TypeOfDailyPattern.OnDaysOfWeek, .DaysOfWeek = {False, True, False, True, False, False, False}}, M_Enums.PatternType.Daily)
        ' Mondays and Wednesdays from 4 Jan, three times: 4, 6 and 11 Jan.
        oWeekdays.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.OccursNTimes, New Date(2027, 1, 4), 3)
        Assert.Equal(3, Receipts(oWeekdays).Count)
        Dim oStopped As C_Income = NewIncome(Monthly(M_Enums.TypeOfMonthlyPattern.NthDay, 15), M_Enums.PatternType.Monthly)
        ' The stop date itself gives no receipt: 15 Mar is left out and only 15 Jan and 15 Feb
        ' remain.
        oStopped.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.StopDate, New Date(2027, 1, 1), 0, New Date(2027, 3, 15))
        Assert.Equal({"20270115", "20270215"}, FirstDates(oStopped, 5))
    End Sub

    <Fact>
    Public Sub LifespanOccursNTimesCountsTheReceiptsBeforeTheProjection()
        ' Every 7 days from 1 Dec 2026, 5 times: 1, 8 and 15 Dec are before the projection.
        Dim oDaily As C_Income = NewIncome(New C_DailyPattern With {.EveryNDays = 7}, M_Enums.PatternType.Daily)
        ' 5 occurrences less the 3 before the window leave 22 and 29 Dec, though 9 are asked for.
        oDaily.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.OccursNTimes, New Date(2026, 12, 1), 5)
        Assert.Equal({"20261222", "20261229"}, FirstDates(oDaily, 9))
        ' Fridays from 20 Nov 2026, 6 times: 20 and 27 Nov, 4 and 11 Dec are before the projection.
        Dim oWeekly As C_Income = NewIncome(New C_WeeklyPattern With {.WeekdayNumber = 6}, M_Enums.PatternType.Weekly)
        ' 6 occurrences less the 4 before the window leave 18 and 25 Dec; 18 Dec is inside the
        ' window, which starts 16 Dec.
        oWeekly.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.OccursNTimes, New Date(2026, 11, 20), 6)
        Assert.Equal({"20261218", "20261225"}, FirstDates(oWeekly, 9))
        ' Mondays and Wednesdays from 2 Nov 2026, 10 times: all before the projection.
        Dim oWeekdays As C_Income = NewIncome(New C_DailyPattern With {.TypeOfPattern = M_Enums.TypeOfDailyPattern.OnDaysOfWeek, .DaysOfWeek = {False, True, False, True, False, False, False}}, M_Enums.PatternType.Daily)
        ' 2, 4, 9, 11, 16, 18, 23, 25 and 30 Nov and 2 Dec use up the ten occurrences before the
        ' window opens.
        oWeekdays.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.OccursNTimes, New Date(2026, 11, 2), 10)
        Assert.Empty(FirstDates(oWeekdays, 9))
    End Sub

    <Fact>
    Public Sub PatternsSurviveTheIncomesFile()
        Dim oPattern As C_MonthlyPattern = Monthly(M_Enums.TypeOfMonthlyPattern.Ordinal, 0)
        ' A setting other than the default, to show the stored value is read back, not reset.
        oPattern.OrdinalSelectionPattern = 8
        Dim tKey As String = SaveIncome(NewIncome(oPattern, M_Enums.PatternType.Monthly))
        Dim oStored As C_Income = Stored(tKey)
        ' The pattern is read back as a monthly pattern object, not another pattern type, with its
        ' setting and the lifespan start kept.
        Assert.IsType(Of C_MonthlyPattern)(oStored.Pattern)
        Assert.Equal(8, oStored.MonthlyPattern.OrdinalSelectionPattern)
        Assert.Equal("20270101", oStored.LifeSpan.StartDateSortString)
    End Sub

#End Region

End Class
