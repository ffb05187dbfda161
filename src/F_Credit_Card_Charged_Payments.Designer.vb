<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Charged_Payments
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
        Me.lvwCards = New System.Windows.Forms.ListView()
        Me.chdrCard = New System.Windows.Forms.ColumnHeader()
        Me.chdrBill = New System.Windows.Forms.ColumnHeader()
        Me.chdrDueDate = New System.Windows.Forms.ColumnHeader()
        Me.chdrAuto = New System.Windows.Forms.ColumnHeader()
        Me.chdrAmount = New System.Windows.Forms.ColumnHeader()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvwCards
        '
        Me.lvwCards.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCards.FullRowSelect = True
        Me.lvwCards.HideSelection = False
        Me.lvwCards.MultiSelect = False
        Me.lvwCards.View = System.Windows.Forms.View.Details
        Me.lvwCards.Location = New System.Drawing.Point(12, 12)
        Me.lvwCards.Size = New System.Drawing.Size(520, 260)
        Me.lvwCards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrCard, Me.chdrBill, Me.chdrDueDate, Me.chdrAuto, Me.chdrAmount})
        Me.lvwCards.Name = "lvwCards"
        Me.lvwCards.TabIndex = 0
        '
        'chdrCard
        '
        Me.chdrCard.Text = "Credit Card"
        Me.chdrCard.Width = 130
        '
        'chdrBill
        '
        Me.chdrBill.Text = "Bill"
        Me.chdrBill.Width = 160
        '
        'chdrDueDate
        '
        Me.chdrDueDate.Text = "Due"
        Me.chdrDueDate.Width = 80
        '
        'chdrAuto
        '
        Me.chdrAuto.Text = "Auto"
        Me.chdrAuto.Width = 50
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.Width = 80
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(457, 280)
        Me.btnClose.Size = New System.Drawing.Size(75, 24)
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 1
        '
        'F_Credit_Card_Charged_Payments
        '
        Me.CancelButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 316)
        Me.Controls.Add(Me.lvwCards)
        Me.Controls.Add(Me.btnClose)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Charged_Payments"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bills Charged to Credit Cards"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwCards As System.Windows.Forms.ListView
    Friend WithEvents chdrCard As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBill As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDueDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAuto As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
