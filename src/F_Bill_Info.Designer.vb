<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Bill_Info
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
        Me.lblBillName = New System.Windows.Forms.Label()
        Me.lblAccountNumber = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.txtContact = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblTelephone = New System.Windows.Forms.Label()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblLogonID = New System.Windows.Forms.Label()
        Me.txtLogonID = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblBillName
        '
        Me.lblBillName.AutoSize = True
        Me.lblBillName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblBillName.Location = New System.Drawing.Point(12, 12)
        Me.lblBillName.Text = " "
        Me.lblBillName.TabIndex = 0
        Me.lblBillName.Name = "lblBillName"
        '
        'lblAccountNumber
        '
        Me.lblAccountNumber.AutoSize = True
        Me.lblAccountNumber.Location = New System.Drawing.Point(12, 43)
        Me.lblAccountNumber.Text = "Account number"
        Me.lblAccountNumber.TabIndex = 1
        Me.lblAccountNumber.Name = "lblAccountNumber"
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Location = New System.Drawing.Point(110, 40)
        Me.txtAccountNumber.Size = New System.Drawing.Size(300, 20)
        Me.txtAccountNumber.TabIndex = 2
        Me.txtAccountNumber.Name = "txtAccountNumber"
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.Location = New System.Drawing.Point(12, 71)
        Me.lblContact.Text = "Contact"
        Me.lblContact.TabIndex = 3
        Me.lblContact.Name = "lblContact"
        '
        'txtContact
        '
        Me.txtContact.Location = New System.Drawing.Point(110, 68)
        Me.txtContact.Size = New System.Drawing.Size(300, 20)
        Me.txtContact.TabIndex = 4
        Me.txtContact.Name = "txtContact"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(12, 99)
        Me.lblAddress.Text = "Address"
        Me.lblAddress.TabIndex = 5
        Me.lblAddress.Name = "lblAddress"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(110, 96)
        Me.txtAddress.Size = New System.Drawing.Size(300, 20)
        Me.txtAddress.TabIndex = 6
        Me.txtAddress.Name = "txtAddress"
        '
        'lblTelephone
        '
        Me.lblTelephone.AutoSize = True
        Me.lblTelephone.Location = New System.Drawing.Point(12, 127)
        Me.lblTelephone.Text = "Telephone"
        Me.lblTelephone.TabIndex = 7
        Me.lblTelephone.Name = "lblTelephone"
        '
        'txtTelephone
        '
        Me.txtTelephone.Location = New System.Drawing.Point(110, 124)
        Me.txtTelephone.Size = New System.Drawing.Size(300, 20)
        Me.txtTelephone.TabIndex = 8
        Me.txtTelephone.Name = "txtTelephone"
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(12, 155)
        Me.lblURL.Text = "Web site"
        Me.lblURL.TabIndex = 9
        Me.lblURL.Name = "lblURL"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(110, 152)
        Me.txtURL.Size = New System.Drawing.Size(300, 20)
        Me.txtURL.TabIndex = 10
        Me.txtURL.Name = "txtURL"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(12, 183)
        Me.lblEmail.Text = "E-mail"
        Me.lblEmail.TabIndex = 11
        Me.lblEmail.Name = "lblEmail"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(110, 180)
        Me.txtEmail.Size = New System.Drawing.Size(300, 20)
        Me.txtEmail.TabIndex = 12
        Me.txtEmail.Name = "txtEmail"
        '
        'lblLogonID
        '
        Me.lblLogonID.AutoSize = True
        Me.lblLogonID.Location = New System.Drawing.Point(12, 211)
        Me.lblLogonID.Text = "Logon ID"
        Me.lblLogonID.TabIndex = 13
        Me.lblLogonID.Name = "lblLogonID"
        '
        'txtLogonID
        '
        Me.txtLogonID.Location = New System.Drawing.Point(110, 208)
        Me.txtLogonID.Size = New System.Drawing.Size(300, 20)
        Me.txtLogonID.TabIndex = 14
        Me.txtLogonID.Name = "txtLogonID"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(12, 239)
        Me.lblPassword.Text = "Password"
        Me.lblPassword.TabIndex = 15
        Me.lblPassword.Name = "lblPassword"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(110, 236)
        Me.txtPassword.Size = New System.Drawing.Size(300, 20)
        Me.txtPassword.TabIndex = 16
        Me.txtPassword.Name = "txtPassword"
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Location = New System.Drawing.Point(12, 267)
        Me.lblNotes.Text = "Notes"
        Me.lblNotes.TabIndex = 17
        Me.lblNotes.Name = "lblNotes"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(110, 264)
        Me.txtNotes.Size = New System.Drawing.Size(300, 80)
        Me.txtNotes.TabIndex = 18
        Me.txtNotes.Multiline = True
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Name = "txtNotes"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(254, 359)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        Me.btnOK.TabIndex = 19
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(335, 359)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'F_Bill_Info
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(424, 394)
        Me.Controls.Add(Me.lblBillName)
        Me.Controls.Add(Me.lblAccountNumber)
        Me.Controls.Add(Me.txtAccountNumber)
        Me.Controls.Add(Me.lblContact)
        Me.Controls.Add(Me.txtContact)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblTelephone)
        Me.Controls.Add(Me.txtTelephone)
        Me.Controls.Add(Me.lblURL)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblLogonID)
        Me.Controls.Add(Me.txtLogonID)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Bill_Info"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bill Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBillName As System.Windows.Forms.Label
    Friend WithEvents lblAccountNumber As System.Windows.Forms.Label
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblTelephone As System.Windows.Forms.Label
    Friend WithEvents txtTelephone As System.Windows.Forms.TextBox
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblLogonID As System.Windows.Forms.Label
    Friend WithEvents txtLogonID As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
