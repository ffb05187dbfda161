<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Ledgers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Ledgers))
        Me.lblLedgerName = New System.Windows.Forms.Label()
        Me.cmbDays = New System.Windows.Forms.ComboBox()
        Me.chkHideZeroBalances = New System.Windows.Forms.CheckBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.lblScope = New System.Windows.Forms.Label()
        Me.btnMoveMoney = New System.Windows.Forms.Button()
        Me.btnConsolidateMoney = New System.Windows.Forms.Button()
        Me.lvwLedgerDetails = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrHidden = New System.Windows.Forms.ColumnHeader()
        Me.chdrDate = New System.Windows.Forms.ColumnHeader()
        Me.chdrDescription = New System.Windows.Forms.ColumnHeader()
        Me.chdrMemo = New System.Windows.Forms.ColumnHeader()
        Me.chdrOutgoCategory = New System.Windows.Forms.ColumnHeader()
        Me.chdrWithdraw = New System.Windows.Forms.ColumnHeader()
        Me.chdrAdd = New System.Windows.Forms.ColumnHeader()
        Me.lvwLedgers = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrLedger = New System.Windows.Forms.ColumnHeader()
        Me.chdrBalance = New System.Windows.Forms.ColumnHeader()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLedgerName
        '
        Me.lblLedgerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLedgerName.AutoSize = True
        Me.lblLedgerName.Location = New System.Drawing.Point(309, 32)
        Me.lblLedgerName.Name = "lblLedgerName"
        Me.lblLedgerName.Size = New System.Drawing.Size(74, 13)
        Me.lblLedgerName.TabIndex = 4
        Me.lblLedgerName.Text = "Ledger entries"
        Me.lblLedgerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbDays
        '
        Me.cmbDays.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDays.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDays.FormattingEnabled = True
        Me.cmbDays.Location = New System.Drawing.Point(760, 29)
        Me.cmbDays.Name = "cmbDays"
        Me.cmbDays.Size = New System.Drawing.Size(139, 21)
        Me.cmbDays.TabIndex = 3
        '
        'chkHideZeroBalances
        '
        Me.chkHideZeroBalances.AutoSize = True
        Me.chkHideZeroBalances.Checked = True
        Me.chkHideZeroBalances.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHideZeroBalances.Location = New System.Drawing.Point(194, 9)
        Me.chkHideZeroBalances.Name = "chkHideZeroBalances"
        Me.chkHideZeroBalances.Size = New System.Drawing.Size(117, 17)
        Me.chkHideZeroBalances.TabIndex = 5
        Me.chkHideZeroBalances.Text = "Hide zero balances"
        Me.chkHideZeroBalances.UseVisualStyleBackColor = True
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(937, 29)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 50
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print ledger (Ctrl+P)")
        '
        'lblScope
        '
        Me.lblScope.AutoSize = True
        Me.lblScope.Location = New System.Drawing.Point(716, 32)
        Me.lblScope.Name = "lblScope"
        Me.lblScope.Size = New System.Drawing.Size(38, 13)
        Me.lblScope.TabIndex = 52
        Me.lblScope.Text = "Scope"
        '
        'btnMoveMoney
        '
        Me.btnMoveMoney.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMoveMoney.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoveMoney.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMoveMoney.Location = New System.Drawing.Point(12, 385)
        Me.btnMoveMoney.Name = "btnMoveMoney"
        Me.btnMoveMoney.Size = New System.Drawing.Size(131, 24)
        Me.btnMoveMoney.TabIndex = 1
        Me.btnMoveMoney.TabStop = False
        Me.btnMoveMoney.Text = "Move money"
        Me.btnMoveMoney.UseVisualStyleBackColor = False
        '
        'btnConsolidateMoney
        '
        Me.btnConsolidateMoney.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsolidateMoney.BackColor = System.Drawing.SystemColors.Control
        Me.btnConsolidateMoney.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConsolidateMoney.Location = New System.Drawing.Point(172, 385)
        Me.btnConsolidateMoney.Name = "btnConsolidateMoney"
        Me.btnConsolidateMoney.Size = New System.Drawing.Size(131, 24)
        Me.btnConsolidateMoney.TabIndex = 2
        Me.btnConsolidateMoney.TabStop = False
        Me.btnConsolidateMoney.Text = "Consolidate money"
        Me.btnConsolidateMoney.UseVisualStyleBackColor = False
        '
        'lvwLedgerDetails
        '
        Me.lvwLedgerDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwLedgerDetails.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwLedgerDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrDate, Me.chdrDescription, Me.chdrMemo, Me.chdrOutgoCategory, Me.chdrWithdraw, Me.chdrAdd})
        Me.lvwLedgerDetails.HideSelection = False
        Me.lvwLedgerDetails.Location = New System.Drawing.Point(309, 56)
        Me.lvwLedgerDetails.Name = "lvwLedgerDetails"
        Me.lvwLedgerDetails.Size = New System.Drawing.Size(644, 353)
        Me.lvwLedgerDetails.TabIndex = 4
        Me.lvwLedgerDetails.UseCompatibleStateImageBehavior = False
        Me.lvwLedgerDetails.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrDate
        '
        Me.chdrDate.Text = "Date"
        Me.chdrDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDate.Width = 90
        '
        'chdrDescription
        '
        Me.chdrDescription.Text = "Description"
        Me.chdrDescription.Width = 115
        '
        'chdrMemo
        '
        Me.chdrMemo.Text = "Memo"
        Me.chdrMemo.Width = 116
        '
        'chdrOutgoCategory
        '
        Me.chdrOutgoCategory.Text = "Outgo Category"
        Me.chdrOutgoCategory.Width = 116
        '
        'chdrWithdraw
        '
        Me.chdrWithdraw.Text = "Withdraw"
        Me.chdrWithdraw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrWithdraw.Width = 90
        '
        'chdrAdd
        '
        Me.chdrAdd.Text = "Add"
        Me.chdrAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAdd.Width = 90
        '
        'lvwLedgers
        '
        Me.lvwLedgers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwLedgers.BackColor = System.Drawing.SystemColors.Window
        Me.lvwLedgers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrLedger, Me.chdrBalance})
        Me.lvwLedgers.FullRowSelect = True
        Me.lvwLedgers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwLedgers.HideSelection = False
        Me.lvwLedgers.Location = New System.Drawing.Point(12, 32)
        Me.lvwLedgers.MultiSelect = False
        Me.lvwLedgers.Name = "lvwLedgers"
        Me.lvwLedgers.Size = New System.Drawing.Size(291, 347)
        Me.lvwLedgers.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwLedgers.TabIndex = 0
        Me.lvwLedgers.UseCompatibleStateImageBehavior = False
        Me.lvwLedgers.View = System.Windows.Forms.View.Details
        '
        'chdrLedger
        '
        Me.chdrLedger.Text = "Ledger"
        Me.chdrLedger.Width = 173
        '
        'chdrBalance
        '
        Me.chdrBalance.Text = "Balance"
        Me.chdrBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBalance.Width = 90
        '
        'F_Ledgers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(965, 421)
        Me.Controls.Add(Me.btnConsolidateMoney)
        Me.Controls.Add(Me.btnMoveMoney)
        Me.Controls.Add(Me.lblScope)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.chkHideZeroBalances)
        Me.Controls.Add(Me.cmbDays)
        Me.Controls.Add(Me.lblLedgerName)
        Me.Controls.Add(Me.lvwLedgerDetails)
        Me.Controls.Add(Me.lvwLedgers)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(981, 460)
        Me.Name = "F_Ledgers"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Ledgers"
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chdrLedger As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblLedgerName As System.Windows.Forms.Label
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrMemo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrOutgoCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrWithdraw As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAdd As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbDays As System.Windows.Forms.ComboBox
    Friend WithEvents chkHideZeroBalances As System.Windows.Forms.CheckBox
    Friend WithEvents lvwLedgers As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents lvwLedgerDetails As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents lblScope As System.Windows.Forms.Label
    Friend WithEvents btnMoveMoney As System.Windows.Forms.Button
    Friend WithEvents btnConsolidateMoney As System.Windows.Forms.Button
End Class
