<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Income_Reorder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Income_Reorder))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnIncludeAll = New System.Windows.Forms.Button()
        Me.btnExcludeAll = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picSortDesc = New System.Windows.Forms.PictureBox()
        Me.picSortAsc = New System.Windows.Forms.PictureBox()
        Me.picUp = New System.Windows.Forms.PictureBox()
        Me.picDown = New System.Windows.Forms.PictureBox()
        Me.lvwIncomes = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrIncome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrShown = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        CType(Me.picSortDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSortAsc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(287, 360)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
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
        'picSortDesc
        '
        Me.picSortDesc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSortDesc.Image = CType(resources.GetObject("picSortDesc.Image"), System.Drawing.Image)
        Me.picSortDesc.Location = New System.Drawing.Point(346, 12)
        Me.picSortDesc.Name = "picSortDesc"
        Me.picSortDesc.Size = New System.Drawing.Size(16, 16)
        Me.picSortDesc.TabIndex = 48
        Me.picSortDesc.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSortDesc, "Sort descending")
        '
        'picSortAsc
        '
        Me.picSortAsc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSortAsc.Image = CType(resources.GetObject("picSortAsc.Image"), System.Drawing.Image)
        Me.picSortAsc.Location = New System.Drawing.Point(324, 12)
        Me.picSortAsc.Name = "picSortAsc"
        Me.picSortAsc.Size = New System.Drawing.Size(16, 16)
        Me.picSortAsc.TabIndex = 47
        Me.picSortAsc.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSortAsc, "Sort ascending")
        '
        'picUp
        '
        Me.picUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUp.Image = CType(resources.GetObject("picUp.Image"), System.Drawing.Image)
        Me.picUp.Location = New System.Drawing.Point(270, 12)
        Me.picUp.Name = "picUp"
        Me.picUp.Size = New System.Drawing.Size(16, 16)
        Me.picUp.TabIndex = 46
        Me.picUp.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUp, "Move up")
        '
        'picDown
        '
        Me.picDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDown.Image = CType(resources.GetObject("picDown.Image"), System.Drawing.Image)
        Me.picDown.Location = New System.Drawing.Point(292, 12)
        Me.picDown.Name = "picDown"
        Me.picDown.Size = New System.Drawing.Size(16, 16)
        Me.picDown.TabIndex = 45
        Me.picDown.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picDown, "Move down")
        '
        'lvwIncomes
        '
        Me.lvwIncomes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwIncomes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwIncomes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrIncome, Me.chdrShown})
        Me.lvwIncomes.FullRowSelect = True
        Me.lvwIncomes.HideSelection = False
        Me.lvwIncomes.Location = New System.Drawing.Point(12, 34)
        Me.lvwIncomes.MultiSelect = False
        Me.lvwIncomes.Name = "lvwIncomes"
        Me.lvwIncomes.Size = New System.Drawing.Size(350, 320)
        Me.lvwIncomes.TabIndex = 0
        Me.lvwIncomes.UseCompatibleStateImageBehavior = False
        Me.lvwIncomes.View = System.Windows.Forms.View.Details
        '
        'chdrIncome
        '
        Me.chdrIncome.Text = "Name"
        Me.chdrIncome.Width = 260
        '
        'chdrShown
        '
        Me.chdrShown.Text = "Included"
        Me.chdrShown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrShown.Width = 58
        '
        'F_Income_Reorder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(374, 395)
        Me.Controls.Add(Me.picSortDesc)
        Me.Controls.Add(Me.picSortAsc)
        Me.Controls.Add(Me.picUp)
        Me.Controls.Add(Me.picDown)
        Me.Controls.Add(Me.btnExcludeAll)
        Me.Controls.Add(Me.btnIncludeAll)
        Me.Controls.Add(Me.lvwIncomes)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Income_Reorder"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Income List Order"
        CType(Me.picSortDesc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSortAsc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chdrIncome As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrShown As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnIncludeAll As System.Windows.Forms.Button
    Friend WithEvents btnExcludeAll As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lvwIncomes As C_FlashFreeListview
    Friend WithEvents picSortDesc As System.Windows.Forms.PictureBox
    Friend WithEvents picSortAsc As System.Windows.Forms.PictureBox
    Friend WithEvents picUp As System.Windows.Forms.PictureBox
    Friend WithEvents picDown As System.Windows.Forms.PictureBox
End Class
