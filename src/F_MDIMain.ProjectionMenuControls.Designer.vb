Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmnuLA_Allowance_Ledger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Bills_Ledger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_CCs_Ledger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_SF_Ledger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Savings_Ledger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnBalSht_CopyPage As System.Windows.Forms.Button
    Friend WithEvents btnDTI_CopyPage As System.Windows.Forms.Button
    Friend WithEvents mnuProjection_Budget As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblDTI_BackToBudget As System.Windows.Forms.Label
    Friend WithEvents lblBalSht_BackToBudget As System.Windows.Forms.Label
    Friend WithEvents lblCalculators_BackToBudget As System.Windows.Forms.Label
    Friend WithEvents lblContacts_BackToBudget As System.Windows.Forms.Label
    Friend WithEvents mnuProjection_Budget_ListAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_ListAll_Bills As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_ListAll_CreditCards As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_ListAll_SinkingFunds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_ListAll_Savings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Ledgers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_PayBillsHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_PayBillsHistory_PayBills As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_Income As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_IncomeVsOutgo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_IncomeVsExpenses As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_SpendingMoney As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuProjection_Budget_Charts_NetCashFlow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_ChgInUnallBal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_Outgo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_Outgo_Amts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_WithUnallBal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuProjection_Budget_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Budget_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Budget_Charts_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Budget_Charts_Sep2 As System.Windows.Forms.ToolStripSeparator
End Class
