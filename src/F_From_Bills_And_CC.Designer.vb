<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_From_Bills_And_CC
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
        Me.lvwBalances = New System.Windows.Forms.ListView()
        Me.colDate = New System.Windows.Forms.ColumnHeader()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colAmount = New System.Windows.Forms.ColumnHeader()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvwBalances
        '
        Me.lvwBalances.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDate, Me.colName, Me.colAmount})
        Me.lvwBalances.Location = New System.Drawing.Point(12, 12)
        Me.lvwBalances.Size = New System.Drawing.Size(420, 260)
        Me.lvwBalances.TabIndex = 0
        Me.lvwBalances.FullRowSelect = True
        Me.lvwBalances.HideSelection = False
        Me.lvwBalances.MultiSelect = False
        Me.lvwBalances.UseCompatibleStateImageBehavior = False
        Me.lvwBalances.View = System.Windows.Forms.View.Details
        Me.lvwBalances.Name = "lvwBalances"
        '
        'colDate
        '
        Me.colDate.Text = "Date"
        Me.colDate.Width = 90
        '
        'colName
        '
        Me.colName.Text = "Name"
        Me.colName.Width = 220
        '
        'colAmount
        '
        Me.colAmount.Text = "Amount"
        Me.colAmount.Width = 90
        Me.colAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(12, 286)
        Me.lblTotal.Text = "Total"
        Me.lblTotal.TabIndex = 1
        Me.lblTotal.Name = "lblTotal"
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(332, 283)
        Me.txtTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtTotal.TabIndex = 2
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotal.Name = "txtTotal"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(357, 315)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.Text = "Close"
        Me.btnClose.TabIndex = 3
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        '
        'F_From_Bills_And_CC
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(444, 350)
        Me.Controls.Add(Me.lvwBalances)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_From_Bills_And_CC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ledger Amounts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwBalances As System.Windows.Forms.ListView
    Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
