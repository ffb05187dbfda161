<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Payment_Schedule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Credit_Card_Payment_Schedule))
        Me.txtCardName = New System.Windows.Forms.TextBox()
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.txtUncovered = New System.Windows.Forms.TextBox()
        Me.lblUncoveredCaption = New System.Windows.Forms.Label()
        Me.txtNewBalance = New System.Windows.Forms.TextBox()
        Me.lblNewBalance = New System.Windows.Forms.Label()
        Me.txtNewActivity = New System.Windows.Forms.TextBox()
        Me.lblNewActivity = New System.Windows.Forms.Label()
        Me.txtPaymentDue = New System.Windows.Forms.TextBox()
        Me.lblPaymentDue = New System.Windows.Forms.Label()
        Me.lblLastStatement = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnHistory = New System.Windows.Forms.Button()
        Me.picTrash = New System.Windows.Forms.PictureBox()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.picNew = New System.Windows.Forms.PictureBox()
        Me.picAdd = New System.Windows.Forms.PictureBox()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.btnStatements = New System.Windows.Forms.Button()
        Me.lblNormalDueDay = New System.Windows.Forms.Label()
        Me.lblRefundPosting = New System.Windows.Forms.Label()
        Me.lvwPayments = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrHidden = New System.Windows.Forms.ColumnHeader()
        Me.chdrDate = New System.Windows.Forms.ColumnHeader()
        Me.chdrDescription = New System.Windows.Forms.ColumnHeader()
        Me.chdrAmount = New System.Windows.Forms.ColumnHeader()
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCardName
        '
        Me.txtCardName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCardName.Location = New System.Drawing.Point(86, 20)
        Me.txtCardName.Name = "txtCardName"
        Me.txtCardName.ReadOnly = True
        Me.txtCardName.Size = New System.Drawing.Size(421, 20)
        Me.txtCardName.TabIndex = 23
        Me.txtCardName.TabStop = False
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Location = New System.Drawing.Point(9, 23)
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.Size = New System.Drawing.Size(58, 13)
        Me.lblCardName.TabIndex = 24
        Me.lblCardName.Text = "Card name"
        '
        'txtUncovered
        '
        Me.txtUncovered.Location = New System.Drawing.Point(417, 72)
        Me.txtUncovered.Name = "txtUncovered"
        Me.txtUncovered.ReadOnly = True
        Me.txtUncovered.Size = New System.Drawing.Size(90, 20)
        Me.txtUncovered.TabIndex = 32
        Me.txtUncovered.TabStop = False
        Me.txtUncovered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUncoveredCaption
        '
        Me.lblUncoveredCaption.AutoSize = True
        Me.lblUncoveredCaption.Location = New System.Drawing.Point(345, 75)
        Me.lblUncoveredCaption.Name = "lblUncoveredCaption"
        Me.lblUncoveredCaption.Size = New System.Drawing.Size(55, 13)
        Me.lblUncoveredCaption.TabIndex = 33
        Me.lblUncoveredCaption.Text = "Unbal amt"
        '
        'txtNewBalance
        '
        Me.txtNewBalance.Location = New System.Drawing.Point(248, 46)
        Me.txtNewBalance.Name = "txtNewBalance"
        Me.txtNewBalance.ReadOnly = True
        Me.txtNewBalance.Size = New System.Drawing.Size(90, 20)
        Me.txtNewBalance.TabIndex = 34
        Me.txtNewBalance.TabStop = False
        Me.txtNewBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNewBalance
        '
        Me.lblNewBalance.AutoSize = True
        Me.lblNewBalance.Location = New System.Drawing.Point(171, 49)
        Me.lblNewBalance.Name = "lblNewBalance"
        Me.lblNewBalance.Size = New System.Drawing.Size(70, 13)
        Me.lblNewBalance.TabIndex = 35
        Me.lblNewBalance.Text = "New balance"
        '
        'txtNewActivity
        '
        Me.txtNewActivity.Location = New System.Drawing.Point(417, 46)
        Me.txtNewActivity.Name = "txtNewActivity"
        Me.txtNewActivity.ReadOnly = True
        Me.txtNewActivity.Size = New System.Drawing.Size(90, 20)
        Me.txtNewActivity.TabIndex = 36
        Me.txtNewActivity.TabStop = False
        Me.txtNewActivity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNewActivity
        '
        Me.lblNewActivity.AutoSize = True
        Me.lblNewActivity.Location = New System.Drawing.Point(345, 49)
        Me.lblNewActivity.Name = "lblNewActivity"
        Me.lblNewActivity.Size = New System.Drawing.Size(65, 13)
        Me.lblNewActivity.TabIndex = 37
        Me.lblNewActivity.Text = "New activity"
        '
        'txtPaymentDue
        '
        Me.txtPaymentDue.Location = New System.Drawing.Point(248, 72)
        Me.txtPaymentDue.Name = "txtPaymentDue"
        Me.txtPaymentDue.ReadOnly = True
        Me.txtPaymentDue.Size = New System.Drawing.Size(90, 20)
        Me.txtPaymentDue.TabIndex = 38
        Me.txtPaymentDue.TabStop = False
        Me.txtPaymentDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaymentDue
        '
        Me.lblPaymentDue.AutoSize = True
        Me.lblPaymentDue.Location = New System.Drawing.Point(171, 75)
        Me.lblPaymentDue.Name = "lblPaymentDue"
        Me.lblPaymentDue.Size = New System.Drawing.Size(69, 13)
        Me.lblPaymentDue.TabIndex = 39
        Me.lblPaymentDue.Text = "Payment due"
        '
        'lblLastStatement
        '
        Me.lblLastStatement.AutoSize = True
        Me.lblLastStatement.Location = New System.Drawing.Point(9, 49)
        Me.lblLastStatement.Name = "lblLastStatement"
        Me.lblLastStatement.Size = New System.Drawing.Size(82, 13)
        Me.lblLastStatement.TabIndex = 40
        Me.lblLastStatement.Text = "Last statement: "
        '
        'btnHistory
        '
        Me.btnHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHistory.Location = New System.Drawing.Point(238, 537)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(99, 24)
        Me.btnHistory.TabIndex = 3
        Me.btnHistory.Text = "Payment History"
        Me.tlpTooltip.SetToolTip(Me.btnHistory, "Display payment history")
        Me.btnHistory.UseVisualStyleBackColor = False
        '
        'picTrash
        '
        Me.picTrash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTrash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"), System.Drawing.Image)
        Me.picTrash.Location = New System.Drawing.Point(491, 106)
        Me.picTrash.Name = "picTrash"
        Me.picTrash.Size = New System.Drawing.Size(16, 16)
        Me.picTrash.TabIndex = 45
        Me.picTrash.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picTrash, "Delete")
        '
        'picEdit
        '
        Me.picEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEdit.Image = CType(resources.GetObject("picEdit.Image"), System.Drawing.Image)
        Me.picEdit.Location = New System.Drawing.Point(469, 106)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(16, 16)
        Me.picEdit.TabIndex = 44
        Me.picEdit.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picEdit, "Edit")
        '
        'picNew
        '
        Me.picNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNew.Image = CType(resources.GetObject("picNew.Image"), System.Drawing.Image)
        Me.picNew.Location = New System.Drawing.Point(425, 106)
        Me.picNew.Name = "picNew"
        Me.picNew.Size = New System.Drawing.Size(16, 16)
        Me.picNew.TabIndex = 43
        Me.picNew.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picNew, "Add")
        '
        'picAdd
        '
        Me.picAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picAdd.Image = CType(resources.GetObject("picAdd.Image"), System.Drawing.Image)
        Me.picAdd.Location = New System.Drawing.Point(447, 106)
        Me.picAdd.Name = "picAdd"
        Me.picAdd.Size = New System.Drawing.Size(16, 16)
        Me.picAdd.TabIndex = 119
        Me.picAdd.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picAdd, "Apply")
        '
        'btnInfo
        '
        Me.btnInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInfo.Location = New System.Drawing.Point(12, 537)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(81, 24)
        Me.btnInfo.TabIndex = 1
        Me.btnInfo.Text = "Contact Info"
        Me.tlpTooltip.SetToolTip(Me.btnInfo, "Display credit card info")
        Me.btnInfo.UseVisualStyleBackColor = False
        '
        'btnStatements
        '
        Me.btnStatements.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStatements.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStatements.Location = New System.Drawing.Point(99, 537)
        Me.btnStatements.Name = "btnStatements"
        Me.btnStatements.Size = New System.Drawing.Size(133, 24)
        Me.btnStatements.TabIndex = 2
        Me.btnStatements.Text = "Reconciled Statements"
        Me.tlpTooltip.SetToolTip(Me.btnStatements, "Display previous statements")
        Me.btnStatements.UseVisualStyleBackColor = False
        '
        'lblNormalDueDay
        '
        Me.lblNormalDueDay.AutoSize = True
        Me.lblNormalDueDay.Location = New System.Drawing.Point(9, 75)
        Me.lblNormalDueDay.Name = "lblNormalDueDay"
        Me.lblNormalDueDay.Size = New System.Drawing.Size(84, 13)
        Me.lblNormalDueDay.TabIndex = 41
        Me.lblNormalDueDay.Text = "Normal due day:"
        '
        'lblRefundPosting
        '
        Me.lblRefundPosting.AutoSize = True
        Me.lblRefundPosting.Location = New System.Drawing.Point(9, 106)
        Me.lblRefundPosting.Name = "lblRefundPosting"
        Me.lblRefundPosting.Size = New System.Drawing.Size(183, 13)
        Me.lblRefundPosting.TabIndex = 42
        Me.lblRefundPosting.Text = "How refunds are handled shows here"
        '
        'lvwPayments
        '
        Me.lvwPayments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwPayments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwPayments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrDate, Me.chdrDescription, Me.chdrAmount})
        Me.lvwPayments.FullRowSelect = True
        Me.lvwPayments.HideSelection = False
        Me.lvwPayments.Location = New System.Drawing.Point(12, 128)
        Me.lvwPayments.Name = "lvwPayments"
        Me.lvwPayments.Size = New System.Drawing.Size(495, 403)
        Me.lvwPayments.TabIndex = 0
        Me.lvwPayments.UseCompatibleStateImageBehavior = False
        Me.lvwPayments.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrDate
        '
        Me.chdrDate.Text = "Date"
        Me.chdrDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDate.Width = 80
        '
        'chdrDescription
        '
        Me.chdrDescription.Text = "Description"
        Me.chdrDescription.Width = 280
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAmount.Width = 100
        '
        'F_Credit_Card_Payment_Schedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(519, 573)
        Me.Controls.Add(Me.btnStatements)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.picAdd)
        Me.Controls.Add(Me.picTrash)
        Me.Controls.Add(Me.picEdit)
        Me.Controls.Add(Me.picNew)
        Me.Controls.Add(Me.lblRefundPosting)
        Me.Controls.Add(Me.btnHistory)
        Me.Controls.Add(Me.lblNormalDueDay)
        Me.Controls.Add(Me.lblLastStatement)
        Me.Controls.Add(Me.txtPaymentDue)
        Me.Controls.Add(Me.lblPaymentDue)
        Me.Controls.Add(Me.txtNewActivity)
        Me.Controls.Add(Me.lblNewActivity)
        Me.Controls.Add(Me.txtNewBalance)
        Me.Controls.Add(Me.lblNewBalance)
        Me.Controls.Add(Me.txtUncovered)
        Me.Controls.Add(Me.lblUncoveredCaption)
        Me.Controls.Add(Me.lvwPayments)
        Me.Controls.Add(Me.txtCardName)
        Me.Controls.Add(Me.lblCardName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Payment_Schedule"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Credit Card Payment Schedule"
        CType(Me.picTrash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCardName As System.Windows.Forms.TextBox
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtUncovered As System.Windows.Forms.TextBox
    Friend WithEvents lblUncoveredCaption As System.Windows.Forms.Label
    Friend WithEvents txtNewBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblNewBalance As System.Windows.Forms.Label
    Friend WithEvents txtNewActivity As System.Windows.Forms.TextBox
    Friend WithEvents lblNewActivity As System.Windows.Forms.Label
    Friend WithEvents txtPaymentDue As System.Windows.Forms.TextBox
    Friend WithEvents lblPaymentDue As System.Windows.Forms.Label
    Friend WithEvents lblLastStatement As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lblNormalDueDay As System.Windows.Forms.Label
    Friend WithEvents btnHistory As System.Windows.Forms.Button
    Friend WithEvents lvwPayments As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents lblRefundPosting As System.Windows.Forms.Label
    Friend WithEvents picTrash As PictureBox
    Friend WithEvents picEdit As PictureBox
    Friend WithEvents picNew As PictureBox
    Friend WithEvents picAdd As PictureBox
    Friend WithEvents btnInfo As Button
    Friend WithEvents btnStatements As Button
End Class
