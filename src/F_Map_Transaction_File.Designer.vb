<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Map_Transaction_File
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
        Me.lblFileSource = New System.Windows.Forms.Label()
        Me.txtFileSource = New System.Windows.Forms.TextBox()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.lblFirstRowOfData = New System.Windows.Forms.Label()
        Me.nudFirstRowOfData = New System.Windows.Forms.NumericUpDown()
        Me.lblDateColumn = New System.Windows.Forms.Label()
        Me.nudDateColumn = New System.Windows.Forms.NumericUpDown()
        Me.lblCheckNumberColumn = New System.Windows.Forms.Label()
        Me.nudCheckNumberColumn = New System.Windows.Forms.NumericUpDown()
        Me.lblDescriptionColumn = New System.Windows.Forms.Label()
        Me.nudDescriptionColumn = New System.Windows.Forms.NumericUpDown()
        Me.lblCategoryColumn = New System.Windows.Forms.Label()
        Me.nudCategoryColumn = New System.Windows.Forms.NumericUpDown()
        Me.lblDebitColumn = New System.Windows.Forms.Label()
        Me.nudDebitColumn = New System.Windows.Forms.NumericUpDown()
        Me.lblCreditColumn = New System.Windows.Forms.Label()
        Me.nudCreditColumn = New System.Windows.Forms.NumericUpDown()
        Me.lblStatusColumn = New System.Windows.Forms.Label()
        Me.nudStatusColumn = New System.Windows.Forms.NumericUpDown()
        Me.btnTry = New System.Windows.Forms.Button()
        Me.lvwSample = New System.Windows.Forms.ListView()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.nudFirstRowOfData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDateColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCheckNumberColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDescriptionColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCategoryColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDebitColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCreditColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStatusColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFileSource
        '
        Me.lblFileSource.Location = New System.Drawing.Point(12, 15)
        Me.lblFileSource.Name = "lblFileSource"
        Me.lblFileSource.Size = New System.Drawing.Size(40, 13)
        Me.lblFileSource.Text = "Map for"
        Me.lblFileSource.AutoSize = True
        '
        'txtFileSource
        '
        Me.txtFileSource.ReadOnly = True
        Me.txtFileSource.TabStop = False
        Me.txtFileSource.Location = New System.Drawing.Point(150, 12)
        Me.txtFileSource.Name = "txtFileSource"
        Me.txtFileSource.Size = New System.Drawing.Size(322, 20)
        Me.txtFileSource.TabIndex = 0
        '
        'lblHelp
        '
        Me.lblHelp.Location = New System.Drawing.Point(12, 40)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(460, 13)
        Me.lblHelp.Text = "Column numbers start at 1; 0 leaves the field out. Map one amount column or both debit and credit."
        Me.lblHelp.AutoSize = True
        '
        'lblFirstRowOfData
        '
        Me.lblFirstRowOfData.Location = New System.Drawing.Point(12, 69)
        Me.lblFirstRowOfData.Name = "lblFirstRowOfData"
        Me.lblFirstRowOfData.Size = New System.Drawing.Size(120, 13)
        Me.lblFirstRowOfData.Text = "First row of data"
        Me.lblFirstRowOfData.AutoSize = True
        '
        'nudFirstRowOfData
        '
        Me.nudFirstRowOfData.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudFirstRowOfData.Location = New System.Drawing.Point(150, 66)
        Me.nudFirstRowOfData.Name = "nudFirstRowOfData"
        Me.nudFirstRowOfData.Size = New System.Drawing.Size(60, 20)
        Me.nudFirstRowOfData.TabIndex = 1
        '
        'lblDateColumn
        '
        Me.lblDateColumn.Location = New System.Drawing.Point(12, 95)
        Me.lblDateColumn.Name = "lblDateColumn"
        Me.lblDateColumn.Size = New System.Drawing.Size(120, 13)
        Me.lblDateColumn.Text = "Date column"
        Me.lblDateColumn.AutoSize = True
        '
        'nudDateColumn
        '
        Me.nudDateColumn.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudDateColumn.Location = New System.Drawing.Point(150, 92)
        Me.nudDateColumn.Name = "nudDateColumn"
        Me.nudDateColumn.Size = New System.Drawing.Size(60, 20)
        Me.nudDateColumn.TabIndex = 2
        '
        'lblCheckNumberColumn
        '
        Me.lblCheckNumberColumn.Location = New System.Drawing.Point(12, 121)
        Me.lblCheckNumberColumn.Name = "lblCheckNumberColumn"
        Me.lblCheckNumberColumn.Size = New System.Drawing.Size(120, 13)
        Me.lblCheckNumberColumn.Text = "Check number column"
        Me.lblCheckNumberColumn.AutoSize = True
        '
        'nudCheckNumberColumn
        '
        Me.nudCheckNumberColumn.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudCheckNumberColumn.Location = New System.Drawing.Point(150, 118)
        Me.nudCheckNumberColumn.Name = "nudCheckNumberColumn"
        Me.nudCheckNumberColumn.Size = New System.Drawing.Size(60, 20)
        Me.nudCheckNumberColumn.TabIndex = 3
        '
        'lblDescriptionColumn
        '
        Me.lblDescriptionColumn.Location = New System.Drawing.Point(12, 147)
        Me.lblDescriptionColumn.Name = "lblDescriptionColumn"
        Me.lblDescriptionColumn.Size = New System.Drawing.Size(120, 13)
        Me.lblDescriptionColumn.Text = "Description column"
        Me.lblDescriptionColumn.AutoSize = True
        '
        'nudDescriptionColumn
        '
        Me.nudDescriptionColumn.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudDescriptionColumn.Location = New System.Drawing.Point(150, 144)
        Me.nudDescriptionColumn.Name = "nudDescriptionColumn"
        Me.nudDescriptionColumn.Size = New System.Drawing.Size(60, 20)
        Me.nudDescriptionColumn.TabIndex = 4
        '
        'lblCategoryColumn
        '
        Me.lblCategoryColumn.Location = New System.Drawing.Point(12, 173)
        Me.lblCategoryColumn.Name = "lblCategoryColumn"
        Me.lblCategoryColumn.Size = New System.Drawing.Size(120, 13)
        Me.lblCategoryColumn.Text = "Category column"
        Me.lblCategoryColumn.AutoSize = True
        '
        'nudCategoryColumn
        '
        Me.nudCategoryColumn.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudCategoryColumn.Location = New System.Drawing.Point(150, 170)
        Me.nudCategoryColumn.Name = "nudCategoryColumn"
        Me.nudCategoryColumn.Size = New System.Drawing.Size(60, 20)
        Me.nudCategoryColumn.TabIndex = 5
        '
        'lblDebitColumn
        '
        Me.lblDebitColumn.Location = New System.Drawing.Point(12, 199)
        Me.lblDebitColumn.Name = "lblDebitColumn"
        Me.lblDebitColumn.Size = New System.Drawing.Size(120, 13)
        Me.lblDebitColumn.Text = "Debit (amount) column"
        Me.lblDebitColumn.AutoSize = True
        '
        'nudDebitColumn
        '
        Me.nudDebitColumn.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudDebitColumn.Location = New System.Drawing.Point(150, 196)
        Me.nudDebitColumn.Name = "nudDebitColumn"
        Me.nudDebitColumn.Size = New System.Drawing.Size(60, 20)
        Me.nudDebitColumn.TabIndex = 6
        '
        'lblCreditColumn
        '
        Me.lblCreditColumn.Location = New System.Drawing.Point(12, 225)
        Me.lblCreditColumn.Name = "lblCreditColumn"
        Me.lblCreditColumn.Size = New System.Drawing.Size(120, 13)
        Me.lblCreditColumn.Text = "Credit column"
        Me.lblCreditColumn.AutoSize = True
        '
        'nudCreditColumn
        '
        Me.nudCreditColumn.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudCreditColumn.Location = New System.Drawing.Point(150, 222)
        Me.nudCreditColumn.Name = "nudCreditColumn"
        Me.nudCreditColumn.Size = New System.Drawing.Size(60, 20)
        Me.nudCreditColumn.TabIndex = 7
        '
        'lblStatusColumn
        '
        Me.lblStatusColumn.Location = New System.Drawing.Point(12, 251)
        Me.lblStatusColumn.Name = "lblStatusColumn"
        Me.lblStatusColumn.Size = New System.Drawing.Size(120, 13)
        Me.lblStatusColumn.Text = "Status/type column"
        Me.lblStatusColumn.AutoSize = True
        '
        'nudStatusColumn
        '
        Me.nudStatusColumn.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudStatusColumn.Location = New System.Drawing.Point(150, 248)
        Me.nudStatusColumn.Name = "nudStatusColumn"
        Me.nudStatusColumn.Size = New System.Drawing.Size(60, 20)
        Me.nudStatusColumn.TabIndex = 8
        '
        'btnTry
        '
        Me.btnTry.Location = New System.Drawing.Point(250, 66)
        Me.btnTry.Name = "btnTry"
        Me.btnTry.Size = New System.Drawing.Size(222, 23)
        Me.btnTry.TabIndex = 9
        Me.btnTry.Text = "Try the map on a downloaded file..."
        Me.btnTry.UseVisualStyleBackColor = True
        '
        'lvwSample
        '
        Me.lvwSample.FullRowSelect = True
        Me.lvwSample.View = System.Windows.Forms.View.Details
        Me.lvwSample.UseCompatibleStateImageBehavior = False
        Me.lvwSample.Location = New System.Drawing.Point(12, 280)
        Me.lvwSample.Name = "lvwSample"
        Me.lvwSample.Size = New System.Drawing.Size(460, 160)
        Me.lvwSample.TabIndex = 10
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(316, 450)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(397, 450)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'F_Map_Transaction_File
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(484, 485)
        Me.Controls.Add(Me.lblFileSource)
        Me.Controls.Add(Me.txtFileSource)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.lblFirstRowOfData)
        Me.Controls.Add(Me.nudFirstRowOfData)
        Me.Controls.Add(Me.lblDateColumn)
        Me.Controls.Add(Me.nudDateColumn)
        Me.Controls.Add(Me.lblCheckNumberColumn)
        Me.Controls.Add(Me.nudCheckNumberColumn)
        Me.Controls.Add(Me.lblDescriptionColumn)
        Me.Controls.Add(Me.nudDescriptionColumn)
        Me.Controls.Add(Me.lblCategoryColumn)
        Me.Controls.Add(Me.nudCategoryColumn)
        Me.Controls.Add(Me.lblDebitColumn)
        Me.Controls.Add(Me.nudDebitColumn)
        Me.Controls.Add(Me.lblCreditColumn)
        Me.Controls.Add(Me.nudCreditColumn)
        Me.Controls.Add(Me.lblStatusColumn)
        Me.Controls.Add(Me.nudStatusColumn)
        Me.Controls.Add(Me.btnTry)
        Me.Controls.Add(Me.lvwSample)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Map_Transaction_File"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Map Transaction File"
        CType(Me.nudFirstRowOfData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDateColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCheckNumberColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDescriptionColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCategoryColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDebitColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCreditColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStatusColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFileSource As System.Windows.Forms.Label
    Friend WithEvents txtFileSource As System.Windows.Forms.TextBox
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents lblFirstRowOfData As System.Windows.Forms.Label
    Friend WithEvents nudFirstRowOfData As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDateColumn As System.Windows.Forms.Label
    Friend WithEvents nudDateColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCheckNumberColumn As System.Windows.Forms.Label
    Friend WithEvents nudCheckNumberColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDescriptionColumn As System.Windows.Forms.Label
    Friend WithEvents nudDescriptionColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCategoryColumn As System.Windows.Forms.Label
    Friend WithEvents nudCategoryColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDebitColumn As System.Windows.Forms.Label
    Friend WithEvents nudDebitColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCreditColumn As System.Windows.Forms.Label
    Friend WithEvents nudCreditColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStatusColumn As System.Windows.Forms.Label
    Friend WithEvents nudStatusColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnTry As System.Windows.Forms.Button
    Friend WithEvents lvwSample As System.Windows.Forms.ListView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
