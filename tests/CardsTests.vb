' Drives the credit card forms and classes of the budget program the way a user would, and checks
' what they save to disk and show in their lists. The constructor points every public M_Common
' string field named gtApp_…_Path at its own XML file in a new temp folder, so each test starts
' from empty files. Dispose stops pending dialog answers, disposes every open form and the hidden
' main window, and then removes the folder. The helpers save cards, build transactions, find
' controls by name, raise Click through the protected OnClick, and call private members by
' reflection. The nested Answers class holds matchers and actions that a timer applies to modal
' forms in queue order, so a test must queue its answers before the call that opens the dialog,
' because that call blocks until the dialog closes.
Imports System.Reflection
Imports A_Real_Budget.M_Enums

''' <summary>
''' Credit cards: one test a job, then the rules of balances, statements, finance charges and the
''' payoff schedule. Every test works in its own temp budget space.
''' </summary>
Public Class CardsTests
    Implements IDisposable

    ''' <summary>
    ''' Ends with a directory separator, so file paths are built by plain concatenation, as in
    ''' mtFolder &amp; "download.csv".
    ''' </summary>
    Private ReadOnly mtFolder As String

    Public Sub New()
        ' A fresh GUID gives each test instance a folder of its own, so files from one test never
        ' reach another.
        mtFolder = Path.Combine(Path.GetTempPath(), "cards_" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(mtFolder)
        ' The data and common folders point at the same temp folder as the per-file paths below.
        gtApp_Data_Folder = mtFolder
        gtApp_Common_Path = mtFolder
        ' Every file of the budget space goes in the temp folder.
        For Each oField As FieldInfo In GetType(M_Common).GetFields()
            ' GetFields() with no flags returns only public fields. The prefix check ignores case;
            ' EndsWith("_Path") is case-sensitive. A field must pass all three checks to be
            ' redirected.
            If oField.FieldType Is GetType(String) AndAlso oField.Name.StartsWith("gtApp_", StringComparison.OrdinalIgnoreCase) AndAlso oField.Name.EndsWith("_Path") Then
                ' The target is Nothing because module fields are shared. Each file is named after
                ' its field, so gtApp_Credit_Card_Path becomes <folder>gtApp_Credit_Card_Path.xml
                ' and no two paths share a file.
                oField.SetValue(Nothing, mtFolder & oField.Name & ".xml")
            End If
        Next
        ' Set anew for every test, so no date state is carried over from an earlier instance.
        goCurrentDate = New C_Date
        ' Taken from the running culture, so the program formats numbers in the same culture that
        ' the assertions' Decimal.Parse calls read them in.
        gtDecimalPoint = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        gtGroupSeparator = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator
        ' Rebuilt and read only after the paths above are redirected.
        LocalINIValues = New S_Local_INI
        LocalINIValues.ReadINI()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the timers first, so that no pending tick can act on forms while they are being
        ' disposed.
        Answers.StopAll()
        ' ToArray copies the list, because disposing a form removes it from Application.OpenForms
        ' during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            f.Dispose()
        Next
        ' MainWindow creates this window without showing it, so it is disposed here by name.
        ' Resetting it to Nothing keeps the next test from finding a disposed window.
        If moF_MDIMain IsNot Nothing Then moF_MDIMain.Dispose()
        moF_MDIMain = Nothing
        ' A failed delete, for example of a file still held open, is ignored rather than reported
        ' as a test failure.
        Try
            Directory.Delete(mtFolder, True)
        Catch ex As Exception
        End Try
    End Sub

#Region "Helpers"
    ''' <summary>A card saved the way F_Credit_Card saves a new one.</summary>
    Private Function NewCard(ByVal Name As String) As C_Credit_Card
        ' Loads the saved list first, so cards saved earlier are kept when this one is added. The
        ' caller gets the in-memory card; tests that need the saved state reload it through Card.
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oCard As New C_Credit_Card
        oCard.CardName = Name
        oCards.Add(oCard)
        oCards.Save()
        Return oCard
    End Function

    ''' <summary>
    ''' Reloads the whole list from disk on every call, so it returns what was saved, not what an
    ''' earlier instance holds in memory.
    ''' </summary>
    Private Function Card(ByVal Key As String) As C_Credit_Card
        Return New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(Key)
    End Function

    ''' <summary>
    ''' Builds a transaction without adding it anywhere. The sign is kept exactly as given, so
    ''' refunds and payments must be passed in as negative amounts.
    ''' </summary>
    Private Shared Function Tran(ByVal Type As LedgerTransType, ByVal Amount As Decimal, ByVal TranDate As Date, Optional ByVal Description As String = "x") As C_Credit_Cards_Transaction
        Dim oTran As New C_Credit_Cards_Transaction
        oTran.TransType = Type
        oTran.Amount = Amount
        oTran.TransactionDate = TranDate
        oTran.Description = Description
        Return oTran
    End Function

    ''' <summary>The main window, not shown, with the projection's first payment column.</summary>
    Private Shared Function MainWindow() As F_MDIMain
        ' Stored in the shared moF_MDIMain, which Dispose later disposes.
        moF_MDIMain = New F_MDIMain
        Dim oProjection As ListView = Ctl(Of ListView)(moF_MDIMain, "lvwProjection_Projection")
        ' The projection is left with exactly two columns: "Item" and one payment column dated
        ' today.
        oProjection.Columns.Clear()
        oProjection.Columns.Add("Item")
        oProjection.Columns.Add(Today.ToShortDateString)
        Return moF_MDIMain
    End Function

    Private Shared Function Ctl(Of T As Control)(ByVal TheForm As Form, ByVal Name As String) As T
        ' Find with True also searches nested containers, and the first match wins. A missing name
        ' throws IndexOutOfRangeException; a control of another type throws InvalidCastException.
        Return DirectCast(TheForm.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Raises Click as a user click does (picture boxes have no PerformClick).</summary>
    Private Shared Sub Click(ByVal TheControl As Control)
        ' The protected method is looked up on Control and invoked on the given control, so any
        ' override runs. Click handlers therefore run synchronously before this call returns.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(TheControl, {EventArgs.Empty})
    End Sub

    Private Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        ' Searches the runtime type's non-public instance methods by name only: an overloaded name
        ' throws AmbiguousMatchException, and a missing one gives Nothing, which fails at Invoke.
        ' Event handlers need both sender and e in Args.
        Return Target.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ''' <summary>
    ''' Answers the modal dialogs a step opens, in order: each answer waits for a visible form
    ''' that it matches (a message box by its button, or a form by type) and acts on it.
    ''' </summary>
    Private Class Answers
        ''' <summary>
        ''' Each pair holds a matcher (Key) and an action (Value). Only the head of the queue is
        ''' ever tried, so dialogs are answered strictly in the order they were queued.
        ''' </summary>
        Private ReadOnly moSteps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, including inside the message loop that a
        ''' modal dialog runs. This is how answers reach a dialog while the test's own call is
        ''' blocked.
        ''' </summary>
        Private WithEvents moTimer As New Timer With {.Interval = 30}
        ''' <summary>
        ''' Holds every instance created since the last StopAll, so that Dispose can reach timers
        ''' whose steps a failed test never used up.
        ''' </summary>
        Private Shared ReadOnly moLive As New List(Of Answers)

        Public Sub New()
            moLive.Add(Me)
        End Sub

        ''' <summary>Unanswered steps of a failed test must not answer the next test's dialogs.</summary>
        Public Shared Sub StopAll()
            ' Each timer is stopped and disposed, and the list is emptied. The instances are not
            ' used again after this.
            For Each oAnswers As Answers In moLive
                oAnswers.moTimer.Stop()
                oAnswers.moTimer.Dispose()
            Next
            moLive.Clear()
        End Sub

        ''' <summary>
        ''' Starting a timer that is already running has no effect, so several steps can be queued
        ''' in a row.
        ''' </summary>
        Public Sub [Then](ByVal Match As Func(Of Form, Boolean), ByVal Act As Action(Of Form))
            moSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Match, Act))
            moTimer.Start()
        End Sub

        Public Sub Box(ByVal ButtonText As String)
            ' Matches any form whose type name contains "MessageBox". Mnemonic ampersands are
            ' removed before comparing, so "&No" matches "No". If no button matches, nothing is
            ' clicked, but the step has still been used up.
            [Then](Function(f) f.GetType.Name.Contains("MessageBox"),
                   Sub(f)
                       For Each b As Button In AllControls(f).OfType(Of Button)()
                           If b.Text.Replace("&", "") = ButtonText Then b.PerformClick() : Exit Sub
                       Next
                   End Sub)
        End Sub

        Public Sub Form(Of T As Form)(ByVal Act As Action(Of T))
            ' TypeOf also matches subclasses of T. Act must close the dialog itself, through a
            ' button or DialogResult; otherwise the blocked modal call never returns.
            [Then](Function(f) TypeOf f Is T, Sub(f) Act(DirectCast(f, T)))
        End Sub

        ''' <summary>
        ''' Walks depth-first, listing each control before its children, so controls nested at any
        ''' depth are included.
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
            ' An empty queue stops the timer; the next call to Then starts it again.
            If moSteps.Count = 0 Then moTimer.Stop() : Exit Sub
            Dim oStep = moSteps.Peek
            ' ToArray takes a snapshot, because an action may open or close forms while the loop
            ' runs.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                ' Only a visible modal form can answer a step, and at most one step is answered
                ' per tick.
                If f.Visible AndAlso f.Modal AndAlso oStep.Key(f) Then
                    ' Dequeued before the action runs. The action may open a further modal dialog
                    ' that blocks inside Invoke; the next tick must then try the next step, not
                    ' this one again.
                    moSteps.Dequeue()
                    oStep.Value.Invoke(f)
                    Exit For
                End If
            Next
        End Sub
    End Class
#End Region

#Region "Jobs"
    <Fact>
    Public Sub AddCard_SavesTheCardWithItsLedger()
        ' In NewEvent mode, OK creates a new card from the form's fields.
        Dim oForm As New F_Credit_Card
        oForm.Mode = EventMode.NewEvent
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtCardName").Text = "Visa"
        Ctl(Of NumericUpDown)(oForm, "nudClosingDay").Value = 5
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        ' The folder started empty, so the only saved card is the one just added.
        Dim oCard As C_Credit_Card = New C_Credit_Cards(gtApp_Credit_Card_Path).Item(0)
        Assert.Equal("Visa", oCard.CardName)
        Assert.Equal(5, oCard.StatementClosingDay)
        ' The flag stays set until a statement is entered; the NewCardStatement test checks that
        ' it is then cleared.
        Assert.True(oCard.NewCard)
        ' The card's ledger is found through its ParentKey, which equals the card's Key.
        Assert.NotNull(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(oCard.Key))
    End Sub

    <Fact>
    Public Sub EditCard_KeepsThePlasticCardNumberCoded()
        Dim tKey As String = NewCard("Visa").Key
        Dim oForm As New F_Credit_Card
        oForm.Mode = EventMode.EditEvent
        oForm.CreditCardKey = tKey
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtCardName").Text = "Gold"
        Ctl(Of TextBox)(oForm, "txtAccountNumber").Text = "4111 2222"
        Ctl(Of TextBox)(oForm, "txtNameOnCard").Text = "A Person"
        ' btnAddCard turns the three boxes into one card item before OK saves the card.
        Ctl(Of Button)(oForm, "btnAddCard").PerformClick()
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oCard As C_Credit_Card = Card(tKey)
        Assert.Equal("Gold", oCard.CardName)
        Assert.Equal(1, oCard.CardCount)
        ' The stored account number differs from the typed one, but C_Decrypt turns it back into
        ' the typed text.
        Assert.NotEqual("4111 2222", oCard.CardItem(0).AccountNumber)
        Assert.Equal("4111 2222", New C_Decrypt(oCard.CardItem(0).AccountNumber).PlainText)
    End Sub

    <Fact>
    Public Sub DeleteCard_RemovesItsLedgerAndActivity()
        Dim oCard As C_Credit_Card = NewCard("Visa")
        ' AddTransaction writes the card's activity file directly, which the next line checks.
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 10D, Today))
        Assert.True(File.Exists(oCard.TransactionsFilePath))

        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' IndexOf takes the card's key, not the card object.
        oCards.RemoveAt(oCards.IndexOf(oCard.Key))
        oCards.Save()

        Assert.Equal(0, New C_Credit_Cards(gtApp_Credit_Card_Path).Count)
        ' Removing and saving the card also deletes its activity file and its ledger.
        Assert.False(File.Exists(oCard.TransactionsFilePath))
        Assert.Null(New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(oCard.Key))
    End Sub

    <Fact>
    Public Sub ReorderCards_SavesTheNewOrder()
        NewCard("First")
        NewCard("Second")
        ' The answers are queued before ShowDialog, because that call blocks until the reorder
        ' form closes.
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_Credit_Card_Reorder)(Sub(f)
                                                     ' Selecting the first row and moving it down swaps
                                                     ' the two cards.
                                                     Ctl(Of ListView)(f, "lvwCreditCards").Items(0).Selected = True
                                                     Click(Ctl(Of PictureBox)(f, "picDown"))
                                                     ' After this tick, so that a prompt it raised could be answered.
                                                     f.BeginInvoke(New Action(AddressOf Ctl(Of Button)(f, "btnOK").PerformClick))
                                                 End Sub)
        ' OK saves without asking; were "Save changes?" asked, No would drop the new order.
        oAnswers.Box("No")
        ' VB cannot begin a statement with New, hence Call. If the "No" step is never needed,
        ' StopAll drops it in Dispose.
        Call New F_Credit_Card_Reorder().ShowDialog()

        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' "First" has moved below "Second".
        Assert.Equal({"Second", "First"}, oCards.Items.Select(Function(x) x.CardName).ToArray)
    End Sub

    <Fact>
    Public Sub ListAllCards_ShowsTheUnbalancedAmountOfEachActiveCard()
        ' The second card is made inactive, so the list should leave it out.
        Dim oCard As C_Credit_Card = NewCard("Visa")
        NewCard("Off")
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' Cards keep the order they were added in, so Item(1) is "Off".
        oCards.Item(1).Active = False
        Dim oStmt As New C_Credit_Cards_Statement
        oStmt.ClosingDate = Today.AddDays(-5)
        oStmt.PaymentDueDate = Today.AddDays(20)
        oStmt.NewBalance = 500D
        ' The statement closed five days ago with a balance of 500.00; the 100.00 charge today
        ' falls after its closing date.
        oCards.Item(0).AddStatement(oStmt)
        oCards.Save()
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 100D, Today))

        Dim oForm As New F_Credit_Card_Payments
        ' Set before Show, because the list is filled when the form opens.
        oForm.BillStartDate = Today
        oForm.Show()

        Dim oList As ListView = Ctl(Of ListView)(oForm, "lvwCards")
        ' One row: the inactive card is left out.
        Assert.Equal(1, oList.Items.Count)
        ' The sub-items hold the statement balance 500.00, the new charge 100.00 and their sum 500
        ' + 100 = 600.00.
        Assert.Equal("500.00", oList.Items(0).SubItems(5).Text)
        Assert.Equal("100.00", oList.Items(0).SubItems(7).Text)
        Assert.Equal("600.00", oList.Items(0).SubItems(10).Text)
    End Sub

    <Fact>
    Public Sub CardActivity_AddsATransactionEnteredByHand()
        Dim tKey As String = NewCard("Visa").Key
        Dim oForm As New F_Credit_Card_Activity
        oForm.CreditCardKey = tKey
        oForm.Show()

        ' Queued before picNew is clicked, because the click opens the transaction dialog modally.
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_Credit_Card_Transaction)(
            Sub(f)
                Ctl(Of TextBox)(f, "txtDescription").Text = "Groceries"
                Ctl(Of TextBox)(f, "txtAmount").Text = "25"
                Ctl(Of Button)(f, "btnMoveMoney").PerformClick()
            End Sub)
        Click(Ctl(Of PictureBox)(oForm, "picNew"))
        ' OK saves the activity; NewActivity below is read from a fresh load.
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oNew As List(Of C_Credit_Cards_Transaction) = Card(tKey).NewActivity
        Assert.Equal(1, oNew.Count)
        Assert.Equal("Groceries", oNew(0).Description)
        Assert.Equal(25D, oNew(0).Amount)
        ' A charge counts toward NewCharges.
        Assert.Equal(25D, Card(tKey).NewActivityAmount.NewCharges)
    End Sub

    <Fact>
    Public Sub CardActivity_EditsATransaction()
        Dim oCard As C_Credit_Card = NewCard("Visa")
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 25D, Today, "Fuel"))
        Dim oForm As New F_Credit_Card_Activity
        oForm.CreditCardKey = oCard.Key
        oForm.Show()
        ' The only row is selected, so picEdit opens it for editing.
        Ctl(Of ListView)(oForm, "lvwActivity").Items(0).Selected = True

        Dim oAnswers As New Answers
        oAnswers.Form(Of F_Credit_Card_Transaction)(
            Sub(f)
                Ctl(Of TextBox)(f, "txtAmount").Text = "30"
                Ctl(Of Button)(f, "btnMoveMoney").PerformClick()
            End Sub)
        Click(Ctl(Of PictureBox)(oForm, "picEdit"))
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oNew As List(Of C_Credit_Cards_Transaction) = Card(oCard.Key).NewActivity
        ' Still one row and the description is unchanged, so the edit replaced the transaction
        ' instead of adding one.
        Assert.Equal(1, oNew.Count)
        Assert.Equal("Fuel", oNew(0).Description)
        Assert.Equal(30D, oNew(0).Amount)
    End Sub

    <Fact>
    Public Sub CardActivity_MovingATransactionLeavesTheOtherRowsListed()
        Dim oCard As C_Credit_Card = NewCard("Visa")
        ' A second card is needed as the target of the move.
        NewCard("Gold")
        For Each cAmount As Decimal In {1D, 2D, 3D, 4D}
            oCard.AddTransaction(Tran(LedgerTransType.Charge, cAmount, Today))
        Next
        Dim oForm As New F_Credit_Card_Activity
        ' A hidden main window is supplied as CallingForm.
        oForm.CallingForm = MainWindow()
        oForm.CreditCardKey = oCard.Key
        oForm.Show()
        Dim oList As ListView = Ctl(Of ListView)(oForm, "lvwActivity")
        oList.Items(0).Selected = True

        ' Two prompts are expected, answered in this order: OK first, then No.
        Dim oAnswers As New Answers
        oAnswers.Box("OK")
        oAnswers.Box("No")
        Ctl(Of Button)(oForm, "btnMove").PerformClick()

        Assert.Equal(3, oList.Items.Count)
        ' Four charges total 1 + 2 + 3 + 4 = 10; a remaining total of 9 shows that the moved row
        ' was the 1.00 charge.
        Assert.Equal(9D, Decimal.Parse(Ctl(Of TextBox)(oForm, "txtTotal").Text))
    End Sub

    ''' <summary>
    ''' A downloaded file is read through the card's column map; a row is matched to activity of the
    ''' same amount, and an unmatched row is added as a new transaction of its type (a credit is a
    ''' refund).
    ''' </summary>
    <Fact>
    Public Sub ImportDownloadedFile_AddsARowThroughTheColumnMap()
        Dim tCsv As String = mtFolder & "download.csv"
        ' The file has a header line, so data starts on row 2. The Shop row has a debit equal to
        ' an existing charge; the Cafe refund row has only a credit.
        File.WriteAllText(tCsv, "Date,Payee,Debit,Credit" & vbCrLf & "03/01/2026,Shop,12.50," & vbCrLf & "03/02/2026,Cafe refund,,4.00" & vbCrLf)
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        NewCard("Visa")
        ' Reloaded, because the earlier instance was read before the card was saved.
        oCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        With oCards.Item(0)
            .HasMap = True
            ' Column numbers count from 1: date 1, payee 2, debit 3, credit 4.
            .FirstRowOfData = 2
            .DateColumn = 1
            .DescriptionColumn = 2
            .DebitColumn = 3
            .CreditColumn = 4
        End With
        oCards.Save()
        Dim oCard As C_Credit_Card = oCards.Item(0)
        ' Added after Save, with the same amount and date as the file's Shop row, so that row has
        ' something to match.
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 12.5D, New Date(2026, 3, 1), "Shop"))

        Dim oForm As New F_Credit_Card_Activity
        oForm.CreditCardKey = oCard.Key
        oForm.Show()
        Dim oAnswers As New Answers
        ' Matches the open-file dialog by the start of its title.
        oAnswers.Then(Function(f) f.Text.StartsWith("Browse For Transaction File"),
                      Sub(f)
                          ' The file dialog's editable "File name" box.
                          Dim oName As ComboBox = Answers.AllControls(f).OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                          oName.Text = tCsv
                          Answers.AllControls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                      End Sub)
        ' btnOpen opens the browse dialog and blocks until the queued answer clicks Open.
        Ctl(Of Button)(oForm, "btnOpen").PerformClick()

        Dim oDownloads As ListView = Ctl(Of ListView)(oForm, "lvwTransactions")
        Assert.Equal(2, oDownloads.Items.Count)
        ' The matched pair is coloured alike; the unmatched row is not.
        Assert.Equal(Drawing.Color.LightSalmon, oDownloads.Items(0).SubItems(0).BackColor)
        Assert.Equal(Drawing.Color.LightSalmon, Ctl(Of ListView)(oForm, "lvwActivity").Items(0).SubItems(0).BackColor)
        Assert.NotEqual(Drawing.Color.LightSalmon, oDownloads.Items(1).SubItems(0).BackColor)

        ' The unmatched Cafe row is selected, and a confirmation is queued for the transaction
        ' dialog that AddDownloadTransaction opens.
        oDownloads.Items(1).Selected = True
        oAnswers.Form(Of F_Credit_Card_Transaction)(Sub(f) Ctl(Of Button)(f, "btnMoveMoney").PerformClick())
        CallPrivate(oForm, "AddDownloadTransaction")
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oCafe As C_Credit_Cards_Transaction = Card(oCard.Key).NewActivity.Single(Function(x) x.Description = "Cafe refund")
        ' A value in the credit column is stored as a negative Refund.
        Assert.Equal(-4D, oCafe.Amount)
        Assert.Equal(LedgerTransType.Refund, oCafe.TransType)
        Assert.Equal(New Date(2026, 3, 2), oCafe.TransactionDate)
    End Sub

    <Fact>
    Public Sub Reconcile_PutsTheCheckedActivityAndTheFinanceChargesOnTheStatement()
        Dim oCard As C_Credit_Card = NewCard("Visa")
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 100D, Today.AddDays(-3), "Shop"))
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 40D, Today.AddDays(-2), "Later"))
        Dim oForm As New F_Credit_Card_Reconcile
        oForm.CreditCardKey = oCard.Key
        oForm.Show()
        Dim oActivity As ListView = Ctl(Of ListView)(oForm, "lvwActivity")
        ' The first row, "Shop", is ticked by hand through the private ClearSelectedItem.
        oActivity.Items(0).Selected = True
        CallPrivate(oForm, "ClearSelectedItem")
        Ctl(Of DateTimePicker)(oForm, "dtpClosingDate").Value = Today
        Ctl(Of DateTimePicker)(oForm, "dtpPaymentDue").Value = Today.AddDays(25)
        Ctl(Of TextBox)(oForm, "txtPreviousBalance").Text = "0.00"
        Ctl(Of TextBox)(oForm, "txtInterestCharged").Text = "2.00"
        Ctl(Of TextBox)(oForm, "txtFeesCharged").Text = "0.00"
        ' The figures agree: 0.00 previous + 100.00 ticked + 2.00 interest + 0.00 fees = 102.00.
        Ctl(Of TextBox)(oForm, "txtNewBalance").Text = "102.00"
        CallPrivate(oForm, "CalculateDifference")

        Dim oAnswers As New Answers
        ' A "Yes" is queued for the prompt that SavedOK raises.
        oAnswers.Box("Yes")
        Assert.True(CBool(CallPrivate(oForm, "SavedOK")))

        Dim oSaved As C_Credit_Card = Card(oCard.Key)
        Assert.Equal(1, oSaved.StatementCount)
        Assert.Equal(102D, oSaved.LastStatement.NewBalance)
        Dim oOnStatement As List(Of C_Credit_Cards_Transaction) = oSaved.StatementActivity(oSaved.LastStatement.Key)
        Assert.Equal({"Interest", "Shop"}, oOnStatement.Select(Function(x) x.Description).OrderBy(Function(x) x).ToArray)
        ' The interest typed in becomes a FinanceCharge transaction on the statement.
        Assert.Equal(LedgerTransType.FinanceCharge, oOnStatement.Single(Function(x) x.Description = "Interest").TransType)
        ' The unticked "Later" charge stays as new activity.
        Assert.Equal("Later", oSaved.NewActivity.Single.Description)
    End Sub

    ''' <summary>
    ''' A downloaded row ticks one activity row of its amount, from the bottom; a row already ticked
    ''' by hand stays ticked, and a used row is not matched again (not even by an amount of -1.00).
    ''' </summary>
    <Fact>
    Public Sub Reconcile_ADownloadedFileTicksEachMatchingRowOnce()
        Dim tCsv As String = mtFolder & "download.csv"
        ' A single signed amount column is mapped as the debit column. The -12.50 and -20.00 rows
        ' match the two charges by amount; the 1.00 row matches neither.
        File.WriteAllText(tCsv, "Date,Payee,Amount" & vbCrLf & "03/01/2026,Credit,1.00" & vbCrLf & "03/02/2026,Shop,-12.50" & vbCrLf & "03/03/2026,Fuel,-20.00" & vbCrLf)
        NewCard("Visa")
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        With oCards.Item(0)
            .HasMap = True
            .FirstRowOfData = 2
            .DateColumn = 1
            .DescriptionColumn = 2
            .DebitColumn = 3
        End With
        oCards.Save()
        Dim oCard As C_Credit_Card = oCards.Item(0)
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 12.5D, Today.AddDays(-3), "Shop"))
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 20D, Today.AddDays(-2), "Fuel"))
        Dim oForm As New F_Credit_Card_Reconcile
        oForm.CreditCardKey = oCard.Key
        oForm.Show()
        Dim oActivity As ListView = Ctl(Of ListView)(oForm, "lvwActivity")
        ' Row 1 is ticked by hand before the import; it must still be ticked after the matching
        ' row in the file is read.
        oActivity.Items(1).Selected = True
        CallPrivate(oForm, "ClearSelectedItem")

        Dim oAnswers As New Answers
        oAnswers.Then(Function(f) f.Text.StartsWith("Browse For Transaction File"),
                      Sub(f)
                          Dim oName As ComboBox = Answers.AllControls(f).OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                          oName.Text = tCsv
                          Answers.AllControls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                      End Sub)
        Ctl(Of Button)(oForm, "btnOpen").PerformClick()

        ' Sub-item 5 holds the tick mark "X", and both rows carry it exactly once.
        Assert.Equal({"X", "X"}, oActivity.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(5).Text).ToArray)
    End Sub

    <Fact>
    Public Sub StatementDates_ListsStatementsLatestFirst()
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        NewCard("Visa")
        oCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        For Each tDay As Integer In {1, 2}
            Dim oStmt As New C_Credit_Cards_Statement
            oStmt.ClosingDate = New Date(2026, tDay, 5)
            oStmt.PaymentDueDate = New Date(2026, tDay, 28)
            ' The January statement gets 100.00 and the February one 200.00.
            oStmt.NewBalance = tDay * 100D
            oCards.Item(0).AddStatement(oStmt)
        Next
        oCards.Save()

        Dim oForm As New F_Credit_Card_Statements
        oForm.CreditCardKey = oCards.Item(0).Key
        oForm.Show()
        Dim oList As ListView = Ctl(Of ListView)(oForm, "lvwStatements")
        Assert.Equal(2, oList.Items.Count)
        ' The February statement comes first, with its balance of 200.00.
        Assert.Equal(New Date(2026, 2, 5).ToShortDateString, oList.Items(0).Text)
        Assert.Equal("200.00", oList.Items(0).SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub NewCardStatement_StartsReconcilingFromTheEnteredStatement()
        Dim tKey As String = NewCard("Visa").Key
        Dim oForm As New F_Credit_Card_Has_Statement
        oForm.CreditCardKey = tKey
        oForm.Show()
        ' Choosing the existing-statement option makes the form use the dates and balance typed
        ' below.
        Ctl(Of RadioButton)(oForm, "rdoHasStatement").Checked = True
        Ctl(Of DateTimePicker)(oForm, "dtpClosingDate").Value = Today.AddDays(-10)
        Ctl(Of DateTimePicker)(oForm, "dtpPaymentDue").Value = Today.AddDays(15)
        Ctl(Of TextBox)(oForm, "txtNewBalance").Text = "320.00"
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Assert.False(oForm.UserCancelled)
        Dim oCard As C_Credit_Card = Card(tKey)
        ' Entering a statement clears the NewCard flag that AddCard left set.
        Assert.False(oCard.NewCard)
        Assert.Equal(320D, oCard.GetLastStatementNewBalance)
    End Sub

    <Fact>
    Public Sub Amortize_SchedulesMonthlyPaymentsAndMarksTheCard()
        Dim oCard As C_Credit_Card = NewCard("Visa")
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 1000D, Today))
        Dim oForm As New F_Credit_Card_Amortize
        oForm.CreditCardKey = oCard.Key
        oForm.BillStartDate = Today
        oForm.CallingForm = MainWindow()
        oForm.Show()
        ' No statement and one 1000.00 charge leave the whole 1000.00 uncovered.
        Assert.Equal(1000D, Decimal.Parse(Ctl(Of TextBox)(oForm, "txtUncovered").Text))
        ' Shown is raised through the message queue after Show returns, so the test calls the
        ' handler itself before filling in the fields.
        CallPrivate(oForm, "F_Credit_Card_Amortize_Shown", oForm, EventArgs.Empty)
        Ctl(Of RadioButton)(oForm, "rdoNumberOfPayments").Checked = True
        Ctl(Of TextBox)(oForm, "txtRate").Text = "12"
        Ctl(Of TextBox)(oForm, "txtNumberOfPayments").Text = "12"
        CallPrivate(oForm, "DoCalculation")
        ' 1000 × 0.01 / (1 − 1.01^−12) = 88.85.
        Assert.Equal("88.85", Ctl(Of TextBox)(oForm, "txtResultingPayment").Text)

        Dim oAnswers As New Answers
        ' Queued before btnApply, which raises a message that must be answered with OK.
        oAnswers.Box("OK")
        Ctl(Of Button)(oForm, "btnApply").PerformClick()

        Dim oSaved As C_Credit_Card = Card(oCard.Key)
        Assert.True(oSaved.Amortized)
        Assert.Equal(12, oSaved.PaymentCount)
        ' Twelve payments of 88.85 total 1066.20.
        Assert.Equal(88.85D * 12, oSaved.ScheduledPaymentsAmount)
        ' The twelfth payment falls eleven months after today, so the first one is due today.
        Assert.Equal(Today.AddMonths(11), oSaved.PaymentItem(11).DueDate)
    End Sub

    <Fact>
    Public Sub Amortize_UncoveredIsTheStatementBalanceLessPaymentsMadePlusNewCharges()
        NewCard("Visa")
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' A statement that closed ten days ago with a balance of 500.00.
        oCards.Item(0).AddStatement(New C_Credit_Cards_Statement With {.ClosingDate = Today.AddDays(-10), .PaymentDueDate = Today.AddDays(15), .NewBalance = 500D})
        ' Paid five days ago, which is after the closing date, so it counts as a payment made.
        Dim oPaid As New C_Unscheduled_Payment With {.DueDate = Today.AddDays(-5), .Amount = 200D, .Description = "p"}
        oPaid.DatePaid = Today.AddDays(-5)
        oCards.Item(0).AddPayment(oPaid)
        oCards.Save()
        Dim oCard As C_Credit_Card = oCards.Item(0)
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 100D, Today))
        Dim oForm As New F_Credit_Card_Amortize
        oForm.CreditCardKey = oCard.Key
        oForm.BillStartDate = Today
        oForm.CallingForm = MainWindow()
        oForm.Show()

        ' 500.00 statement − 200.00 paid + 100.00 new charge = 400.00.
        Assert.Equal(400D, Decimal.Parse(Ctl(Of TextBox)(oForm, "txtUncovered").Text))
    End Sub

    <Fact>
    Public Sub PaymentSchedule_ListsScheduledAndPaidPayments()
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        NewCard("Visa")
        oCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' One payment was paid two years ago; the other is due in ten days and is not paid.
        Dim oPaid As New C_Unscheduled_Payment With {.DueDate = Today.AddYears(-2), .Amount = 50D, .Description = "p"}
        oPaid.DatePaid = Today.AddYears(-2)
        oCards.Item(0).AddPayment(oPaid)
        oCards.Item(0).AddPayment(New C_Unscheduled_Payment With {.DueDate = Today.AddDays(10), .Amount = 75D, .Description = "s"})
        oCards.Save()

        Dim oForm As New F_Credit_Card_Payment_Schedule
        oForm.Key = oCards.Item(0).Key
        oForm.Show()
        Dim oList As ListView = Ctl(Of ListView)(oForm, "lvwPayments")
        Assert.Equal(2, oList.Items.Count)
        Assert.Equal("Paid", oList.Items(0).Group.Name)
        Assert.Equal("Scheduled", oList.Items(1).Group.Name)
        ' Sub-item 3 holds the unpaid payment's amount.
        Assert.Equal("75.00", oList.Items(1).SubItems(3).Text)
    End Sub

    <Fact>
    Public Sub PaymentSchedule_APaidRefundOpensWithItsAmountLocked()
        NewCard("Visa")
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' Paid today although it is due in ten days; the form lists it under "Refunds only".
        Dim oPaid As New C_Unscheduled_Payment With {.DueDate = Today.AddDays(10), .Amount = 50D, .Description = "r"}
        oPaid.DatePaid = Today
        oCards.Item(0).AddPayment(oPaid)
        oCards.Save()
        Dim oForm As New F_Credit_Card_Payment_Schedule
        oForm.Key = oCards.Item(0).Key
        oForm.Show()
        Assert.Equal("Refunds only", Ctl(Of ListView)(oForm, "lvwPayments").Items(0).Group.Name)

        ' Starts as True, so the assertion below passes only if the dialog was actually answered.
        Dim bAmountEnabled As Boolean = True
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_Unscheduled_Payment)(Sub(f)
                                                    bAmountEnabled = Ctl(Of TextBox)(f, "txtAmount").Enabled
                                                    ' Setting DialogResult closes the modal dialog,
                                                    ' which lets the click return.
                                                    f.DialogResult = DialogResult.Cancel
                                                End Sub)
        Click(Ctl(Of PictureBox)(oForm, "picEdit"))

        Assert.False(bAmountEnabled)
    End Sub

    <Fact>
    Public Sub CompanyAndCardInfo_AreSavedAndListed()
        Dim tKey As String = NewCard("Visa").Key
        Dim oForm As New F_Credit_Card_Company_Info
        oForm.CreditCardKey = tKey
        oForm.Show()
        Ctl(Of TextBox)(oForm, "txtCompanyName").Text = "Bank"
        Ctl(Of TextBox)(oForm, "txtPassword").Text = "secret"
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oCard As C_Credit_Card = Card(tKey)
        Assert.Equal("Bank", oCard.CompanyName)
        ' The password is stored encrypted and decrypts back to the text typed in.
        Assert.Equal("secret", New C_Decrypt(oCard.Password).PlainText)

        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' The account number is saved encrypted; the info form shows it decrypted.
        oCards.Item(0).AddCard(New C_Credit_Cards_Card With {.AccountNumber = New C_Encrypt("4111").EncryptedText, .NameOnCard = "A Person"})
        oCards.Save()
        Dim oInfo As New F_Credit_Card_Cards_Info
        oInfo.CreditCardKey = tKey
        oInfo.Show()
        Dim oList As ListView = Ctl(Of ListView)(oInfo, "lvwCards")
        Assert.Equal("4111", oList.Items(0).Text)
        Assert.Equal("A Person", oList.Items(0).SubItems(3).Text)
    End Sub

    <Fact>
    Public Sub CardPayments_ChecklistShowsTheBillsChargedAndIsClearedOnClose()
        NewCard("Visa")
        Dim oPaid As New C_Pay_Bills_Credit_Cards(gtApp_Pay_Bills_CC_Path)
        oPaid.Add(New C_Pay_Bills_Credit_Card With {.CardName = "Visa", .BillName = "Water", .DueDate = Today, .Amount = 30D, .AutoPayment = True})
        oPaid.Save()

        Dim oForm As New F_Credit_Card_Payments
        oForm.BillStartDate = Today
        oForm.Show()
        ' The checklist opens without blocking, so the test finds it among the open forms and goes
        ' on.
        Click(Ctl(Of PictureBox)(oForm, "picChecklist"))
        Dim oChecklist As F_Credit_Card_Charged_Payments = Application.OpenForms.OfType(Of F_Credit_Card_Charged_Payments).Single
        Dim oRow As ListViewItem = Ctl(Of ListView)(oChecklist, "lvwCards").Items(0)
        ' The row reads: card name, bill name, due date, "Yes" for the automatic payment, and the
        ' amount.
        Assert.Equal({"Visa", "Water", Today.ToShortDateString, "Yes", "30.00"}, oRow.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text).ToArray)

        ' Closing the payments form empties the saved pay-bills list.
        oForm.Close()
        Assert.Equal(0, New C_Pay_Bills_Credit_Cards(gtApp_Pay_Bills_CC_Path).Count)
    End Sub

    <Fact>
    Public Sub Ledger_OpensOnTheCardLedger()
        Dim oCard As C_Credit_Card = NewCard("Visa")
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim oLedger As C_Ledger = oLedgers.ItemByParentKey(oCard.Key)
        oLedger.AddTransaction(New C_Ledgers_Transaction With {.Amount = 40D, .TransType = LedgerTransType.Add, .TransactionDate = Today, .Description = "Set aside"})
        oLedgers.Save()
        ' Adding 40.00 to the card's ledger shows up as the card's LedgerBalance.
        Assert.Equal(40D, Card(oCard.Key).LedgerBalance)

        Dim oForm As New F_Ledgers
        oForm.RowKey = oCard.Key
        oForm.Show()
        Dim oList As ListView = Ctl(Of ListView)(oForm, "lvwLedgers")
        ' With RowKey set to the card's key, the card's ledger row is selected; its Tag holds the
        ' ledger's Key.
        Assert.Equal(oLedger.Key, oList.SelectedItems(0).Tag.ToString)
        Assert.Contains("Visa", oList.SelectedItems(0).Text)
    End Sub

    <Fact>
    Public Sub LinkToSaving_TakesTheSavingOutOfTheUnlinkedOnes()
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        Dim oSaving As New C_Saving
        oSavings.Add(oSaving, True)
        oSavings.Save()
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        NewCard("Visa")
        oCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' The card is linked to the saving by the saving's key and the Savings ledger type.
        oCards.Item(0).LinkLedgerKey = oSaving.Key
        oCards.Item(0).LinkLedgerType = LedgerType.Savings
        oCards.Save()

        ' Filled in by LedgerIsLinked with the key of the linked card.
        Dim tCardKey As String = String.Empty
        Assert.True(New C_Credit_Cards(gtApp_Credit_Card_Path).LedgerIsLinked(oSaving.Key, tCardKey))
        Assert.Equal(oCards.Item(0).Key, tCardKey)
        ' The only saving is now linked, so none is left unlinked.
        Assert.Empty(New C_Savings(gtApp_Savings_Path).UnlinkedItems)
    End Sub
