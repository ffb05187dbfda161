<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Bill_Next_Payment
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
Me.lblDate = New System.Windows.Forms.Label()
Me.txtDate = New System.Windows.Forms.TextBox()
Me.txtAmount = New System.Windows.Forms.TextBox()
Me.lblAmount = New System.Windows.Forms.Label()
Me.btnOK = New System.Windows.Forms.Button()
Me.txtBill = New System.Windows.Forms.TextBox()
Me.lblBill = New System.Windows.Forms.Label()
Me.SuspendLayout()
'
'lblDate
'
Me.lblDate.AutoSize = True
Me.lblDate.Location = New System.Drawing.Point(11, 51)
Me.lblDate.Name = "lblDate"
Me.lblDate.Size = New System.Drawing.Size(30, 13)
Me.lblDate.TabIndex = 0
Me.lblDate.Text = "Date"
'
'txtDate
'
Me.txtDate.Location = New System.Drawing.Point(60, 48)
Me.txtDate.Name = "txtDate"
Me.txtDate.ReadOnly = True
Me.txtDate.Size = New System.Drawing.Size(100, 20)
Me.txtDate.TabIndex = 1
Me.txtDate.TabStop = False
'
'txtAmount
'
Me.txtAmount.Location = New System.Drawing.Point(60, 74)
Me.txtAmount.Name = "txtAmount"
Me.txtAmount.Size = New System.Drawing.Size(100, 20)
Me.txtAmount.TabIndex = 0
Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'lblAmount
'
Me.lblAmount.AutoSize = True
Me.lblAmount.Location = New System.Drawing.Point(11, 77)
Me.lblAmount.Name = "lblAmount"
Me.lblAmount.Size = New System.Drawing.Size(43, 13)
Me.lblAmount.TabIndex = 24
Me.lblAmount.Text = "Amount"
'
'btnOK
'
Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
Me.btnOK.Location = New System.Drawing.Point(204, 127)
Me.btnOK.Name = "btnOK"
Me.btnOK.Size = New System.Drawing.Size(75, 23)
Me.btnOK.TabIndex = 1
Me.btnOK.Text = "OK"
Me.btnOK.UseVisualStyleBackColor = False
'
'txtBill
'
Me.txtBill.Location = New System.Drawing.Point(60, 22)
Me.txtBill.Name = "txtBill"
Me.txtBill.ReadOnly = True
Me.txtBill.Size = New System.Drawing.Size(219, 20)
Me.txtBill.TabIndex = 26
Me.txtBill.TabStop = False
'
'lblBill
'
Me.lblBill.AutoSize = True
Me.lblBill.Location = New System.Drawing.Point(11, 25)
Me.lblBill.Name = "lblBill"
Me.lblBill.Size = New System.Drawing.Size(20, 13)
Me.lblBill.TabIndex = 25
Me.lblBill.Text = "Bill"
'
'F_Bill_Next_Payment
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.Color.White
Me.ClientSize = New System.Drawing.Size(291, 162)
Me.Controls.Add(Me.txtBill)
Me.Controls.Add(Me.lblBill)
Me.Controls.Add(Me.btnOK)
Me.Controls.Add(Me.txtAmount)
Me.Controls.Add(Me.lblAmount)
Me.Controls.Add(Me.txtDate)
Me.Controls.Add(Me.lblDate)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.KeyPreview = True
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "F_Bill_Next_Payment"
Me.ShowIcon = False
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Next Payment"
Me.ResumeLayout(false)
Me.PerformLayout

End Sub
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtBill As System.Windows.Forms.TextBox
    Friend WithEvents lblBill As System.Windows.Forms.Label
End Class
