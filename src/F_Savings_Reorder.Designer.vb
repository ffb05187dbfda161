<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Savings_Reorder
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Savings_Reorder))
        Me.btnIncludeAll = New System.Windows.Forms.Button()
        Me.btnExcludeAll = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picSortDesc = New System.Windows.Forms.PictureBox()
        Me.picSortAsc = New System.Windows.Forms.PictureBox()
        Me.picUp = New System.Windows.Forms.PictureBox()
        Me.picDown = New System.Windows.Forms.PictureBox()
        Me.lvwSavings = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrIncome = New System.Windows.Forms.ColumnHeader()
        Me.chdrShown = New System.Windows.Forms.ColumnHeader()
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
        Me.btnIncludeAll.TabIndex = 2
        Me.btnIncludeAll.Text = "Include All"
        Me.tlpTooltip.SetToolTip(Me.btnIncludeAll, "Insert a Y in the shown column on all rows (Ctrl+Shift+F4)")
        Me.btnIncludeAll.UseVisualStyleBackColor = False
        '
        'btnExcludeAll
        '
        Me.btnExcludeAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExcludeAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcludeAll.Location = New System.Drawing.Point(93, 360)
        Me.btnExcludeAll.Name = "btnExcludeAll"
        Me.btnExcludeAll.Size = New System.Drawing.Size(75, 23)
        Me.btnExcludeAll.TabIndex = 1
        Me.btnExcludeAll.Text = "Exclude All"
        Me.tlpTooltip.SetToolTip(Me.btnExcludeAll, "Clear the shown column (Ctrl+Shift+F3)")
        Me.btnExcludeAll.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(288, 360)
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
        Me.picSortDesc.Location = New System.Drawing.Point(347, 12)
        Me.picSortDesc.Name = "picSortDesc"
        Me.picSortDesc.Size = New System.Drawing.Size(16, 16)
        Me.picSortDesc.TabIndex = 60
        Me.picSortDesc.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSortDesc, "Sort descending")
        '
        'picSortAsc
        '
        Me.picSortAsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSortAsc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSortAsc.Image = CType(resources.GetObject("picSortAsc.Image"), System.Drawing.Image)
        Me.picSortAsc.Location = New System.Drawing.Point(325, 12)
        Me.picSortAsc.Name = "picSortAsc"
        Me.picSortAsc.Size = New System.Drawing.Size(16, 16)
        Me.picSortAsc.TabIndex = 59
        Me.picSortAsc.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSortAsc, "Sort ascending")
        '
        'picUp
        '
        Me.picUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUp.Image = CType(resources.GetObject("picUp.Image"), System.Drawing.Image)
        Me.picUp.Location = New System.Drawing.Point(271, 12)
        Me.picUp.Name = "picUp"
        Me.picUp.Size = New System.Drawing.Size(16, 16)
        Me.picUp.TabIndex = 58
        Me.picUp.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUp, "Move up")
        '
        'picDown
        '
        Me.picDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDown.Image = CType(resources.GetObject("picDown.Image"), System.Drawing.Image)
        Me.picDown.Location = New System.Drawing.Point(293, 12)
        Me.picDown.Name = "picDown"
        Me.picDown.Size = New System.Drawing.Size(16, 16)
        Me.picDown.TabIndex = 57
        Me.picDown.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picDown, "Move down")
        '
        'lvwSavings
        '
        Me.lvwSavings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSavings.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSavings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrIncome, Me.chdrShown})
        Me.lvwSavings.FullRowSelect = True
        Me.lvwSavings.HideSelection = False
        Me.lvwSavings.Location = New System.Drawing.Point(12, 34)
        Me.lvwSavings.MultiSelect = False
        Me.lvwSavings.Name = "lvwSavings"
        Me.lvwSavings.Size = New System.Drawing.Size(351, 320)
        Me.lvwSavings.TabIndex = 0
        Me.lvwSavings.UseCompatibleStateImageBehavior = False
        Me.lvwSavings.View = System.Windows.Forms.View.Details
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
        'F_Savings_Reorder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(375, 395)
        Me.Controls.Add(Me.picSortDesc)
        Me.Controls.Add(Me.picSortAsc)
        Me.Controls.Add(Me.picUp)
        Me.Controls.Add(Me.picDown)
        Me.Controls.Add(Me.btnIncludeAll)
        Me.Controls.Add(Me.btnExcludeAll)
        Me.Controls.Add(Me.lvwSavings)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Savings_Reorder"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reorder Saving"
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
    Friend WithEvents lvwSavings As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents picSortDesc As System.Windows.Forms.PictureBox
    Friend WithEvents picSortAsc As System.Windows.Forms.PictureBox
    Friend WithEvents picUp As System.Windows.Forms.PictureBox
    Friend WithEvents picDown As System.Windows.Forms.PictureBox
End Class
