<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Consolidate_Money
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Consolidate_Money))
        Me.dtpEntryDate = New System.Windows.Forms.DateTimePicker
        Me.lblDate = New System.Windows.Forms.Label
        Me.grpFrom = New System.Windows.Forms.GroupBox
        Me.grpTo = New System.Windows.Forms.GroupBox
        Me.chkToATM = New System.Windows.Forms.CheckBox
        Me.chkToETransfer = New System.Windows.Forms.CheckBox
        Me.chkToCheckRegister = New System.Windows.Forms.CheckBox
        Me.picLookUp = New System.Windows.Forms.PictureBox
        Me.btnAgain = New System.Windows.Forms.Button
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.lblMemo = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.picRight = New System.Windows.Forms.PictureBox
        Me.picLeft = New System.Windows.Forms.PictureBox
        Me.grpFrom_List = New System.Windows.Forms.GroupBox
        Me.lvwFrom_List = New A_Real_Budget.C_FlashFreeListview
        Me.chdrFrom_Name = New System.Windows.Forms.ColumnHeader
        Me.chdrFrom_Amount = New System.Windows.Forms.ColumnHeader
        Me.lvwTo = New A_Real_Budget.C_FlashFreeListview
        Me.chdrToLedger = New System.Windows.Forms.ColumnHeader
        Me.lvwFrom = New A_Real_Budget.C_FlashFreeListview
        Me.chdrLedger = New System.Windows.Forms.ColumnHeader
        Me.chdrBalance = New System.Windows.Forms.ColumnHeader
        Me.grpFrom.SuspendLayout()
        Me.grpTo.SuspendLayout()
        CType(Me.picLookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFrom_List.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtpEntryDate
        '
        Me.dtpEntryDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEntryDate.Location = New System.Drawing.Point(58, 20)
        Me.dtpEntryDate.Name = "dtpEntryDate"
        Me.dtpEntryDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpEntryDate.TabIndex = 0
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(9, 23)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 55
        Me.lblDate.Text = "Date"
        '
        'grpFrom
        '
        Me.grpFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpFrom.Controls.Add(Me.lvwFrom)
        Me.grpFrom.Location = New System.Drawing.Point(12, 46)
        Me.grpFrom.Name = "grpFrom"
        Me.grpFrom.Size = New System.Drawing.Size(303, 313)
        Me.grpFrom.TabIndex = 1
        Me.grpFrom.TabStop = False
        Me.grpFrom.Text = "  The money is coming from:  "
        '
        'grpTo
        '
        Me.grpTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTo.Controls.Add(Me.chkToATM)
        Me.grpTo.Controls.Add(Me.chkToETransfer)
        Me.grpTo.Controls.Add(Me.chkToCheckRegister)
        Me.grpTo.Controls.Add(Me.lvwTo)
        Me.grpTo.Location = New System.Drawing.Point(646, 46)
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
        'picLookUp
        '
        Me.picLookUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLookUp.Image = CType(resources.GetObject("picLookUp.Image"), System.Drawing.Image)
        Me.picLookUp.Location = New System.Drawing.Point(932, 394)
        Me.picLookUp.Name = "picLookUp"
        Me.picLookUp.Size = New System.Drawing.Size(16, 16)
        Me.picLookUp.TabIndex = 62
        Me.picLookUp.TabStop = False
        '
        'btnAgain
        '
        Me.btnAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgain.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAgain.Location = New System.Drawing.Point(722, 428)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(129, 23)
        Me.btnAgain.TabIndex = 5
        Me.btnAgain.Text = "Move && Do More"
        Me.btnAgain.UseVisualStyleBackColor = False
        '
        'txtMemo
        '
        Me.txtMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.Location = New System.Drawing.Point(685, 393)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(241, 20)
        Me.txtMemo.TabIndex = 4
        '
        'lblMemo
        '
        Me.lblMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(643, 397)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(36, 13)
        Me.lblMemo.TabIndex = 61
        Me.lblMemo.Text = "Memo"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(857, 428)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(92, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "Move && Exit"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'picRight
        '
        Me.picRight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picRight.Image = CType(resources.GetObject("picRight.Image"), System.Drawing.Image)
        Me.picRight.Location = New System.Drawing.Point(321, 153)
        Me.picRight.Name = "picRight"
        Me.picRight.Size = New System.Drawing.Size(24, 24)
        Me.picRight.TabIndex = 64
        Me.picRight.TabStop = False
        Me.picRight.Visible = False
        '
        'picLeft
        '
        Me.picLeft.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLeft.Image = CType(resources.GetObject("picLeft.Image"), System.Drawing.Image)
        Me.picLeft.Location = New System.Drawing.Point(321, 183)
        Me.picLeft.Name = "picLeft"
        Me.picLeft.Size = New System.Drawing.Size(24, 24)
        Me.picLeft.TabIndex = 63
        Me.picLeft.TabStop = False
        Me.picLeft.Visible = False
        '
        'grpFrom_List
        '
        Me.grpFrom_List.Controls.Add(Me.lvwFrom_List)
        Me.grpFrom_List.Location = New System.Drawing.Point(351, 46)
        Me.grpFrom_List.Name = "grpFrom_List"
        Me.grpFrom_List.Size = New System.Drawing.Size(289, 338)
        Me.grpFrom_List.TabIndex = 2
        Me.grpFrom_List.TabStop = False
        Me.grpFrom_List.Text = " Amounts being consolidated "
        '
        'lvwFrom_List
        '
        Me.lvwFrom_List.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFrom_List.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwFrom_List.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrFrom_Name, Me.chdrFrom_Amount})
        Me.lvwFrom_List.FullRowSelect = True
        Me.lvwFrom_List.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwFrom_List.HideSelection = False
        Me.lvwFrom_List.Location = New System.Drawing.Point(6, 19)
        Me.lvwFrom_List.MultiSelect = False
        Me.lvwFrom_List.Name = "lvwFrom_List"
        Me.lvwFrom_List.Size = New System.Drawing.Size(277, 310)
        Me.lvwFrom_List.TabIndex = 0
        Me.lvwFrom_List.UseCompatibleStateImageBehavior = False
        Me.lvwFrom_List.View = System.Windows.Forms.View.Details
        '
        'chdrFrom_Name
        '
        Me.chdrFrom_Name.Text = "From"
        Me.chdrFrom_Name.Width = 176
        '
        'chdrFrom_Amount
        '
        Me.chdrFrom_Amount.Text = "Amount"
        Me.chdrFrom_Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrFrom_Amount.Width = 90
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
        Me.lvwFrom.Size = New System.Drawing.Size(291, 285)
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
        'F_Consolidate_Money
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(961, 463)
        Me.Controls.Add(Me.grpFrom_List)
        Me.Controls.Add(Me.picRight)
        Me.Controls.Add(Me.picLeft)
        Me.Controls.Add(Me.picLookUp)
        Me.Controls.Add(Me.btnAgain)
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
        Me.Name = "F_Consolidate_Money"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consolidate Money"
        Me.grpFrom.ResumeLayout(False)
        Me.grpTo.ResumeLayout(False)
        Me.grpTo.PerformLayout()
        CType(Me.picLookUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFrom_List.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpEntryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents grpFrom As System.Windows.Forms.GroupBox
    Friend WithEvents lvwFrom As C_FlashFreeListview
    Friend WithEvents chdrLedger As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpTo As System.Windows.Forms.GroupBox
    Friend WithEvents chkToATM As System.Windows.Forms.CheckBox
    Friend WithEvents chkToETransfer As System.Windows.Forms.CheckBox
    Friend WithEvents chkToCheckRegister As System.Windows.Forms.CheckBox
    Friend WithEvents lvwTo As C_FlashFreeListview
    Friend WithEvents chdrToLedger As System.Windows.Forms.ColumnHeader
    Friend WithEvents picLookUp As System.Windows.Forms.PictureBox
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents picRight As System.Windows.Forms.PictureBox
    Friend WithEvents picLeft As System.Windows.Forms.PictureBox
    Friend WithEvents grpFrom_List As System.Windows.Forms.GroupBox
    Friend WithEvents lvwFrom_List As C_FlashFreeListview
    Friend WithEvents chdrFrom_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrFrom_Amount As System.Windows.Forms.ColumnHeader
End Class
