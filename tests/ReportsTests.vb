' Each test points the program's global data paths at a new folder under the temp path, so every
' budget file the forms read and write lives only for that test. Dispose then disposes leftover
' forms and deletes the folder. Forms are driven through their named controls, and private
' handlers are reached by reflection. Answers queues replies for the modal dialogs those handlers
' open; its timer ticks inside each dialog's own message loop, so replies must be queued before
' the call that opens the dialogs. Results are checked by reloading the saved files, or by reading
' labels, list cells and chart points.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Reflection
Imports A_Real_Budget.M_Enums

''' <summary>
''' Net worth, debt-to-income, charts and the print window: one test a job through the program's
''' forms, then the figures (net worth totals, the debt-to-income ratio, the chart series) and the
''' paging of printouts. Each test works in a fresh temp budget space.
''' </summary>
Public Class ReportsTests
    Implements IDisposable

    ''' <summary>
    ''' A new GUID in "N" form (32 hex digits, no dashes) gives each test instance its own folder,
    ''' so tests never share budget files.
    ''' </summary>
    Private ReadOnly mtRoot As String = Path.Combine(Path.GetTempPath(), "arb_reports_" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(mtRoot)
        ' The common path gets a trailing backslash, and the primary paths, data-set key, data
        ' paths and local INI values are then set up from it in this order.
        gtApp_Common_Path = mtRoot & "\"
        Call New C_BuildPaths().BuildPrimaryPaths()
        GlobalINIValues.ReadDSKey()
        Call New C_BuildPaths().BuildDataPaths()
        LocalINIValues.ReadINI()
        ' Fixing today at 1 Jan 2027 makes projections and date-based figures the same on every
        ' run.
        goCurrentDate = New C_Date(New Date(2027, 1, 1))
        gtSpendingMoneyName = "Spending money"
        ' Taken from the current culture; expected strings such as "202,500" assume a comma group
        ' separator.
        gtGroupSeparator = Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator
        gbUpdatedBalanceSheet = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToArray takes a snapshot first, because disposing a form removes it from OpenForms while
        ' the loop is running.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            f.Dispose()
        Next
        ' A failed delete, for example of a file still held open, is ignored so that clean-up
        ' cannot fail the test.
        Try
            Directory.Delete(mtRoot, True)
        Catch ex As Exception
        End Try
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Find with True searches nested containers too; indexing (0) throws when the name is absent,
    ''' so a renamed control fails the test at once.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(ByVal TheForm As Control, ByVal Name As String) As T
        Return DirectCast(TheForm.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>
    ''' The main window as the program makes it, less the start-up that its first window handle
    ''' runs (licence, splash, budget space folders), which would leave the test's temp folder.
    ''' </summary>
    Private Shared Function NewMain() As F_MDIMain
        Dim oMain As New F_MDIMain
        ' Sets the program's global main-window reference to this instance before any handler
        ' runs.
        moF_MDIMain = oMain
        ' The framework keeps the key of the HandleCreated event in a private static field; the
        ' code takes whichever of the two field names the running framework defines.
        Dim oKeyField As FieldInfo = If(GetType(Control).GetField("HandleCreatedEvent", BindingFlags.NonPublic Or BindingFlags.Static),
                                        GetType(Control).GetField("EventHandleCreated", BindingFlags.NonPublic Or BindingFlags.Static))
        ' Component.Events is the protected list that holds the form's event handlers, read here
        ' by reflection.
        Dim oEvents As ComponentModel.EventHandlerList = DirectCast(GetType(ComponentModel.Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oMain, Nothing), ComponentModel.EventHandlerList)
        Dim oKey As Object = oKeyField.GetValue(Nothing)
        ' Indexing the list by the key returns the combined delegate of all HandleCreated
        ' handlers, and removing it detaches them together. Showing the window then no longer runs
        ' that start-up.
        oEvents.RemoveHandler(oKey, oEvents(oKey))
        Return oMain
    End Function

    Private Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        ' Finds only non-public instance methods by name, so a public method of that name is not
        ' found. Exceptions come back wrapped in TargetInvocationException.
        Return Target.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ''' <summary>Adds a net worth row through F_Balance_Sheet_Row as a user does.</summary>
    Private Sub EnterRow(ByVal Liability As Boolean, ByVal GroupIndex As Integer, ByVal Description As String, ByVal Amount As String, Optional ByVal Key As String = "")
        ' An empty Key opens the form as a new row; any other key edits the stored row that has
        ' that key.
        Dim oForm As New F_Balance_Sheet_Row With {.Mode = If(Key = "", EventMode.NewEvent, EventMode.EditEvent), .Key = Key}
        oForm.Show()
        ' Assets is taken as the default side, so the radio button is set only for liabilities.
        ' GroupIndex then picks within that side's group list.
        If Liability Then Ctl(Of RadioButton)(oForm, "rdoLiabilities").Checked = True
        Ctl(Of ComboBox)(oForm, "cmbGroup").SelectedIndex = GroupIndex
        Ctl(Of TextBox)(oForm, "txtDescription").Text = Description
        Ctl(Of TextBox)(oForm, "txtAmount").Text = Amount
        Ctl(Of Button)(oForm, "btnOK").PerformClick()
    End Sub

    Private Sub EnterDTI(ByVal Side As DTISide, ByVal Description As String, ByVal Amount As String)
        Dim oForm As New F_DTI_Row With {.Side = Side}
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtDescription").Text = Description
        Ctl(Of TextBox)(oForm, "txtAmount").Text = Amount
        Ctl(Of Button)(oForm, "btnOK").PerformClick()
    End Sub

    ''' <summary>The points of a chart form's first series as (label, value, point label).</summary>
    Private Shared Function Points(ByVal TheForm As Form, ByVal ChartName As String) As List(Of String)
        ' Late binding on Object reaches the chart's Series and Points without referencing the
        ' chart library's types. For example, a slice might read "Bills=1000|1,000": axis label,
        ' raw Y value, then the shown label.
        Dim oChart As Object = TheForm.Controls.Find(ChartName, True)(0)
        Dim oList As New List(Of String)
        For Each oPoint As Object In oChart.Series(0).Points
            oList.Add(oPoint.AxisLabel & "=" & oPoint.YValues(0).ToString & "|" & oPoint.Label)
        Next
        Return oList
    End Function
    ''' <summary>
    ''' Answers the modal dialogs a step opens, in order: each answer waits for a visible modal form
    ''' it matches and acts on it.
    ''' </summary>
    Private Class Answers
        ''' <summary>
        ''' Each step pairs a test that recognises the dialog with the action to run on it. Only the
        ''' step at the head of the queue is ever tried.
        ''' </summary>
        Private ReadOnly moSteps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread. Its ticks are still dispatched while a
        ''' ShowDialog loop runs, which is how the steps reach dialogs that block the calling test.
        ''' </summary>
        Private WithEvents moTimer As New Timer With {.Interval = 50}

        Public Sub Form(Of T As Form)(ByVal Act As Action(Of T))
            moSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) Act(DirectCast(f, T))))
            moTimer.Start()
        End Sub

        Public Sub Other(ByVal Act As Action(Of Form))
            ' Matches a modal form whose type comes from any assembly other than the program's
            ' own.
            moSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) Not f.GetType.Assembly Is GetType(F_MDIMain).Assembly, Act))
            moTimer.Start()
        End Sub

        Public Sub Box(ByVal ButtonText As String)
            moSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
                Function(f) f.GetType.Name.Contains("MessageBox"),
                Sub(f)
                    For Each b As Button In AllControls(f).OfType(Of Button)()
                        ' Access-key ampersands are removed before comparing, so "&Yes" matches
                        ' "Yes". The first matching button is clicked, and any later ones are left
                        ' alone.
                        If b.Text.Replace("&", "") = ButtonText Then b.PerformClick() : Exit Sub
                    Next
                End Sub))
            moTimer.Start()
        End Sub

        ''' <summary>
        ''' Walks the control tree depth-first, because a dialog's buttons may sit inside panels
        ''' rather than directly on the form.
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
            ' Once the queue is empty the timer stops itself, so an idle Answers leaves no running
            ' timer.
            If moSteps.Count = 0 Then moTimer.Stop() : Exit Sub
            Dim oStep = moSteps.Peek
            ' Works on a snapshot because the action may close forms. At most one step is used per
            ' tick; a form that matches later steps waits for the next tick.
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
                ' was answered in order.
                Return moSteps.Count
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Zips the budget space without contact info, saving in the dialog to Folder under the
    ''' suggested name; AfterSave runs as the dialog closes, before the zip is written.
    ''' </summary>
    Private Sub ZipTo(ByVal Folder As String, Optional ByVal AfterSave As Action = Nothing, Optional ByVal WithCard As Boolean = True)
        ' The bill is saved with contact text before the zip, so a test can check afterwards that
        ' the contact text is back in the bills file.
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        oBills.Add(New C_Bill With {.Name = "Rent", .Contact = "Ann", .Pattern = New C_BlankPattern, .LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, Now)}, True)
        oBills.Save()
        If WithCard Then
            Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
            oCards.Add(New C_Credit_Card With {.CompanyName = "Visa"})
            oCards.Save()
        End If
        Dim oMain As F_MDIMain = NewMain()
        Dim oAnswers As New Answers
        ' The first dialog expected is a message box answered Yes; the save dialog that follows is
        ' answered by the next step.
        oAnswers.Box("Yes")
        oAnswers.Other(Sub(f)
                           ' The suggested file name is the one combo box whose text ends in
                           ' ".zip". Prefixing Folder keeps that name but saves into the chosen
                           ' folder.
                           Dim oName As ComboBox = f.Controls.OfType(Of ComboBox).Single(Function(c) c.Text.EndsWith(".zip"))
                           oName.Text = Path.Combine(Folder, oName.Text)
                           f.AcceptButton.PerformClick()
                           If AfterSave IsNot Nothing Then AfterSave.Invoke()
                       End Sub)
        ' ZipDataSet runs synchronously, and both answers fire inside its modal loops. Its
        ' exceptions reach the caller wrapped by reflection.
        CallPrivate(oMain, "ZipDataSet")
    End Sub
