<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Move_Money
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Move_Money))
        Me.dtpEntryDate = New System.Windows.Forms.DateTimePicker()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.grpFrom = New System.Windows.Forms.GroupBox()
        Me.lvwFrom = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrLedger = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBalance = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.grpTo = New System.Windows.Forms.GroupBox()
        Me.chkToATM = New System.Windows.Forms.CheckBox()
        Me.chkToETransfer = New System.Windows.Forms.CheckBox()
        Me.chkToCheckRegister = New System.Windows.Forms.CheckBox()
        Me.lvwTo = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrToLedger = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.lblMemo = New System.Windows.Forms.Label()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picLookUp = New System.Windows.Forms.PictureBox()
        Me.grpFrom.SuspendLayout()
        Me.grpTo.SuspendLayout()
        CType(Me.picLookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtpEntryDate
        '
        Me.dtpEntryDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEntryDate.Location = New System.Drawing.Point(58, 22)
        Me.dtpEntryDate.Name = "dtpEntryDate"
        Me.dtpEntryDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpEntryDate.TabIndex = 0
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(9, 25)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 41
        Me.lblDate.Text = "Date"
        '
        'grpFrom
        '
        Me.grpFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpFrom.Controls.Add(Me.lvwFrom)
        Me.grpFrom.Location = New System.Drawing.Point(12, 88)
        Me.grpFrom.Name = "grpFrom"
        Me.grpFrom.Size = New System.Drawing.Size(303, 338)
        Me.grpFrom.TabIndex = 2
        Me.grpFrom.TabStop = False
        Me.grpFrom.Text = "  The money is coming from:  "
        '
        'lvwFrom
        '
        Me.lvwFrom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFrom.BackColor = System.Drawing.SystemColors.Window
        Me.lvwFrom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwFrom.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrLedger, Me.chdrBalance})
        Me.lvwFrom.FullRowSelect = True
        Me.lvwFrom.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwFrom.HideSelection = False
        Me.lvwFrom.Location = New System.Drawing.Point(6, 19)
        Me.lvwFrom.MultiSelect = False
        Me.lvwFrom.Name = "lvwFrom"
        Me.lvwFrom.Size = New System.Drawing.Size(291, 310)
        Me.lvwFrom.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwFrom.TabIndex = 0
        Me.lvwFrom.UseCompatibleStateImageBehavior = False
        Me.lvwFrom.View = System.Windows.Forms.View.Details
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
        'grpTo
        '
        Me.grpTo.Controls.Add(Me.chkToATM)
        Me.grpTo.Controls.Add(Me.chkToETransfer)
        Me.grpTo.Controls.Add(Me.chkToCheckRegister)
        Me.grpTo.Controls.Add(Me.lvwTo)
        Me.grpTo.Location = New System.Drawing.Point(321, 88)
        Me.grpTo.Name = "grpTo"
        Me.grpTo.Size = New System.Drawing.Size(303, 338)
        Me.grpTo.TabIndex = 3
        Me.grpTo.TabStop = False
        Me.grpTo.Text = "  The money is going to / through:  "
        '
        'chkToATM
        '
        Me.chkToATM.AutoSize = True
        Me.chkToATM.Location = New System.Drawing.Point(22, 65)
        Me.chkToATM.Name = "chkToATM"
        Me.chkToATM.Size = New System.Drawing.Size(64, 17)
        Me.chkToATM.TabIndex = 2
        Me.chkToATM.Text = "an ATM"
        Me.chkToATM.UseVisualStyleBackColor = True
        '
        'chkToETransfer
        '
        Me.chkToETransfer.AutoSize = True
        Me.chkToETransfer.Location = New System.Drawing.Point(22, 42)
        Me.chkToETransfer.Name = "chkToETransfer"
        Me.chkToETransfer.Size = New System.Drawing.Size(123, 17)
        Me.chkToETransfer.TabIndex = 1
        Me.chkToETransfer.Text = "an online destination"
        Me.chkToETransfer.UseVisualStyleBackColor = True
        '
        'chkToCheckRegister
        '
        Me.chkToCheckRegister.AutoSize = True
        Me.chkToCheckRegister.Location = New System.Drawing.Point(22, 19)
        Me.chkToCheckRegister.Name = "chkToCheckRegister"
        Me.chkToCheckRegister.Size = New System.Drawing.Size(187, 17)
        Me.chkToCheckRegister.TabIndex = 0
        Me.chkToCheckRegister.Text = "my check register (or other record)"
        Me.chkToCheckRegister.UseVisualStyleBackColor = True
        '
        'lvwTo
        '
        Me.lvwTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwTo.BackColor = System.Drawing.SystemColors.Window
        Me.lvwTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwTo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrToLedger})
        Me.lvwTo.FullRowSelect = True
        Me.lvwTo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwTo.HideSelection = False
        Me.lvwTo.Location = New System.Drawing.Point(6, 88)
        Me.lvwTo.MultiSelect = False
        Me.lvwTo.Name = "lvwTo"
        Me.lvwTo.Size = New System.Drawing.Size(291, 241)
        Me.lvwTo.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwTo.TabIndex = 3
        Me.lvwTo.UseCompatibleStateImageBehavior = False
        Me.lvwTo.View = System.Windows.Forms.View.Details
        '
        'chdrToLedger
        '
        Me.chdrToLedger.Text = "Ledger"
        Me.chdrToLedger.Width = 213
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(534, 474)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(92, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "Move && Exit"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(58, 48)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(110, 20)
        Me.txtAmount.TabIndex = 1
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(9, 51)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount.TabIndex = 50
        Me.lblAmount.Text = "Amount"
        '
        'txtMemo
        '
        Me.txtMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.Location = New System.Drawing.Point(360, 439)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(243, 20)
        Me.txtMemo.TabIndex = 4
        '
        'lblMemo
        '
        Me.lblMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(318, 442)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(36, 13)
        Me.lblMemo.TabIndex = 49
        Me.lblMemo.Text = "Memo"
        '
        'btnAgain
        '
        Me.btnAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgain.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAgain.Location = New System.Drawing.Point(399, 474)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(129, 23)
        Me.btnAgain.TabIndex = 5
        Me.btnAgain.Text = "Move && Do Another"
        Me.btnAgain.UseVisualStyleBackColor = False
        '
        'picLookUp
        '
        Me.picLookUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLookUp.Image = CType(resources.GetObject("picLookUp.Image"), System.Drawing.Image)
        Me.picLookUp.Location = New System.Drawing.Point(609, 440)
        Me.picLookUp.Name = "picLookUp"
        Me.picLookUp.Size = New System.Drawing.Size(16, 16)
        Me.picLookUp.TabIndex = 51
        Me.picLookUp.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picLookUp, "Look up a memo")
        '
        'F_Move_Money
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(638, 509)
        Me.Controls.Add(Me.picLookUp)
        Me.Controls.Add(Me.btnAgain)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpTo)
        Me.Controls.Add(Me.grpFrom)
        Me.Controls.Add(Me.dtpEntryDate)
        Me.Controls.Add(Me.lblDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Move_Money"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Move Money"
        Me.grpFrom.ResumeLayout(False)
        Me.grpTo.ResumeLayout(False)
        Me.grpTo.PerformLayout()
        CType(Me.picLookUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpEntryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents grpFrom As System.Windows.Forms.GroupBox
    Friend WithEvents grpTo As System.Windows.Forms.GroupBox
    Friend WithEvents chdrLedger As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents chdrToLedger As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkToCheckRegister As System.Windows.Forms.CheckBox
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents chkToETransfer As System.Windows.Forms.CheckBox
    Friend WithEvents chkToATM As System.Windows.Forms.CheckBox
    Friend WithEvents lvwFrom As C_FlashFreeListview
    Friend WithEvents lvwTo As C_FlashFreeListview
    Friend WithEvents picLookUp As System.Windows.Forms.PictureBox
End Class
