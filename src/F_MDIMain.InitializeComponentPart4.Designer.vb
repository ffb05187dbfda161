Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        Me.lblDTI_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblDTI_Title.Name = "lblDTI_Title"
        Me.lblDTI_Title.Size = New System.Drawing.Size(279, 32)
        Me.lblDTI_Title.TabIndex = 67
        Me.lblDTI_Title.Text = "Debt-To-Income Ratio"
        '
        'picDTI_RightArrow
        '
        Me.picDTI_RightArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDTI_RightArrow.Image = CType(resources.GetObject("picDTI_RightArrow.Image"), System.Drawing.Image)
        Me.picDTI_RightArrow.Location = New System.Drawing.Point(6, 4)
        Me.picDTI_RightArrow.Name = "picDTI_RightArrow"
        Me.picDTI_RightArrow.Size = New System.Drawing.Size(16, 16)
        Me.picDTI_RightArrow.TabIndex = 66
        Me.picDTI_RightArrow.TabStop = False
        '
        'pnlCreditCards
        '
        Me.pnlCreditCards.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlCreditCards.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCreditCards.Controls.Add(Me.btnCreditCards_Reorder)
        Me.pnlCreditCards.Controls.Add(Me.btnCreditCards_Delete)
        Me.pnlCreditCards.Controls.Add(Me.lnkCreditCards_Payments)
        Me.pnlCreditCards.Controls.Add(Me.picCreditCards_Cancel)
        Me.pnlCreditCards.Controls.Add(Me.grpCreditCards_Included)
        Me.pnlCreditCards.Controls.Add(Me.btnCreditCards_Add)
        Me.pnlCreditCards.Controls.Add(Me.lblCreditCards_Title)
        Me.pnlCreditCards.Location = New System.Drawing.Point(589, 6)
        Me.pnlCreditCards.Name = "pnlCreditCards"
        Me.pnlCreditCards.Size = New System.Drawing.Size(166, 365)
        Me.pnlCreditCards.TabIndex = 34
        '
        'btnCreditCards_Reorder
        '
        Me.btnCreditCards_Reorder.BackColor = System.Drawing.SystemColors.Control
        Me.btnCreditCards_Reorder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreditCards_Reorder.Location = New System.Drawing.Point(211, 399)
        Me.btnCreditCards_Reorder.Name = "btnCreditCards_Reorder"
        Me.btnCreditCards_Reorder.Size = New System.Drawing.Size(84, 23)
        Me.btnCreditCards_Reorder.TabIndex = 125
        Me.btnCreditCards_Reorder.TabStop = False
        Me.btnCreditCards_Reorder.Text = "Reorder"
        Me.btnCreditCards_Reorder.UseVisualStyleBackColor = True
        '
        'btnCreditCards_Delete
        '
        Me.btnCreditCards_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.btnCreditCards_Delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreditCards_Delete.Location = New System.Drawing.Point(121, 399)
        Me.btnCreditCards_Delete.Name = "btnCreditCards_Delete"
        Me.btnCreditCards_Delete.Size = New System.Drawing.Size(84, 23)
        Me.btnCreditCards_Delete.TabIndex = 124
        Me.btnCreditCards_Delete.TabStop = False
        Me.btnCreditCards_Delete.Text = "Delete"
        Me.btnCreditCards_Delete.UseVisualStyleBackColor = True
        '
        'lnkCreditCards_Payments
        '
        Me.lnkCreditCards_Payments.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkCreditCards_Payments.AutoSize = True
        Me.lnkCreditCards_Payments.LinkColor = System.Drawing.Color.Black
        Me.lnkCreditCards_Payments.Location = New System.Drawing.Point(28, 455)
        Me.lnkCreditCards_Payments.Name = "lnkCreditCards_Payments"
        Me.lnkCreditCards_Payments.Size = New System.Drawing.Size(108, 13)
        Me.lnkCreditCards_Payments.TabIndex = 123
        Me.lnkCreditCards_Payments.TabStop = True
        Me.lnkCreditCards_Payments.Text = "Credit Card Payments"
        Me.lnkCreditCards_Payments.VisitedLinkColor = System.Drawing.Color.Black
        '
        'picCreditCards_Cancel
        '
        Me.picCreditCards_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCreditCards_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCreditCards_Cancel.Image = CType(resources.GetObject("picCreditCards_Cancel.Image"), System.Drawing.Image)
        Me.picCreditCards_Cancel.Location = New System.Drawing.Point(126, 12)
        Me.picCreditCards_Cancel.Name = "picCreditCards_Cancel"
        Me.picCreditCards_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picCreditCards_Cancel.TabIndex = 122
        Me.picCreditCards_Cancel.TabStop = False
        '
        'grpCreditCards_Included
        '
        Me.grpCreditCards_Included.BackColor = System.Drawing.Color.Cornsilk
        Me.grpCreditCards_Included.Controls.Add(Me.Label2)
        Me.grpCreditCards_Included.Controls.Add(Me.lvwCreditCards_Cards)
        Me.grpCreditCards_Included.Location = New System.Drawing.Point(32, 64)
        Me.grpCreditCards_Included.Name = "grpCreditCards_Included"
        Me.grpCreditCards_Included.Size = New System.Drawing.Size(398, 329)
        Me.grpCreditCards_Included.TabIndex = 0
        Me.grpCreditCards_Included.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 308)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 13)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = "Double-click for Included. Right-click to edit."
        '
        'lvwCreditCards_Cards
        '
        Me.lvwCreditCards_Cards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCreditCards_Cards.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwCreditCards_Cards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrCreditCards_Name, Me.chdrCreditCards_Active, Me.chdrCreditCards_Map, Me.chdrCreditCards_Bal})
        Me.lvwCreditCards_Cards.FullRowSelect = True
        Me.lvwCreditCards_Cards.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCreditCards_Cards.HideSelection = False
        Me.lvwCreditCards_Cards.Location = New System.Drawing.Point(6, 14)
        Me.lvwCreditCards_Cards.MultiSelect = False
        Me.lvwCreditCards_Cards.Name = "lvwCreditCards_Cards"
        Me.lvwCreditCards_Cards.Size = New System.Drawing.Size(385, 291)
        Me.lvwCreditCards_Cards.TabIndex = 100
        Me.lvwCreditCards_Cards.TabStop = False
        Me.lvwCreditCards_Cards.UseCompatibleStateImageBehavior = False
        Me.lvwCreditCards_Cards.View = System.Windows.Forms.View.Details
        '
        'chdrCreditCards_Name
        '
        Me.chdrCreditCards_Name.Text = ""
        Me.chdrCreditCards_Name.Width = 161
        '
        'chdrCreditCards_Active
        '
        Me.chdrCreditCards_Active.Text = "Included"
        Me.chdrCreditCards_Active.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrCreditCards_Active.Width = 58
        '
        'chdrCreditCards_Map
        '
        Me.chdrCreditCards_Map.Text = "Map"
        Me.chdrCreditCards_Map.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrCreditCards_Map.Width = 58
        '
        'chdrCreditCards_Bal
        '
        Me.chdrCreditCards_Bal.Text = "Ledger Bal"
        Me.chdrCreditCards_Bal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrCreditCards_Bal.Width = 90
        '
        'btnCreditCards_Add
        '
        Me.btnCreditCards_Add.BackColor = System.Drawing.SystemColors.Control
        Me.btnCreditCards_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreditCards_Add.Location = New System.Drawing.Point(31, 399)
        Me.btnCreditCards_Add.Name = "btnCreditCards_Add"
        Me.btnCreditCards_Add.Size = New System.Drawing.Size(84, 23)
        Me.btnCreditCards_Add.TabIndex = 1
        Me.btnCreditCards_Add.TabStop = False
        Me.btnCreditCards_Add.Text = "Add"
        Me.btnCreditCards_Add.UseVisualStyleBackColor = True
        '
        'lblCreditCards_Title
        '
        Me.lblCreditCards_Title.AutoSize = True
        Me.lblCreditCards_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditCards_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblCreditCards_Title.Name = "lblCreditCards_Title"
        Me.lblCreditCards_Title.Size = New System.Drawing.Size(168, 32)
        Me.lblCreditCards_Title.TabIndex = 67
        Me.lblCreditCards_Title.Text = "Credit Cards"
        '
        'pnlIncome
        '
        Me.pnlIncome.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIncome.Controls.Add(Me.btnIncomes_Reorder)
        Me.pnlIncome.Controls.Add(Me.btnIncomes_Delete)
        Me.pnlIncome.Controls.Add(Me.btnIncomes_Clone)
        Me.pnlIncome.Controls.Add(Me.btnIncomes_Add)
        Me.pnlIncome.Controls.Add(Me.grpIncomes_Included)
        Me.pnlIncome.Controls.Add(Me.picIncomes_Cancel)
        Me.pnlIncome.Controls.Add(Me.lblIncome_Title)
        Me.pnlIncome.Location = New System.Drawing.Point(419, 6)
        Me.pnlIncome.Name = "pnlIncome"
        Me.pnlIncome.Size = New System.Drawing.Size(165, 424)
        Me.pnlIncome.TabIndex = 30
        '
        'btnIncomes_Reorder
        '
        Me.btnIncomes_Reorder.Location = New System.Drawing.Point(302, 331)
        Me.btnIncomes_Reorder.Name = "btnIncomes_Reorder"
        Me.btnIncomes_Reorder.Size = New System.Drawing.Size(84, 23)
        Me.btnIncomes_Reorder.TabIndex = 123
        Me.btnIncomes_Reorder.TabStop = False
        Me.btnIncomes_Reorder.Text = "Reorder"
        Me.btnIncomes_Reorder.UseVisualStyleBackColor = True
        '
        'btnIncomes_Delete
        '
        Me.btnIncomes_Delete.Location = New System.Drawing.Point(212, 331)
        Me.btnIncomes_Delete.Name = "btnIncomes_Delete"
        Me.btnIncomes_Delete.Size = New System.Drawing.Size(84, 23)
        Me.btnIncomes_Delete.TabIndex = 122
        Me.btnIncomes_Delete.TabStop = False
        Me.btnIncomes_Delete.Text = "Delete"
        Me.btnIncomes_Delete.UseVisualStyleBackColor = True
        '
        'btnIncomes_Clone
        '
        Me.btnIncomes_Clone.Location = New System.Drawing.Point(122, 331)
        Me.btnIncomes_Clone.Name = "btnIncomes_Clone"
        Me.btnIncomes_Clone.Size = New System.Drawing.Size(84, 23)
        Me.btnIncomes_Clone.TabIndex = 121
        Me.btnIncomes_Clone.TabStop = False
        Me.btnIncomes_Clone.Text = "Clone"
        Me.btnIncomes_Clone.UseVisualStyleBackColor = True
        '
        'btnIncomes_Add
        '
        Me.btnIncomes_Add.Location = New System.Drawing.Point(32, 331)
        Me.btnIncomes_Add.Name = "btnIncomes_Add"
        Me.btnIncomes_Add.Size = New System.Drawing.Size(84, 23)
        Me.btnIncomes_Add.TabIndex = 1
        Me.btnIncomes_Add.TabStop = False
        Me.btnIncomes_Add.Text = "Add"
        Me.btnIncomes_Add.UseVisualStyleBackColor = True
        '
        'grpIncomes_Included
        '
        Me.grpIncomes_Included.BackColor = System.Drawing.Color.Cornsilk
        Me.grpIncomes_Included.Controls.Add(Me.lvwIncomes_Incomes)
        Me.grpIncomes_Included.Controls.Add(Me.lblIncomes_Toggle)
        Me.grpIncomes_Included.Location = New System.Drawing.Point(32, 67)
        Me.grpIncomes_Included.Name = "grpIncomes_Included"
        Me.grpIncomes_Included.Size = New System.Drawing.Size(375, 258)
        Me.grpIncomes_Included.TabIndex = 0
        Me.grpIncomes_Included.TabStop = False
        '
        'lvwIncomes_Incomes
        '
        Me.lvwIncomes_Incomes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwIncomes_Incomes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrIncomes_OrigValue, Me.chdrIncomes_Name, Me.chdrIncomes_Type, Me.chdrIncomes_Included})
        Me.lvwIncomes_Incomes.FullRowSelect = True
        Me.lvwIncomes_Incomes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwIncomes_Incomes.HideSelection = False
        Me.lvwIncomes_Incomes.Location = New System.Drawing.Point(10, 19)
        Me.lvwIncomes_Incomes.MultiSelect = False
        Me.lvwIncomes_Incomes.Name = "lvwIncomes_Incomes"
        Me.lvwIncomes_Incomes.Size = New System.Drawing.Size(356, 210)
        Me.lvwIncomes_Incomes.TabIndex = 0
        Me.lvwIncomes_Incomes.TabStop = False
        Me.lvwIncomes_Incomes.UseCompatibleStateImageBehavior = False
        Me.lvwIncomes_Incomes.View = System.Windows.Forms.View.Details
        '
        'chdrIncomes_OrigValue
        '
        Me.chdrIncomes_OrigValue.Text = ""
        Me.chdrIncomes_OrigValue.Width = 0
        '
        'chdrIncomes_Name
        '
        Me.chdrIncomes_Name.Text = ""
        Me.chdrIncomes_Name.Width = 155
        '
        'chdrIncomes_Type
        '
        Me.chdrIncomes_Type.Text = "Type"
        Me.chdrIncomes_Type.Width = 115
        '
        'chdrIncomes_Included
        '
        Me.chdrIncomes_Included.Text = "Included"
        Me.chdrIncomes_Included.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIncomes_Toggle
        '
        Me.lblIncomes_Toggle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblIncomes_Toggle.AutoSize = True
        Me.lblIncomes_Toggle.Location = New System.Drawing.Point(6, 234)
        Me.lblIncomes_Toggle.Name = "lblIncomes_Toggle"
        Me.lblIncomes_Toggle.Size = New System.Drawing.Size(216, 13)
        Me.lblIncomes_Toggle.TabIndex = 123
        Me.lblIncomes_Toggle.Text = "Double-click for Included. Right-click to edit."
        '
        'picIncomes_Cancel
        '
        Me.picIncomes_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picIncomes_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picIncomes_Cancel.Image = CType(resources.GetObject("picIncomes_Cancel.Image"), System.Drawing.Image)
        Me.picIncomes_Cancel.Location = New System.Drawing.Point(125, 12)
        Me.picIncomes_Cancel.Name = "picIncomes_Cancel"
        Me.picIncomes_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picIncomes_Cancel.TabIndex = 120
        Me.picIncomes_Cancel.TabStop = False
        '
        'lblIncome_Title
        '
        Me.lblIncome_Title.AutoSize = True
        Me.lblIncome_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncome_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblIncome_Title.Name = "lblIncome_Title"
        Me.lblIncome_Title.Size = New System.Drawing.Size(117, 32)
        Me.lblIncome_Title.TabIndex = 67
        Me.lblIncome_Title.Text = "Incomes"
        '
        'pnlLookAhead
        '
        Me.pnlLookAhead.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlLookAhead.Controls.Add(Me.btnBudget_Savings)
        Me.pnlLookAhead.Controls.Add(Me.btnBudget_SinkingFunds)
        Me.pnlLookAhead.Controls.Add(Me.btnBudget_CreditCards)
        Me.pnlLookAhead.Controls.Add(Me.btnBudget_Bills)
        Me.pnlLookAhead.Controls.Add(Me.btnBudget_Allowance)
        Me.pnlLookAhead.Controls.Add(Me.btnBudget_CheckingAcct)
        Me.pnlLookAhead.Controls.Add(Me.btnBudget_Income)
        Me.pnlLookAhead.Controls.Add(Me.lblProjection_Adjust)
        Me.pnlLookAhead.Controls.Add(Me.mnuProjection_ButtonBar)
        Me.pnlLookAhead.Controls.Add(Me.lblProjection_Title)
        Me.pnlLookAhead.Controls.Add(Me.picProjection_RightArrow)
        Me.pnlLookAhead.Controls.Add(Me.lvwProjection_Projection)
        Me.pnlLookAhead.Location = New System.Drawing.Point(6, 10)
        Me.pnlLookAhead.Name = "pnlLookAhead"
        Me.pnlLookAhead.Size = New System.Drawing.Size(1167, 560)
        Me.pnlLookAhead.TabIndex = 22
        '
        'btnBudget_Savings
        '
        Me.btnBudget_Savings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBudget_Savings.BackColor = System.Drawing.Color.White
        Me.btnBudget_Savings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBudget_Savings.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnBudget_Savings.FlatAppearance.BorderSize = 0
        Me.btnBudget_Savings.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnBudget_Savings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnBudget_Savings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBudget_Savings.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBudget_Savings.Image = CType(resources.GetObject("btnBudget_Savings.Image"), System.Drawing.Image)
        Me.btnBudget_Savings.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBudget_Savings.Location = New System.Drawing.Point(1113, 379)
        Me.btnBudget_Savings.Name = "btnBudget_Savings"
        Me.btnBudget_Savings.Size = New System.Drawing.Size(45, 45)
        Me.btnBudget_Savings.TabIndex = 206
        Me.btnBudget_Savings.TabStop = False
        Me.btnBudget_Savings.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlpTooltip.SetToolTip(Me.btnBudget_Savings, "Savings")
        Me.btnBudget_Savings.UseVisualStyleBackColor = False
        '
        'btnBudget_SinkingFunds
        '
        Me.btnBudget_SinkingFunds.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBudget_SinkingFunds.BackColor = System.Drawing.Color.White
        Me.btnBudget_SinkingFunds.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBudget_SinkingFunds.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnBudget_SinkingFunds.FlatAppearance.BorderSize = 0
        Me.btnBudget_SinkingFunds.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnBudget_SinkingFunds.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnBudget_SinkingFunds.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBudget_SinkingFunds.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBudget_SinkingFunds.Image = CType(resources.GetObject("btnBudget_SinkingFunds.Image"), System.Drawing.Image)
        Me.btnBudget_SinkingFunds.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBudget_SinkingFunds.Location = New System.Drawing.Point(1113, 328)
        Me.btnBudget_SinkingFunds.Name = "btnBudget_SinkingFunds"
        Me.btnBudget_SinkingFunds.Size = New System.Drawing.Size(45, 45)
        Me.btnBudget_SinkingFunds.TabIndex = 205
        Me.btnBudget_SinkingFunds.TabStop = False
        Me.btnBudget_SinkingFunds.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlpTooltip.SetToolTip(Me.btnBudget_SinkingFunds, "Sinking funds")
        Me.btnBudget_SinkingFunds.UseVisualStyleBackColor = False
        '
        'btnBudget_CreditCards
        '
        Me.btnBudget_CreditCards.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBudget_CreditCards.BackColor = System.Drawing.Color.White
        Me.btnBudget_CreditCards.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBudget_CreditCards.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnBudget_CreditCards.FlatAppearance.BorderSize = 0
        Me.btnBudget_CreditCards.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnBudget_CreditCards.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnBudget_CreditCards.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBudget_CreditCards.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBudget_CreditCards.Image = CType(resources.GetObject("btnBudget_CreditCards.Image"), System.Drawing.Image)
        Me.btnBudget_CreditCards.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBudget_CreditCards.Location = New System.Drawing.Point(1113, 277)
        Me.btnBudget_CreditCards.Name = "btnBudget_CreditCards"
        Me.btnBudget_CreditCards.Size = New System.Drawing.Size(45, 45)
        Me.btnBudget_CreditCards.TabIndex = 204
        Me.btnBudget_CreditCards.TabStop = False
        Me.btnBudget_CreditCards.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlpTooltip.SetToolTip(Me.btnBudget_CreditCards, "Credit cards")
        Me.btnBudget_CreditCards.UseVisualStyleBackColor = False
        '
        'btnBudget_Bills
        '
        Me.btnBudget_Bills.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBudget_Bills.BackColor = System.Drawing.Color.White
        Me.btnBudget_Bills.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBudget_Bills.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnBudget_Bills.FlatAppearance.BorderSize = 0
        Me.btnBudget_Bills.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnBudget_Bills.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnBudget_Bills.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBudget_Bills.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBudget_Bills.Image = CType(resources.GetObject("btnBudget_Bills.Image"), System.Drawing.Image)
        Me.btnBudget_Bills.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBudget_Bills.Location = New System.Drawing.Point(1113, 226)
        Me.btnBudget_Bills.Name = "btnBudget_Bills"
        Me.btnBudget_Bills.Size = New System.Drawing.Size(45, 45)
        Me.btnBudget_Bills.TabIndex = 203
        Me.btnBudget_Bills.TabStop = False
        Me.btnBudget_Bills.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlpTooltip.SetToolTip(Me.btnBudget_Bills, "Bills")
        Me.btnBudget_Bills.UseVisualStyleBackColor = False
        '
        'btnBudget_Allowance
        '
        Me.btnBudget_Allowance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBudget_Allowance.BackColor = System.Drawing.Color.White
        Me.btnBudget_Allowance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBudget_Allowance.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnBudget_Allowance.FlatAppearance.BorderSize = 0
        Me.btnBudget_Allowance.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnBudget_Allowance.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnBudget_Allowance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBudget_Allowance.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBudget_Allowance.Image = CType(resources.GetObject("btnBudget_Allowance.Image"), System.Drawing.Image)
        Me.btnBudget_Allowance.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBudget_Allowance.Location = New System.Drawing.Point(1113, 175)
        Me.btnBudget_Allowance.Name = "btnBudget_Allowance"
        Me.btnBudget_Allowance.Size = New System.Drawing.Size(45, 45)
        Me.btnBudget_Allowance.TabIndex = 202
        Me.btnBudget_Allowance.TabStop = False
        Me.btnBudget_Allowance.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlpTooltip.SetToolTip(Me.btnBudget_Allowance, "Allowance")
        Me.btnBudget_Allowance.UseVisualStyleBackColor = False
        '
        'btnBudget_CheckingAcct
        '
        Me.btnBudget_CheckingAcct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBudget_CheckingAcct.BackColor = System.Drawing.Color.White
        Me.btnBudget_CheckingAcct.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBudget_CheckingAcct.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnBudget_CheckingAcct.FlatAppearance.BorderSize = 0
        Me.btnBudget_CheckingAcct.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnBudget_CheckingAcct.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnBudget_CheckingAcct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBudget_CheckingAcct.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBudget_CheckingAcct.Image = CType(resources.GetObject("btnBudget_CheckingAcct.Image"), System.Drawing.Image)
        Me.btnBudget_CheckingAcct.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBudget_CheckingAcct.Location = New System.Drawing.Point(1113, 64)
        Me.btnBudget_CheckingAcct.Name = "btnBudget_CheckingAcct"
        Me.btnBudget_CheckingAcct.Size = New System.Drawing.Size(45, 45)
        Me.btnBudget_CheckingAcct.TabIndex = 201
        Me.btnBudget_CheckingAcct.TabStop = False
        Me.btnBudget_CheckingAcct.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tlpTooltip.SetToolTip(Me.btnBudget_CheckingAcct, "Checking account")
        Me.btnBudget_CheckingAcct.UseVisualStyleBackColor = False
        '
        'btnBudget_Income
        '
        Me.btnBudget_Income.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBudget_Income.BackColor = System.Drawing.Color.White
        Me.btnBudget_Income.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBudget_Income.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.btnBudget_Income.FlatAppearance.BorderSize = 0
        Me.btnBudget_Income.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnBudget_Income.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnBudget_Income.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBudget_Income.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBudget_Income.Image = CType(resources.GetObject("btnBudget_Income.Image"), System.Drawing.Image)
        Me.btnBudget_Income.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBudget_Income.Location = New System.Drawing.Point(1113, 124)
        Me.btnBudget_Income.Name = "btnBudget_Income"
        Me.btnBudget_Income.Size = New System.Drawing.Size(45, 45)
        Me.btnBudget_Income.TabIndex = 200
        Me.btnBudget_Income.TabStop = False
        Me.btnBudget_Income.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tlpTooltip.SetToolTip(Me.btnBudget_Income, "Incomes")
        Me.btnBudget_Income.UseVisualStyleBackColor = False
        '
        'lblProjection_Adjust
        '
        Me.lblProjection_Adjust.AutoSize = True
        Me.lblProjection_Adjust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblProjection_Adjust.ForeColor = System.Drawing.Color.Red
        Me.lblProjection_Adjust.Location = New System.Drawing.Point(401, 40)
        Me.lblProjection_Adjust.Name = "lblProjection_Adjust"
        Me.lblProjection_Adjust.Size = New System.Drawing.Size(137, 13)
        Me.lblProjection_Adjust.TabIndex = 71
        Me.lblProjection_Adjust.Text = "Adjust credit card payments"
        Me.lblProjection_Adjust.Visible = False
        '
        'mnuProjection_ButtonBar
        '
        Me.mnuProjection_ButtonBar.BackColor = System.Drawing.Color.Transparent
        Me.mnuProjection_ButtonBar.Dock = System.Windows.Forms.DockStyle.None
        Me.mnuProjection_ButtonBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_BudgetSpace_Sep4, Me.mnuProjection_Budget, Me.mnuProjection_Spreadsheet})
        Me.mnuProjection_ButtonBar.Location = New System.Drawing.Point(160, 34)
        Me.mnuProjection_ButtonBar.Name = "mnuProjection_ButtonBar"
        Me.mnuProjection_ButtonBar.Size = New System.Drawing.Size(238, 24)
        Me.mnuProjection_ButtonBar.TabIndex = 0
        '
        'mnuProjection_BudgetSpace_Sep4
        '
        Me.mnuProjection_BudgetSpace_Sep4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_BudgetSpace_CheckingAccount, Me.mnuProjection_BudgetSpace_Sep1, Me.mnuProjection_BudgetSpace_Holidays, Me.mnuProjection_BudgetSpace_OutgoCat, Me.mnuProjection_BudgetSpace_AutoFillLists, Me.mnuProjection_BudgetSpace_Sep2, Me.mnuProjection_BudgetSpace_DTI, Me.mnuProjection_BudgetSpace_NetWorth, Me.mnuProjection_BudgetSpace_Sep3, Me.mnuProjection_BudgetSpace_Backup, Me.mnuProjection_BudgetSpace_Restore, Me.ToolStripSeparator3, Me.mnuProjection_BudgetSpace_Zip, Me.mnuProjection_BudgetSpace_DeleteOldInfo})
        Me.mnuProjection_BudgetSpace_Sep4.ForeColor = System.Drawing.Color.Black
        Me.mnuProjection_BudgetSpace_Sep4.Name = "mnuProjection_BudgetSpace_Sep4"
        Me.mnuProjection_BudgetSpace_Sep4.Size = New System.Drawing.Size(90, 20)
        Me.mnuProjection_BudgetSpace_Sep4.Text = "Budget space"
        '
        'mnuProjection_BudgetSpace_CheckingAccount
        '
        Me.mnuProjection_BudgetSpace_CheckingAccount.Name = "mnuProjection_BudgetSpace_CheckingAccount"
        Me.mnuProjection_BudgetSpace_CheckingAccount.Size = New System.Drawing.Size(193, 22)
        Me.mnuProjection_BudgetSpace_CheckingAccount.Text = "Checking account"
        '
        'mnuProjection_BudgetSpace_Sep1
        '
        Me.mnuProjection_BudgetSpace_Sep1.Name = "mnuProjection_BudgetSpace_Sep1"
        Me.mnuProjection_BudgetSpace_Sep1.Size = New System.Drawing.Size(190, 6)
        '
        'mnuProjection_BudgetSpace_Holidays
        '
        Me.mnuProjection_BudgetSpace_Holidays.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_BudgetSpace_Holidays_Edit, Me.mnuProjection_BudgetSpace_Holidays_Import, Me.mnuProjection_BudgetSpace_Holidays_Download})
        Me.mnuProjection_BudgetSpace_Holidays.Name = "mnuProjection_BudgetSpace_Holidays"
        Me.mnuProjection_BudgetSpace_Holidays.Size = New System.Drawing.Size(193, 22)
        Me.mnuProjection_BudgetSpace_Holidays.Text = "Holidays"
        '
        'mnuProjection_BudgetSpace_Holidays_Edit
        '
        Me.mnuProjection_BudgetSpace_Holidays_Edit.Name = "mnuProjection_BudgetSpace_Holidays_Edit"
        Me.mnuProjection_BudgetSpace_Holidays_Edit.Size = New System.Drawing.Size(128, 22)
        Me.mnuProjection_BudgetSpace_Holidays_Edit.Text = "Edit"
        '
        'mnuProjection_BudgetSpace_Holidays_Import
        '
        Me.mnuProjection_BudgetSpace_Holidays_Import.Name = "mnuProjection_BudgetSpace_Holidays_Import"
        Me.mnuProjection_BudgetSpace_Holidays_Import.Size = New System.Drawing.Size(128, 22)
        Me.mnuProjection_BudgetSpace_Holidays_Import.Text = "Import"
        '
        'mnuProjection_BudgetSpace_Holidays_Download
        '
        Me.mnuProjection_BudgetSpace_Holidays_Download.Name = "mnuProjection_BudgetSpace_Holidays_Download"
        Me.mnuProjection_BudgetSpace_Holidays_Download.Size = New System.Drawing.Size(128, 22)
        Me.mnuProjection_BudgetSpace_Holidays_Download.Text = "Download"
        '
        'mnuProjection_BudgetSpace_OutgoCat
        '
        Me.mnuProjection_BudgetSpace_OutgoCat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_BudgetSpace_OutgoCat_Edit, Me.mnuProjection_BudgetSpace_OutgoCat_Import})
        Me.mnuProjection_BudgetSpace_OutgoCat.Name = "mnuProjection_BudgetSpace_OutgoCat"
        Me.mnuProjection_BudgetSpace_OutgoCat.Size = New System.Drawing.Size(193, 22)
        Me.mnuProjection_BudgetSpace_OutgoCat.Text = "Outgo categories"
        '
        'mnuProjection_BudgetSpace_OutgoCat_Edit
        '
        Me.mnuProjection_BudgetSpace_OutgoCat_Edit.Name = "mnuProjection_BudgetSpace_OutgoCat_Edit"
        Me.mnuProjection_BudgetSpace_OutgoCat_Edit.Size = New System.Drawing.Size(110, 22)
        Me.mnuProjection_BudgetSpace_OutgoCat_Edit.Text = "Edit"
        '
        'mnuProjection_BudgetSpace_OutgoCat_Import
        '
        Me.mnuProjection_BudgetSpace_OutgoCat_Import.Name = "mnuProjection_BudgetSpace_OutgoCat_Import"
        Me.mnuProjection_BudgetSpace_OutgoCat_Import.Size = New System.Drawing.Size(110, 22)
        Me.mnuProjection_BudgetSpace_OutgoCat_Import.Text = "Import"
        '
        'mnuProjection_BudgetSpace_AutoFillLists
        '
        Me.mnuProjection_BudgetSpace_AutoFillLists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc, Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos})
        Me.mnuProjection_BudgetSpace_AutoFillLists.Name = "mnuProjection_BudgetSpace_AutoFillLists"
        Me.mnuProjection_BudgetSpace_AutoFillLists.Size = New System.Drawing.Size(193, 22)
        Me.mnuProjection_BudgetSpace_AutoFillLists.Text = "Auto fill lists"
        '
        'mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc
        '
        Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc.Name = "mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc"
        Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc.Size = New System.Drawing.Size(174, 22)
        Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc.Text = "Delete descriptions"
        '
        'mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos
        '
        Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos.Name = "mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos"
        Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos.Size = New System.Drawing.Size(174, 22)
        Me.mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos.Text = "Delete memos"
        '
        'mnuProjection_BudgetSpace_Sep2
        '
        Me.mnuProjection_BudgetSpace_Sep2.Name = "mnuProjection_BudgetSpace_Sep2"
        Me.mnuProjection_BudgetSpace_Sep2.Size = New System.Drawing.Size(190, 6)
        '
        'mnuProjection_BudgetSpace_DTI
        '
        Me.mnuProjection_BudgetSpace_DTI.Name = "mnuProjection_BudgetSpace_DTI"
        Me.mnuProjection_BudgetSpace_DTI.Size = New System.Drawing.Size(193, 22)
        Me.mnuProjection_BudgetSpace_DTI.Text = "Debt-to-income ratio"
        '
        'mnuProjection_BudgetSpace_NetWorth
        '
        Me.mnuProjection_BudgetSpace_NetWorth.Name = "mnuProjection_BudgetSpace_NetWorth"
        Me.mnuProjection_BudgetSpace_NetWorth.Size = New System.Drawing.Size(193, 22)
        Me.mnuProjection_BudgetSpace_NetWorth.Text = "Net worth"
        '
        'mnuProjection_BudgetSpace_Sep3
        '
        Me.mnuProjection_BudgetSpace_Sep3.Name = "mnuProjection_BudgetSpace_Sep3"
        Me.mnuProjection_BudgetSpace_Sep3.Size = New System.Drawing.Size(190, 6)
        '
        'mnuProjection_BudgetSpace_Backup
        '
        Me.mnuProjection_BudgetSpace_Backup.Name = "mnuProjection_BudgetSpace_Backup"
        Me.mnuProjection_BudgetSpace_Backup.Size = New System.Drawing.Size(193, 22)
        Me.mnuProjection_BudgetSpace_Backup.Text = "Backup"
        '
        'mnuProjection_BudgetSpace_Restore
        '
        Me.mnuProjection_BudgetSpace_Restore.Name = "mnuProjection_BudgetSpace_Restore"
        Me.mnuProjection_BudgetSpace_Restore.Size = New System.Drawing.Size(193, 22)
        Me.mnuProjection_BudgetSpace_Restore.Text = "Restore"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(190, 6)
        '
        'mnuProjection_BudgetSpace_Zip
        '
        Me.mnuProjection_BudgetSpace_Zip.Name = "mnuProjection_BudgetSpace_Zip"
        Me.mnuProjection_BudgetSpace_Zip.Size = New System.Drawing.Size(193, 22)
        Me.mnuProjection_BudgetSpace_Zip.Text = "Compress to ZIP file"
        '
        'mnuProjection_BudgetSpace_DeleteOldInfo
        '
        Me.mnuProjection_BudgetSpace_DeleteOldInfo.Name = "mnuProjection_BudgetSpace_DeleteOldInfo"
        Me.mnuProjection_BudgetSpace_DeleteOldInfo.Size = New System.Drawing.Size(193, 22)
        Me.mnuProjection_BudgetSpace_DeleteOldInfo.Text = "Delete old information"
        '
        'mnuProjection_Budget
        '
        Me.mnuProjection_Budget.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Budget_Items, Me.mnuProjection_Budget_Sep1, Me.mnuProjection_Budget_ListAll, Me.mnuProjection_Budget_Ledgers, Me.mnuProjection_Budget_Sep2, Me.mnuProjection_Budget_PayBills, Me.mnuProjection_Budget_PayBillsHistory, Me.mnuProjection_Budget_Sep3, Me.mnuProjection_Budget_Charts})
        Me.mnuProjection_Budget.Name = "mnuProjection_Budget"
        Me.mnuProjection_Budget.Size = New System.Drawing.Size(57, 20)
        Me.mnuProjection_Budget.Text = "Budget"
        '
        'mnuProjection_Budget_Items
        '
        Me.mnuProjection_Budget_Items.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Budget_Items_Incomes, Me.mnuProjection_Budget_Items_Allowance, Me.mnuProjection_Budget_Items_Bills, Me.mnuProjection_Budget_Items_CreditCards, Me.mnuProjection_Budget_Items_SinkingFunds, Me.mnuProjection_Budget_Items_Savings})
        Me.mnuProjection_Budget_Items.Name = "mnuProjection_Budget_Items"
        Me.mnuProjection_Budget_Items.Size = New System.Drawing.Size(156, 22)
        Me.mnuProjection_Budget_Items.Text = "Items"
        '
        'mnuProjection_Budget_Items_Incomes
        '
        Me.mnuProjection_Budget_Items_Incomes.Name = "mnuProjection_Budget_Items_Incomes"
        Me.mnuProjection_Budget_Items_Incomes.Size = New System.Drawing.Size(146, 22)
        Me.mnuProjection_Budget_Items_Incomes.Text = "Incomes"
        '
        'mnuProjection_Budget_Items_Allowance
        '
        Me.mnuProjection_Budget_Items_Allowance.Name = "mnuProjection_Budget_Items_Allowance"
        Me.mnuProjection_Budget_Items_Allowance.Size = New System.Drawing.Size(146, 22)
        Me.mnuProjection_Budget_Items_Allowance.Text = "Allowance"
        '
        'mnuProjection_Budget_Items_Bills
        '
        Me.mnuProjection_Budget_Items_Bills.Name = "mnuProjection_Budget_Items_Bills"
        Me.mnuProjection_Budget_Items_Bills.Size = New System.Drawing.Size(146, 22)
        Me.mnuProjection_Budget_Items_Bills.Text = "Bills"
        '
        'mnuProjection_Budget_Items_CreditCards
        '
        Me.mnuProjection_Budget_Items_CreditCards.Name = "mnuProjection_Budget_Items_CreditCards"
        Me.mnuProjection_Budget_Items_CreditCards.Size = New System.Drawing.Size(146, 22)
        Me.mnuProjection_Budget_Items_CreditCards.Text = "Credit cards"
        '
        'mnuProjection_Budget_Items_SinkingFunds
        '
        Me.mnuProjection_Budget_Items_SinkingFunds.Name = "mnuProjection_Budget_Items_SinkingFunds"
        Me.mnuProjection_Budget_Items_SinkingFunds.Size = New System.Drawing.Size(146, 22)
        Me.mnuProjection_Budget_Items_SinkingFunds.Text = "Sinking funds"
        '
        'mnuProjection_Budget_Items_Savings
        '
        Me.mnuProjection_Budget_Items_Savings.Name = "mnuProjection_Budget_Items_Savings"
        Me.mnuProjection_Budget_Items_Savings.Size = New System.Drawing.Size(146, 22)
        Me.mnuProjection_Budget_Items_Savings.Text = "Savings"
        '
        'mnuProjection_Budget_Sep1
        '
        Me.mnuProjection_Budget_Sep1.Name = "mnuProjection_Budget_Sep1"
        Me.mnuProjection_Budget_Sep1.Size = New System.Drawing.Size(153, 6)
        '
        'mnuProjection_Budget_ListAll
        '
        Me.mnuProjection_Budget_ListAll.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Budget_ListAll_Bills, Me.mnuProjection_Budget_ListAll_CreditCards, Me.mnuProjection_Budget_ListAll_SinkingFunds, Me.mnuProjection_Budget_ListAll_Savings})
        Me.mnuProjection_Budget_ListAll.Name = "mnuProjection_Budget_ListAll"
        Me.mnuProjection_Budget_ListAll.Size = New System.Drawing.Size(156, 22)
        Me.mnuProjection_Budget_ListAll.Text = "List all"
        '
        'mnuProjection_Budget_ListAll_Bills
        '
        Me.mnuProjection_Budget_ListAll_Bills.Name = "mnuProjection_Budget_ListAll_Bills"
        Me.mnuProjection_Budget_ListAll_Bills.Size = New System.Drawing.Size(146, 22)
        Me.mnuProjection_Budget_ListAll_Bills.Text = "Bills"
        '
        'mnuProjection_Budget_ListAll_CreditCards
        '
        Me.mnuProjection_Budget_ListAll_CreditCards.Name = "mnuProjection_Budget_ListAll_CreditCards"
        Me.mnuProjection_Budget_ListAll_CreditCards.Size = New System.Drawing.Size(146, 22)
        Me.mnuProjection_Budget_ListAll_CreditCards.Text = "Credit cards"
        '
        'mnuProjection_Budget_ListAll_SinkingFunds
        '
        Me.mnuProjection_Budget_ListAll_SinkingFunds.Name = "mnuProjection_Budget_ListAll_SinkingFunds"
        Me.mnuProjection_Budget_ListAll_SinkingFunds.Size = New System.Drawing.Size(146, 22)
        Me.mnuProjection_Budget_ListAll_SinkingFunds.Text = "Sinking funds"
        '
        'mnuProjection_Budget_ListAll_Savings
        '
        Me.mnuProjection_Budget_ListAll_Savings.Name = "mnuProjection_Budget_ListAll_Savings"
        Me.mnuProjection_Budget_ListAll_Savings.Size = New System.Drawing.Size(146, 22)
        Me.mnuProjection_Budget_ListAll_Savings.Text = "Savings"
        '
        'mnuProjection_Budget_Ledgers
        '
        Me.mnuProjection_Budget_Ledgers.Name = "mnuProjection_Budget_Ledgers"
        Me.mnuProjection_Budget_Ledgers.Size = New System.Drawing.Size(156, 22)
        Me.mnuProjection_Budget_Ledgers.Text = "Ledgers"
        '
        'mnuProjection_Budget_Sep2
        '
        Me.mnuProjection_Budget_Sep2.Name = "mnuProjection_Budget_Sep2"
        Me.mnuProjection_Budget_Sep2.Size = New System.Drawing.Size(153, 6)
        '
        'mnuProjection_Budget_PayBills
        '
        Me.mnuProjection_Budget_PayBills.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Budget_PayBills_For})
        Me.mnuProjection_Budget_PayBills.Name = "mnuProjection_Budget_PayBills"
        Me.mnuProjection_Budget_PayBills.Size = New System.Drawing.Size(156, 22)
        Me.mnuProjection_Budget_PayBills.Text = "Pay bills"
        '
        'mnuProjection_Budget_PayBills_For
        '
        Me.mnuProjection_Budget_PayBills_For.Name = "mnuProjection_Budget_PayBills_For"
        Me.mnuProjection_Budget_PayBills_For.Size = New System.Drawing.Size(91, 22)
        Me.mnuProjection_Budget_PayBills_For.Text = "For"
        '
        'mnuProjection_Budget_PayBillsHistory
        '
        Me.mnuProjection_Budget_PayBillsHistory.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Budget_PayBillsHistory_PayBills, Me.mnuProjection_Budget_PayBillsHistory_Payments, Me.mnuProjection_Budget_PayBillsHistory_ByOutgoCategory})
        Me.mnuProjection_Budget_PayBillsHistory.Name = "mnuProjection_Budget_PayBillsHistory"
        Me.mnuProjection_Budget_PayBillsHistory.Size = New System.Drawing.Size(156, 22)
        Me.mnuProjection_Budget_PayBillsHistory.Text = "Pay bills history"
        '
        'mnuProjection_Budget_PayBillsHistory_PayBills
        '
        Me.mnuProjection_Budget_PayBillsHistory_PayBills.Name = "mnuProjection_Budget_PayBillsHistory_PayBills"
        Me.mnuProjection_Budget_PayBillsHistory_PayBills.Size = New System.Drawing.Size(171, 22)
        Me.mnuProjection_Budget_PayBillsHistory_PayBills.Text = "Pay bills"
        '
        'mnuProjection_Budget_PayBillsHistory_Payments
        '
        Me.mnuProjection_Budget_PayBillsHistory_Payments.Name = "mnuProjection_Budget_PayBillsHistory_Payments"
        Me.mnuProjection_Budget_PayBillsHistory_Payments.Size = New System.Drawing.Size(171, 22)
        Me.mnuProjection_Budget_PayBillsHistory_Payments.Text = "Payments"
        '
        'mnuProjection_Budget_PayBillsHistory_ByOutgoCategory
        '
        Me.mnuProjection_Budget_PayBillsHistory_ByOutgoCategory.Name = "mnuProjection_Budget_PayBillsHistory_ByOutgoCategory"
        Me.mnuProjection_Budget_PayBillsHistory_ByOutgoCategory.Size = New System.Drawing.Size(171, 22)
        Me.mnuProjection_Budget_PayBillsHistory_ByOutgoCategory.Text = "By outgo category"
        '
        'mnuProjection_Budget_Sep3
        '
        Me.mnuProjection_Budget_Sep3.Name = "mnuProjection_Budget_Sep3"
        Me.mnuProjection_Budget_Sep3.Size = New System.Drawing.Size(153, 6)
        '
        'mnuProjection_Budget_Charts
        '
        Me.mnuProjection_Budget_Charts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Budget_Charts_Income, Me.mnuProjection_Budget_Charts_IncomeVsOutgo, Me.mnuProjection_Budget_Charts_IncomeVsExpenses, Me.mnuProjection_Budget_Charts_Sep1, Me.mnuProjection_Budget_Charts_SpendingMoney, Me.mnuProjection_Budget_Charts_Sep2, Me.mnuProjection_Budget_Charts_NetCashFlow, Me.mnuProjection_Budget_Charts_ChgInUnallBal, Me.mnuProjection_Budget_Charts_Sep3, Me.mnuProjection_Budget_Charts_RowTotals})
        Me.mnuProjection_Budget_Charts.Name = "mnuProjection_Budget_Charts"
        Me.mnuProjection_Budget_Charts.Size = New System.Drawing.Size(156, 22)
        Me.mnuProjection_Budget_Charts.Text = "Charts"
        '
        'mnuProjection_Budget_Charts_Income
        '
        Me.mnuProjection_Budget_Charts_Income.Name = "mnuProjection_Budget_Charts_Income"
        Me.mnuProjection_Budget_Charts_Income.Size = New System.Drawing.Size(218, 22)
        Me.mnuProjection_Budget_Charts_Income.Text = "Income"
        '
        'mnuProjection_Budget_Charts_IncomeVsOutgo
        '
        Me.mnuProjection_Budget_Charts_IncomeVsOutgo.Name = "mnuProjection_Budget_Charts_IncomeVsOutgo"
        Me.mnuProjection_Budget_Charts_IncomeVsOutgo.Size = New System.Drawing.Size(218, 22)
        Me.mnuProjection_Budget_Charts_IncomeVsOutgo.Text = "Income vs outgo"
        '
        'mnuProjection_Budget_Charts_IncomeVsExpenses
        '
        Me.mnuProjection_Budget_Charts_IncomeVsExpenses.Name = "mnuProjection_Budget_Charts_IncomeVsExpenses"
        Me.mnuProjection_Budget_Charts_IncomeVsExpenses.Size = New System.Drawing.Size(218, 22)
        Me.mnuProjection_Budget_Charts_IncomeVsExpenses.Text = "Income vs expenses"
        '
        'mnuProjection_Budget_Charts_Sep1
        '
        Me.mnuProjection_Budget_Charts_Sep1.Name = "mnuProjection_Budget_Charts_Sep1"
        Me.mnuProjection_Budget_Charts_Sep1.Size = New System.Drawing.Size(215, 6)
        '
        'mnuProjection_Budget_Charts_SpendingMoney
        '
        Me.mnuProjection_Budget_Charts_SpendingMoney.Name = "mnuProjection_Budget_Charts_SpendingMoney"
        Me.mnuProjection_Budget_Charts_SpendingMoney.Size = New System.Drawing.Size(218, 22)
        Me.mnuProjection_Budget_Charts_SpendingMoney.Text = Nothing
        '
        'mnuProjection_Budget_Charts_Sep2
        '
        Me.mnuProjection_Budget_Charts_Sep2.Name = "mnuProjection_Budget_Charts_Sep2"
        Me.mnuProjection_Budget_Charts_Sep2.Size = New System.Drawing.Size(215, 6)
        '
        'mnuProjection_Budget_Charts_NetCashFlow
        '
        Me.mnuProjection_Budget_Charts_NetCashFlow.Name = "mnuProjection_Budget_Charts_NetCashFlow"
        Me.mnuProjection_Budget_Charts_NetCashFlow.Size = New System.Drawing.Size(218, 22)
        Me.mnuProjection_Budget_Charts_NetCashFlow.Text = "Net cash flow"
        '
        'mnuProjection_Budget_Charts_ChgInUnallBal
        '
        Me.mnuProjection_Budget_Charts_ChgInUnallBal.Name = "mnuProjection_Budget_Charts_ChgInUnallBal"
        Me.mnuProjection_Budget_Charts_ChgInUnallBal.Size = New System.Drawing.Size(218, 22)
        Me.mnuProjection_Budget_Charts_ChgInUnallBal.Text = "Chg in unallocated balance"
        '
        'mnuProjection_Budget_Charts_Sep3
        '
        Me.mnuProjection_Budget_Charts_Sep3.Name = "mnuProjection_Budget_Charts_Sep3"
        Me.mnuProjection_Budget_Charts_Sep3.Size = New System.Drawing.Size(215, 6)
        '
        'mnuProjection_Budget_Charts_RowTotals
        '
        Me.mnuProjection_Budget_Charts_RowTotals.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Budget_Charts_RowTotals_Outgo, Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal})
        Me.mnuProjection_Budget_Charts_RowTotals.Name = "mnuProjection_Budget_Charts_RowTotals"
        Me.mnuProjection_Budget_Charts_RowTotals.Size = New System.Drawing.Size(218, 22)
        Me.mnuProjection_Budget_Charts_RowTotals.Text = "Row totals"
        '
        'mnuProjection_Budget_Charts_RowTotals_Outgo
        '
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Amts, Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts})
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo.Name = "mnuProjection_Budget_Charts_RowTotals_Outgo"
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo.Size = New System.Drawing.Size(172, 22)
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo.Text = "Outgo"
        '
        'mnuProjection_Budget_Charts_RowTotals_Outgo_Amts
        '
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Amts.Name = "mnuProjection_Budget_Charts_RowTotals_Outgo_Amts"
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Amts.Size = New System.Drawing.Size(123, 22)
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Amts.Text = "Amounts"
        '
        'mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts
        '
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts.Name = "mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts"
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts.Size = New System.Drawing.Size(123, 22)
        Me.mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts.Text = "Percents"
        '
        'mnuProjection_Budget_Charts_RowTotals_WithUnallBal
        '
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts, Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts})
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal.Name = "mnuProjection_Budget_Charts_RowTotals_WithUnallBal"
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal.Size = New System.Drawing.Size(172, 22)
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal.Text = "With net cash flow"
        '
        'mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts
        '
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts.Name = "mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts"
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts.Size = New System.Drawing.Size(123, 22)
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts.Text = "Amounts"
        '
        'mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts
        '
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts.Name = "mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts"
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts.Size = New System.Drawing.Size(123, 22)
        Me.mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts.Text = "Percents"
        '
        'mnuProjection_Spreadsheet
        '
        Me.mnuProjection_Spreadsheet.BackColor = System.Drawing.Color.Transparent
        Me.mnuProjection_Spreadsheet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Spreadsheet_months, Me.mnuProjection_Spreadsheet_Sep1, Me.mnuProjection_Spreadsheet_Expand, Me.mnuProjection_Spreadsheet_Subtotal, Me.mnuProjection_Spreadsheet_Sep2, Me.mnuProjection_Spreadsheet_ShowGroups, Me.mnuProjection_Spreadsheet_ShowRowTotals, Me.mnuProjection_Spreadsheet_Sep3, Me.mnuProjection_Spreadsheet_Refresh, Me.mnuProjection_Spreadsheet_Sep4, Me.mnuProjection_Spreadsheet_Print, Me.mnuProjection_Spreadsheet_Export})
        Me.mnuProjection_Spreadsheet.ForeColor = System.Drawing.Color.Black
        Me.mnuProjection_Spreadsheet.Name = "mnuProjection_Spreadsheet"
        Me.mnuProjection_Spreadsheet.Size = New System.Drawing.Size(83, 20)
        Me.mnuProjection_Spreadsheet.Text = "Spreadsheet"
        '
        'mnuProjection_Spreadsheet_months
        '
        Me.mnuProjection_Spreadsheet_months.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Spreadsheet_months_1, Me.mnuProjection_Spreadsheet_months_2, Me.mnuProjection_Spreadsheet_months_3, Me.mnuProjection_Spreadsheet_months_4, Me.mnuProjection_Spreadsheet_months_5, Me.mnuProjection_Spreadsheet_months_6, Me.mnuProjection_Spreadsheet_months_7, Me.mnuProjection_Spreadsheet_months_8, Me.mnuProjection_Spreadsheet_months_9, Me.mnuProjection_Spreadsheet_months_10, Me.mnuProjection_Spreadsheet_months_11, Me.mnuProjection_Spreadsheet_months_12})
        Me.mnuProjection_Spreadsheet_months.Name = "mnuProjection_Spreadsheet_months"
        Me.mnuProjection_Spreadsheet_months.Size = New System.Drawing.Size(158, 22)
        Me.mnuProjection_Spreadsheet_months.Text = "Months"
        '
        'mnuProjection_Spreadsheet_months_1
        '
        Me.mnuProjection_Spreadsheet_months_1.Name = "mnuProjection_Spreadsheet_months_1"
        Me.mnuProjection_Spreadsheet_months_1.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_1.Text = "1"
        '
        'mnuProjection_Spreadsheet_months_2
        '
        Me.mnuProjection_Spreadsheet_months_2.Name = "mnuProjection_Spreadsheet_months_2"
        Me.mnuProjection_Spreadsheet_months_2.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_2.Text = "2"
        '
        'mnuProjection_Spreadsheet_months_3
        '
        Me.mnuProjection_Spreadsheet_months_3.Name = "mnuProjection_Spreadsheet_months_3"
        Me.mnuProjection_Spreadsheet_months_3.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_3.Text = "3"
        '
        'mnuProjection_Spreadsheet_months_4
        '
        Me.mnuProjection_Spreadsheet_months_4.Name = "mnuProjection_Spreadsheet_months_4"
        Me.mnuProjection_Spreadsheet_months_4.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_4.Text = "4"
        '
        'mnuProjection_Spreadsheet_months_5
        '
        Me.mnuProjection_Spreadsheet_months_5.Name = "mnuProjection_Spreadsheet_months_5"
        Me.mnuProjection_Spreadsheet_months_5.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_5.Text = "5"
        '
        'mnuProjection_Spreadsheet_months_6
        '
        Me.mnuProjection_Spreadsheet_months_6.Name = "mnuProjection_Spreadsheet_months_6"
        Me.mnuProjection_Spreadsheet_months_6.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_6.Text = "6"
        '
        'mnuProjection_Spreadsheet_months_7
        '
        Me.mnuProjection_Spreadsheet_months_7.Name = "mnuProjection_Spreadsheet_months_7"
        Me.mnuProjection_Spreadsheet_months_7.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_7.Text = "7"
        '
        'mnuProjection_Spreadsheet_months_8
        '
        Me.mnuProjection_Spreadsheet_months_8.Name = "mnuProjection_Spreadsheet_months_8"
        Me.mnuProjection_Spreadsheet_months_8.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_8.Text = "8"
        '
        'mnuProjection_Spreadsheet_months_9
        '
        Me.mnuProjection_Spreadsheet_months_9.Name = "mnuProjection_Spreadsheet_months_9"
        Me.mnuProjection_Spreadsheet_months_9.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_9.Text = "9"
        '
        'mnuProjection_Spreadsheet_months_10
        '
        Me.mnuProjection_Spreadsheet_months_10.Name = "mnuProjection_Spreadsheet_months_10"
        Me.mnuProjection_Spreadsheet_months_10.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_10.Text = "10"
        '
        'mnuProjection_Spreadsheet_months_11
        '
        Me.mnuProjection_Spreadsheet_months_11.Name = "mnuProjection_Spreadsheet_months_11"
        Me.mnuProjection_Spreadsheet_months_11.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_11.Text = "11"
        '
        'mnuProjection_Spreadsheet_months_12
        '
        Me.mnuProjection_Spreadsheet_months_12.Name = "mnuProjection_Spreadsheet_months_12"
        Me.mnuProjection_Spreadsheet_months_12.Size = New System.Drawing.Size(86, 22)
        Me.mnuProjection_Spreadsheet_months_12.Text = "12"
        '
        'mnuProjection_Spreadsheet_Sep1
        '
        Me.mnuProjection_Spreadsheet_Sep1.Name = "mnuProjection_Spreadsheet_Sep1"
        Me.mnuProjection_Spreadsheet_Sep1.Size = New System.Drawing.Size(155, 6)
        '
        'mnuProjection_Spreadsheet_Expand
        '
        Me.mnuProjection_Spreadsheet_Expand.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Spreadsheet_Expand_All, Me.mnuProjection_Spreadsheet_Expand_Sep1, Me.mnuProjection_Spreadsheet_Expand_Income, Me.mnuProjection_Spreadsheet_Expand_Bills, Me.mnuProjection_Spreadsheet_Expand_CreditCards, Me.mnuProjection_Spreadsheet_Expand_SpecialFocus, Me.mnuProjection_Spreadsheet_Expand_Saving})
        Me.mnuProjection_Spreadsheet_Expand.Name = "mnuProjection_Spreadsheet_Expand"
        Me.mnuProjection_Spreadsheet_Expand.Size = New System.Drawing.Size(158, 22)
        Me.mnuProjection_Spreadsheet_Expand.Text = "Expand"
        '
        'mnuProjection_Spreadsheet_Expand_All
        '
        Me.mnuProjection_Spreadsheet_Expand_All.Name = "mnuProjection_Spreadsheet_Expand_All"
        Me.mnuProjection_Spreadsheet_Expand_All.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuProjection_Spreadsheet_Expand_All.Size = New System.Drawing.Size(213, 22)
        Me.mnuProjection_Spreadsheet_Expand_All.Text = "All"
        '
        'mnuProjection_Spreadsheet_Expand_Sep1
        '
        Me.mnuProjection_Spreadsheet_Expand_Sep1.Name = "mnuProjection_Spreadsheet_Expand_Sep1"
        Me.mnuProjection_Spreadsheet_Expand_Sep1.Size = New System.Drawing.Size(210, 6)
        '
        'mnuProjection_Spreadsheet_Expand_Income
        '
        Me.mnuProjection_Spreadsheet_Expand_Income.Name = "mnuProjection_Spreadsheet_Expand_Income"
        Me.mnuProjection_Spreadsheet_Expand_Income.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuProjection_Spreadsheet_Expand_Income.Size = New System.Drawing.Size(213, 22)
        Me.mnuProjection_Spreadsheet_Expand_Income.Text = "Incomes"
        '
        'mnuProjection_Spreadsheet_Expand_Bills
        '
        Me.mnuProjection_Spreadsheet_Expand_Bills.Name = "mnuProjection_Spreadsheet_Expand_Bills"
        Me.mnuProjection_Spreadsheet_Expand_Bills.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuProjection_Spreadsheet_Expand_Bills.Size = New System.Drawing.Size(213, 22)
        Me.mnuProjection_Spreadsheet_Expand_Bills.Text = "Bill payments"
        '
        'mnuProjection_Spreadsheet_Expand_CreditCards
        '
        Me.mnuProjection_Spreadsheet_Expand_CreditCards.Name = "mnuProjection_Spreadsheet_Expand_CreditCards"
        Me.mnuProjection_Spreadsheet_Expand_CreditCards.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.mnuProjection_Spreadsheet_Expand_CreditCards.Size = New System.Drawing.Size(213, 22)
        Me.mnuProjection_Spreadsheet_Expand_CreditCards.Text = "Credit card payments"
        '
        'mnuProjection_Spreadsheet_Expand_SpecialFocus
        '
        Me.mnuProjection_Spreadsheet_Expand_SpecialFocus.Name = "mnuProjection_Spreadsheet_Expand_SpecialFocus"
        Me.mnuProjection_Spreadsheet_Expand_SpecialFocus.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuProjection_Spreadsheet_Expand_SpecialFocus.Size = New System.Drawing.Size(213, 22)
        Me.mnuProjection_Spreadsheet_Expand_SpecialFocus.Text = "Sinking fund set asides"
        '
        'mnuProjection_Spreadsheet_Expand_Saving
        '
        Me.mnuProjection_Spreadsheet_Expand_Saving.Name = "mnuProjection_Spreadsheet_Expand_Saving"
        Me.mnuProjection_Spreadsheet_Expand_Saving.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuProjection_Spreadsheet_Expand_Saving.Size = New System.Drawing.Size(213, 22)
        Me.mnuProjection_Spreadsheet_Expand_Saving.Text = "Savings set asides"
        '
        'mnuProjection_Spreadsheet_Subtotal
        '
        Me.mnuProjection_Spreadsheet_Subtotal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProjection_Spreadsheet_Subtotal_All, Me.mnuProjection_Spreadsheet_Subtotal_Sep1, Me.mnuProjection_Spreadsheet_Subtotal_Income, Me.mnuProjection_Spreadsheet_Subtotal_Bills, Me.mnuProjection_Spreadsheet_Subtotal_CreditCards, Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus, Me.mnuProjection_Spreadsheet_Subtotal_Saving})
        Me.mnuProjection_Spreadsheet_Subtotal.Name = "mnuProjection_Spreadsheet_Subtotal"
        Me.mnuProjection_Spreadsheet_Subtotal.Size = New System.Drawing.Size(158, 22)
        Me.mnuProjection_Spreadsheet_Subtotal.Text = "Subtotal"
        '
        'mnuProjection_Spreadsheet_Subtotal_All
        '
        Me.mnuProjection_Spreadsheet_Subtotal_All.Name = "mnuProjection_Spreadsheet_Subtotal_All"
        Me.mnuProjection_Spreadsheet_Subtotal_All.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuProjection_Spreadsheet_Subtotal_All.Size = New System.Drawing.Size(194, 22)
        Me.mnuProjection_Spreadsheet_Subtotal_All.Text = "All"
        '
        'mnuProjection_Spreadsheet_Subtotal_Sep1
        '
        Me.mnuProjection_Spreadsheet_Subtotal_Sep1.Name = "mnuProjection_Spreadsheet_Subtotal_Sep1"
        Me.mnuProjection_Spreadsheet_Subtotal_Sep1.Size = New System.Drawing.Size(191, 6)
        '
        'mnuProjection_Spreadsheet_Subtotal_Income
        '
        Me.mnuProjection_Spreadsheet_Subtotal_Income.Name = "mnuProjection_Spreadsheet_Subtotal_Income"
        Me.mnuProjection_Spreadsheet_Subtotal_Income.Size = New System.Drawing.Size(194, 22)
        Me.mnuProjection_Spreadsheet_Subtotal_Income.Text = "Incomes"
        '
        'mnuProjection_Spreadsheet_Subtotal_Bills
        '
        Me.mnuProjection_Spreadsheet_Subtotal_Bills.Name = "mnuProjection_Spreadsheet_Subtotal_Bills"
        Me.mnuProjection_Spreadsheet_Subtotal_Bills.Size = New System.Drawing.Size(194, 22)
        Me.mnuProjection_Spreadsheet_Subtotal_Bills.Text = "Bill payments"
        '
        'mnuProjection_Spreadsheet_Subtotal_CreditCards
        '
        Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Name = "mnuProjection_Spreadsheet_Subtotal_CreditCards"
        Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Size = New System.Drawing.Size(194, 22)
        Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Text = "Credit card payments"
        '
        'mnuProjection_Spreadsheet_Subtotal_SpecialFocus
        '
        Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Name = "mnuProjection_Spreadsheet_Subtotal_SpecialFocus"
        Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Size = New System.Drawing.Size(194, 22)
        Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Text = "Sinking fund set asides"
        '
        'mnuProjection_Spreadsheet_Subtotal_Saving
        '
        Me.mnuProjection_Spreadsheet_Subtotal_Saving.Name = "mnuProjection_Spreadsheet_Subtotal_Saving"
        Me.mnuProjection_Spreadsheet_Subtotal_Saving.Size = New System.Drawing.Size(194, 22)
        Me.mnuProjection_Spreadsheet_Subtotal_Saving.Text = "Savings set asides"
        '
        'mnuProjection_Spreadsheet_Sep2
        '
        Me.mnuProjection_Spreadsheet_Sep2.Name = "mnuProjection_Spreadsheet_Sep2"
        Me.mnuProjection_Spreadsheet_Sep2.Size = New System.Drawing.Size(155, 6)
        '
        'mnuProjection_Spreadsheet_ShowGroups
        '
        Me.mnuProjection_Spreadsheet_ShowGroups.Name = "mnuProjection_Spreadsheet_ShowGroups"
        Me.mnuProjection_Spreadsheet_ShowGroups.Size = New System.Drawing.Size(158, 22)
        Me.mnuProjection_Spreadsheet_ShowGroups.Text = "Show groups"
        '
        'mnuProjection_Spreadsheet_ShowRowTotals
        '
        Me.mnuProjection_Spreadsheet_ShowRowTotals.Name = "mnuProjection_Spreadsheet_ShowRowTotals"
        Me.mnuProjection_Spreadsheet_ShowRowTotals.Size = New System.Drawing.Size(158, 22)
        Me.mnuProjection_Spreadsheet_ShowRowTotals.Text = "Show row totals"
        '
        'mnuProjection_Spreadsheet_Sep3
        '
        Me.mnuProjection_Spreadsheet_Sep3.Name = "mnuProjection_Spreadsheet_Sep3"
        Me.mnuProjection_Spreadsheet_Sep3.Size = New System.Drawing.Size(155, 6)
        '
        'mnuProjection_Spreadsheet_Refresh
        '
        Me.mnuProjection_Spreadsheet_Refresh.Name = "mnuProjection_Spreadsheet_Refresh"
        Me.mnuProjection_Spreadsheet_Refresh.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuProjection_Spreadsheet_Refresh.Size = New System.Drawing.Size(158, 22)
        Me.mnuProjection_Spreadsheet_Refresh.Text = "Refresh"
        '
        'mnuProjection_Spreadsheet_Sep4
        '
        Me.mnuProjection_Spreadsheet_Sep4.Name = "mnuProjection_Spreadsheet_Sep4"
        Me.mnuProjection_Spreadsheet_Sep4.Size = New System.Drawing.Size(155, 6)
        '
        'mnuProjection_Spreadsheet_Print
        '
        Me.mnuProjection_Spreadsheet_Print.Name = "mnuProjection_Spreadsheet_Print"
        Me.mnuProjection_Spreadsheet_Print.Size = New System.Drawing.Size(158, 22)
        Me.mnuProjection_Spreadsheet_Print.Text = "Print"
        '
        'mnuProjection_Spreadsheet_Export
        '
        Me.mnuProjection_Spreadsheet_Export.Name = "mnuProjection_Spreadsheet_Export"
        Me.mnuProjection_Spreadsheet_Export.Size = New System.Drawing.Size(158, 22)
        Me.mnuProjection_Spreadsheet_Export.Text = "Export"
        '
        'lblProjection_Title
        '
        Me.lblProjection_Title.AutoSize = True
    End Sub

End Class
