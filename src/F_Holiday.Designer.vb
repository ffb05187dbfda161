<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Holiday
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
        Me.rdoDayInTheMonth = New System.Windows.Forms.RadioButton()
        Me.cmbDayInMonth = New System.Windows.Forms.ComboBox()
        Me.rdoWorkdayInTheMonth = New System.Windows.Forms.RadioButton()
        Me.cmbWorkdayInMonth = New System.Windows.Forms.ComboBox()
        Me.rdoWeekdayInTheMonth = New System.Windows.Forms.RadioButton()
        Me.cmbWeekInTheMonth = New System.Windows.Forms.ComboBox()
        Me.cmbDayOfWeek = New System.Windows.Forms.ComboBox()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.cmbMonth = New System.Windows.Forms.ComboBox()
        Me.nudEveryYYears = New System.Windows.Forms.NumericUpDown()
        Me.lblNumberDays = New System.Windows.Forms.Label()
        Me.nudNumberDays = New System.Windows.Forms.NumericUpDown()
        Me.chkObserveOnWeekend = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Size = New System.Drawing.Size(100, 13)
        Me.lblName.Text = "Name"
        Me.lblName.Name = "lblName"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(100, 12)
        Me.txtName.Size = New System.Drawing.Size(285, 20)
        Me.txtName.TabIndex = 0
        Me.txtName.Name = "txtName"
        '
        'rdoDayInTheMonth
        '
        Me.rdoDayInTheMonth.AutoSize = True
        Me.rdoDayInTheMonth.Location = New System.Drawing.Point(12, 50)
        Me.rdoDayInTheMonth.Size = New System.Drawing.Size(80, 17)
        Me.rdoDayInTheMonth.TabIndex = 1
        Me.rdoDayInTheMonth.Text = "Day"
        Me.rdoDayInTheMonth.UseVisualStyleBackColor = True
        Me.rdoDayInTheMonth.Name = "rdoDayInTheMonth"
        '
        'cmbDayInMonth
        '
        Me.cmbDayInMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDayInMonth.FormattingEnabled = True
        Me.cmbDayInMonth.Location = New System.Drawing.Point(100, 48)
        Me.cmbDayInMonth.Size = New System.Drawing.Size(80, 21)
        Me.cmbDayInMonth.TabIndex = 2
        Me.cmbDayInMonth.Name = "cmbDayInMonth"
        '
        'rdoWorkdayInTheMonth
        '
        Me.rdoWorkdayInTheMonth.AutoSize = True
        Me.rdoWorkdayInTheMonth.Location = New System.Drawing.Point(12, 80)
        Me.rdoWorkdayInTheMonth.Size = New System.Drawing.Size(80, 17)
        Me.rdoWorkdayInTheMonth.TabIndex = 3
        Me.rdoWorkdayInTheMonth.Text = "Workday"
        Me.rdoWorkdayInTheMonth.UseVisualStyleBackColor = True
        Me.rdoWorkdayInTheMonth.Name = "rdoWorkdayInTheMonth"
        '
        'cmbWorkdayInMonth
        '
        Me.cmbWorkdayInMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWorkdayInMonth.FormattingEnabled = True
        Me.cmbWorkdayInMonth.Location = New System.Drawing.Point(100, 78)
        Me.cmbWorkdayInMonth.Size = New System.Drawing.Size(80, 21)
        Me.cmbWorkdayInMonth.TabIndex = 4
        Me.cmbWorkdayInMonth.Name = "cmbWorkdayInMonth"
        '
        'rdoWeekdayInTheMonth
        '
        Me.rdoWeekdayInTheMonth.AutoSize = True
        Me.rdoWeekdayInTheMonth.Location = New System.Drawing.Point(12, 110)
        Me.rdoWeekdayInTheMonth.Size = New System.Drawing.Size(80, 17)
        Me.rdoWeekdayInTheMonth.TabIndex = 5
        Me.rdoWeekdayInTheMonth.Text = "The"
        Me.rdoWeekdayInTheMonth.UseVisualStyleBackColor = True
        Me.rdoWeekdayInTheMonth.Name = "rdoWeekdayInTheMonth"
        '
        'cmbWeekInTheMonth
        '
        Me.cmbWeekInTheMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeekInTheMonth.FormattingEnabled = True
        Me.cmbWeekInTheMonth.Location = New System.Drawing.Point(100, 108)
        Me.cmbWeekInTheMonth.Size = New System.Drawing.Size(80, 21)
        Me.cmbWeekInTheMonth.TabIndex = 6
        Me.cmbWeekInTheMonth.Name = "cmbWeekInTheMonth"
        '
        'cmbDayOfWeek
        '
        Me.cmbDayOfWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDayOfWeek.FormattingEnabled = True
        Me.cmbDayOfWeek.Location = New System.Drawing.Point(190, 108)
        Me.cmbDayOfWeek.Size = New System.Drawing.Size(110, 21)
        Me.cmbDayOfWeek.TabIndex = 7
        Me.cmbDayOfWeek.Name = "cmbDayOfWeek"
        '
        'lblMonth
        '
        Me.lblMonth.AutoSize = True
        Me.lblMonth.Location = New System.Drawing.Point(12, 143)
        Me.lblMonth.Size = New System.Drawing.Size(100, 13)
        Me.lblMonth.Text = "of"
        Me.lblMonth.Name = "lblMonth"
        '
        'cmbMonth
        '
        Me.cmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth.FormattingEnabled = True
        Me.cmbMonth.Location = New System.Drawing.Point(100, 140)
        Me.cmbMonth.Size = New System.Drawing.Size(110, 21)
        Me.cmbMonth.TabIndex = 8
        Me.cmbMonth.Name = "cmbMonth"
        '
        'nudEveryYYears
        '
        Me.nudEveryYYears.Location = New System.Drawing.Point(310, 140)
        Me.nudEveryYYears.Size = New System.Drawing.Size(50, 20)
        Me.nudEveryYYears.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEveryYYears.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEveryYYears.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEveryYYears.TabIndex = 13
        Me.nudEveryYYears.Visible = False
        Me.nudEveryYYears.Name = "nudEveryYYears"
        '
        'lblNumberDays
        '
        Me.lblNumberDays.AutoSize = True
        Me.lblNumberDays.Location = New System.Drawing.Point(12, 175)
        Me.lblNumberDays.Size = New System.Drawing.Size(100, 13)
        Me.lblNumberDays.Text = "Number of days"
        Me.lblNumberDays.Name = "lblNumberDays"
        '
        'nudNumberDays
        '
        Me.nudNumberDays.Location = New System.Drawing.Point(100, 173)
        Me.nudNumberDays.Size = New System.Drawing.Size(50, 20)
        Me.nudNumberDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNumberDays.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudNumberDays.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNumberDays.TabIndex = 9
        Me.nudNumberDays.Name = "nudNumberDays"
        '
        'chkObserveOnWeekend
        '
        Me.chkObserveOnWeekend.AutoSize = True
        Me.chkObserveOnWeekend.Location = New System.Drawing.Point(12, 203)
        Me.chkObserveOnWeekend.Size = New System.Drawing.Size(380, 17)
        Me.chkObserveOnWeekend.TabIndex = 10
        Me.chkObserveOnWeekend.Text = "When on a weekend, observe on the Friday before or the Monday after"
        Me.chkObserveOnWeekend.UseVisualStyleBackColor = True
        Me.chkObserveOnWeekend.Name = "chkObserveOnWeekend"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(229, 228)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(310, 228)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'F_Holiday
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 260)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.rdoDayInTheMonth)
        Me.Controls.Add(Me.cmbDayInMonth)
        Me.Controls.Add(Me.rdoWorkdayInTheMonth)
        Me.Controls.Add(Me.cmbWorkdayInMonth)
        Me.Controls.Add(Me.rdoWeekdayInTheMonth)
        Me.Controls.Add(Me.cmbWeekInTheMonth)
        Me.Controls.Add(Me.cmbDayOfWeek)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.cmbMonth)
        Me.Controls.Add(Me.nudEveryYYears)
        Me.Controls.Add(Me.lblNumberDays)
        Me.Controls.Add(Me.nudNumberDays)
        Me.Controls.Add(Me.chkObserveOnWeekend)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Holiday"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Holiday"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents rdoDayInTheMonth As System.Windows.Forms.RadioButton
    Friend WithEvents cmbDayInMonth As System.Windows.Forms.ComboBox
    Friend WithEvents rdoWorkdayInTheMonth As System.Windows.Forms.RadioButton
    Friend WithEvents cmbWorkdayInMonth As System.Windows.Forms.ComboBox
    Friend WithEvents rdoWeekdayInTheMonth As System.Windows.Forms.RadioButton
    Friend WithEvents cmbWeekInTheMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDayOfWeek As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents cmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents nudEveryYYears As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNumberDays As System.Windows.Forms.Label
    Friend WithEvents nudNumberDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkObserveOnWeekend As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
