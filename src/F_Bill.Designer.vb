<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Bill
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
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.cmbCategories = New System.Windows.Forms.ComboBox()
        Me.lblHowPaid = New System.Windows.Forms.Label()
        Me.cmbHowPaid = New System.Windows.Forms.ComboBox()
        Me.cmbCreditCard = New System.Windows.Forms.ComboBox()
        Me.chkShowWhenNoPayments = New System.Windows.Forms.CheckBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.chkShown = New System.Windows.Forms.CheckBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.tabPattern = New System.Windows.Forms.TabControl()
        Me.tabWeekly = New System.Windows.Forms.TabPage()
        Me.tabMonthly = New System.Windows.Forms.TabPage()
        Me.tabYearly = New System.Windows.Forms.TabPage()
        Me.tabUnscheduled = New System.Windows.Forms.TabPage()
        Me.lblWeeklyEvery = New System.Windows.Forms.Label()
        Me.nudWeeklyEveryNWeeks = New System.Windows.Forms.NumericUpDown()
        Me.lblWeeklyWeeks = New System.Windows.Forms.Label()
        Me.rdoWeekly0 = New System.Windows.Forms.RadioButton()
        Me.rdoWeekly1 = New System.Windows.Forms.RadioButton()
        Me.rdoWeekly2 = New System.Windows.Forms.RadioButton()
        Me.rdoWeekly3 = New System.Windows.Forms.RadioButton()
        Me.rdoWeekly4 = New System.Windows.Forms.RadioButton()
        Me.rdoWeekly5 = New System.Windows.Forms.RadioButton()
        Me.rdoWeekly6 = New System.Windows.Forms.RadioButton()
        Me.rdoMonthlyDayInMonth = New System.Windows.Forms.RadioButton()
        Me.cmbMonthlyDayInMonth = New System.Windows.Forms.ComboBox()
        Me.btnMonthlyAddDay = New System.Windows.Forms.Button()
        Me.btnMonthlyRemoveDay = New System.Windows.Forms.Button()
        Me.lvwMonthlyDays = New System.Windows.Forms.ListView()
        Me.rdoMonthlyWorkday = New System.Windows.Forms.RadioButton()
        Me.cmbMonthlyWorkdayInMonth = New System.Windows.Forms.ComboBox()
        Me.rdoMonthlyOrdinal = New System.Windows.Forms.RadioButton()
        Me.cmbMonthlyWeekInMonth = New System.Windows.Forms.ComboBox()
        Me.cmbMonthlyDayOfWeek = New System.Windows.Forms.ComboBox()
        Me.grpMonths = New System.Windows.Forms.GroupBox()
        Me.rdoMonthlyEveryMMonths = New System.Windows.Forms.RadioButton()
        Me.nudMonthlyEveryMMonths = New System.Windows.Forms.NumericUpDown()
        Me.lblMonthlyMonths = New System.Windows.Forms.Label()
        Me.rdoMonthlyInMonths = New System.Windows.Forms.RadioButton()
        Me.chkMonth1 = New System.Windows.Forms.CheckBox()
        Me.chkMonth2 = New System.Windows.Forms.CheckBox()
        Me.chkMonth3 = New System.Windows.Forms.CheckBox()
        Me.chkMonth4 = New System.Windows.Forms.CheckBox()
        Me.chkMonth5 = New System.Windows.Forms.CheckBox()
        Me.chkMonth6 = New System.Windows.Forms.CheckBox()
        Me.chkMonth7 = New System.Windows.Forms.CheckBox()
        Me.chkMonth8 = New System.Windows.Forms.CheckBox()
        Me.chkMonth9 = New System.Windows.Forms.CheckBox()
        Me.chkMonth10 = New System.Windows.Forms.CheckBox()
        Me.chkMonth11 = New System.Windows.Forms.CheckBox()
        Me.chkMonth12 = New System.Windows.Forms.CheckBox()
        Me.rdoYearlyDayInMonth = New System.Windows.Forms.RadioButton()
        Me.cmbYearlyDayInMonth = New System.Windows.Forms.ComboBox()
        Me.rdoYearlyWorkday = New System.Windows.Forms.RadioButton()
        Me.cmbYearlyWorkdayInMonth = New System.Windows.Forms.ComboBox()
        Me.rdoYearlyOrdinal = New System.Windows.Forms.RadioButton()
        Me.cmbYearlyWeekInMonth = New System.Windows.Forms.ComboBox()
        Me.cmbYearlyDayOfWeek = New System.Windows.Forms.ComboBox()
        Me.lblYearlyMonth = New System.Windows.Forms.Label()
        Me.cmbYearlyMonth = New System.Windows.Forms.ComboBox()
        Me.lblYearlyEvery = New System.Windows.Forms.Label()
        Me.nudYearlyEveryYYears = New System.Windows.Forms.NumericUpDown()
        Me.lblYearlyYears = New System.Windows.Forms.Label()
        Me.lblUnscheduled = New System.Windows.Forms.Label()
        Me.grpLifespan = New System.Windows.Forms.GroupBox()
        Me.rdoNoEndDate = New System.Windows.Forms.RadioButton()
        Me.rdoOccurs = New System.Windows.Forms.RadioButton()
        Me.nudOccurs = New System.Windows.Forms.NumericUpDown()
        Me.lblOccurs = New System.Windows.Forms.Label()
        Me.rdoStopDate = New System.Windows.Forms.RadioButton()
        Me.dtpStop = New System.Windows.Forms.DateTimePicker()
        Me.grpWeekend = New System.Windows.Forms.GroupBox()
        Me.lblOnWeekend = New System.Windows.Forms.Label()
        Me.cmbOnWeekend = New System.Windows.Forms.ComboBox()
        Me.lblPaymentLeadTime = New System.Windows.Forms.Label()
        Me.nudPaymentLeadTime = New System.Windows.Forms.NumericUpDown()
        Me.lblHolidays = New System.Windows.Forms.Label()
        Me.clbHolidays = New System.Windows.Forms.CheckedListBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tabPattern.SuspendLayout()
        Me.tabWeekly.SuspendLayout()
        Me.tabMonthly.SuspendLayout()
        Me.tabYearly.SuspendLayout()
        Me.tabUnscheduled.SuspendLayout()
        Me.grpMonths.SuspendLayout()
        Me.grpLifespan.SuspendLayout()
        Me.grpWeekend.SuspendLayout()
        CType(Me.nudWeeklyEveryNWeeks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMonthlyEveryMMonths, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudYearlyEveryYYears, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOccurs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPaymentLeadTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Text = "Name"
        Me.lblName.TabIndex = 0
        Me.lblName.Name = "lblName"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(110, 12)
        Me.txtName.Size = New System.Drawing.Size(250, 20)
        Me.txtName.MaxLength = 50
        Me.txtName.TabIndex = 1
        Me.txtName.Name = "txtName"
        '
        'chkShown
        '
        Me.chkShown.AutoSize = True
        Me.chkShown.Location = New System.Drawing.Point(380, 14)
        Me.chkShown.Text = "Include in the projection"
        Me.chkShown.Checked = True
        Me.chkShown.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShown.TabIndex = 2
        Me.chkShown.Name = "chkShown"
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 47)
        Me.lblAmount.Text = "Normal amount"
        Me.lblAmount.TabIndex = 3
        Me.lblAmount.Name = "lblAmount"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(110, 44)
        Me.txtAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.TabIndex = 4
        Me.txtAmount.Name = "txtAmount"
        '
        '
        '
        '
        '
        '
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(12, 82)
        Me.lblStart.Text = "Start date"
        Me.lblStart.TabIndex = 6
        Me.lblStart.Name = "lblStart"
        '
        'dtpStart
        '
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStart.Location = New System.Drawing.Point(110, 79)
        Me.dtpStart.Size = New System.Drawing.Size(100, 20)
        Me.dtpStart.TabIndex = 7
        Me.dtpStart.Name = "dtpStart"
        '
        'tabPattern
        '
        Me.tabPattern.Controls.Add(Me.tabWeekly)
        Me.tabPattern.Controls.Add(Me.tabMonthly)
        Me.tabPattern.Controls.Add(Me.tabYearly)
        Me.tabPattern.Controls.Add(Me.tabUnscheduled)
        Me.tabPattern.Location = New System.Drawing.Point(12, 110)
        Me.tabPattern.Size = New System.Drawing.Size(590, 230)
        Me.tabPattern.TabIndex = 8
        Me.tabPattern.Name = "tabPattern"
        '
        '
        '
        'tabWeekly
        '
        Me.tabWeekly.Controls.Add(Me.lblWeeklyEvery)
        Me.tabWeekly.Controls.Add(Me.nudWeeklyEveryNWeeks)
        Me.tabWeekly.Controls.Add(Me.lblWeeklyWeeks)
        Me.tabWeekly.Controls.Add(Me.rdoWeekly0)
        Me.tabWeekly.Controls.Add(Me.rdoWeekly1)
        Me.tabWeekly.Controls.Add(Me.rdoWeekly2)
        Me.tabWeekly.Controls.Add(Me.rdoWeekly3)
        Me.tabWeekly.Controls.Add(Me.rdoWeekly4)
        Me.tabWeekly.Controls.Add(Me.rdoWeekly5)
        Me.tabWeekly.Controls.Add(Me.rdoWeekly6)
        Me.tabWeekly.Location = New System.Drawing.Point(4, 22)
        Me.tabWeekly.Size = New System.Drawing.Size(582, 204)
        Me.tabWeekly.Text = "Weekly"
        Me.tabWeekly.UseVisualStyleBackColor = True
        Me.tabWeekly.Padding = New System.Windows.Forms.Padding(3)
        Me.tabWeekly.Name = "tabWeekly"
        '
        'tabMonthly
        '
        Me.tabMonthly.Controls.Add(Me.rdoMonthlyDayInMonth)
        Me.tabMonthly.Controls.Add(Me.cmbMonthlyDayInMonth)
        Me.tabMonthly.Controls.Add(Me.btnMonthlyAddDay)
        Me.tabMonthly.Controls.Add(Me.btnMonthlyRemoveDay)
        Me.tabMonthly.Controls.Add(Me.lvwMonthlyDays)
        Me.tabMonthly.Controls.Add(Me.rdoMonthlyWorkday)
        Me.tabMonthly.Controls.Add(Me.cmbMonthlyWorkdayInMonth)
        Me.tabMonthly.Controls.Add(Me.rdoMonthlyOrdinal)
        Me.tabMonthly.Controls.Add(Me.cmbMonthlyWeekInMonth)
        Me.tabMonthly.Controls.Add(Me.cmbMonthlyDayOfWeek)
        Me.tabMonthly.Controls.Add(Me.grpMonths)
        Me.tabMonthly.Location = New System.Drawing.Point(4, 22)
        Me.tabMonthly.Size = New System.Drawing.Size(582, 204)
        Me.tabMonthly.Text = "Monthly"
        Me.tabMonthly.UseVisualStyleBackColor = True
        Me.tabMonthly.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMonthly.Name = "tabMonthly"
        '
        'tabYearly
        '
        Me.tabYearly.Controls.Add(Me.rdoYearlyDayInMonth)
        Me.tabYearly.Controls.Add(Me.cmbYearlyDayInMonth)
        Me.tabYearly.Controls.Add(Me.rdoYearlyWorkday)
        Me.tabYearly.Controls.Add(Me.cmbYearlyWorkdayInMonth)
        Me.tabYearly.Controls.Add(Me.rdoYearlyOrdinal)
        Me.tabYearly.Controls.Add(Me.cmbYearlyWeekInMonth)
        Me.tabYearly.Controls.Add(Me.cmbYearlyDayOfWeek)
        Me.tabYearly.Controls.Add(Me.lblYearlyMonth)
        Me.tabYearly.Controls.Add(Me.cmbYearlyMonth)
        Me.tabYearly.Controls.Add(Me.lblYearlyEvery)
        Me.tabYearly.Controls.Add(Me.nudYearlyEveryYYears)
        Me.tabYearly.Controls.Add(Me.lblYearlyYears)
        Me.tabYearly.Location = New System.Drawing.Point(4, 22)
        Me.tabYearly.Size = New System.Drawing.Size(582, 204)
        Me.tabYearly.Text = "Yearly"
        Me.tabYearly.UseVisualStyleBackColor = True
        Me.tabYearly.Padding = New System.Windows.Forms.Padding(3)
        Me.tabYearly.Name = "tabYearly"
        '
        'tabUnscheduled
        '
        Me.tabUnscheduled.Controls.Add(Me.lblUnscheduled)
        Me.tabUnscheduled.Location = New System.Drawing.Point(4, 22)
        Me.tabUnscheduled.Size = New System.Drawing.Size(582, 204)
        Me.tabUnscheduled.Text = "Unscheduled"
        Me.tabUnscheduled.UseVisualStyleBackColor = True
        Me.tabUnscheduled.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUnscheduled.Name = "tabUnscheduled"
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        'lblWeeklyEvery
        '
        Me.lblWeeklyEvery.AutoSize = True
        Me.lblWeeklyEvery.Location = New System.Drawing.Point(10, 16)
        Me.lblWeeklyEvery.Text = "Every"
        Me.lblWeeklyEvery.TabIndex = 0
        Me.lblWeeklyEvery.Name = "lblWeeklyEvery"
        '
        'nudWeeklyEveryNWeeks
        '
        Me.nudWeeklyEveryNWeeks.Location = New System.Drawing.Point(80, 13)
        Me.nudWeeklyEveryNWeeks.Size = New System.Drawing.Size(50, 20)
        Me.nudWeeklyEveryNWeeks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWeeklyEveryNWeeks.Maximum = New Decimal(New Integer() {52, 0, 0, 0})
        Me.nudWeeklyEveryNWeeks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWeeklyEveryNWeeks.TabIndex = 1
        Me.nudWeeklyEveryNWeeks.Name = "nudWeeklyEveryNWeeks"
        '
        'lblWeeklyWeeks
        '
        Me.lblWeeklyWeeks.AutoSize = True
        Me.lblWeeklyWeeks.Location = New System.Drawing.Point(136, 16)
        Me.lblWeeklyWeeks.Text = "week(s) on"
        Me.lblWeeklyWeeks.TabIndex = 2
        Me.lblWeeklyWeeks.Name = "lblWeeklyWeeks"
        '
        'rdoWeekly0
        '
        Me.rdoWeekly0.AutoSize = True
        Me.rdoWeekly0.Location = New System.Drawing.Point(30, 50)
        Me.rdoWeekly0.Size = New System.Drawing.Size(76, 17)
        Me.rdoWeekly0.Text = "Day0"
        Me.rdoWeekly0.TabIndex = 10
        Me.rdoWeekly0.Name = "rdoWeekly0"
        '
        'rdoWeekly1
        '
        Me.rdoWeekly1.AutoSize = True
        Me.rdoWeekly1.Location = New System.Drawing.Point(108, 50)
        Me.rdoWeekly1.Size = New System.Drawing.Size(76, 17)
        Me.rdoWeekly1.Text = "Day1"
        Me.rdoWeekly1.TabIndex = 11
        Me.rdoWeekly1.Name = "rdoWeekly1"
        '
        'rdoWeekly2
        '
        Me.rdoWeekly2.AutoSize = True
        Me.rdoWeekly2.Location = New System.Drawing.Point(186, 50)
        Me.rdoWeekly2.Size = New System.Drawing.Size(76, 17)
        Me.rdoWeekly2.Text = "Day2"
        Me.rdoWeekly2.TabIndex = 12
        Me.rdoWeekly2.Name = "rdoWeekly2"
        '
        'rdoWeekly3
        '
        Me.rdoWeekly3.AutoSize = True
        Me.rdoWeekly3.Location = New System.Drawing.Point(264, 50)
        Me.rdoWeekly3.Size = New System.Drawing.Size(76, 17)
        Me.rdoWeekly3.Text = "Day3"
        Me.rdoWeekly3.TabIndex = 13
        Me.rdoWeekly3.Name = "rdoWeekly3"
        '
        'rdoWeekly4
        '
        Me.rdoWeekly4.AutoSize = True
        Me.rdoWeekly4.Location = New System.Drawing.Point(342, 50)
        Me.rdoWeekly4.Size = New System.Drawing.Size(76, 17)
        Me.rdoWeekly4.Text = "Day4"
        Me.rdoWeekly4.TabIndex = 14
        Me.rdoWeekly4.Name = "rdoWeekly4"
        '
        'rdoWeekly5
        '
        Me.rdoWeekly5.AutoSize = True
        Me.rdoWeekly5.Location = New System.Drawing.Point(420, 50)
        Me.rdoWeekly5.Size = New System.Drawing.Size(76, 17)
        Me.rdoWeekly5.Text = "Day5"
        Me.rdoWeekly5.TabIndex = 15
        Me.rdoWeekly5.Checked = True
        Me.rdoWeekly5.TabStop = True
        Me.rdoWeekly5.Name = "rdoWeekly5"
        '
        'rdoWeekly6
        '
        Me.rdoWeekly6.AutoSize = True
        Me.rdoWeekly6.Location = New System.Drawing.Point(498, 50)
        Me.rdoWeekly6.Size = New System.Drawing.Size(76, 17)
        Me.rdoWeekly6.Text = "Day6"
        Me.rdoWeekly6.TabIndex = 16
        Me.rdoWeekly6.Name = "rdoWeekly6"
        '
        'rdoMonthlyDayInMonth
        '
        Me.rdoMonthlyDayInMonth.AutoSize = True
        Me.rdoMonthlyDayInMonth.Location = New System.Drawing.Point(10, 12)
        Me.rdoMonthlyDayInMonth.Size = New System.Drawing.Size(96, 17)
        Me.rdoMonthlyDayInMonth.Text = "Day(s)"
        Me.rdoMonthlyDayInMonth.Checked = True
        Me.rdoMonthlyDayInMonth.TabIndex = 0
        Me.rdoMonthlyDayInMonth.TabStop = True
        Me.rdoMonthlyDayInMonth.Name = "rdoMonthlyDayInMonth"
        '
        'cmbMonthlyDayInMonth
        '
        Me.cmbMonthlyDayInMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonthlyDayInMonth.Location = New System.Drawing.Point(110, 10)
        Me.cmbMonthlyDayInMonth.Size = New System.Drawing.Size(70, 21)
        Me.cmbMonthlyDayInMonth.TabIndex = 1
        Me.cmbMonthlyDayInMonth.Name = "cmbMonthlyDayInMonth"
        '
        'btnMonthlyAddDay
        '
        Me.btnMonthlyAddDay.Location = New System.Drawing.Point(186, 9)
        Me.btnMonthlyAddDay.Size = New System.Drawing.Size(60, 23)
        Me.btnMonthlyAddDay.Text = "Add"
        Me.btnMonthlyAddDay.TabIndex = 2
        Me.btnMonthlyAddDay.UseVisualStyleBackColor = True
        Me.btnMonthlyAddDay.Name = "btnMonthlyAddDay"
        '
        'btnMonthlyRemoveDay
        '
        Me.btnMonthlyRemoveDay.Location = New System.Drawing.Point(252, 9)
        Me.btnMonthlyRemoveDay.Size = New System.Drawing.Size(60, 23)
        Me.btnMonthlyRemoveDay.Text = "Remove"
        Me.btnMonthlyRemoveDay.TabIndex = 3
        Me.btnMonthlyRemoveDay.UseVisualStyleBackColor = True
        Me.btnMonthlyRemoveDay.Name = "btnMonthlyRemoveDay"
        '
        'lvwMonthlyDays
        '
        Me.lvwMonthlyDays.Location = New System.Drawing.Point(320, 10)
        Me.lvwMonthlyDays.Size = New System.Drawing.Size(250, 22)
        Me.lvwMonthlyDays.View = System.Windows.Forms.View.List
        Me.lvwMonthlyDays.HideSelection = False
        Me.lvwMonthlyDays.MultiSelect = False
        Me.lvwMonthlyDays.TabIndex = 4
        Me.lvwMonthlyDays.UseCompatibleStateImageBehavior = False
        Me.lvwMonthlyDays.Name = "lvwMonthlyDays"
        '
        'rdoMonthlyWorkday
        '
        Me.rdoMonthlyWorkday.AutoSize = True
        Me.rdoMonthlyWorkday.Location = New System.Drawing.Point(10, 44)
        Me.rdoMonthlyWorkday.Size = New System.Drawing.Size(96, 17)
        Me.rdoMonthlyWorkday.Text = "Workday"
        Me.rdoMonthlyWorkday.TabIndex = 5
        Me.rdoMonthlyWorkday.Name = "rdoMonthlyWorkday"
        '
        'cmbMonthlyWorkdayInMonth
        '
        Me.cmbMonthlyWorkdayInMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonthlyWorkdayInMonth.Location = New System.Drawing.Point(110, 42)
        Me.cmbMonthlyWorkdayInMonth.Size = New System.Drawing.Size(70, 21)
        Me.cmbMonthlyWorkdayInMonth.TabIndex = 6
        Me.cmbMonthlyWorkdayInMonth.Name = "cmbMonthlyWorkdayInMonth"
        '
        'rdoMonthlyOrdinal
        '
        Me.rdoMonthlyOrdinal.AutoSize = True
        Me.rdoMonthlyOrdinal.Location = New System.Drawing.Point(10, 76)
        Me.rdoMonthlyOrdinal.Size = New System.Drawing.Size(96, 17)
        Me.rdoMonthlyOrdinal.Text = "The"
        Me.rdoMonthlyOrdinal.TabIndex = 7
        Me.rdoMonthlyOrdinal.Name = "rdoMonthlyOrdinal"
        '
        'cmbMonthlyWeekInMonth
        '
        Me.cmbMonthlyWeekInMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonthlyWeekInMonth.Location = New System.Drawing.Point(110, 74)
        Me.cmbMonthlyWeekInMonth.Size = New System.Drawing.Size(70, 21)
        Me.cmbMonthlyWeekInMonth.TabIndex = 8
        Me.cmbMonthlyWeekInMonth.Name = "cmbMonthlyWeekInMonth"
        '
        'cmbMonthlyDayOfWeek
        '
        Me.cmbMonthlyDayOfWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonthlyDayOfWeek.Location = New System.Drawing.Point(186, 74)
        Me.cmbMonthlyDayOfWeek.Size = New System.Drawing.Size(100, 21)
        Me.cmbMonthlyDayOfWeek.TabIndex = 9
        Me.cmbMonthlyDayOfWeek.Name = "cmbMonthlyDayOfWeek"
        '
        'grpMonths
        '
        Me.grpMonths.Controls.Add(Me.rdoMonthlyEveryMMonths)
        Me.grpMonths.Controls.Add(Me.nudMonthlyEveryMMonths)
        Me.grpMonths.Controls.Add(Me.lblMonthlyMonths)
        Me.grpMonths.Controls.Add(Me.rdoMonthlyInMonths)
        Me.grpMonths.Controls.Add(Me.chkMonth1)
        Me.grpMonths.Controls.Add(Me.chkMonth2)
        Me.grpMonths.Controls.Add(Me.chkMonth3)
        Me.grpMonths.Controls.Add(Me.chkMonth4)
        Me.grpMonths.Controls.Add(Me.chkMonth5)
        Me.grpMonths.Controls.Add(Me.chkMonth6)
        Me.grpMonths.Controls.Add(Me.chkMonth7)
        Me.grpMonths.Controls.Add(Me.chkMonth8)
        Me.grpMonths.Controls.Add(Me.chkMonth9)
        Me.grpMonths.Controls.Add(Me.chkMonth10)
        Me.grpMonths.Controls.Add(Me.chkMonth11)
        Me.grpMonths.Controls.Add(Me.chkMonth12)
        Me.grpMonths.Location = New System.Drawing.Point(6, 104)
        Me.grpMonths.Size = New System.Drawing.Size(570, 94)
        Me.grpMonths.Text = "Months"
        Me.grpMonths.TabIndex = 10
        Me.grpMonths.Name = "grpMonths"
        '
        'rdoMonthlyEveryMMonths
        '
        Me.rdoMonthlyEveryMMonths.AutoSize = True
        Me.rdoMonthlyEveryMMonths.Location = New System.Drawing.Point(10, 18)
        Me.rdoMonthlyEveryMMonths.Size = New System.Drawing.Size(52, 17)
        Me.rdoMonthlyEveryMMonths.Text = "Every"
        Me.rdoMonthlyEveryMMonths.Checked = True
        Me.rdoMonthlyEveryMMonths.TabIndex = 0
        Me.rdoMonthlyEveryMMonths.TabStop = True
        Me.rdoMonthlyEveryMMonths.Name = "rdoMonthlyEveryMMonths"
        '
        'nudMonthlyEveryMMonths
        '
        Me.nudMonthlyEveryMMonths.Location = New System.Drawing.Point(70, 16)
        Me.nudMonthlyEveryMMonths.Size = New System.Drawing.Size(50, 20)
        Me.nudMonthlyEveryMMonths.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMonthlyEveryMMonths.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudMonthlyEveryMMonths.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMonthlyEveryMMonths.TabIndex = 1
        Me.nudMonthlyEveryMMonths.Name = "nudMonthlyEveryMMonths"
        '
        'lblMonthlyMonths
        '
        Me.lblMonthlyMonths.AutoSize = True
        Me.lblMonthlyMonths.Location = New System.Drawing.Point(126, 19)
        Me.lblMonthlyMonths.Text = "month(s)"
        Me.lblMonthlyMonths.TabIndex = 2
        Me.lblMonthlyMonths.Name = "lblMonthlyMonths"
        '
        'rdoMonthlyInMonths
        '
        Me.rdoMonthlyInMonths.AutoSize = True
        Me.rdoMonthlyInMonths.Location = New System.Drawing.Point(200, 18)
        Me.rdoMonthlyInMonths.Text = "In these months"
        Me.rdoMonthlyInMonths.TabIndex = 3
        Me.rdoMonthlyInMonths.Name = "rdoMonthlyInMonths"
        '
        'chkMonth1
        '
        Me.chkMonth1.AutoSize = True
        Me.chkMonth1.Location = New System.Drawing.Point(10, 44)
        Me.chkMonth1.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth1.Text = "Month1"
        Me.chkMonth1.TabIndex = 20
        Me.chkMonth1.Name = "chkMonth1"
        '
        'chkMonth2
        '
        Me.chkMonth2.AutoSize = True
        Me.chkMonth2.Location = New System.Drawing.Point(103, 44)
        Me.chkMonth2.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth2.Text = "Month2"
        Me.chkMonth2.TabIndex = 21
        Me.chkMonth2.Name = "chkMonth2"
        '
        'chkMonth3
        '
        Me.chkMonth3.AutoSize = True
        Me.chkMonth3.Location = New System.Drawing.Point(196, 44)
        Me.chkMonth3.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth3.Text = "Month3"
        Me.chkMonth3.TabIndex = 22
        Me.chkMonth3.Name = "chkMonth3"
        '
        'chkMonth4
        '
        Me.chkMonth4.AutoSize = True
        Me.chkMonth4.Location = New System.Drawing.Point(289, 44)
        Me.chkMonth4.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth4.Text = "Month4"
        Me.chkMonth4.TabIndex = 23
        Me.chkMonth4.Name = "chkMonth4"
        '
        'chkMonth5
        '
        Me.chkMonth5.AutoSize = True
        Me.chkMonth5.Location = New System.Drawing.Point(382, 44)
        Me.chkMonth5.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth5.Text = "Month5"
        Me.chkMonth5.TabIndex = 24
        Me.chkMonth5.Name = "chkMonth5"
        '
        'chkMonth6
        '
        Me.chkMonth6.AutoSize = True
        Me.chkMonth6.Location = New System.Drawing.Point(475, 44)
        Me.chkMonth6.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth6.Text = "Month6"
        Me.chkMonth6.TabIndex = 25
        Me.chkMonth6.Name = "chkMonth6"
        '
        'chkMonth7
        '
        Me.chkMonth7.AutoSize = True
        Me.chkMonth7.Location = New System.Drawing.Point(10, 68)
        Me.chkMonth7.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth7.Text = "Month7"
        Me.chkMonth7.TabIndex = 26
        Me.chkMonth7.Name = "chkMonth7"
        '
        'chkMonth8
        '
        Me.chkMonth8.AutoSize = True
        Me.chkMonth8.Location = New System.Drawing.Point(103, 68)
        Me.chkMonth8.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth8.Text = "Month8"
        Me.chkMonth8.TabIndex = 27
        Me.chkMonth8.Name = "chkMonth8"
        '
        'chkMonth9
        '
        Me.chkMonth9.AutoSize = True
        Me.chkMonth9.Location = New System.Drawing.Point(196, 68)
        Me.chkMonth9.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth9.Text = "Month9"
        Me.chkMonth9.TabIndex = 28
        Me.chkMonth9.Name = "chkMonth9"
        '
        'chkMonth10
        '
        Me.chkMonth10.AutoSize = True
        Me.chkMonth10.Location = New System.Drawing.Point(289, 68)
        Me.chkMonth10.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth10.Text = "Month10"
        Me.chkMonth10.TabIndex = 29
        Me.chkMonth10.Name = "chkMonth10"
        '
        'chkMonth11
        '
        Me.chkMonth11.AutoSize = True
        Me.chkMonth11.Location = New System.Drawing.Point(382, 68)
        Me.chkMonth11.Size = New System.Drawing.Size(88, 17)
        Me.chkMonth11.Text = "Month11"
        Me.chkMonth11.TabIndex = 30
        Me.chkMonth11.Name = "chkMonth11"
        '
        'chkMonth12
        '
        Me.chkMonth12.AutoSize = True
        Me.chkMonth12.Location = New System.Drawing.Point(475, 68)
        Me.chkMonth12.Text = "Month12"
        Me.chkMonth12.TabIndex = 31
        Me.chkMonth12.Name = "chkMonth12"
        '
        'rdoYearlyDayInMonth
        '
        Me.rdoYearlyDayInMonth.AutoSize = True
        Me.rdoYearlyDayInMonth.Location = New System.Drawing.Point(10, 12)
        Me.rdoYearlyDayInMonth.Size = New System.Drawing.Size(96, 17)
        Me.rdoYearlyDayInMonth.Text = "Day"
        Me.rdoYearlyDayInMonth.Checked = True
        Me.rdoYearlyDayInMonth.TabIndex = 0
        Me.rdoYearlyDayInMonth.TabStop = True
        Me.rdoYearlyDayInMonth.Name = "rdoYearlyDayInMonth"
        '
        'cmbYearlyDayInMonth
        '
        Me.cmbYearlyDayInMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYearlyDayInMonth.Location = New System.Drawing.Point(110, 10)
        Me.cmbYearlyDayInMonth.Size = New System.Drawing.Size(70, 21)
        Me.cmbYearlyDayInMonth.TabIndex = 1
        Me.cmbYearlyDayInMonth.Name = "cmbYearlyDayInMonth"
        '
        'rdoYearlyWorkday
        '
        Me.rdoYearlyWorkday.AutoSize = True
        Me.rdoYearlyWorkday.Location = New System.Drawing.Point(10, 44)
        Me.rdoYearlyWorkday.Size = New System.Drawing.Size(96, 17)
        Me.rdoYearlyWorkday.Text = "Workday"
        Me.rdoYearlyWorkday.TabIndex = 2
        Me.rdoYearlyWorkday.Name = "rdoYearlyWorkday"
        '
        'cmbYearlyWorkdayInMonth
        '
        Me.cmbYearlyWorkdayInMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYearlyWorkdayInMonth.Location = New System.Drawing.Point(110, 42)
        Me.cmbYearlyWorkdayInMonth.Size = New System.Drawing.Size(70, 21)
        Me.cmbYearlyWorkdayInMonth.TabIndex = 3
        Me.cmbYearlyWorkdayInMonth.Name = "cmbYearlyWorkdayInMonth"
        '
        'rdoYearlyOrdinal
        '
        Me.rdoYearlyOrdinal.AutoSize = True
        Me.rdoYearlyOrdinal.Location = New System.Drawing.Point(10, 76)
        Me.rdoYearlyOrdinal.Size = New System.Drawing.Size(96, 17)
        Me.rdoYearlyOrdinal.Text = "The"
        Me.rdoYearlyOrdinal.TabIndex = 4
        Me.rdoYearlyOrdinal.Name = "rdoYearlyOrdinal"
        '
        'cmbYearlyWeekInMonth
        '
        Me.cmbYearlyWeekInMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYearlyWeekInMonth.Location = New System.Drawing.Point(110, 74)
        Me.cmbYearlyWeekInMonth.Size = New System.Drawing.Size(70, 21)
        Me.cmbYearlyWeekInMonth.TabIndex = 5
        Me.cmbYearlyWeekInMonth.Name = "cmbYearlyWeekInMonth"
        '
        'cmbYearlyDayOfWeek
        '
        Me.cmbYearlyDayOfWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYearlyDayOfWeek.Location = New System.Drawing.Point(186, 74)
        Me.cmbYearlyDayOfWeek.Size = New System.Drawing.Size(100, 21)
        Me.cmbYearlyDayOfWeek.TabIndex = 6
        Me.cmbYearlyDayOfWeek.Name = "cmbYearlyDayOfWeek"
        '
        'lblYearlyMonth
        '
        Me.lblYearlyMonth.AutoSize = True
        Me.lblYearlyMonth.Location = New System.Drawing.Point(10, 111)
        Me.lblYearlyMonth.Text = "of"
        Me.lblYearlyMonth.TabIndex = 7
        Me.lblYearlyMonth.Name = "lblYearlyMonth"
        '
        'cmbYearlyMonth
        '
        Me.cmbYearlyMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYearlyMonth.Location = New System.Drawing.Point(110, 108)
        Me.cmbYearlyMonth.Size = New System.Drawing.Size(100, 21)
        Me.cmbYearlyMonth.TabIndex = 8
        Me.cmbYearlyMonth.Name = "cmbYearlyMonth"
        '
        'lblYearlyEvery
        '
        Me.lblYearlyEvery.AutoSize = True
        Me.lblYearlyEvery.Location = New System.Drawing.Point(10, 143)
        Me.lblYearlyEvery.Text = "every"
        Me.lblYearlyEvery.TabIndex = 9
        Me.lblYearlyEvery.Name = "lblYearlyEvery"
        '
        'nudYearlyEveryYYears
        '
        Me.nudYearlyEveryYYears.Location = New System.Drawing.Point(110, 140)
        Me.nudYearlyEveryYYears.Size = New System.Drawing.Size(50, 20)
        Me.nudYearlyEveryYYears.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudYearlyEveryYYears.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudYearlyEveryYYears.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudYearlyEveryYYears.TabIndex = 10
        Me.nudYearlyEveryYYears.Name = "nudYearlyEveryYYears"
        '
        'lblYearlyYears
        '
        Me.lblYearlyYears.AutoSize = True
        Me.lblYearlyYears.Location = New System.Drawing.Point(166, 143)
        Me.lblYearlyYears.Text = "year(s)"
        Me.lblYearlyYears.TabIndex = 11
        Me.lblYearlyYears.Name = "lblYearlyYears"
        '
        'lblUnscheduled
        '
        Me.lblUnscheduled.Location = New System.Drawing.Point(10, 15)
        Me.lblUnscheduled.Size = New System.Drawing.Size(560, 60)
        Me.lblUnscheduled.Text = "An unscheduled bill has no schedule. Click OK, then enter each payment with its date and amount."
        Me.lblUnscheduled.TabIndex = 0
        Me.lblUnscheduled.Name = "lblUnscheduled"
        '
        'grpLifespan
        '
        Me.grpLifespan.Controls.Add(Me.rdoNoEndDate)
        Me.grpLifespan.Controls.Add(Me.rdoOccurs)
        Me.grpLifespan.Controls.Add(Me.nudOccurs)
        Me.grpLifespan.Controls.Add(Me.lblOccurs)
        Me.grpLifespan.Controls.Add(Me.rdoStopDate)
        Me.grpLifespan.Controls.Add(Me.dtpStop)
        Me.grpLifespan.Location = New System.Drawing.Point(12, 345)
        Me.grpLifespan.Size = New System.Drawing.Size(290, 95)
        Me.grpLifespan.Text = "Ends"
        Me.grpLifespan.TabIndex = 9
        Me.grpLifespan.Name = "grpLifespan"
        '
        'rdoNoEndDate
        '
        Me.rdoNoEndDate.AutoSize = True
        Me.rdoNoEndDate.Location = New System.Drawing.Point(10, 18)
        Me.rdoNoEndDate.Text = "No end date"
        Me.rdoNoEndDate.Checked = True
        Me.rdoNoEndDate.TabIndex = 0
        Me.rdoNoEndDate.TabStop = True
        Me.rdoNoEndDate.Name = "rdoNoEndDate"
        '
        'rdoOccurs
        '
        Me.rdoOccurs.AutoSize = True
        Me.rdoOccurs.Location = New System.Drawing.Point(10, 42)
        Me.rdoOccurs.Size = New System.Drawing.Size(52, 17)
        Me.rdoOccurs.Text = "After"
        Me.rdoOccurs.TabIndex = 1
        Me.rdoOccurs.Name = "rdoOccurs"
        '
        'nudOccurs
        '
        Me.nudOccurs.Location = New System.Drawing.Point(80, 40)
        Me.nudOccurs.Size = New System.Drawing.Size(60, 20)
        Me.nudOccurs.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOccurs.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudOccurs.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOccurs.TabIndex = 2
        Me.nudOccurs.Name = "nudOccurs"
        '
        'lblOccurs
        '
        Me.lblOccurs.AutoSize = True
        Me.lblOccurs.Location = New System.Drawing.Point(146, 43)
        Me.lblOccurs.Text = "payments"
        Me.lblOccurs.TabIndex = 3
        Me.lblOccurs.Name = "lblOccurs"
        '
        'rdoStopDate
        '
        Me.rdoStopDate.AutoSize = True
        Me.rdoStopDate.Location = New System.Drawing.Point(10, 68)
        Me.rdoStopDate.Size = New System.Drawing.Size(68, 17)
        Me.rdoStopDate.Text = "Stop date"
        Me.rdoStopDate.TabIndex = 4
        Me.rdoStopDate.Name = "rdoStopDate"
        '
        'dtpStop
        '
        Me.dtpStop.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStop.Location = New System.Drawing.Point(80, 65)
        Me.dtpStop.Size = New System.Drawing.Size(100, 20)
        Me.dtpStop.TabIndex = 5
        Me.dtpStop.Name = "dtpStop"
        '
        'grpWeekend
        '
        Me.grpWeekend.Controls.Add(Me.lblOnWeekend)
        Me.grpWeekend.Controls.Add(Me.cmbOnWeekend)
        Me.grpWeekend.Controls.Add(Me.lblPaymentLeadTime)
        Me.grpWeekend.Controls.Add(Me.nudPaymentLeadTime)
        Me.grpWeekend.Location = New System.Drawing.Point(310, 345)
        Me.grpWeekend.Size = New System.Drawing.Size(292, 95)
        Me.grpWeekend.Text = "Weekends and holidays"
        Me.grpWeekend.TabIndex = 10
        Me.grpWeekend.Name = "grpWeekend"
        '
        'lblOnWeekend
        '
        Me.lblOnWeekend.AutoSize = True
        Me.lblOnWeekend.Location = New System.Drawing.Point(10, 22)
        Me.lblOnWeekend.Text = "Paid"
        Me.lblOnWeekend.TabIndex = 0
        Me.lblOnWeekend.Name = "lblOnWeekend"
        '
        'cmbOnWeekend
        '
        Me.cmbOnWeekend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOnWeekend.Location = New System.Drawing.Point(110, 19)
        Me.cmbOnWeekend.Size = New System.Drawing.Size(170, 21)
        Me.cmbOnWeekend.TabIndex = 1
        Me.cmbOnWeekend.Name = "cmbOnWeekend"
        '
        'lblPaymentLeadTime
        '
        Me.lblPaymentLeadTime.AutoSize = True
        Me.lblPaymentLeadTime.Location = New System.Drawing.Point(10, 55)
        Me.lblPaymentLeadTime.Text = "Pay days early"
        Me.lblPaymentLeadTime.TabIndex = 2
        Me.lblPaymentLeadTime.Name = "lblPaymentLeadTime"
        '
        'nudPaymentLeadTime
        '
        Me.nudPaymentLeadTime.Location = New System.Drawing.Point(110, 52)
        Me.nudPaymentLeadTime.Size = New System.Drawing.Size(50, 20)
        Me.nudPaymentLeadTime.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPaymentLeadTime.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudPaymentLeadTime.TabIndex = 3
        Me.nudPaymentLeadTime.Name = "nudPaymentLeadTime"
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        'lblHolidays
        '
        Me.lblHolidays.AutoSize = True
        Me.lblHolidays.Location = New System.Drawing.Point(310, 445)
        Me.lblHolidays.Text = "Holidays"
        Me.lblHolidays.TabIndex = 12
        Me.lblHolidays.Name = "lblHolidays"
        '
        'clbHolidays
        '
        Me.clbHolidays.CheckOnClick = True
        Me.clbHolidays.Location = New System.Drawing.Point(310, 462)
        Me.clbHolidays.Size = New System.Drawing.Size(292, 64)
        Me.clbHolidays.TabIndex = 13
        Me.clbHolidays.Name = "clbHolidays"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(446, 535)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        Me.btnOK.TabIndex = 14
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(527, 535)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Location = New System.Drawing.Point(230, 47)
        Me.lblCategory.Text = "Category"
        Me.lblCategory.TabIndex = 40
        Me.lblCategory.Name = "lblCategory"
        '
        'cmbCategories
        '
        Me.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategories.Location = New System.Drawing.Point(300, 44)
        Me.cmbCategories.Size = New System.Drawing.Size(200, 21)
        Me.cmbCategories.TabIndex = 41
        Me.cmbCategories.Name = "cmbCategories"
        '
        'lblHowPaid
        '
        Me.lblHowPaid.AutoSize = True
        Me.lblHowPaid.Location = New System.Drawing.Point(230, 82)
        Me.lblHowPaid.Text = "How paid"
        Me.lblHowPaid.TabIndex = 42
        Me.lblHowPaid.Name = "lblHowPaid"
        '
        'cmbHowPaid
        '
        Me.cmbHowPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHowPaid.Location = New System.Drawing.Point(300, 79)
        Me.cmbHowPaid.Size = New System.Drawing.Size(140, 21)
        Me.cmbHowPaid.TabIndex = 43
        Me.cmbHowPaid.Name = "cmbHowPaid"
        '
        'cmbCreditCard
        '
        Me.cmbCreditCard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCreditCard.Location = New System.Drawing.Point(450, 79)
        Me.cmbCreditCard.Size = New System.Drawing.Size(152, 21)
        Me.cmbCreditCard.TabIndex = 44
        Me.cmbCreditCard.Name = "cmbCreditCard"
        '
        'chkShowWhenNoPayments
        '
        Me.chkShowWhenNoPayments.AutoSize = True
        Me.chkShowWhenNoPayments.Location = New System.Drawing.Point(12, 450)
        Me.chkShowWhenNoPayments.Text = "Show when no payment is due"
        Me.chkShowWhenNoPayments.TabIndex = 45
        Me.chkShowWhenNoPayments.Name = "chkShowWhenNoPayments"
        '
        'F_Bill
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(614, 570)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.chkShown)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.dtpStart)
        Me.Controls.Add(Me.tabPattern)
        Me.Controls.Add(Me.grpLifespan)
        Me.Controls.Add(Me.grpWeekend)
        Me.Controls.Add(Me.lblHolidays)
        Me.Controls.Add(Me.clbHolidays)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.cmbCategories)
        Me.Controls.Add(Me.lblHowPaid)
        Me.Controls.Add(Me.cmbHowPaid)
        Me.Controls.Add(Me.cmbCreditCard)
        Me.Controls.Add(Me.chkShowWhenNoPayments)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Bill"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bill"

        CType(Me.nudWeeklyEveryNWeeks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMonthlyEveryMMonths, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudYearlyEveryYYears, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOccurs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPaymentLeadTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPattern.ResumeLayout(False)
        Me.tabPattern.PerformLayout()
        Me.tabWeekly.ResumeLayout(False)
        Me.tabWeekly.PerformLayout()
        Me.tabMonthly.ResumeLayout(False)
        Me.tabMonthly.PerformLayout()
        Me.tabYearly.ResumeLayout(False)
        Me.tabYearly.PerformLayout()
        Me.tabUnscheduled.ResumeLayout(False)
        Me.tabUnscheduled.PerformLayout()
        Me.grpMonths.ResumeLayout(False)
        Me.grpMonths.PerformLayout()
        Me.grpLifespan.ResumeLayout(False)
        Me.grpLifespan.PerformLayout()
        Me.grpWeekend.ResumeLayout(False)
        Me.grpWeekend.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents chkShown As System.Windows.Forms.CheckBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents tabPattern As System.Windows.Forms.TabControl
    Friend WithEvents tabWeekly As System.Windows.Forms.TabPage
    Friend WithEvents tabMonthly As System.Windows.Forms.TabPage
    Friend WithEvents tabYearly As System.Windows.Forms.TabPage
    Friend WithEvents tabUnscheduled As System.Windows.Forms.TabPage
    Friend WithEvents lblWeeklyEvery As System.Windows.Forms.Label
    Friend WithEvents nudWeeklyEveryNWeeks As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWeeklyWeeks As System.Windows.Forms.Label
    Friend WithEvents rdoWeekly0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWeekly1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWeekly2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWeekly3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWeekly4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWeekly5 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWeekly6 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMonthlyDayInMonth As System.Windows.Forms.RadioButton
    Friend WithEvents cmbMonthlyDayInMonth As System.Windows.Forms.ComboBox
    Friend WithEvents btnMonthlyAddDay As System.Windows.Forms.Button
    Friend WithEvents btnMonthlyRemoveDay As System.Windows.Forms.Button
    Friend WithEvents lvwMonthlyDays As System.Windows.Forms.ListView
    Friend WithEvents rdoMonthlyWorkday As System.Windows.Forms.RadioButton
    Friend WithEvents cmbMonthlyWorkdayInMonth As System.Windows.Forms.ComboBox
    Friend WithEvents rdoMonthlyOrdinal As System.Windows.Forms.RadioButton
    Friend WithEvents cmbMonthlyWeekInMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMonthlyDayOfWeek As System.Windows.Forms.ComboBox
    Friend WithEvents grpMonths As System.Windows.Forms.GroupBox
    Friend WithEvents rdoMonthlyEveryMMonths As System.Windows.Forms.RadioButton
    Friend WithEvents nudMonthlyEveryMMonths As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMonthlyMonths As System.Windows.Forms.Label
    Friend WithEvents rdoMonthlyInMonths As System.Windows.Forms.RadioButton
    Friend WithEvents chkMonth1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonth12 As System.Windows.Forms.CheckBox
    Friend WithEvents rdoYearlyDayInMonth As System.Windows.Forms.RadioButton
    Friend WithEvents cmbYearlyDayInMonth As System.Windows.Forms.ComboBox
    Friend WithEvents rdoYearlyWorkday As System.Windows.Forms.RadioButton
    Friend WithEvents cmbYearlyWorkdayInMonth As System.Windows.Forms.ComboBox
    Friend WithEvents rdoYearlyOrdinal As System.Windows.Forms.RadioButton
    Friend WithEvents cmbYearlyWeekInMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbYearlyDayOfWeek As System.Windows.Forms.ComboBox
    Friend WithEvents lblYearlyMonth As System.Windows.Forms.Label
    Friend WithEvents cmbYearlyMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblYearlyEvery As System.Windows.Forms.Label
    Friend WithEvents nudYearlyEveryYYears As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblYearlyYears As System.Windows.Forms.Label
    Friend WithEvents lblUnscheduled As System.Windows.Forms.Label
    Friend WithEvents grpLifespan As System.Windows.Forms.GroupBox
    Friend WithEvents rdoNoEndDate As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOccurs As System.Windows.Forms.RadioButton
    Friend WithEvents nudOccurs As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOccurs As System.Windows.Forms.Label
    Friend WithEvents rdoStopDate As System.Windows.Forms.RadioButton
    Friend WithEvents dtpStop As System.Windows.Forms.DateTimePicker
    Friend WithEvents grpWeekend As System.Windows.Forms.GroupBox
    Friend WithEvents lblOnWeekend As System.Windows.Forms.Label
    Friend WithEvents cmbOnWeekend As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaymentLeadTime As System.Windows.Forms.Label
    Friend WithEvents nudPaymentLeadTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHolidays As System.Windows.Forms.Label
    Friend WithEvents clbHolidays As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents cmbCategories As System.Windows.Forms.ComboBox
    Friend WithEvents lblHowPaid As System.Windows.Forms.Label
    Friend WithEvents cmbHowPaid As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCreditCard As System.Windows.Forms.ComboBox
    Friend WithEvents chkShowWhenNoPayments As System.Windows.Forms.CheckBox
End Class
