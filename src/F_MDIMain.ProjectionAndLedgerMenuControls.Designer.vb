Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuProjection_Budget_Charts_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuProjection_Spreadsheet_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBalSht_Print As System.Windows.Forms.Button
    Friend WithEvents mnuProjection_Spreadsheet_months As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_months_12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_Spreadsheet_Sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents picBalSht_ClearHistory As System.Windows.Forms.PictureBox
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents btnIncomes_Delete As System.Windows.Forms.Button
    Friend WithEvents btnIncomes_Clone As System.Windows.Forms.Button
    Friend WithEvents btnBills_Delete As System.Windows.Forms.Button
    Friend WithEvents btnBills_Clone As System.Windows.Forms.Button
    Friend WithEvents btnIncomes_Reorder As System.Windows.Forms.Button
    Friend WithEvents btnBills_ReorderBills As System.Windows.Forms.Button
    Friend WithEvents btnBills_ReorderCategories As System.Windows.Forms.Button
    Friend WithEvents btnCreditCards_Reorder As System.Windows.Forms.Button
    Friend WithEvents btnCreditCards_Delete As System.Windows.Forms.Button
    Friend WithEvents btnSF_Reorder As System.Windows.Forms.Button
    Friend WithEvents btnSF_Delete As System.Windows.Forms.Button
    Friend WithEvents btnSavings_Reorder As System.Windows.Forms.Button
    Friend WithEvents btnSavings_Delete As System.Windows.Forms.Button
    Friend WithEvents cmnuLA_Income_Preview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Income_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuLA_Bills_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuLA_Bills_Preview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblProjection_Adjust As System.Windows.Forms.Label
    Friend WithEvents cmnuLA_Income_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Allowance_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuLA_Allowance_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLA_Bills_Edit As System.Windows.Forms.ToolStripMenuItem

End Class
