<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Chart_Spending_Money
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.tspMenu = New System.Windows.Forms.MenuStrip()
        Me.tlsMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tspMenu_Preview = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenu_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspMenu_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspMenu_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.chtSpendingMoney = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tspMenu.SuspendLayout()
        CType(Me.chtSpendingMoney, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tspMenu
        '
        Me.tspMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsMenu})
        Me.tspMenu.Location = New System.Drawing.Point(0, 0)
        Me.tspMenu.Name = "tspMenu"
        Me.tspMenu.Size = New System.Drawing.Size(764, 27)
        Me.tspMenu.TabIndex = 1
        Me.tspMenu.Text = "MenuStrip1"
        '
        'tlsMenu
        '
        Me.tlsMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspMenu_Preview, Me.tspMenu_Print, Me.tspMenu_Sep1, Me.tspMenu_Copy})
        Me.tlsMenu.Name = "tlsMenu"
        Me.tlsMenu.Size = New System.Drawing.Size(51, 20)
        Me.tlsMenu.Text = "&Chart"
        '
        'tspMenu_Preview
        '
        Me.tspMenu_Preview.Name = "tspMenu_Preview"
        Me.tspMenu_Preview.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.tspMenu_Preview.Size = New System.Drawing.Size(160, 22)
        Me.tspMenu_Preview.Text = "Preview"
        '
        'tspMenu_Print
        '
        Me.tspMenu_Print.Name = "tspMenu_Print"
        Me.tspMenu_Print.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tspMenu_Print.Size = New System.Drawing.Size(160, 22)
        Me.tspMenu_Print.Text = "Print"
        '
        'tspMenu_Sep1
        '
        Me.tspMenu_Sep1.Name = "tspMenu_Sep1"
        Me.tspMenu_Sep1.Size = New System.Drawing.Size(157, 6)
        '
        'tspMenu_Copy
        '
        Me.tspMenu_Copy.Name = "tspMenu_Copy"
        Me.tspMenu_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tspMenu_Copy.Size = New System.Drawing.Size(160, 22)
        Me.tspMenu_Copy.Text = "Copy"
        '
        'chtSpendingMoney
        '
        Me.chtSpendingMoney.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chtSpendingMoney.BackColor = System.Drawing.Color.PaleGreen
        Me.chtSpendingMoney.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.DiagonalLeft
        Me.chtSpendingMoney.BackSecondaryColor = System.Drawing.Color.SeaShell
        ChartArea1.Name = "ChartArea1"
        Me.chtSpendingMoney.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.chtSpendingMoney.Legends.Add(Legend1)
        Me.chtSpendingMoney.Location = New System.Drawing.Point(0, 27)
        Me.chtSpendingMoney.Name = "chtSpendingMoney"
        Me.chtSpendingMoney.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.chtSpendingMoney.Size = New System.Drawing.Size(764, 516)
        Me.chtSpendingMoney.TabIndex = 2
        '
        'F_Chart_Spending_Money
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 543)
        Me.Controls.Add(Me.chtSpendingMoney)
        Me.Controls.Add(Me.tspMenu)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(780, 582)
        Me.Name = "F_Chart_Spending_Money"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spending Money"
        Me.tspMenu.ResumeLayout(False)
        Me.tspMenu.PerformLayout()
        CType(Me.chtSpendingMoney, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tspMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents tlsMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tspMenu_Preview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenu_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMenu_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspMenu_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chtSpendingMoney As System.Windows.Forms.DataVisualization.Charting.Chart
End Class
