<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Has_Statement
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
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.rdoNoStatement = New System.Windows.Forms.RadioButton()
        Me.rdoHasStatement = New System.Windows.Forms.RadioButton()
        Me.lblClosingDate = New System.Windows.Forms.Label()
        Me.dtpClosingDate = New System.Windows.Forms.DateTimePicker()
        Me.lblPaymentDue = New System.Windows.Forms.Label()
        Me.dtpPaymentDue = New System.Windows.Forms.DateTimePicker()
        Me.lblNewBalance = New System.Windows.Forms.Label()
        Me.txtNewBalance = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblCardName.Location = New System.Drawing.Point(12, 9)
        Me.lblCardName.Text = "Card"
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.TabIndex = 0
        '
        'rdoNoStatement
        '
        Me.rdoNoStatement.AutoSize = True
        Me.rdoNoStatement.Checked = True
        Me.rdoNoStatement.Location = New System.Drawing.Point(15, 36)
        Me.rdoNoStatement.Text = "No statement has been received for this card yet"
        Me.rdoNoStatement.Name = "rdoNoStatement"
        Me.rdoNoStatement.TabIndex = 1
        '
        'rdoHasStatement
        '
        Me.rdoHasStatement.AutoSize = True
        Me.rdoHasStatement.Location = New System.Drawing.Point(15, 59)
        Me.rdoHasStatement.Text = "Enter the last statement received"
        Me.rdoHasStatement.Name = "rdoHasStatement"
        Me.rdoHasStatement.TabIndex = 2
        '
        'lblClosingDate
        '
        Me.lblClosingDate.AutoSize = True
        Me.lblClosingDate.Location = New System.Drawing.Point(32, 89)
        Me.lblClosingDate.Text = "Closing date"
        Me.lblClosingDate.Name = "lblClosingDate"
        Me.lblClosingDate.TabIndex = 3
        '
        'dtpClosingDate
        '
        Me.dtpClosingDate.Enabled = False
        Me.dtpClosingDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpClosingDate.Location = New System.Drawing.Point(140, 86)
        Me.dtpClosingDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpClosingDate.Name = "dtpClosingDate"
        Me.dtpClosingDate.TabIndex = 4
        '
        'lblPaymentDue
        '
        Me.lblPaymentDue.AutoSize = True
        Me.lblPaymentDue.Location = New System.Drawing.Point(32, 115)
        Me.lblPaymentDue.Text = "Payment due"
        Me.lblPaymentDue.Name = "lblPaymentDue"
        Me.lblPaymentDue.TabIndex = 5
        '
        'dtpPaymentDue
        '
        Me.dtpPaymentDue.Enabled = False
        Me.dtpPaymentDue.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpPaymentDue.Location = New System.Drawing.Point(140, 112)
        Me.dtpPaymentDue.Size = New System.Drawing.Size(100, 20)
        Me.dtpPaymentDue.Name = "dtpPaymentDue"
        Me.dtpPaymentDue.TabIndex = 6
        '
        'lblNewBalance
        '
        Me.lblNewBalance.AutoSize = True
        Me.lblNewBalance.Location = New System.Drawing.Point(32, 141)
        Me.lblNewBalance.Text = "New balance"
        Me.lblNewBalance.Name = "lblNewBalance"
        Me.lblNewBalance.TabIndex = 7
        '
        'txtNewBalance
        '
        Me.txtNewBalance.Enabled = False
        Me.txtNewBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNewBalance.Location = New System.Drawing.Point(140, 138)
        Me.txtNewBalance.Size = New System.Drawing.Size(100, 20)
        Me.txtNewBalance.Name = "txtNewBalance"
        Me.txtNewBalance.TabIndex = 8
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(195, 172)
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.Text = "OK"
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 9
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(276, 172)
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 10
        '
        'F_Credit_Card_Has_Statement
        '
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 208)
        Me.Controls.Add(Me.lblCardName)
        Me.Controls.Add(Me.rdoNoStatement)
        Me.Controls.Add(Me.rdoHasStatement)
        Me.Controls.Add(Me.lblClosingDate)
        Me.Controls.Add(Me.dtpClosingDate)
        Me.Controls.Add(Me.lblPaymentDue)
        Me.Controls.Add(Me.dtpPaymentDue)
        Me.Controls.Add(Me.lblNewBalance)
        Me.Controls.Add(Me.txtNewBalance)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Has_Statement"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Credit Card"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents rdoNoStatement As System.Windows.Forms.RadioButton
    Friend WithEvents rdoHasStatement As System.Windows.Forms.RadioButton
    Friend WithEvents lblClosingDate As System.Windows.Forms.Label
    Friend WithEvents dtpClosingDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPaymentDue As System.Windows.Forms.Label
    Friend WithEvents dtpPaymentDue As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNewBalance As System.Windows.Forms.Label
    Friend WithEvents txtNewBalance As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
