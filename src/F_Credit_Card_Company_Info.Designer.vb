<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Company_Info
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
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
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
        Me.lblDisputeAddress = New System.Windows.Forms.Label()
        Me.txtDisputeAddress = New System.Windows.Forms.TextBox()
        Me.lblEmergencyContact = New System.Windows.Forms.Label()
        Me.txtEmergencyContact = New System.Windows.Forms.TextBox()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.btnCards = New System.Windows.Forms.Button()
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
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Location = New System.Drawing.Point(12, 39)
        Me.lblCompanyName.Text = "Company"
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.TabIndex = 1
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(130, 36)
        Me.txtCompanyName.Size = New System.Drawing.Size(320, 20)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.TabIndex = 2
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(12, 65)
        Me.lblAddress.Text = "Address"
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.TabIndex = 3
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(130, 62)
        Me.txtAddress.Size = New System.Drawing.Size(320, 46)
        Me.txtAddress.Multiline = True
        Me.txtAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.TabIndex = 4
        '
        'lblTelephone
        '
        Me.lblTelephone.AutoSize = True
        Me.lblTelephone.Location = New System.Drawing.Point(12, 117)
        Me.lblTelephone.Text = "Telephone"
        Me.lblTelephone.Name = "lblTelephone"
        Me.lblTelephone.TabIndex = 5
        '
        'txtTelephone
        '
        Me.txtTelephone.Location = New System.Drawing.Point(130, 114)
        Me.txtTelephone.Size = New System.Drawing.Size(320, 20)
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.TabIndex = 6
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(12, 143)
        Me.lblURL.Text = "Website"
        Me.lblURL.Name = "lblURL"
        Me.lblURL.TabIndex = 7
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(130, 140)
        Me.txtURL.Size = New System.Drawing.Size(320, 20)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.TabIndex = 8
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(12, 169)
        Me.lblEmail.Text = "E-mail"
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.TabIndex = 9
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(130, 166)
        Me.txtEmail.Size = New System.Drawing.Size(320, 20)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.TabIndex = 10
        '
        'lblLogonID
        '
        Me.lblLogonID.AutoSize = True
        Me.lblLogonID.Location = New System.Drawing.Point(12, 195)
        Me.lblLogonID.Text = "Logon ID"
        Me.lblLogonID.Name = "lblLogonID"
        Me.lblLogonID.TabIndex = 11
        '
        'txtLogonID
        '
        Me.txtLogonID.Location = New System.Drawing.Point(130, 192)
        Me.txtLogonID.Size = New System.Drawing.Size(320, 20)
        Me.txtLogonID.Name = "txtLogonID"
        Me.txtLogonID.TabIndex = 12
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(12, 221)
        Me.lblPassword.Text = "Password"
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.TabIndex = 13
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(130, 218)
        Me.txtPassword.Size = New System.Drawing.Size(320, 20)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.TabIndex = 14
        '
        'lblDisputeAddress
        '
        Me.lblDisputeAddress.AutoSize = True
        Me.lblDisputeAddress.Location = New System.Drawing.Point(12, 247)
        Me.lblDisputeAddress.Text = "Dispute address"
        Me.lblDisputeAddress.Name = "lblDisputeAddress"
        Me.lblDisputeAddress.TabIndex = 15
        '
        'txtDisputeAddress
        '
        Me.txtDisputeAddress.Location = New System.Drawing.Point(130, 244)
        Me.txtDisputeAddress.Size = New System.Drawing.Size(320, 46)
        Me.txtDisputeAddress.Multiline = True
        Me.txtDisputeAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDisputeAddress.Name = "txtDisputeAddress"
        Me.txtDisputeAddress.TabIndex = 16
        '
        'lblEmergencyContact
        '
        Me.lblEmergencyContact.AutoSize = True
        Me.lblEmergencyContact.Location = New System.Drawing.Point(12, 299)
        Me.lblEmergencyContact.Text = "Emergency contact"
        Me.lblEmergencyContact.Name = "lblEmergencyContact"
        Me.lblEmergencyContact.TabIndex = 17
        '
        'txtEmergencyContact
        '
        Me.txtEmergencyContact.Location = New System.Drawing.Point(130, 296)
        Me.txtEmergencyContact.Size = New System.Drawing.Size(320, 20)
        Me.txtEmergencyContact.Name = "txtEmergencyContact"
        Me.txtEmergencyContact.TabIndex = 18
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Location = New System.Drawing.Point(12, 325)
        Me.lblNotes.Text = "Notes"
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.TabIndex = 19
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(130, 322)
        Me.txtNotes.Size = New System.Drawing.Size(320, 59)
        Me.txtNotes.Multiline = True
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.TabIndex = 20
        '
        'btnCards
        '
        Me.btnCards.Location = New System.Drawing.Point(12, 393)
        Me.btnCards.Size = New System.Drawing.Size(75, 24)
        Me.btnCards.Text = "Cards"
        Me.btnCards.Name = "btnCards"
        Me.btnCards.TabIndex = 21
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(294, 393)
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.Text = "OK"
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 22
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(375, 393)
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 23
        '
        'F_Credit_Card_Company_Info
        '
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 429)
        Me.Controls.Add(Me.lblCardName)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.txtCompanyName)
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
        Me.Controls.Add(Me.lblDisputeAddress)
        Me.Controls.Add(Me.txtDisputeAddress)
        Me.Controls.Add(Me.lblEmergencyContact)
        Me.Controls.Add(Me.txtEmergencyContact)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.btnCards)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Company_Info"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Credit Card Company Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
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
    Friend WithEvents lblDisputeAddress As System.Windows.Forms.Label
    Friend WithEvents txtDisputeAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblEmergencyContact As System.Windows.Forms.Label
    Friend WithEvents txtEmergencyContact As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnCards As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
