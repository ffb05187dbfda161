<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Outgo_Categories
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Outgo_Categories))
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picUp = New System.Windows.Forms.PictureBox()
        Me.picDown = New System.Windows.Forms.PictureBox()
        Me.picTrash = New System.Windows.Forms.PictureBox()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.picNew = New System.Windows.Forms.PictureBox()
        Me.picSortAsc = New System.Windows.Forms.PictureBox()
        Me.picSortDesc = New System.Windows.Forms.PictureBox()
        Me.picList = New System.Windows.Forms.PictureBox()
        Me.lvwCategories = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrCategory = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAssignedToBill = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAssignedToCharge = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.picClear = New System.Windows.Forms.PictureBox()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSortAsc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSortDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picUp
        '
        Me.picUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUp.Image = CType(resources.GetObject("picUp.Image"), System.Drawing.Image)
        Me.picUp.Location = New System.Drawing.Point(283, 8)
        Me.picUp.Name = "picUp"
        Me.picUp.Size = New System.Drawing.Size(16, 16)
        Me.picUp.TabIndex = 42
        Me.picUp.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUp, "Move up")
        '
        'picDown
        '
        Me.picDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDown.Image = CType(resources.GetObject("picDown.Image"), System.Drawing.Image)
        Me.picDown.Location = New System.Drawing.Point(305, 8)
        Me.picDown.Name = "picDown"
        Me.picDown.Size = New System.Drawing.Size(16, 16)
        Me.picDown.TabIndex = 41
        Me.picDown.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picDown, "Move down")
        '
        'picTrash
        '
        Me.picTrash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTrash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"), System.Drawing.Image)
        Me.picTrash.Location = New System.Drawing.Point(251, 8)
        Me.picTrash.Name = "picTrash"
        Me.picTrash.Size = New System.Drawing.Size(16, 16)
        Me.picTrash.TabIndex = 40
        Me.picTrash.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picTrash, "Delete")
        '
        'picEdit
        '
        Me.picEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEdit.BackColor = System.Drawing.Color.Transparent
        Me.picEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"), System.Drawing.Image)
        Me.picEdit.Location = New System.Drawing.Point(229, 8)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(16, 16)
        Me.picEdit.TabIndex = 39
        Me.picEdit.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEdit, "Edit")
        '
        'picNew
        '
        Me.picNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNew.Image = CType(resources.GetObject("picNew.Image"), System.Drawing.Image)
        Me.picNew.Location = New System.Drawing.Point(207, 8)
        Me.picNew.Name = "picNew"
        Me.picNew.Size = New System.Drawing.Size(16, 16)
        Me.picNew.TabIndex = 38
        Me.picNew.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picNew, "Add")
        '
        'picSortAsc
        '
        Me.picSortAsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSortAsc.Image = CType(resources.GetObject("picSortAsc.Image"), System.Drawing.Image)
        Me.picSortAsc.Location = New System.Drawing.Point(337, 8)
        Me.picSortAsc.Name = "picSortAsc"
        Me.picSortAsc.Size = New System.Drawing.Size(16, 16)
        Me.picSortAsc.TabIndex = 43
        Me.picSortAsc.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSortAsc, "Sort ascending")
        '
        'picSortDesc
        '
        Me.picSortDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSortDesc.Image = CType(resources.GetObject("picSortDesc.Image"), System.Drawing.Image)
        Me.picSortDesc.Location = New System.Drawing.Point(359, 8)
        Me.picSortDesc.Name = "picSortDesc"
        Me.picSortDesc.Size = New System.Drawing.Size(16, 16)
        Me.picSortDesc.TabIndex = 44
        Me.picSortDesc.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSortDesc, "Sort descending")
        '
        'picList
        '
        Me.picList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picList.Image = CType(resources.GetObject("picList.Image"), System.Drawing.Image)
        Me.picList.Location = New System.Drawing.Point(412, 8)
        Me.picList.Name = "picList"
        Me.picList.Size = New System.Drawing.Size(16, 16)
        Me.picList.TabIndex = 45
        Me.picList.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picList, "Predefined list")
        '
        'lvwCategories
        '
        Me.lvwCategories.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCategories.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwCategories.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrCategory, Me.chdrAssignedToBill, Me.chdrAssignedToCharge})
        Me.lvwCategories.FullRowSelect = True
        Me.lvwCategories.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCategories.HideSelection = False
        Me.lvwCategories.Location = New System.Drawing.Point(12, 34)
        Me.lvwCategories.MultiSelect = False
        Me.lvwCategories.Name = "lvwCategories"
        Me.lvwCategories.Size = New System.Drawing.Size(416, 568)
        Me.lvwCategories.TabIndex = 0
        Me.lvwCategories.TabStop = False
        Me.lvwCategories.UseCompatibleStateImageBehavior = False
        Me.lvwCategories.View = System.Windows.Forms.View.Details
        '
        'chdrCategory
        '
        Me.chdrCategory.Text = ""
        Me.chdrCategory.Width = 167
        '
        'chdrAssignedToBill
        '
        Me.chdrAssignedToBill.Text = "Assigned to bill"
        Me.chdrAssignedToBill.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrAssignedToBill.Width = 116
        '
        'chdrAssignedToCharge
        '
        Me.chdrAssignedToCharge.Text = "Assigned to charge"
        Me.chdrAssignedToCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrAssignedToCharge.Width = 116
        '
        'picClear
        '
        Me.picClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClear.Image = CType(resources.GetObject("picClear.Image"), System.Drawing.Image)
        Me.picClear.Location = New System.Drawing.Point(390, 8)
        Me.picClear.Name = "picClear"
        Me.picClear.Size = New System.Drawing.Size(16, 16)
        Me.picClear.TabIndex = 46
        Me.picClear.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picClear, "Delete all unassigned outgo categories")
        '
        'F_Outgo_Categories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(440, 614)
        Me.Controls.Add(Me.picClear)
        Me.Controls.Add(Me.picList)
        Me.Controls.Add(Me.picSortDesc)
        Me.Controls.Add(Me.picSortAsc)
        Me.Controls.Add(Me.picUp)
        Me.Controls.Add(Me.picDown)
        Me.Controls.Add(Me.picTrash)
        Me.Controls.Add(Me.picEdit)
        Me.Controls.Add(Me.picNew)
        Me.Controls.Add(Me.lvwCategories)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Outgo_Categories"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Outgo Categories"
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSortAsc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSortDesc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chdrCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lvwCategories As C_FlashFreeListview
    Friend WithEvents picUp As System.Windows.Forms.PictureBox
    Friend WithEvents picDown As System.Windows.Forms.PictureBox
    Friend WithEvents picTrash As System.Windows.Forms.PictureBox
    Friend WithEvents picEdit As System.Windows.Forms.PictureBox
    Friend WithEvents picNew As System.Windows.Forms.PictureBox
    Friend WithEvents picSortAsc As System.Windows.Forms.PictureBox
    Friend WithEvents picSortDesc As System.Windows.Forms.PictureBox
    Friend WithEvents picList As System.Windows.Forms.PictureBox
    Friend WithEvents chdrAssignedToCharge As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAssignedToBill As System.Windows.Forms.ColumnHeader
    Friend WithEvents picClear As System.Windows.Forms.PictureBox
End Class
