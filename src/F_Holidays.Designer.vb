<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Holidays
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Holidays))
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picClear = New System.Windows.Forms.PictureBox()
        Me.picUp = New System.Windows.Forms.PictureBox()
        Me.picDown = New System.Windows.Forms.PictureBox()
        Me.picTrash = New System.Windows.Forms.PictureBox()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.picNew = New System.Windows.Forms.PictureBox()
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.lvwHolidays = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrName = New System.Windows.Forms.ColumnHeader()
        Me.chdrHappensOn = New System.Windows.Forms.ColumnHeader()
        Me.chdrIncome = New System.Windows.Forms.ColumnHeader()
        Me.chdrBill = New System.Windows.Forms.ColumnHeader()
        Me.chdrCreditCard = New System.Windows.Forms.ColumnHeader()
        CType(Me.picClear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picClear
        '
        Me.picClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClear.Image = CType(resources.GetObject("picClear.Image"), System.Drawing.Image)
        Me.picClear.Location = New System.Drawing.Point(750, 8)
        Me.picClear.Name = "picClear"
        Me.picClear.Size = New System.Drawing.Size(16, 16)
        Me.picClear.TabIndex = 37
        Me.picClear.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picClear, "Delete all holidays")
        '
        'picUp
        '
        Me.picUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUp.Image = CType(resources.GetObject("picUp.Image"), System.Drawing.Image)
        Me.picUp.Location = New System.Drawing.Point(696, 8)
        Me.picUp.Name = "picUp"
        Me.picUp.Size = New System.Drawing.Size(16, 16)
        Me.picUp.TabIndex = 36
        Me.picUp.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUp, "Move up")
        '
        'picDown
        '
        Me.picDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDown.Image = CType(resources.GetObject("picDown.Image"), System.Drawing.Image)
        Me.picDown.Location = New System.Drawing.Point(718, 8)
        Me.picDown.Name = "picDown"
        Me.picDown.Size = New System.Drawing.Size(16, 16)
        Me.picDown.TabIndex = 35
        Me.picDown.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picDown, "Move down")
        '
        'picTrash
        '
        Me.picTrash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTrash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"), System.Drawing.Image)
        Me.picTrash.Location = New System.Drawing.Point(664, 8)
        Me.picTrash.Name = "picTrash"
        Me.picTrash.Size = New System.Drawing.Size(16, 16)
        Me.picTrash.TabIndex = 32
        Me.picTrash.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picTrash, "Delete")
        '
        'picEdit
        '
        Me.picEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"), System.Drawing.Image)
        Me.picEdit.Location = New System.Drawing.Point(642, 8)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(16, 16)
        Me.picEdit.TabIndex = 31
        Me.picEdit.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEdit, "Edit")
        '
        'picNew
        '
        Me.picNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNew.Image = CType(resources.GetObject("picNew.Image"), System.Drawing.Image)
        Me.picNew.Location = New System.Drawing.Point(620, 8)
        Me.picNew.Name = "picNew"
        Me.picNew.Size = New System.Drawing.Size(16, 16)
        Me.picNew.TabIndex = 30
        Me.picNew.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picNew, "Add")
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(773, 8)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 47
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'lvwHolidays
        '
        Me.lvwHolidays.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwHolidays.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwHolidays.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrName, Me.chdrHappensOn, Me.chdrIncome, Me.chdrBill, Me.chdrCreditCard})
        Me.lvwHolidays.FullRowSelect = True
        Me.lvwHolidays.HideSelection = False
        Me.lvwHolidays.Location = New System.Drawing.Point(12, 30)
        Me.lvwHolidays.MultiSelect = False
        Me.lvwHolidays.Name = "lvwHolidays"
        Me.lvwHolidays.Size = New System.Drawing.Size(777, 380)
        Me.lvwHolidays.TabIndex = 0
        Me.lvwHolidays.TabStop = False
        Me.lvwHolidays.UseCompatibleStateImageBehavior = False
        Me.lvwHolidays.View = System.Windows.Forms.View.Details
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 179
        '
        'chdrHappensOn
        '
        Me.chdrHappensOn.Text = "Happens On"
        Me.chdrHappensOn.Width = 348
        '
        'chdrIncome
        '
        Me.chdrIncome.Text = "Incomes"
        Me.chdrIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrIncome.Width = 72
        '
        'chdrBill
        '
        Me.chdrBill.Text = "Bills"
        Me.chdrBill.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBill.Width = 72
        '
        'chdrCreditCard
        '
        Me.chdrCreditCard.Text = "Charges"
        Me.chdrCreditCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrCreditCard.Width = 72
        '
        'F_Holidays
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(801, 422)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.picClear)
        Me.Controls.Add(Me.picUp)
        Me.Controls.Add(Me.picDown)
        Me.Controls.Add(Me.picTrash)
        Me.Controls.Add(Me.picEdit)
        Me.Controls.Add(Me.picNew)
        Me.Controls.Add(Me.lvwHolidays)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Holidays"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Holidays"
        CType(Me.picClear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrHappensOn As System.Windows.Forms.ColumnHeader
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents chdrIncome As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBill As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrCreditCard As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwHolidays As C_FlashFreeListview
    Friend WithEvents picClear As System.Windows.Forms.PictureBox
    Friend WithEvents picUp As System.Windows.Forms.PictureBox
    Friend WithEvents picDown As System.Windows.Forms.PictureBox
    Friend WithEvents picTrash As System.Windows.Forms.PictureBox
    Friend WithEvents picEdit As System.Windows.Forms.PictureBox
    Friend WithEvents picNew As System.Windows.Forms.PictureBox
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
End Class