#End Region

#Region "Jobs"
    <Fact>
    Public Sub AddAndEditNetWorthRows_SavesThemAndMarksTheSheetChanged()
        ' "2,500" has a group separator; the stored amount 2500 shows that the form parses it.
        EnterRow(False, 0, "Savings account", "2,500")
        EnterRow(True, 1, "Car loan", "9000")
        Dim oRows As New C_BalanceSheetRows(gtApp_Balance_Sheet_Path)
        Dim tLoanKey As String = oRows.ItemsBySide(BalanceSheetSide.Liabilities).Single.Key

        ' Passing the loan's key edits the same row. Single, below, fails if the edit added a
        ' second liability.
        EnterRow(True, 1, "Car loan", "8500", tLoanKey)

        oRows = New C_BalanceSheetRows(gtApp_Balance_Sheet_Path)
        Assert.Equal(2500D, oRows.ItemsBySide(BalanceSheetSide.Assets).Single.Amount)
        Dim oLoan As C_BalanceSheetRow = oRows.ItemsBySide(BalanceSheetSide.Liabilities).Single
        Assert.Equal(8500D, oLoan.Amount)
        Assert.Equal(1, CInt(oLoan.LiabilitiesGroup))
        ' The constructor resets the flag, so true here can only come from saving these rows.
        Assert.True(gbUpdatedBalanceSheet)
    End Sub

    <Fact>
    Public Sub AddDebtToIncomeRows_ListsThemBySide()
        EnterDTI(DTISide.Bill, "Mortgage", "1200")
        EnterDTI(DTISide.Income, "Salary", "5000")

        Dim oRows As New C_DTIRatios(gtApp_DTIRatio_Path)
        ' Rows are read back from a fresh load of the saved file, not from the forms.
        Assert.Equal({"Mortgage"}, oRows.BillItems.Select(Function(x) x.Description).ToArray)
        Assert.Equal({5000D}, oRows.IncomeItems.Select(Function(x) x.Amount).ToArray)
    End Sub

    <Fact>
    Public Sub EditDebtToIncomeRow_LoadsAndSavesIt()
        EnterDTI(DTISide.Income, "Salary", "5000")
        Dim tKey As String = New C_DTIRatios(gtApp_DTIRatio_Path).IncomeItems.Single.Key
        ' EditItem mode with ItemKey makes the form load the saved row, which the description
        ' check below confirms.
        Dim oForm As New F_DTI_Row With {.Mode = FormMode.EditItem, .Side = DTISide.Income, .ItemKey = tKey}
        oForm.Show()
        Assert.Equal("Salary", Ctl(Of TextBox)(oForm, "txtDescription").Text)
        Ctl(Of TextBox)(oForm, "txtAmount").Text = "5200"
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oRow As C_DTIRatio = New C_DTIRatios(gtApp_DTIRatio_Path).IncomeItems.Single
        ' The key is unchanged, which shows the row was updated in place rather than added again.
        Assert.Equal(tKey, oRow.Key)
        Assert.Equal(5200D, oRow.Amount)
    End Sub

    <Fact>
    Public Sub PrintSource_PagesTheLinesUnderHeaderAndFooter()
        Dim oList As New ListBox
        For i As Integer = 1 To 150
            oList.Items.Add("line " & i.ToString)
        Next
        ' The header has two lines, made with vbCrLf, and the footer one. All of them take room
        ' from each page, which reduces how many list lines fit.
        Dim oSource As New C_Print_Source(oList) With {.HeaderText = "Home" & vbCrLf & "Net Worth", .FooterText = "Prepared with A Real Budget"}
        Dim iPages As Integer = 0
        Using oPage As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(oPage)
            Dim e As PrintPageEventArgs
            ' A new PrintPageEventArgs per page, with a 650 by 900 margin area on an 850 by 1100
            ' page. PrintPage sets HasMorePages on it. The cap of 10 ends the loop if paging never
            ' finishes.
            Do
                e = New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing)
                oSource.PrintPage(Me, e)
                iPages += 1
            Loop While e.HasMorePages AndAlso iPages < 10
        End Using

        Assert.InRange(iPages, 2, 3)
        ' Paging leaves the source's 150 lines as they were, with none dropped or added.
        Assert.Equal(150, oSource.Lines.Count)
    End Sub

    <Fact>
    Public Sub NetWorthSheet_TotalsEachSideAndAddsAHistoryEntry()
        EnterRow(False, 0, "Savings account", "2500")
        EnterRow(False, 1, "House", "200000")
        EnterRow(True, 1, "Mortgage", "150000")
        Dim oMain As F_MDIMain = NewMain()

        CallPrivate(oMain, "PopulatePage_BalanceSheet")

        ' Assets 2,500 + 200,000 = 202,500; liabilities 150,000; net worth 202,500 − 150,000 =
        ' 52,500.
        Assert.Equal("202,500", Ctl(Of Label)(oMain, "lblBalSht_TotalAssets").Text)
        Assert.Equal("150,000", Ctl(Of Label)(oMain, "lblBalSht_TotalLiabilities").Text)
        Assert.Equal("52,500", Ctl(Of Label)(oMain, "lblBalSht_NetWorth").Text)
        Dim oHistory As C_BalanceSheetUpdate = New C_BalanceSheetUpdates(gtApp_NetWorth_History_Path).Items.Single
        Assert.Equal(52500D, oHistory.NetWorth)
        ' EnterRow set the flag; filling the page recorded one history entry and cleared it.
        Assert.False(gbUpdatedBalanceSheet)
    End Sub

    <Fact>
    Public Sub PrintDebtToIncome_ShowsTheRatioAndPrintsOnThePrinter()
        EnterDTI(DTISide.Bill, "Mortgage", "1500")
        EnterDTI(DTISide.Income, "Salary", "5000")
        Dim oMain As F_MDIMain = NewMain()
        CallPrivate(oMain, "PopulatePage_DTIRatio")
        ' Bills over income: 1,500 / 5,000 = 0.300, shown to one decimal place as "30.0%".
        Assert.Equal("30.0%", Ctl(Of Label)(oMain, "lblDTI_Value").Text)

        Dim tPdfs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Files in this folder are counted before printing, so the check below looks only for new
        ' output.
        Dim iBefore As Integer = If(Directory.Exists(tPdfs), Directory.GetFiles(tPdfs).Length, 0)
        Dim oLines As List(Of String) = Nothing
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_PrintSaveDialog)(Sub(f) Ctl(Of Button)(f, "btnOK").PerformClick())
        oAnswers.Form(Of F_Print_Window)(Sub(f)
                                             oLines = DirectCast(f.GetType.GetField("moSource", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), C_Print_Source).Lines.ToList
                                             ' BeginInvoke posts the print click, so this action
                                             ' returns and the tick ends before printing opens its
                                             ' own dialogs.
                                             f.BeginInvoke(New MethodInvoker(Sub() Ctl(Of Button)(f, "btnPrint").PerformClick()))
                                         End Sub)
        ' Printing's own dialog is outside the program's assembly; its accept button confirms the
        ' print.
        oAnswers.Other(Sub(f) f.AcceptButton.PerformClick())
        oAnswers.Form(Of F_Print_Window)(Sub(f) f.Close())
        CallPrivate(oMain, "btnDTI_Print_Click", oMain, EventArgs.Empty)

        Assert.Equal(0, oAnswers.Left)
        Assert.Contains(oLines, Function(x) x.Contains("Mortgage") AndAlso x.Contains("1,500.00"))
        ' The line that starts with ">>>" carries the ratio in the printout.
        Assert.Contains(oLines, Function(x) x.StartsWith(">>>") AndAlso x.Contains("30.0%"))
        Dim dUntil As Date = Now.AddSeconds(60)
        ' The printer writes its file in the background, so the folder is polled every 200 ms for
        ' up to 60 seconds until one more file appears.
        Do While (Not Directory.Exists(tPdfs) OrElse Directory.GetFiles(tPdfs).Length = iBefore) AndAlso Now < dUntil
            Threading.Thread.Sleep(200)
        Loop
        Assert.Equal(iBefore + 1, Directory.GetFiles(tPdfs).Length)
    End Sub

    <Fact>
    Public Sub ClearNetWorthHistory_AfterConfirming_EmptiesIt()
        EnterRow(False, 0, "Savings account", "2500")
        Dim oMain As F_MDIMain = NewMain()
        CallPrivate(oMain, "PopulatePage_BalanceSheet")
        ' Filling the page adds a history entry, so there is something to clear.
        Assert.Single(New C_BalanceSheetUpdates(gtApp_NetWorth_History_Path).Items)
        Dim oAnswers As New Answers
        ' Clearing asks for confirmation; OK confirms it.
        oAnswers.Box("OK")

        CallPrivate(oMain, "picBalSht_ClearHistory_Click", oMain, EventArgs.Empty)

        Assert.Equal(0, oAnswers.Left)
        Assert.Empty(New C_BalanceSheetUpdates(gtApp_NetWorth_History_Path).Items)
    End Sub

    <Fact>
    Public Sub NetCashFlowChart_ShowsTheProjectionsNetCashFlowRow()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        ' A monthly income of 1,000 on the 1st, from 1 Jan 2027, gives the projection non-zero
        ' cells to chart.
        Dim oIncome As New C_Income With {.Name = "Pay", .NormalAmount = 1000D, .TypeOfPattern = PatternType.Monthly}
        oIncome.Pattern = New C_MonthlyPattern With {.TypeOfPattern = TypeOfMonthlyPattern.NthDay, .NthValue = {1}}
        oIncome.LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, New Date(2027, 1, 1))
        oIncomes.Add(oIncome)
        oIncomes.Save()
        Dim oMain As F_MDIMain = NewMain()
        CallPrivate(oMain, "PopulateProjection")
        Dim lvw As ListView = Ctl(Of ListView)(oMain, "lvwProjection_Projection")
        ' miBottomLineIndex holds the list index of the net cash flow row, read by reflection.
        Dim oRow As ListViewItem = lvw.Items(CInt(oMain.GetType.GetField("miBottomLineIndex", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oMain)))
        Dim oBars As List(Of String) = Nothing
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_Chart_Bottom_Line)(Sub(f)
                                                  oBars = Points(f, "chtBottomLine")
                                                  f.Close()
                                              End Sub)

        CallPrivate(oMain, "NewCushionBalance")

        Assert.Equal(0, oAnswers.Left)
        ' One bar per column except the first, which holds row names.
        Assert.Equal(lvw.Columns.Count - 1, oBars.Count)
        Assert.Contains(oBars, Function(x) x.Contains("=1000|"))
        For i As Integer = 0 To oBars.Count - 1
            Dim tCell As String = oRow.SubItems(i + 1).Text.Trim
            ' Each bar must equal its column: the header as label, and the cell as value (blank as
            ' 0). The value goes through Double so its text matches the chart's Y value; a cell of
            ' "1,000" reads "1000".
            Assert.Equal(lvw.Columns(i + 1).Text & "=" & CDbl(If(tCell = "", 0D, Decimal.Parse(tCell))).ToString, oBars(i).Split("|"c)(0))
        Next
    End Sub

    <Fact>
    Public Sub Zip_WhenTheSaveFails_PutsTheContactInfoBack()
        Dim tOut As String = Path.Combine(mtRoot, "out")
        Directory.CreateDirectory(tOut)

        ' Deleting the output folder just after the dialog closes makes writing the zip fail.
        ' ThrowsAny also accepts the exception as wrapped by reflection.
        Assert.ThrowsAny(Of Exception)(Sub() ZipTo(tOut, Sub() Directory.Delete(tOut)))

        ' The contact text is stripped from the bills for the zip, and must be back in the file
        ' even though the save failed.
        Assert.Contains("Ann", File.ReadAllText(gtApp_Bills_Path))
    End Sub

    <Fact>
    Public Sub Zip_SavedUnderItsSuggestedNameInTheCurrentFolder_IsKept()
        Dim tCurrent As String = Environment.CurrentDirectory
        ' The current directory is changed so that the save folder and the current folder are the
        ' same. Finally restores it even if the zip throws, so other tests are not affected.
        Environment.CurrentDirectory = mtRoot
        Try
            ZipTo(mtRoot)
        Finally
            Environment.CurrentDirectory = tCurrent
        End Try

        Assert.Single(Directory.GetFiles(mtRoot, "*.zip"))
    End Sub

    <Fact>
    Public Sub Zip_OfASpaceWithNoCards_IsSavedAndKeepsTheBillsContactInfo()
        ' No credit card file is written, which covers a budget space with no cards.
        ZipTo(mtRoot, WithCard:=False)

        Assert.Single(Directory.GetFiles(mtRoot, "*.zip"))
        Assert.Contains("Ann", File.ReadAllText(gtApp_Bills_Path))
    End Sub
