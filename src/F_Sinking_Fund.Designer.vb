<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Sinking_Fund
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
        Me.lblGoalAmount = New System.Windows.Forms.Label()
        Me.txtGoalAmount = New System.Windows.Forms.TextBox()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblReachByDate = New System.Windows.Forms.Label()
        Me.dtpReachByDate = New System.Windows.Forms.DateTimePicker()
        Me.lblFundedOn = New System.Windows.Forms.Label()
        Me.cmbFundedOn = New System.Windows.Forms.ComboBox()
        Me.chkShown = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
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
        'lblGoalAmount
        '
        Me.lblGoalAmount.AutoSize = True
        Me.lblGoalAmount.Location = New System.Drawing.Point(12, 44)
        Me.lblGoalAmount.Name = "lblGoalAmount"
        Me.lblGoalAmount.Size = New System.Drawing.Size(67, 13)
        Me.lblGoalAmount.TabIndex = 2
        Me.lblGoalAmount.Text = "&Goal amount:"
        '
        'txtGoalAmount
        '
        Me.txtGoalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtGoalAmount.Location = New System.Drawing.Point(116, 41)
        Me.txtGoalAmount.Name = "txtGoalAmount"
        Me.txtGoalAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtGoalAmount.TabIndex = 3
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Location = New System.Drawing.Point(12, 73)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(56, 13)
        Me.lblStartDate.TabIndex = 4
        Me.lblStartDate.Text = "&Start date:"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStartDate.Location = New System.Drawing.Point(116, 70)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpStartDate.TabIndex = 5
        '
        'lblReachByDate
        '
        Me.lblReachByDate.AutoSize = True
        Me.lblReachByDate.Location = New System.Drawing.Point(12, 102)
        Me.lblReachByDate.Name = "lblReachByDate"
        Me.lblReachByDate.Size = New System.Drawing.Size(74, 13)
        Me.lblReachByDate.TabIndex = 6
        Me.lblReachByDate.Text = "&Reach it by:"
        '
        'dtpReachByDate
        '
        Me.dtpReachByDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpReachByDate.Location = New System.Drawing.Point(116, 99)
        Me.dtpReachByDate.Name = "dtpReachByDate"
        Me.dtpReachByDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpReachByDate.TabIndex = 7
        '
        'lblFundedOn
        '
        Me.lblFundedOn.AutoSize = True
        Me.lblFundedOn.Location = New System.Drawing.Point(12, 131)
        Me.lblFundedOn.Name = "lblFundedOn"
        Me.lblFundedOn.Size = New System.Drawing.Size(84, 13)
        Me.lblFundedOn.TabIndex = 8
        Me.lblFundedOn.Text = "Set aside &on the:"
        '
        'cmbFundedOn
        '
        Me.cmbFundedOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFundedOn.Location = New System.Drawing.Point(116, 128)
        Me.cmbFundedOn.Name = "cmbFundedOn"
        Me.cmbFundedOn.Size = New System.Drawing.Size(100, 21)
        Me.cmbFundedOn.TabIndex = 9
        '
        'chkShown
        '
        Me.chkShown.AutoSize = True
        Me.chkShown.Location = New System.Drawing.Point(116, 156)
        Me.chkShown.Name = "chkShown"
        Me.chkShown.Size = New System.Drawing.Size(120, 17)
        Me.chkShown.TabIndex = 10
        Me.chkShown.Text = "&Include in projection"
        Me.chkShown.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(196, 180)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(277, 180)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'F_Sinking_Fund
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(364, 216)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblGoalAmount)
        Me.Controls.Add(Me.txtGoalAmount)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.lblReachByDate)
        Me.Controls.Add(Me.dtpReachByDate)
        Me.Controls.Add(Me.lblFundedOn)
        Me.Controls.Add(Me.cmbFundedOn)
        Me.Controls.Add(Me.chkShown)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Sinking_Fund"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sinking Fund"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblGoalAmount As System.Windows.Forms.Label
    Friend WithEvents txtGoalAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReachByDate As System.Windows.Forms.Label
    Friend WithEvents dtpReachByDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFundedOn As System.Windows.Forms.Label
    Friend WithEvents cmbFundedOn As System.Windows.Forms.ComboBox
    Friend WithEvents chkShown As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
