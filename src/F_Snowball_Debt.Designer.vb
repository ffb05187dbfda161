<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Snowball_Debt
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.lblMinimumPayment = New System.Windows.Forms.Label()
        Me.txtMinimumPayment = New System.Windows.Forms.TextBox()
        Me.lblInterestRate = New System.Windows.Forms.Label()
        Me.txtInterestRate = New System.Windows.Forms.TextBox()
        Me.lblDueDate = New System.Windows.Forms.Label()
        Me.dtpDueDate = New System.Windows.Forms.DateTimePicker()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(120, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(140, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(145, 20)
        Me.txtName.TabIndex = 1
        '
        'lblBalance
        '
        Me.lblBalance.Location = New System.Drawing.Point(12, 45)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(120, 13)
        Me.lblBalance.TabIndex = 2
        Me.lblBalance.Text = "Balance"
        '
        'txtBalance
        '
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBalance.Location = New System.Drawing.Point(140, 42)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.Size = New System.Drawing.Size(90, 20)
        Me.txtBalance.TabIndex = 3
        '
        'lblMinimumPayment
        '
        Me.lblMinimumPayment.Location = New System.Drawing.Point(12, 75)
        Me.lblMinimumPayment.Name = "lblMinimumPayment"
        Me.lblMinimumPayment.Size = New System.Drawing.Size(120, 13)
        Me.lblMinimumPayment.TabIndex = 4
        Me.lblMinimumPayment.Text = "Minimum payment"
        '
        'txtMinimumPayment
        '
        Me.txtMinimumPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMinimumPayment.Location = New System.Drawing.Point(140, 72)
        Me.txtMinimumPayment.Name = "txtMinimumPayment"
        Me.txtMinimumPayment.Size = New System.Drawing.Size(90, 20)
        Me.txtMinimumPayment.TabIndex = 5
        '
        'lblInterestRate
        '
        Me.lblInterestRate.Location = New System.Drawing.Point(12, 105)
        Me.lblInterestRate.Name = "lblInterestRate"
        Me.lblInterestRate.Size = New System.Drawing.Size(120, 13)
        Me.lblInterestRate.TabIndex = 6
        Me.lblInterestRate.Text = "Interest rate (% per year)"
        '
        'txtInterestRate
        '
        Me.txtInterestRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtInterestRate.Location = New System.Drawing.Point(140, 102)
        Me.txtInterestRate.Name = "txtInterestRate"
        Me.txtInterestRate.Size = New System.Drawing.Size(90, 20)
        Me.txtInterestRate.TabIndex = 7
        '
        'lblDueDate
        '
        Me.lblDueDate.Location = New System.Drawing.Point(12, 135)
        Me.lblDueDate.Name = "lblDueDate"
        Me.lblDueDate.Size = New System.Drawing.Size(120, 13)
        Me.lblDueDate.TabIndex = 8
        Me.lblDueDate.Text = "Next due date"
        '
        'dtpDueDate
        '
        Me.dtpDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDueDate.Location = New System.Drawing.Point(140, 132)
        Me.dtpDueDate.Name = "dtpDueDate"
        Me.dtpDueDate.Size = New System.Drawing.Size(145, 20)
        Me.dtpDueDate.TabIndex = 9
        '
        'btnOK
        '
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Location = New System.Drawing.Point(115, 165)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Location = New System.Drawing.Point(205, 165)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        '
        'F_Snowball_Debt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 200)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.dtpDueDate)
        Me.Controls.Add(Me.lblDueDate)
        Me.Controls.Add(Me.txtInterestRate)
        Me.Controls.Add(Me.lblInterestRate)
        Me.Controls.Add(Me.txtMinimumPayment)
        Me.Controls.Add(Me.lblMinimumPayment)
        Me.Controls.Add(Me.txtBalance)
        Me.Controls.Add(Me.lblBalance)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_Snowball_Debt"
        Me.Text = "Debt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblMinimumPayment As System.Windows.Forms.Label
    Friend WithEvents txtMinimumPayment As System.Windows.Forms.TextBox
    Friend WithEvents lblInterestRate As System.Windows.Forms.Label
    Friend WithEvents txtInterestRate As System.Windows.Forms.TextBox
    Friend WithEvents lblDueDate As System.Windows.Forms.Label
    Friend WithEvents dtpDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