#End Region

#Region "Figures"
    <Fact>
    Public Sub OutgoChart_SlicesAboveZeroLabelledByAmountOrPercentOfAvailable()
        Dim oAmounts As New F_Chart_Outgo With {.ChartType = ChartValues.Numbers}
        ' Arguments after the first map, in order, to Spending money, Bills, an unlabelled zero,
        ' Sinking funds, Savings and Net cash flow. Values of zero get no slice.
        oAmounts.SetSubtotals(4000D, 400D, 1000D, 0D, 200D, 400D, 0D)
        Dim oPercents As New F_Chart_Outgo With {.ChartType = ChartValues.Percent}
        oPercents.SetSubtotals(4000D, 400D, 1000D, 0D, 200D, 400D, 2000D)

        Assert.Equal({"Spending money=400|400", "Bills=1000|1,000", "Sinking funds=200|200", "Savings=400|400"}, Points(oAmounts, "chtOutgo").ToArray)
        ' Percentages use the first argument: 400/4000 = 10.0%, 1000/4000 = 25.0%, 200/4000 =
        ' 5.0%, 2000/4000 = 50.0%.
        Assert.Equal({"Spending money=400|10.0%", "Bills=1000|25.0%", "Sinking funds=200|5.0%", "Savings=400|10.0%", "Net cash flow=2000|50.0%"}, Points(oPercents, "chtOutgo").ToArray)
    End Sub

    <Fact>
    Public Sub NetWorthChart_HistoryWithoutZerosThenNow()
        Dim oHistory As New C_BalanceSheetUpdates(gtApp_NetWorth_History_Path)
        ' The entries are out of date order on purpose, and one has a zero worth.
        For Each oEntry In {New With {.Day = "20260701", .Worth = 1000D}, New With {.Day = "20260101", .Worth = 0D}, New With {.Day = "20261001", .Worth = -500D}}
            oHistory.Add(New C_BalanceSheetUpdate With {.UpdateDateSortDate = oEntry.Day, .NetWorth = oEntry.Worth})
        Next
        oHistory.Save()

        Dim oForm As New F_Chart_Net_Worth With {.NowValue = 1500D}
        oForm.SetSubtotals()

        ' History is plotted in date order (Jul, then Oct), the zero entry is dropped, the
        ' negative one is kept, and "Now" comes last with NowValue.
        Assert.Equal({New Date(2026, 7, 1).ToShortDateString & "=1000|1,000", New Date(2026, 10, 1).ToShortDateString & "=-500|-500", "Now=1500|1,500"}, Points(oForm, "chtNetWorth").ToArray)
    End Sub

    <Fact>
    Public Sub RowCharts_OneBarPerDateColumnWithoutTheRowTotals()
        ' Rows built here have UBound − 2 date cells, then two trailing cells: a total (999,999)
        ' and a percent (50.0).
        Dim oDates As New C_Projection_Dates(2, New Date(2027, 1, 1))
        Dim oRow As New ListViewItem("Net cash flow")
        For i As Integer = 1 To oDates.UBound - 2
            oRow.SubItems.Add((i * 100).ToString)
        Next
        oRow.SubItems.Add("999,999")
        oRow.SubItems.Add("50.0")

        Dim oForm As New F_Chart_Bottom_Line
        oForm.SetSubtotals(oRow, oDates)

        Dim oBars As List(Of String) = Points(oForm, "chtBottomLine")
        Assert.Equal(oDates.UBound - 2, oBars.Count)
        Assert.Equal(oDates.Item(1).ToShortDateString & "=100|100", oBars(0))
        ' Neither trailing cell becomes a bar, so no bar carries the 999,999 total.
        Assert.DoesNotContain(oBars, Function(x) x.Contains("999"))
    End Sub

    <Fact>
    Public Sub EachProjectionChart_OpensOnTheProjectionsFigures()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oIncome As New C_Income With {.Name = "Pay", .NormalAmount = 1000D, .TypeOfPattern = PatternType.Monthly}
        oIncome.Pattern = New C_MonthlyPattern With {.TypeOfPattern = TypeOfMonthlyPattern.NthDay, .NthValue = {1}}
        oIncome.LifeSpan = New C_Lifespan(LifespanEnding.NoEndDate, New Date(2027, 1, 1))
        oIncomes.Add(oIncome)
        oIncomes.Save()
        Dim oMain As F_MDIMain = NewMain()
        ' InitializeDataSet prepares the budget data, since NewMain skips the start-up that would
        ' otherwise do it.
        oMain.InitializeDataSet()
        CallPrivate(oMain, "PopulateProjection")
        Dim oOpened As New List(Of String)
        ' The income charts force their own subtotals and give the user's back when they close.
        oMain.mnuProjection_Spreadsheet_Subtotal_Bills.Checked = False

        For Each tMenu As String In {"Income", "IncomeVsOutgo", "IncomeVsExpenses", "SpendingMoney", "NetCashFlow", "ChgInUnallBal", "RowTotals_Outgo_Amts", "RowTotals_WithUnallBal_Pcts"}
            Dim oAnswers As New Answers
            ' Form(Of Form) matches the first visible modal form of any type. The one chart is the
            ' top-level control whose name starts with "cht".
            oAnswers.Form(Of Form)(Sub(f)
                                       Dim oChart As Object = f.Controls.OfType(Of Control).Single(Function(c) c.Name.StartsWith("cht"))
                                       oOpened.Add(f.GetType.Name & ":" & oChart.Series.Count.ToString)
                                       f.Close()
                                   End Sub)
            ' Each menu handler is called by its built name, for example
            ' mnuProjection_Budget_Charts_Income_Click.
            CallPrivate(oMain, "mnuProjection_Budget_Charts_" & tMenu & "_Click", oMain, EventArgs.Empty)
            Assert.Equal(0, oAnswers.Left)
        Next

        ' The subtotal menu and its INI value are still off, which shows each chart restored the
        ' user's choice when it closed.
        Assert.False(oMain.mnuProjection_Spreadsheet_Subtotal_Bills.Checked)
        Assert.False(LocalINIValues.SubtotalBills)
        ' Expected chart form and series count per menu, in menu order. The "vs" charts carry two
        ' series; the others carry one.
        Assert.Equal({"F_Chart_Income:1", "F_Chart_Income_vs:2", "F_Chart_Income_vs:2", "F_Chart_Spending_Money:1", "F_Chart_Bottom_Line:1", "F_Chart_Chg_In_Cushion_Balance:1", "F_Chart_Outgo:1", "F_Chart_Outgo:1"}, oOpened.ToArray)
    End Sub
#End Region

End Class
