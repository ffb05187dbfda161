<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Bill_Reorder_Bills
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
        Me.lvwBills = New System.Windows.Forms.ListView()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colIncluded = New System.Windows.Forms.ColumnHeader()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnSortAsc = New System.Windows.Forms.Button()
        Me.btnSortDesc = New System.Windows.Forms.Button()
        Me.btnIncludeAll = New System.Windows.Forms.Button()
        Me.btnExcludeAll = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvwBills
        '
        Me.lvwBills.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colIncluded})
        Me.lvwBills.Location = New System.Drawing.Point(12, 12)
        Me.lvwBills.Size = New System.Drawing.Size(300, 280)
        Me.lvwBills.TabIndex = 0
        Me.lvwBills.FullRowSelect = True
        Me.lvwBills.HideSelection = False
        Me.lvwBills.MultiSelect = False
        Me.lvwBills.UseCompatibleStateImageBehavior = False
        Me.lvwBills.View = System.Windows.Forms.View.Details
        Me.lvwBills.Name = "lvwBills"
        '
        'colName
        '
        Me.colName.Text = "Bill"
        Me.colName.Width = 220
        '
        'colIncluded
        '
        Me.colIncluded.Text = "Included"
        Me.colIncluded.Width = 70
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(322, 12)
        Me.btnUp.Size = New System.Drawing.Size(75, 23)
        Me.btnUp.Text = "Move up"
        Me.btnUp.TabIndex = 1
        Me.btnUp.UseVisualStyleBackColor = True
        Me.btnUp.Name = "btnUp"
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(322, 41)
        Me.btnDown.Size = New System.Drawing.Size(75, 23)
        Me.btnDown.Text = "Move down"
        Me.btnDown.TabIndex = 2
        Me.btnDown.UseVisualStyleBackColor = True
        Me.btnDown.Name = "btnDown"
        '
        'btnSortAsc
        '
        Me.btnSortAsc.Location = New System.Drawing.Point(322, 80)
        Me.btnSortAsc.Size = New System.Drawing.Size(75, 23)
        Me.btnSortAsc.Text = "Sort A-Z"
        Me.btnSortAsc.TabIndex = 3
        Me.btnSortAsc.UseVisualStyleBackColor = True
        Me.btnSortAsc.Name = "btnSortAsc"
        '
        'btnSortDesc
        '
        Me.btnSortDesc.Location = New System.Drawing.Point(322, 109)
        Me.btnSortDesc.Size = New System.Drawing.Size(75, 23)
        Me.btnSortDesc.Text = "Sort Z-A"
        Me.btnSortDesc.TabIndex = 4
        Me.btnSortDesc.UseVisualStyleBackColor = True
        Me.btnSortDesc.Name = "btnSortDesc"
        '
        'btnIncludeAll
        '
        Me.btnIncludeAll.Location = New System.Drawing.Point(322, 148)
        Me.btnIncludeAll.Size = New System.Drawing.Size(75, 23)
        Me.btnIncludeAll.Text = "Include all"
        Me.btnIncludeAll.TabIndex = 5
        Me.btnIncludeAll.UseVisualStyleBackColor = True
        Me.btnIncludeAll.Name = "btnIncludeAll"
        '
        'btnExcludeAll
        '
        Me.btnExcludeAll.Location = New System.Drawing.Point(322, 177)
        Me.btnExcludeAll.Size = New System.Drawing.Size(75, 23)
        Me.btnExcludeAll.Text = "Exclude all"
        Me.btnExcludeAll.TabIndex = 6
        Me.btnExcludeAll.UseVisualStyleBackColor = True
        Me.btnExcludeAll.Name = "btnExcludeAll"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(241, 305)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        Me.btnOK.TabIndex = 7
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(322, 305)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'F_Bill_Reorder_Bills
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(410, 340)
        Me.Controls.Add(Me.lvwBills)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnSortAsc)
        Me.Controls.Add(Me.btnSortDesc)
        Me.Controls.Add(Me.btnIncludeAll)
        Me.Controls.Add(Me.btnExcludeAll)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Bill_Reorder_Bills"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reorder Bills"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwBills As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colIncluded As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnSortAsc As System.Windows.Forms.Button
    Friend WithEvents btnSortDesc As System.Windows.Forms.Button
    Friend WithEvents btnIncludeAll As System.Windows.Forms.Button
    Friend WithEvents btnExcludeAll As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
