<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_History_Pay_Bills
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_History_Pay_Bills))
        Me.lblFirstColumn = New System.Windows.Forms.Label()
        Me.lblLastColumn = New System.Windows.Forms.Label()
        Me.cmbLastDate = New System.Windows.Forms.ComboBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picPrint = New System.Windows.Forms.PictureBox()
        Me.cmbFirstDate = New System.Windows.Forms.ComboBox()
        Me.cmbContent = New System.Windows.Forms.ComboBox()
        Me.lvwHistory = New C_FlashFreeListview()
        Me.chkSummarizeBills = New System.Windows.Forms.CheckBox()
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFirstColumn
        '
        Me.lblFirstColumn.AutoSize = True
        Me.lblFirstColumn.Location = New System.Drawing.Point(12, 15)
        Me.lblFirstColumn.Name = "lblFirstColumn"
        Me.lblFirstColumn.Size = New System.Drawing.Size(63, 13)
        Me.lblFirstColumn.TabIndex = 6
        Me.lblFirstColumn.Text = "First column"
        '
        'lblLastColumn
        '
        Me.lblLastColumn.AutoSize = True
        Me.lblLastColumn.Location = New System.Drawing.Point(208, 15)
        Me.lblLastColumn.Name = "lblLastColumn"
        Me.lblLastColumn.Size = New System.Drawing.Size(64, 13)
        Me.lblLastColumn.TabIndex = 7
        Me.lblLastColumn.Text = "Last column"
        '
        'cmbLastDate
        '
        Me.cmbLastDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLastDate.Location = New System.Drawing.Point(278, 12)
        Me.cmbLastDate.Name = "cmbLastDate"
        Me.cmbLastDate.Size = New System.Drawing.Size(121, 21)
        Me.cmbLastDate.TabIndex = 2
        '
        'btnApply
        '
        Me.btnApply.Enabled = False
        Me.btnApply.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnApply.Location = New System.Drawing.Point(644, 12)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(65, 21)
        Me.btnApply.TabIndex = 5
        Me.btnApply.Text = "Apply"
        Me.tlpTooltip.SetToolTip(Me.btnApply, "Refresh history (Enter)")
        Me.btnApply.UseVisualStyleBackColor = False
        '
        'picPrint
        '
        Me.picPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPrint.Image = CType(resources.GetObject("picPrint.Image"), System.Drawing.Image)
        Me.picPrint.Location = New System.Drawing.Point(784, 12)
        Me.picPrint.Name = "picPrint"
        Me.picPrint.Size = New System.Drawing.Size(16, 16)
        Me.picPrint.TabIndex = 47
        Me.picPrint.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picPrint, "Print")
        '
        'cmbFirstDate
        '
        Me.cmbFirstDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFirstDate.Location = New System.Drawing.Point(81, 12)
        Me.cmbFirstDate.Name = "cmbFirstDate"
        Me.cmbFirstDate.Size = New System.Drawing.Size(121, 21)
        Me.cmbFirstDate.TabIndex = 1
        '
        'cmbContent
        '
        Me.cmbContent.FormattingEnabled = True
        Me.cmbContent.Items.AddRange(New Object() {"Detail", "Detail with totals", "Totals, only"})
        Me.cmbContent.Location = New System.Drawing.Point(405, 12)
        Me.cmbContent.Name = "cmbContent"
        Me.cmbContent.Size = New System.Drawing.Size(114, 21)
        Me.cmbContent.TabIndex = 3
        '
        'lvwHistory
        '
        Me.lvwHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwHistory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwHistory.FullRowSelect = True
        Me.lvwHistory.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwHistory.HideSelection = False
        Me.lvwHistory.Location = New System.Drawing.Point(12, 39)
        Me.lvwHistory.Name = "lvwHistory"
        Me.lvwHistory.Size = New System.Drawing.Size(788, 369)
        Me.lvwHistory.TabIndex = 0
        Me.lvwHistory.UseCompatibleStateImageBehavior = False
        Me.lvwHistory.View = System.Windows.Forms.View.Details
        '
        'chkSummarizeBills
        '
        Me.chkSummarizeBills.AutoSize = True
        Me.chkSummarizeBills.Location = New System.Drawing.Point(525, 14)
        Me.chkSummarizeBills.Name = "chkSummarizeBills"
        Me.chkSummarizeBills.Size = New System.Drawing.Size(97, 17)
        Me.chkSummarizeBills.TabIndex = 4
        Me.chkSummarizeBills.Text = "Summarize bills"
        Me.chkSummarizeBills.UseVisualStyleBackColor = True
        '
        'F_History_Pay_Bills
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(812, 420)
        Me.Controls.Add(Me.chkSummarizeBills)
        Me.Controls.Add(Me.cmbContent)
        Me.Controls.Add(Me.picPrint)
        Me.Controls.Add(Me.cmbFirstDate)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.cmbLastDate)
        Me.Controls.Add(Me.lblLastColumn)
        Me.Controls.Add(Me.lblFirstColumn)
        Me.Controls.Add(Me.lvwHistory)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(828, 459)
        Me.Name = "F_History_Pay_Bills"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Pay Bills History"
        CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFirstColumn As System.Windows.Forms.Label
    Friend WithEvents lblLastColumn As System.Windows.Forms.Label
    Friend WithEvents cmbLastDate As System.Windows.Forms.ComboBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents cmbFirstDate As System.Windows.Forms.ComboBox
    Friend WithEvents lvwHistory As C_FlashFreeListview
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents cmbContent As System.Windows.Forms.ComboBox
    Friend WithEvents chkSummarizeBills As System.Windows.Forms.CheckBox
End Class
