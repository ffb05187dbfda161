<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Data_Sets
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Data_Sets))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picTrash = New System.Windows.Forms.PictureBox()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.picNew = New System.Windows.Forms.PictureBox()
        Me.lblList = New System.Windows.Forms.Label()
        Me.cmbList = New System.Windows.Forms.ComboBox()
        Me.lvwDataSets = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrHidden = New System.Windows.Forms.ColumnHeader()
        Me.chdrName = New System.Windows.Forms.ColumnHeader()
        Me.chdrCheckingAccount = New System.Windows.Forms.ColumnHeader()
        Me.chdrFolder = New System.Windows.Forms.ColumnHeader()
        Me.chdrAdvPlan = New System.Windows.Forms.ColumnHeader()
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(604, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(61, 24)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Open"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'picTrash
        '
        Me.picTrash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTrash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"), System.Drawing.Image)
        Me.picTrash.Location = New System.Drawing.Point(725, 8)
        Me.picTrash.Name = "picTrash"
        Me.picTrash.Size = New System.Drawing.Size(16, 16)
        Me.picTrash.TabIndex = 20
        Me.picTrash.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picTrash, "Delete")
        '
        'picEdit
        '
        Me.picEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"), System.Drawing.Image)
        Me.picEdit.Location = New System.Drawing.Point(703, 8)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(16, 16)
        Me.picEdit.TabIndex = 19
        Me.picEdit.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEdit, "Edit")
        '
        'picNew
        '
        Me.picNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNew.Image = CType(resources.GetObject("picNew.Image"), System.Drawing.Image)
        Me.picNew.Location = New System.Drawing.Point(681, 8)
        Me.picNew.Name = "picNew"
        Me.picNew.Size = New System.Drawing.Size(16, 16)
        Me.picNew.TabIndex = 18
        Me.picNew.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picNew, "Add")
        '
        'lblList
        '
        Me.lblList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList.AutoSize = True
        Me.lblList.BackColor = System.Drawing.Color.Transparent
        Me.lblList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblList.ForeColor = System.Drawing.Color.Black
        Me.lblList.Location = New System.Drawing.Point(507, 7)
        Me.lblList.Name = "lblList"
        Me.lblList.Size = New System.Drawing.Size(27, 16)
        Me.lblList.TabIndex = 192
        Me.lblList.Text = "List"
        '
        'cmbList
        '
        Me.cmbList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbList.FormattingEnabled = True
        Me.cmbList.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbList.Location = New System.Drawing.Point(541, 5)
        Me.cmbList.Name = "cmbList"
        Me.cmbList.Size = New System.Drawing.Size(50, 21)
        Me.cmbList.TabIndex = 1
        '
        'lvwDataSets
        '
        Me.lvwDataSets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwDataSets.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwDataSets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrName, Me.chdrCheckingAccount, Me.chdrFolder, Me.chdrAdvPlan})
        Me.lvwDataSets.FullRowSelect = True
        Me.lvwDataSets.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwDataSets.HideSelection = False
        Me.lvwDataSets.Location = New System.Drawing.Point(12, 34)
        Me.lvwDataSets.MultiSelect = False
        Me.lvwDataSets.Name = "lvwDataSets"
        Me.lvwDataSets.Size = New System.Drawing.Size(729, 366)
        Me.lvwDataSets.TabIndex = 0
        Me.lvwDataSets.UseCompatibleStateImageBehavior = False
        Me.lvwDataSets.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 170
        '
        'chdrCheckingAccount
        '
        Me.chdrCheckingAccount.Text = "Checking account"
        Me.chdrCheckingAccount.Width = 165
        '
        'chdrFolder
        '
        Me.chdrFolder.Text = "Folder"
        Me.chdrFolder.Width = 279
        '
        'chdrAdvPlan
        '
        Me.chdrAdvPlan.Text = "Adv Plan"
        Me.chdrAdvPlan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAdvPlan.Width = 90
        '
        'F_Data_Sets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(753, 412)
        Me.Controls.Add(Me.lblList)
        Me.Controls.Add(Me.cmbList)
        Me.Controls.Add(Me.picTrash)
        Me.Controls.Add(Me.picEdit)
        Me.Controls.Add(Me.picNew)
        Me.Controls.Add(Me.lvwDataSets)
        Me.Controls.Add(Me.btnOK)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(622, 451)
        Me.Name = "F_Data_Sets"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Budget Spaces"
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrFolder As System.Windows.Forms.ColumnHeader
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lvwDataSets As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents picTrash As System.Windows.Forms.PictureBox
    Friend WithEvents picEdit As System.Windows.Forms.PictureBox
    Friend WithEvents picNew As System.Windows.Forms.PictureBox
    Friend WithEvents chdrAdvPlan As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblList As System.Windows.Forms.Label
    Friend WithEvents cmbList As System.Windows.Forms.ComboBox
    Friend WithEvents chdrCheckingAccount As System.Windows.Forms.ColumnHeader
End Class
