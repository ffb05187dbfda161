<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AnnualPercentYield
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
        Me.lblRate = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblPerYear = New System.Windows.Forms.Label()
        Me.lblCompoundingIntervals = New System.Windows.Forms.Label()
        Me.cmbIntervals = New System.Windows.Forms.ComboBox()
        Me.lblCalculatedValue = New System.Windows.Forms.Label()
        Me.txtCalculatedValue = New System.Windows.Forms.TextBox()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblRate
        '
        Me.lblRate.Location = New System.Drawing.Point(12, 15)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(125, 13)
        Me.lblRate.TabIndex = 0
        Me.lblRate.Text = "Interest rate"
        '
        'txtRate
        '
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRate.Location = New System.Drawing.Point(140, 12)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(80, 20)
        Me.txtRate.TabIndex = 1
        '
        'lblPerYear
        '
        Me.lblPerYear.Location = New System.Drawing.Point(226, 15)
        Me.lblPerYear.Name = "lblPerYear"
        Me.lblPerYear.Size = New System.Drawing.Size(65, 13)
        Me.lblPerYear.TabIndex = 2
        Me.lblPerYear.Text = "% per year"
        '
        'lblCompoundingIntervals
        '
        Me.lblCompoundingIntervals.Location = New System.Drawing.Point(12, 45)
        Me.lblCompoundingIntervals.Name = "lblCompoundingIntervals"
        Me.lblCompoundingIntervals.Size = New System.Drawing.Size(125, 13)
        Me.lblCompoundingIntervals.TabIndex = 3
        Me.lblCompoundingIntervals.Text = "Compounding intervals"
        '
        'cmbIntervals
        '
        Me.cmbIntervals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIntervals.Location = New System.Drawing.Point(140, 42)
        Me.cmbIntervals.Name = "cmbIntervals"
        Me.cmbIntervals.Size = New System.Drawing.Size(120, 21)
        Me.cmbIntervals.TabIndex = 4
        '
        'lblCalculatedValue
        '
        Me.lblCalculatedValue.Location = New System.Drawing.Point(12, 80)
        Me.lblCalculatedValue.Name = "lblCalculatedValue"
        Me.lblCalculatedValue.Size = New System.Drawing.Size(125, 13)
        Me.lblCalculatedValue.TabIndex = 5
        Me.lblCalculatedValue.Text = "Annual percentage yield"
        '
        'txtCalculatedValue
        '
        Me.txtCalculatedValue.ReadOnly = True
        Me.txtCalculatedValue.TabStop = False
        Me.txtCalculatedValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCalculatedValue.Location = New System.Drawing.Point(140, 77)
        Me.txtCalculatedValue.Name = "txtCalculatedValue"
        Me.txtCalculatedValue.Size = New System.Drawing.Size(80, 20)
        Me.txtCalculatedValue.TabIndex = 6
        '
        'lblPercent
        '
        Me.lblPercent.Location = New System.Drawing.Point(226, 80)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(65, 13)
        Me.lblPercent.TabIndex = 7
        Me.lblPercent.Text = "%"
        '
        'btnCalculate
        '
        Me.btnCalculate.UseVisualStyleBackColor = True
        Me.btnCalculate.Location = New System.Drawing.Point(60, 115)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(80, 25)
        Me.btnCalculate.TabIndex = 8
        Me.btnCalculate.Text = "Calculate"
        '
        'btnCopy
        '
        Me.btnCopy.Enabled = False
        Me.btnCopy.UseVisualStyleBackColor = True
        Me.btnCopy.Location = New System.Drawing.Point(150, 115)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(80, 25)
        Me.btnCopy.TabIndex = 9
        Me.btnCopy.Text = "Copy"
        '
        'F_AnnualPercentYield
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 155)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.txtCalculatedValue)
        Me.Controls.Add(Me.lblCalculatedValue)
        Me.Controls.Add(Me.cmbIntervals)
        Me.Controls.Add(Me.lblCompoundingIntervals)
        Me.Controls.Add(Me.lblPerYear)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.lblRate)
        Me.AcceptButton = Me.btnCalculate
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_AnnualPercentYield"
        Me.Text = "Annual Percentage Yield"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblPerYear As System.Windows.Forms.Label
    Friend WithEvents lblCompoundingIntervals As System.Windows.Forms.Label
    Friend WithEvents cmbIntervals As System.Windows.Forms.ComboBox
    Friend WithEvents lblCalculatedValue As System.Windows.Forms.Label
    Friend WithEvents txtCalculatedValue As System.Windows.Forms.TextBox
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
End Class
