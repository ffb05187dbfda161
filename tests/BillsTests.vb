' Tests for bills and the projection that each run against a fresh budget space on disk. The
' constructor builds that space and sets the program's shared globals (paths, dates, separators),
' so it must run before any helper, since every helper reads or writes through those globals.
' Tests save bills with C_Bills or drive the bill forms, then read them back from disk with a new
' C_Bills. Payments turns one bill into its projected payments, while Projection fills the main
' window's list through its private PopulateProjection and reads the cells back. Answers replies
' to modal dialogs on a timer while the test waits in the call that opened them, and Dispose
' closes every open form and deletes the folder.
Imports System.Reflection
Imports A_Real_Budget.M_Enums

''' <summary>
''' Bills and the projection: one test a job through the program's forms and classes, then the
''' rules the projection rests on (due dates per pattern, weekend moves, lifespans, lead time,
''' amount changes, past-due removal, recorded payments, totals). Each test works in a fresh temp
''' budget space; today is 1 Jan 2027, so the payment columns start on 1 Jan 2027.
''' </summary>
Public Class BillsTests
    Implements IDisposable

    ''' <summary>
    ''' The GUID in "N" form (32 hex digits, no hyphens) gives each test instance its own folder, so
    ''' no test reads files another one wrote; Dispose deletes it.
    ''' </summary>
    Private ReadOnly mtRoot As String = Path.Combine(Path.GetTempPath(), "arb_bills_" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' 1 Jan 2027 is a Friday; the weekday tests below count from it (for example, 1 May 2027 falls
    ''' on a Saturday).
    ''' </summary>
    Private Shared ReadOnly mdToday As New Date(2027, 1, 1)
    ''' <summary>
    ''' Key of the one "Housing" category the constructor saves; NewBill files every bill under it,
    ''' and the reorder test filters by it.
    ''' </summary>
    Private mtCategoryKey As String

    Public Sub New()
        Directory.CreateDirectory(mtRoot)
        gtApp_Common_Path = mtRoot & Path.DirectorySeparatorChar
        Call New C_BuildPaths().BuildPrimaryPaths()
        GlobalINIValues.ReadDSKey()
        Call New C_BuildPaths().BuildDataPaths()
        LocalINIValues.ReadINI()
        ' Set after ReadINI, so it overrides whatever the freshly read settings held.
        LocalINIValues.ColumnAdjustment = 0
        ' Both the current date and the projection base are pinned to mdToday, so due dates and
        ' past-due checks do not depend on the clock.
        goCurrentDate = New C_Date(mdToday)
        goProjectionBaseDate = New C_Date(mdToday)
        gtSpendingMoneyName = "Spending money"
        ' Taken from the current culture, the same culture Projection's Decimal.Parse and
        ' Payments' ToString use, so text written by the program and parsed here agree.
        gtDecimalPoint = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        gtGroupSeparator = Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator
        Dim oCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        Dim oCategory As New C_Outgo_Category With {.Name = "Housing"}
        ' The category is saved before its key is read, so bills that point to it find it on disk
        ' when they are loaded later.
        oCategories.Add(oCategory)
        oCategories.Save()
        mtCategoryKey = oCategory.Key
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied with ToArray first, because disposing a form removes it from
        ' Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            f.Dispose()
        Next
        ' Any failure to delete, such as a file still held open, is swallowed, so cleanup cannot
        ' fail a test that passed; a leftover folder stays in temp.
        Try
            Directory.Delete(mtRoot, True)
        Catch ex As Exception
        End Try
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Searches nested containers too and takes the first match; a missing name throws
    ''' IndexOutOfRangeException, and a control of another type throws InvalidCastException.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(ByVal TheForm As Form, ByVal Name As String) As T
        Return DirectCast(TheForm.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>
    ''' Finds only non-public instance methods: a wrong name gives Nothing and so a
    ''' NullReferenceException, an overloaded name an AmbiguousMatchException, and an exception
    ''' thrown inside comes back wrapped in TargetInvocationException.
    ''' </summary>
    Private Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ''' <summary>
    ''' A new instance on each call, so Payments' two steps never share one object.
    ''' </summary>
    Private Shared Function Dates() As C_Projection_Dates
        Return New C_Projection_Dates(6, mdToday)
    End Function

    ''' <summary>
    ''' Day numbers within the month, e.g. Monthly(1) gives a payment on the 1st of each month; the
    ''' ParamArray allows several days.
    ''' </summary>
    Private Shared Function Monthly(ByVal ParamArray Days() As Integer) As C_MonthlyPattern
        Return New C_MonthlyPattern With {.TypeOfPattern = TypeOfMonthlyPattern.NthDay, .NthValue = Days}
    End Function

    ''' <summary>
    ''' Returns an unsaved bill of 100 by default, which is where the "=100" in the expected strings
    ''' comes from. Its lifespan has no end and starts on Start.
    ''' </summary>
    Private Function NewBill(ByVal Name As String, ByVal Pattern As Object, ByVal TypeOfPattern As PatternType, _
                             Optional ByVal Amount As Decimal = 100D, Optional ByVal Start As Date = Nothing) As C_Bill
        ' An omitted Date argument equals Nothing (1 Jan 0001), so this test replaces it with
        ' mdToday.
        If Start = Nothing Then Start = mdToday
        Return New C_Bill With {.Name = Name, .NormalAmount = Amount, .OutgoCategoryKey = mtCategoryKey, .TypeOfPattern = TypeOfPattern,
                                .Pattern = Pattern, .LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, Start)}
    End Function

    ''' <summary>
    ''' Loads the current file, adds the bill and saves it. The key is read after Add, and
    ''' LedgerBalance relies on a ledger for the bill being found under that key after this save.
    ''' </summary>
    Private Shared Function SaveBill(ByVal Bill As C_Bill) As String
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        oBills.Add(Bill, True)
        oBills.Save()
        Return Bill.Key
    End Function

    ''' <summary>
    ''' Reads the file again on each call, so assertions see what was saved, not an object still
    ''' held in memory.
    ''' </summary>
    Private Shared Function Bill(ByVal Key As String) As C_Bill
        Return New C_Bills(gtApp_Bills_Path).ItemByKey(Key)
    End Function

    ''' <summary>The projected payments as "sort date=amount", adjusted as the projection does.</summary>
    Private Shared Function Payments(ByVal TheBill As C_Bill) As String()
        ' Amount changes are applied only when there are payments and the bill has changes.
        ' Past-due removal is not applied, which is why a payment dated 28 Dec 2026 can appear
        ' (LeadTime test); that test runs C_Remove_Payments_Past_Due on its own.
        Dim oPayments As C_Projection_Payments = New C_Get_Projection_Payments(TheBill, Dates(), False).ProjectionPayments
        If oPayments.Count > 0 AndAlso TheBill.AmountChangeCount > 0 Then
            oPayments = New C_Apply_Bill_Adjustments(TheBill, oPayments, Dates()).ProjectionPayments
        End If
        ' Each payment becomes its yyyyMMdd sort date, "=" and the amount with no decimals, e.g.
        ' 120.00 due 10 Feb 2027 gives "20270210=120".
        Return oPayments.Items.Select(Function(x) x.PaymentSortDate & "=" & x.PaymentAmount.ToString("0")).ToArray
    End Function

    ''' <summary>
    ''' Fills the projection as the main window does and returns each row's date cells by the
    ''' row's name, blank cells as 0.
    ''' </summary>
    Private Function Projection(Optional ByVal Main As F_MDIMain = Nothing) As Dictionary(Of String, Decimal())
        If Main Is Nothing Then Main = New F_MDIMain
        ' moF_MDIMain is a global, so each call points it at the form being filled and replaces
        ' the one an earlier call set.
        moF_MDIMain = Main
        CallPrivate(Main, "PopulateProjection")
        Dim oRows As New Dictionary(Of String, Decimal())
        For Each oItem As ListViewItem In Ctl(Of ListView)(Main, "lvwProjection_Projection").Items
            Dim tName As String = oItem.SubItems(0).Text.Trim
            ' Rows with a blank name are skipped, and when names repeat only the highest row is
            ' kept.
            If tName.Length > 0 AndAlso Not oRows.ContainsKey(tName) Then
                ' Takes up to six cells after the name and reads blanks as 0; a shorter row gives
                ' a shorter array, as the five values in RecordedPayment_IsNotProjectedAgain show.
                oRows(tName) = oItem.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(6).Select(Function(x) If(x.Text.Trim = "", 0D, Decimal.Parse(x.Text))).ToArray
            End If
        Next
        Return oRows
    End Function
    ''' <summary>
    ''' Drives the projection's menu handlers in sequence on one window: subtotalling hides the bill
    ''' row behind "Bill payments", expanding brings it back, and row totals change the column
    ''' count.
    ''' </summary>
    <Fact>
    Public Sub SpreadsheetActions_SubtotalExpandRowTotalsAndBillMenu()
        Dim tKey As String = SaveBill(NewBill("Rent", Monthly(1), PatternType.Monthly, 900D))
        Dim oMain As New F_MDIMain
        Projection(oMain)
        Dim lvw As ListView = Ctl(Of ListView)(oMain, "lvwProjection_Projection")
        ' A function rather than an array, so each call reads the list as it stands after the last
        ' handler.
        Dim fnNames As Func(Of String()) = Function() lvw.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(0).Text.Trim).ToArray

        CallPrivate(oMain, "mnuProjection_Iwantto_Subtotal_All_Click", oMain, EventArgs.Empty)
        Assert.DoesNotContain("Rent", fnNames())
        Assert.Contains("Bill payments", fnNames())
        CallPrivate(oMain, "mnuProjection_Iwantto_Expand_All_Click", oMain, EventArgs.Empty)
        Assert.Contains("Rent", fnNames())
        ' Taken before row totals are switched on; the test checks only that the count changes,
        ' not by how much.
        Dim iColumns As Integer = lvw.Columns.Count
        CallPrivate(oMain, "mnuProjection_Iwantto_ShowRowTotals_Click", oMain, EventArgs.Empty)
        Assert.NotEqual(iColumns, lvw.Columns.Count)
        CallPrivate(oMain, "mnuProjection_Iwantto_ShowGroups_Click", oMain, EventArgs.Empty)
        CallPrivate(oMain, "mnuProjection_Iwantto_RefreshProjection_Click", oMain, EventArgs.Empty)
        Assert.Contains("Rent", fnNames())

        ' The bill menu handlers are called with moBill set directly through reflection instead of
        ' by selecting a row.
        oMain.GetType.GetField("moBill", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(oMain, Bill(tKey))
        CallPrivate(oMain, "cmnuLA_Bills_Opening", oMain, New ComponentModel.CancelEventArgs)
        CallPrivate(oMain, "cmnuBills_ChangeNextPayment_DropDownOpening", oMain, EventArgs.Empty)
        Dim oNew As ToolStripMenuItem = CType(oMain.GetType.GetProperty("cmnuLA_Bills_ChangeNextPayment_New", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oMain), ToolStripMenuItem)
        ' Rent is due on the 1st, starting 1 Jan 2027, so its next payment, held in the New item's
        ' Tag, has the sort date 20270101.
        Assert.Equal("20270101", oNew.Tag)
    End Sub

    <Fact>
    Public Sub ShowGroups_EachGroupHoldsOnlyTheRowsOfTheList()
        ' Mono lays out a row for every item of a shown group, so rows kept only for lookups must
        ' stay out of the list's groups, or the last rows are not painted.
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        ' An income gives the income section rows, so the groups are checked with its subtotal
        ' both off and on.
        oIncomes.Add(New C_Income With {.Name = "Pay", .NormalAmount = 1000D, .TypeOfPattern = PatternType.Monthly, .Pattern = Monthly(1),
                                        .LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, mdToday)})
        oIncomes.Save()
        Dim oMain As New F_MDIMain
        ' Set before any fill, so both passes of the loop lay the list out in groups.
        oMain.GetType.GetField("mbShowGroups", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(oMain, True)
        Dim lvw As ListView = Ctl(Of ListView)(oMain, "lvwProjection_Projection")
        For Each bSubtotal As Boolean In {False, True}
            CType(oMain.GetType.GetProperty("mnuProjection_Spreadsheet_Subtotal_Income", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .GetValue(oMain), ToolStripMenuItem).Checked = bSubtotal
            Projection(oMain)
            For Each oGroup As ListViewGroup In lvw.Groups
                ' A group that held items not in lvw.Items would have a larger Items count than
                ' the rows that point to it.
                Assert.Equal(lvw.Items.Cast(Of ListViewItem).Count(Function(x) x.Group Is oGroup), oGroup.Items.Count)
            Next
        Next
    End Sub
    ''' <summary>Answers the modal dialogs of a job in turn, as a user would.</summary>
    Private Class Answers
        ''' <summary>
        ''' Steps run strictly in order: only the head is tested, so a later step cannot fire before
        ''' an earlier one.
        ''' </summary>
        Private ReadOnly moSteps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, and a modal dialog's message loop keeps
        ''' dispatching those ticks, so steps run while the test is blocked inside the call that
        ''' opened the dialog.
        ''' </summary>
        Private WithEvents moTimer As New Timer With {.Interval = 30}

        Public Sub [Then](ByVal Match As Func(Of Form, Boolean), ByVal Act As Action(Of Form))
            moSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Match, Act))
            ' Restarts the timer, which stops itself whenever the queue runs empty.
            moTimer.Start()
        End Sub

        ''' <summary>
        ''' Depth-first, with each control before its children; Parent itself is not in the list.
        ''' </summary>
        Public Shared Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
            Dim oAll As New List(Of Control)
            For Each c As Control In Parent.Controls
                oAll.Add(c)
                oAll.AddRange(AllControls(c))
            Next
            Return oAll
        End Function

        Private Sub moTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles moTimer.Tick
            ' At most one step runs per 30 ms tick, and only on a visible modal form that the head
            ' step accepts; a dialog that never appears leaves steps queued.
            If moSteps.Count = 0 Then moTimer.Stop() : Exit Sub
            ' A snapshot, because a step may close its dialog and so change OpenForms.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                If f.Visible AndAlso f.Modal AndAlso moSteps.Peek.Key(f) Then
                    moSteps.Dequeue().Value.Invoke(f)
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' Tests assert 0 to prove each expected dialog appeared and was answered.
        ''' </summary>
        Public ReadOnly Property Left() As Integer
            Get
                Return moSteps.Count
            End Get
        End Property
    End Class
