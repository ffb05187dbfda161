<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AnnuityGrowing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AnnuityGrowing))
        Me.lblCalculating = New System.Windows.Forms.Label()
        Me.pnlPeriods = New System.Windows.Forms.Panel()
        Me.rdoYears = New System.Windows.Forms.RadioButton()
        Me.rdoMonths = New System.Windows.Forms.RadioButton()
        Me.txtCalculatedValue = New System.Windows.Forms.TextBox()
        Me.txtPeriods = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtFirstPayment = New System.Windows.Forms.TextBox()
        Me.lblCalculatedValue = New System.Windows.Forms.Label()
        Me.lblPeriods = New System.Windows.Forms.Label()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.lblFirstPayment = New System.Windows.Forms.Label()
        Me.pnlValue = New System.Windows.Forms.Panel()
        Me.rdoFutureValue = New System.Windows.Forms.RadioButton()
        Me.rdoPresentValue = New System.Windows.Forms.RadioButton()
        Me.txtGrowthRate = New System.Windows.Forms.TextBox()
        Me.lblGrowthRate = New System.Windows.Forms.Label()
        Me.cmbDueAt = New System.Windows.Forms.ComboBox()
        Me.lblPaymentDueAt = New System.Windows.Forms.Label()
        Me.lblPerYear = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCopy = New System.Windows.Forms.PictureBox()
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        Me.pnlPeriods.SuspendLayout()
        Me.pnlValue.SuspendLayout()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCalculating
        '
        Me.lblCalculating.AutoSize = True
        Me.lblCalculating.Location = New System.Drawing.Point(12, 25)
        Me.lblCalculating.Name = "lblCalculating"
        Me.lblCalculating.Size = New System.Drawing.Size(59, 13)
        Me.lblCalculating.TabIndex = 100
        Me.lblCalculating.Text = "Calculating"
        '
        'pnlPeriods
        '
        Me.pnlPeriods.Controls.Add(Me.rdoYears)
        Me.pnlPeriods.Controls.Add(Me.rdoMonths)
        Me.pnlPeriods.Location = New System.Drawing.Point(214, 151)
        Me.pnlPeriods.Name = "pnlPeriods"
        Me.pnlPeriods.Size = New System.Drawing.Size(130, 24)
        Me.pnlPeriods.TabIndex = 5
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
        'txtCalculatedValue
        '
        Me.txtCalculatedValue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCalculatedValue.Location = New System.Drawing.Point(112, 209)
        Me.txtCalculatedValue.Name = "txtCalculatedValue"
        Me.txtCalculatedValue.ReadOnly = True
        Me.txtCalculatedValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCalculatedValue.Size = New System.Drawing.Size(100, 13)
        Me.txtCalculatedValue.TabIndex = 7
        Me.txtCalculatedValue.TabStop = False
        '
        'txtPeriods
        '
        Me.txtPeriods.Location = New System.Drawing.Point(112, 153)
        Me.txtPeriods.Name = "txtPeriods"
        Me.txtPeriods.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPeriods.Size = New System.Drawing.Size(100, 20)
        Me.txtPeriods.TabIndex = 4
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(112, 101)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRate.Size = New System.Drawing.Size(100, 20)
        Me.txtRate.TabIndex = 2
        '
        'txtFirstPayment
        '
        Me.txtFirstPayment.Location = New System.Drawing.Point(112, 75)
        Me.txtFirstPayment.Name = "txtFirstPayment"
        Me.txtFirstPayment.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFirstPayment.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstPayment.TabIndex = 1
        '
        'lblCalculatedValue
        '
        Me.lblCalculatedValue.AutoSize = True
        Me.lblCalculatedValue.Location = New System.Drawing.Point(12, 209)
        Me.lblCalculatedValue.Name = "lblCalculatedValue"
        Me.lblCalculatedValue.Size = New System.Drawing.Size(86, 13)
        Me.lblCalculatedValue.TabIndex = 49
        Me.lblCalculatedValue.Text = "Calculated value"
        '
        'lblPeriods
        '
        Me.lblPeriods.AutoSize = True
        Me.lblPeriods.Location = New System.Drawing.Point(12, 156)
        Me.lblPeriods.Name = "lblPeriods"
        Me.lblPeriods.Size = New System.Drawing.Size(42, 13)
        Me.lblPeriods.TabIndex = 46
        Me.lblPeriods.Text = "Periods"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Location = New System.Drawing.Point(12, 104)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(30, 13)
        Me.lblRate.TabIndex = 44
        Me.lblRate.Text = "Rate"
        '
        'lblFirstPayment
        '
        Me.lblFirstPayment.AutoSize = True
        Me.lblFirstPayment.Location = New System.Drawing.Point(12, 78)
        Me.lblFirstPayment.Name = "lblFirstPayment"
        Me.lblFirstPayment.Size = New System.Drawing.Size(69, 13)
        Me.lblFirstPayment.TabIndex = 42
        Me.lblFirstPayment.Text = "First payment"
        '
        'pnlValue
        '
        Me.pnlValue.Controls.Add(Me.rdoFutureValue)
        Me.pnlValue.Controls.Add(Me.rdoPresentValue)
        Me.pnlValue.Location = New System.Drawing.Point(112, 20)
        Me.pnlValue.Name = "pnlValue"
        Me.pnlValue.Size = New System.Drawing.Size(100, 49)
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
        'txtGrowthRate
        '
        Me.txtGrowthRate.Location = New System.Drawing.Point(112, 127)
        Me.txtGrowthRate.Name = "txtGrowthRate"
        Me.txtGrowthRate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtGrowthRate.Size = New System.Drawing.Size(100, 20)
        Me.txtGrowthRate.TabIndex = 3
        '
        'lblGrowthRate
        '
        Me.lblGrowthRate.AutoSize = True
        Me.lblGrowthRate.Location = New System.Drawing.Point(12, 130)
        Me.lblGrowthRate.Name = "lblGrowthRate"
        Me.lblGrowthRate.Size = New System.Drawing.Size(62, 13)
        Me.lblGrowthRate.TabIndex = 52
        Me.lblGrowthRate.Text = "Growth rate"
        '
        'cmbDueAt
        '
        Me.cmbDueAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDueAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDueAt.FormattingEnabled = True
        Me.cmbDueAt.Location = New System.Drawing.Point(112, 179)
        Me.cmbDueAt.Name = "cmbDueAt"
        Me.cmbDueAt.Size = New System.Drawing.Size(100, 21)
        Me.cmbDueAt.TabIndex = 6
        '
        'lblPaymentDueAt
        '
        Me.lblPaymentDueAt.AutoSize = True
        Me.lblPaymentDueAt.Location = New System.Drawing.Point(12, 183)
        Me.lblPaymentDueAt.Name = "lblPaymentDueAt"
        Me.lblPaymentDueAt.Size = New System.Drawing.Size(81, 13)
        Me.lblPaymentDueAt.TabIndex = 54
        Me.lblPaymentDueAt.Text = "Payment due at"
        '
        'lblPerYear
        '
        Me.lblPerYear.AutoSize = True
        Me.lblPerYear.Location = New System.Drawing.Point(214, 104)
        Me.lblPerYear.Name = "lblPerYear"
        Me.lblPerYear.Size = New System.Drawing.Size(56, 13)
        Me.lblPerYear.TabIndex = 56
        Me.lblPerYear.Text = "% per year"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(214, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "% per year"
        '
        'picCopy
        '
        Me.picCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy.Image = CType(resources.GetObject("picCopy.Image"), System.Drawing.Image)
        Me.picCopy.Location = New System.Drawing.Point(313, 271)
        Me.picCopy.Name = "picCopy"
        Me.picCopy.Size = New System.Drawing.Size(16, 16)
        Me.picCopy.TabIndex = 131
        Me.picCopy.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy, "Copy")
        '
        'picCalculate
        '
        Me.picCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculate.Image = CType(resources.GetObject("picCalculate.Image"), System.Drawing.Image)
        Me.picCalculate.Location = New System.Drawing.Point(291, 271)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(16, 16)
        Me.picCalculate.TabIndex = 130
        Me.picCalculate.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalculate, "Calculate")
        '
        'F_AnnuityGrowing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(341, 299)
        Me.Controls.Add(Me.picCopy)
        Me.Controls.Add(Me.picCalculate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPerYear)
        Me.Controls.Add(Me.cmbDueAt)
        Me.Controls.Add(Me.lblPaymentDueAt)
        Me.Controls.Add(Me.txtGrowthRate)
        Me.Controls.Add(Me.lblGrowthRate)
        Me.Controls.Add(Me.lblCalculating)
        Me.Controls.Add(Me.pnlPeriods)
        Me.Controls.Add(Me.txtCalculatedValue)
        Me.Controls.Add(Me.txtPeriods)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.txtFirstPayment)
        Me.Controls.Add(Me.lblCalculatedValue)
        Me.Controls.Add(Me.lblPeriods)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.lblFirstPayment)
        Me.Controls.Add(Me.pnlValue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "F_AnnuityGrowing"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Annuity - Growing"
        Me.pnlPeriods.ResumeLayout(False)
        Me.pnlPeriods.PerformLayout()
        Me.pnlValue.ResumeLayout(False)
        Me.pnlValue.PerformLayout()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCalculating As System.Windows.Forms.Label
    Friend WithEvents pnlPeriods As System.Windows.Forms.Panel
    Friend WithEvents rdoYears As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMonths As System.Windows.Forms.RadioButton
    Friend WithEvents txtCalculatedValue As System.Windows.Forms.TextBox
    Friend WithEvents txtPeriods As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstPayment As System.Windows.Forms.TextBox
    Friend WithEvents lblCalculatedValue As System.Windows.Forms.Label
    Friend WithEvents lblPeriods As System.Windows.Forms.Label
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents lblFirstPayment As System.Windows.Forms.Label
    Friend WithEvents pnlValue As System.Windows.Forms.Panel
    Friend WithEvents rdoFutureValue As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPresentValue As System.Windows.Forms.RadioButton
    Friend WithEvents txtGrowthRate As System.Windows.Forms.TextBox
    Friend WithEvents lblGrowthRate As System.Windows.Forms.Label
    Friend WithEvents cmbDueAt As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaymentDueAt As System.Windows.Forms.Label
    Friend WithEvents lblPerYear As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents picCopy As System.Windows.Forms.PictureBox
    Friend WithEvents picCalculate As System.Windows.Forms.PictureBox
End Class
