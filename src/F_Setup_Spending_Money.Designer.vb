<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Setup_Spending_Money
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
        Me.lblPayWeekday = New System.Windows.Forms.Label()
        Me.cmbPayWeekday = New System.Windows.Forms.ComboBox()
        Me.lblWeeks = New System.Windows.Forms.Label()
        Me.nudWeeks = New System.Windows.Forms.NumericUpDown()
        Me.lblFundedOn = New System.Windows.Forms.Label()
        Me.cmbFundedOn = New System.Windows.Forms.ComboBox()
        Me.chkShown = New System.Windows.Forms.CheckBox()
        Me.lblAmounts = New System.Windows.Forms.Label()
        Me.lvwAmounts = New System.Windows.Forms.ListView()
        Me.chdrDate = New System.Windows.Forms.ColumnHeader()
        Me.chdrAmount = New System.Windows.Forms.ColumnHeader()
        Me.chdrDescription = New System.Windows.Forms.ColumnHeader()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPayWeekday
        '
        Me.lblPayWeekday.AutoSize = True
        Me.lblPayWeekday.Location = New System.Drawing.Point(12, 15)
        Me.lblPayWeekday.Name = "lblPayWeekday"
        Me.lblPayWeekday.Size = New System.Drawing.Size(70, 13)
        Me.lblPayWeekday.TabIndex = 0
        Me.lblPayWeekday.Text = "&Get it on a:"
        '
        'cmbPayWeekday
        '
        Me.cmbPayWeekday.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayWeekday.Location = New System.Drawing.Point(130, 12)
        Me.cmbPayWeekday.Name = "cmbPayWeekday"
        Me.cmbPayWeekday.Size = New System.Drawing.Size(100, 21)
        Me.cmbPayWeekday.TabIndex = 1
        '
        'lblWeeks
        '
        Me.lblWeeks.AutoSize = True
        Me.lblWeeks.Location = New System.Drawing.Point(12, 43)
        Me.lblWeeks.Name = "lblWeeks"
        Me.lblWeeks.Size = New System.Drawing.Size(110, 13)
        Me.lblWeeks.TabIndex = 2
        Me.lblWeeks.Text = "&Weeks between gets:"
        '
        'nudWeeks
        '
        Me.nudWeeks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWeeks.Maximum = New Decimal(New Integer() {52, 0, 0, 0})
        Me.nudWeeks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWeeks.Location = New System.Drawing.Point(130, 41)
        Me.nudWeeks.Name = "nudWeeks"
        Me.nudWeeks.Size = New System.Drawing.Size(50, 20)
        Me.nudWeeks.TabIndex = 3
        '
        'lblFundedOn
        '
        Me.lblFundedOn.AutoSize = True
        Me.lblFundedOn.Location = New System.Drawing.Point(12, 71)
        Me.lblFundedOn.Name = "lblFundedOn"
        Me.lblFundedOn.Size = New System.Drawing.Size(84, 13)
        Me.lblFundedOn.TabIndex = 4
        Me.lblFundedOn.Text = "Set aside &on the:"
        '
        'cmbFundedOn
        '
        Me.cmbFundedOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFundedOn.Location = New System.Drawing.Point(130, 68)
        Me.cmbFundedOn.Name = "cmbFundedOn"
        Me.cmbFundedOn.Size = New System.Drawing.Size(100, 21)
        Me.cmbFundedOn.TabIndex = 5
        '
        'chkShown
        '
        Me.chkShown.AutoSize = True
        Me.chkShown.Location = New System.Drawing.Point(250, 14)
        Me.chkShown.Name = "chkShown"
        Me.chkShown.Size = New System.Drawing.Size(120, 17)
        Me.chkShown.TabIndex = 6
        Me.chkShown.Text = "&Include in projection"
        Me.chkShown.UseVisualStyleBackColor = True
        '
        'lblAmounts
        '
        Me.lblAmounts.AutoSize = True
        Me.lblAmounts.Location = New System.Drawing.Point(12, 100)
        Me.lblAmounts.Name = "lblAmounts"
        Me.lblAmounts.Size = New System.Drawing.Size(160, 13)
        Me.lblAmounts.TabIndex = 7
        Me.lblAmounts.Text = "Amount of each get, from its date:"
        '
        'lvwAmounts
        '
        Me.lvwAmounts.FullRowSelect = True
        Me.lvwAmounts.HideSelection = False
        Me.lvwAmounts.MultiSelect = False
        Me.lvwAmounts.View = System.Windows.Forms.View.Details
        Me.lvwAmounts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrDate, Me.chdrAmount, Me.chdrDescription})
        Me.lvwAmounts.Location = New System.Drawing.Point(12, 118)
        Me.lvwAmounts.Name = "lvwAmounts"
        Me.lvwAmounts.Size = New System.Drawing.Size(400, 130)
        Me.lvwAmounts.TabIndex = 8
        '
        'chdrDate
        '
        Me.chdrDate.Text = "From"
        Me.chdrDate.Width = 80
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.Width = 80
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chdrDescription
        '
        Me.chdrDescription.Text = "Description"
        Me.chdrDescription.Width = 220
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 260)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(33, 13)
        Me.lblDate.TabIndex = 9
        Me.lblDate.Text = "&From:"
        '
        'dtpDate
        '
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDate.Location = New System.Drawing.Point(90, 257)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpDate.TabIndex = 10
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 289)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(46, 13)
        Me.lblAmount.TabIndex = 11
        Me.lblAmount.Text = "A&mount:"
        '
        'txtAmount
        '
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.Location = New System.Drawing.Point(90, 286)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtAmount.TabIndex = 12
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 318)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(63, 13)
        Me.lblDescription.TabIndex = 13
        Me.lblDescription.Text = "D&escription:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(90, 315)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(240, 20)
        Me.txtDescription.TabIndex = 14
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(337, 257)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 24)
        Me.btnAdd.TabIndex = 15
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(337, 286)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 24)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "De&lete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(256, 330)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(337, 330)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'F_Setup_Spending_Money
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(424, 364)
        Me.Controls.Add(Me.lblPayWeekday)
        Me.Controls.Add(Me.cmbPayWeekday)
        Me.Controls.Add(Me.lblWeeks)
        Me.Controls.Add(Me.nudWeeks)
        Me.Controls.Add(Me.lblFundedOn)
        Me.Controls.Add(Me.cmbFundedOn)
        Me.Controls.Add(Me.chkShown)
        Me.Controls.Add(Me.lblAmounts)
        Me.Controls.Add(Me.lvwAmounts)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Setup_Spending_Money"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spending Money"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblPayWeekday As System.Windows.Forms.Label
    Friend WithEvents cmbPayWeekday As System.Windows.Forms.ComboBox
    Friend WithEvents lblWeeks As System.Windows.Forms.Label
    Friend WithEvents nudWeeks As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFundedOn As System.Windows.Forms.Label
    Friend WithEvents cmbFundedOn As System.Windows.Forms.ComboBox
    Friend WithEvents chkShown As System.Windows.Forms.CheckBox
    Friend WithEvents lblAmounts As System.Windows.Forms.Label
    Friend WithEvents lvwAmounts As System.Windows.Forms.ListView
    Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
