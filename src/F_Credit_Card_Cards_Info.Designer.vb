<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Cards_Info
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
        Me.btnNumber = New System.Windows.Forms.Button()
        Me.btnCode = New System.Windows.Forms.Button()
        Me.btnName = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lvwCards = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrAccountNumber = New System.Windows.Forms.ColumnHeader()
        Me.chdrSecurityCode = New System.Windows.Forms.ColumnHeader()
        Me.chdrExpires = New System.Windows.Forms.ColumnHeader()
        Me.chdrNameOnCard = New System.Windows.Forms.ColumnHeader()
        Me.chdrMemberSince = New System.Windows.Forms.ColumnHeader()
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnNumber
        '
        Me.btnNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNumber.Enabled = False
        Me.btnNumber.Location = New System.Drawing.Point(12, 343)
        Me.btnNumber.Name = "btnNumber"
        Me.btnNumber.Size = New System.Drawing.Size(104, 24)
        Me.btnNumber.TabIndex = 1
        Me.btnNumber.Text = "Account Number"
        Me.btnNumber.UseVisualStyleBackColor = False
        '
        'btnCode
        '
        Me.btnCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCode.Enabled = False
        Me.btnCode.Location = New System.Drawing.Point(122, 343)
        Me.btnCode.Name = "btnCode"
        Me.btnCode.Size = New System.Drawing.Size(104, 24)
        Me.btnCode.TabIndex = 2
        Me.btnCode.Text = "Security Code"
        Me.btnCode.UseVisualStyleBackColor = False
        '
        'btnName
        '
        Me.btnName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnName.Enabled = False
        Me.btnName.Location = New System.Drawing.Point(232, 343)
        Me.btnName.Name = "btnName"
        Me.btnName.Size = New System.Drawing.Size(104, 24)
        Me.btnName.TabIndex = 3
        Me.btnName.Text = "Name On Card"
        Me.btnName.UseVisualStyleBackColor = False
        '
        'lvwCards
        '
        Me.lvwCards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCards.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwCards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrAccountNumber, Me.chdrSecurityCode, Me.chdrExpires, Me.chdrNameOnCard, Me.chdrMemberSince})
        Me.lvwCards.FullRowSelect = True
        Me.lvwCards.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCards.HideSelection = False
        Me.lvwCards.Location = New System.Drawing.Point(12, 34)
        Me.lvwCards.MultiSelect = False
        Me.lvwCards.Name = "lvwCards"
        Me.lvwCards.Size = New System.Drawing.Size(652, 303)
        Me.lvwCards.TabIndex = 0
        Me.lvwCards.UseCompatibleStateImageBehavior = False
        Me.lvwCards.View = System.Windows.Forms.View.Details
        '
        'chdrAccountNumber
        '
        Me.chdrAccountNumber.Text = "Account Number"
        Me.chdrAccountNumber.Width = 141
        '
        'chdrSecurityCode
        '
        Me.chdrSecurityCode.Text = "Security Code"
        Me.chdrSecurityCode.Width = 80
        '
        'chdrExpires
        '
        Me.chdrExpires.Text = "Expires"
        Me.chdrExpires.Width = 78
        '
        'chdrNameOnCard
        '
        Me.chdrNameOnCard.Text = "Name On Card"
        Me.chdrNameOnCard.Width = 236
        '
        'chdrMemberSince
        '
        Me.chdrMemberSince.Text = "Member Since"
        Me.chdrMemberSince.Width = 84
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Location = New System.Drawing.Point(16, 16)
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.Size = New System.Drawing.Size(58, 13)
        Me.lblCardName.TabIndex = 53
        Me.lblCardName.Text = "Card name"
        '
        'F_Credit_Card_Cards_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(676, 379)
        Me.Controls.Add(Me.lblCardName)
        Me.Controls.Add(Me.btnName)
        Me.Controls.Add(Me.btnCode)
        Me.Controls.Add(Me.btnNumber)
        Me.Controls.Add(Me.lvwCards)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Cards_Info"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Cards Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chdrAccountNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrSecurityCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrExpires As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrNameOnCard As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrMemberSince As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnNumber As System.Windows.Forms.Button
    Friend WithEvents btnCode As System.Windows.Forms.Button
    Friend WithEvents btnName As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lvwCards As C_FlashFreeListview
    Friend WithEvents lblCardName As System.Windows.Forms.Label
End Class
