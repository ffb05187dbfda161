<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Loan_Balloon_Loan_Payment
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Loan_Balloon_Loan_Payment))
        Me.txtCalculatedValue = New System.Windows.Forms.TextBox()
        Me.lblPayment = New System.Windows.Forms.Label()
        Me.txtBalloonAmount = New System.Windows.Forms.TextBox()
        Me.lblBalloonAmount = New System.Windows.Forms.Label()
        Me.lblInterestRate = New System.Windows.Forms.Label()
        Me.lblPerYear = New System.Windows.Forms.Label()
        Me.txtNumberOfPayments = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtLoanAmount = New System.Windows.Forms.TextBox()
        Me.lblNumberOfPayments = New System.Windows.Forms.Label()
        Me.lblLoanAmount = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCopy = New System.Windows.Forms.PictureBox()
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        Me.pnlPeriods = New System.Windows.Forms.Panel()
        Me.rdoYears = New System.Windows.Forms.RadioButton()
        Me.rdoMonths = New System.Windows.Forms.RadioButton()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPeriods.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCalculatedValue
        '
        Me.txtCalculatedValue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCalculatedValue.Location = New System.Drawing.Point(122, 128)
        Me.txtCalculatedValue.Name = "txtCalculatedValue"
        Me.txtCalculatedValue.ReadOnly = True
        Me.txtCalculatedValue.Size = New System.Drawing.Size(132, 13)
        Me.txtCalculatedValue.TabIndex = 110
        Me.txtCalculatedValue.TabStop = False
        Me.txtCalculatedValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPayment
        '
        Me.lblPayment.AutoSize = True
        Me.lblPayment.Location = New System.Drawing.Point(12, 128)
        Me.lblPayment.Name = "lblPayment"
        Me.lblPayment.Size = New System.Drawing.Size(48, 13)
        Me.lblPayment.TabIndex = 109
        Me.lblPayment.Text = "Payment"
        '
        'txtBalloonAmount
        '
        Me.txtBalloonAmount.Location = New System.Drawing.Point(122, 47)
        Me.txtBalloonAmount.Name = "txtBalloonAmount"
        Me.txtBalloonAmount.Size = New System.Drawing.Size(132, 20)
        Me.txtBalloonAmount.TabIndex = 1
        Me.txtBalloonAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalloonAmount
        '
        Me.lblBalloonAmount.AutoSize = True
        Me.lblBalloonAmount.Location = New System.Drawing.Point(12, 50)
        Me.lblBalloonAmount.Name = "lblBalloonAmount"
        Me.lblBalloonAmount.Size = New System.Drawing.Size(80, 13)
        Me.lblBalloonAmount.TabIndex = 108
        Me.lblBalloonAmount.Text = "Balloon amount"
        '
        'lblInterestRate
        '
        Me.lblInterestRate.AutoSize = True
        Me.lblInterestRate.Location = New System.Drawing.Point(12, 76)
        Me.lblInterestRate.Name = "lblInterestRate"
        Me.lblInterestRate.Size = New System.Drawing.Size(63, 13)
        Me.lblInterestRate.TabIndex = 107
        Me.lblInterestRate.Text = "Interest rate"
        '
        'lblPerYear
        '
        Me.lblPerYear.AutoSize = True
        Me.lblPerYear.Location = New System.Drawing.Point(256, 76)
        Me.lblPerYear.Name = "lblPerYear"
        Me.lblPerYear.Size = New System.Drawing.Size(56, 13)
        Me.lblPerYear.TabIndex = 106
        Me.lblPerYear.Text = "% per year"
        '
        'txtNumberOfPayments
        '
        Me.txtNumberOfPayments.Location = New System.Drawing.Point(122, 99)
        Me.txtNumberOfPayments.Name = "txtNumberOfPayments"
        Me.txtNumberOfPayments.Size = New System.Drawing.Size(132, 20)
        Me.txtNumberOfPayments.TabIndex = 3
        Me.txtNumberOfPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(122, 73)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(132, 20)
        Me.txtRate.TabIndex = 2
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLoanAmount
        '
        Me.txtLoanAmount.Location = New System.Drawing.Point(122, 21)
        Me.txtLoanAmount.Name = "txtLoanAmount"
        Me.txtLoanAmount.Size = New System.Drawing.Size(132, 20)
        Me.txtLoanAmount.TabIndex = 0
        Me.txtLoanAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNumberOfPayments
        '
        Me.lblNumberOfPayments.AutoSize = True
        Me.lblNumberOfPayments.Location = New System.Drawing.Point(12, 102)
        Me.lblNumberOfPayments.Name = "lblNumberOfPayments"
        Me.lblNumberOfPayments.Size = New System.Drawing.Size(104, 13)
        Me.lblNumberOfPayments.TabIndex = 105
        Me.lblNumberOfPayments.Text = "Number of payments"
        '
        'lblLoanAmount
        '
        Me.lblLoanAmount.AutoSize = True
        Me.lblLoanAmount.Location = New System.Drawing.Point(12, 24)
        Me.lblLoanAmount.Name = "lblLoanAmount"
        Me.lblLoanAmount.Size = New System.Drawing.Size(69, 13)
        Me.lblLoanAmount.TabIndex = 111
        Me.lblLoanAmount.Text = "Loan amount"
        '
        'picCopy
        '
        Me.picCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy.Image = CType(resources.GetObject("picCopy.Image"), System.Drawing.Image)
        Me.picCopy.Location = New System.Drawing.Point(357, 174)
        Me.picCopy.Name = "picCopy"
        Me.picCopy.Size = New System.Drawing.Size(16, 16)
        Me.picCopy.TabIndex = 121
        Me.picCopy.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy, "Copy")
        '
        'picCalculate
        '
        Me.picCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculate.Image = CType(resources.GetObject("picCalculate.Image"), System.Drawing.Image)
        Me.picCalculate.Location = New System.Drawing.Point(335, 174)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(16, 16)
        Me.picCalculate.TabIndex = 120
        Me.picCalculate.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalculate, "Calculate")
        '
        'pnlPeriods
        '
        Me.pnlPeriods.Controls.Add(Me.rdoYears)
        Me.pnlPeriods.Controls.Add(Me.rdoMonths)
        Me.pnlPeriods.Location = New System.Drawing.Point(256, 97)
        Me.pnlPeriods.Name = "pnlPeriods"
        Me.pnlPeriods.Size = New System.Drawing.Size(130, 24)
        Me.pnlPeriods.TabIndex = 124
        '
        'rdoYears
        '
        Me.rdoYears.AutoSize = True
        Me.rdoYears.Location = New System.Drawing.Point(69, 3)
        Me.rdoYears.Name = "rdoYears"
        Me.rdoYears.Size = New System.Drawing.Size(52, 17)
        Me.rdoYears.TabIndex = 1
        Me.rdoYears.Text = "Years"
        Me.rdoYears.UseVisualStyleBackColor = True
        '
        'rdoMonths
        '
        Me.rdoMonths.AutoSize = True
        Me.rdoMonths.Checked = True
        Me.rdoMonths.Location = New System.Drawing.Point(3, 3)
        Me.rdoMonths.Name = "rdoMonths"
        Me.rdoMonths.Size = New System.Drawing.Size(60, 17)
        Me.rdoMonths.TabIndex = 0
        Me.rdoMonths.TabStop = True
        Me.rdoMonths.Text = "Months"
        Me.rdoMonths.UseVisualStyleBackColor = True
        '
        'F_Loan_Balloon_Loan_Payment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(385, 202)
        Me.Controls.Add(Me.pnlPeriods)
        Me.Controls.Add(Me.picCopy)
        Me.Controls.Add(Me.picCalculate)
        Me.Controls.Add(Me.txtCalculatedValue)
        Me.Controls.Add(Me.lblPayment)
        Me.Controls.Add(Me.txtBalloonAmount)
        Me.Controls.Add(Me.lblBalloonAmount)
        Me.Controls.Add(Me.lblInterestRate)
        Me.Controls.Add(Me.lblPerYear)
        Me.Controls.Add(Me.txtNumberOfPayments)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.txtLoanAmount)
        Me.Controls.Add(Me.lblNumberOfPayments)
        Me.Controls.Add(Me.lblLoanAmount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Loan_Balloon_Loan_Payment"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Balloon Loan Payment"
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPeriods.ResumeLayout(False)
        Me.pnlPeriods.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCalculatedValue As System.Windows.Forms.TextBox
    Friend WithEvents lblPayment As System.Windows.Forms.Label
    Friend WithEvents txtBalloonAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblBalloonAmount As System.Windows.Forms.Label
    Friend WithEvents lblInterestRate As System.Windows.Forms.Label
    Friend WithEvents lblPerYear As System.Windows.Forms.Label
    Friend WithEvents txtNumberOfPayments As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtLoanAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblNumberOfPayments As System.Windows.Forms.Label
    Friend WithEvents lblLoanAmount As System.Windows.Forms.Label
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents picCopy As System.Windows.Forms.PictureBox
    Friend WithEvents picCalculate As System.Windows.Forms.PictureBox
    Friend WithEvents pnlPeriods As System.Windows.Forms.Panel
    Friend WithEvents rdoYears As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMonths As System.Windows.Forms.RadioButton
End Class
