<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Export_Type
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
        Me.lnkComma = New System.Windows.Forms.LinkLabel()
        Me.lnkTab = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'lnkComma
        '
        Me.lnkComma.AutoSize = True
        Me.lnkComma.Location = New System.Drawing.Point(41, 25)
        Me.lnkComma.Name = "lnkComma"
        Me.lnkComma.Size = New System.Drawing.Size(86, 13)
        Me.lnkComma.TabIndex = 0
        Me.lnkComma.TabStop = True
        Me.lnkComma.Text = "Comma delimited"
        '
        'lnkTab
        '
        Me.lnkTab.AutoSize = True
        Me.lnkTab.Location = New System.Drawing.Point(41, 55)
        Me.lnkTab.Name = "lnkTab"
        Me.lnkTab.Size = New System.Drawing.Size(70, 13)
        Me.lnkTab.TabIndex = 1
        Me.lnkTab.TabStop = True
        Me.lnkTab.Text = "Tab delimited"
        '
        'F_Export_Type
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(179, 100)
        Me.Controls.Add(Me.lnkTab)
        Me.Controls.Add(Me.lnkComma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Export_Type"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export File Type"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lnkComma As LinkLabel
    Friend WithEvents lnkTab As LinkLabel
End Class
