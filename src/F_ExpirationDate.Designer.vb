<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ExpirationDate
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
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.txtExpireDate = New System.Windows.Forms.TextBox()
        Me.lblBuy = New System.Windows.Forms.Label()
        Me.btnBuy = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 15)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(200, 20)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "The evaluation period ends on"
        '
        'txtExpireDate
        '
        Me.txtExpireDate.Location = New System.Drawing.Point(218, 12)
        Me.txtExpireDate.Name = "txtExpireDate"
        Me.txtExpireDate.ReadOnly = True
        Me.txtExpireDate.Size = New System.Drawing.Size(100, 20)
        Me.txtExpireDate.TabIndex = 1
        Me.txtExpireDate.TabStop = False
        '
        'lblBuy
        '
        Me.lblBuy.Location = New System.Drawing.Point(12, 45)
        Me.lblBuy.Name = "lblBuy"
        Me.lblBuy.Size = New System.Drawing.Size(306, 30)
        Me.lblBuy.TabIndex = 2
        Me.lblBuy.Text = "After that date the program needs an activation code to start."
        '
        'btnBuy
        '
        Me.btnBuy.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnBuy.Location = New System.Drawing.Point(132, 85)
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.Size = New System.Drawing.Size(90, 25)
        Me.btnBuy.TabIndex = 3
        Me.btnBuy.Text = "Buy now"
        Me.btnBuy.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(228, 85)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 25)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'F_ExpirationDate
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(332, 122)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnBuy)
        Me.Controls.Add(Me.lblBuy)
        Me.Controls.Add(Me.txtExpireDate)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ExpirationDate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Evaluation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents txtExpireDate As System.Windows.Forms.TextBox
    Friend WithEvents lblBuy As System.Windows.Forms.Label
    Friend WithEvents btnBuy As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
