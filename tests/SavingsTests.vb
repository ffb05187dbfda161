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

    Private ReadOnly mtRoot As String = Path.Combine(Path.GetTempPath(), "arb_savings_" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(mtRoot)
        gtApp_Common_Path = mtRoot & "\"
        Call New C_BuildPaths().BuildPrimaryPaths()
        GlobalINIValues.ReadDSKey()
        Call New C_BuildPaths().BuildDataPaths()
        LocalINIValues.ReadINI()
        goCurrentDate = New C_Date(New Date(2027, 1, 1))
        gtSpendingMoneyName = "Spending money"
        gtGroupSeparator = Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            f.Dispose()
        Next
        Try
            Directory.Delete(mtRoot, True)
        Catch ex As Exception
        End Try
    End Sub

#Region "Helpers"
    Private Shared Function Ctl(Of T As Control)(ByVal TheForm As Form, ByVal Name As String) As T
        Return DirectCast(TheForm.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Sub Click(ByVal TheControl As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(TheControl, {EventArgs.Empty})
    End Sub

    Private Shared Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    Private Shared ReadOnly moStart As New C_Date(New Date(2027, 1, 1))

    Private Function Saving(ByVal Name As String) As C_Saving
        Return New C_Savings(gtApp_Savings_Path).Items.Single(Function(x) x.Name = Name)
    End Function

    ''' <summary>Fills F_Savings as a user does and presses OK.</summary>
    Private Sub EnterSaving(ByVal TheForm As F_Savings, ByVal Name As String, ByVal TypeButton As String, ByVal Amount As String, Optional ByVal FundedOnIndex As Integer = 0)
        TheForm.Show()
        Ctl(Of TextBox)(TheForm, "txtName").Text = Name
        Ctl(Of RadioButton)(TheForm, TypeButton).Checked = True
        Ctl(Of TextBox)(TheForm, "txtAmount").Text = Amount
        Ctl(Of ComboBox)(TheForm, "cmbFundedOn").SelectedIndex = FundedOnIndex
        Ctl(Of Button)(TheForm, "btnOK").PerformClick()
    End Sub
#End Region

#Region "Jobs"
    <Fact>
    Public Sub AddSaving_SavesItWithItsLedger()
        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Car", "rdoFixed", "50", 2)

        Dim oSaving As C_Saving = Saving("Car")
        Assert.Equal(SavingsType.Fixed, oSaving.TypeOfSavings)
        Assert.Equal(50D, oSaving.Amount)
        Assert.Equal(FundedOn.Both, oSaving.FundedOn)
        Assert.Equal("20270101", oSaving.LifeSpan.StartDateSortString)
        Assert.Equal(0D, oSaving.LedgerBalance)
    End Sub

    <Fact>
    Public Sub EditSaving_TurnsItIntoAPercentOfAnIncome()
        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oIncome As New C_Income With {.Name = "Pay"}
        oIncomes.Add(oIncome)
        oIncomes.Save()
        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Car", "rdoFixed", "50")
        Dim tKey As String = Saving("Car").Key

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
        EnterSaving(New F_Savings With {.Mode = EventMode.NewEvent, .PaymentsStartDate = moStart}, "Trip", "rdoUnscheduled", "")
        Dim oForm As New F_Savings_Unscheduled With {.SavingKey = Saving("Trip").Key, .FirstColumnDate = "1/1/2027"}
        oForm.Show()
        For Each oAmount In {New With {.Day = New Date(2027, 3, 15), .Amount = "200"}, New With {.Day = New Date(2027, 2, 1), .Amount = "75"}}
            Ctl(Of DateTimePicker)(oForm, "dtpDate").Value = oAmount.Day
            Ctl(Of TextBox)(oForm, "txtAmount").Text = oAmount.Amount
            Ctl(Of Button)(oForm, "btnAdd").PerformClick()
        Next
        Dim lvw As ListView = Ctl(Of ListView)(oForm, "lvwAmounts")
        lvw.Items(1).Selected = True
        Ctl(Of Button)(oForm, "btnDelete").PerformClick()
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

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
        Ctl(Of ComboBox)(oForm, "cmbFundedOn").SelectedIndex = 1
        Ctl(Of Button)(oForm, "btnOK").PerformClick()

        Dim oFund As C_Special_Focus = New C_Special_Focuses(gtApp_Special_Focus_Path).Items.Single
        Assert.Equal("Roof", oFund.Name)
        Assert.Equal(1200D, oFund.GoalAmount)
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
        Ctl(Of ComboBox)(oForm, "cmbPayWeekday").SelectedIndex = DayOfWeek.Friday
        Ctl(Of NumericUpDown)(oForm, "nudWeeks").Value = 2
        Ctl(Of ComboBox)(oForm, "cmbFundedOn").SelectedIndex = 1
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
        Assert.Equal(40D, oMoney.CurrentAmount)
    End Sub
#End Region

#Region "Set-aside rules"
    ''' <summary>
    ''' Fills the projection as the main window does and returns each row's first six date cells
    ''' by the row's name, blank cells as 0.
    ''' </summary>
    Private Function Projection() As Dictionary(Of String, Decimal())
        Dim oMain As New F_MDIMain
        moF_MDIMain = oMain
        oMain.GetType.GetMethod("PopulateProjection", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oMain, Nothing)
        Dim lvw As ListView = Ctl(Of ListView)(oMain, "lvwProjection_Projection")
        Dim oRows As New Dictionary(Of String, Decimal())
        For Each oItem As ListViewItem In lvw.Items
            Dim tName As String = oItem.SubItems(0).Text.Trim
            If tName.Length > 0 AndAlso Not oRows.ContainsKey(tName) Then
                oRows(tName) = oItem.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(6).Select(Function(x) If(x.Text.Trim = "", 0D, Decimal.Parse(x.Text))).ToArray
            End If
        Next
        mtColumns = lvw.Columns.Cast(Of ColumnHeader).Skip(1).Take(6).Select(Function(x) x.Text).ToArray
        Return oRows
    End Function

    Private mtColumns As String()

    Private Sub AddSaving(ByVal Saving As C_Saving)
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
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

        Dim iColumn As Integer = Array.FindLastIndex(mtColumns, Function(x) Date.Parse(x) <= New Date(2027, 2, 3))
        Assert.Equal(75D, cTrip(iColumn))
        Assert.Equal(75D, cTrip.Sum)
    End Sub

    <Fact>
    Public Sub SinkingFund_SplitsWhatIsLeftOfItsGoalOverTheFundingDaysToItsDate()
        Dim oFunds As New C_Special_Focuses(gtApp_Special_Focus_Path)
        oFunds.Add(New C_Special_Focus With {.Name = "Roof", .GoalAmount = 1200D, .FundedOn = FundedOn.First, .StartDate = New Date(2027, 1, 1), .ReachByDate = New Date(2027, 12, 31)}, True)
        oFunds.Save()

        Assert.Equal({100D, 0D, 100D, 0D, 100D, 0D}, Projection()("Roof"))
    End Sub
#End Region

End Class
