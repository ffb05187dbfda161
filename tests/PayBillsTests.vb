' Exercises the pay-bills dialog and three history forms end to end. The constructor builds a
' fresh budget folder, each test writes a payments file for the fixed pay date and opens a form
' the way the main window would, and then asserts on ledger balances, register entries and list
' rows. Modal dialogs that a step opens are answered by the nested Answers class, so each answer
' must be queued before the click or check that opens its dialog. Dispose closes every open form
' and deletes the folder so that no test sees another test's files.
Imports System.Reflection
Imports A_Real_Budget.M_Enums

''' <summary>
''' Pay bills and the pay-bills histories: one test a job through the program's forms, then the
''' rules of a payment (which rows start checked and must be checked, what a partial, linked or
''' card payment writes). Each test works in a fresh temp budget space.
''' </summary>
Public Class PayBillsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so each test gets its own uniquely
    ''' named folder under the temp path.
    ''' </summary>
    Private ReadOnly mtRoot As String = Path.Combine(Path.GetTempPath(), "arb_paybills_" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Fixed pay date, which matches the 20270301 in the payments file name; Post dates its
    ''' transactions ten days earlier so they fall before it.
    ''' </summary>
    Private Shared ReadOnly maPayDate As New Date(2027, 3, 1)

    ''' <summary>
    ''' The common path is set, with a trailing separator, before the path builders and INI readers
    ''' run. The current date is pinned to the pay date so the forms work in the same period as the
    ''' payments file.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(mtRoot)
        gtApp_Common_Path = mtRoot & Path.DirectorySeparatorChar
        Call New C_BuildPaths().BuildPrimaryPaths()
        GlobalINIValues.ReadDSKey()
        Call New C_BuildPaths().BuildDataPaths()
        LocalINIValues.ReadINI()
        goCurrentDate = New C_Date(maPayDate)
        gtSpendingMoneyName = "Spending money"
        gtDecimalPoint = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        gtGroupSeparator = Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator
        ' Creates the cushion and spending-money ledgers, then posts 1000 to the cushion, the
        ' starting balance behind every expected amount below.
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.Add(New C_Ledger With {.TypeOfLedger = LedgerType.Cushion, .ParentKey = strCUSHION_KEY})
        oLedgers.Add(New C_Ledger With {.TypeOfLedger = LedgerType.SpendingMoney, .ParentKey = strSPENDING_MONEY_KEY})
        oLedgers.Save()
        Post(strCUSHION_KEY, 1000D)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied to an array first because disposing a form removes it from
        ' OpenForms while the loop is still walking it.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            f.Dispose()
        Next
        ' Delete errors, such as a file still held open, are swallowed so cleanup never fails a
        ' test.
        Try
            Directory.Delete(mtRoot, True)
        Catch ex As Exception
        End Try
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Searches the whole control tree by name; a missing name throws on the index and a wrong type
    ''' throws on the cast.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(ByVal TheForm As Form, ByVal Name As String) As T
        Return DirectCast(TheForm.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>
    ''' Runs a non-public instance method by reflection; PayBills uses it to run the dialog's Shown
    ''' handler directly.
    ''' </summary>
    Private Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ''' <summary>
    ''' Reloads the ledgers from disk so the balance reflects what the forms saved, not objects held
    ''' in memory.
    ''' </summary>
    Private Shared Function Balance(ByVal ParentKey As String) As Decimal
        Return New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(ParentKey).CurrentBalance
    End Function

    ''' <summary>
    ''' Loads, adds an Add transaction of the amount and saves, so the funds are on disk before any
    ''' form opens.
    ''' </summary>
    Private Shared Sub Post(ByVal ParentKey As String, ByVal Amount As Decimal)
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.ItemByParentKey(ParentKey).AddTransaction(New C_Ledgers_Transaction With {.Amount = Amount, .TransType = LedgerTransType.Add, .TransactionDate = maPayDate.AddDays(-10), .Description = "Test"})
        oLedgers.Save()
    End Sub

    ''' <summary>
    ''' Returns the saved bill so tests can use its Key as a ledger parent key and as the payment's
    ''' object key.
    ''' </summary>
    Private Shared Function NewBill(ByVal Name As String, ByVal HowIsPaid As HowPaid) As C_Bill
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oBill As New C_Bill With {.Name = Name, .HowIsPaid = HowIsPaid}
        oBills.Add(oBill, True)
        oBills.Save()
        Return oBill
    End Function

    Private Shared Function PaymentsFilePath() As String
        Return gtApp_Data_Folder & "IncComp_payments_20270301.xml"
    End Function

    ''' <summary>The payments file for the pay date, written as the main window writes it.</summary>
    Private Shared Function PaymentsFile(ByVal ParamArray Payments() As C_Payment) As String
        Dim tPath As String = PaymentsFilePath()
        Dim oPayments As New C_Payments(tPath)
        For Each oPayment As C_Payment In Payments
            oPayments.Add(oPayment)
        Next
        oPayments.Save()
        Return tPath
    End Function

    ''' <summary>
    ''' Builds a monthly projected payment whose due date and projection sort date are both the pay
    ''' date.
    ''' </summary>
    Private Shared Function Payment(ByVal Group As ProjectionGroup, ByVal Name As String, ByVal ObjectKey As String, ByVal HowIsPaid As HowPaid, ByVal Amount As Decimal) As C_Payment
        Dim oPayment As New C_Payment
        Dim oDateMethods As New C_DateMethods
        With oPayment
            .ProjGroup = Group
            .Name = Name
            .ObjectKey = ObjectKey
            .HowIsPaid = HowIsPaid
            .ProjectedAmount = Amount
            .TypeOfPattern = PatternType.Monthly
            .DueDateSortDate = oDateMethods(maPayDate)
            .ProjectionDateSortDate = oDateMethods(maPayDate)
        End With
        Return oPayment
    End Function

    ''' <summary>The pay-bills dialog as the main window opens it, shown.</summary>
    Private Shared Function PayBills(ByVal FilePath As String) As F_Pay_Bills
        ' The file path, date text, available amount and outgo are all set before Show, and the
        ' Shown handler is then run with the form as sender, so the list loads from this file.
        Dim oForm As New F_Pay_Bills
        oForm.PaymentsFilePath = FilePath
        Ctl(Of TextBox)(oForm, "txtBillPayingDate").Text = maPayDate.ToShortDateString
        oForm.Available = 1000D
        oForm.Outgo = 0D
        oForm.Show()
        CallPrivate(oForm, "F_Pay_Bills_Shown", oForm, EventArgs.Empty)
        Return oForm
    End Function

    ''' <summary>
    ''' Matches on the second column; Single throws if the name is missing or repeated, so payee
    ''' names must be unique within a test.
    ''' </summary>
    Private Shared Function Row(ByVal TheForm As F_Pay_Bills, ByVal Name As String) As ListViewItem
        Return Ctl(Of ListView)(TheForm, "lvwPayments").Items.Cast(Of ListViewItem).Single(Function(x) x.SubItems(1).Text = Name)
    End Function

    ''' <summary>Checks a check row, giving its number.</summary>
    Private Shared Sub PayByCheck(ByVal TheForm As F_Pay_Bills, ByVal Name As String, ByVal CheckNumber As String)
        ' Checking a check row opens the modal check-number dialog, so the answer is queued first;
        ' the timer fills in the number and presses OK while the check is still in progress.
        Dim oAnswers As New Answers
        oAnswers.Form(Of F_Enter_Check_Number)(Sub(f)
                                                   Ctl(Of TextBox)(f, "txtCheckNumber").Text = CheckNumber
                                                   Ctl(Of Button)(f, "btnOK").PerformClick()
                                               End Sub)
        Row(TheForm, Name).Checked = True
    End Sub

    ''' <summary>Presses Done and records the payments.</summary>
    Private Shared Sub Done(ByVal TheForm As F_Pay_Bills)
        ' A Yes is queued for the confirmation box that OK raises before the payments are
        ' recorded.
        Dim oAnswers As New Answers
        oAnswers.Box("Yes")
        Ctl(Of Button)(TheForm, "btnOK").PerformClick()
    End Sub

    ''' <summary>
    ''' A fresh load from disk, so it shows the entries the dialog wrote.
    ''' </summary>
    Private Shared Function Register() As C_Transaction_Register_Entries
        Return New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
    End Function

    ''' <summary>
    ''' Answers the modal dialogs a step opens, in order: each answer waits for a visible form
    ''' that it matches (a message box by its button, or a form by type) and acts on it.
    ''' </summary>
    Private Class Answers
        ''' <summary>
        ''' Pairs of a match test and an action; only the head of the queue is tried, so answers are
        ''' used strictly in the order they were queued.
        ''' </summary>
        Private ReadOnly moSteps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, including inside a modal dialog's message
        ''' loop, which lets an answer run while the click that opened the dialog is still blocked.
        ''' </summary>
        Private WithEvents moTimer As New Timer With {.Interval = 30}

        ''' <summary>
        ''' Starts the timer on every enqueue; starting a timer that is already running leaves it
        ''' running.
        ''' </summary>
        Public Sub [Then](ByVal Match As Func(Of Form, Boolean), ByVal Act As Action(Of Form))
            moSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Match, Act))
            moTimer.Start()
        End Sub

        ''' <summary>
        ''' Matches any modal form whose type name contains MessageBox and presses the first button
        ''' whose text, with its accelerator ampersands removed, equals ButtonText. If no button
        ''' matches, the step is still used up.
        ''' </summary>
        Public Sub Box(ByVal ButtonText As String)
            [Then](Function(f) f.GetType.Name.Contains("MessageBox"),
                   Sub(f)
                       For Each b As Button In AllControls(f).OfType(Of Button)()
                           If b.Text.Replace("&", "") = ButtonText Then b.PerformClick() : Exit Sub
                       Next
                   End Sub)
        End Sub

        Public Sub Form(Of T As Form)(ByVal Act As Action(Of T))
            [Then](Function(f) TypeOf f Is T, Sub(f) Act(DirectCast(f, T)))
        End Sub

        ''' <summary>
        ''' Depth first, with each parent listed before its children, so buttons nested inside
        ''' panels are found.
        ''' </summary>
        Private Shared Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
            Dim oAll As New List(Of Control)
            For Each c As Control In Parent.Controls
                oAll.Add(c)
                oAll.AddRange(AllControls(c))
            Next
            Return oAll
        End Function

        ''' <summary>
        ''' Stops once the queue is empty. The step is dequeued before it acts, so a dialog its
        ''' action opens can be matched by the next step on a later tick. Only visible modal forms
        ''' are considered, so the modeless pay-bills dialog itself never matches.
        ''' </summary>
        Private Sub moTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles moTimer.Tick
            If moSteps.Count = 0 Then moTimer.Stop() : Exit Sub
            Dim oStep = moSteps.Peek
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                If f.Visible AndAlso f.Modal AndAlso oStep.Key(f) Then
                    moSteps.Dequeue()
                    oStep.Value.Invoke(f)
                    Exit For
                End If
            Next
        End Sub
    End Class
