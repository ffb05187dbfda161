<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Bill_Misc_Payments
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
        Me.lblBillName = New System.Windows.Forms.Label()
        Me.lvwPayments = New System.Windows.Forms.ListView()
        Me.colDate = New System.Windows.Forms.ColumnHeader()
        Me.colDescription = New System.Windows.Forms.ColumnHeader()
        Me.colAmount = New System.Windows.Forms.ColumnHeader()
        Me.colPaid = New System.Windows.Forms.ColumnHeader()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblBillName
        '
        Me.lblBillName.AutoSize = True
        Me.lblBillName.Location = New System.Drawing.Point(12, 12)
        Me.lblBillName.Text = " "
        Me.lblBillName.TabIndex = 0
        Me.lblBillName.Name = "lblBillName"
        '
        'lvwPayments
        '
        Me.lvwPayments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDate, Me.colDescription, Me.colAmount, Me.colPaid})
        Me.lvwPayments.Location = New System.Drawing.Point(12, 35)
        Me.lvwPayments.Size = New System.Drawing.Size(420, 240)
        Me.lvwPayments.TabIndex = 1
        Me.lvwPayments.FullRowSelect = True
        Me.lvwPayments.HideSelection = False
        Me.lvwPayments.MultiSelect = False
        Me.lvwPayments.UseCompatibleStateImageBehavior = False
        Me.lvwPayments.View = System.Windows.Forms.View.Details
        Me.lvwPayments.Name = "lvwPayments"
        '
        'colDate
        '
        Me.colDate.Text = "Due date"
        Me.colDate.Width = 90
        '
        'colDescription
        '
        Me.colDescription.Text = "Description"
        Me.colDescription.Width = 160
        '
        'colAmount
        '
        Me.colAmount.Text = "Amount"
        Me.colAmount.Width = 80
        Me.colAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colPaid
        '
        Me.colPaid.Text = "Paid"
        Me.colPaid.Width = 80
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(12, 285)
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.Text = "Add"
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.btnAdd.Name = "btnAdd"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(93, 285)
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.TabIndex = 3
        Me.btnEdit.UseVisualStyleBackColor = True
        Me.btnEdit.Name = "btnEdit"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(174, 285)
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Name = "btnDelete"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(357, 285)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.Text = "Close"
        Me.btnClose.TabIndex = 5
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        '
        'F_Bill_Misc_Payments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(444, 320)
        Me.Controls.Add(Me.lblBillName)
        Me.Controls.Add(Me.lvwPayments)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Bill_Misc_Payments"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Miscellaneous Payments"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBillName As System.Windows.Forms.Label
    Friend WithEvents lvwPayments As System.Windows.Forms.ListView
    Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPaid As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
