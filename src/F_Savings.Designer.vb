<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Savings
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
        Me.grpType = New System.Windows.Forms.GroupBox()
        Me.rdoFixed = New System.Windows.Forms.RadioButton()
        Me.rdoPercent = New System.Windows.Forms.RadioButton()
        Me.rdoUnscheduled = New System.Windows.Forms.RadioButton()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblIncome = New System.Windows.Forms.Label()
        Me.cmbIncome = New System.Windows.Forms.ComboBox()
        Me.lblFundedOn = New System.Windows.Forms.Label()
        Me.cmbFundedOn = New System.Windows.Forms.ComboBox()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.rdoNoEndDate = New System.Windows.Forms.RadioButton()
        Me.rdoStopDate = New System.Windows.Forms.RadioButton()
        Me.dtpStopDate = New System.Windows.Forms.DateTimePicker()
        Me.lblSetAsideLimit = New System.Windows.Forms.Label()
        Me.txtSetAsideLimit = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpType.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "&Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(116, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(236, 20)
        Me.txtName.TabIndex = 1
        '
        'grpType
        '
        Me.grpType.Controls.Add(Me.rdoUnscheduled)
        Me.grpType.Controls.Add(Me.rdoFixed)
        Me.grpType.Controls.Add(Me.rdoPercent)
        Me.grpType.Location = New System.Drawing.Point(12, 40)
        Me.grpType.Name = "grpType"
        Me.grpType.Size = New System.Drawing.Size(340, 44)
        Me.grpType.TabIndex = 2
        Me.grpType.Text = "Set aside"
        '
        'rdoFixed
        '
        Me.rdoFixed.AutoSize = True
        Me.rdoFixed.Location = New System.Drawing.Point(10, 18)
        Me.rdoFixed.Name = "rdoFixed"
        Me.rdoFixed.Size = New System.Drawing.Size(90, 17)
        Me.rdoFixed.TabIndex = 3
        Me.rdoFixed.Text = "&Fixed amount"
        Me.rdoFixed.UseVisualStyleBackColor = True
        '
        'rdoPercent
        '
        Me.rdoPercent.AutoSize = True
        Me.rdoPercent.Location = New System.Drawing.Point(120, 18)
        Me.rdoPercent.Name = "rdoPercent"
        Me.rdoPercent.Size = New System.Drawing.Size(100, 17)
        Me.rdoPercent.TabIndex = 4
        Me.rdoPercent.Text = "&Percent of income"
        Me.rdoPercent.UseVisualStyleBackColor = True
        '
        'rdoUnscheduled
        '
        Me.rdoUnscheduled.AutoSize = True
        Me.rdoUnscheduled.Location = New System.Drawing.Point(236, 18)
        Me.rdoUnscheduled.Name = "rdoUnscheduled"
        Me.rdoUnscheduled.Size = New System.Drawing.Size(90, 17)
        Me.rdoUnscheduled.TabIndex = 5
        Me.rdoUnscheduled.Text = "&Unscheduled"
        Me.rdoUnscheduled.UseVisualStyleBackColor = True
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 95)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(46, 13)
        Me.lblAmount.TabIndex = 6
        Me.lblAmount.Text = "A&mount:"
        '
        'txtAmount
        '
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.Location = New System.Drawing.Point(116, 92)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtAmount.TabIndex = 7
        '
        'lblIncome
        '
        Me.lblIncome.AutoSize = True
        Me.lblIncome.Location = New System.Drawing.Point(12, 124)
        Me.lblIncome.Name = "lblIncome"
        Me.lblIncome.Size = New System.Drawing.Size(45, 13)
        Me.lblIncome.TabIndex = 8
        Me.lblIncome.Text = "&Income:"
        '
        'cmbIncome
        '
        Me.cmbIncome.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIncome.DisplayMember = "DisplayText"
        Me.cmbIncome.Location = New System.Drawing.Point(116, 121)
        Me.cmbIncome.Name = "cmbIncome"
        Me.cmbIncome.Size = New System.Drawing.Size(236, 21)
        Me.cmbIncome.TabIndex = 9
        '
        'lblFundedOn
        '
        Me.lblFundedOn.AutoSize = True
        Me.lblFundedOn.Location = New System.Drawing.Point(12, 153)
        Me.lblFundedOn.Name = "lblFundedOn"
        Me.lblFundedOn.Size = New System.Drawing.Size(84, 13)
        Me.lblFundedOn.TabIndex = 10
        Me.lblFundedOn.Text = "Set aside &on the:"
        '
        'cmbFundedOn
        '
        Me.cmbFundedOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFundedOn.Location = New System.Drawing.Point(116, 150)
        Me.cmbFundedOn.Name = "cmbFundedOn"
        Me.cmbFundedOn.Size = New System.Drawing.Size(100, 21)
        Me.cmbFundedOn.TabIndex = 11
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Location = New System.Drawing.Point(12, 182)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(56, 13)
        Me.lblStartDate.TabIndex = 12
        Me.lblStartDate.Text = "&Start date:"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStartDate.Location = New System.Drawing.Point(116, 179)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpStartDate.TabIndex = 13
        '
        'rdoNoEndDate
        '
        Me.rdoNoEndDate.AutoSize = True
        Me.rdoNoEndDate.Location = New System.Drawing.Point(116, 207)
        Me.rdoNoEndDate.Name = "rdoNoEndDate"
        Me.rdoNoEndDate.Size = New System.Drawing.Size(90, 17)
        Me.rdoNoEndDate.TabIndex = 14
        Me.rdoNoEndDate.Text = "No &end date"
        Me.rdoNoEndDate.UseVisualStyleBackColor = True
        '
        'rdoStopDate
        '
        Me.rdoStopDate.AutoSize = True
        Me.rdoStopDate.Location = New System.Drawing.Point(12, 233)
        Me.rdoStopDate.Name = "rdoStopDate"
        Me.rdoStopDate.Size = New System.Drawing.Size(68, 17)
        Me.rdoStopDate.TabIndex = 15
        Me.rdoStopDate.Text = "S&top on:"
        Me.rdoStopDate.UseVisualStyleBackColor = True
        '
        'dtpStopDate
        '
        Me.dtpStopDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStopDate.Location = New System.Drawing.Point(116, 231)
        Me.dtpStopDate.Name = "dtpStopDate"
        Me.dtpStopDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpStopDate.TabIndex = 16
        '
        'lblSetAsideLimit
        '
        Me.lblSetAsideLimit.AutoSize = True
        Me.lblSetAsideLimit.Location = New System.Drawing.Point(12, 264)
        Me.lblSetAsideLimit.Name = "lblSetAsideLimit"
        Me.lblSetAsideLimit.Size = New System.Drawing.Size(90, 13)
        Me.lblSetAsideLimit.TabIndex = 17
        Me.lblSetAsideLimit.Text = "Set aside &limit:"
        '
        'txtSetAsideLimit
        '
        Me.txtSetAsideLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSetAsideLimit.Location = New System.Drawing.Point(116, 261)
        Me.txtSetAsideLimit.Name = "txtSetAsideLimit"
        Me.txtSetAsideLimit.Size = New System.Drawing.Size(100, 20)
        Me.txtSetAsideLimit.TabIndex = 18
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(196, 294)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 19
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(277, 294)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'F_Savings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(364, 330)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.grpType)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblIncome)
        Me.Controls.Add(Me.cmbIncome)
        Me.Controls.Add(Me.lblFundedOn)
        Me.Controls.Add(Me.cmbFundedOn)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.rdoNoEndDate)
        Me.Controls.Add(Me.rdoStopDate)
        Me.Controls.Add(Me.dtpStopDate)
        Me.Controls.Add(Me.lblSetAsideLimit)
        Me.Controls.Add(Me.txtSetAsideLimit)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Savings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Saving"
        Me.grpType.ResumeLayout(False)
        Me.grpType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents grpType As System.Windows.Forms.GroupBox
    Friend WithEvents rdoFixed As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPercent As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUnscheduled As System.Windows.Forms.RadioButton
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblIncome As System.Windows.Forms.Label
    Friend WithEvents cmbIncome As System.Windows.Forms.ComboBox
    Friend WithEvents lblFundedOn As System.Windows.Forms.Label
    Friend WithEvents cmbFundedOn As System.Windows.Forms.ComboBox
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents rdoNoEndDate As System.Windows.Forms.RadioButton
    Friend WithEvents rdoStopDate As System.Windows.Forms.RadioButton
    Friend WithEvents dtpStopDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSetAsideLimit As System.Windows.Forms.Label
    Friend WithEvents txtSetAsideLimit As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
