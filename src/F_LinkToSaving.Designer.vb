<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LinkToSaving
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblNameCaption = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.rdoSpecialFocus = New System.Windows.Forms.RadioButton()
        Me.rdoSaving = New System.Windows.Forms.RadioButton()
        Me.cmbSpecialFocus = New System.Windows.Forms.ComboBox()
        Me.cmbSaving = New System.Windows.Forms.ComboBox()
        Me.lblLinkTo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(248, 168)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lblNameCaption
        '
        Me.lblNameCaption.AutoSize = True
        Me.lblNameCaption.Location = New System.Drawing.Point(18, 30)
        Me.lblNameCaption.Name = "lblNameCaption"
        Me.lblNameCaption.Size = New System.Drawing.Size(35, 13)
        Me.lblNameCaption.TabIndex = 13
        Me.lblNameCaption.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(63, 27)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(260, 20)
        Me.txtName.TabIndex = 14
        Me.txtName.TabStop = False
        '
        'rdoSpecialFocus
        '
        Me.rdoSpecialFocus.AutoSize = True
        Me.rdoSpecialFocus.Checked = True
        Me.rdoSpecialFocus.Location = New System.Drawing.Point(63, 69)
        Me.rdoSpecialFocus.Name = "rdoSpecialFocus"
        Me.rdoSpecialFocus.Size = New System.Drawing.Size(84, 17)
        Me.rdoSpecialFocus.TabIndex = 0
        Me.rdoSpecialFocus.TabStop = True
        Me.rdoSpecialFocus.Text = "Sinking fund"
        Me.rdoSpecialFocus.UseVisualStyleBackColor = True
        '
        'rdoSaving
        '
        Me.rdoSaving.AutoSize = True
        Me.rdoSaving.Location = New System.Drawing.Point(63, 104)
        Me.rdoSaving.Name = "rdoSaving"
        Me.rdoSaving.Size = New System.Drawing.Size(58, 17)
        Me.rdoSaving.TabIndex = 2
        Me.rdoSaving.Text = "Saving"
        Me.rdoSaving.UseVisualStyleBackColor = True
        '
        'cmbSpecialFocus
        '
        Me.cmbSpecialFocus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSpecialFocus.FormattingEnabled = True
        Me.cmbSpecialFocus.Location = New System.Drawing.Point(161, 68)
        Me.cmbSpecialFocus.Name = "cmbSpecialFocus"
        Me.cmbSpecialFocus.Size = New System.Drawing.Size(162, 21)
        Me.cmbSpecialFocus.TabIndex = 1
        '
        'cmbSaving
        '
        Me.cmbSaving.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSaving.FormattingEnabled = True
        Me.cmbSaving.Location = New System.Drawing.Point(161, 103)
        Me.cmbSaving.Name = "cmbSaving"
        Me.cmbSaving.Size = New System.Drawing.Size(162, 21)
        Me.cmbSaving.TabIndex = 3
        '
        'lblLinkTo
        '
        Me.lblLinkTo.AutoSize = True
        Me.lblLinkTo.Location = New System.Drawing.Point(18, 71)
        Me.lblLinkTo.Name = "lblLinkTo"
        Me.lblLinkTo.Size = New System.Drawing.Size(39, 13)
        Me.lblLinkTo.TabIndex = 15
        Me.lblLinkTo.Text = "Link to"
        '
        'F_LinkToSaving
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(335, 203)
        Me.Controls.Add(Me.lblLinkTo)
        Me.Controls.Add(Me.cmbSaving)
        Me.Controls.Add(Me.cmbSpecialFocus)
        Me.Controls.Add(Me.rdoSaving)
        Me.Controls.Add(Me.rdoSpecialFocus)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblNameCaption)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_LinkToSaving"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Link To Saving"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblNameCaption As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents rdoSpecialFocus As RadioButton
    Friend WithEvents rdoSaving As RadioButton
    Friend WithEvents cmbSpecialFocus As ComboBox
    Friend WithEvents cmbSaving As ComboBox
    Friend WithEvents lblLinkTo As Label
End Class
