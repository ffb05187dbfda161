<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Sinking_Fund_List_All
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Sinking_Fund_List_All))
        Me.lvwSpecialFocus = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrName = New System.Windows.Forms.ColumnHeader()
        Me.chdrShown = New System.Windows.Forms.ColumnHeader()
        Me.chdrGoal = New System.Windows.Forms.ColumnHeader()
        Me.chdrStart = New System.Windows.Forms.ColumnHeader()
        Me.chdrSetAsideOn = New System.Windows.Forms.ColumnHeader()
        Me.chdrReachBy = New System.Windows.Forms.ColumnHeader()
        Me.chdrBalance = New System.Windows.Forms.ColumnHeader()
        Me.chdrLinkedTo = New System.Windows.Forms.ColumnHeader()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picPrint = New System.Windows.Forms.PictureBox()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvwSpecialFocus
        '
        Me.lvwSpecialFocus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwSpecialFocus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSpecialFocus.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrName, Me.chdrShown, Me.chdrGoal, Me.chdrStart, Me.chdrSetAsideOn, Me.chdrReachBy, Me.chdrBalance, Me.chdrLinkedTo})
        Me.lvwSpecialFocus.FullRowSelect = True
        Me.lvwSpecialFocus.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSpecialFocus.HideSelection = False
        Me.lvwSpecialFocus.Location = New System.Drawing.Point(12, 34)
        Me.lvwSpecialFocus.MultiSelect = False
        Me.lvwSpecialFocus.Name = "lvwSpecialFocus"
        Me.lvwSpecialFocus.Size = New System.Drawing.Size(857, 483)
        Me.lvwSpecialFocus.TabIndex = 0
        Me.lvwSpecialFocus.TabStop = False
        Me.lvwSpecialFocus.UseCompatibleStateImageBehavior = False
        Me.lvwSpecialFocus.View = System.Windows.Forms.View.Details
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 150
        '
        'chdrShown
        '
        Me.chdrShown.Text = "Included"
        Me.chdrShown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrShown.Width = 58
        '
        'chdrGoal
        '
        Me.chdrGoal.Text = "Goal"
        Me.chdrGoal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrGoal.Width = 100
        '
        'chdrStart
        '
        Me.chdrStart.Text = "Start"
        Me.chdrStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrStart.Width = 90
        '
        'chdrSetAsideOn
        '
        Me.chdrSetAsideOn.Text = "Set Aside On"
        Me.chdrSetAsideOn.Width = 90
        '
        'chdrReachBy
        '
        Me.chdrReachBy.Text = "Reach By"
        Me.chdrReachBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrReachBy.Width = 90
        '
        'chdrBalance
        '
        Me.chdrBalance.Text = "Ledger Bal"
        Me.chdrBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBalance.Width = 100
        '
        'chdrLinkedTo
        '
        Me.chdrLinkedTo.Text = "Linked To"
        Me.chdrLinkedTo.Width = 150
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(853, 12)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 53
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'F_Sinking_Fund_List_All
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(881, 529)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.lvwSpecialFocus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Sinking_Fund_List_All"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sinking Funds"
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrGoal As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrSetAsideOn As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrReachBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrStart As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrShown As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lvwSpecialFocus As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents chdrLinkedTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
End Class
