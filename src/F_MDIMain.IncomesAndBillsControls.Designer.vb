Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmnuLAGrp_Savings_Subtotal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStaticStatus As System.Windows.Forms.Label
    Friend WithEvents lblMenuBar_Options As System.Windows.Forms.Label
    Friend WithEvents mnuProjection_BudgetSpace_Sep4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_DeleteOldInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Zip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_OutgoCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_OutgoCat_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_OutgoCat_Import As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_AutoFillLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Holidays As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Holidays_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Holidays_Import As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Holidays_Download As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picIncomes_Cancel As System.Windows.Forms.PictureBox
    Friend WithEvents pnlAllowance As System.Windows.Forms.Panel
    Friend WithEvents picAllowance_Cancel As System.Windows.Forms.PictureBox
    Friend WithEvents lblAllowance_Title As System.Windows.Forms.Label
    Friend WithEvents btnAllowance_DoNotInclude As System.Windows.Forms.Button
    Friend WithEvents btnAllowance_Include As System.Windows.Forms.Button
    Friend WithEvents grpIncomes_Included As System.Windows.Forms.GroupBox
    Friend WithEvents lvwIncomes_Incomes As System.Windows.Forms.ListView
    Friend WithEvents chdrIncomes_OrigValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrIncomes_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrIncomes_Type As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrIncomes_Included As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblIncomes_Toggle As System.Windows.Forms.Label
    Friend WithEvents btnIncomes_Add As System.Windows.Forms.Button
    Friend WithEvents lblOldInfoDeleteMsg As System.Windows.Forms.Label
    Friend WithEvents cmnuLA_Bills_LinkToSaving As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picBills_Cancel As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblBills_OutgoCategory As System.Windows.Forms.Label
    Friend WithEvents cmbBills_OutgoCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblBills_Toggle As System.Windows.Forms.Label
    Friend WithEvents lvwBills_Bills As System.Windows.Forms.ListView
    Friend WithEvents chdrBills_OrigValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBills_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBills_Type As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBills_Included As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmnuLA_CCs_MapTranFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpCreditCards_Included As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
