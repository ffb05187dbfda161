<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Balance_Checking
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
        Me.grpStatement = New System.Windows.Forms.GroupBox()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtST_EndingBalance = New System.Windows.Forms.TextBox()
        Me.lblEndingBalance = New System.Windows.Forms.Label()
        Me.grpCheckRegister = New System.Windows.Forms.GroupBox()
        Me.txtCR_EndingBalance = New System.Windows.Forms.TextBox()
        Me.lblCR_EndingBalance = New System.Windows.Forms.Label()
        Me.txtCR_Checks = New System.Windows.Forms.TextBox()
        Me.lblCR_ChecksNotOnStatement = New System.Windows.Forms.Label()
        Me.txtCR_Deposits = New System.Windows.Forms.TextBox()
        Me.lblCR_Deposits = New System.Windows.Forms.Label()
        Me.grpNonCheckRegister = New System.Windows.Forms.GroupBox()
        Me.txtNCR_Checks = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNCR_Deposits = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpResults = New System.Windows.Forms.GroupBox()
        Me.txtRE_Difference = New System.Windows.Forms.TextBox()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.txtRE_LedgersBalance = New System.Windows.Forms.TextBox()
        Me.lblLedgersBalances = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnBalance = New System.Windows.Forms.Button()
        Me.lblNonCheckRegister = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblDownloadedTransactions = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.cmbContacts = New System.Windows.Forms.ComboBox()
        Me.btnShowContact = New System.Windows.Forms.Button()
        Me.btnContacts = New System.Windows.Forms.Button()
        Me.lvwTransactions = New A_Real_Budget.C_FlashFreeListview()
        Me.lvwRegister = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrHidden = New System.Windows.Forms.ColumnHeader()
        Me.chdrDate = New System.Windows.Forms.ColumnHeader()
        Me.chdrCheckNumber = New System.Windows.Forms.ColumnHeader()
        Me.chdrDescription = New System.Windows.Forms.ColumnHeader()
        Me.chdrMemo = New System.Windows.Forms.ColumnHeader()
        Me.chdrCleared = New System.Windows.Forms.ColumnHeader()
        Me.chdrWithdraw = New System.Windows.Forms.ColumnHeader()
        Me.chdrAdd = New System.Windows.Forms.ColumnHeader()
        Me.grpStatement.SuspendLayout()
        Me.grpCheckRegister.SuspendLayout()
        Me.grpNonCheckRegister.SuspendLayout()
        Me.grpResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpStatement
        '
        Me.grpStatement.Controls.Add(Me.dtpDate)
        Me.grpStatement.Controls.Add(Me.lblDate)
        Me.grpStatement.Controls.Add(Me.txtST_EndingBalance)
        Me.grpStatement.Controls.Add(Me.lblEndingBalance)
        Me.grpStatement.Location = New System.Drawing.Point(12, 34)
        Me.grpStatement.Name = "grpStatement"
        Me.grpStatement.Size = New System.Drawing.Size(260, 80)
        Me.grpStatement.TabIndex = 0
        Me.grpStatement.TabStop = False
        Me.grpStatement.Text = "  Statement  "
        '
        'dtpDate
        '
        Me.dtpDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(154, 19)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpDate.TabIndex = 0
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(6, 21)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 1
        Me.lblDate.Text = "Date"
        '
        'txtST_EndingBalance
        '
        Me.txtST_EndingBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtST_EndingBalance.Location = New System.Drawing.Point(154, 45)
        Me.txtST_EndingBalance.Name = "txtST_EndingBalance"
        Me.txtST_EndingBalance.Size = New System.Drawing.Size(100, 20)
        Me.txtST_EndingBalance.TabIndex = 1
        Me.txtST_EndingBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEndingBalance
        '
        Me.lblEndingBalance.AutoSize = True
        Me.lblEndingBalance.Location = New System.Drawing.Point(6, 48)
        Me.lblEndingBalance.Name = "lblEndingBalance"
        Me.lblEndingBalance.Size = New System.Drawing.Size(81, 13)
        Me.lblEndingBalance.TabIndex = 0
        Me.lblEndingBalance.Text = "Ending balance"
        '
        'grpCheckRegister
        '
        Me.grpCheckRegister.Controls.Add(Me.txtCR_EndingBalance)
        Me.grpCheckRegister.Controls.Add(Me.lblCR_EndingBalance)
        Me.grpCheckRegister.Controls.Add(Me.txtCR_Checks)
        Me.grpCheckRegister.Controls.Add(Me.lblCR_ChecksNotOnStatement)
        Me.grpCheckRegister.Controls.Add(Me.txtCR_Deposits)
        Me.grpCheckRegister.Controls.Add(Me.lblCR_Deposits)
        Me.grpCheckRegister.Location = New System.Drawing.Point(12, 120)
        Me.grpCheckRegister.Name = "grpCheckRegister"
        Me.grpCheckRegister.Size = New System.Drawing.Size(260, 106)
        Me.grpCheckRegister.TabIndex = 1
        Me.grpCheckRegister.TabStop = False
        Me.grpCheckRegister.Text = "  Check Register  "
        '
        'txtCR_EndingBalance
        '
        Me.txtCR_EndingBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCR_EndingBalance.Location = New System.Drawing.Point(154, 71)
        Me.txtCR_EndingBalance.Name = "txtCR_EndingBalance"
        Me.txtCR_EndingBalance.Size = New System.Drawing.Size(100, 20)
        Me.txtCR_EndingBalance.TabIndex = 2
        Me.txtCR_EndingBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCR_EndingBalance
        '
        Me.lblCR_EndingBalance.AutoSize = True
        Me.lblCR_EndingBalance.Location = New System.Drawing.Point(6, 74)
        Me.lblCR_EndingBalance.Name = "lblCR_EndingBalance"
        Me.lblCR_EndingBalance.Size = New System.Drawing.Size(81, 13)
        Me.lblCR_EndingBalance.TabIndex = 6
        Me.lblCR_EndingBalance.Text = "Ending balance"
        '
        'txtCR_Checks
        '
        Me.txtCR_Checks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCR_Checks.Location = New System.Drawing.Point(154, 45)
        Me.txtCR_Checks.Name = "txtCR_Checks"
        Me.txtCR_Checks.Size = New System.Drawing.Size(100, 20)
        Me.txtCR_Checks.TabIndex = 1
        Me.txtCR_Checks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCR_ChecksNotOnStatement
        '
        Me.lblCR_ChecksNotOnStatement.AutoSize = True
        Me.lblCR_ChecksNotOnStatement.Location = New System.Drawing.Point(6, 48)
        Me.lblCR_ChecksNotOnStatement.Name = "lblCR_ChecksNotOnStatement"
        Me.lblCR_ChecksNotOnStatement.Size = New System.Drawing.Size(146, 13)
        Me.lblCR_ChecksNotOnStatement.TabIndex = 4
        Me.lblCR_ChecksNotOnStatement.Text = "Chks/withdrawals not on stmt"
        '
        'txtCR_Deposits
        '
        Me.txtCR_Deposits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCR_Deposits.Location = New System.Drawing.Point(154, 19)
        Me.txtCR_Deposits.Name = "txtCR_Deposits"
        Me.txtCR_Deposits.Size = New System.Drawing.Size(100, 20)
        Me.txtCR_Deposits.TabIndex = 0
        Me.txtCR_Deposits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCR_Deposits
        '
        Me.lblCR_Deposits.AutoSize = True
        Me.lblCR_Deposits.Location = New System.Drawing.Point(6, 22)
        Me.lblCR_Deposits.Name = "lblCR_Deposits"
        Me.lblCR_Deposits.Size = New System.Drawing.Size(103, 13)
        Me.lblCR_Deposits.TabIndex = 2
        Me.lblCR_Deposits.Text = "Deposits not on stmt"
        '
        'grpNonCheckRegister
        '
        Me.grpNonCheckRegister.Controls.Add(Me.txtNCR_Checks)
        Me.grpNonCheckRegister.Controls.Add(Me.Label2)
        Me.grpNonCheckRegister.Controls.Add(Me.txtNCR_Deposits)
        Me.grpNonCheckRegister.Controls.Add(Me.Label3)
        Me.grpNonCheckRegister.Location = New System.Drawing.Point(12, 232)
        Me.grpNonCheckRegister.Name = "grpNonCheckRegister"
        Me.grpNonCheckRegister.Size = New System.Drawing.Size(260, 81)
        Me.grpNonCheckRegister.TabIndex = 2
        Me.grpNonCheckRegister.TabStop = False
        Me.grpNonCheckRegister.Text = "  Transaction Register  "
        '
        'txtNCR_Checks
        '
        Me.txtNCR_Checks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNCR_Checks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNCR_Checks.Location = New System.Drawing.Point(154, 48)
        Me.txtNCR_Checks.Name = "txtNCR_Checks"
        Me.txtNCR_Checks.ReadOnly = True
        Me.txtNCR_Checks.Size = New System.Drawing.Size(100, 13)
        Me.txtNCR_Checks.TabIndex = 5
        Me.txtNCR_Checks.TabStop = False
        Me.txtNCR_Checks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Withdrawals not on stmt"
        '
        'txtNCR_Deposits
        '
        Me.txtNCR_Deposits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNCR_Deposits.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNCR_Deposits.Location = New System.Drawing.Point(154, 22)
        Me.txtNCR_Deposits.Name = "txtNCR_Deposits"
        Me.txtNCR_Deposits.ReadOnly = True
        Me.txtNCR_Deposits.Size = New System.Drawing.Size(100, 13)
        Me.txtNCR_Deposits.TabIndex = 3
        Me.txtNCR_Deposits.TabStop = False
        Me.txtNCR_Deposits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Deposits not on stmt"
        '
        'grpResults
        '
        Me.grpResults.Controls.Add(Me.txtRE_Difference)
        Me.grpResults.Controls.Add(Me.lblResults)
        Me.grpResults.Controls.Add(Me.txtRE_LedgersBalance)
        Me.grpResults.Controls.Add(Me.lblLedgersBalances)
        Me.grpResults.Location = New System.Drawing.Point(12, 319)
        Me.grpResults.Name = "grpResults"
        Me.grpResults.Size = New System.Drawing.Size(260, 81)
        Me.grpResults.TabIndex = 3
        Me.grpResults.TabStop = False
        Me.grpResults.Text = "  Results  "
        '
        'txtRE_Difference
        '
        Me.txtRE_Difference.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRE_Difference.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRE_Difference.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRE_Difference.Location = New System.Drawing.Point(154, 48)
        Me.txtRE_Difference.Name = "txtRE_Difference"
        Me.txtRE_Difference.ReadOnly = True
        Me.txtRE_Difference.Size = New System.Drawing.Size(100, 13)
        Me.txtRE_Difference.TabIndex = 5
        Me.txtRE_Difference.TabStop = False
        Me.txtRE_Difference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResults
        '
        Me.lblResults.AutoSize = True
        Me.lblResults.Location = New System.Drawing.Point(6, 48)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(42, 13)
        Me.lblResults.TabIndex = 4
        Me.lblResults.Text = "Results"
        '
        'txtRE_LedgersBalance
        '
        Me.txtRE_LedgersBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRE_LedgersBalance.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRE_LedgersBalance.Location = New System.Drawing.Point(154, 22)
        Me.txtRE_LedgersBalance.Name = "txtRE_LedgersBalance"
        Me.txtRE_LedgersBalance.ReadOnly = True
        Me.txtRE_LedgersBalance.Size = New System.Drawing.Size(100, 13)
        Me.txtRE_LedgersBalance.TabIndex = 3
        Me.txtRE_LedgersBalance.TabStop = False
        Me.txtRE_LedgersBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLedgersBalances
        '
        Me.lblLedgersBalances.AutoSize = True
        Me.lblLedgersBalances.Location = New System.Drawing.Point(6, 22)
        Me.lblLedgersBalances.Name = "lblLedgersBalances"
        Me.lblLedgersBalances.Size = New System.Drawing.Size(88, 13)
        Me.lblLedgersBalances.TabIndex = 2
        Me.lblLedgersBalances.Text = "Ledgers' balance"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(359, 414)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnBalance
        '
        Me.btnBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBalance.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBalance.Location = New System.Drawing.Point(278, 414)
        Me.btnBalance.Name = "btnBalance"
        Me.btnBalance.Size = New System.Drawing.Size(75, 24)
        Me.btnBalance.TabIndex = 5
        Me.btnBalance.Text = "Balance"
        Me.tlpTooltip.SetToolTip(Me.btnBalance, "Force balance (Ctrl+Shift+F6)")
        Me.btnBalance.UseVisualStyleBackColor = False
        '
        'lblNonCheckRegister
        '
        Me.lblNonCheckRegister.AutoSize = True
        Me.lblNonCheckRegister.Location = New System.Drawing.Point(278, 38)
        Me.lblNonCheckRegister.Name = "lblNonCheckRegister"
        Me.lblNonCheckRegister.Size = New System.Drawing.Size(300, 13)
        Me.lblNonCheckRegister.TabIndex = 8
        Me.lblNonCheckRegister.Text = "Transaction Register (only those entries that have not cleared)"
        '
        'lblDownloadedTransactions
        '
        Me.lblDownloadedTransactions.AutoSize = True
        Me.lblDownloadedTransactions.Location = New System.Drawing.Point(874, 33)
        Me.lblDownloadedTransactions.Name = "lblDownloadedTransactions"
        Me.lblDownloadedTransactions.Size = New System.Drawing.Size(127, 13)
        Me.lblDownloadedTransactions.TabIndex = 69
        Me.lblDownloadedTransactions.Text = "Downloaded transactions"
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnClear.Location = New System.Drawing.Point(1202, 28)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 8
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOpen.Location = New System.Drawing.Point(1121, 28)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(75, 23)
        Me.btnOpen.TabIndex = 7
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'cmbContacts
        '
        Me.cmbContacts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbContacts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContacts.FormattingEnabled = True
        Me.cmbContacts.Location = New System.Drawing.Point(950, 415)
        Me.cmbContacts.Name = "cmbContacts"
        Me.cmbContacts.Size = New System.Drawing.Size(144, 21)
        Me.cmbContacts.TabIndex = 10
        '
        'btnShowContact
        '
        Me.btnShowContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowContact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowContact.Location = New System.Drawing.Point(1095, 414)
        Me.btnShowContact.Name = "btnShowContact"
        Me.btnShowContact.Size = New System.Drawing.Size(88, 23)
        Me.btnShowContact.TabIndex = 11
        Me.btnShowContact.Text = "Show Contact"
        Me.btnShowContact.UseVisualStyleBackColor = False
        '
        'btnContacts
        '
        Me.btnContacts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContacts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnContacts.Location = New System.Drawing.Point(1189, 414)
        Me.btnContacts.Name = "btnContacts"
        Me.btnContacts.Size = New System.Drawing.Size(88, 23)
        Me.btnContacts.TabIndex = 12
        Me.btnContacts.Text = "Add Contact"
        Me.btnContacts.UseVisualStyleBackColor = False
        '
        'lvwTransactions
        '
        Me.lvwTransactions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwTransactions.FullRowSelect = True
        Me.lvwTransactions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwTransactions.HideSelection = False
        Me.lvwTransactions.Location = New System.Drawing.Point(877, 54)
        Me.lvwTransactions.Name = "lvwTransactions"
        Me.lvwTransactions.Size = New System.Drawing.Size(400, 354)
        Me.lvwTransactions.TabIndex = 9
        Me.lvwTransactions.TabStop = False
        Me.lvwTransactions.UseCompatibleStateImageBehavior = False
        Me.lvwTransactions.View = System.Windows.Forms.View.Details
        '
        'lvwRegister
        '
        Me.lvwRegister.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwRegister.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrDate, Me.chdrCheckNumber, Me.chdrDescription, Me.chdrMemo, Me.chdrCleared, Me.chdrWithdraw, Me.chdrAdd})
        Me.lvwRegister.FullRowSelect = True
        Me.lvwRegister.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwRegister.HideSelection = False
        Me.lvwRegister.Location = New System.Drawing.Point(278, 54)
        Me.lvwRegister.Name = "lvwRegister"
        Me.lvwRegister.Size = New System.Drawing.Size(593, 354)
        Me.lvwRegister.TabIndex = 4
        Me.lvwRegister.UseCompatibleStateImageBehavior = False
        Me.lvwRegister.View = System.Windows.Forms.View.Details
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
        Me.chdrDate.Width = 75
        '
        'chdrCheckNumber
        '
        Me.chdrCheckNumber.Text = "Check Nbr"
        Me.chdrCheckNumber.Width = 66
        '
        'chdrDescription
        '
        Me.chdrDescription.Text = "Description"
        Me.chdrDescription.Width = 112
        '
        'chdrMemo
        '
        Me.chdrMemo.Text = "Memo"
        Me.chdrMemo.Width = 140
        '
        'chdrCleared
        '
        Me.chdrCleared.Text = "Clrd"
        Me.chdrCleared.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrCleared.Width = 30
        '
        'chdrWithdraw
        '
        Me.chdrWithdraw.Text = "Withdraw"
        Me.chdrWithdraw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrWithdraw.Width = 72
        '
        'chdrAdd
        '
        Me.chdrAdd.Text = "Add"
        Me.chdrAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAdd.Width = 72
        '
        'F_Balance_Checking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1289, 448)
        Me.Controls.Add(Me.btnContacts)
        Me.Controls.Add(Me.cmbContacts)
        Me.Controls.Add(Me.btnShowContact)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.lblDownloadedTransactions)
        Me.Controls.Add(Me.lvwTransactions)
        Me.Controls.Add(Me.lblNonCheckRegister)
        Me.Controls.Add(Me.btnBalance)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lvwRegister)
        Me.Controls.Add(Me.grpResults)
        Me.Controls.Add(Me.grpNonCheckRegister)
        Me.Controls.Add(Me.grpCheckRegister)
        Me.Controls.Add(Me.grpStatement)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1305, 487)
        Me.Name = "F_Balance_Checking"
        Me.ShowIcon = False
        Me.Text = "Balance Checking Account"
        Me.grpStatement.ResumeLayout(False)
        Me.grpStatement.PerformLayout()
        Me.grpCheckRegister.ResumeLayout(False)
        Me.grpCheckRegister.PerformLayout()
        Me.grpNonCheckRegister.ResumeLayout(False)
        Me.grpNonCheckRegister.PerformLayout()
        Me.grpResults.ResumeLayout(False)
        Me.grpResults.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpStatement As System.Windows.Forms.GroupBox
    Friend WithEvents txtST_EndingBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblEndingBalance As System.Windows.Forms.Label
    Friend WithEvents grpCheckRegister As System.Windows.Forms.GroupBox
    Friend WithEvents txtCR_EndingBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblCR_EndingBalance As System.Windows.Forms.Label
    Friend WithEvents txtCR_Checks As System.Windows.Forms.TextBox
    Friend WithEvents lblCR_ChecksNotOnStatement As System.Windows.Forms.Label
    Friend WithEvents txtCR_Deposits As System.Windows.Forms.TextBox
    Friend WithEvents lblCR_Deposits As System.Windows.Forms.Label
    Friend WithEvents grpNonCheckRegister As System.Windows.Forms.GroupBox
    Friend WithEvents txtNCR_Checks As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNCR_Deposits As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpResults As System.Windows.Forms.GroupBox
    Friend WithEvents txtRE_Difference As System.Windows.Forms.TextBox
    Friend WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents txtRE_LedgersBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblLedgersBalances As System.Windows.Forms.Label
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrMemo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrCleared As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrWithdraw As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAdd As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnBalance As System.Windows.Forms.Button
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblNonCheckRegister As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents chdrCheckNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwRegister As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents lblDownloadedTransactions As System.Windows.Forms.Label
    Friend WithEvents lvwTransactions As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents cmbContacts As System.Windows.Forms.ComboBox
    Friend WithEvents btnShowContact As System.Windows.Forms.Button
    Friend WithEvents btnContacts As System.Windows.Forms.Button
End Class
