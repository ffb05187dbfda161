<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Deposit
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
        Me.lblEntryDate = New System.Windows.Forms.Label()
        Me.dtpEntryDate = New System.Windows.Forms.DateTimePicker()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblMemo = New System.Windows.Forms.Label()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblEntryDate
        '
        Me.lblEntryDate.AutoSize = True
        Me.lblEntryDate.Location = New System.Drawing.Point(12, 15)
        Me.lblEntryDate.Text = "Date"
        Me.lblEntryDate.TabIndex = 0
        Me.lblEntryDate.Name = "lblEntryDate"
        '
        'dtpEntryDate
        '
        Me.dtpEntryDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpEntryDate.Location = New System.Drawing.Point(100, 12)
        Me.dtpEntryDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpEntryDate.TabIndex = 1
        Me.dtpEntryDate.Name = "dtpEntryDate"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 45)
        Me.lblDescription.Text = "Description"
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Name = "lblDescription"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(100, 42)
        Me.txtDescription.Size = New System.Drawing.Size(220, 20)
        Me.txtDescription.MaxLength = 50
        Me.txtDescription.TabIndex = 3
        Me.txtDescription.Name = "txtDescription"
        '
        'lblMemo
        '
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(12, 75)
        Me.lblMemo.Text = "Memo"
        Me.lblMemo.TabIndex = 4
        Me.lblMemo.Name = "lblMemo"
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(100, 72)
        Me.txtMemo.Size = New System.Drawing.Size(220, 20)
        Me.txtMemo.MaxLength = 50
        Me.txtMemo.TabIndex = 5
        Me.txtMemo.Name = "txtMemo"
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 105)
        Me.lblAmount.Text = "Amount"
        Me.lblAmount.TabIndex = 6
        Me.lblAmount.Name = "lblAmount"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(100, 102)
        Me.txtAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.TabIndex = 7
        Me.txtAmount.Name = "txtAmount"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(164, 140)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "Deposit"
        Me.btnOK.TabIndex = 8
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(245, 140)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'F_Deposit
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(334, 175)
        Me.Controls.Add(Me.lblEntryDate)
        Me.Controls.Add(Me.dtpEntryDate)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Deposit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Deposit"

        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEntryDate As System.Windows.Forms.Label
    Friend WithEvents dtpEntryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
