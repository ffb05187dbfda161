Option Explicit On

Imports System.Math, System.Globalization, Ionic.Zip

Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        Me.chdrSF_Included.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrSF_Included.Width = 57
        Me.chdrSF_Bal.Text = "Ledger Bal"
        Me.chdrSF_Bal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrSF_Bal.Width = 90
        Me.lblSinkingFunds_Toggle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSinkingFunds_Toggle.AutoSize = True
        Me.lblSinkingFunds_Toggle.BackColor = System.Drawing.Color.Transparent
        Me.lblSinkingFunds_Toggle.Location = New System.Drawing.Point(6, 308)
        Me.lblSinkingFunds_Toggle.Name = "lblSinkingFunds_Toggle"
        Me.lblSinkingFunds_Toggle.Size = New System.Drawing.Size(216, 13)
        Me.lblSinkingFunds_Toggle.TabIndex = 127
        Me.lblSinkingFunds_Toggle.Text = "Double-click for Included. Right-click to edit."
        '
        'btnSF_Add
        '
        Me.btnSF_Add.BackColor = System.Drawing.SystemColors.Control
        Me.btnSF_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSF_Add.Location = New System.Drawing.Point(32, 399)
        Me.btnSF_Add.Name = "btnSF_Add"
        Me.btnSF_Add.Size = New System.Drawing.Size(84, 23)
        Me.btnSF_Add.TabIndex = 1
        Me.btnSF_Add.TabStop = False
        Me.btnSF_Add.Text = "Add"
        Me.btnSF_Add.UseVisualStyleBackColor = True
        '
        'lblSpecialFocus_Title
        '
        Me.lblSpecialFocus_Title.AutoSize = True
        Me.lblSpecialFocus_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecialFocus_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblSpecialFocus_Title.Name = "lblSpecialFocus_Title"
        Me.lblSpecialFocus_Title.Size = New System.Drawing.Size(187, 32)
        Me.lblSpecialFocus_Title.TabIndex = 0
        Me.lblSpecialFocus_Title.Text = "Sinking Funds"
        '
        'pnlBills
        '
        Me.pnlBills.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlBills.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBills.Controls.Add(Me.btnBills_ReorderBills)
        Me.pnlBills.Controls.Add(Me.btnBills_Delete)
        Me.pnlBills.Controls.Add(Me.btnBills_Clone)
        Me.pnlBills.Controls.Add(Me.GroupBox1)
        Me.pnlBills.Controls.Add(Me.picBills_Cancel)
        Me.pnlBills.Controls.Add(Me.btnBills_Add)
        Me.pnlBills.Controls.Add(Me.lblBills_Title)
        Me.pnlBills.Location = New System.Drawing.Point(419, 142)
        Me.pnlBills.Name = "pnlBills"
        Me.pnlBills.Size = New System.Drawing.Size(164, 387)
        Me.pnlBills.TabIndex = 33
        '
        'btnBills_ReorderBills
        '
        Me.btnBills_ReorderBills.Location = New System.Drawing.Point(302, 439)
        Me.btnBills_ReorderBills.Name = "btnBills_ReorderBills"
        Me.btnBills_ReorderBills.Size = New System.Drawing.Size(84, 23)
        Me.btnBills_ReorderBills.TabIndex = 125
        Me.btnBills_ReorderBills.TabStop = False
        Me.btnBills_ReorderBills.Text = "Reorder"
        Me.btnBills_ReorderBills.UseVisualStyleBackColor = True
        '
        'btnBills_Delete
        '
        Me.btnBills_Delete.Location = New System.Drawing.Point(212, 439)
        Me.btnBills_Delete.Name = "btnBills_Delete"
        Me.btnBills_Delete.Size = New System.Drawing.Size(84, 23)
        Me.btnBills_Delete.TabIndex = 124
        Me.btnBills_Delete.TabStop = False
        Me.btnBills_Delete.Text = "Delete"
        Me.btnBills_Delete.UseVisualStyleBackColor = True
        '
        'btnBills_Clone
        '
        Me.btnBills_Clone.Location = New System.Drawing.Point(122, 439)
        Me.btnBills_Clone.Name = "btnBills_Clone"
        Me.btnBills_Clone.Size = New System.Drawing.Size(84, 23)
        Me.btnBills_Clone.TabIndex = 123
        Me.btnBills_Clone.TabStop = False
        Me.btnBills_Clone.Text = "Clone"
        Me.btnBills_Clone.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.picEditCategory)
        Me.GroupBox1.Controls.Add(Me.btnBills_ReorderCategories)
        Me.GroupBox1.Controls.Add(Me.lvwBills_Bills)
        Me.GroupBox1.Controls.Add(Me.lblBills_OutgoCategory)
        Me.GroupBox1.Controls.Add(Me.cmbBills_OutgoCategory)
        Me.GroupBox1.Controls.Add(Me.lblBills_Toggle)
        Me.GroupBox1.Location = New System.Drawing.Point(32, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(450, 369)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'picEditCategory
        '
        Me.picEditCategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEditCategory.Image = CType(resources.GetObject("picEditCategory.Image"), System.Drawing.Image)
        Me.picEditCategory.Location = New System.Drawing.Point(248, 21)
        Me.picEditCategory.Name = "picEditCategory"
        Me.picEditCategory.Size = New System.Drawing.Size(16, 16)
        Me.picEditCategory.TabIndex = 129
        Me.picEditCategory.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEditCategory, "Edit outgo categories")
        '
        'btnBills_ReorderCategories
        '
        Me.btnBills_ReorderCategories.Location = New System.Drawing.Point(270, 17)
        Me.btnBills_ReorderCategories.Name = "btnBills_ReorderCategories"
        Me.btnBills_ReorderCategories.Size = New System.Drawing.Size(84, 23)
        Me.btnBills_ReorderCategories.TabIndex = 128
        Me.btnBills_ReorderCategories.TabStop = False
        Me.btnBills_ReorderCategories.Text = "Reorder"
        Me.btnBills_ReorderCategories.UseVisualStyleBackColor = True
        '
        'lvwBills_Bills
        '
        Me.lvwBills_Bills.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwBills_Bills.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwBills_Bills.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrBills_OrigValue, Me.chdrBills_Name, Me.chdrBills_Type, Me.chdrBills_Included, Me.chdrLedgerBal})
        Me.lvwBills_Bills.FullRowSelect = True
        Me.lvwBills_Bills.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwBills_Bills.HideSelection = False
        Me.lvwBills_Bills.Location = New System.Drawing.Point(6, 46)
        Me.lvwBills_Bills.MultiSelect = False
        Me.lvwBills_Bills.Name = "lvwBills_Bills"
        Me.lvwBills_Bills.Size = New System.Drawing.Size(438, 285)
        Me.lvwBills_Bills.TabIndex = 1
        Me.lvwBills_Bills.TabStop = False
        Me.lvwBills_Bills.UseCompatibleStateImageBehavior = False
        Me.lvwBills_Bills.View = System.Windows.Forms.View.Details
        '
        'chdrBills_OrigValue
        '
        Me.chdrBills_OrigValue.Text = ""
        Me.chdrBills_OrigValue.Width = 0
        '
        'chdrBills_Name
        '
        Me.chdrBills_Name.Text = ""
        Me.chdrBills_Name.Width = 155
        '
        'chdrBills_Type
        '
        Me.chdrBills_Type.Text = "Type"
        Me.chdrBills_Type.Width = 115
        '
        'chdrBills_Included
        '
        Me.chdrBills_Included.Text = "Included"
        Me.chdrBills_Included.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chdrLedgerBal
        '
        Me.chdrLedgerBal.Text = "Ledger Bal"
        Me.chdrLedgerBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLedgerBal.Width = 90
        '
        'lblBills_OutgoCategory
        '
        Me.lblBills_OutgoCategory.AutoSize = True
        Me.lblBills_OutgoCategory.Location = New System.Drawing.Point(8, 22)
        Me.lblBills_OutgoCategory.Name = "lblBills_OutgoCategory"
        Me.lblBills_OutgoCategory.Size = New System.Drawing.Size(81, 13)
        Me.lblBills_OutgoCategory.TabIndex = 127
        Me.lblBills_OutgoCategory.Text = "Outgo Category"
        '
        'cmbBills_OutgoCategory
        '
        Me.cmbBills_OutgoCategory.FormattingEnabled = True
        Me.cmbBills_OutgoCategory.Location = New System.Drawing.Point(93, 19)
        Me.cmbBills_OutgoCategory.Name = "cmbBills_OutgoCategory"
        Me.cmbBills_OutgoCategory.Size = New System.Drawing.Size(149, 21)
        Me.cmbBills_OutgoCategory.TabIndex = 0
        Me.cmbBills_OutgoCategory.TabStop = False
        '
        'lblBills_Toggle
        '
        Me.lblBills_Toggle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBills_Toggle.AutoSize = True
        Me.lblBills_Toggle.Location = New System.Drawing.Point(9, 346)
        Me.lblBills_Toggle.Name = "lblBills_Toggle"
        Me.lblBills_Toggle.Size = New System.Drawing.Size(216, 13)
        Me.lblBills_Toggle.TabIndex = 125
        Me.lblBills_Toggle.Text = "Double-click for Included. Right-click to edit."
        '
        'picBills_Cancel
        '
        Me.picBills_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBills_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBills_Cancel.Image = CType(resources.GetObject("picBills_Cancel.Image"), System.Drawing.Image)
        Me.picBills_Cancel.Location = New System.Drawing.Point(124, 12)
        Me.picBills_Cancel.Name = "picBills_Cancel"
        Me.picBills_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picBills_Cancel.TabIndex = 121
        Me.picBills_Cancel.TabStop = False
        '
        'btnBills_Add
        '
        Me.btnBills_Add.BackColor = System.Drawing.SystemColors.Control
        Me.btnBills_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBills_Add.Location = New System.Drawing.Point(32, 439)
        Me.btnBills_Add.Name = "btnBills_Add"
        Me.btnBills_Add.Size = New System.Drawing.Size(84, 23)
        Me.btnBills_Add.TabIndex = 1
        Me.btnBills_Add.TabStop = False
        Me.btnBills_Add.Text = "Add"
        Me.btnBills_Add.UseVisualStyleBackColor = True
        '
        'lblBills_Title
        '
        Me.lblBills_Title.AutoSize = True
        Me.lblBills_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBills_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblBills_Title.Name = "lblBills_Title"
        Me.lblBills_Title.Size = New System.Drawing.Size(64, 32)
        Me.lblBills_Title.TabIndex = 67
        Me.lblBills_Title.Text = "Bills"
        '
        'pnlAllowance
        '
        Me.pnlAllowance.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlAllowance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAllowance.Controls.Add(Me.btnAllowance_Get)
        Me.pnlAllowance.Controls.Add(Me.btnAllowance_Edit)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_Balance)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_Bal)
        Me.pnlAllowance.Controls.Add(Me.txtAllowance_Included)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_Included)
        Me.pnlAllowance.Controls.Add(Me.txtAllowance_SetAsideOn)
        Me.pnlAllowance.Controls.Add(Me.txtAllowance_WeeksBetweenGets)
        Me.pnlAllowance.Controls.Add(Me.txtAllowance_GetWeekday)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_SetAsideOn)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_WeeksBetween)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_GetWeekday)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_Setup)
        Me.pnlAllowance.Controls.Add(Me.btnAllowance_DoNotInclude)
        Me.pnlAllowance.Controls.Add(Me.btnAllowance_Include)
        Me.pnlAllowance.Controls.Add(Me.picAllowance_Cancel)
        Me.pnlAllowance.Controls.Add(Me.lblAllowance_Title)
        Me.pnlAllowance.Location = New System.Drawing.Point(419, 70)
        Me.pnlAllowance.Name = "pnlAllowance"
        Me.pnlAllowance.Size = New System.Drawing.Size(165, 418)
        Me.pnlAllowance.TabIndex = 42
        '
        'btnAllowance_Get
        '
        Me.btnAllowance_Get.Location = New System.Drawing.Point(231, 231)
        Me.btnAllowance_Get.Name = "btnAllowance_Get"
        Me.btnAllowance_Get.Size = New System.Drawing.Size(75, 23)
        Me.btnAllowance_Get.TabIndex = 3
        Me.btnAllowance_Get.TabStop = False
        Me.btnAllowance_Get.Text = "Get"
        Me.btnAllowance_Get.UseVisualStyleBackColor = True
        '
        'btnAllowance_Edit
        '
        Me.btnAllowance_Edit.Location = New System.Drawing.Point(231, 74)
        Me.btnAllowance_Edit.Name = "btnAllowance_Edit"
        Me.btnAllowance_Edit.Size = New System.Drawing.Size(75, 23)
        Me.btnAllowance_Edit.TabIndex = 2
        Me.btnAllowance_Edit.TabStop = False
        Me.btnAllowance_Edit.Text = "Edit"
        Me.btnAllowance_Edit.UseVisualStyleBackColor = True
        '
        'lblAllowance_Balance
        '
        Me.lblAllowance_Balance.BackColor = System.Drawing.Color.Transparent
        Me.lblAllowance_Balance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_Balance.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_Balance.Location = New System.Drawing.Point(92, 232)
        Me.lblAllowance_Balance.Name = "lblAllowance_Balance"
        Me.lblAllowance_Balance.Size = New System.Drawing.Size(122, 20)
        Me.lblAllowance_Balance.TabIndex = 138
        Me.lblAllowance_Balance.Text = "0.0"
        Me.lblAllowance_Balance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAllowance_Bal
        '
        Me.lblAllowance_Bal.BackColor = System.Drawing.Color.Transparent
        Me.lblAllowance_Bal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_Bal.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_Bal.Location = New System.Drawing.Point(29, 232)
        Me.lblAllowance_Bal.Name = "lblAllowance_Bal"
        Me.lblAllowance_Bal.Size = New System.Drawing.Size(66, 20)
        Me.lblAllowance_Bal.TabIndex = 137
        Me.lblAllowance_Bal.Text = "Balance"
        '
        'txtAllowance_Included
        '
        Me.txtAllowance_Included.BackColor = System.Drawing.Color.Cornsilk
        Me.txtAllowance_Included.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllowance_Included.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAllowance_Included.Location = New System.Drawing.Point(172, 179)
        Me.txtAllowance_Included.Name = "txtAllowance_Included"
        Me.txtAllowance_Included.ReadOnly = True
        Me.txtAllowance_Included.Size = New System.Drawing.Size(38, 14)
        Me.txtAllowance_Included.TabIndex = 136
        Me.txtAllowance_Included.TabStop = False
        Me.txtAllowance_Included.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAllowance_Included
        '
        Me.lblAllowance_Included.AutoSize = True
        Me.lblAllowance_Included.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_Included.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_Included.Location = New System.Drawing.Point(44, 181)
        Me.lblAllowance_Included.Name = "lblAllowance_Included"
        Me.lblAllowance_Included.Size = New System.Drawing.Size(54, 15)
        Me.lblAllowance_Included.TabIndex = 135
        Me.lblAllowance_Included.Text = "Included"
        '
        'txtAllowance_SetAsideOn
        '
        Me.txtAllowance_SetAsideOn.BackColor = System.Drawing.Color.Cornsilk
        Me.txtAllowance_SetAsideOn.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllowance_SetAsideOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAllowance_SetAsideOn.Location = New System.Drawing.Point(154, 153)
        Me.txtAllowance_SetAsideOn.Name = "txtAllowance_SetAsideOn"
        Me.txtAllowance_SetAsideOn.ReadOnly = True
        Me.txtAllowance_SetAsideOn.Size = New System.Drawing.Size(56, 14)
        Me.txtAllowance_SetAsideOn.TabIndex = 134
        Me.txtAllowance_SetAsideOn.TabStop = False
        Me.txtAllowance_SetAsideOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAllowance_WeeksBetweenGets
        '
        Me.txtAllowance_WeeksBetweenGets.BackColor = System.Drawing.Color.Cornsilk
        Me.txtAllowance_WeeksBetweenGets.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllowance_WeeksBetweenGets.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAllowance_WeeksBetweenGets.Location = New System.Drawing.Point(172, 127)
        Me.txtAllowance_WeeksBetweenGets.Name = "txtAllowance_WeeksBetweenGets"
        Me.txtAllowance_WeeksBetweenGets.ReadOnly = True
        Me.txtAllowance_WeeksBetweenGets.Size = New System.Drawing.Size(38, 14)
        Me.txtAllowance_WeeksBetweenGets.TabIndex = 133
        Me.txtAllowance_WeeksBetweenGets.TabStop = False
        Me.txtAllowance_WeeksBetweenGets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAllowance_GetWeekday
        '
        Me.txtAllowance_GetWeekday.BackColor = System.Drawing.Color.Cornsilk
        Me.txtAllowance_GetWeekday.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllowance_GetWeekday.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAllowance_GetWeekday.Location = New System.Drawing.Point(172, 101)
        Me.txtAllowance_GetWeekday.Name = "txtAllowance_GetWeekday"
        Me.txtAllowance_GetWeekday.ReadOnly = True
        Me.txtAllowance_GetWeekday.Size = New System.Drawing.Size(38, 14)
        Me.txtAllowance_GetWeekday.TabIndex = 132
        Me.txtAllowance_GetWeekday.TabStop = False
        Me.txtAllowance_GetWeekday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAllowance_SetAsideOn
        '
        Me.lblAllowance_SetAsideOn.AutoSize = True
        Me.lblAllowance_SetAsideOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_SetAsideOn.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_SetAsideOn.Location = New System.Drawing.Point(44, 155)
        Me.lblAllowance_SetAsideOn.Name = "lblAllowance_SetAsideOn"
        Me.lblAllowance_SetAsideOn.Size = New System.Drawing.Size(75, 15)
        Me.lblAllowance_SetAsideOn.TabIndex = 131
        Me.lblAllowance_SetAsideOn.Text = "Set aside on"
        '
        'lblAllowance_WeeksBetween
        '
        Me.lblAllowance_WeeksBetween.AutoSize = True
        Me.lblAllowance_WeeksBetween.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_WeeksBetween.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_WeeksBetween.Location = New System.Drawing.Point(43, 129)
        Me.lblAllowance_WeeksBetween.Name = "lblAllowance_WeeksBetween"
        Me.lblAllowance_WeeksBetween.Size = New System.Drawing.Size(120, 15)
        Me.lblAllowance_WeeksBetween.TabIndex = 130
        Me.lblAllowance_WeeksBetween.Text = "Weeks between gets"
        '
        'lblAllowance_GetWeekday
        '
        Me.lblAllowance_GetWeekday.AutoSize = True
        Me.lblAllowance_GetWeekday.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_GetWeekday.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_GetWeekday.Location = New System.Drawing.Point(44, 103)
        Me.lblAllowance_GetWeekday.Name = "lblAllowance_GetWeekday"
        Me.lblAllowance_GetWeekday.Size = New System.Drawing.Size(77, 15)
        Me.lblAllowance_GetWeekday.TabIndex = 129
        Me.lblAllowance_GetWeekday.Text = "Get weekday"
        '
        'lblAllowance_Setup
        '
        Me.lblAllowance_Setup.BackColor = System.Drawing.Color.Transparent
        Me.lblAllowance_Setup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_Setup.ForeColor = System.Drawing.Color.Black
        Me.lblAllowance_Setup.Location = New System.Drawing.Point(29, 77)
        Me.lblAllowance_Setup.Name = "lblAllowance_Setup"
        Me.lblAllowance_Setup.Size = New System.Drawing.Size(86, 20)
        Me.lblAllowance_Setup.TabIndex = 128
        Me.lblAllowance_Setup.Text = "Setup"
        '
        'btnAllowance_DoNotInclude
        '
        Me.btnAllowance_DoNotInclude.Location = New System.Drawing.Point(189, 306)
        Me.btnAllowance_DoNotInclude.Name = "btnAllowance_DoNotInclude"
        Me.btnAllowance_DoNotInclude.Size = New System.Drawing.Size(152, 23)
        Me.btnAllowance_DoNotInclude.TabIndex = 1
        Me.btnAllowance_DoNotInclude.TabStop = False
        Me.btnAllowance_DoNotInclude.Text = "Do not include in Budget"
        Me.btnAllowance_DoNotInclude.UseVisualStyleBackColor = True
        '
        'btnAllowance_Include
        '
        Me.btnAllowance_Include.Location = New System.Drawing.Point(32, 306)
        Me.btnAllowance_Include.Name = "btnAllowance_Include"
        Me.btnAllowance_Include.Size = New System.Drawing.Size(151, 23)
        Me.btnAllowance_Include.TabIndex = 0
        Me.btnAllowance_Include.TabStop = False
        Me.btnAllowance_Include.Text = "Include in Budget"
        Me.btnAllowance_Include.UseVisualStyleBackColor = True
        '
        'picAllowance_Cancel
        '
        Me.picAllowance_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAllowance_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picAllowance_Cancel.Image = CType(resources.GetObject("picAllowance_Cancel.Image"), System.Drawing.Image)
        Me.picAllowance_Cancel.Location = New System.Drawing.Point(125, 12)
        Me.picAllowance_Cancel.Name = "picAllowance_Cancel"
        Me.picAllowance_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picAllowance_Cancel.TabIndex = 120
        Me.picAllowance_Cancel.TabStop = False
        '
        'lblAllowance_Title
        '
        Me.lblAllowance_Title.AutoSize = True
        Me.lblAllowance_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllowance_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblAllowance_Title.Name = "lblAllowance_Title"
        Me.lblAllowance_Title.Size = New System.Drawing.Size(137, 32)
        Me.lblAllowance_Title.TabIndex = 67
        Me.lblAllowance_Title.Text = "Allowance"
        '
        'pnlBalanceSheet
        '
        Me.pnlBalanceSheet.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlBalanceSheet.Controls.Add(Me.picBalSht_ClearHistory)
        Me.pnlBalanceSheet.Controls.Add(Me.btnBalSht_Print)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_BackToBudget)
        Me.pnlBalanceSheet.Controls.Add(Me.btnBalSht_CopyPage)
        Me.pnlBalanceSheet.Controls.Add(Me.btnBalSht_ChartNetWorth)
        Me.pnlBalanceSheet.Controls.Add(Me.lvwBalSht_History)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_History)
        Me.pnlBalanceSheet.Controls.Add(Me.btnBalSht_Add)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_TotalAssets)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_TotalLiabilities)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_NetWorth)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_TotalAssetsCaption)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_TotalLiabilitiesCaption)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_NetWorthCaption)
        Me.pnlBalanceSheet.Controls.Add(Me.lvwBalSht_Liabilities)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_Liabilities)
        Me.pnlBalanceSheet.Controls.Add(Me.lvwBalSht_Assets)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_Assets)
        Me.pnlBalanceSheet.Controls.Add(Me.lblBalSht_Title)
        Me.pnlBalanceSheet.Controls.Add(Me.picBalSht_RightArrow)
        Me.pnlBalanceSheet.Location = New System.Drawing.Point(761, 71)
        Me.pnlBalanceSheet.Name = "pnlBalanceSheet"
        Me.pnlBalanceSheet.Size = New System.Drawing.Size(163, 372)
        Me.pnlBalanceSheet.TabIndex = 40
        '
        'picBalSht_ClearHistory
        '
        Me.picBalSht_ClearHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBalSht_ClearHistory.Image = CType(resources.GetObject("picBalSht_ClearHistory.Image"), System.Drawing.Image)
        Me.picBalSht_ClearHistory.Location = New System.Drawing.Point(962, 71)
        Me.picBalSht_ClearHistory.Name = "picBalSht_ClearHistory"
        Me.picBalSht_ClearHistory.Size = New System.Drawing.Size(16, 16)
        Me.picBalSht_ClearHistory.TabIndex = 196
        Me.picBalSht_ClearHistory.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picBalSht_ClearHistory, "Clear history")
        '
        'btnBalSht_Print
        '
        Me.btnBalSht_Print.BackColor = System.Drawing.Color.White
        Me.btnBalSht_Print.Location = New System.Drawing.Point(877, 38)
        Me.btnBalSht_Print.Name = "btnBalSht_Print"
        Me.btnBalSht_Print.Size = New System.Drawing.Size(101, 23)
        Me.btnBalSht_Print.TabIndex = 195
        Me.btnBalSht_Print.TabStop = False
        Me.btnBalSht_Print.Text = "Print"
        Me.btnBalSht_Print.UseVisualStyleBackColor = False
        '
        'lblBalSht_BackToBudget
        '
        Me.lblBalSht_BackToBudget.AutoSize = True
        Me.lblBalSht_BackToBudget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBalSht_BackToBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_BackToBudget.Location = New System.Drawing.Point(29, 5)
        Me.lblBalSht_BackToBudget.Name = "lblBalSht_BackToBudget"
        Me.lblBalSht_BackToBudget.Size = New System.Drawing.Size(89, 15)
        Me.lblBalSht_BackToBudget.TabIndex = 194
        Me.lblBalSht_BackToBudget.Text = "Back to Budget"
        '
        'btnBalSht_CopyPage
        '
        Me.btnBalSht_CopyPage.BackColor = System.Drawing.Color.White
        Me.btnBalSht_CopyPage.Location = New System.Drawing.Point(770, 38)
        Me.btnBalSht_CopyPage.Name = "btnBalSht_CopyPage"
        Me.btnBalSht_CopyPage.Size = New System.Drawing.Size(101, 23)
        Me.btnBalSht_CopyPage.TabIndex = 189
        Me.btnBalSht_CopyPage.TabStop = False
        Me.btnBalSht_CopyPage.Text = "Copy page"
        Me.btnBalSht_CopyPage.UseVisualStyleBackColor = False
        '
        'btnBalSht_ChartNetWorth
        '
        Me.btnBalSht_ChartNetWorth.BackColor = System.Drawing.Color.White
        Me.btnBalSht_ChartNetWorth.Location = New System.Drawing.Point(663, 38)
        Me.btnBalSht_ChartNetWorth.Name = "btnBalSht_ChartNetWorth"
        Me.btnBalSht_ChartNetWorth.Size = New System.Drawing.Size(101, 23)
        Me.btnBalSht_ChartNetWorth.TabIndex = 188
        Me.btnBalSht_ChartNetWorth.TabStop = False
        Me.btnBalSht_ChartNetWorth.Text = "Chart Net Worth"
        Me.btnBalSht_ChartNetWorth.UseVisualStyleBackColor = False
        '
        'lblBalSht_History
        '
        Me.lblBalSht_History.AutoSize = True
        Me.lblBalSht_History.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_History.Location = New System.Drawing.Point(593, 74)
        Me.lblBalSht_History.Name = "lblBalSht_History"
        Me.lblBalSht_History.Size = New System.Drawing.Size(45, 15)
        Me.lblBalSht_History.TabIndex = 186
        Me.lblBalSht_History.Text = "History"
        '
        'btnBalSht_Add
        '
        Me.btnBalSht_Add.BackColor = System.Drawing.Color.White
        Me.btnBalSht_Add.Location = New System.Drawing.Point(556, 38)
        Me.btnBalSht_Add.Name = "btnBalSht_Add"
        Me.btnBalSht_Add.Size = New System.Drawing.Size(101, 23)
        Me.btnBalSht_Add.TabIndex = 180
        Me.btnBalSht_Add.TabStop = False
        Me.btnBalSht_Add.Text = "Add row"
        Me.btnBalSht_Add.UseVisualStyleBackColor = False
        '
        'lblBalSht_TotalAssets
        '
        Me.lblBalSht_TotalAssets.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBalSht_TotalAssets.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_TotalAssets.Location = New System.Drawing.Point(409, 289)
        Me.lblBalSht_TotalAssets.Name = "lblBalSht_TotalAssets"
        Me.lblBalSht_TotalAssets.Size = New System.Drawing.Size(181, 16)
        Me.lblBalSht_TotalAssets.TabIndex = 179
        Me.lblBalSht_TotalAssets.Text = "0.00"
        Me.lblBalSht_TotalAssets.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBalSht_TotalLiabilities
        '
        Me.lblBalSht_TotalLiabilities.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBalSht_TotalLiabilities.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_TotalLiabilities.Location = New System.Drawing.Point(409, 311)
        Me.lblBalSht_TotalLiabilities.Name = "lblBalSht_TotalLiabilities"
        Me.lblBalSht_TotalLiabilities.Size = New System.Drawing.Size(181, 16)
        Me.lblBalSht_TotalLiabilities.TabIndex = 178
        Me.lblBalSht_TotalLiabilities.Text = "0.00"
        Me.lblBalSht_TotalLiabilities.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBalSht_NetWorth
        '
        Me.lblBalSht_NetWorth.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBalSht_NetWorth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_NetWorth.Location = New System.Drawing.Point(409, 332)
        Me.lblBalSht_NetWorth.Name = "lblBalSht_NetWorth"
        Me.lblBalSht_NetWorth.Size = New System.Drawing.Size(181, 16)
        Me.lblBalSht_NetWorth.TabIndex = 177
        Me.lblBalSht_NetWorth.Text = "0.00"
        Me.lblBalSht_NetWorth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBalSht_TotalAssetsCaption
        '
        Me.lblBalSht_TotalAssetsCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBalSht_TotalAssetsCaption.AutoSize = True
        Me.lblBalSht_TotalAssetsCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_TotalAssetsCaption.Location = New System.Drawing.Point(312, 290)
        Me.lblBalSht_TotalAssetsCaption.Name = "lblBalSht_TotalAssetsCaption"
        Me.lblBalSht_TotalAssetsCaption.Size = New System.Drawing.Size(74, 15)
        Me.lblBalSht_TotalAssetsCaption.TabIndex = 176
        Me.lblBalSht_TotalAssetsCaption.Text = "Total assets"
        '
        'lblBalSht_TotalLiabilitiesCaption
        '
        Me.lblBalSht_TotalLiabilitiesCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBalSht_TotalLiabilitiesCaption.AutoSize = True
        Me.lblBalSht_TotalLiabilitiesCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_TotalLiabilitiesCaption.Location = New System.Drawing.Point(312, 312)
        Me.lblBalSht_TotalLiabilitiesCaption.Name = "lblBalSht_TotalLiabilitiesCaption"
        Me.lblBalSht_TotalLiabilitiesCaption.Size = New System.Drawing.Size(85, 15)
        Me.lblBalSht_TotalLiabilitiesCaption.TabIndex = 175
        Me.lblBalSht_TotalLiabilitiesCaption.Text = "Total liabilities"
        '
        'lblBalSht_NetWorthCaption
        '
        Me.lblBalSht_NetWorthCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBalSht_NetWorthCaption.AutoSize = True
        Me.lblBalSht_NetWorthCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_NetWorthCaption.Location = New System.Drawing.Point(312, 335)
        Me.lblBalSht_NetWorthCaption.Name = "lblBalSht_NetWorthCaption"
        Me.lblBalSht_NetWorthCaption.Size = New System.Drawing.Size(59, 15)
        Me.lblBalSht_NetWorthCaption.TabIndex = 174
        Me.lblBalSht_NetWorthCaption.Text = "Net worth"
        '
        'lblBalSht_Liabilities
        '
        Me.lblBalSht_Liabilities.AutoSize = True
        Me.lblBalSht_Liabilities.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_Liabilities.Location = New System.Drawing.Point(312, 75)
        Me.lblBalSht_Liabilities.Name = "lblBalSht_Liabilities"
        Me.lblBalSht_Liabilities.Size = New System.Drawing.Size(60, 15)
        Me.lblBalSht_Liabilities.TabIndex = 172
        Me.lblBalSht_Liabilities.Text = "Liabilities"
        '
        'lblBalSht_Assets
        '
        Me.lblBalSht_Assets.AutoSize = True
        Me.lblBalSht_Assets.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_Assets.Location = New System.Drawing.Point(29, 75)
        Me.lblBalSht_Assets.Name = "lblBalSht_Assets"
        Me.lblBalSht_Assets.Size = New System.Drawing.Size(45, 15)
        Me.lblBalSht_Assets.TabIndex = 170
        Me.lblBalSht_Assets.Text = "Assets"
        '
        'lblBalSht_Title
        '
        Me.lblBalSht_Title.AutoSize = True
        Me.lblBalSht_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalSht_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblBalSht_Title.Name = "lblBalSht_Title"
        Me.lblBalSht_Title.Size = New System.Drawing.Size(139, 32)
        Me.lblBalSht_Title.TabIndex = 67
        Me.lblBalSht_Title.Text = "Net Worth"
        '
        'picBalSht_RightArrow
        '
        Me.picBalSht_RightArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBalSht_RightArrow.Image = CType(resources.GetObject("picBalSht_RightArrow.Image"), System.Drawing.Image)
        Me.picBalSht_RightArrow.Location = New System.Drawing.Point(6, 4)
        Me.picBalSht_RightArrow.Name = "picBalSht_RightArrow"
        Me.picBalSht_RightArrow.Size = New System.Drawing.Size(16, 16)
        Me.picBalSht_RightArrow.TabIndex = 66
        Me.picBalSht_RightArrow.TabStop = False
        '
        'pnlCheckingAccount
        '
        Me.pnlCheckingAccount.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlCheckingAccount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_OtherDeposit)
        Me.pnlCheckingAccount.Controls.Add(Me.picCheckingAccount_Cancel)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_MapTransactionFile)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SpendingMoney)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_Balance)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_WriteACheck)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_TransactionRegister)
        Me.pnlCheckingAccount.Controls.Add(Me.lvwHubAccount_StatementDates)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_StatementDates)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_BalanceAccount)
        Me.pnlCheckingAccount.Controls.Add(Me.btnHubAccount_DisplayLedgers)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_CreditCardsTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_CreditCards)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SavingsTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_Savings)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_LedgerBalancesTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SummaryLine)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_CushionTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SpecialFocusTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_BillsTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SpendingMoneyTotal)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_Cushion)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_SpecialFocus)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_Bills)
        Me.pnlCheckingAccount.Controls.Add(Me.lblHubAccount_LedgerBalances)
        Me.pnlCheckingAccount.Controls.Add(Me.lblCheckingAccount_Title)
        Me.pnlCheckingAccount.Location = New System.Drawing.Point(240, 6)
        Me.pnlCheckingAccount.Name = "pnlCheckingAccount"
        Me.pnlCheckingAccount.Size = New System.Drawing.Size(173, 523)
        Me.pnlCheckingAccount.TabIndex = 29
        '
        'btnHubAccount_OtherDeposit
        '
        Me.btnHubAccount_OtherDeposit.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_OtherDeposit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_OtherDeposit.Location = New System.Drawing.Point(32, 327)
        Me.btnHubAccount_OtherDeposit.Name = "btnHubAccount_OtherDeposit"
        Me.btnHubAccount_OtherDeposit.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_OtherDeposit.TabIndex = 194
        Me.btnHubAccount_OtherDeposit.TabStop = False
        Me.btnHubAccount_OtherDeposit.Text = "Enter ""Other"" deposit"
        Me.btnHubAccount_OtherDeposit.UseVisualStyleBackColor = False
        '
        'picCheckingAccount_Cancel
        '
        Me.picCheckingAccount_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCheckingAccount_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCheckingAccount_Cancel.Image = CType(resources.GetObject("picCheckingAccount_Cancel.Image"), System.Drawing.Image)
        Me.picCheckingAccount_Cancel.Location = New System.Drawing.Point(131, 12)
        Me.picCheckingAccount_Cancel.Name = "picCheckingAccount_Cancel"
        Me.picCheckingAccount_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picCheckingAccount_Cancel.TabIndex = 193
        Me.picCheckingAccount_Cancel.TabStop = False
        '
        'btnHubAccount_MapTransactionFile
        '
        Me.btnHubAccount_MapTransactionFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_MapTransactionFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_MapTransactionFile.Location = New System.Drawing.Point(254, 357)
        Me.btnHubAccount_MapTransactionFile.Name = "btnHubAccount_MapTransactionFile"
        Me.btnHubAccount_MapTransactionFile.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_MapTransactionFile.TabIndex = 192
        Me.btnHubAccount_MapTransactionFile.TabStop = False
        Me.btnHubAccount_MapTransactionFile.Text = "Map transaction file"
        Me.btnHubAccount_MapTransactionFile.UseVisualStyleBackColor = False
        '
        'lblHubAccount_SpendingMoney
        '
        Me.lblHubAccount_SpendingMoney.AutoSize = True
        Me.lblHubAccount_SpendingMoney.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SpendingMoney.Location = New System.Drawing.Point(44, 130)
        Me.lblHubAccount_SpendingMoney.Name = "lblHubAccount_SpendingMoney"
        Me.lblHubAccount_SpendingMoney.Size = New System.Drawing.Size(56, 13)
        Me.lblHubAccount_SpendingMoney.TabIndex = 86
        Me.lblHubAccount_SpendingMoney.Text = "Allowance"
        '
        'lblHubAccount_Balance
        '
        Me.lblHubAccount_Balance.AutoSize = True
        Me.lblHubAccount_Balance.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_Balance.Location = New System.Drawing.Point(44, 219)
        Me.lblHubAccount_Balance.Name = "lblHubAccount_Balance"
        Me.lblHubAccount_Balance.Size = New System.Drawing.Size(91, 13)
        Me.lblHubAccount_Balance.TabIndex = 84
        Me.lblHubAccount_Balance.Text = "Available balance"
        '
        'btnHubAccount_WriteACheck
        '
        Me.btnHubAccount_WriteACheck.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_WriteACheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_WriteACheck.Location = New System.Drawing.Point(32, 357)
        Me.btnHubAccount_WriteACheck.Name = "btnHubAccount_WriteACheck"
        Me.btnHubAccount_WriteACheck.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_WriteACheck.TabIndex = 76
        Me.btnHubAccount_WriteACheck.TabStop = False
        Me.btnHubAccount_WriteACheck.Text = "Enter fee/Write a check"
        Me.btnHubAccount_WriteACheck.UseVisualStyleBackColor = False
        '
        'btnHubAccount_TransactionRegister
        '
        Me.btnHubAccount_TransactionRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_TransactionRegister.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_TransactionRegister.Location = New System.Drawing.Point(31, 281)
        Me.btnHubAccount_TransactionRegister.Name = "btnHubAccount_TransactionRegister"
        Me.btnHubAccount_TransactionRegister.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_TransactionRegister.TabIndex = 75
        Me.btnHubAccount_TransactionRegister.TabStop = False
        Me.btnHubAccount_TransactionRegister.Text = "Transaction register"
        Me.btnHubAccount_TransactionRegister.UseVisualStyleBackColor = False
        '
        'lvwHubAccount_StatementDates
        '
        Me.lvwHubAccount_StatementDates.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvwHubAccount_StatementDates.FullRowSelect = True
        Me.lvwHubAccount_StatementDates.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwHubAccount_StatementDates.HideSelection = False
        Me.lvwHubAccount_StatementDates.Location = New System.Drawing.Point(256, 114)
        Me.lvwHubAccount_StatementDates.MultiSelect = False
        Me.lvwHubAccount_StatementDates.Name = "lvwHubAccount_StatementDates"
        Me.lvwHubAccount_StatementDates.Size = New System.Drawing.Size(178, 205)
        Me.lvwHubAccount_StatementDates.TabIndex = 74
        Me.lvwHubAccount_StatementDates.TabStop = False
        Me.lvwHubAccount_StatementDates.UseCompatibleStateImageBehavior = False
        Me.lvwHubAccount_StatementDates.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 150
        '
        'lblHubAccount_StatementDates
        '
        Me.lblHubAccount_StatementDates.BackColor = System.Drawing.Color.Transparent
        Me.lblHubAccount_StatementDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHubAccount_StatementDates.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_StatementDates.Location = New System.Drawing.Point(253, 90)
        Me.lblHubAccount_StatementDates.Name = "lblHubAccount_StatementDates"
        Me.lblHubAccount_StatementDates.Size = New System.Drawing.Size(181, 20)
        Me.lblHubAccount_StatementDates.TabIndex = 73
        Me.lblHubAccount_StatementDates.Text = "Balanced statements"
        '
        'btnHubAccount_BalanceAccount
        '
        Me.btnHubAccount_BalanceAccount.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_BalanceAccount.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_BalanceAccount.Location = New System.Drawing.Point(254, 327)
        Me.btnHubAccount_BalanceAccount.Name = "btnHubAccount_BalanceAccount"
        Me.btnHubAccount_BalanceAccount.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_BalanceAccount.TabIndex = 72
        Me.btnHubAccount_BalanceAccount.TabStop = False
        Me.btnHubAccount_BalanceAccount.Text = "Balance statement"
        Me.btnHubAccount_BalanceAccount.UseVisualStyleBackColor = False
        '
        'btnHubAccount_DisplayLedgers
        '
        Me.btnHubAccount_DisplayLedgers.BackColor = System.Drawing.SystemColors.Control
        Me.btnHubAccount_DisplayLedgers.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHubAccount_DisplayLedgers.Location = New System.Drawing.Point(31, 251)
        Me.btnHubAccount_DisplayLedgers.Name = "btnHubAccount_DisplayLedgers"
        Me.btnHubAccount_DisplayLedgers.Size = New System.Drawing.Size(178, 24)
        Me.btnHubAccount_DisplayLedgers.TabIndex = 71
        Me.btnHubAccount_DisplayLedgers.TabStop = False
        Me.btnHubAccount_DisplayLedgers.Text = "Ledgers"
        Me.btnHubAccount_DisplayLedgers.UseVisualStyleBackColor = False
        '
        'lblHubAccount_CreditCardsTotal
        '
        Me.lblHubAccount_CreditCardsTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_CreditCardsTotal.Location = New System.Drawing.Point(122, 161)
        Me.lblHubAccount_CreditCardsTotal.Name = "lblHubAccount_CreditCardsTotal"
        Me.lblHubAccount_CreditCardsTotal.Size = New System.Drawing.Size(88, 16)
        Me.lblHubAccount_CreditCardsTotal.TabIndex = 64
        Me.lblHubAccount_CreditCardsTotal.Text = ".00"
        Me.lblHubAccount_CreditCardsTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHubAccount_CreditCards
        '
        Me.lblHubAccount_CreditCards.AutoSize = True
        Me.lblHubAccount_CreditCards.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_CreditCards.Location = New System.Drawing.Point(44, 161)
        Me.lblHubAccount_CreditCards.Name = "lblHubAccount_CreditCards"
        Me.lblHubAccount_CreditCards.Size = New System.Drawing.Size(63, 13)
        Me.lblHubAccount_CreditCards.TabIndex = 63
        Me.lblHubAccount_CreditCards.Text = "Credit cards"
        '
        'lblHubAccount_SavingsTotal
        '
        Me.lblHubAccount_SavingsTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SavingsTotal.Location = New System.Drawing.Point(122, 193)
        Me.lblHubAccount_SavingsTotal.Name = "lblHubAccount_SavingsTotal"
        Me.lblHubAccount_SavingsTotal.Size = New System.Drawing.Size(88, 13)
        Me.lblHubAccount_SavingsTotal.TabIndex = 62
        Me.lblHubAccount_SavingsTotal.Text = ".00"
        Me.lblHubAccount_SavingsTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHubAccount_Savings
        '
        Me.lblHubAccount_Savings.AutoSize = True
        Me.lblHubAccount_Savings.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_Savings.Location = New System.Drawing.Point(44, 193)
        Me.lblHubAccount_Savings.Name = "lblHubAccount_Savings"
        Me.lblHubAccount_Savings.Size = New System.Drawing.Size(45, 13)
        Me.lblHubAccount_Savings.TabIndex = 61
        Me.lblHubAccount_Savings.Text = "Savings"
        '
        'lblHubAccount_LedgerBalancesTotal
        '
        Me.lblHubAccount_LedgerBalancesTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_LedgerBalancesTotal.Location = New System.Drawing.Point(119, 219)
        Me.lblHubAccount_LedgerBalancesTotal.Name = "lblHubAccount_LedgerBalancesTotal"
        Me.lblHubAccount_LedgerBalancesTotal.Size = New System.Drawing.Size(91, 16)
        Me.lblHubAccount_LedgerBalancesTotal.TabIndex = 60
        Me.lblHubAccount_LedgerBalancesTotal.Text = ".00"
        Me.lblHubAccount_LedgerBalancesTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHubAccount_SummaryLine
        '
        Me.lblHubAccount_SummaryLine.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SummaryLine.Location = New System.Drawing.Point(92, 206)
        Me.lblHubAccount_SummaryLine.Name = "lblHubAccount_SummaryLine"
        Me.lblHubAccount_SummaryLine.Size = New System.Drawing.Size(118, 13)
        Me.lblHubAccount_SummaryLine.TabIndex = 59
        Me.lblHubAccount_SummaryLine.Text = "--------------------"
        Me.lblHubAccount_SummaryLine.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHubAccount_CushionTotal
        '
        Me.lblHubAccount_CushionTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_CushionTotal.Location = New System.Drawing.Point(122, 114)
        Me.lblHubAccount_CushionTotal.Name = "lblHubAccount_CushionTotal"
        Me.lblHubAccount_CushionTotal.Size = New System.Drawing.Size(88, 17)
        Me.lblHubAccount_CushionTotal.TabIndex = 58
        Me.lblHubAccount_CushionTotal.Text = ".00"
        Me.lblHubAccount_CushionTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHubAccount_SpecialFocusTotal
        '
        Me.lblHubAccount_SpecialFocusTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SpecialFocusTotal.Location = New System.Drawing.Point(122, 177)
        Me.lblHubAccount_SpecialFocusTotal.Name = "lblHubAccount_SpecialFocusTotal"
        Me.lblHubAccount_SpecialFocusTotal.Size = New System.Drawing.Size(88, 19)
        Me.lblHubAccount_SpecialFocusTotal.TabIndex = 57
        Me.lblHubAccount_SpecialFocusTotal.Text = ".00"
        Me.lblHubAccount_SpecialFocusTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHubAccount_BillsTotal
        '
        Me.lblHubAccount_BillsTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_BillsTotal.Location = New System.Drawing.Point(122, 146)
        Me.lblHubAccount_BillsTotal.Name = "lblHubAccount_BillsTotal"
        Me.lblHubAccount_BillsTotal.Size = New System.Drawing.Size(88, 15)
        Me.lblHubAccount_BillsTotal.TabIndex = 56
        Me.lblHubAccount_BillsTotal.Text = ".00"
        Me.lblHubAccount_BillsTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHubAccount_SpendingMoneyTotal
        '
        Me.lblHubAccount_SpendingMoneyTotal.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SpendingMoneyTotal.Location = New System.Drawing.Point(122, 130)
        Me.lblHubAccount_SpendingMoneyTotal.Name = "lblHubAccount_SpendingMoneyTotal"
        Me.lblHubAccount_SpendingMoneyTotal.Size = New System.Drawing.Size(88, 16)
        Me.lblHubAccount_SpendingMoneyTotal.TabIndex = 55
        Me.lblHubAccount_SpendingMoneyTotal.Text = ".00"
        Me.lblHubAccount_SpendingMoneyTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHubAccount_Cushion
        '
        Me.lblHubAccount_Cushion.AutoSize = True
        Me.lblHubAccount_Cushion.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_Cushion.Location = New System.Drawing.Point(44, 114)
        Me.lblHubAccount_Cushion.Name = "lblHubAccount_Cushion"
        Me.lblHubAccount_Cushion.Size = New System.Drawing.Size(64, 13)
        Me.lblHubAccount_Cushion.TabIndex = 54
        Me.lblHubAccount_Cushion.Text = "Unallocated"
        '
        'lblHubAccount_SpecialFocus
        '
        Me.lblHubAccount_SpecialFocus.AutoSize = True
        Me.lblHubAccount_SpecialFocus.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_SpecialFocus.Location = New System.Drawing.Point(44, 177)
        Me.lblHubAccount_SpecialFocus.Name = "lblHubAccount_SpecialFocus"
        Me.lblHubAccount_SpecialFocus.Size = New System.Drawing.Size(71, 13)
        Me.lblHubAccount_SpecialFocus.TabIndex = 53
        Me.lblHubAccount_SpecialFocus.Text = "Sinking funds"
        '
        'lblHubAccount_Bills
        '
        Me.lblHubAccount_Bills.AutoSize = True
        Me.lblHubAccount_Bills.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_Bills.Location = New System.Drawing.Point(44, 146)
        Me.lblHubAccount_Bills.Name = "lblHubAccount_Bills"
        Me.lblHubAccount_Bills.Size = New System.Drawing.Size(25, 13)
        Me.lblHubAccount_Bills.TabIndex = 52
        Me.lblHubAccount_Bills.Text = "Bills"
        '
        'lblHubAccount_LedgerBalances
        '
        Me.lblHubAccount_LedgerBalances.BackColor = System.Drawing.Color.Transparent
        Me.lblHubAccount_LedgerBalances.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHubAccount_LedgerBalances.ForeColor = System.Drawing.Color.Black
        Me.lblHubAccount_LedgerBalances.Location = New System.Drawing.Point(29, 90)
        Me.lblHubAccount_LedgerBalances.Name = "lblHubAccount_LedgerBalances"
        Me.lblHubAccount_LedgerBalances.Size = New System.Drawing.Size(184, 20)
        Me.lblHubAccount_LedgerBalances.TabIndex = 50
        Me.lblHubAccount_LedgerBalances.Text = "Ledger summary"
        '
        'lblCheckingAccount_Title
        '
        Me.lblCheckingAccount_Title.AutoSize = True
        Me.lblCheckingAccount_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckingAccount_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblCheckingAccount_Title.Name = "lblCheckingAccount_Title"
        Me.lblCheckingAccount_Title.Size = New System.Drawing.Size(234, 32)
        Me.lblCheckingAccount_Title.TabIndex = 0
        Me.lblCheckingAccount_Title.Text = "Checking Account"
        '
        'pnlDTIRatio
        '
        Me.pnlDTIRatio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlDTIRatio.Controls.Add(Me.btnDTI_Print)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_BackToBudget)
        Me.pnlDTIRatio.Controls.Add(Me.btnDTI_CopyPage)
        Me.pnlDTIRatio.Controls.Add(Me.lvwDTI_MonthlyBills)
        Me.pnlDTIRatio.Controls.Add(Me.btnDTI_AddIncome)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_Value)
        Me.pnlDTIRatio.Controls.Add(Me.btnDTI_AddBill)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_DebtToIncomeRatio)
        Me.pnlDTIRatio.Controls.Add(Me.lvwDTI_GrossMonthlyIncome)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_GrossMonthlyIncome)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_MonthlyBils)
        Me.pnlDTIRatio.Controls.Add(Me.lblDTI_Title)
        Me.pnlDTIRatio.Controls.Add(Me.picDTI_RightArrow)
        Me.pnlDTIRatio.Location = New System.Drawing.Point(761, 6)
        Me.pnlDTIRatio.Name = "pnlDTIRatio"
        Me.pnlDTIRatio.Size = New System.Drawing.Size(163, 370)
        Me.pnlDTIRatio.TabIndex = 41
        '
        'btnDTI_Print
        '
        Me.btnDTI_Print.BackColor = System.Drawing.Color.White
        Me.btnDTI_Print.Location = New System.Drawing.Point(693, 39)
        Me.btnDTI_Print.Name = "btnDTI_Print"
        Me.btnDTI_Print.Size = New System.Drawing.Size(101, 23)
        Me.btnDTI_Print.TabIndex = 196
        Me.btnDTI_Print.TabStop = False
        Me.btnDTI_Print.Text = "Print"
        Me.btnDTI_Print.UseVisualStyleBackColor = False
        '
        'lblDTI_BackToBudget
        '
        Me.lblDTI_BackToBudget.AutoSize = True
        Me.lblDTI_BackToBudget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDTI_BackToBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_BackToBudget.Location = New System.Drawing.Point(29, 5)
        Me.lblDTI_BackToBudget.Name = "lblDTI_BackToBudget"
        Me.lblDTI_BackToBudget.Size = New System.Drawing.Size(89, 15)
        Me.lblDTI_BackToBudget.TabIndex = 193
        Me.lblDTI_BackToBudget.Text = "Back to Budget"
        '
        'btnDTI_CopyPage
        '
        Me.btnDTI_CopyPage.BackColor = System.Drawing.Color.White
        Me.btnDTI_CopyPage.Location = New System.Drawing.Point(586, 39)
        Me.btnDTI_CopyPage.Name = "btnDTI_CopyPage"
        Me.btnDTI_CopyPage.Size = New System.Drawing.Size(101, 23)
        Me.btnDTI_CopyPage.TabIndex = 192
        Me.btnDTI_CopyPage.TabStop = False
        Me.btnDTI_CopyPage.Text = "Copy page"
        Me.btnDTI_CopyPage.UseVisualStyleBackColor = False
        '
        'btnDTI_AddIncome
        '
        Me.btnDTI_AddIncome.BackColor = System.Drawing.Color.White
        Me.btnDTI_AddIncome.Location = New System.Drawing.Point(479, 39)
        Me.btnDTI_AddIncome.Name = "btnDTI_AddIncome"
        Me.btnDTI_AddIncome.Size = New System.Drawing.Size(101, 23)
        Me.btnDTI_AddIncome.TabIndex = 190
        Me.btnDTI_AddIncome.TabStop = False
        Me.btnDTI_AddIncome.Text = "Add income"
        Me.btnDTI_AddIncome.UseVisualStyleBackColor = False
        '
        'lblDTI_Value
        '
        Me.lblDTI_Value.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDTI_Value.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_Value.Location = New System.Drawing.Point(544, 330)
        Me.lblDTI_Value.Name = "lblDTI_Value"
        Me.lblDTI_Value.Size = New System.Drawing.Size(143, 19)
        Me.lblDTI_Value.TabIndex = 177
        Me.lblDTI_Value.Text = "0%"
        Me.lblDTI_Value.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnDTI_AddBill
        '
        Me.btnDTI_AddBill.BackColor = System.Drawing.Color.White
        Me.btnDTI_AddBill.Location = New System.Drawing.Point(372, 39)
        Me.btnDTI_AddBill.Name = "btnDTI_AddBill"
        Me.btnDTI_AddBill.Size = New System.Drawing.Size(101, 23)
        Me.btnDTI_AddBill.TabIndex = 180
        Me.btnDTI_AddBill.TabStop = False
        Me.btnDTI_AddBill.Text = "Add bill"
        Me.btnDTI_AddBill.UseVisualStyleBackColor = False
        '
        'lblDTI_DebtToIncomeRatio
        '
        Me.lblDTI_DebtToIncomeRatio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDTI_DebtToIncomeRatio.AutoSize = True
        Me.lblDTI_DebtToIncomeRatio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_DebtToIncomeRatio.Location = New System.Drawing.Point(358, 330)
        Me.lblDTI_DebtToIncomeRatio.Name = "lblDTI_DebtToIncomeRatio"
        Me.lblDTI_DebtToIncomeRatio.Size = New System.Drawing.Size(119, 15)
        Me.lblDTI_DebtToIncomeRatio.TabIndex = 174
        Me.lblDTI_DebtToIncomeRatio.Text = "Debt-to-income ratio"
        '
        'lblDTI_GrossMonthlyIncome
        '
        Me.lblDTI_GrossMonthlyIncome.AutoSize = True
        Me.lblDTI_GrossMonthlyIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_GrossMonthlyIncome.Location = New System.Drawing.Point(362, 79)
        Me.lblDTI_GrossMonthlyIncome.Name = "lblDTI_GrossMonthlyIncome"
        Me.lblDTI_GrossMonthlyIncome.Size = New System.Drawing.Size(131, 15)
        Me.lblDTI_GrossMonthlyIncome.TabIndex = 172
        Me.lblDTI_GrossMonthlyIncome.Text = "Gross monthly income"
        '
        'lblDTI_MonthlyBils
        '
        Me.lblDTI_MonthlyBils.AutoSize = True
        Me.lblDTI_MonthlyBils.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDTI_MonthlyBils.Location = New System.Drawing.Point(29, 79)
        Me.lblDTI_MonthlyBils.Name = "lblDTI_MonthlyBils"
        Me.lblDTI_MonthlyBils.Size = New System.Drawing.Size(74, 15)
        Me.lblDTI_MonthlyBils.TabIndex = 170
        Me.lblDTI_MonthlyBils.Text = "Monthly bills"
        '
        'lblDTI_Title
        '
        Me.lblDTI_Title.AutoSize = True
    End Sub

End Class
