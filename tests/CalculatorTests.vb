''' <summary>
''' Each calculator of the calculators panel, filled in and run as a user does, against figures
''' worked out by hand.
''' </summary>
Public Class CalculatorTests
    Implements IDisposable

    Private ReadOnly mtTemp As String = Path.Combine(Path.GetTempPath(), "arb_calc_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly moForms As New List(Of Form)

    Public Sub New()
        Directory.CreateDirectory(mtTemp)
        M_Common.gtDecimalPoint = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        M_Common.gtGroupSeparator = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator
        M_Common.gtApp_CC_Path = Path.Combine(mtTemp, "IncComp_debt_credit_cards.xml")
        ' The calculators run without the main window; a test before may leave its disposed one here.
        M_Common.moF_MDIMain = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each loForm As Form In Application.OpenForms.Cast(Of Form).ToList
            loForm.Dispose()
        Next
        Directory.Delete(mtTemp, True)
    End Sub

    ''' <summary>
    ''' Shows the calculator, types Values (control name, text) into it, picks combo items by their
    ''' index, clicks Calculate and returns the result box's text.
    ''' </summary>
    Private Function Calculate(ByVal Calculator As Form, ByVal CalculateButton As String, ByVal Result As String,
                               ByVal ParamArray Values() As String) As String
        moForms.Add(Calculator)
        Calculator.Show()
        For i As Integer = 0 To Values.Length - 1 Step 2
            Dim loCtl As Control = StartUi.Ctl(Calculator, Values(i))
            If TypeOf loCtl Is ComboBox Then
                CType(loCtl, ComboBox).SelectedIndex = CInt(Values(i + 1))
            ElseIf TypeOf loCtl Is TabControl Then
                CType(loCtl, TabControl).SelectedIndex = CInt(Values(i + 1))
            ElseIf TypeOf loCtl Is RadioButton Then
                CType(loCtl, RadioButton).Checked = True
            Else
                loCtl.Focus()
                loCtl.Text = Values(i + 1)
            End If
        Next
        ' Leaving the last field, as a user does on the way to Calculate.
        StartUi.Ctl(Calculator, Result).Focus()
        If CalculateButton.Length > 0 Then StartUi.Click(StartUi.Ctl(Calculator, CalculateButton))
        Return StartUi.Ctl(Calculator, Result).Text
    End Function

    Private Shared Function IntervalIndex(ByVal Form As Form, ByVal PerYear As Integer) As String
        Dim loCmb As ComboBox = CType(StartUi.Ctl(Form, "cmbIntervals"), ComboBox)
        For i As Integer = 0 To loCmb.Items.Count - 1
            If CType(loCmb.Items(i), C_ComboboxItemWithTag).ItemTag = PerYear.ToString Then Return i.ToString
        Next
        Return "-1"
    End Function

    <Fact>
    Public Sub NetHourlyRateFromAPaycheck()
        ' 20.00 an hour gross, 800.00 gross check, 600.00 net: 20 * 600 / 800 = 15.00
        Dim loForm As New F_Calculate_Net
        Assert.Equal("15.00", Calculate(loForm, "", "txtNetHourlyRate",
            "txtPaycheckCalcGrossRate", "20", "txtPaycheckCalcGrossAmt", "800", "txtPaycheckCalcNetAmt", "600"))
        ' 25% deductions from 20.00: 15.00; 600.00 for 40 hours: 15.00
        Assert.Equal("15.00", Calculate(loForm, "", "txtNetHourlyRate", "rdoGrossHourlyRate", "", "txtGrossHourlyRate", "20", "txtDeductionsPercent", "25"))
        Assert.Equal("15.00", Calculate(loForm, "", "txtNetHourlyRate", "rdoPaycheckAmount", "", "txtPaycheckAmount", "600", "txtHours", "40"))
    End Sub

    <Fact>
    Public Sub CompoundInterest()
        ' 1000 at 6% compounded monthly for 2 years: 1000 * 1.005^24 = 1127.16
        Dim loForm As New F_CompoundInterest
        loForm.Show()
        Assert.Equal("1,127.16", Calculate(loForm, "picCalculate", "txtCalculatedValue",
            "txtValue", "1000", "txtRate", "6", "txtPeriods", "2", "cmbIntervals", IntervalIndex(loForm, 12)))
    End Sub

    <Fact>
    Public Sub SimpleInterestBothWays()
        ' 1000 at 12% for 2 years: 1000 + 1000 * 0.01 * 24 = 1240.00, and 1240 now is 1000 then
        Dim loForm As New F_SimpleInterest
        Assert.Equal("1,240.00", Calculate(loForm, "picCalculate", "txtCalculatedValue",
            "rdoFutureValue", "", "txtValue", "1000", "txtRate", "12", "txtPeriods", "2", "rdoYears", ""))
        Assert.Equal("1,000.00", Calculate(loForm, "picCalculate", "txtCalculatedValue",
            "rdoPresentValue", "", "txtValue", "1240", "txtRate", "12", "txtPeriods", "2", "rdoYears", ""))
    End Sub

    <Fact>
    Public Sub AnnualPercentageYield()
        ' 6% compounded monthly: 1.005^12 - 1 = 6.168%
        Dim loForm As New F_AnnualPercentYield
        loForm.Show()
        Assert.Equal("6.168", Calculate(loForm, "btnCalculate", "txtCalculatedValue",
            "txtRate", "6", "cmbIntervals", IntervalIndex(loForm, 12)))
    End Sub

    <Fact>
    Public Sub DoublingTime()
        ' 6% compounded yearly: ln 2 / ln 1.06 = 11.90 years; continuously: ln 2 / 0.06 = 11.55
        Dim loForm As New F_DoublingTime
        loForm.Show()
        Assert.Equal("11.90", Calculate(loForm, "btnCalculate", "txtCalculatedValue",
            "txtRate", "6", "cmbIntervals", IntervalIndex(loForm, 1)))
        Assert.Equal("11.55", Calculate(loForm, "btnCalculate", "txtCalculatedValue",
            "cmbIntervals", IntervalIndex(loForm, 0)))
    End Sub

    <Fact>
    Public Sub GrowingAnnuityPresentValue()
        ' 100 growing 6% a year, at 12%, 12 months: 100 / (0.01 - 0.005) * (1 - (1.005 / 1.01)^12) = 1156.30
        Assert.Equal("1156.30", Calculate(New F_AnnuityGrowing, "picCalculate", "txtCalculatedValue",
            "rdoPresentValue", "", "txtFirstPayment", "100", "txtRate", "12", "txtGrowthRate", "6",
            "txtPeriods", "12", "rdoMonths", "", "cmbDueAt", "1"))
    End Sub

    <Fact>
    Public Sub OrdinaryAndDueAnnuity()
        ' 100 a month at 6% for 12 months: 100 * (1.005^12 - 1) / 0.005 = 1233.56; due: * 1.005 = 1239.72
        Dim loForm As New F_AnnuityOrdinaryDue
        Assert.Equal("1,233.56", Calculate(loForm, "picCalculate", "txtCalculatedValue",
            "rdoFutureValue", "", "txtPayment", "100", "txtRate", "6", "txtPeriods", "12", "rdoMonths", "", "cmbDueAt", "1"))
        Assert.Equal("1,239.72", Calculate(loForm, "picCalculate", "txtCalculatedValue", "cmbDueAt", "0"))
        ' A payment in the millions keeps its cents: 1234567.89 * 12 months at no interest = 14814814.68
        Assert.Equal("14,814,814.68", Calculate(loForm, "picCalculate", "txtCalculatedValue", "txtPayment", "1234567.89", "txtRate", "0"))
        Assert.Equal("1,234,567.89", StartUi.Ctl(loForm, "txtPayment").Text)
    End Sub

    <Fact>
    Public Sub AnnuityPayment()
        ' 1000 now at 12% over 12 months: 1000 * 0.01 / (1 - 1.01^-12) = 88.85
        Assert.Equal("88.85", Calculate(New F_AnnuityPayment, "picCalculate", "txtCalculatedValue",
            "rdoPresentValue", "", "txtValue", "1000", "txtRate", "12", "txtPeriods", "12", "rdoMonths", "", "cmbDueAt", "1"))
    End Sub

    <Fact>
    Public Sub AnnuitySolveForN()
        ' 1000 now at 12% a year paid monthly, 100 a month: ln(100 / (100 - 10)) / ln 1.01 = 10.59
        Dim loForm As New F_AnnuitySolveForN
        loForm.Show()
        Assert.Equal("10.59", Calculate(loForm, "picCalculate", "txtCalculatedValue",
            "rdoPresentValue", "", "txtValue", "1000", "txtRate", "12", "txtPayment", "100", "cmbIntervals", IntervalIndex(loForm, 12)))
    End Sub

    <Fact>
    Public Sub LoanPayment()
        ' 12000 at 6% over 12 months: 12000 * 0.005 / (1 - 1.005^-12) = 1032.80
        Assert.Equal("1032.80", Calculate(New F_Loan_Payment, "picCalculate", "txtCalculatedValue",
            "txtLoanAmount", "12000", "txtRate", "6", "txtNumberOfPayments", "12", "rdoMonths", ""))
    End Sub

    <Fact>
    Public Sub BalloonPayment()
        ' 10000 with a 2000 balloon at 6% over 12 months: (10000 - 2000 / 1.005^12) * 0.005 / (1 - 1.005^-12) = 698.53
        Assert.Equal("698.53", Calculate(New F_Loan_Balloon_Loan_Payment, "picCalculate", "txtCalculatedValue",
            "txtLoanAmount", "10000", "txtBalloonAmount", "2000", "txtRate", "6", "txtNumberOfPayments", "12", "rdoMonths", ""))
    End Sub

    <Fact>
    Public Sub NumberOfPayments()
        ' 1000 at 12% paying 100 a month: 10.59 payments, shown as 11
        Assert.Equal("11", Calculate(New F_Loan_Number_Of_Payments, "picCalculate", "txtCalculatedValue",
            "txtLoanAmount", "1000", "txtPayment", "100", "txtRate", "12"))
    End Sub

    <Fact>
    Public Sub RemainingBalance()
        ' 1000 at 12% after 3 payments of 100: 1000 * 1.01^3 - 100 * (1.01^3 - 1) / 0.01 = 727.29
        Assert.Equal("727.29", Calculate(New F_Loan_Remaining_Balance, "picCalculate", "txtCalculatedValue",
            "txtLoanAmount", "1000", "txtPayment", "100", "txtRate", "12", "txtNumberOfPayments", "3"))
    End Sub

    <Fact>
    Public Sub LoanInterestRate()
        ' 12000 repaid by 12 monthly payments of 1032.80, the 6% payment of 1032.797 rounded up: 6.0005% a year
        Assert.Equal("6.001", Calculate(New F_Loan_Interest_Rate, "btnCalculate", "txtCalculatedValue",
            "txtLoanAmount", "12000", "txtPayment", "1032.80", "txtNumberOfPayments", "12", "rdoMonths", ""))
    End Sub

    <Fact>
    Public Sub AmortizeALoan()
        ' 12000 at 6% over 12 monthly payments of 1032.80: the first is 60.00 interest and 972.80
        ' principal, the last leaves 0.00
        Dim loForm As New F_Loan_Amortize
        Calculate(loForm, "picCalculate", "txtLoanAmount",
                  "txtLoanAmount", "12000", "txtRate", "6", "txtNumberOfPayments", "12", "rdoMonths", "")
        Dim loRows As ListView.ListViewItemCollection = CType(StartUi.Ctl(loForm, "lvwSchedule"), ListView).Items
        Assert.Equal({"1032.80", "972.80", "60.00", "11027.20"}, {3, 4, 5, 6}.Select(Function(i) loRows(0).SubItems(i).Text))
        Assert.Equal("0.00", loRows(11).SubItems(6).Text)
    End Sub

    <Fact>
    Public Sub OneDebtPayoffPlanWithAResidualPayment()
        ' 4000 at 6% paying 500 a month: 8 payments leave 4000 * 1.005^8 - 500 * (1.005^8 - 1) / 0.005 = 92.12,
        ' so the residual 9th payment is 92.12 * 1.005 = 92.58; the totals count it too.
        Dim loForm As New F_DebtPayoffPlan
        Calculate(loForm, "", "txtName", "txtName", "Boat", "txtBalance", "4000", "txtRate", "6", "tabMethod", "0", "txtPayment", "500")
        Assert.Equal("8", StartUi.Ctl(loForm, "txtResultingNumberOfPayments").Text)
        StartUi.Click(StartUi.Ctl(loForm, "picCalculate"))
        Dim loRows As ListView.ListViewItemCollection = CType(StartUi.Ctl(loForm, "lvwSchedule"), ListView).Items
        Assert.Equal({"500.00", "480.00", "20.00", "3,520.00"}, {3, 4, 5, 6}.Select(Function(i) loRows(0).SubItems(i).Text))
        Assert.Equal({"500.00", "482.40", "17.60", "3,037.60"}, {3, 4, 5, 6}.Select(Function(i) loRows(1).SubItems(i).Text))
        Assert.Equal({"9", "92.58", "92.12", "0.46"}, {1, 3, 4, 5}.Select(Function(i) loRows(8).SubItems(i).Text))
        Assert.Equal({"4092.58", "4000.00", "92.58"}, {3, 4, 5}.Select(Function(i) loRows(10).SubItems(i).Text))
    End Sub

    <Fact>
    Public Sub OneDebtPayoffPlanWhoseCountRoundsUpShowsTheBalanceLeftAfterOneFewer()
        ' 1000 at 12% paying 350: NPer 2.91 rounds to 3, which overpays by 30.23, so the count is 2
        ' and 1000 * 1.01^2 - 350 * 2.01 = 316.60 is left.
        Dim loForm As New F_DebtPayoffPlan
        Calculate(loForm, "", "txtName", "txtName", "Boat", "txtBalance", "1000", "txtRate", "12", "tabMethod", "0", "txtPayment", "350")
        Assert.Equal({"2", "316.60"}, {"txtResultingNumberOfPayments", "txtResultingRemainingBalance"}.Select(Function(n) StartUi.Ctl(loForm, n).Text))
    End Sub

    ''' <summary>
    ''' Saves the debts (name, balance, minimum, yearly rate in percent, optionally months until due),
    ''' all selected and due next month unless given.
    ''' </summary>
    Private Shared Sub SaveDebts(ByVal ParamArray Debts()() As String)
        Dim loDebts As New C_Debt_Credit_Cards(M_Common.gtApp_CC_Path)
        For Each loDebt As String() In Debts
            loDebts.Add(New C_Debt_Credit_Card With {.Name = loDebt(0), .Balance = CDec(loDebt(1)), .MinimumPayment = CDec(loDebt(2)), .InterestRate = CDec(loDebt(3)),
                                                     .NextDueDate = Date.Today.AddMonths(If(loDebt.Length > 4, CInt(loDebt(4)), 1)), .Payments = CInt(CDec(loDebt(1)) / CDec(loDebt(2))), .Checked = True})
        Next
        loDebts.Save()
    End Sub

    ''' <summary>
    ''' Runs the snowball paying Paying a month and gives each schedule row's amount cells (Columns), trimmed.
    ''' </summary>
    Private Function Snowball(ByVal Paying As String, ByVal ParamArray Columns() As Integer) As List(Of String)
        Calculate(New F_DebtSnowball, "picCalculate", "txtPaying", "txtPaying", Paying)
        Dim loSchedule As F_Snowball_Schedule = Application.OpenForms.OfType(Of F_Snowball_Schedule).Single
        Return loSchedule.lvwSchedule.Items.Cast(Of ListViewItem).Select(
            Function(r) String.Join("|", Columns.Select(Function(i) r.SubItems(i).Text.Trim))).ToList
    End Function

    <Fact>
    Public Sub DebtSnowballPaysTheSmallestDebtFirstThenRollsItsPaymentOver()
        ' 250 a month on 300 (minimum 50) and 1000 (minimum 100), no interest: the first debt gets
        ' 150 for 2 months while the second gets 100; then the second gets 250 for 3 months and 50.
        SaveDebts({"Store card", "300", "50", "0"}, {"Visa", "1000", "100", "0"})
        Assert.Equal({"150.00|100.00|250.00", "150.00|100.00|250.00", "|250.00|250.00", "|250.00|250.00", "|250.00|250.00", "|50.00|50.00"},
                     Snowball("250", 3, 5, 7))
        Assert.Equal("Store card", Application.OpenForms.OfType(Of F_Snowball_Schedule).Single.lvwDebts.Items(0).Text)
    End Sub

    <Fact>
    Public Sub DebtSnowballRowsRunMonthByMonthWhenALaterDebtIsDueAMonthLater()
        ' As above, but the Visa is first due in the second month: it gets 100 then, the rest of the
        ' pool, and from the third month 250 a month; no month is skipped.
        SaveDebts({"Store card", "300", "50", "0"}, {"Visa", "1000", "100", "0", "2"})
        Dim ltMonths As String() = Enumerable.Range(1, 6).Select(Function(i) New C_Date(Date.Today.AddMonths(i)).MonthYear).ToArray
        Assert.Equal({ltMonths(0) & "|150.00|", ltMonths(1) & "|150.00|100.00", ltMonths(2) & "||250.00", ltMonths(3) & "||250.00", ltMonths(4) & "||250.00", ltMonths(5) & "||150.00"},
                     Snowball("250", 2, 3, 5))
    End Sub

    <Fact>
    Public Sub DebtSnowballsLastPaymentOfADebtWithInterestIncludesThatMonthsInterest()
        ' After the car loan's (6%) last full payment 82.52 is left, paid the month after with 0.5% interest: 82.93.
        SaveDebts({"Store card", "400", "40", "0"}, {"Visa", "1200", "60", "0"}, {"Car loan", "2400", "150", "6"})
        Assert.Equal("82.93", Snowball("400", 7).Where(Function(x) x.Length > 0).Last)
    End Sub

    <Theory>
    <InlineData("F_Loan_Remaining_Balance", "picCalculate", "txtLoanAmount=1000|txtPayment=1|txtRate=12|txtNumberOfPayments=10000", "Calculation failed with given values")>
    <InlineData("F_AnnuityGrowing", "picCalculate", "rdoFutureValue=|txtFirstPayment=100|txtRate=12|txtGrowthRate=6|txtPeriods=10000|rdoMonths=", "Calculation failed with the given values")>
    <InlineData("F_AnnuityOrdinaryDue", "picCalculate", "rdoFutureValue=|txtPayment=100|txtRate=12|txtPeriods=10000|rdoMonths=", "Calculation failed with the given values")>
    <InlineData("F_AnnuitySolveForN", "picCalculate", "rdoPresentValue=|txtValue=1000|txtRate=12|txtPayment=0.01", "Calculation failed with the given values")>
    Public Sub AResultOutOfRangeIsReportedNotACrash(ByVal Calculator As String, ByVal CalculateButton As String, ByVal Fields As String, ByVal Message As String)
        ' A payment under the interest, or 10000 months of 1% growth, gives no number a Decimal holds.
        AnEmptyOrNonNumericFieldIsRefused(Calculator, CalculateButton, Fields, Message)
    End Sub

    <Theory>
    <InlineData("F_Loan_Payment", "picCalculate", "txtLoanAmount=|txtRate=6|txtNumberOfPayments=12", "A loan amount more than zero is required")>
    <InlineData("F_Loan_Payment", "picCalculate", "txtLoanAmount=abc|txtRate=6|txtNumberOfPayments=12", "A loan amount more than zero is required")>
    <InlineData("F_Loan_Interest_Rate", "btnCalculate", "txtLoanAmount=1000|txtPayment=|txtNumberOfPayments=12", "A payment more than zero is required")>
    <InlineData("F_AnnualPercentYield", "btnCalculate", "txtRate=abc", "An interest rate more than zero is required")>
    <InlineData("F_CompoundInterest", "picCalculate", "txtValue=1000|txtRate=6|txtPeriods=", "Number of periods is required")>
    <InlineData("F_AnnuitySolveForN", "picCalculate", "txtValue=1000|txtRate=|txtPayment=100", "The Rate is required")>
    Public Sub AnEmptyOrNonNumericFieldIsRefused(ByVal Calculator As String, ByVal CalculateButton As String, ByVal Fields As String, ByVal Message As String)
        Dim loForm As Form = CType(Activator.CreateInstance(GetType(F_MDIMain).Assembly.GetType("A_Real_Budget." & Calculator)), Form)
        Dim ltValues As String() = Fields.Split("|"c).SelectMany(Function(f) f.Split("="c)).ToArray
        Using loUi As New StartUi
            Assert.Equal("", Calculate(loForm, CalculateButton, "txtCalculatedValue", ltValues))
            Assert.Equal({Message}, loUi.Messages)
        End Using
    End Sub
End Class