#End Region

#Region "Jobs"
    ''' <summary>
    ''' Walks the new-bill form as a user would; Single throws unless exactly one bill was written,
    ''' and Max only checks that some column shows the 900.
    ''' </summary>
    <Fact>
    Public Sub AddBill_SavesTheBillWithItsLedgerAndItShowsInTheProjection()
        Dim oForm As New F_Bill
        oForm.Mode = EventMode.NewEvent
        oForm.OutgoCategoryKey = mtCategoryKey
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtName").Text = "Rent"
        Ctl(Of TextBox)(oForm, "txtAmount").Text = "900"
        Ctl(Of DateTimePicker)(oForm, "dtpStart").Value = mdToday
        Ctl(Of RadioButton)(oForm, "rdoMonthlyDayInMonth").Checked = True
        Ctl(Of ComboBox)(oForm, "cmbMonthlyDayInMonth").SelectedIndex = 2
        Ctl(Of Button)(oForm, "btnMonthlyAddDay").PerformClick()
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oBill As C_Bill = New C_Bills(gtApp_Bills_Path).Items.Single
        Assert.Equal(DialogResult.OK, oForm.DialogResult)
        Assert.Equal({"Rent", mtCategoryKey}, {oBill.Name, oBill.OutgoCategoryKey})
        Assert.Equal(PatternType.Monthly, oBill.TypeOfPattern)
        Assert.NotNull(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(oBill.Key))
        Assert.Equal(900D, Projection()("Rent").Max)
    End Sub

    <Fact>
    Public Sub EditBill_SavesTheNewAmount()
        Dim tKey As String = SaveBill(NewBill("Rent", Monthly(1), PatternType.Monthly))
        Dim oForm As New F_Bill With {.Mode = EventMode.EditEvent, .BillKey = tKey}
        oForm.Show()
        Assert.Equal("Rent", Ctl(Of TextBox)(oForm, "txtName").Text)
        Ctl(Of TextBox)(oForm, "txtAmount").Text = "120"
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.Equal(120D, Bill(tKey).NormalAmount)
        Assert.Equal({"20270101=120"}, Payments(Bill(tKey)).Take(1).ToArray)
    End Sub

    <Fact>
    Public Sub CloneBill_CopiesTheBillUnderANewKey()
        Dim tKey As String = SaveBill(NewBill("Rent", Monthly(1), PatternType.Monthly))
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        ' The clone gets a new key before Add, so the file holds two distinct bills that project
        ' the same payments.
        Dim oClone As C_Bill = oBills.ItemByKey(tKey).Clone
        oClone.Key = New C_Key().Key
        oClone.Name = "Rent (Clone)"
        oBills.Add(oClone, True)
        oBills.Save()

        Dim oSaved As List(Of C_Bill) = New C_Bills(gtApp_Bills_Path).Items
        Assert.Equal({"Rent", "Rent (Clone)"}, oSaved.Select(Function(x) x.Name).ToArray)
        Assert.Equal(Payments(oSaved(0)), Payments(oSaved(1)))
    End Sub

    ''' <summary>A half-written bills file is left as it is when a later bill is saved.</summary>
    <Fact>
    Public Sub UnreadableBillsFile_IsKeptWhenAnotherBillIsSaved()
        SaveBill(NewBill("Rent", Monthly(1), PatternType.Monthly))
        Dim tBills As String = File.ReadAllText(gtApp_Bills_Path)
        ' Integer division keeps the first half, e.g. 1000 characters keep 500, leaving the file
        ' unreadable.
        tBills = tBills.Substring(0, tBills.Length \ 2)
        File.WriteAllText(gtApp_Bills_Path, tBills)

        SaveBill(NewBill("Water", Monthly(15), PatternType.Monthly))

        ' The second save must neither throw nor rewrite the damaged file, so its text comes back
        ' unchanged.
        Assert.Equal(tBills, File.ReadAllText(gtApp_Bills_Path))
    End Sub

    <Fact>
    Public Sub DeleteBill_RemovesTheBillAndItsLedger()
        Dim tKey As String = SaveBill(NewBill("Rent", Monthly(1), PatternType.Monthly))
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        ' IndexOf finds the position by key; the save that follows must also drop the bill's
        ' ledger.
        oBills.RemoveAt(oBills.IndexOf(tKey))
        oBills.Save()

        Assert.Equal(0, New C_Bills(gtApp_Bills_Path).Count)
        Assert.Null(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(tKey))
    End Sub

    <Fact>
    Public Sub ReorderBills_SavesTheNewOrderAndInclusion()
        SaveBill(NewBill("A", Monthly(1), PatternType.Monthly))
        SaveBill(NewBill("B", Monthly(1), PatternType.Monthly))
        Dim oForm As New F_Bill_Reorder_Bills With {.CategoryKey = mtCategoryKey}
        oForm.Show()
        Dim lvw As ListView = Ctl(Of ListView)(oForm, "lvwBills")
        ' A (first) is selected and moved below B, then every bill is excluded, so the saved file
        ' holds B before A and none active.
        lvw.Items(0).Selected = True
        Ctl(Of Button)(oForm, "btnDown").PerformClick()
        Ctl(Of Button)(oForm, "btnExcludeAll").PerformClick()
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.True(oForm.ChangesMade)
        Dim oBills As List(Of C_Bill) = New C_Bills(gtApp_Bills_Path).ItemsByOutgoCategory(mtCategoryKey)
        Assert.Equal({"B", "A"}, oBills.Select(Function(x) x.Name).ToArray)
        Assert.False(oBills.Any(Function(x) x.Active))
    End Sub

    <Fact>
    Public Sub BillInfo_SavesTheAccountDetails()
        Dim tKey As String = SaveBill(NewBill("Phone", Monthly(1), PatternType.Monthly))
        Dim oForm As New F_Bill_Info With {.BillKey = tKey}
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtAccountNumber").Text = "12-34"
        Ctl(Of TextBox)(oForm, "txtURL").Text = "example.org"
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.Equal({"12-34", "example.org"}, {Bill(tKey).AccountNumber, Bill(tKey).URL})
    End Sub

    <Fact>
    Public Sub ChangeNextPayment_ChangesOnlyThatPayment()
        Dim tKey As String = SaveBill(NewBill("Power", Monthly(10), PatternType.Monthly))
        Dim oForm As New F_Bill_Next_Payment With {.Key = tKey, .Mode = EventMode.NewEvent, .PaymentDate = ""}
        oForm.Show()
        oForm.txtDate.Text = New Date(2027, 1, 10).ToShortDateString
        oForm.txtAmount.Text = "140"
        CallPrivate(oForm, "btnOK_Click", oForm, EventArgs.Empty)

        Assert.Equal({"20270110=140", "20270210=100"}, Payments(Bill(tKey)).Take(2).ToArray)
    End Sub

    <Fact>
    Public Sub EditNextPayment_ChangesTheEditedAmountChangeNotTheFirst()
        Dim oBill As C_Bill = NewBill("Power", Monthly(10), PatternType.Monthly)
        oBill.AddAmountChange(New C_Amount_Change With {.Amount = 120D, .LifeSpan = New C_Lifespan(LifespanEnding.OccursNTimes, New Date(2027, 2, 10), 1)})
        oBill.AddAmountChange(New C_Amount_Change With {.Amount = 150D, .LifeSpan = New C_Lifespan(LifespanEnding.OccursNTimes, New Date(2027, 3, 10), 1)})
        Dim tKey As String = SaveBill(oBill)
        Dim oForm As New F_Bill_Next_Payment With {.Key = tKey, .Mode = EventMode.EditEvent, .PaymentDate = "20270310"}
        oForm.Show()
        oForm.txtDate.Text = New Date(2027, 3, 10).ToShortDateString
        oForm.txtAmount.Text = "175"
        CallPrivate(oForm, "btnOK_Click", oForm, EventArgs.Empty)

        Assert.Equal({"20270210=120", "20270310=175"}, Payments(Bill(tKey)).Skip(1).Take(2).ToArray)
    End Sub

    <Fact>
    Public Sub MiscPayment_IsAddedToTheBillAndProjected()
        Dim tKey As String = SaveBill(NewBill("Power", Monthly(10), PatternType.Monthly))
        Dim oForm As New F_Unscheduled_Payment With {.Key = tKey, .Mode = EventMode.NewEvent, .ItemType = ProjectionItemType.Bill}
        oForm.Show()
        oForm.dtpDate.Value = New Date(2027, 1, 20)
        oForm.txtAmount.Text = "35"
        CallPrivate(oForm, "btnOK_Click", oForm, EventArgs.Empty)

        Assert.Equal(35D, Bill(tKey).UnscheduledPayments.Single.Amount)
        Assert.Equal({100D, 35D, 100D, 0D, 100D, 0D}, Projection()("Power"))
    End Sub

    <Fact>
    Public Sub UnscheduledBill_IsSavedAndProjectsItsUnpaidPayments()
        Dim oForm As New F_Bill_Unscheduled With {.Mode = EventMode.NewEvent}
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtName").Text = "Repairs"
        Ctl(Of ComboBox)(oForm, "cmbCategories").SelectedIndex = 0
        Ctl(Of Button)(oForm, "btnOK").PerformClick()
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oBill As C_Bill = oBills.Items.Single
        oBill.AddUnscheduledPayment(New C_Unscheduled_Payment With {.DueDate = New Date(2027, 2, 20), .Amount = 60D})
        oBill.AddUnscheduledPayment(New C_Unscheduled_Payment With {.DueDate = New Date(2027, 3, 2), .Amount = 40D, .DatePaid = New Date(2027, 3, 2)})
        oBills.Save()

        Assert.Equal(PatternType.Unpredictable, oBill.TypeOfPattern)
        Assert.Equal({0D, 0D, 0D, 60D, 0D, 0D}, Projection()("Repairs"))
    End Sub

    <Fact>
    Public Sub OneOnlinePayment_IsRecordedAsAPaidPaymentInTheHistory()
        ' A cushion ledger holding 100 is saved before the form opens.
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.Add(New C_Ledger With {.TypeOfLedger = LedgerType.Cushion, .ParentKey = strCUSHION_KEY})
        oLedgers.ItemByParentKey(strCUSHION_KEY).AddTransaction(New C_Ledgers_Transaction With {.Amount = 100D, .TransType = LedgerTransType.Add, .TransactionDate = mdToday.AddDays(-5), .Description = "Test"})
        oLedgers.Save()
        Dim tKey As String = SaveBill(NewBill("Water", Monthly(5), PatternType.Monthly))
        Dim oForm As New F_Bill_One_Online_Payment With {.BillKey = tKey}
        oForm.Show()
        oForm.txtAmount.Text = "25"
        oForm.dtpDate.Value = New Date(2027, 1, 3)
        CallPrivate(oForm, "btnOK_Click", oForm, EventArgs.Empty)

        Dim oPayment As C_Unscheduled_Payment = Bill(tKey).UnscheduledPayments.Single
        Assert.True(oPayment.HasDatePaid AndAlso oPayment.OneOnlinePayment)
        Dim oHistory As New F_History_Payments With {.BillKey = tKey}
        oHistory.Show()
        ' Single requires the history to hold exactly one row; the fourth and fifth cells hold the
        ' date paid and the amount with two decimals.
        Dim oRow As ListViewItem = Ctl(Of ListView)(oHistory, "lvwPayments").Items.Cast(Of ListViewItem).Single
        Assert.Equal({New Date(2027, 1, 3).ToShortDateString, "25.00"}, {oRow.SubItems(3).Text, oRow.SubItems(4).Text})
    End Sub

    <Fact>
    Public Sub PreviewAndListAll_ShowTheBill()
        Dim tKey As String = SaveBill(NewBill("Rent", Monthly(1), PatternType.Monthly, 900D))
        Dim oPreview As New F_Preview With {.Key = tKey, .TypeOfPreview = F_Preview.PreviewType.Bill}
        oPreview.Show()
        Dim lvwPreview As ListView = Ctl(Of ListView)(oPreview, "lvwPreview")
        Assert.Equal("20270101", lvwPreview.Items(0).SubItems(0).Text)
        Assert.True(lvwPreview.Items.Cast(Of ListViewItem).All(Function(x) x.SubItems(3).Text = "900.00"))

        Dim oList As New F_Bill_List_All
        oList.Show()
        Assert.Equal("Rent", Ctl(Of ListView)(oList, "lvwBills").Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub Preview_DropsOnlyThePaymentRecordedWithTheSameAmountAndDate()
        Dim tKey As String = SaveBill(NewBill("Rent", Monthly(1), PatternType.Monthly, 900D))
        Dim oPayments As New C_Payments(PaymentsPath(mdToday.ToShortDateString))
        oPayments.Add(New C_Payment With {.ObjectKey = tKey, .ProjectedAmount = 900D, .DueDateSortDate = "20270101", .ProjGroup = ProjectionGroup.BillPayments})
        oPayments.Add(New C_Payment With {.ObjectKey = tKey, .ProjectedAmount = 50D, .DueDateSortDate = "20270201", .ProjGroup = ProjectionGroup.BillPayments})
        oPayments.Save()
        Dim oPreview As New F_Preview With {.Key = tKey, .TypeOfPreview = F_Preview.PreviewType.Bill}
        oPreview.Show()

        Assert.Equal("20270201", Ctl(Of ListView)(oPreview, "lvwPreview").Items(0).SubItems(0).Text)
    End Sub

    <Fact>
    Public Sub Projection_BillsSubtotalAndOutgoTotals()
        SaveBill(NewBill("Rent", Monthly(1), PatternType.Monthly, 900D))
        SaveBill(NewBill("Power", Monthly(20), PatternType.Monthly, 80D))
        Dim oMain As New F_MDIMain
        ' The bills subtotal is switched on before the fill, so Rent's own row is not listed.
        CType(oMain.GetType.GetProperty("mnuProjection_Spreadsheet_Subtotal_Bills", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .GetValue(oMain), ToolStripMenuItem).Checked = True

        Dim oRows As Dictionary(Of String, Decimal()) = Projection(oMain)

        Assert.False(oRows.ContainsKey("Rent"))
        ' Rent's 900 falls in the first column of each month and Power's 80 (due the 20th) in the
        ' second, and with only bills the outgo row equals the subtotal.
        Assert.Equal({900D, 80D, 900D, 80D, 900D, 80D}, oRows("Bill payments"))
        Assert.Equal({900D, 80D, 900D, 80D, 900D, 80D}, oRows("Cash payments & set asides"))
    End Sub

    <Fact>
    Public Sub ExportProjection_WritesTheRowsToACommaFile()
        SaveBill(NewBill("Rent", Monthly(1), PatternType.Monthly, 900D))
        Dim oMain As New F_MDIMain
        Projection(oMain)
        Dim tFile As String = Path.Combine(mtRoot, "plan.csv")
        Dim oAnswers As New Answers
        ' The first answer chooses comma-separated output. The second matches the file dialog by
        ' type name, types the path into its one plain drop-down combo (subclasses are excluded by
        ' the exact type test) and presses Save.
        oAnswers.Then(Function(f) TypeOf f Is F_Export_Type, Sub(f) CallPrivate(f, "lnkComma_LinkClicked", f, Nothing))
        oAnswers.Then(Function(f) f.GetType.FullName.Contains("CommonDialog"),
                      Sub(f)
                          Answers.AllControls(f).OfType(Of ComboBox)().First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = tFile
                          Answers.AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                      End Sub)
        CallPrivate(oMain, "mnuProjection_Iwantto_Export_Click", oMain, EventArgs.Empty)

        Assert.Equal(0, oAnswers.Left)
        Assert.Contains(File.ReadAllLines(tFile), Function(x) x.Trim.StartsWith("Rent,900.00,"))
        ' The chosen path must also be remembered in the local settings.
        Assert.Equal(tFile, LocalINIValues.PlanExportCSVPath)
    End Sub
    <Fact>
    Public Sub LinkToSaving_FromTheBillMenu_LinksTheBillToTheSaving()
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        Dim oSaving As New C_Saving With {.Name = "Car", .TypeOfSavings = SavingsType.Fixed}
        oSavings.Add(oSaving, True)
        oSavings.Save()
        Dim tKey As String = SaveBill(NewBill("Car repairs", Monthly(1), PatternType.Monthly))
        ' The dialog's grey-out creates the main window's handle; its start-up must not run here.
        Dim oMain As New F_MDIMain
        ' The static key of the HandleCreated event is looked up under either of two field names,
        ' since runtimes name it differently; if neither exists, the next lines throw
        ' NullReferenceException.
        Dim oKeyField As FieldInfo = If(GetType(Control).GetField("HandleCreatedEvent", BindingFlags.NonPublic Or BindingFlags.Static),
                                        GetType(Control).GetField("EventHandleCreated", BindingFlags.NonPublic Or BindingFlags.Static))
        Dim oEvents As ComponentModel.EventHandlerList = DirectCast(GetType(ComponentModel.Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oMain, Nothing), ComponentModel.EventHandlerList)
        ' Removes the whole delegate stored under that key, so no HandleCreated handler on this
        ' form runs when the dialog creates its handle.
        oEvents.RemoveHandler(oKeyField.GetValue(Nothing), oEvents(oKeyField.GetValue(Nothing)))
        oMain.GetType.GetField("moBill", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(oMain, Bill(tKey))
        Dim oAnswers As New Answers
        oAnswers.Then(Function(f) TypeOf f Is F_LinkToSaving, Sub(f) Ctl(Of Button)(f, "btnOK").PerformClick())

        CallPrivate(oMain, "cmnuLA_Bills_Opening", oMain, New ComponentModel.CancelEventArgs)
        CallPrivate(oMain, "cmnuLA_Bills_LinkToSaving_Click", oMain, EventArgs.Empty)

        Assert.Equal(0, oAnswers.Left)
        ' After OK on the dialog, the bill must carry the saving's key and the Savings link type,
        ' and the bills file must report that ledger as linked.
        Assert.Equal({oSaving.Key, "Savings"}, {Bill(tKey).LinkLedgerKey, Bill(tKey).LinkLedgerType.ToString})
        Assert.True(New C_Bills(gtApp_Bills_Path).LedgerIsLinked(oSaving.Key))
    End Sub
#End Region

#Region "Rules"
    ''' <summary>
    ''' Payments index 4 is the fifth monthly payment, 1 May 2027, a Saturday: it stays there, moves
    ''' back to Friday 30 Apr or moves on to Monday 3 May.
    ''' </summary>
    <Theory>
    <InlineData(OnWeekendAction.ThatDay, "20270501")>
    <InlineData(OnWeekendAction.WorkdayBefore, "20270430")>
    <InlineData(OnWeekendAction.WorkdayAfter, "20270503")>
    Public Sub MonthlyDueDate_OnASaturday_MovesAsTheBillSays(ByVal OnWeekend As OnWeekendAction, ByVal Expected As String)
        Dim oBill As C_Bill = NewBill("Rent", Monthly(1), PatternType.Monthly)
        oBill.OnWeekend = OnWeekend

        Assert.Equal(Expected & "=100", Payments(oBill)(4))
    End Sub

    <Fact>
    Public Sub WeeklyAndYearlyDueDates()
        Dim oWeekly As C_Bill = NewBill("Gym", New C_WeeklyPattern With {.WeekdayNumber = 6, .EveryNthWeek = 2}, PatternType.Weekly)
        Dim oYearly As C_Bill = NewBill("Tax", New C_YearlyPattern With {.SelectedMonth = 3, .NthValue = 15}, PatternType.Yearly)

        ' The expected dates put WeekdayNumber 6 on a Friday: 1 Jan, then every second week, 15
        ' and 29 Jan.
        Assert.Equal({"20270101=100", "20270115=100", "20270129=100"}, Payments(oWeekly).Take(3).ToArray)
        ' Only 15 Mar 2027 falls in the range, so the yearly bill projects a single payment.
        Assert.Equal({"20270315=100"}, Payments(oYearly))
    End Sub

    <Fact>
    Public Sub Lifespan_OccursNTimesCountsEarlierDates_StopDateIsExclusive()
        ' Four occurrences from 1 Nov 2026 on the 5th are 5 Nov, 5 Dec, 5 Jan and 5 Feb; the two
        ' before today still count, so two are left to project.
        Dim oOccurs As C_Bill = NewBill("Loan", Monthly(5), PatternType.Monthly, Start:=New Date(2026, 11, 1))
        oOccurs.LifeSpan = New C_Lifespan(LifespanEnding.OccursNTimes, New Date(2026, 11, 1), 4)
        Dim oStop As C_Bill = NewBill("Lease", Monthly(5), PatternType.Monthly)
        ' A stop date of 5 Mar ends the bill before that day's payment, leaving 5 Jan and 5 Feb.
        oStop.LifeSpan = New C_Lifespan(LifespanEnding.StopDate, mdToday, 0, New Date(2027, 3, 5))

        Assert.Equal({"20270105=100", "20270205=100"}, Payments(oOccurs))
        Assert.Equal({"20270105=100", "20270205=100"}, Payments(oStop))
    End Sub

    <Fact>
    Public Sub LeadTime_PaysWorkdaysEarlier_PastDueIsJudgedOnTheDueDate()
        Dim oBill As C_Bill = NewBill("Card", Monthly(4), PatternType.Monthly)
        oBill.PaymentLeadTime = 5
        Dim oPayments As New C_Projection_Payments
        oPayments.Add(New C_Projection_Payment With {.PaymentDate = New Date(2026, 12, 31)})
        oPayments.Add(New C_Projection_Payment With {.PaymentDate = mdToday})

        ' Due 4 Jan (in range), paid five workdays before it, on 28 Dec.
        Assert.Equal({"20261228=100", "20270128=100"}, Payments(oBill).Take(2).ToArray)
        ' Of payments on 31 Dec and 1 Jan, only 1 Jan survives, so the overdue cutoff falls
        ' between those two days.
        Assert.Equal({"20270101"}, New C_Remove_Payments_Past_Due(oPayments, Dates().PaymentOverdueDate).ProjectionPayments.Items.Select(Function(x) x.PaymentSortDate).ToArray)
    End Sub

    <Fact>
    Public Sub AmountChanges_ApplyFromTheirStartForTheirLifespan()
        ' Added out of date order: 120 applies once from 1 Feb and 150 from 1 Mar with no end, so
        ' Jan keeps 100, Feb pays 120, and Mar onward pays 150.
        Dim oBill As C_Bill = NewBill("Insurance", Monthly(10), PatternType.Monthly)
        oBill.AddAmountChange(New C_Amount_Change With {.Amount = 150D, .LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, New Date(2027, 3, 1))})
        oBill.AddAmountChange(New C_Amount_Change With {.Amount = 120D, .LifeSpan = New C_Lifespan(LifespanEnding.OccursNTimes, New Date(2027, 2, 1), 1)})

        Assert.Equal({"20270110=100", "20270210=120", "20270310=150", "20270410=150"}, Payments(oBill).Take(4).ToArray)
    End Sub

    <Fact>
    Public Sub RecordedPayment_IsNotProjectedAgain()
        Dim tKey As String = SaveBill(NewBill("Rent", Monthly(5), PatternType.Monthly, 900D))
        Dim oPayments As New C_Payments(PaymentsPath(mdToday.ToShortDateString))
        oPayments.Add(New C_Payment With {.ObjectKey = tKey, .ProjectedAmount = 900D, .DueDateSortDate = "20270105", .ProjGroup = ProjectionGroup.BillPayments})
        oPayments.Save()

        ' The bills-paid period moves the projection on to the column of 15 Jan, so 5 Jan is not
        ' projected again.
        Assert.Equal({0D, 900D, 0D, 900D, 0D}, Projection()("Rent"))
        ' Called directly: a recorded 900 on 20270105 counts as present for that amount and date,
        ' and for the next due date, 5 Feb, the second function returns False.
        Assert.True(M_Bill_Payments.PresentBillPayment(oPayments.Items(0), 900D, "20270105"))
        Assert.False(M_Bill_Payments.NotZeroAfterBillPayment(oPayments.Items(0), 900D, "20270205"))
    End Sub

    <Fact>
    Public Sub LedgerBalance_CoversTheBillsColumnsInOrder()
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.Add(New C_Ledger With {.TypeOfLedger = LedgerType.Cushion, .ParentKey = strCUSHION_KEY})
        oLedgers.Save()
        Dim tKey As String = SaveBill(NewBill("Rent", Monthly(1), PatternType.Monthly, 100D))
        ' Loaded again because SaveBill wrote the bill's ledger after the earlier load, and that
        ' instance does not hold it.
        oLedgers = New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.ItemByParentKey(tKey).AddTransaction(New C_Ledgers_Transaction With {.Amount = 150D, .TransType = LedgerTransType.Add, .TransactionDate = mdToday.AddDays(-5), .Description = "Test"})
        oLedgers.Save()

        Dim oRows As Dictionary(Of String, Decimal()) = Projection()

        ' The 150 balance covers the first payment (100) in full, then 50 of the next, in the 1
        ' Feb column; nothing is left for later columns.
        Assert.Equal({100D, 0D, 50D, 0D, 0D, 0D}, oRows("From bills & credit cards"))
    End Sub
#End Region

End Class
