Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuEvents_WeeklySpendingMoney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents lvwFavContacts As System.Windows.Forms.ListView
    Friend WithEvents chdrContact As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblFavContacts As System.Windows.Forms.Label
    Friend WithEvents splVertical As System.Windows.Forms.Splitter
    Friend WithEvents picLeft_Arrow As System.Windows.Forms.PictureBox
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLookAhead As System.Windows.Forms.Panel
    Friend WithEvents lblProjection_Title As System.Windows.Forms.Label
    Friend WithEvents picProjection_RightArrow As System.Windows.Forms.PictureBox
    Friend WithEvents lvwProjection_Projection As C_FlashFreeListview
    Friend WithEvents pnlCheckingAccount As System.Windows.Forms.Panel
    Friend WithEvents lblHubAccount_Balance As System.Windows.Forms.Label
    Friend WithEvents btnHubAccount_WriteACheck As System.Windows.Forms.Button
    Friend WithEvents btnHubAccount_TransactionRegister As System.Windows.Forms.Button
    Friend WithEvents lvwHubAccount_StatementDates As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblHubAccount_StatementDates As System.Windows.Forms.Label
    Friend WithEvents btnHubAccount_BalanceAccount As System.Windows.Forms.Button
    Friend WithEvents btnHubAccount_DisplayLedgers As System.Windows.Forms.Button
    Friend WithEvents lblHubAccount_CreditCardsTotal As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_CreditCards As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_SavingsTotal As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_Savings As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_LedgerBalancesTotal As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_SummaryLine As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_CushionTotal As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_SpecialFocusTotal As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_BillsTotal As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_SpendingMoneyTotal As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_Cushion As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_SpecialFocus As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_Bills As System.Windows.Forms.Label
    Friend WithEvents lblHubAccount_LedgerBalances As System.Windows.Forms.Label
    Friend WithEvents lblCheckingAccount_Title As System.Windows.Forms.Label
    Friend WithEvents lblMenuBar_About As System.Windows.Forms.Label
    Friend WithEvents mnuProjection_ButtonBar As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuProjection_Spreadsheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_Refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_ShowGroups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Spreadsheet_Subtotal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_Subtotal_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_Subtotal_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Spreadsheet_Subtotal_Income As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_Subtotal_Bills As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_Subtotal_CreditCards As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_Subtotal_SpecialFocus As System.Windows.Forms.ToolStripMenuItem

End Class
