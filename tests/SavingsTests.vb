' Each test points the program's global data paths at a new temp folder, so every file the forms
' save lives only for that test. Jobs are done through the forms' named controls, Click and
' private handlers reached by reflection, and Answers replies to the modal dialogs they open.
' Saved state is checked by reloading the files. The set-aside rules build the projection list
' exactly as the main window does, then read each row's first six date columns. Those columns
' alternate between the 1st and the 15th of each month from the fixed start date, which the
' expected arrays below rely on.
Imports System.Reflection
Imports A_Real_Budget.M_Enums

''' <summary>
''' Savings, sinking funds and spending money: one test a job through the program's forms, then
''' the set-aside rules (fixed, percent and unscheduled savings, funded on the 1st, the 15th or
''' both, a sinking fund reaching its goal by its date). Each test works in a fresh temp budget
''' space; today is 1 Jan 2027.
''' </summary>
Public Class SavingsTests
    Implements IDisposable

    ''' <summary>
    ''' A new GUID in "N" form gives each test instance its own folder, so no two tests share budget
    ''' files.
    ''' </summary>
    Private ReadOnly mtRoot As String = Path.Combine(Path.GetTempPath(), "arb_savings_" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(mtRoot)
        ' The common path gets a trailing backslash, and the primary paths, data-set key, data
        ' paths and local INI values are then set up from it in this order.
        gtApp_Common_Path = mtRoot & "\"
        Call New C_BuildPaths().BuildPrimaryPaths()
        GlobalINIValues.ReadDSKey()
        Call New C_BuildPaths().BuildDataPaths()
        LocalINIValues.ReadINI()
        ' Fixing today makes the funding days and projection columns the same on every run.
        goCurrentDate = New C_Date(New Date(2027, 1, 1))
        gtSpendingMoneyName = "Spending money"
        gtGroupSeparator = Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToArray takes a snapshot, because disposing forms changes OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            f.Dispose()
        Next
        ' A delete that fails, for example on a file still open, is ignored so that clean-up
        ' cannot fail the test.
        Try
            Directory.Delete(mtRoot, True)
        Catch ex As Exception
        End Try
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Searches nested containers; indexing (0) throws if the name is missing, so a renamed control
    ''' fails at once.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(ByVal TheForm As Form, ByVal Name As String) As T
        Return DirectCast(TheForm.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Sub Click(ByVal TheControl As Control)
        ' Picture boxes have no PerformClick, so their protected OnClick is invoked by reflection,
        ' which raises Click as a mouse click would.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(TheControl, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The main window as the program makes it, less the start-up that its first window handle
    ''' runs (licence, splash, budget space folders), which would leave the test's temp folder.
    ''' </summary>
    Private Shared Function NewMain() As F_MDIMain
        Dim oMain As New F_MDIMain
        ' Sets the program's global main-window reference before any handler or form uses it.
        moF_MDIMain = oMain
        ' The HandleCreated event key lives in a private static field; the code takes whichever of
        ' the two field names the running framework defines.
        Dim oKeyField As FieldInfo = If(GetType(Control).GetField("HandleCreatedEvent", BindingFlags.NonPublic Or BindingFlags.Static),
                                        GetType(Control).GetField("EventHandleCreated", BindingFlags.NonPublic Or BindingFlags.Static))
        Dim oEvents As ComponentModel.EventHandlerList = DirectCast(GetType(ComponentModel.Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oMain, Nothing), ComponentModel.EventHandlerList)
        Dim oKey As Object = oKeyField.GetValue(Nothing)
        ' Removing the combined delegate stored under the key detaches every HandleCreated handler
        ' at once, so creating the window's handle skips that start-up.
        oEvents.RemoveHandler(oKey, oEvents(oKey))
        Return oMain
    End Function

    Private Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        ' Finds only non-public instance methods. Errors thrown inside come back wrapped in
        ' TargetInvocationException.
        Return Target.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ''' <summary>
    ''' Shared start date for the forms' PaymentsStartDate, the same day as the fixed today.
    ''' </summary>
    Private Shared ReadOnly moStart As New C_Date(New Date(2027, 1, 1))

    Private Function Saving(ByVal Name As String) As C_Saving
        ' Reloads the savings file on each call, so it reads what was saved. Single throws if the
        ' name is missing or appears twice.
        Return New C_Savings(gtApp_Savings_Path).Items.Single(Function(x) x.Name = Name)
    End Function

    ''' <summary>Fills F_Savings as a user does and presses OK.</summary>
    Private Sub EnterSaving(ByVal TheForm As F_Savings, ByVal Name As String, ByVal TypeButton As String, ByVal Amount As String, Optional ByVal FundedOnIndex As Integer = 0)
        TheForm.Show()
        Ctl(Of TextBox)(TheForm, "txtName").Text = Name
        Ctl(Of RadioButton)(TheForm, TypeButton).Checked = True
        Ctl(Of TextBox)(TheForm, "txtAmount").Text = Amount
        ' Index 0 keeps the default; the tests show that index 1 saves Fifteenth and index 2 saves
        ' Both.
        Ctl(Of ComboBox)(TheForm, "cmbFundedOn").SelectedIndex = FundedOnIndex
        Ctl(Of Button)(TheForm, "btnOK").PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the modal dialogs a step opens, in order: each answer waits for a visible modal form
    ''' it matches (a message box by its button, or a form by type) and acts on it.
    ''' </summary>
    Private Class Answers
        ''' <summary>
        ''' Each step pairs a test that recognises the dialog with the action to run on it. Only the
        ''' head of the queue is tried, so replies must be queued in the order the dialogs open.
        ''' </summary>
        Private ReadOnly moSteps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, and its ticks keep coming inside
        ''' ShowDialog loops, which is how replies reach dialogs that block the test.
        ''' </summary>
        Private WithEvents moTimer As New Timer With {.Interval = 50}

        Public Sub Form(Of T As Form)(ByVal Act As Action(Of T))
            moSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) Act(DirectCast(f, T))))
            moTimer.Start()
        End Sub

        Public Sub Box(ByVal ButtonText As String)
            moSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
                Function(f) f.GetType.Name.Contains("MessageBox"),
                Sub(f)
                    For Each b As Button In AllControls(f).OfType(Of Button)()
                        ' Ampersands are removed first, so "&OK" matches "OK". The first matching
                        ' button is clicked.
                        If b.Text.Replace("&", "") = ButtonText Then b.PerformClick() : Exit Sub
                    Next
                End Sub))
            moTimer.Start()
        End Sub

        ''' <summary>
        ''' Depth-first walk over the whole control tree, because buttons may sit inside panels.
        ''' </summary>
        Private Shared Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
            Dim oAll As New List(Of Control)
            For Each c As Control In Parent.Controls
                oAll.Add(c)
                oAll.AddRange(AllControls(c))
            Next
            Return oAll
        End Function

        Private Sub moTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles moTimer.Tick
            ' An empty queue stops the timer, so a finished Answers leaves nothing running.
            If moSteps.Count = 0 Then moTimer.Stop() : Exit Sub
            Dim oStep = moSteps.Peek
            ' Works on a snapshot because actions may close forms. One step at most is used per
            ' tick.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                If f.Visible AndAlso f.Modal AndAlso oStep.Key.Invoke(f) Then
                    moSteps.Dequeue()
                    oStep.Value.Invoke(f)
                    Exit For
                End If
            Next
        End Sub

        Public ReadOnly Property Left() As Integer
            Get
                ' Tests assert that this is 0, which shows that every expected dialog appeared and
                ' was answered.
                Return moSteps.Count
            End Get
        End Property
    End Class
#End Region

#Region "Jobs"
    <Fact>
    Public Sub AddSaving_SavesItWithItsLedger()
        ' Index 2 of the funded-on list is expected to save as Both.
        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Car", "rdoFixed", "50", 2)

        Dim oSaving As C_Saving = Saving("Car")
        Assert.Equal(SavingsType.Fixed, oSaving.TypeOfSavings)
        Assert.Equal(50D, oSaving.Amount)
        Assert.Equal(FundedOn.Both, oSaving.FundedOn)
        Assert.Equal("20270101", oSaving.LifeSpan.StartDateSortString)
        ' A new saving gets its own ledger, starting at zero.
        Assert.Equal(0D, oSaving.LedgerBalance)
    End Sub

    <Fact>
    Public Sub EditSaving_TurnsItIntoAPercentOfAnIncome()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        ' This is the only income, so the percent saving can link only to it, as the IncomeKey
        ' check below confirms.
        Dim oIncome As New C_Income With {.Name = "Pay"}
        oIncomes.Add(oIncome)
        oIncomes.Save()
        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Car", "rdoFixed", "50")
        Dim tKey As String = Saving("Car").Key

        ' Edit mode with the saving's key changes the same saving; the key check and the count of
        ' 1 show that no second saving was added.
        EnterSaving(New F_Savings With {.Mode = EventMode.EditEvent, .Key = tKey, .PaymentsStartDate = moStart}, "Car fund", "rdoPercent", "10")

        Dim oSaving As C_Saving = Saving("Car fund")
        Assert.Equal(tKey, oSaving.Key)
        Assert.Equal(SavingsType.Percent, oSaving.TypeOfSavings)
        Assert.Equal(10D, oSaving.Amount)
        Assert.Equal(oIncome.Key, oSaving.IncomeKey)
        Assert.Equal(1, New C_Savings(gtApp_Savings_Path).Count)
    End Sub

    <Fact>
    Public Sub UnscheduledAmounts_AddedAndDeletedThenSaved()
        ' Unscheduled savings save with an empty amount; their amounts are entered afterwards,
        ' date by date.
        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Trip", "rdoUnscheduled", "")
        Dim oForm As New F_Savings_Unscheduled With {.SavingKey = Saving("Trip").Key, .FirstColumnDate = "1/1/2027"}
        oForm.Show()
        ' 15 Mar is added before 1 Feb. The list keeps them in date order (1 Feb, then 15 Mar), so
        ' index 1 below is 15 Mar, and only 1 Feb with 75 should remain.
        For Each oAmount In {New With {.Day = New Date(2027, 3, 15), .Amount = "200"}, New With {.Day = New Date(2027, 2, 1), .Amount = "75"}}
            Ctl(Of DateTimePicker)(oForm, "dtpDate").Value = oAmount.Day
            Ctl(Of TextBox)(oForm, "txtAmount").Text = oAmount.Amount
            Ctl(Of Button)(oForm, "btnAdd").PerformClick()
        Next
        Dim lvw As ListView = Ctl(Of ListView)(oForm, "lvwAmounts")
        lvw.Items(1).Selected = True
        Ctl(Of Button)(oForm, "btnDelete").PerformClick()
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        ' ChangesMade tells the caller that the payments changed.
        Assert.True(oForm.ChangesMade)
        Dim oPayments As List(Of C_Unscheduled_Payment) = Saving("Trip").UnscheduledPayments
        Assert.Equal({"20270201"}, oPayments.Select(Function(x) x.DueDateSortString).ToArray)
        Assert.Equal(75D, oPayments(0).Amount)
    End Sub

    <Fact>
    Public Sub AddSinkingFund_SavesItWithItsLedger()
        Dim oForm As New F_Sinking_Fund With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtName").Text = "Roof"
        Ctl(Of TextBox)(oForm, "txtGoalAmount").Text = "1200"
        Ctl(Of DateTimePicker)(oForm, "dtpReachByDate").Value = New Date(2027, 12, 31)
        ' Index 1 of the funded-on list saves as Fifteenth.
        Ctl(Of ComboBox)(oForm, "cmbFundedOn").SelectedIndex = 1
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oFund As C_Special_Focus = New C_Special_Focuses(gtApp_Special_Focus_Path).Items.Single
        Assert.Equal("Roof", oFund.Name)
        Assert.Equal(1200D, oFund.GoalAmount)
        ' The reach-by date is stored as a yyyyMMdd sort string.
        Assert.Equal("20271231", oFund.ReachByDateSortDate)
        Assert.Equal(FundedOn.Fifteenth, oFund.FundedOn)
        Assert.Equal(0D, oFund.LedgerBalance)
    End Sub

    <Fact>
    Public Sub ReorderSavings_MovesOneDownAndSaves()
        For Each tName In {"A", "B"}
            EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, tName, "rdoFixed", "10")
        Next
        Dim oForm As New F_Savings_Reorder
        oForm.Show()
        ' With A first and selected, one click down swaps the two, giving B, A in the saved order.
        Ctl(Of ListView)(oForm, "lvwSavings").Items(0).Selected = True
        Click(Ctl(Of Control)(oForm, "picDown"))
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.True(oForm.ChangesMade)
        Assert.Equal({"B", "A"}, New C_Savings(gtApp_Savings_Path).Items.Select(Function(x) x.Name).ToArray)
    End Sub

    <Fact>
    Public Sub SetUpSpendingMoney_SavesItsScheduleAndAmounts()
        Dim oForm As New F_Setup_Spending_Money
        oForm.Show()
        ' SelectedIndex is set from the DayOfWeek value (Friday = 5), so the list follows
        ' DayOfWeek order.
        Ctl(Of ComboBox)(oForm, "cmbPayWeekday").SelectedIndex = DayOfWeek.Friday
        Ctl(Of NumericUpDown)(oForm, "nudWeeks").Value = 2
        Ctl(Of ComboBox)(oForm, "cmbFundedOn").SelectedIndex = 1
        ' Two amount changes, 40 from 1 Jan and 60 from 1 Jun; both are saved in date order.
        Ctl(Of DateTimePicker)(oForm, "dtpDate").Value = New Date(2027, 1, 1)
        Ctl(Of TextBox)(oForm, "txtAmount").Text = "40"
        Ctl(Of Button)(oForm, "btnAdd").PerformClick()
        Ctl(Of DateTimePicker)(oForm, "dtpDate").Value = New Date(2027, 6, 1)
        Ctl(Of TextBox)(oForm, "txtAmount").Text = "60"
        Ctl(Of Button)(oForm, "btnAdd").PerformClick()
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.True(oForm.ChangesMade)
        Dim oMoney As C_Spending_Money = New C_Spending_Moneys(gtApp_Spending_Money_Path).Item(0)
        Assert.Equal(DayOfWeek.Friday, oMoney.PayWeekday)
        Assert.Equal(2, oMoney.Weeks)
        Assert.Equal(FundedOn.Fifteenth, oMoney.FundedOn)
        Assert.Equal("15th", oMoney.FundedOnText)
        Assert.Equal({40D, 60D}, oMoney.AmountChangeItems.Select(Function(x) x.NewAmount).ToArray)
        ' Today is 1 Jan 2027, so the amount in force is the first one, 40, not the June change.
        Assert.Equal(40D, oMoney.CurrentAmount)
    End Sub

    <Fact>
    Public Sub DeleteSaving_AfterConfirming_RemovesItAndItsLedger()
        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Car", "rdoFixed", "50")
        Dim tKey As String = Saving("Car").Key
        Dim oMain As F_MDIMain = NewMain()
        Dim oAnswers As New Answers
        ' Deleting asks for confirmation, and OK confirms it.
        oAnswers.Box("OK")

        CallPrivate(oMain, "DeleteSaving", tKey)

        Assert.Equal(0, oAnswers.Left)
        Assert.Equal(0, New C_Savings(gtApp_Savings_Path).Count)
        ' The saving's ledger is removed as well, so no ledger is left with its key as parent.
        Assert.Null(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(tKey))
    End Sub

    <Fact>
    Public Sub ListAllSavings_ShowsEachWithATotalRowAndPrintsThem()
        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Car", "rdoFixed", "50")
        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Trip", "rdoUnscheduled", "")
        Dim oForm As New F_Savings_List_All
        oForm.Show()
        Dim lvw As ListView = Ctl(Of ListView)(oForm, "lvwSavings")
        ' A third, blank-named row comes after the two savings; its column 7 holds "Total".
        Assert.Equal({"Car", "Trip", ""}, lvw.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(0).Text.Trim).ToArray)
        Assert.Equal("Total", lvw.Items(2).SubItems(7).Text)

        Dim oLines As List(Of String) = Nothing
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_PrintSaveDialog)(Sub(f) Ctl(Of Button)(f, "btnOK").PerformClick())
        oAnswers.Form(Of F_Print_Window)(Sub(f)
                                             ' Reads the private print source to check its lines,
                                             ' then closes the window without printing.
                                             oLines = DirectCast(f.GetType.GetField("moSource", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), C_Print_Source).Lines.ToList
                                             f.Close()
                                         End Sub)
        Click(Ctl(Of Control)(oForm, "picPrint"))

        Assert.Equal(0, oAnswers.Left)
        ' The printed line for Car names its type, Fixed.
        Assert.Contains(oLines, Function(x) x.StartsWith("Car") AndAlso x.Contains("Fixed"))
    End Sub

    <Fact>
    Public Sub SpendingMoney_IncludeOrLeaveOut_TogglesAndSaves()
        Dim oMain As F_MDIMain = NewMain()
        ' InitializeDataSet creates the spending money item that Item(0) below relies on.
        oMain.InitializeDataSet()

        ' Each call flips the Shown flag and saves it; two calls bring it back to true.
        CallPrivate(oMain, "SwitchAllowanceIncludeFlag")
        Assert.False(New C_Spending_Moneys(gtApp_Spending_Money_Path).Item(0).Shown)
        CallPrivate(oMain, "SwitchAllowanceIncludeFlag")
        Assert.True(New C_Spending_Moneys(gtApp_Spending_Money_Path).Item(0).Shown)
    End Sub

    <Fact>
    Public Sub GetSpendingMoney_TakesTheAmountOutOfItsLedger()
        Dim oMain As F_MDIMain = NewMain()
        oMain.InitializeDataSet()
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        ' Spending money has a ledger under a fixed parent key; 100 is put in so that money can be
        ' taken out.
        Dim oLedger As C_Ledger = oLedgers.ItemByParentKey(strSPENDING_MONEY_KEY)
        oLedger.AddTransaction(New C_Ledgers_Transaction With {.Amount = 100D, .TransType = LedgerTransType.Add, .TransactionDate = New Date(2027, 1, 1), .Description = "Set aside"})
        oLedgers.Save()

        Dim oForm As New F_Get_Allowance With {.Balance = 100D}
        oForm.Show()
        ' The ATM amount and the total agree (40.00), so OK takes 40 out of the ledger: 100 − 40 =
        ' 60.
        Ctl(Of TextBox)(oForm, "txtATMAmount").Text = "40.00"
        Ctl(Of TextBox)(oForm, "txtTotal").Text = "40.00"
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.True(oForm.LedgersChanged)
        Assert.Equal(60D, New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(strSPENDING_MONEY_KEY).CurrentBalance)
    End Sub

    <Fact>
    Public Sub GetSpendingMoney_SaveAndEnterAnother_ListsTheLedgersAgain()
        Dim oMain As F_MDIMain = NewMain()
        oMain.InitializeDataSet()
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.ItemByParentKey(strSPENDING_MONEY_KEY).AddTransaction(New C_Ledgers_Transaction With {.Amount = 100D, .TransType = LedgerTransType.Add, .TransactionDate = New Date(2027, 1, 1), .Description = "Set aside"})
        oLedgers.Save()

        Dim oForm As New F_Get_Allowance With {.Balance = 100D}
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtATMAmount").Text = "15.00"
        Ctl(Of TextBox)(oForm, "txtTotal").Text = "15.00"
        ' Again saves the 15 taken out (100 − 15 = 85), keeps the form open and refills the ledger
        ' list for another entry.
        Ctl(Of Button)(oForm, "btnAgain").PerformClick()

        Assert.Equal(85D, New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(strSPENDING_MONEY_KEY).CurrentBalance)
        Assert.NotEmpty(Ctl(Of ListView)(oForm, "lvwLedgers").Items)
    End Sub

    <Fact>
    Public Sub GetSpendingMoney_CancellingTheCheckNumberSavesNothing()
        NewMain().InitializeDataSet()
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.ItemByParentKey(strSPENDING_MONEY_KEY).AddTransaction(New C_Ledgers_Transaction With {.Amount = 100D, .TransType = LedgerTransType.Add, .TransactionDate = New Date(2027, 1, 1), .Description = "Set aside"})
        oLedgers.Save()

        Dim oForm As New F_Get_Allowance With {.Balance = 100D}
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtCheckAmount").Text = "40.00"
        Ctl(Of TextBox)(oForm, "txtTotal").Text = "40.00"
        Dim oAnswers As New Answers
        ' A check amount makes OK ask for a check number. Cancelling that dialog makes OK save
        ' nothing, so the balance stays at 100.
        oAnswers.Form(Of F_Enter_Check_Number)(Sub(f) f.DialogResult = DialogResult.Cancel)
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.False(oForm.LedgersChanged)
        Assert.Equal(100D, New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(strSPENDING_MONEY_KEY).CurrentBalance)
    End Sub

    <Fact>
    Public Sub GetSpendingMoney_CtrlVInTheOnlineBoxCleansThePastedText()
        NewMain().InitializeDataSet()
        Dim oForm As New F_Get_Allowance With {.Balance = 100D}
        oForm.Show()
        ' The key handler acts on whichever box is active, so the online amount box is made active
        ' first.
        oForm.ActiveControl = Ctl(Of TextBox)(oForm, "txtOnlineAmount")
        Clipboard.SetText("$12")
        ' The form's KeyDown handler is called directly with Ctrl+V. It rewrites the clipboard
        ' text, so "$12" becomes "12" before the paste.
        CallPrivate(oForm, "F_Weekly_Spending_Money_KeyDown", oForm, New KeyEventArgs(Keys.Control Or Keys.V))

        Assert.Equal("12", Clipboard.GetText)
    End Sub

    Private Function AddFund(ByVal Name As String) As String
        Dim oFunds As New C_Special_Focuses(gtApp_Special_Focus_Path)
        ' A fund with a 600 goal from 1 Jan to 30 Jun 2027, saved straight to the file rather than
        ' through the form. The key it gets on adding is returned.
        Dim oFund As New C_Special_Focus With {.Name = Name, .GoalAmount = 600D, .StartDate = New Date(2027, 1, 1), .ReachByDate = New Date(2027, 6, 30)}
        oFunds.Add(oFund, True)
        oFunds.Save()
        Return oFund.Key
    End Function

    <Fact>
    Public Sub EditSinkingFund_SavesTheNewGoalAndDate()
        Dim tKey As String = AddFund("Roof")
        Dim oForm As New F_Sinking_Fund With {.Mode = EventMode.EditEvent, .Key = tKey, .PaymentsStartDate = moStart}
        oForm.Show()
        ' Edit mode loads the saved goal and shows it with two decimals.
        Assert.Equal("600.00", Ctl(Of TextBox)(oForm, "txtGoalAmount").Text)
        Ctl(Of TextBox)(oForm, "txtGoalAmount").Text = "900"
        Ctl(Of DateTimePicker)(oForm, "dtpReachByDate").Value = New Date(2027, 9, 30)
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oFund As C_Special_Focus = New C_Special_Focuses(gtApp_Special_Focus_Path).Items.Single
        Assert.Equal(tKey, oFund.Key)
        Assert.Equal(900D, oFund.GoalAmount)
        Assert.Equal("20270930", oFund.ReachByDateSortDate)
    End Sub

    <Fact>
    Public Sub DeleteSinkingFund_AfterConfirming_RemovesItAndItsLedger()
        Dim tKey As String = AddFund("Roof")
        Dim oMain As F_MDIMain = NewMain()
        Dim oAnswers As New Answers
        oAnswers.Box("OK")

        ' The fund is deleted through the main window's private handler, with OK answering its
        ' confirmation.
        CallPrivate(oMain, "DeleteSinkingFund", tKey)

        Assert.Equal(0, oAnswers.Left)
        Assert.Equal(0, New C_Special_Focuses(gtApp_Special_Focus_Path).Count)
        Assert.Null(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(tKey))
    End Sub

    ''' <summary>A half-written goals file is left as it is when a later goal is saved.</summary>
    <Fact>
    Public Sub UnreadableGoalsFiles_AreKeptWhenAnotherGoalIsSaved()
        AddFund("Roof")
        Dim tFunds As String = File.ReadAllText(gtApp_Special_Focus_Path)
        ' Integer division keeps the first half of the text, which leaves the file unreadable.
        tFunds = tFunds.Substring(0, tFunds.Length \ 2)
        File.WriteAllText(gtApp_Special_Focus_Path, tFunds)
        ' Saving another goal must leave the damaged file exactly as it was, not replace it with a
        ' file holding only the new goal.
        AddFund("Car")
        Assert.Equal(tFunds, File.ReadAllText(gtApp_Special_Focus_Path))

        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Car", "rdoFixed", "50")
        Dim tSavings As String = File.ReadAllText(gtApp_Savings_Path)
        tSavings = tSavings.Substring(0, tSavings.Length \ 2)
        File.WriteAllText(gtApp_Savings_Path, tSavings)
        ' The same rule is checked for savings, this time saved through the form.
        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Trip", "rdoFixed", "10")
        Assert.Equal(tSavings, File.ReadAllText(gtApp_Savings_Path))
    End Sub

    <Fact>
    Public Sub ReorderAndListAllSinkingFunds()
        AddFund("A")
        AddFund("B")
        ' NewMain sets the global main-window reference before the reorder and list forms open.
        NewMain()
        Dim oReorder As New F_Sinking_Fund_Reorder
        oReorder.Show()
        Ctl(Of ListView)(oReorder, "lvwSpecialFocuses").Items(0).Selected = True
        Click(Ctl(Of Control)(oReorder, "picDown"))
        Ctl(Of Button)(oReorder, "btnOK").PerformClick()
        Assert.True(oReorder.ChangesMade)

        Dim oList As New F_Sinking_Fund_List_All
        oList.Show()
        Dim lvw As ListView = Ctl(Of ListView)(oList, "lvwSpecialFocus")
        Assert.Equal({"B", "A"}, lvw.Items.Cast(Of ListViewItem).Take(2).Select(Function(x) x.SubItems(0).Text.Trim).ToArray)
        ' The list shows the moved fund B first, with its goal in column 2 as "600.00".
        Assert.Equal("600.00", lvw.Items(0).SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub PreviewSpendingMoney_ListsTheComingGets()
        Dim oMain As F_MDIMain = NewMain()
        oMain.InitializeDataSet()
        Dim oMoneys As New C_Spending_Moneys(gtApp_Spending_Money_Path)
        ' Friday pay day, funded on Both, 20 a time: enough for the preview to list dated gets.
        oMoneys.Item(0).PayWeekday = DayOfWeek.Friday
        oMoneys.Item(0).FundedOn = FundedOn.Both
        oMoneys.Item(0).AmountChangeItems(0).NewAmount = 20D
        oMoneys.Save()

        Dim oForm As New F_Allowance_Preview
        oForm.Show()

        Dim oRows As List(Of ListViewItem) = Ctl(Of ListView)(oForm, "lvwAllowance_Future").Items.Cast(Of ListViewItem).ToList
        Assert.Contains(oRows, Function(x) x.SubItems(3).Text.Trim.Length > 0)
        ' There must be a row with a 20.00 amount whose column-2 day text starts with "Fri".
        Assert.Contains(oRows, Function(x) x.SubItems(4).Text.Trim = "20.00" AndAlso x.SubItems(2).Text.StartsWith("Fri"))
    End Sub
#End Region

#Region "Set-aside rules"
    ''' <summary>
    ''' Fills the projection as the main window does and returns each row's first six date cells
    ''' by the row's name, blank cells as 0.
    ''' </summary>
    Private Function Projection() As Dictionary(Of String, Decimal())
        ' PopulateProjection runs on a main window built without its start-up, so only the data
        ' saved by the test is projected.
        Dim oMain As F_MDIMain = NewMain()
        oMain.GetType.GetMethod("PopulateProjection", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oMain, Nothing)
        Dim lvw As ListView = Ctl(Of ListView)(oMain, "lvwProjection_Projection")
        Dim oRows As New Dictionary(Of String, Decimal())
        For Each oItem As ListViewItem In lvw.Items
            Dim tName As String = oItem.SubItems(0).Text.Trim
            ' Blank-named rows are skipped. If a name repeats, only its first row is kept.
            If tName.Length > 0 AndAlso Not oRows.ContainsKey(tName) Then
                oRows(tName) = oItem.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(6).Select(Function(x) If(x.Text.Trim = "", 0D, Decimal.Parse(x.Text))).ToArray
            End If
        Next
        ' The column headers are stored as a side effect, so a test must call Projection before it
        ' reads mtColumns.
        mtColumns = lvw.Columns.Cast(Of ColumnHeader).Skip(1).Take(6).Select(Function(x) x.Text).ToArray
        Return oRows
    End Function

    ''' <summary>
    ''' Headers of the six date columns from the last Projection call.
    ''' </summary>
    Private mtColumns As String()

    Private Sub AddSaving(ByVal Saving As C_Saving)
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        ' Every saving starts 1 Jan 2027 with no end date, so it covers every projected column.
        Saving.LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, New Date(2027, 1, 1))
        oSavings.Add(Saving, True)
        oSavings.Save()
    End Sub

    <Theory>
    <InlineData(FundedOn.First, 0)>
    <InlineData(FundedOn.Fifteenth, 1)>
    Public Sub FixedSaving_SetAsideInTheColumnOfItsFundingDay(ByVal Funded As FundedOn, ByVal FirstColumn As Integer)
        AddSaving(New C_Saving With {.Name = "Car", .Amount = 50D, .TypeOfSavings = SavingsType.Fixed, .FundedOn = Funded})

        Dim cCar As Decimal() = Projection()("Car")

        For i As Integer = 0 To 5
            ' The columns alternate 1st and 15th. First fills columns 0, 2 and 4 (i Mod 2 = 0);
            ' Fifteenth fills columns 1, 3 and 5.
            Assert.Equal(If(i Mod 2 = FirstColumn, 50D, 0D), cCar(i))
        Next
    End Sub

    <Fact>
    Public Sub FixedSaving_FundedOnBoth_SetAsideInEveryColumn()
        AddSaving(New C_Saving With {.Name = "Car", .Amount = 50D, .TypeOfSavings = SavingsType.Fixed, .FundedOn = FundedOn.Both})

        Assert.Equal({50D, 50D, 50D, 50D, 50D, 50D}, Projection()("Car"))
    End Sub

    <Fact>
    Public Sub UnscheduledSaving_SetAsideOnItsDates()
        Dim oSaving As New C_Saving With {.Name = "Trip", .TypeOfSavings = SavingsType.Unscheduled}
        oSaving.AddUnscheduledPayment(New C_Unscheduled_Payment With {.DueDate = New Date(2027, 2, 3), .Amount = 75D})
        AddSaving(oSaving)

        Dim cTrip As Decimal() = Projection()("Trip")

        ' The payment falls in the last column dated on or before 3 Feb. If the columns run 1 Jan,
        ' 15 Jan, 1 Feb, the index is 2.
        Dim iColumn As Integer = Array.FindLastIndex(mtColumns, Function(x) Date.Parse(x) <= New Date(2027, 2, 3))
        Assert.Equal(75D, cTrip(iColumn))
        ' A sum of 75 shows the payment is set aside once only.
        Assert.Equal(75D, cTrip.Sum)
    End Sub

    <Fact>
    Public Sub SinkingFund_SplitsWhatIsLeftOfItsGoalOverTheFundingDaysToItsDate()
        Dim oFunds As New C_Special_Focuses(gtApp_Special_Focus_Path)
        oFunds.Add(New C_Special_Focus With {.Name = "Roof", .GoalAmount = 1200D, .FundedOn = FundedOn.First, .StartDate = New Date(2027, 1, 1), .ReachByDate = New Date(2027, 12, 31)}, True)
        oFunds.Save()

        ' 1,200 over the twelve 1sts from Jan to Dec is 100 each, in the 1st columns only.
        Assert.Equal({100D, 0D, 100D, 0D, 100D, 0D}, Projection()("Roof"))
    End Sub

    <Fact>
    Public Sub PercentSaving_SetsAsideItsShareOfEachIncomeDeposit()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oIncome As New C_Income With {.Name = "Pay", .NormalAmount = 1000D, .TypeOfPattern = PatternType.Monthly}
        oIncome.Pattern = New C_MonthlyPattern With {.TypeOfPattern = TypeOfMonthlyPattern.NthDay, .NthValue = {1}}
        oIncome.LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, New Date(2027, 1, 1))
        oIncomes.Add(oIncome)
        oIncomes.Save()
        AddSaving(New C_Saving With {.Name = "Car", .Amount = 10D, .TypeOfSavings = SavingsType.Percent, .IncomeKey = oIncome.Key})

        Dim oRows As Dictionary(Of String, Decimal()) = Projection()

        ' Car is 10% of Pay in each column, so a 1,000 deposit sets aside 100. The positive sum
        ' shows that Pay had deposits.
        Assert.Equal(oRows("Pay").Select(Function(x) x / 10).ToArray, oRows("Car"))
        Assert.True(oRows("Car").Sum > 0)
    End Sub

    ''' <summary>
    ''' The gets of the spending money, set aside on the 1st, fall in the first column of each
    ''' month; on the 15th in the second (the first column, before any 15th, is dropped).
    ''' </summary>
    <Fact>
    Public Sub SpendingMoney_SetAsideOnTheFirstOrFifteenthOfEachMonth()
        Dim oMain As F_MDIMain = NewMain()
        oMain.InitializeDataSet()
        Dim oTotals As New Dictionary(Of FundedOn, Decimal())
        For Each eFunded As FundedOn In {FundedOn.Both, FundedOn.First, FundedOn.Fifteenth}
            Dim oMoneys As New C_Spending_Moneys(gtApp_Spending_Money_Path)
            oMoneys.Item(0).PayWeekday = DayOfWeek.Friday
            oMoneys.Item(0).FundedOn = eFunded
            oMoneys.Item(0).AmountChangeItems(0).NewAmount = 20D
            oMoneys.Save()
            ' Each funding choice is saved, then projected over 12 columns.
            oTotals(eFunded) = New C_Get_Projection_Spending_Money(12).ColumnTotals
        Next

        Dim cBoth As Decimal() = oTotals(FundedOn.Both)
        Assert.True(cBoth(0) > 0 AndAlso cBoth(1) > 0)
        ' Getting funded on the 1st moves each pair's two amounts into its 1st column. If Both
        ' gives a, b, c, d, then First gives a+b, 0, c+d, 0.
        For i As Integer = 0 To cBoth.Length - 2 Step 2
            Assert.Equal(cBoth(i) + cBoth(i + 1), oTotals(FundedOn.First)(i))
            Assert.Equal(0D, oTotals(FundedOn.First)(i + 1))
        Next
        ' Funded on the 15th, column 1 takes the amounts of Both's columns 1 and 2, and columns 0
        ' and 2 are 0.
        Assert.Equal(0D, oTotals(FundedOn.Fifteenth)(0))
        Assert.Equal(cBoth(1) + cBoth(2), oTotals(FundedOn.Fifteenth)(1))
        Assert.Equal(0D, oTotals(FundedOn.Fifteenth)(2))
    End Sub
#End Region

End Class
