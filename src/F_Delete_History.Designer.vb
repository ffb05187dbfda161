<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Delete_History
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblDelete = New System.Windows.Forms.Label()
        Me.nudMonths = New System.Windows.Forms.NumericUpDown()
        Me.lblMonthsOld = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnBackup = New System.Windows.Forms.Button()
        CType(Me.nudMonths, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(204, 104)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Go"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lblDelete
        '
        Me.lblDelete.AutoSize = True
        Me.lblDelete.Location = New System.Drawing.Point(24, 47)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.Size = New System.Drawing.Size(142, 13)
        Me.lblDelete.TabIndex = 20
        Me.lblDelete.Text = "Delete information more than"
        '
        'nudMonths
        '
        Me.nudMonths.Increment = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudMonths.Location = New System.Drawing.Point(168, 45)
        Me.nudMonths.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudMonths.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudMonths.Name = "nudMonths"
        Me.nudMonths.Size = New System.Drawing.Size(40, 20)
        Me.nudMonths.TabIndex = 0
        Me.nudMonths.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'lblMonthsOld
        '
        Me.lblMonthsOld.AutoSize = True
        Me.lblMonthsOld.Location = New System.Drawing.Point(212, 47)
        Me.lblMonthsOld.Name = "lblMonthsOld"
        Me.lblMonthsOld.Size = New System.Drawing.Size(58, 13)
        Me.lblMonthsOld.TabIndex = 22
        Me.lblMonthsOld.Text = "months old"
        '
        'btnBackup
        '
        Me.btnBackup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBackup.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBackup.Location = New System.Drawing.Point(12, 104)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(75, 23)
        Me.btnBackup.TabIndex = 1
        Me.btnBackup.Text = "Backup"
        Me.btnBackup.UseVisualStyleBackColor = False
        '
        'F_Delete_History
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(291, 139)
        Me.Controls.Add(Me.btnBackup)
        Me.Controls.Add(Me.lblMonthsOld)
        Me.Controls.Add(Me.nudMonths)
        Me.Controls.Add(Me.lblDelete)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Delete_History"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delete Old Info"
        CType(Me.nudMonths, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblDelete As System.Windows.Forms.Label
    Friend WithEvents nudMonths As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMonthsOld As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents btnBackup As System.Windows.Forms.Button
End Class
