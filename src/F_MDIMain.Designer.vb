Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblMenuBar_BuyActivationCode = New System.Windows.Forms.Label()
        Me.lblMenuBar_EnterActivationCode = New System.Windows.Forms.Label()
        Me.lblMenuBar_CheckForUpdate = New System.Windows.Forms.Label()
        Me.lblMenuBar_Options = New System.Windows.Forms.Label()
        Me.lblStaticStatus = New System.Windows.Forms.Label()
        Me.lblMenuBar_About = New System.Windows.Forms.Label()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.picLeft_Arrow = New System.Windows.Forms.PictureBox()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.btnBudgetSpaces = New System.Windows.Forms.Button()
        Me.btnSupport = New System.Windows.Forms.Button()
        Me.btnCalendar = New System.Windows.Forms.Button()
        Me.btnCalculators = New System.Windows.Forms.Button()
        Me.btnContacts = New System.Windows.Forms.Button()
        Me.lblOldInfoDeleteMsg = New System.Windows.Forms.Label()
        Me.lvwFavContacts = New System.Windows.Forms.ListView()
        Me.chdrContact = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblFavContacts = New System.Windows.Forms.Label()
        Me.splVertical = New System.Windows.Forms.Splitter()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlSupport = New System.Windows.Forms.Panel()
        Me.btnSupport_GettingStarted = New System.Windows.Forms.Button()
        Me.lblSupport_BackToBudget = New System.Windows.Forms.Label()
        Me.picSupport_RightArrow = New System.Windows.Forms.PictureBox()
        Me.btnSupport_Tutorials = New System.Windows.Forms.Button()
        Me.btnSupport_TechSupport = New System.Windows.Forms.Button()
        Me.btnSupport_OnlineHelp = New System.Windows.Forms.Button()
        Me.lblSupport_Title = New System.Windows.Forms.Label()
        Me.pnlCalculators = New System.Windows.Forms.Panel()
        Me.grpCalculators_Links = New System.Windows.Forms.GroupBox()
        Me.lblCalculators_RightClickToEdit = New System.Windows.Forms.Label()
        Me.btnCalculators_LinkCopy = New System.Windows.Forms.Button()
        Me.btnCalculators_LinkGo = New System.Windows.Forms.Button()
        Me.btnCalculators_RemoveLink = New System.Windows.Forms.Button()
        Me.btnCalculators_AddLink = New System.Windows.Forms.Button()
        Me.grpCalculators_Debt = New System.Windows.Forms.GroupBox()
        Me.lblCalculators_CreditCards = New System.Windows.Forms.Label()
        Me.lblCalculators_PayoffPlans = New System.Windows.Forms.Label()
        Me.lblCalculators_Loans = New System.Windows.Forms.Label()
        Me.btnCalculators_DebtSnowball = New System.Windows.Forms.Button()
        Me.btnCalculators_OneDebt = New System.Windows.Forms.Button()
        Me.btnCalculators_RemainingBalance = New System.Windows.Forms.Button()
        Me.btnCalculators_NumberOfPayments = New System.Windows.Forms.Button()
        Me.btnCalculators_LoanInterestRate = New System.Windows.Forms.Button()
        Me.btnCalculators_BalloonLoanPayment = New System.Windows.Forms.Button()
        Me.btnCalculators_LoanPayment = New System.Windows.Forms.Button()
        Me.btnCalculators_AmortizeLoan = New System.Windows.Forms.Button()
        Me.grpCalculators_Saving = New System.Windows.Forms.GroupBox()
        Me.btnCalculators_DoublingTime = New System.Windows.Forms.Button()
        Me.btnCalculators_SimpleInterest = New System.Windows.Forms.Button()
        Me.btnCalculators_CompoundInterest = New System.Windows.Forms.Button()
        Me.btnCalculators_SolveForN = New System.Windows.Forms.Button()
        Me.btnCalculators_PaymentAnnuity = New System.Windows.Forms.Button()
        Me.btnCalculators_GrowingAnnuity = New System.Windows.Forms.Button()
        Me.btnCalculators_AnnuityOrdinaryDue = New System.Windows.Forms.Button()
        Me.btnCalculators_AnnualPercentYield = New System.Windows.Forms.Button()
        Me.btnCalculators_Links = New System.Windows.Forms.Button()
        Me.btnCalculators_Debt = New System.Windows.Forms.Button()
        Me.btnCalculators_Saving = New System.Windows.Forms.Button()
        Me.btnCalculators_Income = New System.Windows.Forms.Button()
        Me.lblCalculators_BackToBudget = New System.Windows.Forms.Label()
        Me.lblCalculators_Title = New System.Windows.Forms.Label()
        Me.picCalculators_RightArrow = New System.Windows.Forms.PictureBox()
        Me.grpCalculators_Income = New System.Windows.Forms.GroupBox()
        Me.btnCalculators_NetHourlyRate = New System.Windows.Forms.Button()
        Me.pnlContacts = New System.Windows.Forms.Panel()
        Me.lblContacts_BackToBudget = New System.Windows.Forms.Label()
        Me.lblContacts_ListCCInfo = New System.Windows.Forms.Label()
        Me.cmbContacts_CCInfo = New System.Windows.Forms.ComboBox()
        Me.lblContacts_ListBillInfo = New System.Windows.Forms.Label()
        Me.cmbContacts_BillInfo = New System.Windows.Forms.ComboBox()
        Me.lblContacts_ListContacts = New System.Windows.Forms.Label()
        Me.cmbContacts_Contacts = New System.Windows.Forms.ComboBox()
        Me.lblContacts_BillInfo = New System.Windows.Forms.Label()
        Me.lblContacts_CreditCards = New System.Windows.Forms.Label()
        Me.btnContacts_Import = New System.Windows.Forms.Button()
        Me.btnContacts_Edit = New System.Windows.Forms.Button()
        Me.lblContacts_Title = New System.Windows.Forms.Label()
        Me.picContacts_RightArrow = New System.Windows.Forms.PictureBox()
        Me.pnlSaving = New System.Windows.Forms.Panel()
        Me.btnSavings_Reorder = New System.Windows.Forms.Button()
        Me.btnSavings_Delete = New System.Windows.Forms.Button()
        Me.grpSavings_Included = New System.Windows.Forms.GroupBox()
        Me.lvwSavings_Savings = New System.Windows.Forms.ListView()
        Me.chdrSaving = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSaving_Included = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSaving_Bal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblSavings_Toggle = New System.Windows.Forms.Label()
        Me.picSavings_Cancel = New System.Windows.Forms.PictureBox()
        Me.btnSavings_Add = New System.Windows.Forms.Button()
        Me.lblSaving_Title = New System.Windows.Forms.Label()
        Me.pnlSinkingFund = New System.Windows.Forms.Panel()
        Me.btnSF_Reorder = New System.Windows.Forms.Button()
        Me.btnSF_Delete = New System.Windows.Forms.Button()
        Me.picSinkingFunds_Cancel = New System.Windows.Forms.PictureBox()
        Me.grpSinkingFunds_Included = New System.Windows.Forms.GroupBox()
        Me.lvwSF_Items = New System.Windows.Forms.ListView()
        Me.chdrSF_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSF_Included = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSF_Bal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblSinkingFunds_Toggle = New System.Windows.Forms.Label()
        Me.btnSF_Add = New System.Windows.Forms.Button()
        Me.lblSpecialFocus_Title = New System.Windows.Forms.Label()
        Me.pnlBills = New System.Windows.Forms.Panel()
        Me.btnBills_ReorderBills = New System.Windows.Forms.Button()
        Me.btnBills_Delete = New System.Windows.Forms.Button()
        Me.btnBills_Clone = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.picEditCategory = New System.Windows.Forms.PictureBox()
        Me.btnBills_ReorderCategories = New System.Windows.Forms.Button()
        Me.lvwBills_Bills = New System.Windows.Forms.ListView()
        Me.chdrBills_OrigValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBills_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBills_Type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBills_Included = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLedgerBal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblBills_OutgoCategory = New System.Windows.Forms.Label()
        Me.cmbBills_OutgoCategory = New System.Windows.Forms.ComboBox()
        Me.lblBills_Toggle = New System.Windows.Forms.Label()
        Me.picBills_Cancel = New System.Windows.Forms.PictureBox()
        Me.btnBills_Add = New System.Windows.Forms.Button()
        Me.lblBills_Title = New System.Windows.Forms.Label()
        Me.pnlAllowance = New System.Windows.Forms.Panel()
        Me.btnAllowance_Get = New System.Windows.Forms.Button()
        Me.btnAllowance_Edit = New System.Windows.Forms.Button()
        Me.lblAllowance_Balance = New System.Windows.Forms.Label()
        Me.lblAllowance_Bal = New System.Windows.Forms.Label()
        Me.txtAllowance_Included = New System.Windows.Forms.TextBox()
        Me.lblAllowance_Included = New System.Windows.Forms.Label()
        Me.txtAllowance_SetAsideOn = New System.Windows.Forms.TextBox()
        Me.txtAllowance_WeeksBetweenGets = New System.Windows.Forms.TextBox()
        Me.txtAllowance_GetWeekday = New System.Windows.Forms.TextBox()
        Me.lblAllowance_SetAsideOn = New System.Windows.Forms.Label()
        Me.lblAllowance_WeeksBetween = New System.Windows.Forms.Label()
        Me.lblAllowance_GetWeekday = New System.Windows.Forms.Label()
        Me.lblAllowance_Setup = New System.Windows.Forms.Label()
        Me.btnAllowance_DoNotInclude = New System.Windows.Forms.Button()
        Me.btnAllowance_Include = New System.Windows.Forms.Button()
        Me.picAllowance_Cancel = New System.Windows.Forms.PictureBox()
        Me.lblAllowance_Title = New System.Windows.Forms.Label()
        Me.pnlBalanceSheet = New System.Windows.Forms.Panel()
        Me.picBalSht_ClearHistory = New System.Windows.Forms.PictureBox()
        Me.btnBalSht_Print = New System.Windows.Forms.Button()
        Me.lblBalSht_BackToBudget = New System.Windows.Forms.Label()
        Me.btnBalSht_CopyPage = New System.Windows.Forms.Button()
        Me.btnBalSht_ChartNetWorth = New System.Windows.Forms.Button()
        Me.lblBalSht_History = New System.Windows.Forms.Label()
        Me.btnBalSht_Add = New System.Windows.Forms.Button()
        Me.lblBalSht_TotalAssets = New System.Windows.Forms.Label()
        Me.lblBalSht_TotalLiabilities = New System.Windows.Forms.Label()
        Me.lblBalSht_NetWorth = New System.Windows.Forms.Label()
        Me.lblBalSht_TotalAssetsCaption = New System.Windows.Forms.Label()
        Me.lblBalSht_TotalLiabilitiesCaption = New System.Windows.Forms.Label()
        Me.lblBalSht_NetWorthCaption = New System.Windows.Forms.Label()
        Me.lblBalSht_Liabilities = New System.Windows.Forms.Label()
        Me.lblBalSht_Assets = New System.Windows.Forms.Label()
        Me.lblBalSht_Title = New System.Windows.Forms.Label()
        Me.picBalSht_RightArrow = New System.Windows.Forms.PictureBox()
        Me.pnlCheckingAccount = New System.Windows.Forms.Panel()
        Me.btnHubAccount_OtherDeposit = New System.Windows.Forms.Button()
        Me.picCheckingAccount_Cancel = New System.Windows.Forms.PictureBox()
        Me.btnHubAccount_MapTransactionFile = New System.Windows.Forms.Button()
        Me.lblHubAccount_SpendingMoney = New System.Windows.Forms.Label()
        Me.lblHubAccount_Balance = New System.Windows.Forms.Label()
        Me.btnHubAccount_WriteACheck = New System.Windows.Forms.Button()
        Me.btnHubAccount_TransactionRegister = New System.Windows.Forms.Button()
        Me.lvwHubAccount_StatementDates = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblHubAccount_StatementDates = New System.Windows.Forms.Label()
        Me.btnHubAccount_BalanceAccount = New System.Windows.Forms.Button()
        Me.btnHubAccount_DisplayLedgers = New System.Windows.Forms.Button()
        Me.lblHubAccount_CreditCardsTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_CreditCards = New System.Windows.Forms.Label()
        Me.lblHubAccount_SavingsTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_Savings = New System.Windows.Forms.Label()
        Me.lblHubAccount_LedgerBalancesTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_SummaryLine = New System.Windows.Forms.Label()
        Me.lblHubAccount_CushionTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_SpecialFocusTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_BillsTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_SpendingMoneyTotal = New System.Windows.Forms.Label()
        Me.lblHubAccount_Cushion = New System.Windows.Forms.Label()
        Me.lblHubAccount_SpecialFocus = New System.Windows.Forms.Label()
        Me.lblHubAccount_Bills = New System.Windows.Forms.Label()
        Me.lblHubAccount_LedgerBalances = New System.Windows.Forms.Label()
        Me.lblCheckingAccount_Title = New System.Windows.Forms.Label()
        Me.pnlDTIRatio = New System.Windows.Forms.Panel()
        Me.btnDTI_Print = New System.Windows.Forms.Button()
        Me.lblDTI_BackToBudget = New System.Windows.Forms.Label()
        Me.btnDTI_CopyPage = New System.Windows.Forms.Button()
        Me.btnDTI_AddIncome = New System.Windows.Forms.Button()
        Me.lblDTI_Value = New System.Windows.Forms.Label()
        Me.btnDTI_AddBill = New System.Windows.Forms.Button()
        Me.lblDTI_DebtToIncomeRatio = New System.Windows.Forms.Label()
        Me.lblDTI_GrossMonthlyIncome = New System.Windows.Forms.Label()
        Me.lblDTI_MonthlyBils = New System.Windows.Forms.Label()
        Me.lblDTI_Title = New System.Windows.Forms.Label()
        Me.picDTI_RightArrow = New System.Windows.Forms.PictureBox()
        Me.pnlCreditCards = New System.Windows.Forms.Panel()
        Me.btnCreditCards_Reorder = New System.Windows.Forms.Button()
        Me.btnCreditCards_Delete = New System.Windows.Forms.Button()
        Me.lnkCreditCards_Payments = New System.Windows.Forms.LinkLabel()
        Me.picCreditCards_Cancel = New System.Windows.Forms.PictureBox()
        Me.grpCreditCards_Included = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lvwCreditCards_Cards = New System.Windows.Forms.ListView()
        Me.chdrCreditCards_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrCreditCards_Active = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrCreditCards_Map = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrCreditCards_Bal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnCreditCards_Add = New System.Windows.Forms.Button()
        Me.lblCreditCards_Title = New System.Windows.Forms.Label()
        Me.pnlIncome = New System.Windows.Forms.Panel()
        Me.btnIncomes_Reorder = New System.Windows.Forms.Button()
        Me.btnIncomes_Delete = New System.Windows.Forms.Button()
        Me.btnIncomes_Clone = New System.Windows.Forms.Button()
        Me.btnIncomes_Add = New System.Windows.Forms.Button()
        Me.grpIncomes_Included = New System.Windows.Forms.GroupBox()
        Me.lvwIncomes_Incomes = New System.Windows.Forms.ListView()
        Me.chdrIncomes_OrigValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrIncomes_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrIncomes_Type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrIncomes_Included = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblIncomes_Toggle = New System.Windows.Forms.Label()
        Me.picIncomes_Cancel = New System.Windows.Forms.PictureBox()
        Me.lblIncome_Title = New System.Windows.Forms.Label()
        Me.pnlLookAhead = New System.Windows.Forms.Panel()
        Me.btnBudget_Savings = New System.Windows.Forms.Button()
        Me.btnBudget_SinkingFunds = New System.Windows.Forms.Button()
        Me.btnBudget_CreditCards = New System.Windows.Forms.Button()
        Me.btnBudget_Bills = New System.Windows.Forms.Button()
        Me.btnBudget_Allowance = New System.Windows.Forms.Button()
        Me.btnBudget_CheckingAcct = New System.Windows.Forms.Button()
        Me.btnBudget_Income = New System.Windows.Forms.Button()
        Me.lblProjection_Adjust = New System.Windows.Forms.Label()
        Me.mnuProjection_ButtonBar = New System.Windows.Forms.MenuStrip()
        Me.mnuProjection_BudgetSpace_Sep4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_CheckingAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_BudgetSpace_Holidays = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Holidays_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Holidays_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Holidays_Download = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_OutgoCat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_OutgoCat_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_OutgoCat_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_AutoFillLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_BudgetSpace_DTI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_NetWorth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_BudgetSpace_Backup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_Restore = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_BudgetSpace_Zip = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_BudgetSpace_DeleteOldInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Items = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Items_Incomes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Items_Allowance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Items_Bills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Items_CreditCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Items_SinkingFunds = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Items_Savings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_ListAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_ListAll_Bills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_ListAll_CreditCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_ListAll_SinkingFunds = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_ListAll_Savings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Ledgers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_PayBills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_PayBills_For = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_PayBillsHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_PayBillsHistory_PayBills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_PayBillsHistory_Payments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_PayBillsHistory_ByOutgoCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_Charts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_Income = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_IncomeVsOutgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_IncomeVsExpenses = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_Charts_SpendingMoney = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_Charts_NetCashFlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_ChgInUnallBal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Budget_Charts_RowTotals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Amts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_months_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_Expand = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_Expand_Income = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_Bills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_CreditCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_SpecialFocus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Expand_Saving = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_Subtotal_Income = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_Bills = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_CreditCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Subtotal_Saving = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_ShowGroups = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_ShowRowTotals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProjection_Spreadsheet_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjection_Spreadsheet_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblProjection_Title = New System.Windows.Forms.Label()
        Me.picProjection_RightArrow = New System.Windows.Forms.PictureBox()
        Me.cmnuLA_Income = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_Income_EnterADeposit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Income_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Income_FutureAmountChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Income_WeeklyScheduleChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Income_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Income_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Income_Preview = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Income_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Income_SubtotalGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_Bills_ChangeNextPayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_ChangeNextPayment_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_ChangeNextPayment_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_FutureAmountChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_MakeOneOnlinePayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_MiscPayments = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Bills_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_LinkToSaving = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Bills_Info = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_Ledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_PaymentHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Bills_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Bills_Preview = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Savings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_Savings_FutureAmountChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Savings_UnscheduledAmounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Savings_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Savings_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Savings_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Savings_Ledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Savings_SetAsideHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuBalSht = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuBalSht_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuBalSht_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Allowance = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_Allowance_Get = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Allowance_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Allowance_Ledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Allowance_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_Allowance_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_Allowance_Preview = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CreditCards = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_CCs_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Edit_Activity = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Edit_CreditCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_MapTranFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Reconcile = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_ListStmtDates = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_CCs_LinkToSaving = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_CCs_Info = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Ledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_PaymentHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_BillsPaid = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_CCs_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_CCs_Amortize = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_SF = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLA_SF_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_SF_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLA_SF_Ledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLA_SF_SetAsideHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuDTIRatio = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuDTIRatio_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuDTIRatio_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLAGrp_CreditCards_Sep1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLAGrp_CreditCards_Subtotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuLAGrp_CreditCards_CreditCardPayments = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLAGrp_SF = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLAGrp_SF_Subtotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLAGrp_Bills = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLAGrp_Bills_Subtotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLAGrp_Savings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLAGrp_Savings_Subtotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lvwCalculators_Links = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrURL = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwContacts_CreditCards_New = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrContacts_CreditCardName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrContacts_CreditCardIncluded = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwContacts_Bills = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrContacts_BillName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrContacts_BillIncluded = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrContacts_BillType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwContacts_Contacts = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrContacts = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrContacts_Fav = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwBalSht_History = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrHistory_Hidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrHistory_Date = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrHistory_Assests = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLiabilities = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrHistory_NetWorth = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwBalSht_Liabilities = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrLiabilities_Description = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLiabilities_Amount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwBalSht_Assets = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrAssests_Description = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAssets_Amount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwDTI_MonthlyBills = New A_Real_Budget.C_FlashFreeListview()
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwDTI_GrossMonthlyIncome = New A_Real_Budget.C_FlashFreeListview()
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwProjection_Projection = New A_Real_Budget.C_FlashFreeListview()
        Me.pnlTop.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        CType(Me.picLeft_Arrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenu.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.pnlSupport.SuspendLayout()
        CType(Me.picSupport_RightArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCalculators.SuspendLayout()
        Me.grpCalculators_Links.SuspendLayout()
        Me.grpCalculators_Debt.SuspendLayout()
        Me.grpCalculators_Saving.SuspendLayout()
        CType(Me.picCalculators_RightArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCalculators_Income.SuspendLayout()
        Me.pnlContacts.SuspendLayout()
        CType(Me.picContacts_RightArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSaving.SuspendLayout()
        Me.grpSavings_Included.SuspendLayout()
        CType(Me.picSavings_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSinkingFund.SuspendLayout()
        CType(Me.picSinkingFunds_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSinkingFunds_Included.SuspendLayout()
        Me.pnlBills.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picEditCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBills_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAllowance.SuspendLayout()
        CType(Me.picAllowance_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBalanceSheet.SuspendLayout()
        CType(Me.picBalSht_ClearHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBalSht_RightArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCheckingAccount.SuspendLayout()
        CType(Me.picCheckingAccount_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDTIRatio.SuspendLayout()
        CType(Me.picDTI_RightArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCreditCards.SuspendLayout()
        CType(Me.picCreditCards_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCreditCards_Included.SuspendLayout()
        Me.pnlIncome.SuspendLayout()
        Me.grpIncomes_Included.SuspendLayout()
        CType(Me.picIncomes_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLookAhead.SuspendLayout()
        Me.mnuProjection_ButtonBar.SuspendLayout()
        CType(Me.picProjection_RightArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuLA_Income.SuspendLayout()
        Me.cmnuLA_Bills.SuspendLayout()
        Me.cmnuLA_Savings.SuspendLayout()
        Me.cmnuBalSht.SuspendLayout()
        Me.cmnuLA_Allowance.SuspendLayout()
        Me.cmnuLA_CreditCards.SuspendLayout()
        Me.cmnuLA_SF.SuspendLayout()
        Me.cmnuDTIRatio.SuspendLayout()
        Me.cmnuLAGrp_CreditCards_Sep1.SuspendLayout()
        Me.cmnuLAGrp_SF.SuspendLayout()
        Me.cmnuLAGrp_Bills.SuspendLayout()
        Me.cmnuLAGrp_Savings.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "help")
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.lblMenuBar_BuyActivationCode)
        Me.pnlTop.Controls.Add(Me.lblMenuBar_EnterActivationCode)
        Me.pnlTop.Controls.Add(Me.lblMenuBar_CheckForUpdate)
        Me.pnlTop.Controls.Add(Me.lblMenuBar_Options)
        Me.pnlTop.Controls.Add(Me.lblStaticStatus)
        Me.pnlTop.Controls.Add(Me.lblMenuBar_About)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1358, 35)
        Me.pnlTop.TabIndex = 0
        '
        'lblMenuBar_BuyActivationCode
        '
        Me.lblMenuBar_BuyActivationCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenuBar_BuyActivationCode.AutoSize = True
        Me.lblMenuBar_BuyActivationCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenuBar_BuyActivationCode.Location = New System.Drawing.Point(967, 11)
        Me.lblMenuBar_BuyActivationCode.Name = "lblMenuBar_BuyActivationCode"
        Me.lblMenuBar_BuyActivationCode.Size = New System.Drawing.Size(101, 13)
        Me.lblMenuBar_BuyActivationCode.TabIndex = 56
        Me.lblMenuBar_BuyActivationCode.Text = "Buy activation code"
        '
        'lblMenuBar_EnterActivationCode
        '
        Me.lblMenuBar_EnterActivationCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenuBar_EnterActivationCode.AutoSize = True
        Me.lblMenuBar_EnterActivationCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenuBar_EnterActivationCode.Location = New System.Drawing.Point(1074, 11)
        Me.lblMenuBar_EnterActivationCode.Name = "lblMenuBar_EnterActivationCode"
        Me.lblMenuBar_EnterActivationCode.Size = New System.Drawing.Size(87, 13)
        Me.lblMenuBar_EnterActivationCode.TabIndex = 55
        Me.lblMenuBar_EnterActivationCode.Text = "Activate program"
        '
        'lblMenuBar_CheckForUpdate
        '
        Me.lblMenuBar_CheckForUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenuBar_CheckForUpdate.AutoSize = True
        Me.lblMenuBar_CheckForUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenuBar_CheckForUpdate.Location = New System.Drawing.Point(1167, 11)
        Me.lblMenuBar_CheckForUpdate.Name = "lblMenuBar_CheckForUpdate"
        Me.lblMenuBar_CheckForUpdate.Size = New System.Drawing.Size(89, 13)
        Me.lblMenuBar_CheckForUpdate.TabIndex = 54
        Me.lblMenuBar_CheckForUpdate.Text = "Check for update"
        '
        'lblMenuBar_Options
        '
        Me.lblMenuBar_Options.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenuBar_Options.AutoSize = True
        Me.lblMenuBar_Options.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenuBar_Options.Location = New System.Drawing.Point(1262, 11)
        Me.lblMenuBar_Options.Name = "lblMenuBar_Options"
        Me.lblMenuBar_Options.Size = New System.Drawing.Size(43, 13)
        Me.lblMenuBar_Options.TabIndex = 53
        Me.lblMenuBar_Options.Text = "Options"
        '
        'lblStaticStatus
        '
        Me.lblStaticStatus.AutoSize = True
        Me.lblStaticStatus.BackColor = System.Drawing.Color.White
        Me.lblStaticStatus.Location = New System.Drawing.Point(22, 11)
        Me.lblStaticStatus.Name = "lblStaticStatus"
        Me.lblStaticStatus.Size = New System.Drawing.Size(22, 13)
        Me.lblStaticStatus.TabIndex = 45
        Me.lblStaticStatus.Text = "xxx"
        Me.lblStaticStatus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMenuBar_About
        '
        Me.lblMenuBar_About.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMenuBar_About.AutoSize = True
        Me.lblMenuBar_About.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenuBar_About.Location = New System.Drawing.Point(1311, 11)
        Me.lblMenuBar_About.Name = "lblMenuBar_About"
        Me.lblMenuBar_About.Size = New System.Drawing.Size(35, 13)
        Me.lblMenuBar_About.TabIndex = 48
        Me.lblMenuBar_About.Text = "About"
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlLeft.Controls.Add(Me.picLeft_Arrow)
        Me.pnlLeft.Controls.Add(Me.pnlMenu)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 35)
        Me.pnlLeft.MinimumSize = New System.Drawing.Size(180, 425)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(180, 586)
        Me.pnlLeft.TabIndex = 12
        '
        'picLeft_Arrow
        '
        Me.picLeft_Arrow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLeft_Arrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLeft_Arrow.Image = CType(resources.GetObject("picLeft_Arrow.Image"), System.Drawing.Image)
        Me.picLeft_Arrow.Location = New System.Drawing.Point(160, 4)
        Me.picLeft_Arrow.Name = "picLeft_Arrow"
        Me.picLeft_Arrow.Size = New System.Drawing.Size(16, 16)
        Me.picLeft_Arrow.TabIndex = 4
        Me.picLeft_Arrow.TabStop = False
        '
        'pnlMenu
        '
        Me.pnlMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMenu.BackColor = System.Drawing.Color.MidnightBlue
        Me.pnlMenu.Controls.Add(Me.btnBudgetSpaces)
        Me.pnlMenu.Controls.Add(Me.btnSupport)
        Me.pnlMenu.Controls.Add(Me.btnCalendar)
        Me.pnlMenu.Controls.Add(Me.btnCalculators)
        Me.pnlMenu.Controls.Add(Me.btnContacts)
        Me.pnlMenu.Controls.Add(Me.lblOldInfoDeleteMsg)
        Me.pnlMenu.Controls.Add(Me.lvwFavContacts)
        Me.pnlMenu.Controls.Add(Me.lblFavContacts)
        Me.pnlMenu.Location = New System.Drawing.Point(0, 25)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(180, 561)
        Me.pnlMenu.TabIndex = 3
        '
        'btnBudgetSpaces
        '
        Me.btnBudgetSpaces.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBudgetSpaces.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnBudgetSpaces.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnBudgetSpaces.FlatAppearance.BorderSize = 0
        Me.btnBudgetSpaces.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnBudgetSpaces.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnBudgetSpaces.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBudgetSpaces.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBudgetSpaces.ForeColor = System.Drawing.Color.White
        Me.btnBudgetSpaces.Location = New System.Drawing.Point(12, 18)
        Me.btnBudgetSpaces.Name = "btnBudgetSpaces"
        Me.btnBudgetSpaces.Size = New System.Drawing.Size(155, 37)
        Me.btnBudgetSpaces.TabIndex = 198
        Me.btnBudgetSpaces.TabStop = False
        Me.btnBudgetSpaces.Text = "Budget spaces"
        Me.btnBudgetSpaces.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBudgetSpaces.UseVisualStyleBackColor = False
        '
        'btnSupport
        '
        Me.btnSupport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSupport.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnSupport.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnSupport.FlatAppearance.BorderSize = 0
        Me.btnSupport.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSupport.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnSupport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSupport.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSupport.ForeColor = System.Drawing.Color.White
        Me.btnSupport.Location = New System.Drawing.Point(12, 187)
        Me.btnSupport.Name = "btnSupport"
        Me.btnSupport.Size = New System.Drawing.Size(155, 37)
        Me.btnSupport.TabIndex = 197
        Me.btnSupport.TabStop = False
        Me.btnSupport.Text = "Help"
        Me.btnSupport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSupport.UseVisualStyleBackColor = False
        '
        'btnCalendar
        '
        Me.btnCalendar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCalendar.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnCalendar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnCalendar.FlatAppearance.BorderSize = 0
        Me.btnCalendar.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnCalendar.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnCalendar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalendar.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalendar.ForeColor = System.Drawing.Color.White
        Me.btnCalendar.Location = New System.Drawing.Point(12, 101)
        Me.btnCalendar.Name = "btnCalendar"
        Me.btnCalendar.Size = New System.Drawing.Size(155, 37)
        Me.btnCalendar.TabIndex = 196
        Me.btnCalendar.TabStop = False
        Me.btnCalendar.Text = "Calendar"
        Me.btnCalendar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalendar.UseVisualStyleBackColor = False
        '
        'btnCalculators
        '
        Me.btnCalculators.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCalculators.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnCalculators.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnCalculators.FlatAppearance.BorderSize = 0
        Me.btnCalculators.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnCalculators.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnCalculators.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculators.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators.ForeColor = System.Drawing.Color.White
        Me.btnCalculators.Location = New System.Drawing.Point(12, 144)
        Me.btnCalculators.Name = "btnCalculators"
        Me.btnCalculators.Size = New System.Drawing.Size(155, 37)
        Me.btnCalculators.TabIndex = 195
        Me.btnCalculators.TabStop = False
        Me.btnCalculators.Text = "Calculators"
        Me.btnCalculators.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators.UseVisualStyleBackColor = False
        '
        'btnContacts
        '
        Me.btnContacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContacts.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnContacts.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnContacts.FlatAppearance.BorderSize = 0
        Me.btnContacts.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnContacts.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.MenuHighlight
        Me.btnContacts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContacts.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContacts.ForeColor = System.Drawing.Color.White
        Me.btnContacts.Location = New System.Drawing.Point(12, 58)
        Me.btnContacts.Name = "btnContacts"
        Me.btnContacts.Size = New System.Drawing.Size(155, 37)
        Me.btnContacts.TabIndex = 194
        Me.btnContacts.TabStop = False
        Me.btnContacts.Text = "Contacts"
        Me.btnContacts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnContacts.UseVisualStyleBackColor = False
        '
        'lblOldInfoDeleteMsg
        '
        Me.lblOldInfoDeleteMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOldInfoDeleteMsg.ForeColor = System.Drawing.Color.White
        Me.lblOldInfoDeleteMsg.Location = New System.Drawing.Point(6, 537)
        Me.lblOldInfoDeleteMsg.Name = "lblOldInfoDeleteMsg"
        Me.lblOldInfoDeleteMsg.Size = New System.Drawing.Size(168, 17)
        Me.lblOldInfoDeleteMsg.TabIndex = 188
        Me.lblOldInfoDeleteMsg.Text = "Old info delete msg"
        Me.lblOldInfoDeleteMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvwFavContacts
        '
        Me.lvwFavContacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFavContacts.BackColor = System.Drawing.Color.MidnightBlue
        Me.lvwFavContacts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwFavContacts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrContact})
        Me.lvwFavContacts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lvwFavContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwFavContacts.ForeColor = System.Drawing.Color.White
        Me.lvwFavContacts.FullRowSelect = True
        Me.lvwFavContacts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwFavContacts.HideSelection = False
        Me.lvwFavContacts.Location = New System.Drawing.Point(12, 309)
        Me.lvwFavContacts.MultiSelect = False
        Me.lvwFavContacts.Name = "lvwFavContacts"
        Me.lvwFavContacts.Size = New System.Drawing.Size(155, 225)
        Me.lvwFavContacts.TabIndex = 38
        Me.lvwFavContacts.TabStop = False
        Me.lvwFavContacts.UseCompatibleStateImageBehavior = False
        Me.lvwFavContacts.View = System.Windows.Forms.View.Details
        '
        'chdrContact
        '
        Me.chdrContact.Text = "My favorite contacts"
        Me.chdrContact.Width = 156
        '
        'lblFavContacts
        '
        Me.lblFavContacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFavContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFavContacts.ForeColor = System.Drawing.Color.White
        Me.lblFavContacts.Location = New System.Drawing.Point(2, 286)
        Me.lblFavContacts.Name = "lblFavContacts"
        Me.lblFavContacts.Size = New System.Drawing.Size(178, 20)
        Me.lblFavContacts.TabIndex = 37
        Me.lblFavContacts.Text = "Favorite Contacts"
        Me.lblFavContacts.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'splVertical
        '
        Me.splVertical.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.splVertical.Location = New System.Drawing.Point(180, 35)
        Me.splVertical.Name = "splVertical"
        Me.splVertical.Size = New System.Drawing.Size(2, 586)
        Me.splVertical.TabIndex = 13
        Me.splVertical.TabStop = False
        '
        'pnlRight
        '
        Me.pnlRight.BackColor = System.Drawing.Color.Transparent
        Me.pnlRight.Controls.Add(Me.pnlBills)
        Me.pnlRight.Controls.Add(Me.pnlSupport)
        Me.pnlRight.Controls.Add(Me.pnlCalculators)
        Me.pnlRight.Controls.Add(Me.pnlContacts)
        Me.pnlRight.Controls.Add(Me.pnlSaving)
        Me.pnlRight.Controls.Add(Me.pnlSinkingFund)
        Me.pnlRight.Controls.Add(Me.pnlAllowance)
        Me.pnlRight.Controls.Add(Me.pnlBalanceSheet)
        Me.pnlRight.Controls.Add(Me.pnlCheckingAccount)
        Me.pnlRight.Controls.Add(Me.pnlDTIRatio)
        Me.pnlRight.Controls.Add(Me.pnlCreditCards)
        Me.pnlRight.Controls.Add(Me.pnlIncome)
        Me.pnlRight.Controls.Add(Me.pnlLookAhead)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(182, 35)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(1176, 586)
        Me.pnlRight.TabIndex = 13
        '
        'pnlSupport
        '
        Me.pnlSupport.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlSupport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSupport.Controls.Add(Me.btnSupport_GettingStarted)
        Me.pnlSupport.Controls.Add(Me.lblSupport_BackToBudget)
        Me.pnlSupport.Controls.Add(Me.picSupport_RightArrow)
        Me.pnlSupport.Controls.Add(Me.btnSupport_Tutorials)
        Me.pnlSupport.Controls.Add(Me.btnSupport_TechSupport)
        Me.pnlSupport.Controls.Add(Me.btnSupport_OnlineHelp)
        Me.pnlSupport.Controls.Add(Me.lblSupport_Title)
        Me.pnlSupport.Location = New System.Drawing.Point(928, 145)
        Me.pnlSupport.Name = "pnlSupport"
        Me.pnlSupport.Size = New System.Drawing.Size(169, 384)
        Me.pnlSupport.TabIndex = 44
        '
        'btnSupport_GettingStarted
        '
        Me.btnSupport_GettingStarted.BackColor = System.Drawing.Color.White
        Me.btnSupport_GettingStarted.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSupport_GettingStarted.FlatAppearance.BorderSize = 0
        Me.btnSupport_GettingStarted.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSupport_GettingStarted.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSupport_GettingStarted.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSupport_GettingStarted.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSupport_GettingStarted.Image = CType(resources.GetObject("btnSupport_GettingStarted.Image"), System.Drawing.Image)
        Me.btnSupport_GettingStarted.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSupport_GettingStarted.Location = New System.Drawing.Point(32, 79)
        Me.btnSupport_GettingStarted.Name = "btnSupport_GettingStarted"
        Me.btnSupport_GettingStarted.Size = New System.Drawing.Size(117, 111)
        Me.btnSupport_GettingStarted.TabIndex = 201
        Me.btnSupport_GettingStarted.TabStop = False
        Me.btnSupport_GettingStarted.Text = "Getting Started"
        Me.btnSupport_GettingStarted.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSupport_GettingStarted.UseVisualStyleBackColor = False
        '
        'lblSupport_BackToBudget
        '
        Me.lblSupport_BackToBudget.AutoSize = True
        Me.lblSupport_BackToBudget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSupport_BackToBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupport_BackToBudget.Location = New System.Drawing.Point(29, 5)
        Me.lblSupport_BackToBudget.Name = "lblSupport_BackToBudget"
        Me.lblSupport_BackToBudget.Size = New System.Drawing.Size(89, 15)
        Me.lblSupport_BackToBudget.TabIndex = 200
        Me.lblSupport_BackToBudget.Text = "Back to Budget"
        '
        'picSupport_RightArrow
        '
        Me.picSupport_RightArrow.Cursor = System.Windows.Forms.Cursors.Hand
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
