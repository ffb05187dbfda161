<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Loan_Interest_Rate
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
        Me.lblLoanAmount = New System.Windows.Forms.Label()
        Me.txtLoanAmount = New System.Windows.Forms.TextBox()
        Me.lblPayment = New System.Windows.Forms.Label()
        Me.txtPayment = New System.Windows.Forms.TextBox()
        Me.lblPerMonth = New System.Windows.Forms.Label()
        Me.lblNumberOfPayments = New System.Windows.Forms.Label()
        Me.txtNumberOfPayments = New System.Windows.Forms.TextBox()
        Me.rdoMonths = New System.Windows.Forms.RadioButton()
        Me.rdoYears = New System.Windows.Forms.RadioButton()
        Me.lblPaymentDueAt = New System.Windows.Forms.Label()
        Me.cmbDueAt = New System.Windows.Forms.ComboBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.txtCalculatedValue = New System.Windows.Forms.TextBox()
        Me.lblPerYear = New System.Windows.Forms.Label()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblLoanAmount
        '
        Me.lblLoanAmount.Location = New System.Drawing.Point(12, 15)
        Me.lblLoanAmount.Name = "lblLoanAmount"
        Me.lblLoanAmount.Size = New System.Drawing.Size(120, 13)
        Me.lblLoanAmount.TabIndex = 0
        Me.lblLoanAmount.Text = "Loan amount"
        '
        'txtLoanAmount
        '
        Me.txtLoanAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLoanAmount.Location = New System.Drawing.Point(140, 12)
        Me.txtLoanAmount.Name = "txtLoanAmount"
        Me.txtLoanAmount.Size = New System.Drawing.Size(90, 20)
        Me.txtLoanAmount.TabIndex = 1
        '
        'lblPayment
        '
        Me.lblPayment.Location = New System.Drawing.Point(12, 45)
        Me.lblPayment.Name = "lblPayment"
        Me.lblPayment.Size = New System.Drawing.Size(120, 13)
        Me.lblPayment.TabIndex = 2
        Me.lblPayment.Text = "Payment"
        '
        'txtPayment
        '
        Me.txtPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPayment.Location = New System.Drawing.Point(140, 42)
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.Size = New System.Drawing.Size(90, 20)
        Me.txtPayment.TabIndex = 3
        '
        'lblPerMonth
        '
        Me.lblPerMonth.Location = New System.Drawing.Point(236, 45)
        Me.lblPerMonth.Name = "lblPerMonth"
        Me.lblPerMonth.Size = New System.Drawing.Size(80, 13)
        Me.lblPerMonth.TabIndex = 4
        Me.lblPerMonth.Text = "per month"
        '
        'lblNumberOfPayments
        '
        Me.lblNumberOfPayments.Location = New System.Drawing.Point(12, 75)
        Me.lblNumberOfPayments.Name = "lblNumberOfPayments"
        Me.lblNumberOfPayments.Size = New System.Drawing.Size(120, 13)
        Me.lblNumberOfPayments.TabIndex = 5
        Me.lblNumberOfPayments.Text = "Number of payments"
        '
        'txtNumberOfPayments
        '
        Me.txtNumberOfPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNumberOfPayments.Location = New System.Drawing.Point(140, 72)
        Me.txtNumberOfPayments.Name = "txtNumberOfPayments"
        Me.txtNumberOfPayments.Size = New System.Drawing.Size(90, 20)
        Me.txtNumberOfPayments.TabIndex = 6
        '
        'rdoMonths
        '
        Me.rdoMonths.Checked = True
        Me.rdoMonths.UseVisualStyleBackColor = True
        Me.rdoMonths.Location = New System.Drawing.Point(236, 66)
        Me.rdoMonths.Name = "rdoMonths"
        Me.rdoMonths.Size = New System.Drawing.Size(80, 17)
        Me.rdoMonths.TabIndex = 7
        Me.rdoMonths.Text = "Months"
        '
        'rdoYears
        '
        Me.rdoYears.UseVisualStyleBackColor = True
        Me.rdoYears.Location = New System.Drawing.Point(236, 84)
        Me.rdoYears.Name = "rdoYears"
        Me.rdoYears.Size = New System.Drawing.Size(80, 17)
        Me.rdoYears.TabIndex = 8
        Me.rdoYears.Text = "Years"
        '
        'lblPaymentDueAt
        '
        Me.lblPaymentDueAt.Location = New System.Drawing.Point(12, 113)
        Me.lblPaymentDueAt.Name = "lblPaymentDueAt"
        Me.lblPaymentDueAt.Size = New System.Drawing.Size(120, 13)
        Me.lblPaymentDueAt.TabIndex = 9
        Me.lblPaymentDueAt.Text = "Payment due at"
        '
        'cmbDueAt
        '
        Me.cmbDueAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDueAt.Location = New System.Drawing.Point(140, 110)
        Me.cmbDueAt.Name = "cmbDueAt"
        Me.cmbDueAt.Size = New System.Drawing.Size(120, 21)
        Me.cmbDueAt.TabIndex = 10
        '
        'lblRate
        '
        Me.lblRate.Location = New System.Drawing.Point(12, 148)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(120, 13)
        Me.lblRate.TabIndex = 11
        Me.lblRate.Text = "Interest rate"
        '
        'txtCalculatedValue
        '
        Me.txtCalculatedValue.ReadOnly = True
        Me.txtCalculatedValue.TabStop = False
        Me.txtCalculatedValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCalculatedValue.Location = New System.Drawing.Point(140, 145)
        Me.txtCalculatedValue.Name = "txtCalculatedValue"
        Me.txtCalculatedValue.Size = New System.Drawing.Size(90, 20)
        Me.txtCalculatedValue.TabIndex = 12
        '
        'lblPerYear
        '
        Me.lblPerYear.Location = New System.Drawing.Point(236, 148)
        Me.lblPerYear.Name = "lblPerYear"
        Me.lblPerYear.Size = New System.Drawing.Size(80, 13)
        Me.lblPerYear.TabIndex = 13
        Me.lblPerYear.Text = "% per year"
        '
        'btnCalculate
        '
        Me.btnCalculate.UseVisualStyleBackColor = True
        Me.btnCalculate.Location = New System.Drawing.Point(75, 185)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(80, 25)
        Me.btnCalculate.TabIndex = 14
        Me.btnCalculate.Text = "Calculate"
        '
        'btnCopy
        '
        Me.btnCopy.Enabled = False
        Me.btnCopy.UseVisualStyleBackColor = True
        Me.btnCopy.Location = New System.Drawing.Point(165, 185)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(80, 25)
        Me.btnCopy.TabIndex = 15
        Me.btnCopy.Text = "Copy"
        '
        'F_Loan_Interest_Rate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 225)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.lblPerYear)
        Me.Controls.Add(Me.txtCalculatedValue)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.cmbDueAt)
        Me.Controls.Add(Me.lblPaymentDueAt)
        Me.Controls.Add(Me.rdoYears)
        Me.Controls.Add(Me.rdoMonths)
        Me.Controls.Add(Me.txtNumberOfPayments)
        Me.Controls.Add(Me.lblNumberOfPayments)
        Me.Controls.Add(Me.lblPerMonth)
        Me.Controls.Add(Me.txtPayment)
        Me.Controls.Add(Me.lblPayment)
        Me.Controls.Add(Me.txtLoanAmount)
        Me.Controls.Add(Me.lblLoanAmount)
        Me.AcceptButton = Me.btnCalculate
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_Loan_Interest_Rate"
        Me.Text = "Loan Interest Rate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLoanAmount As System.Windows.Forms.Label
    Friend WithEvents txtLoanAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblPayment As System.Windows.Forms.Label
    Friend WithEvents txtPayment As System.Windows.Forms.TextBox
    Friend WithEvents lblPerMonth As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfPayments As System.Windows.Forms.Label
    Friend WithEvents txtNumberOfPayments As System.Windows.Forms.TextBox
    Friend WithEvents rdoMonths As System.Windows.Forms.RadioButton
    Friend WithEvents rdoYears As System.Windows.Forms.RadioButton
    Friend WithEvents lblPaymentDueAt As System.Windows.Forms.Label
    Friend WithEvents cmbDueAt As System.Windows.Forms.ComboBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents txtCalculatedValue As System.Windows.Forms.TextBox
    Friend WithEvents lblPerYear As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
End Class
