<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AnnuitySolveForN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AnnuitySolveForN))
        Me.lblPerYear = New System.Windows.Forms.Label()
        Me.cmbIntervals = New System.Windows.Forms.ComboBox()
        Me.lblPaymentIntervals = New System.Windows.Forms.Label()
        Me.lblCalculating = New System.Windows.Forms.Label()
        Me.txtCalculatedValue = New System.Windows.Forms.TextBox()
        Me.txtPayment = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.lblNumberOfPayments = New System.Windows.Forms.Label()
        Me.lblPayment = New System.Windows.Forms.Label()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.pnlValue = New System.Windows.Forms.Panel()
        Me.rdoFutureValue = New System.Windows.Forms.RadioButton()
        Me.rdoPresentValue = New System.Windows.Forms.RadioButton()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCopy = New System.Windows.Forms.PictureBox()
        Me.picCalculate = New System.Windows.Forms.PictureBox()
        Me.pnlValue.SuspendLayout()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPerYear
        '
        Me.lblPerYear.AutoSize = True
        Me.lblPerYear.Location = New System.Drawing.Point(267, 107)
        Me.lblPerYear.Name = "lblPerYear"
        Me.lblPerYear.Size = New System.Drawing.Size(56, 13)
        Me.lblPerYear.TabIndex = 113
        Me.lblPerYear.Text = "% per year"
        '
        'cmbIntervals
        '
        Me.cmbIntervals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIntervals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIntervals.FormattingEnabled = True
        Me.cmbIntervals.Location = New System.Drawing.Point(133, 156)
        Me.cmbIntervals.Name = "cmbIntervals"
        Me.cmbIntervals.Size = New System.Drawing.Size(132, 21)
        Me.cmbIntervals.TabIndex = 4
        '
        'lblPaymentIntervals
        '
        Me.lblPaymentIntervals.AutoSize = True
        Me.lblPaymentIntervals.Location = New System.Drawing.Point(12, 159)
        Me.lblPaymentIntervals.Name = "lblPaymentIntervals"
        Me.lblPaymentIntervals.Size = New System.Drawing.Size(90, 13)
        Me.lblPaymentIntervals.TabIndex = 112
        Me.lblPaymentIntervals.Text = "Payment intervals"
        '
        'lblCalculating
        '
        Me.lblCalculating.AutoSize = True
        Me.lblCalculating.Location = New System.Drawing.Point(12, 28)
        Me.lblCalculating.Name = "lblCalculating"
        Me.lblCalculating.Size = New System.Drawing.Size(59, 13)
        Me.lblCalculating.TabIndex = 114
        Me.lblCalculating.Text = "Calculating"
        '
        'txtCalculatedValue
        '
        Me.txtCalculatedValue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCalculatedValue.Location = New System.Drawing.Point(133, 185)
        Me.txtCalculatedValue.Name = "txtCalculatedValue"
        Me.txtCalculatedValue.ReadOnly = True
        Me.txtCalculatedValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCalculatedValue.Size = New System.Drawing.Size(132, 13)
        Me.txtCalculatedValue.TabIndex = 111
        Me.txtCalculatedValue.TabStop = False
        '
        'txtPayment
        '
        Me.txtPayment.Location = New System.Drawing.Point(133, 130)
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPayment.Size = New System.Drawing.Size(132, 20)
        Me.txtPayment.TabIndex = 3
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(133, 104)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRate.Size = New System.Drawing.Size(132, 20)
        Me.txtRate.TabIndex = 2
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(133, 78)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtValue.Size = New System.Drawing.Size(132, 20)
        Me.txtValue.TabIndex = 1
        '
        'lblNumberOfPayments
        '
        Me.lblNumberOfPayments.AutoSize = True
        Me.lblNumberOfPayments.Location = New System.Drawing.Point(12, 185)
        Me.lblNumberOfPayments.Name = "lblNumberOfPayments"
        Me.lblNumberOfPayments.Size = New System.Drawing.Size(104, 13)
        Me.lblNumberOfPayments.TabIndex = 110
        Me.lblNumberOfPayments.Text = "Number of payments"
        '
        'lblPayment
        '
        Me.lblPayment.AutoSize = True
        Me.lblPayment.Location = New System.Drawing.Point(12, 133)
        Me.lblPayment.Name = "lblPayment"
        Me.lblPayment.Size = New System.Drawing.Size(48, 13)
        Me.lblPayment.TabIndex = 106
        Me.lblPayment.Text = "Payment"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Location = New System.Drawing.Point(12, 107)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(30, 13)
        Me.lblRate.TabIndex = 105
        Me.lblRate.Text = "Rate"
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.Location = New System.Drawing.Point(12, 81)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(34, 13)
        Me.lblValue.TabIndex = 103
        Me.lblValue.Text = "Value"
        '
        'pnlValue
        '
        Me.pnlValue.Controls.Add(Me.rdoFutureValue)
        Me.pnlValue.Controls.Add(Me.rdoPresentValue)
        Me.pnlValue.Location = New System.Drawing.Point(133, 23)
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
        'picCopy
        '
        Me.picCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCopy.Image = CType(resources.GetObject("picCopy.Image"), System.Drawing.Image)
        Me.picCopy.Location = New System.Drawing.Point(308, 251)
        Me.picCopy.Name = "picCopy"
        Me.picCopy.Size = New System.Drawing.Size(16, 16)
        Me.picCopy.TabIndex = 125
        Me.picCopy.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCopy, "Copy")
        '
        'picCalculate
        '
        Me.picCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculate.Image = CType(resources.GetObject("picCalculate.Image"), System.Drawing.Image)
        Me.picCalculate.Location = New System.Drawing.Point(286, 251)
        Me.picCalculate.Name = "picCalculate"
        Me.picCalculate.Size = New System.Drawing.Size(16, 16)
        Me.picCalculate.TabIndex = 124
        Me.picCalculate.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picCalculate, "Calculate")
        '
        'F_AnnuitySolveForN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(336, 279)
        Me.Controls.Add(Me.picCopy)
        Me.Controls.Add(Me.picCalculate)
        Me.Controls.Add(Me.lblPerYear)
        Me.Controls.Add(Me.cmbIntervals)
        Me.Controls.Add(Me.lblPaymentIntervals)
        Me.Controls.Add(Me.lblCalculating)
        Me.Controls.Add(Me.txtCalculatedValue)
        Me.Controls.Add(Me.txtPayment)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lblNumberOfPayments)
        Me.Controls.Add(Me.lblPayment)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.lblValue)
        Me.Controls.Add(Me.pnlValue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_AnnuitySolveForN"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Annuity - Solve For n"
        Me.pnlValue.ResumeLayout(False)
        Me.pnlValue.PerformLayout()
        CType(Me.picCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPerYear As System.Windows.Forms.Label
    Friend WithEvents cmbIntervals As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaymentIntervals As System.Windows.Forms.Label
    Friend WithEvents lblCalculating As System.Windows.Forms.Label
    Friend WithEvents txtCalculatedValue As System.Windows.Forms.TextBox
    Friend WithEvents txtPayment As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents lblNumberOfPayments As System.Windows.Forms.Label
    Friend WithEvents lblPayment As System.Windows.Forms.Label
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents pnlValue As System.Windows.Forms.Panel
    Friend WithEvents rdoFutureValue As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPresentValue As System.Windows.Forms.RadioButton
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents picCopy As System.Windows.Forms.PictureBox
    Friend WithEvents picCalculate As System.Windows.Forms.PictureBox
End Class
