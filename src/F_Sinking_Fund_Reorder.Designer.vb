<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Sinking_Fund_Reorder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Sinking_Fund_Reorder))
        Me.btnIncludeAll = New System.Windows.Forms.Button()
        Me.btnExcludeAll = New System.Windows.Forms.Button()
        Me.lvwSpecialFocuses = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrIncome = New System.Windows.Forms.ColumnHeader()
        Me.chdrShown = New System.Windows.Forms.ColumnHeader()
        Me.chdrReachBy = New System.Windows.Forms.ColumnHeader()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picSortDesc = New System.Windows.Forms.PictureBox()
        Me.picSortAsc = New System.Windows.Forms.PictureBox()
        Me.picUp = New System.Windows.Forms.PictureBox()
        Me.picDown = New System.Windows.Forms.PictureBox()
        CType(Me.picSortDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSortAsc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnIncludeAll
        '
        Me.btnIncludeAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnIncludeAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIncludeAll.Location = New System.Drawing.Point(12, 360)
        Me.btnIncludeAll.Name = "btnIncludeAll"
        Me.btnIncludeAll.Size = New System.Drawing.Size(75, 23)
        Me.btnIncludeAll.TabIndex = 1
        Me.btnIncludeAll.Text = "Include All"
        Me.btnIncludeAll.UseVisualStyleBackColor = False
        '
        'btnExcludeAll
        '
        Me.btnExcludeAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExcludeAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcludeAll.Location = New System.Drawing.Point(93, 360)
        Me.btnExcludeAll.Name = "btnExcludeAll"
        Me.btnExcludeAll.Size = New System.Drawing.Size(75, 23)
        Me.btnExcludeAll.TabIndex = 2
        Me.btnExcludeAll.Text = "Exclude All"
        Me.btnExcludeAll.UseVisualStyleBackColor = False
        '
        'lvwSpecialFocuses
        '
        Me.lvwSpecialFocuses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSpecialFocuses.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSpecialFocuses.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrIncome, Me.chdrShown, Me.chdrReachBy})
        Me.lvwSpecialFocuses.FullRowSelect = True
        Me.lvwSpecialFocuses.HideSelection = False
        Me.lvwSpecialFocuses.Location = New System.Drawing.Point(12, 40)
        Me.lvwSpecialFocuses.MultiSelect = False
        Me.lvwSpecialFocuses.Name = "lvwSpecialFocuses"
        Me.lvwSpecialFocuses.Size = New System.Drawing.Size(352, 314)
        Me.lvwSpecialFocuses.TabIndex = 0
        Me.lvwSpecialFocuses.UseCompatibleStateImageBehavior = False
        Me.lvwSpecialFocuses.View = System.Windows.Forms.View.Details
        '
        'chdrIncome
        '
        Me.chdrIncome.Text = "Name"
        Me.chdrIncome.Width = 178
        '
        'chdrShown
        '
        Me.chdrShown.Text = "Included"
        Me.chdrShown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrShown.Width = 58
        '
        'chdrReachBy
        '
        Me.chdrReachBy.Text = "Reach By"
        Me.chdrReachBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrReachBy.Width = 90
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(289, 360)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'picSortDesc
        '
        Me.picSortDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSortDesc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSortDesc.Image = CType(resources.GetObject("picSortDesc.Image"), System.Drawing.Image)
        Me.picSortDesc.Location = New System.Drawing.Point(348, 12)
        Me.picSortDesc.Name = "picSortDesc"
        Me.picSortDesc.Size = New System.Drawing.Size(16, 16)
        Me.picSortDesc.TabIndex = 56
        Me.picSortDesc.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSortDesc, "Sort descending")
        '
        'picSortAsc
        '
        Me.picSortAsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSortAsc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSortAsc.Image = CType(resources.GetObject("picSortAsc.Image"), System.Drawing.Image)
        Me.picSortAsc.Location = New System.Drawing.Point(326, 12)
        Me.picSortAsc.Name = "picSortAsc"
        Me.picSortAsc.Size = New System.Drawing.Size(16, 16)
        Me.picSortAsc.TabIndex = 55
        Me.picSortAsc.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSortAsc, "Sort ascending")
        '
        'picUp
        '
        Me.picUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUp.Image = CType(resources.GetObject("picUp.Image"), System.Drawing.Image)
        Me.picUp.Location = New System.Drawing.Point(272, 12)
        Me.picUp.Name = "picUp"
        Me.picUp.Size = New System.Drawing.Size(16, 16)
        Me.picUp.TabIndex = 54
        Me.picUp.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUp, "Move up")
        '
        'picDown
        '
        Me.picDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDown.Image = CType(resources.GetObject("picDown.Image"), System.Drawing.Image)
        Me.picDown.Location = New System.Drawing.Point(294, 12)
        Me.picDown.Name = "picDown"
        Me.picDown.Size = New System.Drawing.Size(16, 16)
        Me.picDown.TabIndex = 53
        Me.picDown.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picDown, "Move down")
        '
        'F_Sinking_Fund_Reorder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(376, 395)
        Me.Controls.Add(Me.picSortDesc)
        Me.Controls.Add(Me.picSortAsc)
        Me.Controls.Add(Me.picUp)
        Me.Controls.Add(Me.picDown)
        Me.Controls.Add(Me.btnIncludeAll)
        Me.Controls.Add(Me.btnExcludeAll)
        Me.Controls.Add(Me.lvwSpecialFocuses)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Sinking_Fund_Reorder"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reorder Sinking Funds"
        CType(Me.picSortDesc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSortAsc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnIncludeAll As System.Windows.Forms.Button
    Friend WithEvents btnExcludeAll As System.Windows.Forms.Button
    Friend WithEvents chdrIncome As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrShown As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lvwSpecialFocuses As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents picSortDesc As System.Windows.Forms.PictureBox
    Friend WithEvents picSortAsc As System.Windows.Forms.PictureBox
    Friend WithEvents picUp As System.Windows.Forms.PictureBox
    Friend WithEvents picDown As System.Windows.Forms.PictureBox
    Friend WithEvents chdrReachBy As System.Windows.Forms.ColumnHeader
End Class
