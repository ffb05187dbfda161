<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Amount_Changes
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
        Me.lblItemName = New System.Windows.Forms.Label()
        Me.lvwChanges = New System.Windows.Forms.ListView()
        Me.chdrStart = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrEnds = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAmount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblStart = New System.Windows.Forms.Label()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.grpEnds = New System.Windows.Forms.GroupBox()
        Me.rdoNoEndDate = New System.Windows.Forms.RadioButton()
        Me.rdoOccurs = New System.Windows.Forms.RadioButton()
        Me.nudOccurs = New System.Windows.Forms.NumericUpDown()
        Me.lblOccurs = New System.Windows.Forms.Label()
        Me.rdoStopDate = New System.Windows.Forms.RadioButton()
        Me.dtpStop = New System.Windows.Forms.DateTimePicker()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.grpEnds.SuspendLayout()
        CType(Me.nudOccurs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblItemName
        '
        Me.lblItemName.AutoSize = True
        Me.lblItemName.Location = New System.Drawing.Point(12, 12)
        Me.lblItemName.Text = ""
        Me.lblItemName.TabIndex = 0
        Me.lblItemName.Name = "lblItemName"
        '
        'lvwChanges
        '
        Me.lvwChanges.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrStart, Me.chdrEnds, Me.chdrAmount, Me.chdrDescription})
        Me.lvwChanges.FullRowSelect = True
        Me.lvwChanges.HideSelection = False
        Me.lvwChanges.MultiSelect = False
        Me.lvwChanges.Location = New System.Drawing.Point(12, 32)
        Me.lvwChanges.Size = New System.Drawing.Size(470, 150)
        Me.lvwChanges.TabIndex = 1
        Me.lvwChanges.UseCompatibleStateImageBehavior = False
        Me.lvwChanges.View = System.Windows.Forms.View.Details
        Me.lvwChanges.Name = "lvwChanges"
        '
        'chdrStart
        '
        Me.chdrStart.Text = "Starts"
        Me.chdrStart.Width = 80
        '
        'chdrEnds
        '
        Me.chdrEnds.Text = "Ends"
        Me.chdrEnds.Width = 120
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAmount.Width = 90
        '
        'chdrDescription
        '
        Me.chdrDescription.Text = "Description"
        Me.chdrDescription.Width = 170
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(12, 195)
        Me.lblStart.Text = "Starts"
        Me.lblStart.TabIndex = 2
        Me.lblStart.Name = "lblStart"
        '
        'dtpStart
        '
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStart.Location = New System.Drawing.Point(100, 192)
        Me.dtpStart.Size = New System.Drawing.Size(100, 20)
        Me.dtpStart.TabIndex = 3
        Me.dtpStart.Name = "dtpStart"
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 225)
        Me.lblAmount.Text = "New amount"
        Me.lblAmount.TabIndex = 4
        Me.lblAmount.Name = "lblAmount"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(100, 222)
        Me.txtAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.TabIndex = 5
        Me.txtAmount.Name = "txtAmount"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 255)
        Me.lblDescription.Text = "Description"
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Name = "lblDescription"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(100, 252)
        Me.txtDescription.Size = New System.Drawing.Size(180, 20)
        Me.txtDescription.MaxLength = 50
        Me.txtDescription.TabIndex = 7
        Me.txtDescription.Name = "txtDescription"
        '
        'grpEnds
        '
        Me.grpEnds.Controls.Add(Me.rdoNoEndDate)
        Me.grpEnds.Controls.Add(Me.rdoOccurs)
        Me.grpEnds.Controls.Add(Me.nudOccurs)
        Me.grpEnds.Controls.Add(Me.lblOccurs)
        Me.grpEnds.Controls.Add(Me.rdoStopDate)
        Me.grpEnds.Controls.Add(Me.dtpStop)
        Me.grpEnds.Location = New System.Drawing.Point(290, 186)
        Me.grpEnds.Size = New System.Drawing.Size(192, 92)
        Me.grpEnds.Text = "Ends"
        Me.grpEnds.TabIndex = 8
        Me.grpEnds.Name = "grpEnds"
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
        Me.nudOccurs.Location = New System.Drawing.Point(70, 40)
        Me.nudOccurs.Size = New System.Drawing.Size(50, 20)
        Me.nudOccurs.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOccurs.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudOccurs.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOccurs.TabIndex = 2
        Me.nudOccurs.Name = "nudOccurs"
        '
        'lblOccurs
        '
        Me.lblOccurs.AutoSize = True
        Me.lblOccurs.Location = New System.Drawing.Point(124, 43)
        Me.lblOccurs.Text = "times"
        Me.lblOccurs.TabIndex = 3
        Me.lblOccurs.Name = "lblOccurs"
        '
        'rdoStopDate
        '
        Me.rdoStopDate.AutoSize = True
        Me.rdoStopDate.Location = New System.Drawing.Point(10, 66)
        Me.rdoStopDate.Size = New System.Drawing.Size(58, 17)
        Me.rdoStopDate.Text = "Stop"
        Me.rdoStopDate.TabIndex = 4
        Me.rdoStopDate.Name = "rdoStopDate"
        '
        'dtpStop
        '
        Me.dtpStop.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStop.Location = New System.Drawing.Point(70, 63)
        Me.dtpStop.Size = New System.Drawing.Size(100, 20)
        Me.dtpStop.TabIndex = 5
        Me.dtpStop.Name = "dtpStop"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(12, 290)
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.Text = "Add"
        Me.btnAdd.TabIndex = 9
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.btnAdd.Name = "btnAdd"
        '
        'btnChange
        '
        Me.btnChange.Location = New System.Drawing.Point(93, 290)
        Me.btnChange.Size = New System.Drawing.Size(75, 23)
        Me.btnChange.Text = "Change"
        Me.btnChange.TabIndex = 10
        Me.btnChange.UseVisualStyleBackColor = True
        Me.btnChange.Name = "btnChange"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(174, 290)
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Name = "btnDelete"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(407, 290)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.Text = "Close"
        Me.btnClose.TabIndex = 12
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Name = "btnClose"
        '
        'F_Amount_Changes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(494, 325)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.lvwChanges)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.dtpStart)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.grpEnds)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Amount_Changes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Future Amount Changes"

        CType(Me.nudOccurs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEnds.ResumeLayout(False)
        Me.grpEnds.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents lvwChanges As System.Windows.Forms.ListView
    Friend WithEvents chdrStart As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrEnds As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents grpEnds As System.Windows.Forms.GroupBox
    Friend WithEvents rdoNoEndDate As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOccurs As System.Windows.Forms.RadioButton
    Friend WithEvents nudOccurs As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOccurs As System.Windows.Forms.Label
    Friend WithEvents rdoStopDate As System.Windows.Forms.RadioButton
    Friend WithEvents dtpStop As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
