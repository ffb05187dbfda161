''' <summary>
''' The enums shared across the program. Several are cast to and from integers (combo box indexes,
''' listview group names, numbers saved in the data files, positions in GetNames), so the members
''' keep the values given here.
''' </summary>
Public Module M_Enums

    Public Enum AppMode As Integer
        Normal = 0
        Activation = 1
        Evaluation = 2
    End Enum

    ''' <summary>
    ''' Net worth asset groups. Group 0 also holds the checking account line.
    ''' </summary>
    Public Enum BalanceSheetAssetsGroup As Integer
        LiquidAssets = 0
        Investments = 1
        RealEstate = 2
        PersonalProperty = 3
        OtherAssets = 4
    End Enum

    ''' <summary>
    ''' Net worth liability groups. Group 0 also holds the credit card payments line.
    ''' </summary>
    Public Enum BalanceSheetLiabilitiesGroup As Integer
        ShortTermDebt = 0
        RealEstateLoans = 1
        VehicleLoans = 2
        OtherDebt = 3
    End Enum

    Public Enum BalanceSheetSide As Integer
        Assets = 0
        Liabilities = 1
    End Enum

    Public Enum ChartValues As Integer
        Numbers = 0
        Percent = 1
    End Enum

    Public Enum DTISide As Integer
        Income = 0
        Bill = 1
    End Enum

    Public Enum EventMode As Integer
        NewEvent = 0
        EditEvent = 1
        DupeEvent = 2
        DisplayOnly = 3
        AddCalculatorLink = 4
    End Enum

    ''' <summary>
    ''' Cast from the funded-on combo box index: First, Fifteenth, Both.
    ''' </summary>
    Public Enum FundedOn As Integer
        First = 0
        Fifteenth = 1
        Both = 2
    End Enum

    ''' <summary>
    ''' Numbered 0, 1, 2 without gaps (combo box index and GetNames position). Pay bills shows
    ''' them in the columns 5 (auto deduction) to 11 (other) in this order.
    ''' </summary>
    Public Enum HowPaid As Integer
        AutomaticDeduction = 0
        AutomaticCreditCard = 1
        Online = 2
        CreditCard = 3
        Check = 4
        MoneyOrder = 5
        Other = 6
        Ledger = 7
    End Enum

    Public Enum IncomeType As Integer
        Paycheck = 0
        Hourly = 1
    End Enum

    ''' <summary>
    ''' PopulateTransType lists positions 0 and 1 for ledgers, 2 to the end for credit cards, and
    ''' leaves out the last one (Payment) when payments are not offered.
    ''' </summary>
    Public Enum LedgerTransType As Integer
        Add = 0
        Withdraw = 1
        Charge = 2
        CashAdvance = 3
        FinanceCharge = 4
        Fee = 5
        Refund = 6
        Payment = 7
    End Enum

    Public Enum LedgerType As Integer
        Cushion = 0
        SpendingMoney = 1
        NonCheckRegister = 2
        Bill = 3
        CreditCard = 4
        CreditCardActivity = 5
        SpecialFocus = 6
        Savings = 7
    End Enum

    Public Enum LifespanEnding As Integer
        NoEndDate = 0
        OccursNTimes = 1
        StopDate = 2
    End Enum

    Public Enum LinksChoice As Integer
        NotChosen = 0
        DefaultBrowser = 1
        CopyBrowser = 2
    End Enum

    Public Enum MapAmountCol As Integer
        None = 0
        Amount = 1
        DebitAndCredit = 2
    End Enum

    Public Enum MapType As Integer
        CheckingAccount = 0
        CreditCard = 1
    End Enum

    Public Enum MonthlyProgression As Integer
        EveryNMonths = 0
        InOneOrMoreMonths = 1
    End Enum

    Public Enum OnWeekendAction As Integer
        ThatDay = 0
        WorkdayBefore = 1
        WorkdayAfter = 2
        NotReceived = 3
    End Enum

    Public Enum PatternType As Integer
        None = 0
        Daily = 1
        Weekly = 2
        Monthly = 3
        Yearly = 4
        Unpredictable = 5
        Compound = 6
        Days = 7
        Week = 8
        Weekby = 9
        Monthby = 10
        Year = 11
        Yearby = 12
        Miscellaneous = 13
    End Enum

    ''' <summary>
    ''' The projection groups, in display order; a listview group's Name is its value as text
    ''' (the projection adds incomes to "1", spending money to "2", bills to "3", cards to "4",
    ''' sinking funds to "5"). Payment history offers positions 3 to 6.
    ''' </summary>
    Public Enum ProjectionGroup As Integer
        MoneyOnHand = 0
        ExpectedIncome = 1
        Allowance = 2
        BillPayments = 3
        CreditCardPayments = 4
        SinkingFundSetAsides = 5
        SavingSetAsides = 6
        Outgo = 7
        BillsPaidOutsideTheProgram = 8
    End Enum

    Public Enum ProjectionItemType As Integer
        Bill = 0
        Income = 1
        Savings = 2
        CreditCard = 3
    End Enum

    Public Enum SavingsType As Integer
        Fixed = 0
        Percent = 1
        Unscheduled = 2
    End Enum

    Public Enum ShownMainPanel As Integer
        None = 0
        Projection = 1
        Income = 2
        Allowance = 3
        SpendingMoney = 4
        Bills = 5
        CreditCards = 6
        SpecialFocus = 7
        Saving = 8
        HubAccount = 9
        BalanceSheet = 10
        DTIRatio = 11
        Contacts = 12
        Tools = 13
        Support = 14
    End Enum

    Public Enum SpreadsheetType As Integer
        CancelExport = 0
        CommaDelimited = 1
        TabDelimited = 2
    End Enum

    Public Enum TypeOfDailyPattern As Integer
        EveryNDays = 0
        OnDaysOfWeek = 1
    End Enum

    Public Enum TypeOfMonthlyPattern As Integer
        NthDay = 0
        NthWorkday = 1
        Ordinal = 2
    End Enum

    Public Enum TypeOfYearlyPattern As Integer
        NthDay = 0
        NthWorkday = 1
        Ordinal = 2
    End Enum

    ''' <summary>
    ''' What KeepChangedData returns: 0 save, 1 discard, 2 cancel (stay on the form).
    ''' </summary>
    Public Enum eKeepChangeData As Integer
        Save = 0
        Discard = 1
        Undefined = 2
    End Enum

    Public Enum EmailChoice As Integer
        AskEmail = 0
        DefaultEmail = 1
        CopyEmail = 2
    End Enum

    ''' <summary>
    ''' A kept contact, or a calculator link stored beside the contacts.
    ''' </summary>
    Public Enum ContactType As Integer
        Contact = 0
        CalculatorLink = 1
    End Enum

End Module
