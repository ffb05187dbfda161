' Exercises the checking account register and the ledgers: the first region drives each job
' through its form, the second checks balance rules directly on the collections. The constructor
' builds a complete budget space under a temp root, with one data set and the two starting
' ledgers, and Dispose disposes every open form and removes the root. Modal dialogs that a button
' opens would block a test, so a step queues its answers in Answers before the click, and a timer
' then answers each dialog from inside its message loop. Helpers post ledger money and register
' entries straight to the files so each test starts from known balances.
Imports System.Reflection
Imports A_Real_Budget.M_Enums

''' <summary>
''' Checking account and ledgers: one test a job through the program's forms, then the rules of
''' balances (ledger balances, the register's cleared and outstanding entries, money moved out of
''' one ledger and into another). Each test works in a fresh temp budget space.
''' </summary>
Public Class LedgersTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own root, so saved files never mix between tests.
    ''' </summary>
    Private ReadOnly mtRoot As String = Path.Combine(Path.GetTempPath(), "arb_ledgers_" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(mtRoot)
        ' The common path is set before paths are built, as everything below is placed under it.
        gtApp_Common_Path = mtRoot & Path.DirectorySeparatorChar
        ' Primary paths give gtApp_Data_Set_Path, used just below; data paths, built after the
        ' data set is saved, give the ledger, register and savings files.
        Call New C_BuildPaths().BuildPrimaryPaths()
        GlobalINIValues.ReadDSKey()
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        ' The data set takes the key from the global settings as the current one, so
        ' ItemByKey(CurrentDataSetKey) finds it in later tests.
        oDataSets.Add(New C_DataSet With {.Key = GlobalINIValues.CurrentDataSetKey, .Name = "Home", .Path = mtRoot}, False)
        oDataSets.Save()
        Call New C_BuildPaths().BuildDataPaths()
        LocalINIValues.ReadINI()
        ' The shared current date is today, so entries dated today or a few days back are current.
        goCurrentDate = New C_Date(Today)
        gtSpendingMoneyName = "Spending money"
        gtDecimalPoint = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        gtGroupSeparator = Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator
        ' The ledgers every budget space starts with.
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.Add(New C_Ledger With {.TypeOfLedger = LedgerType.Cushion, .ParentKey = strCUSHION_KEY})
        oLedgers.Add(New C_Ledger With {.TypeOfLedger = LedgerType.SpendingMoney, .ParentKey = strSPENDING_MONEY_KEY})
        oLedgers.Save()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Copied to an array first, since disposing a form takes it out of OpenForms while the
        ' loop runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            f.Dispose()
        Next
        ' Cleared so a disposed main window isn't reached through the shared field by the next
        ' test.
        moF_MDIMain = Nothing
        Try
            ' Failure to delete is ignored so cleanup never fails a test.
            Directory.Delete(mtRoot, True)
        Catch ex As Exception
        End Try
    End Sub

#Region "Helpers"
    Private Shared Function Ctl(Of T As Control)(ByVal TheForm As Form, ByVal Name As String) As T
        ' Searches nested containers; throws when no control has the name.
        Return DirectCast(TheForm.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        ' Invokes a private instance method, often an event handler, passing Args as its
        ' parameters.
        Return Target.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    Private Shared Function Ledger(ByVal ParentKey As String) As C_Ledger
        ' A fresh load, so the balance read is what was saved.
        Return New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(ParentKey)
    End Function

    ''' <summary>Adds (or withdraws, for a negative amount) money to a ledger and saves it.</summary>
    Private Shared Sub Post(ByVal ParentKey As String, ByVal Amount As Decimal, Optional ByVal OnDate As Date = Nothing)
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim oTran As New C_Ledgers_Transaction
        ' The sign chooses the type and the amount is stored unsigned: -40 becomes a withdrawal of
        ' 40.
        oTran.Amount = Math.Abs(Amount)
        oTran.TransType = If(Amount >= 0, LedgerTransType.Add, LedgerTransType.Withdraw)
        ' An omitted date is the default Date value, which is replaced by today.
        oTran.TransactionDate = If(OnDate = Nothing, Today, OnDate)
        oTran.Description = "Test"
        oLedgers.ItemByParentKey(ParentKey).AddTransaction(oTran)
        oLedgers.Save()
    End Sub

    Private Shared Function NewSaving(ByVal Name As String) As C_Saving
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        Dim oSaving As New C_Saving With {.Name = Name}
        ' Saved at once, so the saving's Key can be used as the parent key of its ledger.
        oSavings.Add(oSaving, True)
        oSavings.Save()
        Return oSaving
    End Function

    Private Shared Function Register() As C_Transaction_Register_Entries
        Return New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
    End Function

    Private Shared Sub AddEntry(ByVal Type As LedgerTransType, ByVal Amount As Decimal, ByVal Description As String, Optional ByVal CheckNumber As String = "", Optional ByVal Cleared As Boolean = False, Optional ByVal OnDate As Date = Nothing)
        Dim oEntries As C_Transaction_Register_Entries = Register()
        ' Entries are written straight to the register file, without touching any ledger.
        Dim oEntry As New C_Transaction_Register_Entry With {.TransType = Type, .Amount = Amount, .Description = Description, .CheckNumber = CheckNumber, .EntryDate = If(OnDate = Nothing, Today, OnDate)}
        ' A cleared entry is cleared on its own entry date.
        If Cleared Then oEntry.DateCleared = oEntry.EntryDate
        oEntries.Add(oEntry)
        oEntries.Save()
    End Sub

    ''' <summary>The main window, not shown, with its ledger summary filled.</summary>
    Private Shared Function MainWindow() As F_MDIMain
        ' Assigned to the shared field first so forms that refresh the main window find it; the
        ' window itself is never shown.
        moF_MDIMain = New F_MDIMain
        CallPrivate(moF_MDIMain, "UpdateLedgerSummary")
        Return moF_MDIMain
    End Function

    Private Shared Sub SelectByText(ByVal LView As ListView, ByVal Text As String)
        LView.SelectedItems.Clear()
        ' Clears first so only one row ends up selected; First throws when no row has that text.
        LView.Items.Cast(Of ListViewItem).First(Function(x) x.Text = Text).Selected = True
    End Sub

    ''' <summary>
    ''' Answers the modal dialogs a step opens, in order: each answer waits for a visible form
    ''' that it matches (a message box by its button, or a form by type) and acts on it.
    ''' </summary>
    Private Class Answers
        ''' <summary>
        ''' Steps run first in, first out; each pairs a test of a form with the action to take on
        ''' it.
        ''' </summary>
        Private ReadOnly moSteps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, including while a modal dialog runs its
        ''' own loop, so it can answer a dialog a synchronous PerformClick has opened.
        ''' </summary>
        Private WithEvents moTimer As New Timer With {.Interval = 30}

        ''' <summary>
        ''' Steps must be queued before the call that opens the dialog, since that call doesn't
        ''' return until the dialog closes.
        ''' </summary>
        Public Sub [Then](ByVal Match As Func(Of Form, Boolean), ByVal Act As Action(Of Form))
            moSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Match, Act))
            moTimer.Start()
        End Sub

        Public Sub Box(ByVal ButtonText As String)
            ' Matches a message box shown as a form, by its type name, and presses the button with
            ' the given caption.
            [Then](Function(f) f.GetType.Name.Contains("MessageBox"), Sub(f) PressButton(f, ButtonText))
        End Sub

        Public Sub Form(Of T As Form)(ByVal Act As Action(Of T))
            [Then](Function(f) TypeOf f Is T, Sub(f) Act(DirectCast(f, T)))
        End Sub

        ''' <summary>Picks a file in the open-file dialog.</summary>
        Public Sub OpenFile(ByVal FilePath As String)
            [Then](Function(f) f.GetType.FullName.Contains("CommonDialog"),
                   Sub(f)
                       ' The file name box is found as the first plain ComboBox with an editable
                       ' drop-down.
                       AllControls(f).OfType(Of ComboBox)().First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = FilePath
                       PressButton(f, "Open")
                   End Sub)
        End Sub

        Private Shared Sub PressButton(ByVal f As Form, ByVal ButtonText As String)
            For Each b As Button In AllControls(f).OfType(Of Button)()
                ' Captions are compared without "&" mnemonic markers; the first match is clicked
                ' and a missing button leaves the dialog open.
                If b.Text.Replace("&", "") = ButtonText Then b.PerformClick() : Exit Sub
            Next
        End Sub

        Private Shared Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
            Dim oAll As New List(Of Control)
            For Each c As Control In Parent.Controls
                oAll.Add(c)
                ' Depth first, so controls inside panels and tab pages are found too.
                oAll.AddRange(AllControls(c))
            Next
            Return oAll
        End Function

        Private Sub moTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles moTimer.Tick
            ' With no steps left the timer stops, so it doesn't keep polling once the queue is
            ' empty.
            If moSteps.Count = 0 Then moTimer.Stop() : Exit Sub
            Dim oStep = moSteps.Peek
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                ' Only the head step is tried, and only on visible modal forms, so a dialog opened
                ' early can't consume a later answer.
                If f.Visible AndAlso f.Modal AndAlso oStep.Key(f) Then
                    ' Dequeued before acting: the action may open another dialog, and ticks within
                    ' that one must move on to the next step.
                    moSteps.Dequeue()
                    oStep.Value.Invoke(f)
                    Exit For
                End If
            Next
        End Sub

        Public ReadOnly Property Left() As Integer
            Get
                ' Steps not yet answered; 0 after the action shows every expected dialog appeared.
                Return moSteps.Count
            End Get
        End Property
    End Class
#End Region

#Region "Jobs"
    <Fact>
    Public Sub TransactionRegister_ListsEntriesAndEditsOne()
        AddEntry(LedgerTransType.Add, 500D, "Paycheck", Cleared:=True)
        AddEntry(LedgerTransType.Withdraw, 42.5D, "Grocer", "101")
        Dim oForm As New F_Transaction_Register
        oForm.Show()
        Dim lvw As ListView = Ctl(Of ListView)(oForm, "lvwRegister")
        Assert.Equal(2, lvw.Items.Count)
        ' Row 0 is the cleared paycheck: "X" in the cleared column, then its amount of 500.00.
        Assert.Equal({"X", " ", "500.00"}, {lvw.Items(0).SubItems(5).Text, lvw.Items(0).SubItems(6).Text, lvw.Items(0).SubItems(7).Text.Trim})

        ' The handler acts on the selected row, the grocer's check.
        lvw.Items(1).Selected = True
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_Transaction_Edit)(Sub(f)
                                                 f.Description = "Green grocer"
                                                 f.Memo = "Fruit"
                                                 Ctl(Of Button)(f, "btnOK").PerformClick()
                                             End Sub)
        ' The edit handler opens the edit dialog modally; the queued answer fills it and clicks
        ' OK, then the handler returns.
        CallPrivate(oForm, "cmnuRegister_Edit_Click", Nothing, EventArgs.Empty)

        Dim oEntry As C_Transaction_Register_Entry = Register.Items.Single(Function(x) x.CheckNumber = "101")
        Assert.Equal({"Green grocer", "Fruit"}, {oEntry.Description, oEntry.Memo})
        ' The change is both saved to the register and redrawn in the selected row.
        Assert.Equal("Green grocer", lvw.Items(1).SubItems(3).Text)
    End Sub

    <Fact>
    Public Sub BalanceChecking_ClearsTheMarkedEntriesOnTheStatementDate()
        ' The ledgers hold 850; the register has only the two checks, 170, both still outstanding.
        Post(strCUSHION_KEY, 850D)
        AddEntry(LedgerTransType.Withdraw, 150D, "Plumber", "102")
        AddEntry(LedgerTransType.Withdraw, 20D, "Florist", "103")
        ' The balance form needs the main window with its ledger summary.
        MainWindow()
        Dim oForm As New F_Balance_Checking
        oForm.Show()
        Ctl(Of DateTimePicker)(oForm, "dtpDate").Value = New Date(2027, 2, 28)
        ' 870 less the 20 still outstanding equals the 850 in the ledgers; with both checks
        ' outstanding it would be 870 - 170 = 700 and not balance.
        Ctl(Of TextBox)(oForm, "txtST_EndingBalance").Text = "870.00"
        Dim lvw As ListView = Ctl(Of ListView)(oForm, "lvwRegister")
        ' The bank has paid the plumber, not the florist: marking the plumber balances.
        lvw.Items.Cast(Of ListViewItem).Single(Function(x) x.SubItems(2).Text = "102").Selected = True
        ' Marking runs through this private step, not through a plain selection.
        CallPrivate(oForm, "ClearSelectedItem")
        Assert.Equal("Balanced", Ctl(Of Label)(oForm, "lblResults").Text)
        ' A row merely clicked is not marked, so typing a figure leaves the totals alone.
        lvw.Items.Cast(Of ListViewItem).Single(Function(x) x.SubItems(2).Text = "103").Selected = True
        Ctl(Of TextBox)(oForm, "txtCR_Deposits").Text = "0"
        Assert.Equal({"Balanced", "20.00"}, {Ctl(Of Label)(oForm, "lblResults").Text, Ctl(Of TextBox)(oForm, "txtNCR_Checks").Text})
        lvw.SelectedItems.Clear()

        Dim oAnswers As New Answers
        ' Queued before OK, whose confirmation box is answered Yes.
        oAnswers.Box("Yes")
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.False(oForm.CancelClicked)
        Dim oEntries As C_Transaction_Register_Entries = Register()
        ' The cleared date is the statement date chosen in the form.
        Assert.Equal("20270228", oEntries.Items.Single(Function(x) x.CheckNumber = "102").DateClearedSortDate)
        Assert.Equal("103", oEntries.UnclearedItems.Single.CheckNumber)
        ' The statement date is recorded as a short date string.
        Assert.Equal({New Date(2027, 2, 28).ToShortDateString}, oEntries.StatementDatesDescending.ToArray)
    End Sub

    <Fact>
    Public Sub BalanceChecking_ADownloadedFileMarksTheEntriesItMatches()
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        With oDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)
            ' The bank file map: data from row 2, below the header, with the date in column 1,
            ' payee in 2 and amount in 3.
            .HasMap = True : .FirstRowOfData = 2 : .DateColumn = 1 : .DescriptionColumn = 2 : .DebitColumn = 3
        End With
        oDataSets.Save()
        Dim tFile As String = Path.Combine(mtRoot, "bank.csv")
        ' One bank row, yesterday's plumber payment of 150, dated in month/day/year order
        ' regardless of culture.
        File.WriteAllText(tFile, "Date,Payee,Amount" & vbLf & Today.AddDays(-1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & ",PLUMBER,-150.00" & vbLf)
        Post(strCUSHION_KEY, 850D)
        AddEntry(LedgerTransType.Withdraw, 150D, "Plumber", "102", OnDate:=Today.AddDays(-3))
        AddEntry(LedgerTransType.Withdraw, 20D, "Florist", "103", OnDate:=Today.AddDays(-3))
        MainWindow()
        Dim oForm As New F_Balance_Checking
        oForm.Show()
        Dim oAnswers As New Answers
        ' Queued in the order the dialogs open: first the confirmation box, then the file dialog.
        oAnswers.Box("Yes")
        oAnswers.OpenFile(tFile)
        Ctl(Of Button)(oForm, "btnOpen").PerformClick()

        Dim lvw As ListView = Ctl(Of ListView)(oForm, "lvwRegister")
        Assert.Equal(0, oAnswers.Left)
        ' The plumber, matched by the file, is marked; the florist is not, leaving 20.00
        ' outstanding.
        Assert.Equal({"X", " "}, {lvw.Items(0).SubItems(5).Text, lvw.Items(1).SubItems(5).Text})
        Assert.Equal("20.00", Ctl(Of TextBox)(oForm, "txtNCR_Checks").Text)
    End Sub

    <Fact>
    Public Sub BalanceChecking_ADownloadMarksTheMatchedEntryNotTheSelectedOne()
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        With oDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)
            .HasMap = True : .FirstRowOfData = 2 : .DateColumn = 1 : .DescriptionColumn = 2 : .DebitColumn = 3
        End With
        oDataSets.Save()
        Dim tFile As String = Path.Combine(mtRoot, "bank.csv")
        File.WriteAllText(tFile, "Date,Payee,Amount" & vbLf & Today.AddDays(-1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & ",FLORIST,-20.00" & vbLf)
        AddEntry(LedgerTransType.Withdraw, 150D, "Plumber", "102", OnDate:=Today.AddDays(-3))
        AddEntry(LedgerTransType.Withdraw, 20D, "Florist", "103", OnDate:=Today.AddDays(-3))
        MainWindow()
        Dim oForm As New F_Balance_Checking
        oForm.Show()
        Dim lvw As ListView = Ctl(Of ListView)(oForm, "lvwRegister")
        ' Selecting the plumber beforehand must not steer the match to it.
        lvw.Items(0).Selected = True
        Dim oAnswers As New Answers
        oAnswers.Box("Yes")
        oAnswers.OpenFile(tFile)
        Ctl(Of Button)(oForm, "btnOpen").PerformClick()

        Assert.Equal(0, oAnswers.Left)
        ' Only the florist, matched by the file, is marked, so the plumber's 150.00 is still
        ' outstanding.
        Assert.Equal({" ", "X"}, {lvw.Items(0).SubItems(5).Text, lvw.Items(1).SubItems(5).Text})
        Assert.Equal("150.00", Ctl(Of TextBox)(oForm, "txtNCR_Checks").Text)
    End Sub

    <Fact>
    Public Sub TransactionRegister_EditActsOnTheRowASearchFinds()
        AddEntry(LedgerTransType.Withdraw, 10D, "Baker", "100")
        AddEntry(LedgerTransType.Withdraw, 42.5D, "Grocer", "101")
        Dim oForm As New F_Transaction_Register
        oForm.Show()
        Ctl(Of ListView)(oForm, "lvwRegister").Items(0).Selected = True
        Ctl(Of TextBox)(oForm, "txtSearchString").Text = "Grocer"
        ' The search moves the selection from row 0 to the row it finds, and the edit below acts
        ' on that row.
        CallPrivate(oForm, "StartSearch")
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_Transaction_Edit)(Sub(f)
                                                 f.Description = "Green grocer"
                                                 Ctl(Of Button)(f, "btnOK").PerformClick()
                                             End Sub)
        CallPrivate(oForm, "cmnuRegister_Edit_Click", Nothing, EventArgs.Empty)

        ' Ordered by check number: the baker's check 100 keeps its name and only the grocer's
        ' check 101 changes.
        Assert.Equal({"Baker", "Green grocer"}, Register.Items.OrderBy(Function(x) x.CheckNumber).Select(Function(x) x.Description).ToArray)
    End Sub

    <Fact>
    Public Sub WriteACheck_TakesTheMoneyFromTheLedgerAndLeavesTheCheckOutstanding()
        Post(strCUSHION_KEY, 300D)
        Dim oMain As F_MDIMain = MainWindow()
        ' The projection list must be filled first so the check can redraw it.
        CallPrivate(oMain, "PopulateProjection")
        Dim oForm As New F_Write_A_Check
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtCheckNumber").Text = "104"
        Ctl(Of TextBox)(oForm, "txtPayTo").Text = "Landlord"
        Ctl(Of TextBox)(oForm, "txtAmount").Text = "250.00"
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        ' The check's 250 is taken from the 300 posted to the ledger.
        Assert.Equal(50D, Ledger(strCUSHION_KEY).CurrentBalance)
        ' The check is written to the register as the only uncleared entry, awaiting the bank.
        Dim oCheck As C_Transaction_Register_Entry = Register.UnclearedItems.Single
        Assert.Equal({"104", "Landlord"}, {oCheck.CheckNumber, oCheck.Description})
        Assert.Equal(250D, oCheck.Amount)
        Assert.Equal(LedgerTransType.Withdraw, oCheck.TransType)
        ' The projection's unallocated balance is redrawn from the ledgers.
        Dim oRow As ListViewItem = Ctl(Of ListView)(oMain, "lvwProjection_Projection").Items.Cast(Of ListViewItem).First(Function(x) x.Text.Trim = "Unallocated balance")
        Assert.Equal(50D, Decimal.Parse(oRow.SubItems(1).Text))
    End Sub

    <Fact>
    Public Sub MapTransactionFile_KeepsTheCheckingAccountMapOnTheBudgetSpace()
        Dim oForm As New F_Map_Transaction_File
        oForm.MapType = MapType.CheckingAccount
        oForm.Show()
        Ctl(Of NumericUpDown)(oForm, "nudFirstRowOfData").Value = 2
        ' Typed, as a user does (under Mono a first typed change does not reach Value by itself).
        Ctl(Of NumericUpDown)(oForm, "nudDateColumn").Text = "1"
        ' The credit column is left unset, so it stays 0.
        Ctl(Of NumericUpDown)(oForm, "nudDescriptionColumn").Value = 3
        Ctl(Of NumericUpDown)(oForm, "nudDebitColumn").Value = 4
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oDataSet As C_DataSet = New C_DataSets(gtApp_Data_Set_Path).ItemByKey(GlobalINIValues.CurrentDataSetKey)
        Assert.True(oDataSet.HasMap)
        ' The map is saved on the current data set, not on the form.
        Assert.Equal({2D, 1D, 3D, 4D, 0D}, {oDataSet.FirstRowOfData, oDataSet.DateColumn, oDataSet.DescriptionColumn, oDataSet.DebitColumn, oDataSet.CreditColumn})
    End Sub

    <Fact>
    Public Sub Ledgers_ShowsTheChosenLedgerAndItsTransactions()
        Dim oSaving As C_Saving = NewSaving("Car")
        Post(oSaving.Key, 75D)
        Post(strCUSHION_KEY, 10D)
        Dim oForm As New F_Ledgers
        ' RowKey set before Show selects that ledger when the form opens.
        oForm.RowKey = oSaving.Key
        oForm.Show()

        Dim lvwLedgers As ListView = Ctl(Of ListView)(oForm, "lvwLedgers")
        Assert.Equal({"Car", "75.00"}, {lvwLedgers.SelectedItems(0).Text, lvwLedgers.SelectedItems(0).SubItems(1).Text})
        ' The zero balance of the spending money ledger is hidden at first.
        Assert.Equal({"Car", strCUSHION}, lvwLedgers.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).ToArray)
        ' A saving's ledger is listed in the Savings group.
        Assert.Equal("Savings", lvwLedgers.SelectedItems(0).Group.Header)
        Dim lvwDetails As ListView = Ctl(Of ListView)(oForm, "lvwLedgerDetails")
        Assert.Equal("75.00", lvwDetails.Items.Cast(Of ListViewItem).Single.SubItems(6).Text)
    End Sub

    <Fact>
    Public Sub MoveMoney_MovesFromOneLedgerToAnother()
        Dim oSaving As C_Saving = NewSaving("Car")
        Post(strCUSHION_KEY, 100D)
        Dim oForm As New F_Move_Money
        oForm.Show()
        ' Both lists are chosen by their display text: from the cushion, to the Car saving's
        ' ledger.
        SelectByText(Ctl(Of ListView)(oForm, "lvwFrom"), strCUSHION)
        SelectByText(Ctl(Of ListView)(oForm, "lvwTo"), "Car")
        Ctl(Of TextBox)(oForm, "txtAmount").Text = "60.00"
        Dim oAnswers As New Answers
        ' The move asks for confirmation in its own modal form; the answer checks both names then
        ' confirms.
        oAnswers.Form(Of F_Move_Money_Msg)(Sub(f)
                                               Assert.Equal({strCUSHION, "Car"}, {Ctl(Of TextBox)(f, "txtFrom").Text, Ctl(Of TextBox)(f, "txtTo").Text})
                                               Ctl(Of Button)(f, "btnOK").PerformClick()
                                           End Sub)
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.Equal(40D, Ledger(strCUSHION_KEY).CurrentBalance)
        Assert.Equal(60D, Ledger(oSaving.Key).CurrentBalance)
        Dim oIn As C_Ledgers_Transaction = New C_Ledgers_Transactions(Ledger(oSaving.Key).TransactionsFilePath).Items.Single
        ' The receiving ledger's transaction names the ledger the money came from.
        Assert.Equal("Move from " & strCUSHION, oIn.Description)
    End Sub

    <Fact>
    Public Sub LedgersMoveMoney_RefreshesTheMainWindowThroughItsCaller()
        Post(strCUSHION_KEY, 100D)
        Dim oMain As New F_MDIMain
        moF_MDIMain = oMain
        Dim oForm As New F_Ledgers
        oForm.RowKey = strCUSHION_KEY
        oForm.Show()
        Dim oCaller As Object = Nothing
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_Move_Money)(Sub(f)
                                           ' The caller is read from the dialog's private field
                                           ' and the dialog closed at once, so no money is moved.
                                           oCaller = GetType(F_Move_Money).GetField("moCF", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                                           f.Close()
                                       End Sub)
        Ctl(Of Button)(oForm, "btnMoveMoney").PerformClick()

        ' Moving money from the Ledgers window hands on the main window, so it is redrawn after the move.
        Assert.Same(oMain, oCaller)
    End Sub

    <Fact>
    Public Sub ConsolidateMoney_EmptiesTheListedLedgersIntoOne()
        Dim oCar As C_Saving = NewSaving("Car")
        Dim oBoat As C_Saving = NewSaving("Boat")
        Post(oCar.Key, 30D)
        Post(oBoat.Key, 45D)
        Dim oForm As New F_Consolidate_Money
        oForm.Show()
        Dim lvwFrom As ListView = Ctl(Of ListView)(oForm, "lvwFrom")
        For Each tName As String In {"Car", "Boat"}
            SelectByText(lvwFrom, tName)
            ' Each double-click handler call adds the selected saving to the ledgers to empty.
            CallPrivate(oForm, "lvwFrom_MouseDoubleClick", lvwFrom, Nothing)
        Next
        SelectByText(Ctl(Of ListView)(oForm, "lvwTo"), strCUSHION)
        ' The click handler takes the selected row of the To list as the target.
        CallPrivate(oForm, "lvwTo_MouseClick", Nothing, Nothing)
        Dim oAnswers As New Answers
        oAnswers.Box("OK")
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.Equal(75D, Ledger(strCUSHION_KEY).CurrentBalance)
        ' 30 + 45 = 75 moves to the cushion and both savings drop to 0.
        Assert.Equal({0D, 0D}, {Ledger(oCar.Key).CurrentBalance, Ledger(oBoat.Key).CurrentBalance})
    End Sub
#End Region

#Region "Rules"
    <Fact>
    Public Sub LedgerBalance_CountsEntriesNotYetSavedAndSaveWritesThem()
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim oCushion As C_Ledger = oLedgers.ItemByParentKey(strCUSHION_KEY)
        oCushion.AddTransaction(New C_Ledgers_Transaction With {.Amount = 100D, .TransType = LedgerTransType.Add, .TransactionDate = Today})
        oCushion.AddTransaction(New C_Ledgers_Transaction With {.Amount = 30D, .TransType = LedgerTransType.Withdraw, .TransactionDate = Today})
        ' The in-memory ledger counts its added entries at once: 100 - 30 = 70.
        Assert.Equal(70D, oCushion.CurrentBalance)
        ' A fresh load still shows 0, since nothing is written before Save.
        Assert.Equal(0D, Ledger(strCUSHION_KEY).CurrentBalance)

        oLedgers.Save()
        Assert.Equal(70D, Ledger(strCUSHION_KEY).CurrentBalance)
    End Sub

    <Fact>
    Public Sub DeletingOldLedgerEntries_KeepsTheBalanceAsABalanceForward()
        Post(strCUSHION_KEY, 100D, New Date(2026, 1, 5))
        Post(strCUSHION_KEY, -40D, New Date(2026, 2, 5))
        Post(strCUSHION_KEY, 10D, New Date(2026, 4, 5))
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim iRemoved As Integer
        ' Entries dated before 1 Mar 2026 are removed and iRemoved receives how many.
        oLedgers.ItemByParentKey(strCUSHION_KEY).RemoveTransactionsBeforeDate(New Date(2026, 3, 1), iRemoved)
        oLedgers.Save()

        Assert.Equal(2, iRemoved)
        Dim oCushion As C_Ledger = Ledger(strCUSHION_KEY)
        ' The January 100 and February -40 are folded into a 60 balance forward; with April's 10
        ' the balance stays 70.
        Assert.Equal(70D, oCushion.CurrentBalance)
        ' The beginning balance takes the cut-off date.
        Assert.Equal("20260301", oCushion.BeginningBalanceSortDate)
        Assert.Equal({"Balance forward", "Test"}, New C_Ledgers_Transactions(oCushion.TransactionsFilePath).Items.Select(Function(x) x.Description).ToArray)
    End Sub

    <Fact>
    Public Sub DeletingOldRegisterEntries_KeepsTheOutstandingOnes()
        AddEntry(LedgerTransType.Withdraw, 5D, "Old cleared", Cleared:=True, OnDate:=New Date(2026, 1, 5))
        AddEntry(LedgerTransType.Withdraw, 6D, "Old outstanding", OnDate:=New Date(2026, 1, 6))
        AddEntry(LedgerTransType.Withdraw, 7D, "New cleared", Cleared:=True, OnDate:=New Date(2026, 5, 1))
        Dim oEntries As C_Transaction_Register_Entries = Register()

        ' Only the old cleared entry is removed: the old outstanding one is kept though it is
        ' older than the cut-off, and the cleared one from May is newer.
        Assert.Equal(1, oEntries.RemoveByDate(New Date(2026, 3, 1)))
        Assert.Equal({"Old outstanding", "New cleared"}, oEntries.Items.Select(Function(x) x.Description).ToArray)
    End Sub

    <Fact>
    Public Sub VoidingACheck_PutsItsMoneyBackInTheCushionAndKeepsTheRegisterTotal()
        AddEntry(LedgerTransType.Withdraw, 42.5D, "Grocer", "101")
        Dim oForm As New F_Transaction_Register
        oForm.Show()
        Ctl(Of ListView)(oForm, "lvwRegister").Items(0).Selected = True
        Dim oAnswers As New Answers
        oAnswers.Box("OK")
        ' The void handler acts on the selected check and reports with a message box, answered OK.
        CallPrivate(oForm, "cmnuRegister_VoidCheck_Click", Nothing, EventArgs.Empty)

        ' The void credits the check's 42.50 to the cushion ledger.
        Assert.Equal(42.5D, Ledger(strCUSHION_KEY).CurrentBalance)
        Dim oEntries As C_Transaction_Register_Entries = Register()
        Assert.Empty(oEntries.UnclearedItems)
        Assert.Equal("Void (check number 101)", oEntries.Items.Single(Function(x) x.CheckNumber = "101").Description)
        ' Adds less withdrawals across the register still come to -42.50 after the void.
        Assert.Equal(-42.5D, oEntries.Items.Sum(Function(x) If(x.TransType = LedgerTransType.Add, x.Amount, -x.Amount)))
    End Sub

    <Fact>
    Public Sub BalanceChecking_PostsAnUnbalancedDifferenceToTheCushion()
        Post(strCUSHION_KEY, 100D)
        MainWindow()
        Dim oForm As New F_Balance_Checking
        oForm.Show()
        ' 90 on the statement against 100 in the ledgers gives a difference of -10.00.
        Ctl(Of TextBox)(oForm, "txtST_EndingBalance").Text = "90.00"
        Assert.Equal("Not balanced", Ctl(Of Label)(oForm, "lblResults").Text)
        Assert.Equal("-10.00", Ctl(Of TextBox)(oForm, "txtRE_Difference").Text)

        Dim oAnswers As New Answers
        oAnswers.Box("OK")
        Ctl(Of Button)(oForm, "btnBalance").PerformClick()

        ' Balancing posts the -10 difference to the cushion, bringing it from 100 to 90.
        Assert.Equal(90D, Ledger(strCUSHION_KEY).CurrentBalance)
    End Sub

    <Fact>
    Public Sub MoveMoney_RefusesToOverdrawTheSpendingMoneyLedger()
        Post(strSPENDING_MONEY_KEY, 20D)
        Dim oForm As New F_Move_Money
        oForm.Show()
        SelectByText(Ctl(Of ListView)(oForm, "lvwFrom"), "Spending money")
        SelectByText(Ctl(Of ListView)(oForm, "lvwTo"), strCUSHION)
        ' 25 asked from the 20 in spending money.
        Ctl(Of TextBox)(oForm, "txtAmount").Text = "25.00"
        Dim oAnswers As New Answers
        oAnswers.Box("OK")
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        ' The refusal box was shown and answered, and the form stays open with both balances
        ' unchanged.
        Assert.Equal(0, oAnswers.Left)
        Assert.True(oForm.Visible)
        Assert.Equal(20D, Ledger(strSPENDING_MONEY_KEY).CurrentBalance)
        Assert.Equal(0D, Ledger(strCUSHION_KEY).CurrentBalance)
    End Sub

    <Fact>
    Public Sub MoveMoneyByATM_LeavesTheRegisterTotalAndAnOutstandingWithdrawal()
        Post(strCUSHION_KEY, 100D)
        Dim oForm As New F_Move_Money
        oForm.Show()
        SelectByText(Ctl(Of ListView)(oForm, "lvwFrom"), strCUSHION)
        ' Moving to the ATM takes the money from the ledger with no ledger to receive it.
        Ctl(Of CheckBox)(oForm, "chkToATM").Checked = True
        Ctl(Of TextBox)(oForm, "txtAmount").Text = "50.00"
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_Move_Money_Msg)(Sub(f) Ctl(Of Button)(f, "btnOK").PerformClick())
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.Equal(50D, Ledger(strCUSHION_KEY).CurrentBalance)
        Dim oEntries As C_Transaction_Register_Entries = Register()
        ' Adds less withdrawals in the register net to zero after the move.
        Assert.Equal(0D, oEntries.Items.Sum(Function(x) If(x.TransType = LedgerTransType.Add, x.Amount, -x.Amount)))
        ' The one entry still outstanding is the ATM withdrawal.
        Assert.Equal("ATM", oEntries.UnclearedItems.Single.Description)
    End Sub
#End Region

End Class
