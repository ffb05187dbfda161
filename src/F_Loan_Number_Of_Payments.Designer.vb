<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Loan_Number_Of_Payments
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Loan_Number_Of_Payments))
        Me.lblNOP = New System.Windows.Forms.Label()
        Me.lblPerYear = New System.Windows.Forms.Label()
        Me.lblPerMonth = New System.Windows.Forms.Label()
        Me.cmbDueAt = New System.Windows.Forms.ComboBox()
        Me.lblPaymentDueAt = New System.Windows.Forms.Label()
        Me.txtCalculatedValue = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtPayment = New System.Windows.Forms.TextBox()
        Me.txtLoanAmount = New System.Windows.Forms.TextBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.lblPayment = New System.Windows.Forms.Label()
        Me.lblLoanAmount = New System.Windows.Forms.Label()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCopy = New System.Windows.Forms.PictureBox()
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNOP
        '
        Me.lblNOP.AutoSize = True
        Me.lblNOP.Location = New System.Drawing.Point(12, 130)
        Me.lblNOP.Name = "lblNOP"
        Me.lblNOP.Size = New System.Drawing.Size(104, 13)
        Me.lblNOP.TabIndex = 111
        Me.lblNOP.Text = "Number of payments"
        '
        'lblPerYear
        '
        Me.lblPerYear.AutoSize = True
        Me.lblPerYear.Location = New System.Drawing.Point(244, 77)
        Me.lblPerYear.Name = "lblPerYear"
        Me.lblPerYear.Size = New System.Drawing.Size(56, 13)
        Me.lblPerYear.TabIndex = 110
        Me.lblPerYear.Text = "% per year"
        '
        'lblPerMonth
        '
        Me.lblPerMonth.AutoSize = True
        Me.lblPerMonth.Location = New System.Drawing.Point(244, 51)
        Me.lblPerMonth.Name = "lblPerMonth"
        Me.lblPerMonth.Size = New System.Drawing.Size(54, 13)
        Me.lblPerMonth.TabIndex = 109
        Me.lblPerMonth.Text = "per month"
        '
        'cmbDueAt
        '
        Me.cmbDueAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDueAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDueAt.FormattingEnabled = True
        Me.cmbDueAt.Location = New System.Drawing.Point(122, 100)
        Me.cmbDueAt.Name = "cmbDueAt"
        Me.cmbDueAt.Size = New System.Drawing.Size(120, 21)
        Me.cmbDueAt.TabIndex = 3
        '
        'lblPaymentDueAt
        '
        Me.lblPaymentDueAt.AutoSize = True
        Me.lblPaymentDueAt.Location = New System.Drawing.Point(12, 103)
        Me.lblPaymentDueAt.Name = "lblPaymentDueAt"
        Me.lblPaymentDueAt.Size = New System.Drawing.Size(81, 13)
        Me.lblPaymentDueAt.TabIndex = 108
        Me.lblPaymentDueAt.Text = "Payment due at"
        '
        'txtCalculatedValue
        '
        Me.txtCalculatedValue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCalculatedValue.Location = New System.Drawing.Point(122, 130)
        Me.txtCalculatedValue.Name = "txtCalculatedValue"
        Me.txtCalculatedValue.ReadOnly = True
        Me.txtCalculatedValue.Size = New System.Drawing.Size(120, 13)
        Me.txtCalculatedValue.TabIndex = 105
        Me.txtCalculatedValue.TabStop = False
        Me.txtCalculatedValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(122, 74)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(120, 20)
        Me.txtRate.TabIndex = 2
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPayment
        '
        Me.txtPayment.Location = New System.Drawing.Point(122, 48)
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.Size = New System.Drawing.Size(120, 20)
        Me.txtPayment.TabIndex = 1
        Me.txtPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLoanAmount
        '
        Me.txtLoanAmount.Location = New System.Drawing.Point(122, 22)
        Me.txtLoanAmount.Name = "txtLoanAmount"
        Me.txtLoanAmount.Size = New System.Drawing.Size(120, 20)
        Me.txtLoanAmount.TabIndex = 0
        Me.txtLoanAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Location = New System.Drawing.Point(12, 76)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(63, 13)
        Me.lblRate.TabIndex = 107
        Me.lblRate.Text = "Interest rate"
        '
        'lblPayment
        '
        Me.lblPayment.AutoSize = True
        Me.lblPayment.Location = New System.Drawing.Point(12, 50)
        Me.lblPayment.Name = "lblPayment"
        Me.lblPayment.Size = New System.Drawing.Size(48, 13)
        Me.lblPayment.TabIndex = 106
        Me.lblPayment.Text = "Payment"
        '
        'lblLoanAmount
        '
        Me.lblLoanAmount.AutoSize = True
        Me.lblLoanAmount.Location = New System.Drawing.Point(12, 24)
        Me.lblLoanAmount.Name = "lblLoanAmount"
        Me.lblLoanAmount.Size = New System.Drawing.Size(69, 13)
        Me.lblLoanAmount.TabIndex = 112
        Me.lblLoanAmount.Text = "Loan amount"
        '
        'picCopy
        '
        Me.picCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy.Image = CType(resources.GetObject("picCopy.Image"), System.Drawing.Image)
        Me.picCopy.Location = New System.Drawing.Point(285, 184)
        Me.picCopy.Name = "picCopy"
        Me.picCopy.Size = New System.Drawing.Size(16, 16)
        Me.picCopy.TabIndex = 140
        Me.picCopy.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy, "Copy")
        '
        'picCalculate
        '
        Me.picCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculate.Image = CType(resources.GetObject("picCalculate.Image"), System.Drawing.Image)
        Me.picCalculate.Location = New System.Drawing.Point(263, 184)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(16, 16)
        Me.picCalculate.TabIndex = 139
        Me.picCalculate.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalculate, "Calculate")
        '
        'F_Loan_Number_Of_Payments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(313, 212)
        Me.Controls.Add(Me.picCopy)
        Me.Controls.Add(Me.picCalculate)
        Me.Controls.Add(Me.lblNOP)
        Me.Controls.Add(Me.lblPerYear)
        Me.Controls.Add(Me.lblPerMonth)
        Me.Controls.Add(Me.cmbDueAt)
        Me.Controls.Add(Me.lblPaymentDueAt)
        Me.Controls.Add(Me.txtCalculatedValue)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.txtPayment)
        Me.Controls.Add(Me.txtLoanAmount)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.lblPayment)
        Me.Controls.Add(Me.lblLoanAmount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Loan_Number_Of_Payments"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Number Of Loan Payments"
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNOP As System.Windows.Forms.Label
    Friend WithEvents lblPerYear As System.Windows.Forms.Label
    Friend WithEvents lblPerMonth As System.Windows.Forms.Label
    Friend WithEvents cmbDueAt As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaymentDueAt As System.Windows.Forms.Label
    Friend WithEvents txtCalculatedValue As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtPayment As System.Windows.Forms.TextBox
    Friend WithEvents txtLoanAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents lblPayment As System.Windows.Forms.Label
    Friend WithEvents lblLoanAmount As Label
    Friend WithEvents tlpTooltip As ToolTip
    Friend WithEvents picCopy As PictureBox
    Friend WithEvents picCalculate As PictureBox
End Class
