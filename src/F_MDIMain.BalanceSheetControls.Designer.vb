Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmnuLA_Bills_Info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Bills_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuLA_Bills_ChangeNextPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Bills_ChangeNextPayment_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Bills_ChangeNextPayment_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Bills_FutureAmountChanges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Bills_MakeOneOnlinePayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Bills_MiscPayments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Bills_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuLA_Bills_PaymentHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Savings As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuLA_Savings_FutureAmountChanges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Savings_UnscheduledAmounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Savings_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlBalanceSheet As System.Windows.Forms.Panel
    Friend WithEvents lblBalSht_Title As System.Windows.Forms.Label
    Friend WithEvents picBalSht_RightArrow As System.Windows.Forms.PictureBox
    Friend WithEvents lvwBalSht_Assets As C_FlashFreeListview
    Friend WithEvents chdrAssests_Description As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAssets_Amount As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblBalSht_Assets As System.Windows.Forms.Label
    Friend WithEvents lvwBalSht_Liabilities As C_FlashFreeListview
    Friend WithEvents chdrLiabilities_Description As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrLiabilities_Amount As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblBalSht_Liabilities As System.Windows.Forms.Label
    Friend WithEvents lblBalSht_TotalAssetsCaption As System.Windows.Forms.Label
    Friend WithEvents lblBalSht_TotalLiabilitiesCaption As System.Windows.Forms.Label
    Friend WithEvents lblBalSht_NetWorthCaption As System.Windows.Forms.Label
    Friend WithEvents lblBalSht_TotalAssets As System.Windows.Forms.Label
    Friend WithEvents lblBalSht_TotalLiabilities As System.Windows.Forms.Label
    Friend WithEvents lblBalSht_NetWorth As System.Windows.Forms.Label
    Friend WithEvents btnBalSht_Add As System.Windows.Forms.Button
    Friend WithEvents cmnuBalSht As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuBalSht_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuBalSht_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlCreditCards As System.Windows.Forms.Panel
    Friend WithEvents btnCreditCards_Add As System.Windows.Forms.Button
    Friend WithEvents lblCreditCards_Title As System.Windows.Forms.Label
    Friend WithEvents cmnuLA_Allowance As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuLA_Allowance_Get As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Allowance_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuLA_Income_SubtotalGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_CreditCards As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuLA_CCs_Info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_CCs_PaymentHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_CCs_Sep1 As System.Windows.Forms.ToolStripSeparator

End Class
