<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_About
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents lblTechSupport As System.Windows.Forms.Label
    Friend WithEvents lnkTechSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkWebSite As System.Windows.Forms.LinkLabel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picCancel As System.Windows.Forms.PictureBox
    Friend WithEvents lblWebSite As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_About))
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.lblTechSupport = New System.Windows.Forms.Label()
        Me.lnkTechSupport = New System.Windows.Forms.LinkLabel()
        Me.lnkWebSite = New System.Windows.Forms.LinkLabel()
        Me.lblWebSite = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.picCancel = New System.Windows.Forms.PictureBox()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblProduct
        '
        Me.lblProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProduct.Location = New System.Drawing.Point(12, 163)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(392, 20)
        Me.lblProduct.TabIndex = 3
        Me.lblProduct.Text = "Product from assembly info"
        Me.lblProduct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCopyright
        '
        Me.lblCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCopyright.BackColor = System.Drawing.SystemColors.Window
        Me.lblCopyright.Location = New System.Drawing.Point(12, 183)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(392, 20)
        Me.lblCopyright.TabIndex = 4
        Me.lblCopyright.Text = "Copyright from assembly info"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWarning
        '
        Me.lblWarning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWarning.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning.Location = New System.Drawing.Point(12, 280)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(462, 62)
        Me.lblWarning.TabIndex = 5
        Me.lblWarning.Text = resources.GetString("lblWarning.Text")
        '
        'lblTechSupport
        '
        Me.lblTechSupport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTechSupport.Location = New System.Drawing.Point(12, 231)
        Me.lblTechSupport.Name = "lblTechSupport"
        Me.lblTechSupport.Size = New System.Drawing.Size(117, 20)
        Me.lblTechSupport.TabIndex = 6
        Me.lblTechSupport.Text = "Technical Support:"
        Me.lblTechSupport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkTechSupport
        '
        Me.lnkTechSupport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkTechSupport.Location = New System.Drawing.Point(130, 231)
        Me.lnkTechSupport.Name = "lnkTechSupport"
        Me.lnkTechSupport.Size = New System.Drawing.Size(194, 18)
        Me.lnkTechSupport.TabIndex = 2
        Me.lnkTechSupport.TabStop = True
        Me.lnkTechSupport.Text = "techsupport@welsatia.com"
        Me.lnkTechSupport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkWebSite
        '
        Me.lnkWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkWebSite.Location = New System.Drawing.Point(130, 213)
        Me.lnkWebSite.Name = "lnkWebSite"
        Me.lnkWebSite.Size = New System.Drawing.Size(194, 18)
        Me.lnkWebSite.TabIndex = 1
        Me.lnkWebSite.TabStop = True
        Me.lnkWebSite.Text = "welsatia.com"
        Me.lnkWebSite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWebSite
        '
        Me.lblWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWebSite.Location = New System.Drawing.Point(13, 211)
        Me.lblWebSite.Name = "lblWebSite"
        Me.lblWebSite.Size = New System.Drawing.Size(116, 20)
        Me.lblWebSite.TabIndex = 8
        Me.lblWebSite.Text = "Web Site:"
        Me.lblWebSite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(32, 58)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(419, 78)
        Me.picLogo.TabIndex = 20
        Me.picLogo.TabStop = False
        '
        'picCancel
        '
        Me.picCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCancel.Image = CType(resources.GetObject("picCancel.Image"), System.Drawing.Image)
        Me.picCancel.Location = New System.Drawing.Point(450, 12)
        Me.picCancel.Name = "picCancel"
        Me.picCancel.Size = New System.Drawing.Size(24, 24)
        Me.picCancel.TabIndex = 119
        Me.picCancel.TabStop = False
        '
        'F_About
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(486, 351)
        Me.ControlBox = False
        Me.Controls.Add(Me.picCancel)
        Me.Controls.Add(Me.lnkWebSite)
        Me.Controls.Add(Me.lblWebSite)
        Me.Controls.Add(Me.lnkTechSupport)
        Me.Controls.Add(Me.lblTechSupport)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.picLogo)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
