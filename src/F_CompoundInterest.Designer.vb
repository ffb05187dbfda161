<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CompoundInterest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_CompoundInterest))
        Me.pnlValue = New System.Windows.Forms.Panel()
        Me.rdoFutureValue = New System.Windows.Forms.RadioButton()
        Me.rdoPresentValue = New System.Windows.Forms.RadioButton()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.lblPeriods = New System.Windows.Forms.Label()
        Me.lblCalculatedValue = New System.Windows.Forms.Label()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtPeriods = New System.Windows.Forms.TextBox()
        Me.txtCalculatedValue = New System.Windows.Forms.TextBox()
        Me.pnlPeriods = New System.Windows.Forms.Panel()
        Me.rdoYears = New System.Windows.Forms.RadioButton()
        Me.rdoMonths = New System.Windows.Forms.RadioButton()
        Me.lblCalculating = New System.Windows.Forms.Label()
        Me.lblCompoundingIntervals = New System.Windows.Forms.Label()
        Me.cmbIntervals = New System.Windows.Forms.ComboBox()
        Me.lblPerYear = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCopy = New System.Windows.Forms.PictureBox()
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        Me.pnlValue.SuspendLayout()
        Me.pnlPeriods.SuspendLayout()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlValue
        '
        Me.pnlValue.Controls.Add(Me.rdoFutureValue)
        Me.pnlValue.Controls.Add(Me.rdoPresentValue)
        Me.pnlValue.Location = New System.Drawing.Point(133, 22)
        Me.pnlValue.Name = "pnlValue"
        Me.pnlValue.Size = New System.Drawing.Size(132, 49)
        Me.pnlValue.TabIndex = 0
        '
        'rdoFutureValue
        '
        Me.rdoFutureValue.AutoSize = True
        Me.rdoFutureValue.Checked = True
        Me.rdoFutureValue.Location = New System.Drawing.Point(3, 26)
        Me.rdoFutureValue.Name = "rdoFutureValue"
        Me.rdoFutureValue.Size = New System.Drawing.Size(84, 17)
        Me.rdoFutureValue.TabIndex = 1
        Me.rdoFutureValue.TabStop = True
        Me.rdoFutureValue.Text = "Future value"
        Me.rdoFutureValue.UseVisualStyleBackColor = True
        '
        'rdoPresentValue
        '
        Me.rdoPresentValue.AutoSize = True
        Me.rdoPresentValue.Location = New System.Drawing.Point(3, 3)
        Me.rdoPresentValue.Name = "rdoPresentValue"
        Me.rdoPresentValue.Size = New System.Drawing.Size(90, 17)
        Me.rdoPresentValue.TabIndex = 0
        Me.rdoPresentValue.Text = "Present value"
        Me.rdoPresentValue.UseVisualStyleBackColor = True
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.Location = New System.Drawing.Point(12, 80)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(34, 13)
        Me.lblValue.TabIndex = 1
        Me.lblValue.Text = "Value"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Location = New System.Drawing.Point(12, 106)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(30, 13)
        Me.lblRate.TabIndex = 2
        Me.lblRate.Text = "Rate"
        '
        'lblPeriods
        '
        Me.lblPeriods.AutoSize = True
        Me.lblPeriods.Location = New System.Drawing.Point(12, 132)
        Me.lblPeriods.Name = "lblPeriods"
        Me.lblPeriods.Size = New System.Drawing.Size(42, 13)
        Me.lblPeriods.TabIndex = 3
        Me.lblPeriods.Text = "Periods"
        '
        'lblCalculatedValue
        '
        Me.lblCalculatedValue.AutoSize = True
        Me.lblCalculatedValue.Location = New System.Drawing.Point(12, 184)
        Me.lblCalculatedValue.Name = "lblCalculatedValue"
        Me.lblCalculatedValue.Size = New System.Drawing.Size(86, 13)
        Me.lblCalculatedValue.TabIndex = 6
        Me.lblCalculatedValue.Text = "Calculated value"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(133, 77)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtValue.Size = New System.Drawing.Size(132, 20)
        Me.txtValue.TabIndex = 1
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(133, 103)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRate.Size = New System.Drawing.Size(132, 20)
        Me.txtRate.TabIndex = 2
        '
        'txtPeriods
        '
        Me.txtPeriods.Location = New System.Drawing.Point(133, 129)
        Me.txtPeriods.Name = "txtPeriods"
        Me.txtPeriods.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPeriods.Size = New System.Drawing.Size(132, 20)
        Me.txtPeriods.TabIndex = 3
        '
        'txtCalculatedValue
        '
        Me.txtCalculatedValue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCalculatedValue.Location = New System.Drawing.Point(133, 184)
        Me.txtCalculatedValue.Name = "txtCalculatedValue"
        Me.txtCalculatedValue.ReadOnly = True
        Me.txtCalculatedValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCalculatedValue.Size = New System.Drawing.Size(132, 13)
        Me.txtCalculatedValue.TabIndex = 6
        Me.txtCalculatedValue.TabStop = False
        '
        'pnlPeriods
        '
        Me.pnlPeriods.Controls.Add(Me.rdoYears)
        Me.pnlPeriods.Controls.Add(Me.rdoMonths)
        Me.pnlPeriods.Location = New System.Drawing.Point(267, 128)
        Me.pnlPeriods.Name = "pnlPeriods"
        Me.pnlPeriods.Size = New System.Drawing.Size(130, 24)
        Me.pnlPeriods.TabIndex = 4
        '
        'rdoYears
        '
        Me.rdoYears.AutoSize = True
        Me.rdoYears.Checked = True
        Me.rdoYears.Location = New System.Drawing.Point(69, 3)
        Me.rdoYears.Name = "rdoYears"
        Me.rdoYears.Size = New System.Drawing.Size(52, 17)
        Me.rdoYears.TabIndex = 1
        Me.rdoYears.TabStop = True
        Me.rdoYears.Text = "Years"
        Me.rdoYears.UseVisualStyleBackColor = True
        '
        'rdoMonths
        '
        Me.rdoMonths.AutoSize = True
        Me.rdoMonths.Location = New System.Drawing.Point(3, 3)
        Me.rdoMonths.Name = "rdoMonths"
        Me.rdoMonths.Size = New System.Drawing.Size(60, 17)
        Me.rdoMonths.TabIndex = 0
        Me.rdoMonths.Text = "Months"
        Me.rdoMonths.UseVisualStyleBackColor = True
        '
        'lblCalculating
        '
        Me.lblCalculating.AutoSize = True
        Me.lblCalculating.Location = New System.Drawing.Point(12, 27)
        Me.lblCalculating.Name = "lblCalculating"
        Me.lblCalculating.Size = New System.Drawing.Size(59, 13)
        Me.lblCalculating.TabIndex = 100
        Me.lblCalculating.Text = "Calculating"
        '
        'lblCompoundingIntervals
        '
        Me.lblCompoundingIntervals.AutoSize = True
        Me.lblCompoundingIntervals.Location = New System.Drawing.Point(12, 158)
        Me.lblCompoundingIntervals.Name = "lblCompoundingIntervals"
        Me.lblCompoundingIntervals.Size = New System.Drawing.Size(114, 13)
        Me.lblCompoundingIntervals.TabIndex = 14
        Me.lblCompoundingIntervals.Text = "Compounding intervals"
        '
        'cmbIntervals
        '
        Me.cmbIntervals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIntervals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIntervals.FormattingEnabled = True
        Me.cmbIntervals.Location = New System.Drawing.Point(133, 155)
        Me.cmbIntervals.Name = "cmbIntervals"
        Me.cmbIntervals.Size = New System.Drawing.Size(132, 21)
        Me.cmbIntervals.TabIndex = 5
        '
        'lblPerYear
        '
        Me.lblPerYear.AutoSize = True
        Me.lblPerYear.Location = New System.Drawing.Point(267, 106)
        Me.lblPerYear.Name = "lblPerYear"
        Me.lblPerYear.Size = New System.Drawing.Size(56, 13)
        Me.lblPerYear.TabIndex = 34
        Me.lblPerYear.Text = "% per year"
        '
        'picCopy
        '
        Me.picCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy.Image = CType(resources.GetObject("picCopy.Image"), System.Drawing.Image)
        Me.picCopy.Location = New System.Drawing.Point(366, 244)
        Me.picCopy.Name = "picCopy"
        Me.picCopy.Size = New System.Drawing.Size(16, 16)
        Me.picCopy.TabIndex = 127
        Me.picCopy.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy, "Copy")
        '
        'picCalculate
        '
        Me.picCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculate.Image = CType(resources.GetObject("picCalculate.Image"), System.Drawing.Image)
        Me.picCalculate.Location = New System.Drawing.Point(344, 244)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(16, 16)
        Me.picCalculate.TabIndex = 126
        Me.picCalculate.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalculate, "Calculate")
        '
        'F_CompoundInterest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(394, 272)
        Me.Controls.Add(Me.picCopy)
        Me.Controls.Add(Me.picCalculate)
        Me.Controls.Add(Me.lblPerYear)
        Me.Controls.Add(Me.cmbIntervals)
        Me.Controls.Add(Me.lblCompoundingIntervals)
        Me.Controls.Add(Me.lblCalculating)
        Me.Controls.Add(Me.pnlPeriods)
        Me.Controls.Add(Me.txtCalculatedValue)
        Me.Controls.Add(Me.txtPeriods)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lblCalculatedValue)
        Me.Controls.Add(Me.lblPeriods)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.lblValue)
        Me.Controls.Add(Me.pnlValue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "F_CompoundInterest"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compound Interest"
        Me.pnlValue.ResumeLayout(False)
        Me.pnlValue.PerformLayout()
        Me.pnlPeriods.ResumeLayout(False)
        Me.pnlPeriods.PerformLayout()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlValue As System.Windows.Forms.Panel
    Friend WithEvents rdoFutureValue As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPresentValue As System.Windows.Forms.RadioButton
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents lblPeriods As System.Windows.Forms.Label
    Friend WithEvents lblCalculatedValue As System.Windows.Forms.Label
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtPeriods As System.Windows.Forms.TextBox
    Friend WithEvents txtCalculatedValue As System.Windows.Forms.TextBox
    Friend WithEvents pnlPeriods As System.Windows.Forms.Panel
    Friend WithEvents rdoYears As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMonths As System.Windows.Forms.RadioButton
    Friend WithEvents lblCalculating As System.Windows.Forms.Label
    Friend WithEvents lblCompoundingIntervals As System.Windows.Forms.Label
    Friend WithEvents cmbIntervals As System.Windows.Forms.ComboBox
    Friend WithEvents lblPerYear As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents picCopy As System.Windows.Forms.PictureBox
    Friend WithEvents picCalculate As System.Windows.Forms.PictureBox
End Class
