<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class F_Pay_Bills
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
        Me.components = New System.ComponentModel.Container
        Me.btnOK = New System.Windows.Forms.Button
        Me.cmnuList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuList_CopyAmount = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuList_Info = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuList_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuList_Cancel = New System.Windows.Forms.ToolStripMenuItem
        Me.lblBillPayingDate = New System.Windows.Forms.Label
        Me.txtBillPayingDate = New System.Windows.Forms.TextBox
        Me.txtAvailable = New System.Windows.Forms.TextBox
        Me.lblTotalAvailable = New System.Windows.Forms.Label
        Me.txtByCheck = New System.Windows.Forms.TextBox
        Me.lblCheckRegisterEntry = New System.Windows.Forms.Label
        Me.txtRemaining = New System.Windows.Forms.TextBox
        Me.lblRemaining = New System.Windows.Forms.Label
        Me.btnPrintSave = New System.Windows.Forms.Button
        Me.btnInfo = New System.Windows.Forms.Button
        Me.txtByAuto = New System.Windows.Forms.TextBox
        Me.lblNonCheckRegisterEntry = New System.Windows.Forms.Label
        Me.txtBySetAside = New System.Windows.Forms.TextBox
        Me.lblSFAndSavingPayments = New System.Windows.Forms.Label
        Me.cmbOtherCards = New System.Windows.Forms.ComboBox
        Me.btnShowCreditCard = New System.Windows.Forms.Button
        Me.cmbContacts = New System.Windows.Forms.ComboBox
        Me.btnShowContact = New System.Windows.Forms.Button
        Me.btnContacts = New System.Windows.Forms.Button
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtByOnline = New System.Windows.Forms.TextBox
        Me.lblPaidOnlin = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.lvwPayments = New A_Real_Budget.C_FlashFreeListview
        Me.chdrPd = New System.Windows.Forms.ColumnHeader
        Me.chdrName = New System.Windows.Forms.ColumnHeader
        Me.chdrDue = New System.Windows.Forms.ColumnHeader
        Me.chdrLastStmt = New System.Windows.Forms.ColumnHeader
        Me.chdrSetAsides = New System.Windows.Forms.ColumnHeader
        Me.chdrAutoDed = New System.Windows.Forms.ColumnHeader
        Me.chdrAutoCreditCard = New System.Windows.Forms.ColumnHeader
        Me.chdrOnline = New System.Windows.Forms.ColumnHeader
        Me.chdrCreditCard = New System.Windows.Forms.ColumnHeader
        Me.chdrCheck = New System.Windows.Forms.ColumnHeader
        Me.chdrMoneyOrder = New System.Windows.Forms.ColumnHeader
        Me.chdrOther = New System.Windows.Forms.ColumnHeader
        Me.cmnuList.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(1030, 441)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "Done"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'cmnuList
        '
        Me.cmnuList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuList_CopyAmount, Me.cmnuList_Info, Me.cmnuList_Sep1, Me.cmnuList_Cancel})
        Me.cmnuList.Name = "cmnuList"
        Me.cmnuList.Size = New System.Drawing.Size(148, 76)
        '
        'cmnuList_CopyAmount
        '
        Me.cmnuList_CopyAmount.Name = "cmnuList_CopyAmount"
        Me.cmnuList_CopyAmount.Size = New System.Drawing.Size(147, 22)
        Me.cmnuList_CopyAmount.Text = "Copy amount"
        '
        'cmnuList_Info
        '
        Me.cmnuList_Info.Name = "cmnuList_Info"
        Me.cmnuList_Info.Size = New System.Drawing.Size(147, 22)
        Me.cmnuList_Info.Text = "Contact Info"
        '
        'cmnuList_Sep1
        '
        Me.cmnuList_Sep1.Name = "cmnuList_Sep1"
        Me.cmnuList_Sep1.Size = New System.Drawing.Size(144, 6)
        '
        'cmnuList_Cancel
        '
        Me.cmnuList_Cancel.Name = "cmnuList_Cancel"
        Me.cmnuList_Cancel.Size = New System.Drawing.Size(147, 22)
        Me.cmnuList_Cancel.Text = "Cancel"
        '
        'lblBillPayingDate
        '
        Me.lblBillPayingDate.AutoSize = True
        Me.lblBillPayingDate.Location = New System.Drawing.Point(12, 18)
        Me.lblBillPayingDate.Name = "lblBillPayingDate"
        Me.lblBillPayingDate.Size = New System.Drawing.Size(60, 13)
        Me.lblBillPayingDate.TabIndex = 8
        Me.lblBillPayingDate.Text = "Pay bills for"
        '
        'txtBillPayingDate
        '
        Me.txtBillPayingDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBillPayingDate.Location = New System.Drawing.Point(78, 18)
        Me.txtBillPayingDate.Name = "txtBillPayingDate"
        Me.txtBillPayingDate.ReadOnly = True
        Me.txtBillPayingDate.Size = New System.Drawing.Size(88, 13)
        Me.txtBillPayingDate.TabIndex = 9
        Me.txtBillPayingDate.TabStop = False
        '
        'txtAvailable
        '
        Me.txtAvailable.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAvailable.Location = New System.Drawing.Point(250, 18)
        Me.txtAvailable.Name = "txtAvailable"
        Me.txtAvailable.ReadOnly = True
        Me.txtAvailable.Size = New System.Drawing.Size(88, 13)
        Me.txtAvailable.TabIndex = 11
        Me.txtAvailable.TabStop = False
        Me.txtAvailable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalAvailable
        '
        Me.lblTotalAvailable.AutoSize = True
        Me.lblTotalAvailable.Location = New System.Drawing.Point(172, 18)
        Me.lblTotalAvailable.Name = "lblTotalAvailable"
        Me.lblTotalAvailable.Size = New System.Drawing.Size(50, 13)
        Me.lblTotalAvailable.TabIndex = 10
        Me.lblTotalAvailable.Text = "Available"
        '
        'txtByCheck
        '
        Me.txtByCheck.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtByCheck.Location = New System.Drawing.Point(1001, 34)
        Me.txtByCheck.Name = "txtByCheck"
        Me.txtByCheck.ReadOnly = True
        Me.txtByCheck.Size = New System.Drawing.Size(88, 13)
        Me.txtByCheck.TabIndex = 13
        Me.txtByCheck.TabStop = False
        Me.txtByCheck.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCheckRegisterEntry
        '
        Me.lblCheckRegisterEntry.AutoSize = True
        Me.lblCheckRegisterEntry.Location = New System.Drawing.Point(840, 34)
        Me.lblCheckRegisterEntry.Name = "lblCheckRegisterEntry"
        Me.lblCheckRegisterEntry.Size = New System.Drawing.Size(150, 13)
        Me.lblCheckRegisterEntry.TabIndex = 12
        Me.lblCheckRegisterEntry.Text = "Check, money order and other"
        '
        'txtRemaining
        '
        Me.txtRemaining.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRemaining.Location = New System.Drawing.Point(250, 34)
        Me.txtRemaining.Name = "txtRemaining"
        Me.txtRemaining.ReadOnly = True
        Me.txtRemaining.Size = New System.Drawing.Size(88, 13)
        Me.txtRemaining.TabIndex = 15
        Me.txtRemaining.TabStop = False
        Me.txtRemaining.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRemaining
        '
        Me.lblRemaining.AutoSize = True
        Me.lblRemaining.Location = New System.Drawing.Point(172, 34)
        Me.lblRemaining.Name = "lblRemaining"
        Me.lblRemaining.Size = New System.Drawing.Size(72, 13)
        Me.lblRemaining.TabIndex = 14
        Me.lblRemaining.Text = "Net cash flow"
        '
        'btnPrintSave
        '
        Me.btnPrintSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrintSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrintSave.Location = New System.Drawing.Point(12, 440)
        Me.btnPrintSave.Name = "btnPrintSave"
        Me.btnPrintSave.Size = New System.Drawing.Size(41, 23)
        Me.btnPrintSave.TabIndex = 1
        Me.btnPrintSave.Text = "Print"
        Me.btnPrintSave.UseVisualStyleBackColor = False
        '
        'btnInfo
        '
        Me.btnInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInfo.Enabled = False
        Me.btnInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInfo.Location = New System.Drawing.Point(59, 440)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(82, 23)
        Me.btnInfo.TabIndex = 2
        Me.btnInfo.Text = "Contact Info"
        Me.btnInfo.UseVisualStyleBackColor = False
        '
        'txtByAuto
        '
        Me.txtByAuto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtByAuto.Location = New System.Drawing.Point(718, 34)
        Me.txtByAuto.Name = "txtByAuto"
        Me.txtByAuto.ReadOnly = True
        Me.txtByAuto.Size = New System.Drawing.Size(88, 13)
        Me.txtByAuto.TabIndex = 18
        Me.txtByAuto.TabStop = False
        Me.txtByAuto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonCheckRegisterEntry
        '
        Me.lblNonCheckRegisterEntry.AutoSize = True
        Me.lblNonCheckRegisterEntry.Location = New System.Drawing.Point(531, 34)
        Me.lblNonCheckRegisterEntry.Name = "lblNonCheckRegisterEntry"
        Me.lblNonCheckRegisterEntry.Size = New System.Drawing.Size(177, 13)
        Me.lblNonCheckRegisterEntry.TabIndex = 17
        Me.lblNonCheckRegisterEntry.Text = "Auto deduction and auto credit card"
        '
        'txtBySetAside
        '
        Me.txtBySetAside.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBySetAside.Location = New System.Drawing.Point(718, 18)
        Me.txtBySetAside.Name = "txtBySetAside"
        Me.txtBySetAside.ReadOnly = True
        Me.txtBySetAside.Size = New System.Drawing.Size(88, 13)
        Me.txtBySetAside.TabIndex = 21
        Me.txtBySetAside.TabStop = False
        Me.txtBySetAside.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSFAndSavingPayments
        '
        Me.lblSFAndSavingPayments.AutoSize = True
        Me.lblSFAndSavingPayments.Location = New System.Drawing.Point(531, 18)
        Me.lblSFAndSavingPayments.Name = "lblSFAndSavingPayments"
        Me.lblSFAndSavingPayments.Size = New System.Drawing.Size(56, 13)
        Me.lblSFAndSavingPayments.TabIndex = 20
        Me.lblSFAndSavingPayments.Text = "Set asides"
        '
        'cmbOtherCards
        '
        Me.cmbOtherCards.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbOtherCards.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOtherCards.FormattingEnabled = True
        Me.cmbOtherCards.Location = New System.Drawing.Point(510, 441)
        Me.cmbOtherCards.Name = "cmbOtherCards"
        Me.cmbOtherCards.Size = New System.Drawing.Size(144, 21)
        Me.cmbOtherCards.TabIndex = 6
        '
        'btnShowCreditCard
        '
        Me.btnShowCreditCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnShowCreditCard.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowCreditCard.Location = New System.Drawing.Point(655, 440)
        Me.btnShowCreditCard.Name = "btnShowCreditCard"
        Me.btnShowCreditCard.Size = New System.Drawing.Size(81, 23)
        Me.btnShowCreditCard.TabIndex = 7
        Me.btnShowCreditCard.Text = "Show Card"
        Me.btnShowCreditCard.UseVisualStyleBackColor = False
        '
        'cmbContacts
        '
        Me.cmbContacts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbContacts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContacts.FormattingEnabled = True
        Me.cmbContacts.Location = New System.Drawing.Point(147, 441)
        Me.cmbContacts.Name = "cmbContacts"
        Me.cmbContacts.Size = New System.Drawing.Size(144, 21)
        Me.cmbContacts.TabIndex = 3
        '
        'btnShowContact
        '
        Me.btnShowContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnShowContact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowContact.Location = New System.Drawing.Point(292, 440)
        Me.btnShowContact.Name = "btnShowContact"
        Me.btnShowContact.Size = New System.Drawing.Size(88, 23)
        Me.btnShowContact.TabIndex = 4
        Me.btnShowContact.Text = "Show Contact"
        Me.btnShowContact.UseVisualStyleBackColor = False
        '
        'btnContacts
        '
        Me.btnContacts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnContacts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnContacts.Location = New System.Drawing.Point(386, 440)
        Me.btnContacts.Name = "btnContacts"
        Me.btnContacts.Size = New System.Drawing.Size(88, 23)
        Me.btnContacts.TabIndex = 5
        Me.btnContacts.Text = "Add Contact"
        Me.btnContacts.UseVisualStyleBackColor = False
        '
        'txtByOnline
        '
        Me.txtByOnline.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtByOnline.Location = New System.Drawing.Point(1001, 18)
        Me.txtByOnline.Name = "txtByOnline"
        Me.txtByOnline.ReadOnly = True
        Me.txtByOnline.Size = New System.Drawing.Size(88, 13)
        Me.txtByOnline.TabIndex = 23
        Me.txtByOnline.TabStop = False
        Me.txtByOnline.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaidOnlin
        '
        Me.lblPaidOnlin.AutoSize = True
        Me.lblPaidOnlin.Location = New System.Drawing.Point(840, 18)
        Me.lblPaidOnlin.Name = "lblPaidOnlin"
        Me.lblPaidOnlin.Size = New System.Drawing.Size(111, 13)
        Me.lblPaidOnlin.TabIndex = 22
        Me.lblPaidOnlin.Text = "Online and credit card"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnClose.Location = New System.Drawing.Point(949, 441)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 24)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lvwPayments
        '
        Me.lvwPayments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwPayments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwPayments.CheckBoxes = True
        Me.lvwPayments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrPd, Me.chdrName, Me.chdrDue, Me.chdrLastStmt, Me.chdrSetAsides, Me.chdrAutoDed, Me.chdrAutoCreditCard, Me.chdrOnline, Me.chdrCreditCard, Me.chdrCheck, Me.chdrMoneyOrder, Me.chdrOther})
        Me.lvwPayments.ContextMenuStrip = Me.cmnuList
        Me.lvwPayments.FullRowSelect = True
        Me.lvwPayments.GridLines = True
        Me.lvwPayments.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwPayments.HideSelection = False
        Me.lvwPayments.Location = New System.Drawing.Point(12, 67)
        Me.lvwPayments.MultiSelect = False
        Me.lvwPayments.Name = "lvwPayments"
        Me.lvwPayments.Size = New System.Drawing.Size(1093, 365)
        Me.lvwPayments.TabIndex = 0
        Me.lvwPayments.UseCompatibleStateImageBehavior = False
        Me.lvwPayments.View = System.Windows.Forms.View.Details
        '
        'chdrPd
        '
        Me.chdrPd.Text = "Pd"
        Me.chdrPd.Width = 26
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 136
        '
        'chdrDue
        '
        Me.chdrDue.Text = "Due"
        Me.chdrDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDue.Width = 90
        '
        'chdrLastStmt
        '
        Me.chdrLastStmt.Text = "Last Statement"
        Me.chdrLastStmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLastStmt.Width = 90
        '
        'chdrSetAsides
        '
        Me.chdrSetAsides.Text = "Set Asides"
        Me.chdrSetAsides.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrSetAsides.Width = 90
        '
        'chdrAutoDed
        '
        Me.chdrAutoDed.Text = "Auto Deduction"
        Me.chdrAutoDed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAutoDed.Width = 90
        '
        'chdrAutoCreditCard
        '
        Me.chdrAutoCreditCard.Text = "Auto Credit Card"
        Me.chdrAutoCreditCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAutoCreditCard.Width = 90
        '
        'chdrOnline
        '
        Me.chdrOnline.Text = "Online"
        Me.chdrOnline.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrOnline.Width = 90
        '
        'chdrCreditCard
        '
        Me.chdrCreditCard.Text = "Credit Card"
        Me.chdrCreditCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrCreditCard.Width = 90
        '
        'chdrCheck
        '
        Me.chdrCheck.Text = "Check"
        Me.chdrCheck.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrCheck.Width = 90
        '
        'chdrMoneyOrder
        '
        Me.chdrMoneyOrder.Text = "Money Order"
        Me.chdrMoneyOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrMoneyOrder.Width = 90
        '
        'chdrOther
        '
        Me.chdrOther.Text = "Other"
        Me.chdrOther.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrOther.Width = 90
        '
        'F_Pay_Bills
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1117, 474)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtByOnline)
        Me.Controls.Add(Me.lblPaidOnlin)
        Me.Controls.Add(Me.btnContacts)
        Me.Controls.Add(Me.cmbContacts)
        Me.Controls.Add(Me.btnShowContact)
        Me.Controls.Add(Me.cmbOtherCards)
        Me.Controls.Add(Me.btnShowCreditCard)
        Me.Controls.Add(Me.txtBySetAside)
        Me.Controls.Add(Me.lblSFAndSavingPayments)
        Me.Controls.Add(Me.txtByAuto)
        Me.Controls.Add(Me.lblNonCheckRegisterEntry)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.btnPrintSave)
        Me.Controls.Add(Me.txtRemaining)
        Me.Controls.Add(Me.lblRemaining)
        Me.Controls.Add(Me.txtByCheck)
        Me.Controls.Add(Me.lblCheckRegisterEntry)
        Me.Controls.Add(Me.txtAvailable)
        Me.Controls.Add(Me.lblTotalAvailable)
        Me.Controls.Add(Me.txtBillPayingDate)
        Me.Controls.Add(Me.lblBillPayingDate)
        Me.Controls.Add(Me.lvwPayments)
        Me.Controls.Add(Me.btnOK)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1133, 513)
        Me.Name = "F_Pay_Bills"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Pay Bills"
        Me.cmnuList.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chdrPd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrCheck As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblBillPayingDate As System.Windows.Forms.Label
    Friend WithEvents txtBillPayingDate As System.Windows.Forms.TextBox
    Friend WithEvents txtAvailable As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalAvailable As System.Windows.Forms.Label
    Friend WithEvents txtByCheck As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckRegisterEntry As System.Windows.Forms.Label
    Friend WithEvents txtRemaining As System.Windows.Forms.TextBox
    Friend WithEvents lblRemaining As System.Windows.Forms.Label
    Friend WithEvents chdrLastStmt As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrOnline As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAutoDed As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrCreditCard As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAutoCreditCard As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrMoneyOrder As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrOther As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrSetAsides As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnPrintSave As System.Windows.Forms.Button
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents txtByAuto As System.Windows.Forms.TextBox
    Friend WithEvents lblNonCheckRegisterEntry As System.Windows.Forms.Label
    Friend WithEvents txtBySetAside As System.Windows.Forms.TextBox
    Friend WithEvents lblSFAndSavingPayments As System.Windows.Forms.Label
    Friend WithEvents chdrDue As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmnuList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuList_CopyAmount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuList_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuList_Cancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuList_Info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbOtherCards As System.Windows.Forms.ComboBox
    Friend WithEvents btnShowCreditCard As System.Windows.Forms.Button
    Friend WithEvents cmbContacts As System.Windows.Forms.ComboBox
    Friend WithEvents btnShowContact As System.Windows.Forms.Button
    Friend WithEvents btnContacts As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents txtByOnline As System.Windows.Forms.TextBox
    Friend WithEvents lblPaidOnlin As System.Windows.Forms.Label
    Friend WithEvents lvwPayments As C_FlashFreeListview
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
