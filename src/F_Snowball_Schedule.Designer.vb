<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Snowball_Schedule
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
        Me.lblPayingEachMonth = New System.Windows.Forms.Label()
        Me.lblDebts = New System.Windows.Forms.Label()
        Me.lvwDebts = New System.Windows.Forms.ListView()
        Me.chdrName = New System.Windows.Forms.ColumnHeader()
        Me.chdrBalance = New System.Windows.Forms.ColumnHeader()
        Me.chdrMinimumOnly = New System.Windows.Forms.ColumnHeader()
        Me.chdrSnowball = New System.Windows.Forms.ColumnHeader()
        Me.lblSchedule = New System.Windows.Forms.Label()
        Me.lvwSchedule = New System.Windows.Forms.ListView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPayingEachMonth
        '
        Me.lblPayingEachMonth.Location = New System.Drawing.Point(12, 12)
        Me.lblPayingEachMonth.Name = "lblPayingEachMonth"
        Me.lblPayingEachMonth.Size = New System.Drawing.Size(400, 13)
        Me.lblPayingEachMonth.TabIndex = 0
        Me.lblPayingEachMonth.Text = "Paying each month"
        '
        'lblDebts
        '
        Me.lblDebts.Location = New System.Drawing.Point(12, 35)
        Me.lblDebts.Name = "lblDebts"
        Me.lblDebts.Size = New System.Drawing.Size(400, 13)
        Me.lblDebts.TabIndex = 1
        Me.lblDebts.Text = "Pay off in this order"
        '
        'lvwDebts
        '
        Me.lvwDebts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwDebts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrName, Me.chdrBalance, Me.chdrMinimumOnly, Me.chdrSnowball})
        Me.lvwDebts.FullRowSelect = True
        Me.lvwDebts.HideSelection = False
        Me.lvwDebts.MultiSelect = False
        Me.lvwDebts.UseCompatibleStateImageBehavior = False
        Me.lvwDebts.View = System.Windows.Forms.View.Details
        Me.lvwDebts.Location = New System.Drawing.Point(12, 52)
        Me.lvwDebts.Name = "lvwDebts"
        Me.lvwDebts.Size = New System.Drawing.Size(616, 120)
        Me.lvwDebts.TabIndex = 2
        '
        'chdrName
        '
        Me.chdrName.Text = "Debt"
        Me.chdrName.Width = 180
        '
        'chdrBalance
        '
        Me.chdrBalance.Text = "Balance"
        Me.chdrBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrBalance.Width = 90
        '
        'chdrMinimumOnly
        '
        Me.chdrMinimumOnly.Text = "Paid off paying the minimum"
        Me.chdrMinimumOnly.Width = 170
        '
        'chdrSnowball
        '
        Me.chdrSnowball.Text = "Paid off with the snowball"
        Me.chdrSnowball.Width = 160
        '
        'lblSchedule
        '
        Me.lblSchedule.Location = New System.Drawing.Point(12, 182)
        Me.lblSchedule.Name = "lblSchedule"
        Me.lblSchedule.Size = New System.Drawing.Size(400, 13)
        Me.lblSchedule.TabIndex = 3
        Me.lblSchedule.Text = "Monthly payments"
        '
        'lvwSchedule
        '
        Me.lvwSchedule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSchedule.FullRowSelect = True
        Me.lvwSchedule.GridLines = True
        Me.lvwSchedule.HideSelection = False
        Me.lvwSchedule.UseCompatibleStateImageBehavior = False
        Me.lvwSchedule.View = System.Windows.Forms.View.Details
        Me.lvwSchedule.Location = New System.Drawing.Point(12, 199)
        Me.lvwSchedule.Name = "lvwSchedule"
        Me.lvwSchedule.Size = New System.Drawing.Size(616, 270)
        Me.lvwSchedule.TabIndex = 4
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Location = New System.Drawing.Point(548, 481)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 25)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        '
        'F_Snowball_Schedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 520)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lvwSchedule)
        Me.Controls.Add(Me.lblSchedule)
        Me.Controls.Add(Me.lvwDebts)
        Me.Controls.Add(Me.lblDebts)
        Me.Controls.Add(Me.lblPayingEachMonth)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_Snowball_Schedule"
        Me.Text = "Debt Snowball Schedule"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPayingEachMonth As System.Windows.Forms.Label
    Friend WithEvents lblDebts As System.Windows.Forms.Label
    Friend WithEvents lvwDebts As System.Windows.Forms.ListView
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBalance As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrMinimumOnly As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrSnowball As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblSchedule As System.Windows.Forms.Label
    Friend WithEvents lvwSchedule As System.Windows.Forms.ListView
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
