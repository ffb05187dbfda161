<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Statements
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
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.lvwStatements = New System.Windows.Forms.ListView()
        Me.chdrClosingDate = New System.Windows.Forms.ColumnHeader()
        Me.chdrPaymentDue = New System.Windows.Forms.ColumnHeader()
        Me.chdrNewBalance = New System.Windows.Forms.ColumnHeader()
        Me.chdrPaymentsMade = New System.Windows.Forms.ColumnHeader()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblCardName.Location = New System.Drawing.Point(12, 9)
        Me.lblCardName.Text = "Card"
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.TabIndex = 0
        '
        'lvwStatements
        '
        Me.lvwStatements.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwStatements.FullRowSelect = True
        Me.lvwStatements.HideSelection = False
        Me.lvwStatements.MultiSelect = False
        Me.lvwStatements.View = System.Windows.Forms.View.Details
        Me.lvwStatements.Location = New System.Drawing.Point(12, 32)
        Me.lvwStatements.Size = New System.Drawing.Size(360, 240)
        Me.lvwStatements.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrClosingDate, Me.chdrPaymentDue, Me.chdrNewBalance, Me.chdrPaymentsMade})
        Me.lvwStatements.Name = "lvwStatements"
        Me.lvwStatements.TabIndex = 1
        '
        'chdrClosingDate
        '
        Me.chdrClosingDate.Text = "Closing Date"
        Me.chdrClosingDate.Width = 85
        '
        'chdrPaymentDue
        '
        Me.chdrPaymentDue.Text = "Payment Due"
        Me.chdrPaymentDue.Width = 85
        '
        'chdrNewBalance
        '
        Me.chdrNewBalance.Text = "New Balance"
        Me.chdrNewBalance.Width = 90
        Me.chdrNewBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chdrPaymentsMade
        '
        Me.chdrPaymentsMade.Text = "Paid"
        Me.chdrPaymentsMade.Width = 80
        Me.chdrPaymentsMade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(297, 280)
        Me.btnClose.Size = New System.Drawing.Size(75, 24)
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 2
        '
        'F_Credit_Card_Statements
        '
        Me.CancelButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 316)
        Me.Controls.Add(Me.lblCardName)
        Me.Controls.Add(Me.lvwStatements)
        Me.Controls.Add(Me.btnClose)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card_Statements"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Credit Card Statements"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents lvwStatements As System.Windows.Forms.ListView
    Friend WithEvents chdrClosingDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPaymentDue As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrNewBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPaymentsMade As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
