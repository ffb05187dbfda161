<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Preview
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
        Me.lvwPreview = New System.Windows.Forms.ListView()
        Me.chdrHidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrDay = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAmount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblName = New System.Windows.Forms.Label()
        Me.btnCalendar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvwPreview
        '
        Me.lvwPreview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwPreview.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwPreview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrDate, Me.chdrDay, Me.chdrAmount})
        Me.lvwPreview.FullRowSelect = True
        Me.lvwPreview.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwPreview.HideSelection = False
        Me.lvwPreview.Location = New System.Drawing.Point(12, 42)
        Me.lvwPreview.Name = "lvwPreview"
        Me.lvwPreview.ShowGroups = False
        Me.lvwPreview.Size = New System.Drawing.Size(285, 482)
        Me.lvwPreview.TabIndex = 91
        Me.lvwPreview.TabStop = False
        Me.lvwPreview.UseCompatibleStateImageBehavior = False
        Me.lvwPreview.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrDate
        '
        Me.chdrDate.Text = "Date"
        Me.chdrDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDate.Width = 90
        '
        'chdrDay
        '
        Me.chdrDay.Text = "Day"
        Me.chdrDay.Width = 76
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAmount.Width = 90
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(12, 18)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(204, 13)
        Me.lblName.TabIndex = 92
        Me.lblName.Text = "Name"
        '
        'btnCalendar
        '
        Me.btnCalendar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCalendar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnCalendar.Location = New System.Drawing.Point(222, 12)
        Me.btnCalendar.Name = "btnCalendar"
        Me.btnCalendar.Size = New System.Drawing.Size(75, 24)
        Me.btnCalendar.TabIndex = 93
        Me.btnCalendar.TabStop = False
        Me.btnCalendar.Text = "Calendar"
        Me.btnCalendar.UseVisualStyleBackColor = False
        '
        'F_Preview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(309, 536)
        Me.Controls.Add(Me.btnCalendar)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lvwPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Preview"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " 12 Month Preview"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwPreview As System.Windows.Forms.ListView
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDay As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnCalendar As System.Windows.Forms.Button

End Class
