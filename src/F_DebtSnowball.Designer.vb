<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DebtSnowball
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DebtSnowball))
        Me.txtPaying = New System.Windows.Forms.TextBox()
        Me.lblPayingEachMonth = New System.Windows.Forms.Label()
        Me.lblMinimum = New System.Windows.Forms.Label()
        Me.picTrash = New System.Windows.Forms.PictureBox()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.picNew = New System.Windows.Forms.PictureBox()
        Me.picSelectAll = New System.Windows.Forms.PictureBox()
        Me.picUnselectAll = New System.Windows.Forms.PictureBox()
        Me.picUp = New System.Windows.Forms.PictureBox()
        Me.picDown = New System.Windows.Forms.PictureBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        Me.picClear = New System.Windows.Forms.PictureBox()
        Me.lvwCards = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrCheckBoxes = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrBalance = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrMinPayment = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrIntRate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrNextDueDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrPayments = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUnselectAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPaying
        '
        Me.txtPaying.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPaying.Location = New System.Drawing.Point(142, 487)
        Me.txtPaying.Name = "txtPaying"
        Me.txtPaying.Size = New System.Drawing.Size(115, 20)
        Me.txtPaying.TabIndex = 0
        Me.txtPaying.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPayingEachMonth
        '
        Me.lblPayingEachMonth.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPayingEachMonth.AutoSize = True
        Me.lblPayingEachMonth.Location = New System.Drawing.Point(12, 490)
        Me.lblPayingEachMonth.Name = "lblPayingEachMonth"
        Me.lblPayingEachMonth.Size = New System.Drawing.Size(124, 13)
        Me.lblPayingEachMonth.TabIndex = 3
        Me.lblPayingEachMonth.Text = "Total paying each month"
        '
        'lblMinimum
        '
        Me.lblMinimum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMinimum.AutoSize = True
        Me.lblMinimum.Location = New System.Drawing.Point(318, 490)
        Me.lblMinimum.Name = "lblMinimum"
        Me.lblMinimum.Size = New System.Drawing.Size(162, 13)
        Me.lblMinimum.TabIndex = 12
        Me.lblMinimum.Text = "Total minimum monthly payment: "
        '
        'picTrash
        '
        Me.picTrash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTrash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"), System.Drawing.Image)
        Me.picTrash.Location = New System.Drawing.Point(672, 11)
        Me.picTrash.Name = "picTrash"
        Me.picTrash.Size = New System.Drawing.Size(16, 16)
        Me.picTrash.TabIndex = 23
        Me.picTrash.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picTrash, "Delete")
        '
        'picEdit
        '
        Me.picEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"), System.Drawing.Image)
        Me.picEdit.Location = New System.Drawing.Point(650, 11)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(16, 16)
        Me.picEdit.TabIndex = 22
        Me.picEdit.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEdit, "Edit")
        '
        'picNew
        '
        Me.picNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNew.Image = CType(resources.GetObject("picNew.Image"), System.Drawing.Image)
        Me.picNew.Location = New System.Drawing.Point(628, 11)
        Me.picNew.Name = "picNew"
        Me.picNew.Size = New System.Drawing.Size(16, 16)
        Me.picNew.TabIndex = 21
        Me.picNew.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picNew, "Add")
        '
        'picSelectAll
        '
        Me.picSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSelectAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSelectAll.Image = CType(resources.GetObject("picSelectAll.Image"), System.Drawing.Image)
        Me.picSelectAll.Location = New System.Drawing.Point(736, 10)
        Me.picSelectAll.Name = "picSelectAll"
        Me.picSelectAll.Size = New System.Drawing.Size(16, 16)
        Me.picSelectAll.TabIndex = 25
        Me.picSelectAll.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picSelectAll, "Check all")
        '
        'picUnselectAll
        '
        Me.picUnselectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picUnselectAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUnselectAll.Image = CType(resources.GetObject("picUnselectAll.Image"), System.Drawing.Image)
        Me.picUnselectAll.Location = New System.Drawing.Point(758, 10)
        Me.picUnselectAll.Name = "picUnselectAll"
        Me.picUnselectAll.Size = New System.Drawing.Size(16, 16)
        Me.picUnselectAll.TabIndex = 24
        Me.picUnselectAll.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUnselectAll, "Uncheck all")
        '
        'picUp
        '
        Me.picUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picUp.Image = CType(resources.GetObject("picUp.Image"), System.Drawing.Image)
        Me.picUp.Location = New System.Drawing.Point(790, 11)
        Me.picUp.Name = "picUp"
        Me.picUp.Size = New System.Drawing.Size(16, 16)
        Me.picUp.TabIndex = 27
        Me.picUp.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picUp, "Move up")
        '
        'picDown
        '
        Me.picDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDown.Image = CType(resources.GetObject("picDown.Image"), System.Drawing.Image)
        Me.picDown.Location = New System.Drawing.Point(812, 11)
        Me.picDown.Name = "picDown"
        Me.picDown.Size = New System.Drawing.Size(16, 16)
        Me.picDown.TabIndex = 26
        Me.picDown.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picDown, "Move down")
        '
        'picCalculate
        '
        Me.picCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculate.Image = CType(resources.GetObject("picCalculate.Image"), System.Drawing.Image)
        Me.picCalculate.Location = New System.Drawing.Point(263, 489)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(16, 16)
        Me.picCalculate.TabIndex = 28
        Me.picCalculate.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalculate, "Calculate")
        '
        'picClear
        '
        Me.picClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClear.Image = CType(resources.GetObject("picClear.Image"), System.Drawing.Image)
        Me.picClear.Location = New System.Drawing.Point(704, 11)
        Me.picClear.Name = "picClear"
        Me.picClear.Size = New System.Drawing.Size(16, 16)
        Me.picClear.TabIndex = 29
        Me.picClear.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picClear, "Delete all")
        '
        'lvwCards
        '
        Me.lvwCards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCards.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwCards.CheckBoxes = True
        Me.lvwCards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrCheckBoxes, Me.chdrName, Me.chdrBalance, Me.chdrMinPayment, Me.chdrIntRate, Me.chdrNextDueDate, Me.chdrPayments})
        Me.lvwCards.FullRowSelect = True
        Me.lvwCards.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCards.HideSelection = False
        Me.lvwCards.Location = New System.Drawing.Point(12, 33)
        Me.lvwCards.MultiSelect = False
        Me.lvwCards.Name = "lvwCards"
        Me.lvwCards.Size = New System.Drawing.Size(816, 448)
        Me.lvwCards.TabIndex = 1
        Me.lvwCards.UseCompatibleStateImageBehavior = False
        Me.lvwCards.View = System.Windows.Forms.View.Details
        '
        'chdrCheckBoxes
        '
        Me.chdrCheckBoxes.Text = ""
        Me.chdrCheckBoxes.Width = 30
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 198
        '
        'chdrBalance
        '
        Me.chdrBalance.Text = "Balance"
        Me.chdrBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBalance.Width = 90
        '
        'chdrMinPayment
        '
        Me.chdrMinPayment.Text = "Min Payment"
        Me.chdrMinPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrMinPayment.Width = 90
        '
        'chdrIntRate
        '
        Me.chdrIntRate.Text = "Int Rate"
        Me.chdrIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chdrNextDueDate
        '
        Me.chdrNextDueDate.Text = "Next Due Date"
        Me.chdrNextDueDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrNextDueDate.Width = 90
        '
        'chdrPayments
        '
        Me.chdrPayments.Text = "Min Pymts"
        Me.chdrPayments.Width = 230
        '
        'F_DebtSnowball
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(840, 519)
        Me.Controls.Add(Me.picClear)
        Me.Controls.Add(Me.picCalculate)
        Me.Controls.Add(Me.picUp)
        Me.Controls.Add(Me.picDown)
        Me.Controls.Add(Me.picSelectAll)
        Me.Controls.Add(Me.picUnselectAll)
        Me.Controls.Add(Me.picTrash)
        Me.Controls.Add(Me.picEdit)
        Me.Controls.Add(Me.picNew)
        Me.Controls.Add(Me.lblMinimum)
        Me.Controls.Add(Me.lblPayingEachMonth)
        Me.Controls.Add(Me.txtPaying)
        Me.Controls.Add(Me.lvwCards)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_DebtSnowball"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Debt Snowball"
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUnselectAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chdrCheckBoxes As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrIntRate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrMinPayment As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrNextDueDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtPaying As System.Windows.Forms.TextBox
    Friend WithEvents lblPayingEachMonth As System.Windows.Forms.Label
    Friend WithEvents chdrPayments As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblMinimum As System.Windows.Forms.Label
    Friend WithEvents lvwCards As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents picTrash As System.Windows.Forms.PictureBox
    Friend WithEvents picEdit As System.Windows.Forms.PictureBox
    Friend WithEvents picNew As System.Windows.Forms.PictureBox
    Friend WithEvents picSelectAll As System.Windows.Forms.PictureBox
    Friend WithEvents picUnselectAll As System.Windows.Forms.PictureBox
    Friend WithEvents picUp As System.Windows.Forms.PictureBox
    Friend WithEvents picDown As System.Windows.Forms.PictureBox
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents picCalculate As System.Windows.Forms.PictureBox
    Friend WithEvents picClear As System.Windows.Forms.PictureBox
End Class
