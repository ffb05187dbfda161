<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Transaction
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
        Me.components = New System.ComponentModel.Container()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.cmbCategories = New System.Windows.Forms.ComboBox()
        Me.lblMemo = New System.Windows.Forms.Label()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.btnMoveMoney = New System.Windows.Forms.Button()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 15)
        Me.lblDate.Text = "Date"
        Me.lblDate.Name = "lblDate"
        Me.lblDate.TabIndex = 0
        '
        'dtpDate
        '
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDate.Location = New System.Drawing.Point(100, 12)
        Me.dtpDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.TabIndex = 1
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(12, 41)
        Me.lblType.Text = "Type"
        Me.lblType.Name = "lblType"
        Me.lblType.TabIndex = 2
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Location = New System.Drawing.Point(100, 38)
        Me.cmbType.Size = New System.Drawing.Size(160, 21)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.DisplayMember = "DisplayText"
        Me.cmbType.TabIndex = 3
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 68)
        Me.lblDescription.Text = "Description"
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.TabIndex = 4
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(100, 65)
        Me.txtDescription.Size = New System.Drawing.Size(260, 20)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.TabIndex = 5
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Location = New System.Drawing.Point(12, 94)
        Me.lblCategory.Text = "Category"
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.TabIndex = 6
        '
        'cmbCategories
        '
        Me.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategories.FormattingEnabled = True
        Me.cmbCategories.Location = New System.Drawing.Point(100, 91)
        Me.cmbCategories.Size = New System.Drawing.Size(260, 21)
        Me.cmbCategories.Name = "cmbCategories"
        Me.cmbCategories.DisplayMember = "DisplayText"
        Me.cmbCategories.TabIndex = 7
        '
        'lblMemo
        '
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(12, 121)
        Me.lblMemo.Text = "Memo"
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.TabIndex = 8
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(100, 118)
        Me.txtMemo.Size = New System.Drawing.Size(260, 20)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.TabIndex = 9
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 147)
        Me.lblAmount.Text = "Amount"
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.TabIndex = 10
        '
        'txtAmount
        '
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.Location = New System.Drawing.Point(100, 144)
        Me.txtAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.TabIndex = 11
        '
        'btnMoveMoney
        '
        Me.btnMoveMoney.Location = New System.Drawing.Point(123, 180)
        Me.btnMoveMoney.Size = New System.Drawing.Size(75, 24)
        Me.btnMoveMoney.Text = "OK"
        Me.btnMoveMoney.Name = "btnMoveMoney"
        Me.btnMoveMoney.TabIndex = 12
        '
        'btnAgain
        '
        Me.btnAgain.Location = New System.Drawing.Point(204, 180)
        Me.btnAgain.Size = New System.Drawing.Size(75, 24)
        Me.btnAgain.Text = "Again"
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.TabIndex = 13
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(285, 180)
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 14
        '
        'F_Credit_Card_Transaction
        '
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 216)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.cmbCategories)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.btnMoveMoney)
        Me.Controls.Add(Me.btnAgain)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Transaction"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Credit Card Transaction"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents cmbCategories As System.Windows.Forms.ComboBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveMoney As System.Windows.Forms.Button
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