#End Region

#Region "Rules"
    ''' <summary>
    ''' Charges, fees and finance charges add up; refunds (stored negative) count positive, toward
    ''' the last statement while its payment is not yet due, else by date.
    ''' </summary>
    <Fact>
    Public Sub NewActivity_TotalsChargesAndSplitsRefundsByTheLastStatement()
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        NewCard("Visa")
        oCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oCard As C_Credit_Card = oCards.Item(0)
        Dim oStmt As New C_Credit_Cards_Statement
        ' The last statement closed 40 days ago and was due 15 days ago, so its payment is already
        ' due.
        oStmt.ClosingDate = Today.AddDays(-40)
        oStmt.PaymentDueDate = Today.AddDays(-15)
        oCard.AddStatement(oStmt)
        oCards.Save()
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 100D, Today))
        oCard.AddTransaction(Tran(LedgerTransType.Fee, 5D, Today))
        oCard.AddTransaction(Tran(LedgerTransType.FinanceCharge, 3D, Today))
        oCard.AddTransaction(Tran(LedgerTransType.Refund, -10D, Today.AddDays(-45)))
        oCard.AddTransaction(Tran(LedgerTransType.Refund, -20D, Today))
        ' A payment is not counted in any of the three totals.
        oCard.AddTransaction(Tran(LedgerTransType.Payment, -50D, Today))

        Dim oNew As C_Credit_Cards_New_Activity = oCard.NewActivityAmount
        ' 100 charge + 5 fee + 3 finance charge = 108.
        Assert.Equal(108D, oNew.NewCharges)
        ' The refund dated 45 days ago, before the closing date, counts as 10 toward the last
        ' statement; the one made today counts as 20 toward the next.
        Assert.Equal(10D, oNew.RefundsLastStmt)
        Assert.Equal(20D, oNew.RefundsNextStmt)

        ' Changed in memory only; with it off, both refunds go to the next statement: 10 + 20 =
        ' 30.
        oCard.PostsRefundsAsPayments = False
        Assert.Equal(30D, oCard.NewActivityAmount.RefundsNextStmt)
    End Sub

    <Fact>
    Public Sub Statements_ArePaidOnTheirDueDateAndTheNextOneFollowsAMonthLater()
        Dim oDue As New C_Credit_Cards_Statement With {.ClosingDate = Today.AddDays(-25), .PaymentDueDate = Today}
        Dim oNotDue As New C_Credit_Cards_Statement With {.ClosingDate = Today.AddDays(-24), .PaymentDueDate = Today.AddDays(1)}
        ' A statement counts as paid from its due date on: due today counts, due tomorrow does
        ' not.
        Assert.True(oDue.HasBeenPaid)
        Assert.False(oNotDue.HasBeenPaid)

        Dim oCard As New C_Credit_Card With {.PaymentDueDay = 25}
        oCard.AddStatement(New C_Credit_Cards_Statement With {.ClosingDate = New Date(2026, 1, 31), .PaymentDueDate = New Date(2026, 2, 25)})
        ' January 31 plus one month is February 28, because 2026 is not a leap year.
        Assert.Equal(New Date(2026, 2, 28), oCard.GetMostRecentClosingDate.BaseDate.Date)
        ' The next due date is the card's PaymentDueDay, 25, in the month after February.
        Assert.Equal(New Date(2026, 3, 25), oCard.GetNextPaymentDueDate.BaseDate.Date)
    End Sub

    ''' <summary>
    ''' Only paid payments due on or after the closing date count as made; unpaid ones are the
    ''' scheduled amount.
    ''' </summary>
    <Fact>
    Public Sub Balances_PaymentsMadeAndScheduledAreKeptApart()
        Dim oCard As New C_Credit_Card
        Dim oBefore As New C_Unscheduled_Payment With {.DueDate = New Date(2026, 1, 1), .Amount = 10D}
        oBefore.DatePaid = New Date(2026, 1, 1)
        Dim oAfter As New C_Unscheduled_Payment With {.DueDate = New Date(2026, 2, 10), .Amount = 20D}
        oAfter.DatePaid = New Date(2026, 2, 10)
        oCard.AddPayment(oBefore)
        oCard.AddPayment(oAfter)
        oCard.AddPayment(New C_Unscheduled_Payment With {.DueDate = New Date(2026, 3, 10), .Amount = 40D})

        ' With a closing date of February 1, the payment made on January 1 is excluded and the one
        ' on February 10 counts: 20.
        Assert.Equal(20D, oCard.PaymentsMade(New Date(2026, 2, 1)))
        ' Only the unpaid 40.00 is scheduled; the paid 10.00 and 20.00 are left out.
        Assert.Equal(40D, oCard.ScheduledPaymentsAmount)
    End Sub

    ''' <summary>
    ''' An activity file that can no longer be read (cut short) is left as it is by the next save.
    ''' </summary>
    <Fact>
    Public Sub Transactions_AnUnreadableActivityFileIsNotReplacedOnSave()
        Dim oCard As C_Credit_Card = NewCard("Visa")
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 10D, Today, "Kept"))
        Dim tCut As String = File.ReadAllText(oCard.TransactionsFilePath)
        ' Integer division keeps the first half: 901 characters keep 450.
        tCut = tCut.Substring(0, tCut.Length \ 2)
        File.WriteAllText(oCard.TransactionsFilePath, tCut)

        oCard.AddTransaction(Tran(LedgerTransType.Charge, 5D, Today))

        ' The cut text is still there byte for byte, so the second AddTransaction did not rewrite
        ' the file.
        Assert.Equal(tCut, File.ReadAllText(oCard.TransactionsFilePath))
    End Sub

    <Fact>
    Public Sub Transaction_RefundsAndPaymentsAreEnteredAsNegativeAmounts()
        Dim tKey As String = NewCard("Visa").Key
        Dim oForm As New F_Credit_Card_Transaction
        oForm.CreditCardKey = tKey
        oForm.Mode = EventMode.NewEvent
        oForm.TransactionType = LedgerTransType.Refund
        ' The refund amount is given as a positive figure.
        oForm.TransactionAmount = "15.00"
        oForm.TransactionDescription = "Return"
        oForm.Show()
        Dim oAmount As TextBox = Ctl(Of TextBox)(oForm, "txtAmount")
        ' The form is not shown modally, yet the button still sets DialogResult, which is checked
        ' below.
        Ctl(Of Button)(oForm, "btnMoveMoney").PerformClick()

        Assert.Equal(DialogResult.OK, oForm.DialogResult)
        Assert.Equal(-15D, Decimal.Parse(oAmount.Text))
    End Sub

    <Fact>
    Public Sub MoveTransaction_MakesItNewActivityOfTheOtherCard()
        Dim oFrom As C_Credit_Card = NewCard("Visa")
        Dim oTo As C_Credit_Card = NewCard("Gold")
        Dim oTran As C_Credit_Cards_Transaction = Tran(LedgerTransType.Charge, 9D, Today)
        ' The transaction is marked as belonging to a statement before the move.
        oTran.StatementKey = "S1"
        oFrom.AddTransaction(oTran)

        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        oCards.MoveTransaction(oFrom.Key, oTran.Key, oTo.Key)

        Assert.Empty(oFrom.AllActivity)
        ' On the target card it appears as new activity, whatever statement it had on the source
        ' card.
        Assert.Equal(9D, oTo.NewActivity.Single.Amount)
    End Sub

    ''' <summary>
    ''' The payoff schedule pays the uncovered amount in monthly payments; a short last payment is
    ''' given by the remaining balance.
    ''' </summary>
    <Fact>
    Public Sub PayoffSchedule_GivesTheNumberOfPaymentsAndTheShortLastOne()
        Dim oCard As C_Credit_Card = NewCard("Visa")
        oCard.AddTransaction(Tran(LedgerTransType.Charge, 1000D, Today))
        Dim oForm As New F_Credit_Card_Amortize
        oForm.CreditCardKey = oCard.Key
        oForm.BillStartDate = Today
        oForm.CallingForm = MainWindow()
        oForm.Show()
        CallPrivate(oForm, "F_Credit_Card_Amortize_Shown", oForm, EventArgs.Empty)
        ' This mode sets a payment amount and solves for the number of payments.
        Ctl(Of RadioButton)(oForm, "rdoPayment").Checked = True
        Ctl(Of TextBox)(oForm, "txtRate").Text = "12"
        Ctl(Of TextBox)(oForm, "txtPayment").Text = "100"
        CallPrivate(oForm, "DoCalculation")

        ' ln(100 / (100 − 10)) / ln 1.01 = 10.59 payments, shown as 11.
        Assert.Equal("11", Ctl(Of TextBox)(oForm, "txtResultingNumberOfPayments").Text)
        ' 1000 × 1.01^11 − 100 × (1.01^11 − 1) / 0.01 = 1115.67 − 1156.68 = −41.01, the amount by
        ' which eleven full payments would overpay.
        Assert.Equal("-41.01", Ctl(Of TextBox)(oForm, "txtResultingRemainingBalance").Text)
    End Sub
#End Region

End Class