#End Region

#Region "Jobs"
    ''' <summary>
    ''' A 500 check paid from a cushion of 1000 leaves the cushion at 500 and the bill's ledger at
    ''' 0. It also writes one uncleared register entry carrying the check number and payee, and
    ''' writes the check number back into the payments file.
    ''' </summary>
    <Fact>
    Public Sub PayBills_RecordsThePaymentsLedgerAndRegisterEntries()
        Dim oRent As C_Bill = NewBill("Rent", HowPaid.Check)
        Dim oForm As F_Pay_Bills = PayBills(PaymentsFile(Payment(ProjectionGroup.BillPayments, "Rent", oRent.Key, HowPaid.Check, 500D)))
        PayByCheck(oForm, "Rent", "105")
        Done(oForm)

        Assert.Equal(500D, Balance(strCUSHION_KEY))
        Assert.Equal(0D, Balance(oRent.Key))
        Dim oCheck As C_Transaction_Register_Entry = Register.UnclearedItems.Single
        Assert.Equal({"105", "Rent"}, {oCheck.CheckNumber, oCheck.Description})
        Assert.Equal(500D, oCheck.Amount)
        Assert.Equal("105", New C_Payments(PaymentsFilePath()).Items.Single.CheckNumber)
    End Sub

    <Fact>
    Public Sub PayBillsHistory_ShowsWhatWasPaidToEachPayee()
        Dim oRent As C_Bill = NewBill("Rent", HowPaid.Online)
        PaymentsFile(Payment(ProjectionGroup.BillPayments, "Rent", oRent.Key, HowPaid.Online, 500D))
        Dim oForm As New F_History_Pay_Bills
        oForm.Show()

        ' The row is found by payee at the end of its first column; the amount column shows two
        ' decimals.
        Dim oRow As ListViewItem = Ctl(Of ListView)(oForm, "lvwHistory").Items.Cast(Of ListViewItem).Single(Function(x) x.Text.EndsWith("Rent"))
        Assert.Equal("500.00", oRow.SubItems(1).Text)
        ' Summarized, the bills show as one line per category, the last category included.
        Ctl(Of CheckBox)(oForm, "chkSummarizeBills").Checked = True
        Ctl(Of Button)(oForm, "btnApply").PerformClick()
        Assert.Equal({"500.00"}, Ctl(Of ListView)(oForm, "lvwHistory").Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(1).Text.Trim).ToArray)
    End Sub

    <Fact>
    Public Sub PaymentHistory_ListsThePayeesPayments()
        Dim oRent As C_Bill = NewBill("Rent", HowPaid.Online)
        PaymentsFile(Payment(ProjectionGroup.BillPayments, "Rent", oRent.Key, HowPaid.Online, 500D))
        Dim oForm As New F_History_Payments
        ' BillKey is set before Show, so the list loads only that payee's payments.
        oForm.BillKey = oRent.Key
        oForm.Show()

        Dim oRow As ListViewItem = Ctl(Of ListView)(oForm, "lvwPayments").Items.Cast(Of ListViewItem).Single
        Assert.Equal({"Rent", "500.00"}, {oRow.SubItems(1).Text, oRow.SubItems(4).Text})
    End Sub

    <Fact>
    Public Sub OutgoCategoryHistory_TotalsThePaymentsOfEachCategory()
        Dim oCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        Dim oHousing As New C_Outgo_Category With {.Key = "H", .Name = "Housing"}
        oCategories.Add(oHousing)
        oCategories.Save()
        Dim oRent As C_Bill = NewBill("Rent", HowPaid.Online)
        Dim oPayment As C_Payment = Payment(ProjectionGroup.BillPayments, "Rent", oRent.Key, HowPaid.Online, 500D)
        oPayment.OutgoCategoryKey = oHousing.Key
        PaymentsFile(oPayment)
        Dim oForm As New F_History_Outgo_Categories
        oForm.Show()

        ' The category is saved with key H, the payment carries that key, and the Housing row
        ' totals the single 500 payment.
        Dim oRow As ListViewItem = Ctl(Of ListView)(oForm, "lvwHistory").Items.Cast(Of ListViewItem).First(Function(x) x.Text = "Housing")
        Assert.Equal("500.00", oRow.SubItems(1).Text)
    End Sub
#End Region

#Region "Rules"
    ''' <summary>
    ''' The set-aside row and the automatic-deduction row start checked. Done stays disabled until
    ''' the check row is also checked. The cushion ends at 1000 - 50 - 40 - 500 = 410.
    ''' </summary>
    <Fact>
    Public Sub SetAsidesAndAutomaticPaymentsStartChecked_DoneWaitsForTheRest()
        Dim oCar As New C_Saving With {.Name = "Car"}
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        oSavings.Add(oCar, True)
        oSavings.Save()
        Dim oPhone As C_Bill = NewBill("Phone", HowPaid.AutomaticDeduction)
        Dim oRent As C_Bill = NewBill("Rent", HowPaid.Check)
        Dim oForm As F_Pay_Bills = PayBills(PaymentsFile(Payment(ProjectionGroup.SavingSetAsides, "Car", oCar.Key, HowPaid.Other, 50D),
                                                         Payment(ProjectionGroup.BillPayments, "Phone", oPhone.Key, HowPaid.AutomaticDeduction, 40D),
                                                         Payment(ProjectionGroup.BillPayments, "Rent", oRent.Key, HowPaid.Check, 500D)))
        Assert.True(Row(oForm, "Car").Checked AndAlso Row(oForm, "Phone").Checked)
        ' Unchecking an automatic payment is undone, so the row reads as checked again.
        Row(oForm, "Phone").Checked = False
        Assert.True(Row(oForm, "Phone").Checked)
        Assert.False(Ctl(Of Button)(oForm, "btnOK").Enabled)

        PayByCheck(oForm, "Rent", "106")
        Assert.True(Ctl(Of Button)(oForm, "btnOK").Enabled)
        Done(oForm)
        ' The set-aside moves into the saving's ledger and stays there.
        Assert.Equal(50D, Balance(oCar.Key))
        Assert.Equal(1000D - 50D - 40D - 500D, Balance(strCUSHION_KEY))
    End Sub

    ''' <summary>
    ''' The bill's ledger already holds 200 of the 500, so only the 300 shortfall leaves the
    ''' cushion: 1000 - 300 = 700. The bill's ledger ends at 0.
    ''' </summary>
    <Fact>
    Public Sub APartlyFundedBill_TakesOnlyTheShortfallFromTheCushion()
        Dim oRent As C_Bill = NewBill("Rent", HowPaid.Online)
        Post(oRent.Key, 200D)
        Dim oForm As F_Pay_Bills = PayBills(PaymentsFile(Payment(ProjectionGroup.BillPayments, "Rent", oRent.Key, HowPaid.Online, 500D)))
        Row(oForm, "Rent").Checked = True
        Done(oForm)

        Assert.Equal(700D, Balance(strCUSHION_KEY))
        Assert.Equal(0D, Balance(oRent.Key))
    End Sub

    ''' <summary>
    ''' The linked saving holds 120 of the 300, so the saving is emptied and the remaining 180 comes
    ''' from the cushion: 1000 - 180 = 820.
    ''' </summary>
    <Fact>
    Public Sub ABillLinkedToASaving_DrawsOnTheSavingFirst()
        Dim oCar As New C_Saving With {.Name = "Car"}
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        oSavings.Add(oCar, True)
        oSavings.Save()
        Post(oCar.Key, 120D)
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oRepair As New C_Bill With {.Name = "Repair", .HowIsPaid = HowPaid.Online, .LinkLedgerKey = oCar.Key, .LinkLedgerType = LedgerType.Savings}
        oBills.Add(oRepair, True)
        oBills.Save()
        Dim oForm As F_Pay_Bills = PayBills(PaymentsFile(Payment(ProjectionGroup.BillPayments, "Repair", oRepair.Key, HowPaid.Online, 300D)))
        Row(oForm, "Repair").Checked = True
        Done(oForm)

        Assert.Equal(0D, Balance(oCar.Key))
        Assert.Equal(820D, Balance(strCUSHION_KEY))
    End Sub

    <Fact>
    Public Sub ABillPaidByCard_ChargesTheCardAndMovesTheBillsMoneyToItsLedger()
        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oVisa As New C_Credit_Card With {.CardName = "Visa"}
        oCards.Add(oVisa)
        oCards.Save()
        Dim oGym As C_Bill = NewBill("Gym", HowPaid.CreditCard)
        Post(oGym.Key, 30D)
        Dim oForm As F_Pay_Bills = PayBills(PaymentsFile(Payment(ProjectionGroup.BillPayments, "Gym", oGym.Key, HowPaid.CreditCard, 45D)))
        Dim oAnswers As New Answers
        ' Checking a card row opens the card picker, so its answer is queued first; OK accepts the
        ' picker's selection, and Visa is the only card.
        oAnswers.Form(Of F_Select_Credit_Card)(Sub(f) Ctl(Of Button)(f, "btnOK").PerformClick())
        Row(oForm, "Gym").Checked = True
        Done(oForm)

        Dim oCharge As C_Credit_Cards_Transaction = New C_Credit_Cards_Transactions(oVisa.TransactionsFilePath).Items.Single
        Assert.Equal({"Paid Gym", "45"}, {oCharge.Description, oCharge.Amount.ToString("0")})
        Assert.Equal(LedgerTransType.Charge, oCharge.TransType)
        Assert.Equal(30D, Balance(oVisa.Key))
        Assert.Equal(0D, Balance(oGym.Key))
        Assert.Equal(1000D, Balance(strCUSHION_KEY))
        Assert.Empty(Register.UnclearedItems)
    End Sub

    ''' <summary>
    ''' Closing without Done, after a Yes to the close prompt, keeps the checked row and its check
    ''' number.
    ''' </summary>
    <Fact>
    Public Sub ClosingWithoutDone_RemembersTheCheckedRowsForNextTime()
        Dim oRent As C_Bill = NewBill("Rent", HowPaid.Check)
        Dim tPath As String = PaymentsFile(Payment(ProjectionGroup.BillPayments, "Rent", oRent.Key, HowPaid.Check, 500D))
        Dim oForm As F_Pay_Bills = PayBills(tPath)
        PayByCheck(oForm, "Rent", "107")
        Dim oAnswers As New Answers
        oAnswers.Box("Yes")
        Ctl(Of Button)(oForm, "btnClose").PerformClick()

        ' The payments file is written again before reopening, yet the Rent row comes back
        ' checked. Done then records the remembered check number 107.
        PaymentsFile(Payment(ProjectionGroup.BillPayments, "Rent", oRent.Key, HowPaid.Check, 500D))
        oForm = PayBills(tPath)
        Assert.True(Row(oForm, "Rent").Checked)
        Done(oForm)
        Assert.Equal("107", Register.UnclearedItems.Single.CheckNumber)
    End Sub
#End Region

End Class
