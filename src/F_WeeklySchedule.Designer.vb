<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WeeklySchedule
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
        Me.lblIncomeName = New System.Windows.Forms.Label()
        Me.lblWeekOf = New System.Windows.Forms.Label()
        Me.dtpWeekStart = New System.Windows.Forms.DateTimePicker()
        Me.lblRegular = New System.Windows.Forms.Label()
        Me.lblOvertime = New System.Windows.Forms.Label()
        Me.lblMultiplier = New System.Windows.Forms.Label()
        Me.lblDay0 = New System.Windows.Forms.Label()
        Me.nudRegular0 = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime0 = New System.Windows.Forms.NumericUpDown()
        Me.nudMultiplier0 = New System.Windows.Forms.NumericUpDown()
        Me.lblDay1 = New System.Windows.Forms.Label()
        Me.nudRegular1 = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime1 = New System.Windows.Forms.NumericUpDown()
        Me.nudMultiplier1 = New System.Windows.Forms.NumericUpDown()
        Me.lblDay2 = New System.Windows.Forms.Label()
        Me.nudRegular2 = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime2 = New System.Windows.Forms.NumericUpDown()
        Me.nudMultiplier2 = New System.Windows.Forms.NumericUpDown()
        Me.lblDay3 = New System.Windows.Forms.Label()
        Me.nudRegular3 = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime3 = New System.Windows.Forms.NumericUpDown()
        Me.nudMultiplier3 = New System.Windows.Forms.NumericUpDown()
        Me.lblDay4 = New System.Windows.Forms.Label()
        Me.nudRegular4 = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime4 = New System.Windows.Forms.NumericUpDown()
        Me.nudMultiplier4 = New System.Windows.Forms.NumericUpDown()
        Me.lblDay5 = New System.Windows.Forms.Label()
        Me.nudRegular5 = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime5 = New System.Windows.Forms.NumericUpDown()
        Me.nudMultiplier5 = New System.Windows.Forms.NumericUpDown()
        Me.lblDay6 = New System.Windows.Forms.Label()
        Me.nudRegular6 = New System.Windows.Forms.NumericUpDown()
        Me.nudOvertime6 = New System.Windows.Forms.NumericUpDown()
        Me.nudMultiplier6 = New System.Windows.Forms.NumericUpDown()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.nudRegular0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMultiplier0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegular1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMultiplier1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegular2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMultiplier2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegular3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMultiplier3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegular4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMultiplier4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegular5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMultiplier5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRegular6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOvertime6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMultiplier6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblIncomeName
        '
        Me.lblIncomeName.AutoSize = True
        Me.lblIncomeName.Location = New System.Drawing.Point(12, 12)
        Me.lblIncomeName.Text = ""
        Me.lblIncomeName.TabIndex = 0
        Me.lblIncomeName.Name = "lblIncomeName"
        '
        'lblWeekOf
        '
        Me.lblWeekOf.AutoSize = True
        Me.lblWeekOf.Location = New System.Drawing.Point(12, 40)
        Me.lblWeekOf.Text = "Week starting"
        Me.lblWeekOf.TabIndex = 1
        Me.lblWeekOf.Name = "lblWeekOf"
        '
        'dtpWeekStart
        '
        Me.dtpWeekStart.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpWeekStart.Location = New System.Drawing.Point(110, 37)
        Me.dtpWeekStart.Size = New System.Drawing.Size(100, 20)
        Me.dtpWeekStart.TabIndex = 2
        Me.dtpWeekStart.Name = "dtpWeekStart"
        '
        'lblRegular
        '
        Me.lblRegular.AutoSize = True
        Me.lblRegular.Location = New System.Drawing.Point(110, 70)
        Me.lblRegular.Text = "Regular hours"
        Me.lblRegular.TabIndex = 3
        Me.lblRegular.Name = "lblRegular"
        '
        'lblOvertime
        '
        Me.lblOvertime.AutoSize = True
        Me.lblOvertime.Location = New System.Drawing.Point(200, 70)
        Me.lblOvertime.Text = "Overtime hours"
        Me.lblOvertime.TabIndex = 4
        Me.lblOvertime.Name = "lblOvertime"
        '
        'lblMultiplier
        '
        Me.lblMultiplier.AutoSize = True
        Me.lblMultiplier.Location = New System.Drawing.Point(300, 70)
        Me.lblMultiplier.Text = "Overtime rate"
        Me.lblMultiplier.TabIndex = 5
        Me.lblMultiplier.Name = "lblMultiplier"
        '
        'lblDay0
        '
        Me.lblDay0.AutoSize = True
        Me.lblDay0.Location = New System.Drawing.Point(12, 95)
        Me.lblDay0.Text = "Day0"
        Me.lblDay0.TabIndex = 10
        Me.lblDay0.Name = "lblDay0"
        '
        'nudRegular0
        '
        Me.nudRegular0.DecimalPlaces = 2
        Me.nudRegular0.Location = New System.Drawing.Point(110, 92)
        Me.nudRegular0.Size = New System.Drawing.Size(70, 20)
        Me.nudRegular0.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudRegular0.TabIndex = 11
        Me.nudRegular0.Name = "nudRegular0"
        '
        'nudOvertime0
        '
        Me.nudOvertime0.DecimalPlaces = 2
        Me.nudOvertime0.Location = New System.Drawing.Point(200, 92)
        Me.nudOvertime0.Size = New System.Drawing.Size(70, 20)
        Me.nudOvertime0.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudOvertime0.TabIndex = 12
        Me.nudOvertime0.Name = "nudOvertime0"
        '
        'nudMultiplier0
        '
        Me.nudMultiplier0.DecimalPlaces = 2
        Me.nudMultiplier0.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMultiplier0.Location = New System.Drawing.Point(300, 92)
        Me.nudMultiplier0.Size = New System.Drawing.Size(70, 20)
        Me.nudMultiplier0.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMultiplier0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMultiplier0.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.nudMultiplier0.TabIndex = 13
        Me.nudMultiplier0.Name = "nudMultiplier0"
        '
        'lblDay1
        '
        Me.lblDay1.AutoSize = True
        Me.lblDay1.Location = New System.Drawing.Point(12, 121)
        Me.lblDay1.Text = "Day1"
        Me.lblDay1.TabIndex = 14
        Me.lblDay1.Name = "lblDay1"
        '
        'nudRegular1
        '
        Me.nudRegular1.DecimalPlaces = 2
        Me.nudRegular1.Location = New System.Drawing.Point(110, 118)
        Me.nudRegular1.Size = New System.Drawing.Size(70, 20)
        Me.nudRegular1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudRegular1.TabIndex = 15
        Me.nudRegular1.Name = "nudRegular1"
        '
        'nudOvertime1
        '
        Me.nudOvertime1.DecimalPlaces = 2
        Me.nudOvertime1.Location = New System.Drawing.Point(200, 118)
        Me.nudOvertime1.Size = New System.Drawing.Size(70, 20)
        Me.nudOvertime1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudOvertime1.TabIndex = 16
        Me.nudOvertime1.Name = "nudOvertime1"
        '
        'nudMultiplier1
        '
        Me.nudMultiplier1.DecimalPlaces = 2
        Me.nudMultiplier1.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMultiplier1.Location = New System.Drawing.Point(300, 118)
        Me.nudMultiplier1.Size = New System.Drawing.Size(70, 20)
        Me.nudMultiplier1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMultiplier1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMultiplier1.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.nudMultiplier1.TabIndex = 17
        Me.nudMultiplier1.Name = "nudMultiplier1"
        '
        'lblDay2
        '
        Me.lblDay2.AutoSize = True
        Me.lblDay2.Location = New System.Drawing.Point(12, 147)
        Me.lblDay2.Text = "Day2"
        Me.lblDay2.TabIndex = 18
        Me.lblDay2.Name = "lblDay2"
        '
        'nudRegular2
        '
        Me.nudRegular2.DecimalPlaces = 2
        Me.nudRegular2.Location = New System.Drawing.Point(110, 144)
        Me.nudRegular2.Size = New System.Drawing.Size(70, 20)
        Me.nudRegular2.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudRegular2.TabIndex = 19
        Me.nudRegular2.Name = "nudRegular2"
        '
        'nudOvertime2
        '
        Me.nudOvertime2.DecimalPlaces = 2
        Me.nudOvertime2.Location = New System.Drawing.Point(200, 144)
        Me.nudOvertime2.Size = New System.Drawing.Size(70, 20)
        Me.nudOvertime2.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudOvertime2.TabIndex = 20
        Me.nudOvertime2.Name = "nudOvertime2"
        '
        'nudMultiplier2
        '
        Me.nudMultiplier2.DecimalPlaces = 2
        Me.nudMultiplier2.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMultiplier2.Location = New System.Drawing.Point(300, 144)
        Me.nudMultiplier2.Size = New System.Drawing.Size(70, 20)
        Me.nudMultiplier2.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMultiplier2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMultiplier2.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.nudMultiplier2.TabIndex = 21
        Me.nudMultiplier2.Name = "nudMultiplier2"
        '
        'lblDay3
        '
        Me.lblDay3.AutoSize = True
        Me.lblDay3.Location = New System.Drawing.Point(12, 173)
        Me.lblDay3.Text = "Day3"
        Me.lblDay3.TabIndex = 22
        Me.lblDay3.Name = "lblDay3"
        '
        'nudRegular3
        '
        Me.nudRegular3.DecimalPlaces = 2
        Me.nudRegular3.Location = New System.Drawing.Point(110, 170)
        Me.nudRegular3.Size = New System.Drawing.Size(70, 20)
        Me.nudRegular3.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudRegular3.TabIndex = 23
        Me.nudRegular3.Name = "nudRegular3"
        '
        'nudOvertime3
        '
        Me.nudOvertime3.DecimalPlaces = 2
        Me.nudOvertime3.Location = New System.Drawing.Point(200, 170)
        Me.nudOvertime3.Size = New System.Drawing.Size(70, 20)
        Me.nudOvertime3.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudOvertime3.TabIndex = 24
        Me.nudOvertime3.Name = "nudOvertime3"
        '
        'nudMultiplier3
        '
        Me.nudMultiplier3.DecimalPlaces = 2
        Me.nudMultiplier3.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMultiplier3.Location = New System.Drawing.Point(300, 170)
        Me.nudMultiplier3.Size = New System.Drawing.Size(70, 20)
        Me.nudMultiplier3.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMultiplier3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMultiplier3.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.nudMultiplier3.TabIndex = 25
        Me.nudMultiplier3.Name = "nudMultiplier3"
        '
        'lblDay4
        '
        Me.lblDay4.AutoSize = True
        Me.lblDay4.Location = New System.Drawing.Point(12, 199)
        Me.lblDay4.Text = "Day4"
        Me.lblDay4.TabIndex = 26
        Me.lblDay4.Name = "lblDay4"
        '
        'nudRegular4
        '
        Me.nudRegular4.DecimalPlaces = 2
        Me.nudRegular4.Location = New System.Drawing.Point(110, 196)
        Me.nudRegular4.Size = New System.Drawing.Size(70, 20)
        Me.nudRegular4.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudRegular4.TabIndex = 27
        Me.nudRegular4.Name = "nudRegular4"
        '
        'nudOvertime4
        '
        Me.nudOvertime4.DecimalPlaces = 2
        Me.nudOvertime4.Location = New System.Drawing.Point(200, 196)
        Me.nudOvertime4.Size = New System.Drawing.Size(70, 20)
        Me.nudOvertime4.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudOvertime4.TabIndex = 28
        Me.nudOvertime4.Name = "nudOvertime4"
        '
        'nudMultiplier4
        '
        Me.nudMultiplier4.DecimalPlaces = 2
        Me.nudMultiplier4.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMultiplier4.Location = New System.Drawing.Point(300, 196)
        Me.nudMultiplier4.Size = New System.Drawing.Size(70, 20)
        Me.nudMultiplier4.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMultiplier4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMultiplier4.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.nudMultiplier4.TabIndex = 29
        Me.nudMultiplier4.Name = "nudMultiplier4"
        '
        'lblDay5
        '
        Me.lblDay5.AutoSize = True
        Me.lblDay5.Location = New System.Drawing.Point(12, 225)
        Me.lblDay5.Text = "Day5"
        Me.lblDay5.TabIndex = 30
        Me.lblDay5.Name = "lblDay5"
        '
        'nudRegular5
        '
        Me.nudRegular5.DecimalPlaces = 2
        Me.nudRegular5.Location = New System.Drawing.Point(110, 222)
        Me.nudRegular5.Size = New System.Drawing.Size(70, 20)
        Me.nudRegular5.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudRegular5.TabIndex = 31
        Me.nudRegular5.Name = "nudRegular5"
        '
        'nudOvertime5
        '
        Me.nudOvertime5.DecimalPlaces = 2
        Me.nudOvertime5.Location = New System.Drawing.Point(200, 222)
        Me.nudOvertime5.Size = New System.Drawing.Size(70, 20)
        Me.nudOvertime5.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudOvertime5.TabIndex = 32
        Me.nudOvertime5.Name = "nudOvertime5"
        '
        'nudMultiplier5
        '
        Me.nudMultiplier5.DecimalPlaces = 2
        Me.nudMultiplier5.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMultiplier5.Location = New System.Drawing.Point(300, 222)
        Me.nudMultiplier5.Size = New System.Drawing.Size(70, 20)
        Me.nudMultiplier5.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMultiplier5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMultiplier5.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.nudMultiplier5.TabIndex = 33
        Me.nudMultiplier5.Name = "nudMultiplier5"
        '
        'lblDay6
        '
        Me.lblDay6.AutoSize = True
        Me.lblDay6.Location = New System.Drawing.Point(12, 251)
        Me.lblDay6.Text = "Day6"
        Me.lblDay6.TabIndex = 34
        Me.lblDay6.Name = "lblDay6"
        '
        'nudRegular6
        '
        Me.nudRegular6.DecimalPlaces = 2
        Me.nudRegular6.Location = New System.Drawing.Point(110, 248)
        Me.nudRegular6.Size = New System.Drawing.Size(70, 20)
        Me.nudRegular6.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudRegular6.TabIndex = 35
        Me.nudRegular6.Name = "nudRegular6"
        '
        'nudOvertime6
        '
        Me.nudOvertime6.DecimalPlaces = 2
        Me.nudOvertime6.Location = New System.Drawing.Point(200, 248)
        Me.nudOvertime6.Size = New System.Drawing.Size(70, 20)
        Me.nudOvertime6.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudOvertime6.TabIndex = 36
        Me.nudOvertime6.Name = "nudOvertime6"
        '
        'nudMultiplier6
        '
        Me.nudMultiplier6.DecimalPlaces = 2
        Me.nudMultiplier6.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMultiplier6.Location = New System.Drawing.Point(300, 248)
        Me.nudMultiplier6.Size = New System.Drawing.Size(70, 20)
        Me.nudMultiplier6.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMultiplier6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMultiplier6.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        Me.nudMultiplier6.TabIndex = 37
        Me.nudMultiplier6.Name = "nudMultiplier6"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(12, 282)
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.Text = "Save week"
        Me.btnSave.TabIndex = 38
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Name = "btnSave"
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(93, 282)
        Me.btnRemove.Size = New System.Drawing.Size(90, 23)
        Me.btnRemove.Text = "Normal hours"
        Me.btnRemove.TabIndex = 39
        Me.btnRemove.UseVisualStyleBackColor = True
        Me.btnRemove.Name = "btnRemove"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(307, 282)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.Text = "Close"
        Me.btnClose.TabIndex = 40
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Name = "btnClose"
        '
        'F_WeeklySchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(394, 317)
        Me.Controls.Add(Me.lblIncomeName)
        Me.Controls.Add(Me.lblWeekOf)
        Me.Controls.Add(Me.dtpWeekStart)
        Me.Controls.Add(Me.lblRegular)
        Me.Controls.Add(Me.lblOvertime)
        Me.Controls.Add(Me.lblMultiplier)
        Me.Controls.Add(Me.lblDay0)
        Me.Controls.Add(Me.nudRegular0)
        Me.Controls.Add(Me.nudOvertime0)
        Me.Controls.Add(Me.nudMultiplier0)
        Me.Controls.Add(Me.lblDay1)
        Me.Controls.Add(Me.nudRegular1)
        Me.Controls.Add(Me.nudOvertime1)
        Me.Controls.Add(Me.nudMultiplier1)
        Me.Controls.Add(Me.lblDay2)
        Me.Controls.Add(Me.nudRegular2)
        Me.Controls.Add(Me.nudOvertime2)
        Me.Controls.Add(Me.nudMultiplier2)
        Me.Controls.Add(Me.lblDay3)
        Me.Controls.Add(Me.nudRegular3)
        Me.Controls.Add(Me.nudOvertime3)
        Me.Controls.Add(Me.nudMultiplier3)
        Me.Controls.Add(Me.lblDay4)
        Me.Controls.Add(Me.nudRegular4)
        Me.Controls.Add(Me.nudOvertime4)
        Me.Controls.Add(Me.nudMultiplier4)
        Me.Controls.Add(Me.lblDay5)
        Me.Controls.Add(Me.nudRegular5)
        Me.Controls.Add(Me.nudOvertime5)
        Me.Controls.Add(Me.nudMultiplier5)
        Me.Controls.Add(Me.lblDay6)
        Me.Controls.Add(Me.nudRegular6)
        Me.Controls.Add(Me.nudOvertime6)
        Me.Controls.Add(Me.nudMultiplier6)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_WeeklySchedule"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Weekly Schedule"

        CType(Me.nudRegular0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMultiplier0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegular1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMultiplier1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegular2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMultiplier2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegular3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMultiplier3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegular4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMultiplier4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegular5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMultiplier5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRegular6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOvertime6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMultiplier6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIncomeName As System.Windows.Forms.Label
    Friend WithEvents lblWeekOf As System.Windows.Forms.Label
    Friend WithEvents dtpWeekStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblRegular As System.Windows.Forms.Label
    Friend WithEvents lblOvertime As System.Windows.Forms.Label
    Friend WithEvents lblMultiplier As System.Windows.Forms.Label
    Friend WithEvents lblDay0 As System.Windows.Forms.Label
    Friend WithEvents nudRegular0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMultiplier0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDay1 As System.Windows.Forms.Label
    Friend WithEvents nudRegular1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMultiplier1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDay2 As System.Windows.Forms.Label
    Friend WithEvents nudRegular2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMultiplier2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDay3 As System.Windows.Forms.Label
    Friend WithEvents nudRegular3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMultiplier3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDay4 As System.Windows.Forms.Label
    Friend WithEvents nudRegular4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMultiplier4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDay5 As System.Windows.Forms.Label
    Friend WithEvents nudRegular5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMultiplier5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDay6 As System.Windows.Forms.Label
    Friend WithEvents nudRegular6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOvertime6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMultiplier6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
