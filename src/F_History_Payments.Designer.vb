<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_History_Payments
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_History_Payments))
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.cmbGroups = New System.Windows.Forms.ComboBox()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.lvwPayees = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwPayments = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrHidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrPayeeName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrPayBillDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDateDue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAmount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrHowPaid = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrCreditCard = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblAvgAmount = New System.Windows.Forms.Label()
        Me.txtAvg = New System.Windows.Forms.TextBox()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblGroup
        '
        Me.lblGroup.AutoSize = True
        Me.lblGroup.Location = New System.Drawing.Point(12, 15)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(36, 13)
        Me.lblGroup.TabIndex = 7
        Me.lblGroup.Text = "Group"
        '
        'cmbGroups
        '
        Me.cmbGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroups.FormattingEnabled = True
        Me.cmbGroups.Location = New System.Drawing.Point(54, 12)
        Me.cmbGroups.Name = "cmbGroups"
        Me.cmbGroups.Size = New System.Drawing.Size(138, 21)
        Me.cmbGroups.TabIndex = 0
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(905, 12)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 48
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'lvwPayees
        '
        Me.lvwPayees.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwPayees.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrName})
        Me.lvwPayees.FullRowSelect = True
        Me.lvwPayees.HideSelection = False
        Me.lvwPayees.Location = New System.Drawing.Point(15, 39)
        Me.lvwPayees.MultiSelect = False
        Me.lvwPayees.Name = "lvwPayees"
        Me.lvwPayees.Size = New System.Drawing.Size(177, 360)
        Me.lvwPayees.TabIndex = 1
        Me.lvwPayees.UseCompatibleStateImageBehavior = False
        Me.lvwPayees.View = System.Windows.Forms.View.Details
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 150
        '
        'lvwPayments
        '
        Me.lvwPayments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwPayments.BackColor = System.Drawing.Color.White
        Me.lvwPayments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwPayments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrPayeeName, Me.chdrPayBillDate, Me.chdrDateDue, Me.chdrAmount, Me.chdrHowPaid, Me.chdrCreditCard})
        Me.lvwPayments.FullRowSelect = True
        Me.lvwPayments.GridLines = True
        Me.lvwPayments.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwPayments.HideSelection = False
        Me.lvwPayments.Location = New System.Drawing.Point(198, 39)
        Me.lvwPayments.MultiSelect = False
        Me.lvwPayments.Name = "lvwPayments"
        Me.lvwPayments.Size = New System.Drawing.Size(723, 360)
        Me.lvwPayments.TabIndex = 2
        Me.lvwPayments.UseCompatibleStateImageBehavior = False
        Me.lvwPayments.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrPayeeName
        '
        Me.chdrPayeeName.Text = "Payee"
        Me.chdrPayeeName.Width = 174
        '
        'chdrPayBillDate
        '
        Me.chdrPayBillDate.Text = "Pay Bill Date"
        Me.chdrPayBillDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrPayBillDate.Width = 90
        '
        'chdrDateDue
        '
        Me.chdrDateDue.Text = "Date Due"
        Me.chdrDateDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDateDue.Width = 90
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAmount.Width = 90
        '
        'chdrHowPaid
        '
        Me.chdrHowPaid.Text = "How Paid"
        Me.chdrHowPaid.Width = 122
        '
        'chdrCreditCard
        '
        Me.chdrCreditCard.Text = "Credit Card"
        Me.chdrCreditCard.Width = 122
        '
        'lblAvgAmount
        '
        Me.lblAvgAmount.AutoSize = True
        Me.lblAvgAmount.Location = New System.Drawing.Point(677, 15)
        Me.lblAvgAmount.Name = "lblAvgAmount"
        Me.lblAvgAmount.Size = New System.Drawing.Size(91, 13)
        Me.lblAvgAmount.TabIndex = 49
        Me.lblAvgAmount.Text = "Average amount: "
        '
        'txtAvg
        '
        Me.txtAvg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAvg.Location = New System.Drawing.Point(765, 15)
        Me.txtAvg.Name = "txtAvg"
        Me.txtAvg.ReadOnly = True
        Me.txtAvg.Size = New System.Drawing.Size(88, 13)
        Me.txtAvg.TabIndex = 50
        Me.txtAvg.TabStop = False
        Me.txtAvg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'F_History_Payments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(933, 411)
        Me.Controls.Add(Me.txtAvg)
        Me.Controls.Add(Me.lblAvgAmount)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.lvwPayees)
        Me.Controls.Add(Me.cmbGroups)
        Me.Controls.Add(Me.lblGroup)
        Me.Controls.Add(Me.lvwPayments)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(949, 450)
        Me.Name = "F_History_Payments"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Payment History"
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents cmbGroups As System.Windows.Forms.ComboBox
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDateDue As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrHowPaid As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrCreditCard As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPayBillDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPayeeName As System.Windows.Forms.ColumnHeader
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lvwPayments As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents lvwPayees As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents lblAvgAmount As System.Windows.Forms.Label
    Friend WithEvents txtAvg As System.Windows.Forms.TextBox
End Class
