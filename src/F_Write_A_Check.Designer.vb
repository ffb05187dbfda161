<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Write_A_Check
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
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblCheckNumber = New System.Windows.Forms.Label()
        Me.txtCheckNumber = New System.Windows.Forms.TextBox()
        Me.lblPayTo = New System.Windows.Forms.Label()
        Me.txtPayTo = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblMemo = New System.Windows.Forms.Label()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.lblLedgers = New System.Windows.Forms.Label()
        Me.chdrLedger = New System.Windows.Forms.ColumnHeader()
        Me.chdrBalance = New System.Windows.Forms.ColumnHeader()
        Me.lvwLedgers = New A_Real_Budget.C_FlashFreeListview()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(12, 15)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.Text = "Date"
        Me.lblDate.AutoSize = True
        '
        'dtpDate
        '
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDate.Location = New System.Drawing.Point(110, 12)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpDate.TabIndex = 0
        '
        'lblCheckNumber
        '
        Me.lblCheckNumber.Location = New System.Drawing.Point(12, 43)
        Me.lblCheckNumber.Name = "lblCheckNumber"
        Me.lblCheckNumber.Size = New System.Drawing.Size(80, 13)
        Me.lblCheckNumber.Text = "Check number"
        Me.lblCheckNumber.AutoSize = True
        '
        'txtCheckNumber
        '
        Me.txtCheckNumber.Location = New System.Drawing.Point(110, 40)
        Me.txtCheckNumber.Name = "txtCheckNumber"
        Me.txtCheckNumber.Size = New System.Drawing.Size(110, 20)
        Me.txtCheckNumber.TabIndex = 1
        '
        'lblPayTo
        '
        Me.lblPayTo.Location = New System.Drawing.Point(12, 71)
        Me.lblPayTo.Name = "lblPayTo"
        Me.lblPayTo.Size = New System.Drawing.Size(60, 13)
        Me.lblPayTo.Text = "Pay to"
        Me.lblPayTo.AutoSize = True
        '
        'txtPayTo
        '
        Me.txtPayTo.Location = New System.Drawing.Point(110, 68)
        Me.txtPayTo.Name = "txtPayTo"
        Me.txtPayTo.Size = New System.Drawing.Size(262, 20)
        Me.txtPayTo.TabIndex = 2
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(12, 99)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount.Text = "Amount"
        Me.lblAmount.AutoSize = True
        '
        'txtAmount
        '
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.Location = New System.Drawing.Point(110, 96)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(110, 20)
        Me.txtAmount.TabIndex = 3
        '
        'lblMemo
        '
        Me.lblMemo.Location = New System.Drawing.Point(12, 127)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(36, 13)
        Me.lblMemo.Text = "Memo"
        Me.lblMemo.AutoSize = True
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(110, 124)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(262, 20)
        Me.txtMemo.TabIndex = 4
        '
        'lblLedgers
        '
        Me.lblLedgers.Location = New System.Drawing.Point(12, 155)
        Me.lblLedgers.Name = "lblLedgers"
        Me.lblLedgers.Size = New System.Drawing.Size(150, 13)
        Me.lblLedgers.Text = "Take the money from ledger"
        Me.lblLedgers.AutoSize = True
        '
        'chdrLedger
        '
        Me.chdrLedger.Text = "Ledger"
        Me.chdrLedger.Width = 240
        '
        'chdrBalance
        '
        Me.chdrBalance.Text = "Balance"
        Me.chdrBalance.Width = 90
        Me.chdrBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lvwLedgers
        '
        Me.lvwLedgers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrLedger, Me.chdrBalance})
        Me.lvwLedgers.FullRowSelect = True
        Me.lvwLedgers.HideSelection = False
        Me.lvwLedgers.MultiSelect = False
        Me.lvwLedgers.View = System.Windows.Forms.View.Details
        Me.lvwLedgers.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwLedgers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwLedgers.UseCompatibleStateImageBehavior = False
        Me.lvwLedgers.Location = New System.Drawing.Point(12, 172)
        Me.lvwLedgers.Name = "lvwLedgers"
        Me.lvwLedgers.Size = New System.Drawing.Size(360, 200)
        Me.lvwLedgers.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(216, 385)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(297, 385)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'F_Write_A_Check
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 420)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.lblCheckNumber)
        Me.Controls.Add(Me.txtCheckNumber)
        Me.Controls.Add(Me.lblPayTo)
        Me.Controls.Add(Me.txtPayTo)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblLedgers)
        Me.Controls.Add(Me.lvwLedgers)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Write_A_Check"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Write A Check"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCheckNumber As System.Windows.Forms.Label
    Friend WithEvents txtCheckNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblPayTo As System.Windows.Forms.Label
    Friend WithEvents txtPayTo As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents lblLedgers As System.Windows.Forms.Label
    Friend WithEvents chdrLedger As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwLedgers As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
