<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Allowance_Preview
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
        Me.lvwAllowance_Future = New System.Windows.Forms.ListView()
        Me.chdrSMHidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSMDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSMDay = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDMSetAsides = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrSMGets = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'lvwAllowance_Future
        '
        Me.lvwAllowance_Future.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwAllowance_Future.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrSMHidden, Me.chdrSMDate, Me.chdrSMDay, Me.chdrDMSetAsides, Me.chdrSMGets})
        Me.lvwAllowance_Future.FullRowSelect = True
        Me.lvwAllowance_Future.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwAllowance_Future.HideSelection = False
        Me.lvwAllowance_Future.Location = New System.Drawing.Point(12, 12)
        Me.lvwAllowance_Future.Name = "lvwAllowance_Future"
        Me.lvwAllowance_Future.ShowGroups = False
        Me.lvwAllowance_Future.Size = New System.Drawing.Size(375, 534)
        Me.lvwAllowance_Future.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwAllowance_Future.TabIndex = 92
        Me.lvwAllowance_Future.TabStop = False
        Me.lvwAllowance_Future.UseCompatibleStateImageBehavior = False
        Me.lvwAllowance_Future.View = System.Windows.Forms.View.Details
        '
        'chdrSMHidden
        '
        Me.chdrSMHidden.Text = ""
        Me.chdrSMHidden.Width = 0
        '
        'chdrSMDate
        '
        Me.chdrSMDate.Text = "Date"
        Me.chdrSMDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrSMDate.Width = 90
        '
        'chdrSMDay
        '
        Me.chdrSMDay.Text = "Day"
        Me.chdrSMDay.Width = 76
        '
        'chdrDMSetAsides
        '
        Me.chdrDMSetAsides.Text = "Set Asides"
        Me.chdrDMSetAsides.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDMSetAsides.Width = 90
        '
        'chdrSMGets
        '
        Me.chdrSMGets.Text = "Gets"
        Me.chdrSMGets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrSMGets.Width = 90
        '
        'F_AllowancePreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(399, 558)
        Me.Controls.Add(Me.lvwAllowance_Future)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_AllowancePreview"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Allowance Preview"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwAllowance_Future As System.Windows.Forms.ListView
    Friend WithEvents chdrSMHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrSMDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrSMDay As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDMSetAsides As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrSMGets As System.Windows.Forms.ColumnHeader
End Class
