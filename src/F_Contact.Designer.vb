<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Contact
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Contact))
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.grpNotes = New System.Windows.Forms.GroupBox
        Me.picCopy_Notes = New System.Windows.Forms.PictureBox
        Me.picPrintNotes = New System.Windows.Forms.PictureBox
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.grpWebsite = New System.Windows.Forms.GroupBox
        Me.picCopy_Password = New System.Windows.Forms.PictureBox
        Me.picCopy_LogonID = New System.Windows.Forms.PictureBox
        Me.picCopy_URL = New System.Windows.Forms.PictureBox
        Me.picLink = New System.Windows.Forms.PictureBox
        Me.picPassword_Password = New System.Windows.Forms.PictureBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtLogonID = New System.Windows.Forms.TextBox
        Me.lblLogonID = New System.Windows.Forms.Label
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.lblURL = New System.Windows.Forms.Label
        Me.grpCommunication = New System.Windows.Forms.GroupBox
        Me.picCopy_Telephone = New System.Windows.Forms.PictureBox
        Me.picCopy_Contact = New System.Windows.Forms.PictureBox
        Me.picCopy_Address = New System.Windows.Forms.PictureBox
        Me.picCopy_Email = New System.Windows.Forms.PictureBox
        Me.picEmail = New System.Windows.Forms.PictureBox
        Me.txtContact = New System.Windows.Forms.TextBox
        Me.lblContact = New System.Windows.Forms.Label
        Me.txtTelephone = New System.Windows.Forms.TextBox
        Me.lblTelephone = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.txtAccountNumber = New System.Windows.Forms.TextBox
        Me.lblAccountNumber = New System.Windows.Forms.Label
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSave = New System.Windows.Forms.Button
        Me.picPassword_AccountNumber = New System.Windows.Forms.PictureBox
        Me.picCopy_Name = New System.Windows.Forms.PictureBox
        Me.picCopy_AccountNumber = New System.Windows.Forms.PictureBox
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.chkFavorite = New System.Windows.Forms.CheckBox
        Me.grpNotes.SuspendLayout()
        CType(Me.picCopy_Notes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrintNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpWebsite.SuspendLayout()
        CType(Me.picCopy_Password, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_LogonID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_URL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword_Password, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCommunication.SuspendLayout()
        CType(Me.picCopy_Telephone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Contact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Address, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Email, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword_AccountNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopy_AccountNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(318, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(112, 53)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(153, 20)
        Me.txtName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(19, 56)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 30
        Me.lblName.Text = "Name"
        '
        'grpNotes
        '
        Me.grpNotes.Controls.Add(Me.picCopy_Notes)
        Me.grpNotes.Controls.Add(Me.picPrintNotes)
        Me.grpNotes.Controls.Add(Me.txtNotes)
        Me.grpNotes.Location = New System.Drawing.Point(12, 398)
        Me.grpNotes.Name = "grpNotes"
        Me.grpNotes.Size = New System.Drawing.Size(381, 131)
        Me.grpNotes.TabIndex = 6
        Me.grpNotes.TabStop = False
        Me.grpNotes.Text = "  Notes  "
        '
        'picCopy_Notes
        '
        Me.picCopy_Notes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Notes.Image = CType(resources.GetObject("picCopy_Notes.Image"), System.Drawing.Image)
        Me.picCopy_Notes.Location = New System.Drawing.Point(357, 19)
        Me.picCopy_Notes.Name = "picCopy_Notes"
        Me.picCopy_Notes.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Notes.TabIndex = 116
        Me.picCopy_Notes.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Notes, "Copy notes")
        '
        'picPrintNotes
        '
        Me.picPrintNotes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrintNotes.Image = CType(resources.GetObject("picPrintNotes.Image"), System.Drawing.Image)
        Me.picPrintNotes.Location = New System.Drawing.Point(335, 19)
        Me.picPrintNotes.Name = "picPrintNotes"
        Me.picPrintNotes.Size = New System.Drawing.Size(16, 16)
        Me.picPrintNotes.TabIndex = 46
        Me.picPrintNotes.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrintNotes, "Print notes")
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(6, 19)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(323, 106)
        Me.txtNotes.TabIndex = 0
        '
        'grpWebsite
        '
        Me.grpWebsite.Controls.Add(Me.picCopy_Password)
        Me.grpWebsite.Controls.Add(Me.picCopy_LogonID)
        Me.grpWebsite.Controls.Add(Me.picCopy_URL)
        Me.grpWebsite.Controls.Add(Me.picLink)
        Me.grpWebsite.Controls.Add(Me.picPassword_Password)
        Me.grpWebsite.Controls.Add(Me.txtPassword)
        Me.grpWebsite.Controls.Add(Me.lblPassword)
        Me.grpWebsite.Controls.Add(Me.txtLogonID)
        Me.grpWebsite.Controls.Add(Me.lblLogonID)
        Me.grpWebsite.Controls.Add(Me.txtURL)
        Me.grpWebsite.Controls.Add(Me.lblURL)
        Me.grpWebsite.Location = New System.Drawing.Point(12, 292)
        Me.grpWebsite.Name = "grpWebsite"
        Me.grpWebsite.Size = New System.Drawing.Size(381, 100)
        Me.grpWebsite.TabIndex = 5
        Me.grpWebsite.TabStop = False
        Me.grpWebsite.Text = "  Website  "
        '
        'picCopy_Password
        '
        Me.picCopy_Password.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Password.Image = CType(resources.GetObject("picCopy_Password.Image"), System.Drawing.Image)
        Me.picCopy_Password.Location = New System.Drawing.Point(357, 73)
        Me.picCopy_Password.Name = "picCopy_Password"
        Me.picCopy_Password.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Password.TabIndex = 118
        Me.picCopy_Password.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Password, "Copy password")
        '
        'picCopy_LogonID
        '
        Me.picCopy_LogonID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_LogonID.Image = CType(resources.GetObject("picCopy_LogonID.Image"), System.Drawing.Image)
        Me.picCopy_LogonID.Location = New System.Drawing.Point(357, 48)
        Me.picCopy_LogonID.Name = "picCopy_LogonID"
        Me.picCopy_LogonID.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_LogonID.TabIndex = 117
        Me.picCopy_LogonID.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_LogonID, "Copy Logon ID")
        '
        'picCopy_URL
        '
        Me.picCopy_URL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_URL.Image = CType(resources.GetObject("picCopy_URL.Image"), System.Drawing.Image)
        Me.picCopy_URL.Location = New System.Drawing.Point(357, 21)
        Me.picCopy_URL.Name = "picCopy_URL"
        Me.picCopy_URL.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_URL.TabIndex = 116
        Me.picCopy_URL.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_URL, "Copy URL")
        '
        'picLink
        '
        Me.picLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLink.Image = CType(resources.GetObject("picLink.Image"), System.Drawing.Image)
        Me.picLink.Location = New System.Drawing.Point(335, 21)
        Me.picLink.Name = "picLink"
        Me.picLink.Size = New System.Drawing.Size(16, 16)
        Me.picLink.TabIndex = 115
        Me.picLink.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picLink, "Open browser")
        '
        'picPassword_Password
        '
        Me.picPassword_Password.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPassword_Password.Image = CType(resources.GetObject("picPassword_Password.Image"), System.Drawing.Image)
        Me.picPassword_Password.Location = New System.Drawing.Point(335, 73)
        Me.picPassword_Password.Name = "picPassword_Password"
        Me.picPassword_Password.Size = New System.Drawing.Size(16, 16)
        Me.picPassword_Password.TabIndex = 42
        Me.picPassword_Password.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPassword_Password, "Show/hide")
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(100, 71)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(229, 20)
        Me.txtPassword.TabIndex = 5
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(7, 74)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblPassword.TabIndex = 7
        Me.lblPassword.Text = "Password"
        '
        'txtLogonID
        '
        Me.txtLogonID.Location = New System.Drawing.Point(100, 45)
        Me.txtLogonID.Name = "txtLogonID"
        Me.txtLogonID.Size = New System.Drawing.Size(229, 20)
        Me.txtLogonID.TabIndex = 3
        '
        'lblLogonID
        '
        Me.lblLogonID.AutoSize = True
        Me.lblLogonID.Location = New System.Drawing.Point(7, 48)
        Me.lblLogonID.Name = "lblLogonID"
        Me.lblLogonID.Size = New System.Drawing.Size(51, 13)
        Me.lblLogonID.TabIndex = 5
        Me.lblLogonID.Text = "Logon ID"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(100, 19)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(229, 20)
        Me.txtURL.TabIndex = 0
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(7, 22)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(29, 13)
        Me.lblURL.TabIndex = 3
        Me.lblURL.Text = "URL"
        '
        'grpCommunication
        '
        Me.grpCommunication.Controls.Add(Me.picCopy_Telephone)
        Me.grpCommunication.Controls.Add(Me.picCopy_Contact)
        Me.grpCommunication.Controls.Add(Me.picCopy_Address)
        Me.grpCommunication.Controls.Add(Me.picCopy_Email)
        Me.grpCommunication.Controls.Add(Me.picEmail)
        Me.grpCommunication.Controls.Add(Me.txtContact)
        Me.grpCommunication.Controls.Add(Me.lblContact)
        Me.grpCommunication.Controls.Add(Me.txtTelephone)
        Me.grpCommunication.Controls.Add(Me.lblTelephone)
        Me.grpCommunication.Controls.Add(Me.txtEmail)
        Me.grpCommunication.Controls.Add(Me.lblEmail)
        Me.grpCommunication.Controls.Add(Me.txtAddress)
        Me.grpCommunication.Controls.Add(Me.lblAddress)
        Me.grpCommunication.Location = New System.Drawing.Point(12, 118)
        Me.grpCommunication.Name = "grpCommunication"
        Me.grpCommunication.Size = New System.Drawing.Size(381, 168)
        Me.grpCommunication.TabIndex = 4
        Me.grpCommunication.TabStop = False
        Me.grpCommunication.Text = "  Communication  "
        '
        'picCopy_Telephone
        '
        Me.picCopy_Telephone.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Telephone.Image = CType(resources.GetObject("picCopy_Telephone.Image"), System.Drawing.Image)
        Me.picCopy_Telephone.Location = New System.Drawing.Point(357, 142)
        Me.picCopy_Telephone.Name = "picCopy_Telephone"
        Me.picCopy_Telephone.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Telephone.TabIndex = 118
        Me.picCopy_Telephone.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Telephone, "Copy telephone")
        '
        'picCopy_Contact
        '
        Me.picCopy_Contact.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Contact.Image = CType(resources.GetObject("picCopy_Contact.Image"), System.Drawing.Image)
        Me.picCopy_Contact.Location = New System.Drawing.Point(357, 90)
        Me.picCopy_Contact.Name = "picCopy_Contact"
        Me.picCopy_Contact.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Contact.TabIndex = 117
        Me.picCopy_Contact.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Contact, "Copy contact")
        '
        'picCopy_Address
        '
        Me.picCopy_Address.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Address.Image = CType(resources.GetObject("picCopy_Address.Image"), System.Drawing.Image)
        Me.picCopy_Address.Location = New System.Drawing.Point(357, 19)
        Me.picCopy_Address.Name = "picCopy_Address"
        Me.picCopy_Address.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Address.TabIndex = 116
        Me.picCopy_Address.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Address, "Copy address")
        '
        'picCopy_Email
        '
        Me.picCopy_Email.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Email.Image = CType(resources.GetObject("picCopy_Email.Image"), System.Drawing.Image)
        Me.picCopy_Email.Location = New System.Drawing.Point(357, 115)
        Me.picCopy_Email.Name = "picCopy_Email"
        Me.picCopy_Email.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Email.TabIndex = 115
        Me.picCopy_Email.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Email, "Copy email")
        '
        'picEmail
        '
        Me.picEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEmail.Image = CType(resources.GetObject("picEmail.Image"), System.Drawing.Image)
        Me.picEmail.Location = New System.Drawing.Point(335, 115)
        Me.picEmail.Name = "picEmail"
        Me.picEmail.Size = New System.Drawing.Size(16, 16)
        Me.picEmail.TabIndex = 114
        Me.picEmail.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEmail, "Open email")
        '
        'txtContact
        '
        Me.txtContact.Location = New System.Drawing.Point(100, 87)
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Size = New System.Drawing.Size(229, 20)
        Me.txtContact.TabIndex = 2
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.Location = New System.Drawing.Point(7, 90)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(44, 13)
        Me.lblContact.TabIndex = 112
        Me.lblContact.Text = "Contact"
        '
        'txtTelephone
        '
        Me.txtTelephone.Location = New System.Drawing.Point(100, 139)
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(229, 20)
        Me.txtTelephone.TabIndex = 7
        '
        'lblTelephone
        '
        Me.lblTelephone.AutoSize = True
        Me.lblTelephone.Location = New System.Drawing.Point(7, 142)
        Me.lblTelephone.Name = "lblTelephone"
        Me.lblTelephone.Size = New System.Drawing.Size(58, 13)
        Me.lblTelephone.TabIndex = 2
        Me.lblTelephone.Text = "Telephone"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(100, 113)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(229, 20)
        Me.txtEmail.TabIndex = 4
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(7, 116)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(32, 13)
        Me.lblEmail.TabIndex = 109
        Me.lblEmail.Text = "Email"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(100, 19)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress.Size = New System.Drawing.Size(229, 62)
        Me.txtAddress.TabIndex = 0
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(7, 22)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(45, 13)
        Me.lblAddress.TabIndex = 107
        Me.lblAddress.Text = "Address"
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Location = New System.Drawing.Point(112, 92)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(153, 20)
        Me.txtAccountNumber.TabIndex = 1
        '
        'lblAccountNumber
        '
        Me.lblAccountNumber.AutoSize = True
        Me.lblAccountNumber.Location = New System.Drawing.Point(19, 95)
        Me.lblAccountNumber.Name = "lblAccountNumber"
        Me.lblAccountNumber.Size = New System.Drawing.Size(85, 13)
        Me.lblAccountNumber.TabIndex = 36
        Me.lblAccountNumber.Text = "Account number"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnSave.Location = New System.Drawing.Point(237, 10)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 24)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save"
        Me.tlpTooltip.SetToolTip(Me.btnSave, "Save")
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'picPassword_AccountNumber
        '
        Me.picPassword_AccountNumber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPassword_AccountNumber.Image = CType(resources.GetObject("picPassword_AccountNumber.Image"), System.Drawing.Image)
        Me.picPassword_AccountNumber.Location = New System.Drawing.Point(271, 94)
        Me.picPassword_AccountNumber.Name = "picPassword_AccountNumber"
        Me.picPassword_AccountNumber.Size = New System.Drawing.Size(16, 16)
        Me.picPassword_AccountNumber.TabIndex = 41
        Me.picPassword_AccountNumber.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPassword_AccountNumber, "Show/hide")
        '
        'picCopy_Name
        '
        Me.picCopy_Name.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_Name.Image = CType(resources.GetObject("picCopy_Name.Image"), System.Drawing.Image)
        Me.picCopy_Name.Location = New System.Drawing.Point(369, 55)
        Me.picCopy_Name.Name = "picCopy_Name"
        Me.picCopy_Name.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_Name.TabIndex = 116
        Me.picCopy_Name.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_Name, "Copy name")
        '
        'picCopy_AccountNumber
        '
        Me.picCopy_AccountNumber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy_AccountNumber.Image = CType(resources.GetObject("picCopy_AccountNumber.Image"), System.Drawing.Image)
        Me.picCopy_AccountNumber.Location = New System.Drawing.Point(369, 94)
        Me.picCopy_AccountNumber.Name = "picCopy_AccountNumber"
        Me.picCopy_AccountNumber.Size = New System.Drawing.Size(16, 16)
        Me.picCopy_AccountNumber.TabIndex = 117
        Me.picCopy_AccountNumber.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy_AccountNumber, "Copy account number")
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "hide password")
        Me.imgList.Images.SetKeyName(1, "show password")
        '
        'chkFavorite
        '
        Me.chkFavorite.AutoSize = True
        Me.chkFavorite.Location = New System.Drawing.Point(22, 15)
        Me.chkFavorite.Name = "chkFavorite"
        Me.chkFavorite.Size = New System.Drawing.Size(64, 17)
        Me.chkFavorite.TabIndex = 7
        Me.chkFavorite.Text = "Favorite"
        Me.chkFavorite.UseVisualStyleBackColor = True
        '
        'F_Contact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(406, 539)
        Me.Controls.Add(Me.picCopy_AccountNumber)
        Me.Controls.Add(Me.picCopy_Name)
        Me.Controls.Add(Me.picPassword_AccountNumber)
        Me.Controls.Add(Me.chkFavorite)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grpNotes)
        Me.Controls.Add(Me.grpWebsite)
        Me.Controls.Add(Me.grpCommunication)
        Me.Controls.Add(Me.txtAccountNumber)
        Me.Controls.Add(Me.lblAccountNumber)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Contact"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contact Info"
        Me.grpNotes.ResumeLayout(False)
        Me.grpNotes.PerformLayout()
        CType(Me.picCopy_Notes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrintNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpWebsite.ResumeLayout(False)
        Me.grpWebsite.PerformLayout()
        CType(Me.picCopy_Password, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_LogonID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_URL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword_Password, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCommunication.ResumeLayout(False)
        Me.grpCommunication.PerformLayout()
        CType(Me.picCopy_Telephone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Contact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Address, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Email, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword_AccountNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopy_AccountNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents grpNotes As System.Windows.Forms.GroupBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents grpWebsite As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtLogonID As System.Windows.Forms.TextBox
    Friend WithEvents lblLogonID As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents grpCommunication As System.Windows.Forms.GroupBox
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents txtTelephone As System.Windows.Forms.TextBox
    Friend WithEvents lblTelephone As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountNumber As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkFavorite As System.Windows.Forms.CheckBox
    Friend WithEvents picPassword_AccountNumber As System.Windows.Forms.PictureBox
    Friend WithEvents picPassword_Password As System.Windows.Forms.PictureBox
    Friend WithEvents picEmail As System.Windows.Forms.PictureBox
    Friend WithEvents picLink As System.Windows.Forms.PictureBox
    Friend WithEvents picPrintNotes As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Email As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Notes As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Password As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_LogonID As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_URL As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Telephone As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Contact As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Address As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_Name As System.Windows.Forms.PictureBox
    Friend WithEvents picCopy_AccountNumber As System.Windows.Forms.PictureBox

End Class
