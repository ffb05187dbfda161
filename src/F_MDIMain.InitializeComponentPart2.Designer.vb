Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        Me.picSupport_RightArrow.Image = CType(resources.GetObject("picSupport_RightArrow.Image"), System.Drawing.Image)
        Me.picSupport_RightArrow.Location = New System.Drawing.Point(6, 4)
        Me.picSupport_RightArrow.Name = "picSupport_RightArrow"
        Me.picSupport_RightArrow.Size = New System.Drawing.Size(16, 16)
        Me.picSupport_RightArrow.TabIndex = 199
        Me.picSupport_RightArrow.TabStop = False
        '
        'btnSupport_Tutorials
        '
        Me.btnSupport_Tutorials.BackColor = System.Drawing.Color.White
        Me.btnSupport_Tutorials.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSupport_Tutorials.FlatAppearance.BorderSize = 0
        Me.btnSupport_Tutorials.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSupport_Tutorials.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSupport_Tutorials.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSupport_Tutorials.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSupport_Tutorials.Image = CType(resources.GetObject("btnSupport_Tutorials.Image"), System.Drawing.Image)
        Me.btnSupport_Tutorials.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSupport_Tutorials.Location = New System.Drawing.Point(278, 79)
        Me.btnSupport_Tutorials.Name = "btnSupport_Tutorials"
        Me.btnSupport_Tutorials.Size = New System.Drawing.Size(117, 111)
        Me.btnSupport_Tutorials.TabIndex = 156
        Me.btnSupport_Tutorials.TabStop = False
        Me.btnSupport_Tutorials.Text = "Tutorials"
        Me.btnSupport_Tutorials.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSupport_Tutorials.UseVisualStyleBackColor = False
        '
        'btnSupport_TechSupport
        '
        Me.btnSupport_TechSupport.BackColor = System.Drawing.Color.White
        Me.btnSupport_TechSupport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSupport_TechSupport.FlatAppearance.BorderSize = 0
        Me.btnSupport_TechSupport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSupport_TechSupport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSupport_TechSupport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSupport_TechSupport.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSupport_TechSupport.Image = CType(resources.GetObject("btnSupport_TechSupport.Image"), System.Drawing.Image)
        Me.btnSupport_TechSupport.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSupport_TechSupport.Location = New System.Drawing.Point(401, 79)
        Me.btnSupport_TechSupport.Name = "btnSupport_TechSupport"
        Me.btnSupport_TechSupport.Size = New System.Drawing.Size(117, 111)
        Me.btnSupport_TechSupport.TabIndex = 155
        Me.btnSupport_TechSupport.TabStop = False
        Me.btnSupport_TechSupport.Text = "Tech Support"
        Me.btnSupport_TechSupport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSupport_TechSupport.UseVisualStyleBackColor = False
        '
        'btnSupport_OnlineHelp
        '
        Me.btnSupport_OnlineHelp.BackColor = System.Drawing.Color.White
        Me.btnSupport_OnlineHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSupport_OnlineHelp.FlatAppearance.BorderSize = 0
        Me.btnSupport_OnlineHelp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSupport_OnlineHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSupport_OnlineHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSupport_OnlineHelp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSupport_OnlineHelp.Image = CType(resources.GetObject("btnSupport_OnlineHelp.Image"), System.Drawing.Image)
        Me.btnSupport_OnlineHelp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSupport_OnlineHelp.Location = New System.Drawing.Point(155, 79)
        Me.btnSupport_OnlineHelp.Name = "btnSupport_OnlineHelp"
        Me.btnSupport_OnlineHelp.Size = New System.Drawing.Size(117, 111)
        Me.btnSupport_OnlineHelp.TabIndex = 1
        Me.btnSupport_OnlineHelp.TabStop = False
        Me.btnSupport_OnlineHelp.Text = "Online Help"
        Me.btnSupport_OnlineHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSupport_OnlineHelp.UseVisualStyleBackColor = False
        '
        'lblSupport_Title
        '
        Me.lblSupport_Title.AutoSize = True
        Me.lblSupport_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupport_Title.ForeColor = System.Drawing.Color.Black
        Me.lblSupport_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblSupport_Title.Name = "lblSupport_Title"
        Me.lblSupport_Title.Size = New System.Drawing.Size(69, 32)
        Me.lblSupport_Title.TabIndex = 67
        Me.lblSupport_Title.Text = "Help"
        '
        'pnlCalculators
        '
        Me.pnlCalculators.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlCalculators.Controls.Add(Me.grpCalculators_Links)
        Me.pnlCalculators.Controls.Add(Me.grpCalculators_Debt)
        Me.pnlCalculators.Controls.Add(Me.grpCalculators_Saving)
        Me.pnlCalculators.Controls.Add(Me.btnCalculators_Links)
        Me.pnlCalculators.Controls.Add(Me.btnCalculators_Debt)
        Me.pnlCalculators.Controls.Add(Me.btnCalculators_Saving)
        Me.pnlCalculators.Controls.Add(Me.btnCalculators_Income)
        Me.pnlCalculators.Controls.Add(Me.lblCalculators_BackToBudget)
        Me.pnlCalculators.Controls.Add(Me.lblCalculators_Title)
        Me.pnlCalculators.Controls.Add(Me.picCalculators_RightArrow)
        Me.pnlCalculators.Controls.Add(Me.grpCalculators_Income)
        Me.pnlCalculators.Location = New System.Drawing.Point(928, 70)
        Me.pnlCalculators.Name = "pnlCalculators"
        Me.pnlCalculators.Size = New System.Drawing.Size(169, 389)
        Me.pnlCalculators.TabIndex = 37
        '
        'grpCalculators_Links
        '
        Me.grpCalculators_Links.BackColor = System.Drawing.Color.White
        Me.grpCalculators_Links.Controls.Add(Me.lblCalculators_RightClickToEdit)
        Me.grpCalculators_Links.Controls.Add(Me.btnCalculators_LinkCopy)
        Me.grpCalculators_Links.Controls.Add(Me.btnCalculators_LinkGo)
        Me.grpCalculators_Links.Controls.Add(Me.lvwCalculators_Links)
        Me.grpCalculators_Links.Controls.Add(Me.btnCalculators_RemoveLink)
        Me.grpCalculators_Links.Controls.Add(Me.btnCalculators_AddLink)
        Me.grpCalculators_Links.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCalculators_Links.Location = New System.Drawing.Point(634, 80)
        Me.grpCalculators_Links.Name = "grpCalculators_Links"
        Me.grpCalculators_Links.Size = New System.Drawing.Size(333, 367)
        Me.grpCalculators_Links.TabIndex = 206
        Me.grpCalculators_Links.TabStop = False
        Me.grpCalculators_Links.Text = "Links"
        Me.grpCalculators_Links.Visible = False
        '
        'lblCalculators_RightClickToEdit
        '
        Me.lblCalculators_RightClickToEdit.AutoSize = True
        Me.lblCalculators_RightClickToEdit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_RightClickToEdit.Location = New System.Drawing.Point(15, 335)
        Me.lblCalculators_RightClickToEdit.Name = "lblCalculators_RightClickToEdit"
        Me.lblCalculators_RightClickToEdit.Size = New System.Drawing.Size(123, 19)
        Me.lblCalculators_RightClickToEdit.TabIndex = 203
        Me.lblCalculators_RightClickToEdit.Text = "Right-click to edit"
        '
        'btnCalculators_LinkCopy
        '
        Me.btnCalculators_LinkCopy.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_LinkCopy.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_LinkCopy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_LinkCopy.Location = New System.Drawing.Point(85, 28)
        Me.btnCalculators_LinkCopy.Name = "btnCalculators_LinkCopy"
        Me.btnCalculators_LinkCopy.Size = New System.Drawing.Size(61, 30)
        Me.btnCalculators_LinkCopy.TabIndex = 202
        Me.btnCalculators_LinkCopy.TabStop = False
        Me.btnCalculators_LinkCopy.Text = "Copy"
        Me.btnCalculators_LinkCopy.UseVisualStyleBackColor = False
        '
        'btnCalculators_LinkGo
        '
        Me.btnCalculators_LinkGo.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_LinkGo.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_LinkGo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_LinkGo.Location = New System.Drawing.Point(18, 28)
        Me.btnCalculators_LinkGo.Name = "btnCalculators_LinkGo"
        Me.btnCalculators_LinkGo.Size = New System.Drawing.Size(61, 30)
        Me.btnCalculators_LinkGo.TabIndex = 201
        Me.btnCalculators_LinkGo.TabStop = False
        Me.btnCalculators_LinkGo.Text = "Go"
        Me.btnCalculators_LinkGo.UseVisualStyleBackColor = False
        '
        'btnCalculators_RemoveLink
        '
        Me.btnCalculators_RemoveLink.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_RemoveLink.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_RemoveLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_RemoveLink.Location = New System.Drawing.Point(235, 28)
        Me.btnCalculators_RemoveLink.Name = "btnCalculators_RemoveLink"
        Me.btnCalculators_RemoveLink.Size = New System.Drawing.Size(77, 30)
        Me.btnCalculators_RemoveLink.TabIndex = 199
        Me.btnCalculators_RemoveLink.TabStop = False
        Me.btnCalculators_RemoveLink.Text = "Remove"
        Me.btnCalculators_RemoveLink.UseVisualStyleBackColor = False
        '
        'btnCalculators_AddLink
        '
        Me.btnCalculators_AddLink.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_AddLink.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_AddLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_AddLink.Location = New System.Drawing.Point(152, 28)
        Me.btnCalculators_AddLink.Name = "btnCalculators_AddLink"
        Me.btnCalculators_AddLink.Size = New System.Drawing.Size(77, 30)
        Me.btnCalculators_AddLink.TabIndex = 198
        Me.btnCalculators_AddLink.TabStop = False
        Me.btnCalculators_AddLink.Text = "Add"
        Me.btnCalculators_AddLink.UseVisualStyleBackColor = False
        '
        'grpCalculators_Debt
        '
        Me.grpCalculators_Debt.BackColor = System.Drawing.Color.White
        Me.grpCalculators_Debt.Controls.Add(Me.lblCalculators_CreditCards)
        Me.grpCalculators_Debt.Controls.Add(Me.lblCalculators_PayoffPlans)
        Me.grpCalculators_Debt.Controls.Add(Me.lblCalculators_Loans)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_DebtSnowball)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_OneDebt)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_RemainingBalance)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_NumberOfPayments)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_LoanInterestRate)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_BalloonLoanPayment)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_LoanPayment)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_AmortizeLoan)
        Me.grpCalculators_Debt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCalculators_Debt.Location = New System.Drawing.Point(415, 80)
        Me.grpCalculators_Debt.Name = "grpCalculators_Debt"
        Me.grpCalculators_Debt.Size = New System.Drawing.Size(205, 449)
        Me.grpCalculators_Debt.TabIndex = 205
        Me.grpCalculators_Debt.TabStop = False
        Me.grpCalculators_Debt.Text = "Debt"
        Me.grpCalculators_Debt.Visible = False
        '
        'lblCalculators_CreditCards
        '
        Me.lblCalculators_CreditCards.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_CreditCards.ForeColor = System.Drawing.Color.Black
        Me.lblCalculators_CreditCards.Location = New System.Drawing.Point(12, 320)
        Me.lblCalculators_CreditCards.Name = "lblCalculators_CreditCards"
        Me.lblCalculators_CreditCards.Size = New System.Drawing.Size(179, 118)
        Me.lblCalculators_CreditCards.TabIndex = 142
        Me.lblCalculators_CreditCards.Text = "In the Budget, click on a credit card's Pay Off Large Balance menu item to create" & _
    " a customized amortization plan for a large balance"
        '
        'lblCalculators_PayoffPlans
        '
        Me.lblCalculators_PayoffPlans.AutoSize = True
        Me.lblCalculators_PayoffPlans.BackColor = System.Drawing.Color.Transparent
        Me.lblCalculators_PayoffPlans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_PayoffPlans.ForeColor = System.Drawing.Color.Black
        Me.lblCalculators_PayoffPlans.Location = New System.Drawing.Point(13, 236)
        Me.lblCalculators_PayoffPlans.Name = "lblCalculators_PayoffPlans"
        Me.lblCalculators_PayoffPlans.Size = New System.Drawing.Size(81, 16)
        Me.lblCalculators_PayoffPlans.TabIndex = 141
        Me.lblCalculators_PayoffPlans.Text = "Payoff plans"
        '
        'lblCalculators_Loans
        '
        Me.lblCalculators_Loans.AutoSize = True
        Me.lblCalculators_Loans.BackColor = System.Drawing.Color.Transparent
        Me.lblCalculators_Loans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_Loans.ForeColor = System.Drawing.Color.Black
        Me.lblCalculators_Loans.Location = New System.Drawing.Point(13, 27)
        Me.lblCalculators_Loans.Name = "lblCalculators_Loans"
        Me.lblCalculators_Loans.Size = New System.Drawing.Size(44, 16)
        Me.lblCalculators_Loans.TabIndex = 140
        Me.lblCalculators_Loans.Text = "Loans"
        '
        'btnCalculators_DebtSnowball
        '
        Me.btnCalculators_DebtSnowball.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_DebtSnowball.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_DebtSnowball.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_DebtSnowball.Location = New System.Drawing.Point(13, 284)
        Me.btnCalculators_DebtSnowball.Name = "btnCalculators_DebtSnowball"
        Me.btnCalculators_DebtSnowball.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_DebtSnowball.TabIndex = 139
        Me.btnCalculators_DebtSnowball.TabStop = False
        Me.btnCalculators_DebtSnowball.Text = "Multiple debt snowball"
        Me.btnCalculators_DebtSnowball.UseVisualStyleBackColor = False
        '
        'btnCalculators_OneDebt
        '
        Me.btnCalculators_OneDebt.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_OneDebt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_OneDebt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_OneDebt.Location = New System.Drawing.Point(13, 254)
        Me.btnCalculators_OneDebt.Name = "btnCalculators_OneDebt"
        Me.btnCalculators_OneDebt.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_OneDebt.TabIndex = 138
        Me.btnCalculators_OneDebt.TabStop = False
        Me.btnCalculators_OneDebt.Text = "For one debt"
        Me.btnCalculators_OneDebt.UseVisualStyleBackColor = False
        '
        'btnCalculators_RemainingBalance
        '
        Me.btnCalculators_RemainingBalance.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_RemainingBalance.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_RemainingBalance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_RemainingBalance.Location = New System.Drawing.Point(13, 195)
        Me.btnCalculators_RemainingBalance.Name = "btnCalculators_RemainingBalance"
        Me.btnCalculators_RemainingBalance.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_RemainingBalance.TabIndex = 137
        Me.btnCalculators_RemainingBalance.TabStop = False
        Me.btnCalculators_RemainingBalance.Text = "Remaining balance"
        Me.btnCalculators_RemainingBalance.UseVisualStyleBackColor = False
        '
        'btnCalculators_NumberOfPayments
        '
        Me.btnCalculators_NumberOfPayments.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_NumberOfPayments.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_NumberOfPayments.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_NumberOfPayments.Location = New System.Drawing.Point(13, 165)
        Me.btnCalculators_NumberOfPayments.Name = "btnCalculators_NumberOfPayments"
        Me.btnCalculators_NumberOfPayments.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_NumberOfPayments.TabIndex = 136
        Me.btnCalculators_NumberOfPayments.TabStop = False
        Me.btnCalculators_NumberOfPayments.Text = "Number of payments"
        Me.btnCalculators_NumberOfPayments.UseVisualStyleBackColor = False
        '
        'btnCalculators_LoanInterestRate
        '
        Me.btnCalculators_LoanInterestRate.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_LoanInterestRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_LoanInterestRate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_LoanInterestRate.Location = New System.Drawing.Point(13, 135)
        Me.btnCalculators_LoanInterestRate.Name = "btnCalculators_LoanInterestRate"
        Me.btnCalculators_LoanInterestRate.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_LoanInterestRate.TabIndex = 135
        Me.btnCalculators_LoanInterestRate.TabStop = False
        Me.btnCalculators_LoanInterestRate.Text = "Loan interest rate"
        Me.btnCalculators_LoanInterestRate.UseVisualStyleBackColor = False
        '
        'btnCalculators_BalloonLoanPayment
        '
        Me.btnCalculators_BalloonLoanPayment.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_BalloonLoanPayment.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_BalloonLoanPayment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_BalloonLoanPayment.Location = New System.Drawing.Point(13, 105)
        Me.btnCalculators_BalloonLoanPayment.Name = "btnCalculators_BalloonLoanPayment"
        Me.btnCalculators_BalloonLoanPayment.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_BalloonLoanPayment.TabIndex = 134
        Me.btnCalculators_BalloonLoanPayment.TabStop = False
        Me.btnCalculators_BalloonLoanPayment.Text = "Balloon loan payment"
        Me.btnCalculators_BalloonLoanPayment.UseVisualStyleBackColor = False
        '
        'btnCalculators_LoanPayment
        '
        Me.btnCalculators_LoanPayment.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_LoanPayment.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_LoanPayment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_LoanPayment.Location = New System.Drawing.Point(13, 75)
        Me.btnCalculators_LoanPayment.Name = "btnCalculators_LoanPayment"
        Me.btnCalculators_LoanPayment.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_LoanPayment.TabIndex = 133
        Me.btnCalculators_LoanPayment.TabStop = False
        Me.btnCalculators_LoanPayment.Text = "Loan payment"
        Me.btnCalculators_LoanPayment.UseVisualStyleBackColor = False
        '
        'btnCalculators_AmortizeLoan
        '
        Me.btnCalculators_AmortizeLoan.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_AmortizeLoan.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_AmortizeLoan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_AmortizeLoan.Location = New System.Drawing.Point(13, 45)
        Me.btnCalculators_AmortizeLoan.Name = "btnCalculators_AmortizeLoan"
        Me.btnCalculators_AmortizeLoan.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_AmortizeLoan.TabIndex = 132
        Me.btnCalculators_AmortizeLoan.TabStop = False
        Me.btnCalculators_AmortizeLoan.Text = "Amortize loan"
        Me.btnCalculators_AmortizeLoan.UseVisualStyleBackColor = False
        '
        'grpCalculators_Saving
        '
        Me.grpCalculators_Saving.BackColor = System.Drawing.Color.White
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_DoublingTime)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_SimpleInterest)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_CompoundInterest)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_SolveForN)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_PaymentAnnuity)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_GrowingAnnuity)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_AnnuityOrdinaryDue)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_AnnualPercentYield)
        Me.grpCalculators_Saving.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCalculators_Saving.Location = New System.Drawing.Point(204, 162)
        Me.grpCalculators_Saving.Name = "grpCalculators_Saving"
        Me.grpCalculators_Saving.Size = New System.Drawing.Size(205, 285)
        Me.grpCalculators_Saving.TabIndex = 204
        Me.grpCalculators_Saving.TabStop = False
        Me.grpCalculators_Saving.Text = "Saving"
        Me.grpCalculators_Saving.Visible = False
        '
        'btnCalculators_DoublingTime
        '
        Me.btnCalculators_DoublingTime.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_DoublingTime.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_DoublingTime.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_DoublingTime.Location = New System.Drawing.Point(14, 239)
        Me.btnCalculators_DoublingTime.Name = "btnCalculators_DoublingTime"
        Me.btnCalculators_DoublingTime.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_DoublingTime.TabIndex = 134
        Me.btnCalculators_DoublingTime.TabStop = False
        Me.btnCalculators_DoublingTime.Text = "Doubling time"
        Me.btnCalculators_DoublingTime.UseVisualStyleBackColor = False
        '
        'btnCalculators_SimpleInterest
        '
        Me.btnCalculators_SimpleInterest.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_SimpleInterest.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_SimpleInterest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_SimpleInterest.Location = New System.Drawing.Point(14, 209)
        Me.btnCalculators_SimpleInterest.Name = "btnCalculators_SimpleInterest"
        Me.btnCalculators_SimpleInterest.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_SimpleInterest.TabIndex = 133
        Me.btnCalculators_SimpleInterest.TabStop = False
        Me.btnCalculators_SimpleInterest.Text = "Simple interest"
        Me.btnCalculators_SimpleInterest.UseVisualStyleBackColor = False
        '
        'btnCalculators_CompoundInterest
        '
        Me.btnCalculators_CompoundInterest.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_CompoundInterest.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_CompoundInterest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_CompoundInterest.Location = New System.Drawing.Point(14, 179)
        Me.btnCalculators_CompoundInterest.Name = "btnCalculators_CompoundInterest"
        Me.btnCalculators_CompoundInterest.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_CompoundInterest.TabIndex = 132
        Me.btnCalculators_CompoundInterest.TabStop = False
        Me.btnCalculators_CompoundInterest.Text = "Compound interest"
        Me.btnCalculators_CompoundInterest.UseVisualStyleBackColor = False
        '
        'btnCalculators_SolveForN
        '
        Me.btnCalculators_SolveForN.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_SolveForN.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_SolveForN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_SolveForN.Location = New System.Drawing.Point(14, 149)
        Me.btnCalculators_SolveForN.Name = "btnCalculators_SolveForN"
        Me.btnCalculators_SolveForN.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_SolveForN.TabIndex = 131
        Me.btnCalculators_SolveForN.TabStop = False
        Me.btnCalculators_SolveForN.Text = "Annuity - solve for n"
        Me.btnCalculators_SolveForN.UseVisualStyleBackColor = False
        '
        'btnCalculators_PaymentAnnuity
        '
        Me.btnCalculators_PaymentAnnuity.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_PaymentAnnuity.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_PaymentAnnuity.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_PaymentAnnuity.Location = New System.Drawing.Point(14, 119)
        Me.btnCalculators_PaymentAnnuity.Name = "btnCalculators_PaymentAnnuity"
        Me.btnCalculators_PaymentAnnuity.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_PaymentAnnuity.TabIndex = 130
        Me.btnCalculators_PaymentAnnuity.TabStop = False
        Me.btnCalculators_PaymentAnnuity.Text = "Annuity - payment"
        Me.btnCalculators_PaymentAnnuity.UseVisualStyleBackColor = False
        '
        'btnCalculators_GrowingAnnuity
        '
        Me.btnCalculators_GrowingAnnuity.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_GrowingAnnuity.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_GrowingAnnuity.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_GrowingAnnuity.Location = New System.Drawing.Point(14, 88)
        Me.btnCalculators_GrowingAnnuity.Name = "btnCalculators_GrowingAnnuity"
        Me.btnCalculators_GrowingAnnuity.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_GrowingAnnuity.TabIndex = 129
        Me.btnCalculators_GrowingAnnuity.TabStop = False
        Me.btnCalculators_GrowingAnnuity.Text = "Annuity - growing"
        Me.btnCalculators_GrowingAnnuity.UseVisualStyleBackColor = False
        '
        'btnCalculators_AnnuityOrdinaryDue
        '
        Me.btnCalculators_AnnuityOrdinaryDue.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_AnnuityOrdinaryDue.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_AnnuityOrdinaryDue.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_AnnuityOrdinaryDue.Location = New System.Drawing.Point(14, 59)
        Me.btnCalculators_AnnuityOrdinaryDue.Name = "btnCalculators_AnnuityOrdinaryDue"
        Me.btnCalculators_AnnuityOrdinaryDue.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_AnnuityOrdinaryDue.TabIndex = 128
        Me.btnCalculators_AnnuityOrdinaryDue.TabStop = False
        Me.btnCalculators_AnnuityOrdinaryDue.Text = "Annuity - ordinary/due"
        Me.btnCalculators_AnnuityOrdinaryDue.UseVisualStyleBackColor = False
        '
        'btnCalculators_AnnualPercentYield
        '
        Me.btnCalculators_AnnualPercentYield.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_AnnualPercentYield.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_AnnualPercentYield.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_AnnualPercentYield.Location = New System.Drawing.Point(14, 29)
        Me.btnCalculators_AnnualPercentYield.Name = "btnCalculators_AnnualPercentYield"
        Me.btnCalculators_AnnualPercentYield.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_AnnualPercentYield.TabIndex = 127
        Me.btnCalculators_AnnualPercentYield.TabStop = False
        Me.btnCalculators_AnnualPercentYield.Text = "Annual percent yield"
        Me.btnCalculators_AnnualPercentYield.UseVisualStyleBackColor = False
        '
        'btnCalculators_Links
        '
        Me.btnCalculators_Links.BackColor = System.Drawing.Color.White
        Me.btnCalculators_Links.FlatAppearance.BorderSize = 0
        Me.btnCalculators_Links.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnCalculators_Links.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnCalculators_Links.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculators_Links.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_Links.Image = CType(resources.GetObject("btnCalculators_Links.Image"), System.Drawing.Image)
        Me.btnCalculators_Links.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalculators_Links.Location = New System.Drawing.Point(32, 325)
        Me.btnCalculators_Links.Name = "btnCalculators_Links"
        Me.btnCalculators_Links.Size = New System.Drawing.Size(76, 76)
        Me.btnCalculators_Links.TabIndex = 202
        Me.btnCalculators_Links.TabStop = False
        Me.btnCalculators_Links.Text = "Links"
        Me.btnCalculators_Links.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCalculators_Links.UseVisualStyleBackColor = False
        '
        'btnCalculators_Debt
        '
        Me.btnCalculators_Debt.BackColor = System.Drawing.Color.White
        Me.btnCalculators_Debt.FlatAppearance.BorderSize = 0
        Me.btnCalculators_Debt.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnCalculators_Debt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnCalculators_Debt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculators_Debt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_Debt.Image = CType(resources.GetObject("btnCalculators_Debt.Image"), System.Drawing.Image)
        Me.btnCalculators_Debt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalculators_Debt.Location = New System.Drawing.Point(32, 243)
        Me.btnCalculators_Debt.Name = "btnCalculators_Debt"
        Me.btnCalculators_Debt.Size = New System.Drawing.Size(76, 76)
        Me.btnCalculators_Debt.TabIndex = 201
        Me.btnCalculators_Debt.TabStop = False
        Me.btnCalculators_Debt.Text = "Debt"
        Me.btnCalculators_Debt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCalculators_Debt.UseVisualStyleBackColor = False
        '
        'btnCalculators_Saving
        '
        Me.btnCalculators_Saving.BackColor = System.Drawing.Color.White
        Me.btnCalculators_Saving.FlatAppearance.BorderSize = 0
        Me.btnCalculators_Saving.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnCalculators_Saving.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnCalculators_Saving.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculators_Saving.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_Saving.Image = CType(resources.GetObject("btnCalculators_Saving.Image"), System.Drawing.Image)
        Me.btnCalculators_Saving.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalculators_Saving.Location = New System.Drawing.Point(32, 161)
        Me.btnCalculators_Saving.Name = "btnCalculators_Saving"
        Me.btnCalculators_Saving.Size = New System.Drawing.Size(76, 76)
        Me.btnCalculators_Saving.TabIndex = 200
        Me.btnCalculators_Saving.TabStop = False
        Me.btnCalculators_Saving.Text = "Saving"
        Me.btnCalculators_Saving.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCalculators_Saving.UseVisualStyleBackColor = False
        '
        'btnCalculators_Income
        '
        Me.btnCalculators_Income.BackColor = System.Drawing.Color.White
        Me.btnCalculators_Income.Enabled = False
        Me.btnCalculators_Income.FlatAppearance.BorderSize = 0
        Me.btnCalculators_Income.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnCalculators_Income.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnCalculators_Income.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculators_Income.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_Income.Image = CType(resources.GetObject("btnCalculators_Income.Image"), System.Drawing.Image)
        Me.btnCalculators_Income.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalculators_Income.Location = New System.Drawing.Point(32, 79)
        Me.btnCalculators_Income.Name = "btnCalculators_Income"
        Me.btnCalculators_Income.Size = New System.Drawing.Size(76, 76)
        Me.btnCalculators_Income.TabIndex = 199
        Me.btnCalculators_Income.TabStop = False
        Me.btnCalculators_Income.Text = "Income"
        Me.btnCalculators_Income.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCalculators_Income.UseVisualStyleBackColor = False
        '
        'lblCalculators_BackToBudget
        '
        Me.lblCalculators_BackToBudget.AutoSize = True
        Me.lblCalculators_BackToBudget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalculators_BackToBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_BackToBudget.Location = New System.Drawing.Point(29, 5)
        Me.lblCalculators_BackToBudget.Name = "lblCalculators_BackToBudget"
        Me.lblCalculators_BackToBudget.Size = New System.Drawing.Size(89, 15)
        Me.lblCalculators_BackToBudget.TabIndex = 198
        Me.lblCalculators_BackToBudget.Text = "Back to Budget"
        '
        'lblCalculators_Title
        '
        Me.lblCalculators_Title.AutoSize = True
        Me.lblCalculators_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblCalculators_Title.Name = "lblCalculators_Title"
        Me.lblCalculators_Title.Size = New System.Drawing.Size(151, 32)
        Me.lblCalculators_Title.TabIndex = 67
        Me.lblCalculators_Title.Text = "Calculators"
        '
        'picCalculators_RightArrow
        '
        Me.picCalculators_RightArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCalculators_RightArrow.Image = CType(resources.GetObject("picCalculators_RightArrow.Image"), System.Drawing.Image)
        Me.picCalculators_RightArrow.Location = New System.Drawing.Point(6, 4)
        Me.picCalculators_RightArrow.Name = "picCalculators_RightArrow"
        Me.picCalculators_RightArrow.Size = New System.Drawing.Size(16, 16)
        Me.picCalculators_RightArrow.TabIndex = 66
        Me.picCalculators_RightArrow.TabStop = False
        '
        'grpCalculators_Income
        '
        Me.grpCalculators_Income.BackColor = System.Drawing.Color.White
        Me.grpCalculators_Income.Controls.Add(Me.btnCalculators_NetHourlyRate)
        Me.grpCalculators_Income.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCalculators_Income.Location = New System.Drawing.Point(204, 80)
        Me.grpCalculators_Income.Name = "grpCalculators_Income"
        Me.grpCalculators_Income.Size = New System.Drawing.Size(205, 73)
        Me.grpCalculators_Income.TabIndex = 203
        Me.grpCalculators_Income.TabStop = False
        Me.grpCalculators_Income.Text = "Income"
        '
        'btnCalculators_NetHourlyRate
        '
        Me.btnCalculators_NetHourlyRate.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalculators_NetHourlyRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_NetHourlyRate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_NetHourlyRate.Location = New System.Drawing.Point(14, 28)
        Me.btnCalculators_NetHourlyRate.Name = "btnCalculators_NetHourlyRate"
        Me.btnCalculators_NetHourlyRate.Size = New System.Drawing.Size(178, 30)
        Me.btnCalculators_NetHourlyRate.TabIndex = 97
        Me.btnCalculators_NetHourlyRate.TabStop = False
        Me.btnCalculators_NetHourlyRate.Text = "Net hourly rate"
        Me.btnCalculators_NetHourlyRate.UseVisualStyleBackColor = False
        '
        'pnlContacts
        '
        Me.pnlContacts.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlContacts.Controls.Add(Me.lblContacts_BackToBudget)
        Me.pnlContacts.Controls.Add(Me.lvwContacts_CreditCards_New)
        Me.pnlContacts.Controls.Add(Me.lblContacts_ListCCInfo)
        Me.pnlContacts.Controls.Add(Me.cmbContacts_CCInfo)
        Me.pnlContacts.Controls.Add(Me.lblContacts_ListBillInfo)
        Me.pnlContacts.Controls.Add(Me.cmbContacts_BillInfo)
        Me.pnlContacts.Controls.Add(Me.lblContacts_ListContacts)
        Me.pnlContacts.Controls.Add(Me.cmbContacts_Contacts)
        Me.pnlContacts.Controls.Add(Me.lblContacts_BillInfo)
        Me.pnlContacts.Controls.Add(Me.lvwContacts_Bills)
        Me.pnlContacts.Controls.Add(Me.lblContacts_CreditCards)
        Me.pnlContacts.Controls.Add(Me.lvwContacts_Contacts)
        Me.pnlContacts.Controls.Add(Me.btnContacts_Import)
        Me.pnlContacts.Controls.Add(Me.btnContacts_Edit)
        Me.pnlContacts.Controls.Add(Me.lblContacts_Title)
        Me.pnlContacts.Controls.Add(Me.picContacts_RightArrow)
        Me.pnlContacts.Location = New System.Drawing.Point(928, 6)
        Me.pnlContacts.Name = "pnlContacts"
        Me.pnlContacts.Size = New System.Drawing.Size(169, 398)
        Me.pnlContacts.TabIndex = 38
        '
        'lblContacts_BackToBudget
        '
        Me.lblContacts_BackToBudget.AutoSize = True
        Me.lblContacts_BackToBudget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblContacts_BackToBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_BackToBudget.Location = New System.Drawing.Point(29, 5)
        Me.lblContacts_BackToBudget.Name = "lblContacts_BackToBudget"
        Me.lblContacts_BackToBudget.Size = New System.Drawing.Size(89, 15)
        Me.lblContacts_BackToBudget.TabIndex = 199
        Me.lblContacts_BackToBudget.Text = "Back to Budget"
        '
        'lblContacts_ListCCInfo
        '
        Me.lblContacts_ListCCInfo.AutoSize = True
        Me.lblContacts_ListCCInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_ListCCInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_ListCCInfo.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_ListCCInfo.Location = New System.Drawing.Point(956, 76)
        Me.lblContacts_ListCCInfo.Name = "lblContacts_ListCCInfo"
        Me.lblContacts_ListCCInfo.Size = New System.Drawing.Size(27, 16)
        Me.lblContacts_ListCCInfo.TabIndex = 192
        Me.lblContacts_ListCCInfo.Text = "List"
        '
        'cmbContacts_CCInfo
        '
        Me.cmbContacts_CCInfo.FormattingEnabled = True
        Me.cmbContacts_CCInfo.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbContacts_CCInfo.Location = New System.Drawing.Point(990, 74)
        Me.cmbContacts_CCInfo.Name = "cmbContacts_CCInfo"
        Me.cmbContacts_CCInfo.Size = New System.Drawing.Size(50, 21)
        Me.cmbContacts_CCInfo.TabIndex = 191
        Me.cmbContacts_CCInfo.TabStop = False
        '
        'lblContacts_ListBillInfo
        '
        Me.lblContacts_ListBillInfo.AutoSize = True
        Me.lblContacts_ListBillInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_ListBillInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_ListBillInfo.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_ListBillInfo.Location = New System.Drawing.Point(649, 76)
        Me.lblContacts_ListBillInfo.Name = "lblContacts_ListBillInfo"
        Me.lblContacts_ListBillInfo.Size = New System.Drawing.Size(27, 16)
        Me.lblContacts_ListBillInfo.TabIndex = 190
        Me.lblContacts_ListBillInfo.Text = "List"
        '
        'cmbContacts_BillInfo
        '
        Me.cmbContacts_BillInfo.FormattingEnabled = True
        Me.cmbContacts_BillInfo.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbContacts_BillInfo.Location = New System.Drawing.Point(683, 74)
        Me.cmbContacts_BillInfo.Name = "cmbContacts_BillInfo"
        Me.cmbContacts_BillInfo.Size = New System.Drawing.Size(50, 21)
        Me.cmbContacts_BillInfo.TabIndex = 189
        Me.cmbContacts_BillInfo.TabStop = False
        '
        'lblContacts_ListContacts
        '
        Me.lblContacts_ListContacts.AutoSize = True
        Me.lblContacts_ListContacts.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_ListContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_ListContacts.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_ListContacts.Location = New System.Drawing.Point(259, 76)
        Me.lblContacts_ListContacts.Name = "lblContacts_ListContacts"
        Me.lblContacts_ListContacts.Size = New System.Drawing.Size(27, 16)
        Me.lblContacts_ListContacts.TabIndex = 188
        Me.lblContacts_ListContacts.Text = "List"
        '
        'cmbContacts_Contacts
        '
        Me.cmbContacts_Contacts.FormattingEnabled = True
        Me.cmbContacts_Contacts.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbContacts_Contacts.Location = New System.Drawing.Point(293, 74)
        Me.cmbContacts_Contacts.Name = "cmbContacts_Contacts"
        Me.cmbContacts_Contacts.Size = New System.Drawing.Size(50, 21)
        Me.cmbContacts_Contacts.TabIndex = 187
        Me.cmbContacts_Contacts.TabStop = False
        '
        'lblContacts_BillInfo
        '
        Me.lblContacts_BillInfo.AutoSize = True
        Me.lblContacts_BillInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_BillInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_BillInfo.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_BillInfo.Location = New System.Drawing.Point(359, 76)
        Me.lblContacts_BillInfo.Name = "lblContacts_BillInfo"
        Me.lblContacts_BillInfo.Size = New System.Drawing.Size(95, 16)
        Me.lblContacts_BillInfo.TabIndex = 176
        Me.lblContacts_BillInfo.Text = "Bill contact info"
        '
        'lblContacts_CreditCards
        '
        Me.lblContacts_CreditCards.AutoSize = True
        Me.lblContacts_CreditCards.BackColor = System.Drawing.Color.Transparent
        Me.lblContacts_CreditCards.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_CreditCards.ForeColor = System.Drawing.Color.Black
        Me.lblContacts_CreditCards.Location = New System.Drawing.Point(751, 75)
        Me.lblContacts_CreditCards.Name = "lblContacts_CreditCards"
        Me.lblContacts_CreditCards.Size = New System.Drawing.Size(142, 16)
        Me.lblContacts_CreditCards.TabIndex = 173
        Me.lblContacts_CreditCards.Text = "Credit card contact info"
        '
        'btnContacts_Import
        '
        Me.btnContacts_Import.BackColor = System.Drawing.SystemColors.Control
        Me.btnContacts_Import.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnContacts_Import.Location = New System.Drawing.Point(109, 71)
        Me.btnContacts_Import.Name = "btnContacts_Import"
        Me.btnContacts_Import.Size = New System.Drawing.Size(73, 24)
        Me.btnContacts_Import.TabIndex = 169
        Me.btnContacts_Import.TabStop = False
        Me.btnContacts_Import.Text = "Import"
        Me.btnContacts_Import.UseVisualStyleBackColor = False
        '
        'btnContacts_Edit
        '
        Me.btnContacts_Edit.BackColor = System.Drawing.SystemColors.Control
        Me.btnContacts_Edit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnContacts_Edit.Location = New System.Drawing.Point(30, 71)
        Me.btnContacts_Edit.Name = "btnContacts_Edit"
        Me.btnContacts_Edit.Size = New System.Drawing.Size(73, 24)
        Me.btnContacts_Edit.TabIndex = 168
        Me.btnContacts_Edit.TabStop = False
        Me.btnContacts_Edit.Text = "Edit"
        Me.btnContacts_Edit.UseVisualStyleBackColor = False
        '
        'lblContacts_Title
        '
        Me.lblContacts_Title.AutoSize = True
        Me.lblContacts_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacts_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblContacts_Title.Name = "lblContacts_Title"
        Me.lblContacts_Title.Size = New System.Drawing.Size(123, 32)
        Me.lblContacts_Title.TabIndex = 67
        Me.lblContacts_Title.Text = "Contacts"
        '
        'picContacts_RightArrow
        '
        Me.picContacts_RightArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picContacts_RightArrow.Image = CType(resources.GetObject("picContacts_RightArrow.Image"), System.Drawing.Image)
        Me.picContacts_RightArrow.Location = New System.Drawing.Point(6, 4)
        Me.picContacts_RightArrow.Name = "picContacts_RightArrow"
        Me.picContacts_RightArrow.Size = New System.Drawing.Size(16, 16)
        Me.picContacts_RightArrow.TabIndex = 66
        Me.picContacts_RightArrow.TabStop = False
        '
        'pnlSaving
        '
        Me.pnlSaving.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlSaving.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSaving.Controls.Add(Me.btnSavings_Reorder)
        Me.pnlSaving.Controls.Add(Me.btnSavings_Delete)
        Me.pnlSaving.Controls.Add(Me.grpSavings_Included)
        Me.pnlSaving.Controls.Add(Me.picSavings_Cancel)
        Me.pnlSaving.Controls.Add(Me.btnSavings_Add)
        Me.pnlSaving.Controls.Add(Me.lblSaving_Title)
        Me.pnlSaving.Location = New System.Drawing.Point(589, 142)
        Me.pnlSaving.Name = "pnlSaving"
        Me.pnlSaving.Size = New System.Drawing.Size(166, 387)
        Me.pnlSaving.TabIndex = 36
        '
        'btnSavings_Reorder
        '
        Me.btnSavings_Reorder.BackColor = System.Drawing.SystemColors.Control
        Me.btnSavings_Reorder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSavings_Reorder.Location = New System.Drawing.Point(213, 402)
        Me.btnSavings_Reorder.Name = "btnSavings_Reorder"
        Me.btnSavings_Reorder.Size = New System.Drawing.Size(84, 23)
        Me.btnSavings_Reorder.TabIndex = 156
        Me.btnSavings_Reorder.TabStop = False
        Me.btnSavings_Reorder.Text = "Reorder"
        Me.btnSavings_Reorder.UseVisualStyleBackColor = True
        '
        'btnSavings_Delete
        '
        Me.btnSavings_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.btnSavings_Delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSavings_Delete.Location = New System.Drawing.Point(123, 402)
        Me.btnSavings_Delete.Name = "btnSavings_Delete"
        Me.btnSavings_Delete.Size = New System.Drawing.Size(84, 23)
        Me.btnSavings_Delete.TabIndex = 155
        Me.btnSavings_Delete.TabStop = False
        Me.btnSavings_Delete.Text = "Delete"
        Me.btnSavings_Delete.UseVisualStyleBackColor = True
        '
        'grpSavings_Included
        '
        Me.grpSavings_Included.BackColor = System.Drawing.Color.Cornsilk
        Me.grpSavings_Included.Controls.Add(Me.lvwSavings_Savings)
        Me.grpSavings_Included.Controls.Add(Me.lblSavings_Toggle)
        Me.grpSavings_Included.Location = New System.Drawing.Point(33, 67)
        Me.grpSavings_Included.Name = "grpSavings_Included"
        Me.grpSavings_Included.Size = New System.Drawing.Size(350, 329)
        Me.grpSavings_Included.TabIndex = 0
        Me.grpSavings_Included.TabStop = False
        '
        'lvwSavings_Savings
        '
        Me.lvwSavings_Savings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSavings_Savings.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSavings_Savings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrSaving, Me.chdrSaving_Included, Me.chdrSaving_Bal})
        Me.lvwSavings_Savings.FullRowSelect = True
        Me.lvwSavings_Savings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSavings_Savings.HideSelection = False
        Me.lvwSavings_Savings.Location = New System.Drawing.Point(6, 12)
        Me.lvwSavings_Savings.MultiSelect = False
        Me.lvwSavings_Savings.Name = "lvwSavings_Savings"
        Me.lvwSavings_Savings.Size = New System.Drawing.Size(338, 293)
        Me.lvwSavings_Savings.TabIndex = 152
        Me.lvwSavings_Savings.TabStop = False
        Me.lvwSavings_Savings.UseCompatibleStateImageBehavior = False
        Me.lvwSavings_Savings.View = System.Windows.Forms.View.Details
        '
        'chdrSaving
        '
        Me.chdrSaving.Text = ""
        Me.chdrSaving.Width = 171
        '
        'chdrSaving_Included
        '
        Me.chdrSaving_Included.Text = "Included"
        Me.chdrSaving_Included.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrSaving_Included.Width = 57
        '
        'chdrSaving_Bal
        '
        Me.chdrSaving_Bal.Text = "Ledger Bal"
        Me.chdrSaving_Bal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrSaving_Bal.Width = 90
        '
        'lblSavings_Toggle
        '
        Me.lblSavings_Toggle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSavings_Toggle.AutoSize = True
        Me.lblSavings_Toggle.BackColor = System.Drawing.Color.Transparent
        Me.lblSavings_Toggle.Location = New System.Drawing.Point(6, 308)
        Me.lblSavings_Toggle.Name = "lblSavings_Toggle"
        Me.lblSavings_Toggle.Size = New System.Drawing.Size(216, 13)
        Me.lblSavings_Toggle.TabIndex = 127
        Me.lblSavings_Toggle.Text = "Double-click for Included. Right-click to edit."
        '
        'picSavings_Cancel
        '
        Me.picSavings_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSavings_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSavings_Cancel.Image = CType(resources.GetObject("picSavings_Cancel.Image"), System.Drawing.Image)
        Me.picSavings_Cancel.Location = New System.Drawing.Point(126, 12)
        Me.picSavings_Cancel.Name = "picSavings_Cancel"
        Me.picSavings_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picSavings_Cancel.TabIndex = 154
        Me.picSavings_Cancel.TabStop = False
        '
        'btnSavings_Add
        '
        Me.btnSavings_Add.BackColor = System.Drawing.SystemColors.Control
        Me.btnSavings_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSavings_Add.Location = New System.Drawing.Point(33, 402)
        Me.btnSavings_Add.Name = "btnSavings_Add"
        Me.btnSavings_Add.Size = New System.Drawing.Size(84, 23)
        Me.btnSavings_Add.TabIndex = 1
        Me.btnSavings_Add.TabStop = False
        Me.btnSavings_Add.Text = "Add"
        Me.btnSavings_Add.UseVisualStyleBackColor = True
        '
        'lblSaving_Title
        '
        Me.lblSaving_Title.AutoSize = True
        Me.lblSaving_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaving_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblSaving_Title.Name = "lblSaving_Title"
        Me.lblSaving_Title.Size = New System.Drawing.Size(110, 32)
        Me.lblSaving_Title.TabIndex = 67
        Me.lblSaving_Title.Text = "Savings"
        '
        'pnlSinkingFund
        '
        Me.pnlSinkingFund.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlSinkingFund.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSinkingFund.Controls.Add(Me.btnSF_Reorder)
        Me.pnlSinkingFund.Controls.Add(Me.btnSF_Delete)
        Me.pnlSinkingFund.Controls.Add(Me.picSinkingFunds_Cancel)
        Me.pnlSinkingFund.Controls.Add(Me.grpSinkingFunds_Included)
        Me.pnlSinkingFund.Controls.Add(Me.btnSF_Add)
        Me.pnlSinkingFund.Controls.Add(Me.lblSpecialFocus_Title)
        Me.pnlSinkingFund.Location = New System.Drawing.Point(589, 71)
        Me.pnlSinkingFund.Name = "pnlSinkingFund"
        Me.pnlSinkingFund.Size = New System.Drawing.Size(166, 393)
        Me.pnlSinkingFund.TabIndex = 35
        '
        'btnSF_Reorder
        '
        Me.btnSF_Reorder.BackColor = System.Drawing.SystemColors.Control
        Me.btnSF_Reorder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSF_Reorder.Location = New System.Drawing.Point(212, 399)
        Me.btnSF_Reorder.Name = "btnSF_Reorder"
        Me.btnSF_Reorder.Size = New System.Drawing.Size(84, 23)
        Me.btnSF_Reorder.TabIndex = 123
        Me.btnSF_Reorder.TabStop = False
        Me.btnSF_Reorder.Text = "Reorder"
        Me.btnSF_Reorder.UseVisualStyleBackColor = True
        '
        'btnSF_Delete
        '
        Me.btnSF_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.btnSF_Delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSF_Delete.Location = New System.Drawing.Point(122, 399)
        Me.btnSF_Delete.Name = "btnSF_Delete"
        Me.btnSF_Delete.Size = New System.Drawing.Size(84, 23)
        Me.btnSF_Delete.TabIndex = 122
        Me.btnSF_Delete.TabStop = False
        Me.btnSF_Delete.Text = "Delete"
        Me.btnSF_Delete.UseVisualStyleBackColor = True
        '
        'picSinkingFunds_Cancel
        '
        Me.picSinkingFunds_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSinkingFunds_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSinkingFunds_Cancel.Image = CType(resources.GetObject("picSinkingFunds_Cancel.Image"), System.Drawing.Image)
        Me.picSinkingFunds_Cancel.Location = New System.Drawing.Point(124, 12)
        Me.picSinkingFunds_Cancel.Name = "picSinkingFunds_Cancel"
        Me.picSinkingFunds_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.picSinkingFunds_Cancel.TabIndex = 121
        Me.picSinkingFunds_Cancel.TabStop = False
        '
        'grpSinkingFunds_Included
        '
        Me.grpSinkingFunds_Included.BackColor = System.Drawing.Color.Cornsilk
        Me.grpSinkingFunds_Included.Controls.Add(Me.lvwSF_Items)
        Me.grpSinkingFunds_Included.Controls.Add(Me.lblSinkingFunds_Toggle)
        Me.grpSinkingFunds_Included.Location = New System.Drawing.Point(32, 64)
        Me.grpSinkingFunds_Included.Name = "grpSinkingFunds_Included"
        Me.grpSinkingFunds_Included.Size = New System.Drawing.Size(351, 329)
        Me.grpSinkingFunds_Included.TabIndex = 0
        Me.grpSinkingFunds_Included.TabStop = False
        '
        'lvwSF_Items
        '
        Me.lvwSF_Items.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSF_Items.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwSF_Items.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrSF_Name, Me.chdrSF_Included, Me.chdrSF_Bal})
        Me.lvwSF_Items.FullRowSelect = True
        Me.lvwSF_Items.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSF_Items.HideSelection = False
        Me.lvwSF_Items.Location = New System.Drawing.Point(6, 11)
        Me.lvwSF_Items.MultiSelect = False
        Me.lvwSF_Items.Name = "lvwSF_Items"
        Me.lvwSF_Items.Size = New System.Drawing.Size(339, 289)
        Me.lvwSF_Items.TabIndex = 128
        Me.lvwSF_Items.TabStop = False
        Me.lvwSF_Items.UseCompatibleStateImageBehavior = False
        Me.lvwSF_Items.View = System.Windows.Forms.View.Details
        '
        'chdrSF_Name
        '
        Me.chdrSF_Name.Text = ""
        Me.chdrSF_Name.Width = 170
        '
        'chdrSF_Included
        '
        Me.chdrSF_Included.Text = "Included"
    End Sub

End Class
