Partial Public Class F_MDIMain

    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        '
        'lblProjection_Title
        '
        Me.lblProjection_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjection_Title.ForeColor = System.Drawing.Color.Black
        Me.lblProjection_Title.Location = New System.Drawing.Point(26, 29)
        Me.lblProjection_Title.Name = "lblProjection_Title"
        Me.lblProjection_Title.Size = New System.Drawing.Size(100, 32)
        Me.lblProjection_Title.TabIndex = 69
        Me.lblProjection_Title.Text = "Budget"
        '
        'picProjection_RightArrow
        '
        Me.picProjection_RightArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picProjection_RightArrow.Image = CType(resources.GetObject("picProjection_RightArrow.Image"), System.Drawing.Image)
        Me.picProjection_RightArrow.Location = New System.Drawing.Point(6, 4)
        Me.picProjection_RightArrow.Name = "picProjection_RightArrow"
        Me.picProjection_RightArrow.Size = New System.Drawing.Size(16, 16)
        Me.picProjection_RightArrow.TabIndex = 12
        Me.picProjection_RightArrow.TabStop = False
        '
        'cmnuLA_Income
        '
        Me.cmnuLA_Income.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLA_Income_EnterADeposit, Me.cmnuLA_Income_Sep1, Me.cmnuLA_Income_FutureAmountChanges, Me.cmnuLA_Income_WeeklyScheduleChanges, Me.cmnuLA_Income_Sep2, Me.cmnuLA_Income_Edit, Me.cmnuLA_Income_Preview, Me.cmnuLA_Income_Sep3, Me.cmnuLA_Income_SubtotalGroup})
        Me.cmnuLA_Income.Name = "cmnuLA_Income"
        Me.cmnuLA_Income.Size = New System.Drawing.Size(205, 154)
        '
        'cmnuLA_Income_EnterADeposit
        '
        Me.cmnuLA_Income_EnterADeposit.Name = "cmnuLA_Income_EnterADeposit"
        Me.cmnuLA_Income_EnterADeposit.Size = New System.Drawing.Size(204, 22)
        Me.cmnuLA_Income_EnterADeposit.Text = "Enter deposit"
        '
        'cmnuLA_Income_Sep1
        '
        Me.cmnuLA_Income_Sep1.Name = "cmnuLA_Income_Sep1"
        Me.cmnuLA_Income_Sep1.Size = New System.Drawing.Size(201, 6)
        '
        'cmnuLA_Income_FutureAmountChanges
        '
        Me.cmnuLA_Income_FutureAmountChanges.Name = "cmnuLA_Income_FutureAmountChanges"
        Me.cmnuLA_Income_FutureAmountChanges.Size = New System.Drawing.Size(204, 22)
        Me.cmnuLA_Income_FutureAmountChanges.Text = "Future amount change"
        '
        'cmnuLA_Income_WeeklyScheduleChanges
        '
        Me.cmnuLA_Income_WeeklyScheduleChanges.Name = "cmnuLA_Income_WeeklyScheduleChanges"
        Me.cmnuLA_Income_WeeklyScheduleChanges.Size = New System.Drawing.Size(204, 22)
        Me.cmnuLA_Income_WeeklyScheduleChanges.Text = "Weekly schedule change"
        '
        'cmnuLA_Income_Sep2
        '
        Me.cmnuLA_Income_Sep2.Name = "cmnuLA_Income_Sep2"
        Me.cmnuLA_Income_Sep2.Size = New System.Drawing.Size(201, 6)
        '
        'cmnuLA_Income_Edit
        '
        Me.cmnuLA_Income_Edit.Name = "cmnuLA_Income_Edit"
        Me.cmnuLA_Income_Edit.Size = New System.Drawing.Size(204, 22)
        Me.cmnuLA_Income_Edit.Text = "Edit"
        '
        'cmnuLA_Income_Preview
        '
        Me.cmnuLA_Income_Preview.Name = "cmnuLA_Income_Preview"
        Me.cmnuLA_Income_Preview.Size = New System.Drawing.Size(204, 22)
        Me.cmnuLA_Income_Preview.Text = "Preview"
        '
        'cmnuLA_Income_Sep3
        '
        Me.cmnuLA_Income_Sep3.Name = "cmnuLA_Income_Sep3"
        Me.cmnuLA_Income_Sep3.Size = New System.Drawing.Size(201, 6)
        '
        'cmnuLA_Income_SubtotalGroup
        '
        Me.cmnuLA_Income_SubtotalGroup.Name = "cmnuLA_Income_SubtotalGroup"
        Me.cmnuLA_Income_SubtotalGroup.Size = New System.Drawing.Size(204, 22)
        Me.cmnuLA_Income_SubtotalGroup.Text = "Subtotal"
        '
        'cmnuLA_Bills
        '
        Me.cmnuLA_Bills.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLA_Bills_ChangeNextPayment, Me.cmnuLA_Bills_FutureAmountChanges, Me.cmnuLA_Bills_MakeOneOnlinePayment, Me.cmnuLA_Bills_MiscPayments, Me.cmnuLA_Bills_Sep1, Me.cmnuLA_Bills_Edit, Me.cmnuLA_Bills_LinkToSaving, Me.cmnuLA_Bills_Sep2, Me.cmnuLA_Bills_Info, Me.cmnuLA_Bills_Ledger, Me.cmnuLA_Bills_PaymentHistory, Me.cmnuLA_Bills_Sep3, Me.cmnuLA_Bills_Preview})
        Me.cmnuLA_Bills.Name = "cmnuLA_Bills"
        Me.cmnuLA_Bills.Size = New System.Drawing.Size(213, 242)
        '
        'cmnuLA_Bills_ChangeNextPayment
        '
        Me.cmnuLA_Bills_ChangeNextPayment.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLA_Bills_ChangeNextPayment_New, Me.cmnuLA_Bills_ChangeNextPayment_Edit})
        Me.cmnuLA_Bills_ChangeNextPayment.Name = "cmnuLA_Bills_ChangeNextPayment"
        Me.cmnuLA_Bills_ChangeNextPayment.Size = New System.Drawing.Size(212, 22)
        Me.cmnuLA_Bills_ChangeNextPayment.Text = "Change next payment"
        '
        'cmnuLA_Bills_ChangeNextPayment_New
        '
        Me.cmnuLA_Bills_ChangeNextPayment_New.Name = "cmnuLA_Bills_ChangeNextPayment_New"
        Me.cmnuLA_Bills_ChangeNextPayment_New.Size = New System.Drawing.Size(98, 22)
        Me.cmnuLA_Bills_ChangeNextPayment_New.Text = "New"
        '
        'cmnuLA_Bills_ChangeNextPayment_Edit
        '
        Me.cmnuLA_Bills_ChangeNextPayment_Edit.Name = "cmnuLA_Bills_ChangeNextPayment_Edit"
        Me.cmnuLA_Bills_ChangeNextPayment_Edit.Size = New System.Drawing.Size(98, 22)
        Me.cmnuLA_Bills_ChangeNextPayment_Edit.Text = "Edit"
        '
        'cmnuLA_Bills_FutureAmountChanges
        '
        Me.cmnuLA_Bills_FutureAmountChanges.Name = "cmnuLA_Bills_FutureAmountChanges"
        Me.cmnuLA_Bills_FutureAmountChanges.Size = New System.Drawing.Size(212, 22)
        Me.cmnuLA_Bills_FutureAmountChanges.Text = "Future amount changes"
        '
        'cmnuLA_Bills_MakeOneOnlinePayment
        '
        Me.cmnuLA_Bills_MakeOneOnlinePayment.Name = "cmnuLA_Bills_MakeOneOnlinePayment"
        Me.cmnuLA_Bills_MakeOneOnlinePayment.Size = New System.Drawing.Size(212, 22)
        Me.cmnuLA_Bills_MakeOneOnlinePayment.Text = "Make one online payment"
        '
        'cmnuLA_Bills_MiscPayments
        '
        Me.cmnuLA_Bills_MiscPayments.Name = "cmnuLA_Bills_MiscPayments"
        Me.cmnuLA_Bills_MiscPayments.Size = New System.Drawing.Size(212, 22)
        Me.cmnuLA_Bills_MiscPayments.Text = "Miscellaneous payments"
        '
        'cmnuLA_Bills_Sep1
        '
        Me.cmnuLA_Bills_Sep1.Name = "cmnuLA_Bills_Sep1"
        Me.cmnuLA_Bills_Sep1.Size = New System.Drawing.Size(209, 6)
        '
        'cmnuLA_Bills_Edit
        '
        Me.cmnuLA_Bills_Edit.Name = "cmnuLA_Bills_Edit"
        Me.cmnuLA_Bills_Edit.Size = New System.Drawing.Size(212, 22)
        Me.cmnuLA_Bills_Edit.Text = "Edit"
        '
        'cmnuLA_Bills_LinkToSaving
        '
        Me.cmnuLA_Bills_LinkToSaving.Name = "cmnuLA_Bills_LinkToSaving"
        Me.cmnuLA_Bills_LinkToSaving.Size = New System.Drawing.Size(212, 22)
        Me.cmnuLA_Bills_LinkToSaving.Text = "Link to saving"
        '
        'cmnuLA_Bills_Sep2
        '
        Me.cmnuLA_Bills_Sep2.Name = "cmnuLA_Bills_Sep2"
        Me.cmnuLA_Bills_Sep2.Size = New System.Drawing.Size(209, 6)
        '
        'cmnuLA_Bills_Info
        '
        Me.cmnuLA_Bills_Info.Name = "cmnuLA_Bills_Info"
        Me.cmnuLA_Bills_Info.Size = New System.Drawing.Size(212, 22)
        Me.cmnuLA_Bills_Info.Text = "Contact info"
        '
        'cmnuLA_Bills_Ledger
        '
        Me.cmnuLA_Bills_Ledger.Name = "cmnuLA_Bills_Ledger"
        Me.cmnuLA_Bills_Ledger.Size = New System.Drawing.Size(212, 22)
        Me.cmnuLA_Bills_Ledger.Text = "Ledger"
        '
        'cmnuLA_Bills_PaymentHistory
        '
        Me.cmnuLA_Bills_PaymentHistory.Name = "cmnuLA_Bills_PaymentHistory"
        Me.cmnuLA_Bills_PaymentHistory.Size = New System.Drawing.Size(212, 22)
        Me.cmnuLA_Bills_PaymentHistory.Text = "Payment history"
        '
        'cmnuLA_Bills_Sep3
        '
        Me.cmnuLA_Bills_Sep3.Name = "cmnuLA_Bills_Sep3"
        Me.cmnuLA_Bills_Sep3.Size = New System.Drawing.Size(209, 6)
        '
        'cmnuLA_Bills_Preview
        '
        Me.cmnuLA_Bills_Preview.Name = "cmnuLA_Bills_Preview"
        Me.cmnuLA_Bills_Preview.Size = New System.Drawing.Size(212, 22)
        Me.cmnuLA_Bills_Preview.Text = "Preview"
        '
        'cmnuLA_Savings
        '
        Me.cmnuLA_Savings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLA_Savings_FutureAmountChanges, Me.cmnuLA_Savings_UnscheduledAmounts, Me.cmnuLA_Savings_Sep1, Me.cmnuLA_Savings_Edit, Me.cmnuLA_Savings_Sep2, Me.cmnuLA_Savings_Ledger, Me.cmnuLA_Savings_SetAsideHistory})
        Me.cmnuLA_Savings.Name = "cmnuLA_Savings"
        Me.cmnuLA_Savings.Size = New System.Drawing.Size(201, 126)
        '
        'cmnuLA_Savings_FutureAmountChanges
        '
        Me.cmnuLA_Savings_FutureAmountChanges.Name = "cmnuLA_Savings_FutureAmountChanges"
        Me.cmnuLA_Savings_FutureAmountChanges.Size = New System.Drawing.Size(200, 22)
        Me.cmnuLA_Savings_FutureAmountChanges.Text = "Future amount changes"
        '
        'cmnuLA_Savings_UnscheduledAmounts
        '
        Me.cmnuLA_Savings_UnscheduledAmounts.Name = "cmnuLA_Savings_UnscheduledAmounts"
        Me.cmnuLA_Savings_UnscheduledAmounts.Size = New System.Drawing.Size(200, 22)
        Me.cmnuLA_Savings_UnscheduledAmounts.Text = "Unscheduled amounts"
        '
        'cmnuLA_Savings_Sep1
        '
        Me.cmnuLA_Savings_Sep1.Name = "cmnuLA_Savings_Sep1"
        Me.cmnuLA_Savings_Sep1.Size = New System.Drawing.Size(197, 6)
        '
        'cmnuLA_Savings_Edit
        '
        Me.cmnuLA_Savings_Edit.Name = "cmnuLA_Savings_Edit"
        Me.cmnuLA_Savings_Edit.Size = New System.Drawing.Size(200, 22)
        Me.cmnuLA_Savings_Edit.Text = "Edit"
        '
        'cmnuLA_Savings_Sep2
        '
        Me.cmnuLA_Savings_Sep2.Name = "cmnuLA_Savings_Sep2"
        Me.cmnuLA_Savings_Sep2.Size = New System.Drawing.Size(197, 6)
        '
        'cmnuLA_Savings_Ledger
        '
        Me.cmnuLA_Savings_Ledger.Name = "cmnuLA_Savings_Ledger"
        Me.cmnuLA_Savings_Ledger.Size = New System.Drawing.Size(200, 22)
        Me.cmnuLA_Savings_Ledger.Text = "Ledger"
        '
        'cmnuLA_Savings_SetAsideHistory
        '
        Me.cmnuLA_Savings_SetAsideHistory.Name = "cmnuLA_Savings_SetAsideHistory"
        Me.cmnuLA_Savings_SetAsideHistory.Size = New System.Drawing.Size(200, 22)
        Me.cmnuLA_Savings_SetAsideHistory.Text = "Set aside history"
        '
        'cmnuBalSht
        '
        Me.cmnuBalSht.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuBalSht_Edit, Me.cmnuBalSht_Delete})
        Me.cmnuBalSht.Name = "cmnuBalSht"
        Me.cmnuBalSht.Size = New System.Drawing.Size(108, 48)
        '
        'cmnuBalSht_Edit
        '
        Me.cmnuBalSht_Edit.Name = "cmnuBalSht_Edit"
        Me.cmnuBalSht_Edit.Size = New System.Drawing.Size(107, 22)
        Me.cmnuBalSht_Edit.Text = "Edit"
        '
        'cmnuBalSht_Delete
        '
        Me.cmnuBalSht_Delete.Name = "cmnuBalSht_Delete"
        Me.cmnuBalSht_Delete.Size = New System.Drawing.Size(107, 22)
        Me.cmnuBalSht_Delete.Text = "Delete"
        '
        'cmnuLA_Allowance
        '
        Me.cmnuLA_Allowance.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLA_Allowance_Get, Me.cmnuLA_Allowance_Sep1, Me.cmnuLA_Allowance_Ledger, Me.cmnuLA_Allowance_Sep2, Me.cmnuLA_Allowance_Edit, Me.cmnuLA_Allowance_Preview})
        Me.cmnuLA_Allowance.Name = "cmnuLA_Allowance"
        Me.cmnuLA_Allowance.Size = New System.Drawing.Size(116, 104)
        '
        'cmnuLA_Allowance_Get
        '
        Me.cmnuLA_Allowance_Get.Name = "cmnuLA_Allowance_Get"
        Me.cmnuLA_Allowance_Get.Size = New System.Drawing.Size(115, 22)
        Me.cmnuLA_Allowance_Get.Text = "Get"
        '
        'cmnuLA_Allowance_Sep1
        '
        Me.cmnuLA_Allowance_Sep1.Name = "cmnuLA_Allowance_Sep1"
        Me.cmnuLA_Allowance_Sep1.Size = New System.Drawing.Size(112, 6)
        '
        'cmnuLA_Allowance_Ledger
        '
        Me.cmnuLA_Allowance_Ledger.Name = "cmnuLA_Allowance_Ledger"
        Me.cmnuLA_Allowance_Ledger.Size = New System.Drawing.Size(115, 22)
        Me.cmnuLA_Allowance_Ledger.Text = "Ledger"
        '
        'cmnuLA_Allowance_Sep2
        '
        Me.cmnuLA_Allowance_Sep2.Name = "cmnuLA_Allowance_Sep2"
        Me.cmnuLA_Allowance_Sep2.Size = New System.Drawing.Size(112, 6)
        '
        'cmnuLA_Allowance_Edit
        '
        Me.cmnuLA_Allowance_Edit.Name = "cmnuLA_Allowance_Edit"
        Me.cmnuLA_Allowance_Edit.Size = New System.Drawing.Size(115, 22)
        Me.cmnuLA_Allowance_Edit.Text = "Edit"
        '
        'cmnuLA_Allowance_Preview
        '
        Me.cmnuLA_Allowance_Preview.Name = "cmnuLA_Allowance_Preview"
        Me.cmnuLA_Allowance_Preview.Size = New System.Drawing.Size(115, 22)
        Me.cmnuLA_Allowance_Preview.Text = "Preview"
        '
        'cmnuLA_CreditCards
        '
        Me.cmnuLA_CreditCards.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLA_CCs_Edit, Me.cmnuLA_CCs_MapTranFile, Me.cmnuLA_CCs_Reconcile, Me.cmnuLA_CCs_ListStmtDates, Me.cmnuLA_CCs_Sep1, Me.cmnuLA_CCs_LinkToSaving, Me.cmnuLA_CCs_Sep2, Me.cmnuLA_CCs_Info, Me.cmnuLA_CCs_Ledger, Me.cmnuLA_CCs_PaymentHistory, Me.cmnuLA_CCs_BillsPaid, Me.cmnuLA_CCs_Sep3, Me.cmnuLA_CCs_Amortize})
        Me.cmnuLA_CreditCards.Name = "cmnuLA_CreditCards"
        Me.cmnuLA_CreditCards.Size = New System.Drawing.Size(194, 242)
        '
        'cmnuLA_CCs_Edit
        '
        Me.cmnuLA_CCs_Edit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLA_CCs_Edit_Activity, Me.cmnuLA_CCs_Edit_CreditCard})
        Me.cmnuLA_CCs_Edit.Name = "cmnuLA_CCs_Edit"
        Me.cmnuLA_CCs_Edit.Size = New System.Drawing.Size(193, 22)
        Me.cmnuLA_CCs_Edit.Text = "Edit"
        '
        'cmnuLA_CCs_Edit_Activity
        '
        Me.cmnuLA_CCs_Edit_Activity.Name = "cmnuLA_CCs_Edit_Activity"
        Me.cmnuLA_CCs_Edit_Activity.Size = New System.Drawing.Size(164, 22)
        Me.cmnuLA_CCs_Edit_Activity.Text = "Charging activity"
        '
        'cmnuLA_CCs_Edit_CreditCard
        '
        Me.cmnuLA_CCs_Edit_CreditCard.Name = "cmnuLA_CCs_Edit_CreditCard"
        Me.cmnuLA_CCs_Edit_CreditCard.Size = New System.Drawing.Size(164, 22)
        Me.cmnuLA_CCs_Edit_CreditCard.Text = "Credit card"
        '
        'cmnuLA_CCs_MapTranFile
        '
        Me.cmnuLA_CCs_MapTranFile.Name = "cmnuLA_CCs_MapTranFile"
        Me.cmnuLA_CCs_MapTranFile.Size = New System.Drawing.Size(193, 22)
        Me.cmnuLA_CCs_MapTranFile.Text = "Map transaction file"
        '
        'cmnuLA_CCs_Reconcile
        '
        Me.cmnuLA_CCs_Reconcile.Name = "cmnuLA_CCs_Reconcile"
        Me.cmnuLA_CCs_Reconcile.Size = New System.Drawing.Size(193, 22)
        Me.cmnuLA_CCs_Reconcile.Text = "Reconcile statement"
        '
        'cmnuLA_CCs_ListStmtDates
        '
        Me.cmnuLA_CCs_ListStmtDates.Name = "cmnuLA_CCs_ListStmtDates"
        Me.cmnuLA_CCs_ListStmtDates.Size = New System.Drawing.Size(193, 22)
        Me.cmnuLA_CCs_ListStmtDates.Text = "Reconciled statements"
        '
        'cmnuLA_CCs_Sep1
        '
        Me.cmnuLA_CCs_Sep1.Name = "cmnuLA_CCs_Sep1"
        Me.cmnuLA_CCs_Sep1.Size = New System.Drawing.Size(190, 6)
        '
        'cmnuLA_CCs_LinkToSaving
        '
        Me.cmnuLA_CCs_LinkToSaving.Name = "cmnuLA_CCs_LinkToSaving"
        Me.cmnuLA_CCs_LinkToSaving.Size = New System.Drawing.Size(193, 22)
        Me.cmnuLA_CCs_LinkToSaving.Text = "Link to saving"
        '
        'cmnuLA_CCs_Sep2
        '
        Me.cmnuLA_CCs_Sep2.Name = "cmnuLA_CCs_Sep2"
        Me.cmnuLA_CCs_Sep2.Size = New System.Drawing.Size(190, 6)
        '
        'cmnuLA_CCs_Info
        '
        Me.cmnuLA_CCs_Info.Name = "cmnuLA_CCs_Info"
        Me.cmnuLA_CCs_Info.Size = New System.Drawing.Size(193, 22)
        Me.cmnuLA_CCs_Info.Text = "Contact info"
        '
        'cmnuLA_CCs_Ledger
        '
        Me.cmnuLA_CCs_Ledger.Name = "cmnuLA_CCs_Ledger"
        Me.cmnuLA_CCs_Ledger.Size = New System.Drawing.Size(193, 22)
        Me.cmnuLA_CCs_Ledger.Text = "Ledger"
        '
        'cmnuLA_CCs_PaymentHistory
        '
        Me.cmnuLA_CCs_PaymentHistory.Name = "cmnuLA_CCs_PaymentHistory"
        Me.cmnuLA_CCs_PaymentHistory.Size = New System.Drawing.Size(193, 22)
        Me.cmnuLA_CCs_PaymentHistory.Text = "Payment history"
        '
        'cmnuLA_CCs_BillsPaid
        '
        Me.cmnuLA_CCs_BillsPaid.Name = "cmnuLA_CCs_BillsPaid"
        Me.cmnuLA_CCs_BillsPaid.Size = New System.Drawing.Size(193, 22)
        Me.cmnuLA_CCs_BillsPaid.Text = "Bills paid with card"
        '
        'cmnuLA_CCs_Sep3
        '
        Me.cmnuLA_CCs_Sep3.Name = "cmnuLA_CCs_Sep3"
        Me.cmnuLA_CCs_Sep3.Size = New System.Drawing.Size(190, 6)
        '
        'cmnuLA_CCs_Amortize
        '
        Me.cmnuLA_CCs_Amortize.Name = "cmnuLA_CCs_Amortize"
        Me.cmnuLA_CCs_Amortize.Size = New System.Drawing.Size(193, 22)
        Me.cmnuLA_CCs_Amortize.Text = "Pay off large balance"
        '
        'cmnuLA_SF
        '
        Me.cmnuLA_SF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLA_SF_Edit, Me.cmnuLA_SF_Sep1, Me.cmnuLA_SF_Ledger, Me.cmnuLA_SF_SetAsideHistory})
        Me.cmnuLA_SF.Name = "cmnuLA_SF"
        Me.cmnuLA_SF.Size = New System.Drawing.Size(160, 76)
        '
        'cmnuLA_SF_Edit
        '
        Me.cmnuLA_SF_Edit.Name = "cmnuLA_SF_Edit"
        Me.cmnuLA_SF_Edit.Size = New System.Drawing.Size(159, 22)
        Me.cmnuLA_SF_Edit.Text = "Edit"
        '
        'cmnuLA_SF_Sep1
        '
        Me.cmnuLA_SF_Sep1.Name = "cmnuLA_SF_Sep1"
        Me.cmnuLA_SF_Sep1.Size = New System.Drawing.Size(156, 6)
        '
        'cmnuLA_SF_Ledger
        '
        Me.cmnuLA_SF_Ledger.Name = "cmnuLA_SF_Ledger"
        Me.cmnuLA_SF_Ledger.Size = New System.Drawing.Size(159, 22)
        Me.cmnuLA_SF_Ledger.Text = "Ledger"
        '
        'cmnuLA_SF_SetAsideHistory
        '
        Me.cmnuLA_SF_SetAsideHistory.Name = "cmnuLA_SF_SetAsideHistory"
        Me.cmnuLA_SF_SetAsideHistory.Size = New System.Drawing.Size(159, 22)
        Me.cmnuLA_SF_SetAsideHistory.Text = "Set aside history"
        '
        'cmnuDTIRatio
        '
        Me.cmnuDTIRatio.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuDTIRatio_Edit, Me.cmnuDTIRatio_Delete})
        Me.cmnuDTIRatio.Name = "cmnuDTIRatio"
        Me.cmnuDTIRatio.Size = New System.Drawing.Size(108, 48)
        '
        'cmnuDTIRatio_Edit
        '
        Me.cmnuDTIRatio_Edit.Name = "cmnuDTIRatio_Edit"
        Me.cmnuDTIRatio_Edit.Size = New System.Drawing.Size(107, 22)
        Me.cmnuDTIRatio_Edit.Text = "Edit"
        '
        'cmnuDTIRatio_Delete
        '
        Me.cmnuDTIRatio_Delete.Name = "cmnuDTIRatio_Delete"
        Me.cmnuDTIRatio_Delete.Size = New System.Drawing.Size(107, 22)
        Me.cmnuDTIRatio_Delete.Text = "Delete"
        '
        'cmnuLAGrp_CreditCards_Sep1
        '
        Me.cmnuLAGrp_CreditCards_Sep1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLAGrp_CreditCards_Subtotal, Me.ToolStripSeparator1, Me.cmnuLAGrp_CreditCards_CreditCardPayments})
        Me.cmnuLAGrp_CreditCards_Sep1.Name = "cmnuLAGrp_CreditCards"
        Me.cmnuLAGrp_CreditCards_Sep1.Size = New System.Drawing.Size(188, 54)
        '
        'cmnuLAGrp_CreditCards_Subtotal
        '
        Me.cmnuLAGrp_CreditCards_Subtotal.Name = "cmnuLAGrp_CreditCards_Subtotal"
        Me.cmnuLAGrp_CreditCards_Subtotal.Size = New System.Drawing.Size(187, 22)
        Me.cmnuLAGrp_CreditCards_Subtotal.Text = "Subtotal"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(184, 6)
        '
        'cmnuLAGrp_CreditCards_CreditCardPayments
        '
        Me.cmnuLAGrp_CreditCards_CreditCardPayments.Name = "cmnuLAGrp_CreditCards_CreditCardPayments"
        Me.cmnuLAGrp_CreditCards_CreditCardPayments.Size = New System.Drawing.Size(187, 22)
        Me.cmnuLAGrp_CreditCards_CreditCardPayments.Text = "Credit card payments"
        '
        'cmnuLAGrp_SF
        '
        Me.cmnuLAGrp_SF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLAGrp_SF_Subtotal})
        Me.cmnuLAGrp_SF.Name = "cmnuLAGrp_CreditCards"
        Me.cmnuLAGrp_SF.Size = New System.Drawing.Size(119, 26)
        '
        'cmnuLAGrp_SF_Subtotal
        '
        Me.cmnuLAGrp_SF_Subtotal.Name = "cmnuLAGrp_SF_Subtotal"
        Me.cmnuLAGrp_SF_Subtotal.Size = New System.Drawing.Size(118, 22)
        Me.cmnuLAGrp_SF_Subtotal.Text = "Subtotal"
        '
        'cmnuLAGrp_Bills
        '
        Me.cmnuLAGrp_Bills.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLAGrp_Bills_Subtotal})
        Me.cmnuLAGrp_Bills.Name = "cmnuLAGrp_CreditCards"
        Me.cmnuLAGrp_Bills.Size = New System.Drawing.Size(119, 26)
        '
        'cmnuLAGrp_Bills_Subtotal
        '
        Me.cmnuLAGrp_Bills_Subtotal.Name = "cmnuLAGrp_Bills_Subtotal"
        Me.cmnuLAGrp_Bills_Subtotal.Size = New System.Drawing.Size(118, 22)
        Me.cmnuLAGrp_Bills_Subtotal.Text = "Subtotal"
        '
        'cmnuLAGrp_Savings
        '
        Me.cmnuLAGrp_Savings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLAGrp_Savings_Subtotal})
        Me.cmnuLAGrp_Savings.Name = "cmnuLAGrp_CreditCards"
        Me.cmnuLAGrp_Savings.Size = New System.Drawing.Size(119, 26)
        '
        'cmnuLAGrp_Savings_Subtotal
        '
        Me.cmnuLAGrp_Savings_Subtotal.Name = "cmnuLAGrp_Savings_Subtotal"
        Me.cmnuLAGrp_Savings_Subtotal.Size = New System.Drawing.Size(118, 22)
        Me.cmnuLAGrp_Savings_Subtotal.Text = "Subtotal"
        '
        'lvwCalculators_Links
        '
        Me.lvwCalculators_Links.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrName, Me.chdrURL})
        Me.lvwCalculators_Links.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwCalculators_Links.FullRowSelect = True
        Me.lvwCalculators_Links.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCalculators_Links.HideSelection = False
        Me.lvwCalculators_Links.Location = New System.Drawing.Point(18, 64)
        Me.lvwCalculators_Links.MultiSelect = False
        Me.lvwCalculators_Links.Name = "lvwCalculators_Links"
        Me.lvwCalculators_Links.Size = New System.Drawing.Size(294, 268)
        Me.lvwCalculators_Links.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwCalculators_Links.TabIndex = 200
        Me.lvwCalculators_Links.TabStop = False
        Me.lvwCalculators_Links.UseCompatibleStateImageBehavior = False
        Me.lvwCalculators_Links.View = System.Windows.Forms.View.Details
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 267
        '
        'chdrURL
        '
        Me.chdrURL.Text = ""
        Me.chdrURL.Width = 0
        '
        'lvwContacts_CreditCards_New
        '
        Me.lvwContacts_CreditCards_New.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwContacts_CreditCards_New.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrContacts_CreditCardName, Me.chdrContacts_CreditCardIncluded})
        Me.lvwContacts_CreditCards_New.FullRowSelect = True
        Me.lvwContacts_CreditCards_New.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwContacts_CreditCards_New.HideSelection = False
        Me.lvwContacts_CreditCards_New.Location = New System.Drawing.Point(754, 102)
        Me.lvwContacts_CreditCards_New.Name = "lvwContacts_CreditCards_New"
        Me.lvwContacts_CreditCards_New.Size = New System.Drawing.Size(286, 263)
        Me.lvwContacts_CreditCards_New.TabIndex = 193
        Me.lvwContacts_CreditCards_New.TabStop = False
        Me.lvwContacts_CreditCards_New.UseCompatibleStateImageBehavior = False
        Me.lvwContacts_CreditCards_New.View = System.Windows.Forms.View.Details
        '
        'chdrContacts_CreditCardName
        '
        Me.chdrContacts_CreditCardName.Text = ""
        Me.chdrContacts_CreditCardName.Width = 200
        '
        'chdrContacts_CreditCardIncluded
        '
        Me.chdrContacts_CreditCardIncluded.Text = "Included"
        Me.chdrContacts_CreditCardIncluded.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrContacts_CreditCardIncluded.Width = 58
        '
        'lvwContacts_Bills
        '
        Me.lvwContacts_Bills.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwContacts_Bills.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwContacts_Bills.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrContacts_BillName, Me.chdrContacts_BillIncluded, Me.chdrContacts_BillType})
        Me.lvwContacts_Bills.FullRowSelect = True
        Me.lvwContacts_Bills.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwContacts_Bills.HideSelection = False
        Me.lvwContacts_Bills.Location = New System.Drawing.Point(362, 102)
        Me.lvwContacts_Bills.MultiSelect = False
        Me.lvwContacts_Bills.Name = "lvwContacts_Bills"
        Me.lvwContacts_Bills.Size = New System.Drawing.Size(371, 263)
        Me.lvwContacts_Bills.TabIndex = 175
        Me.lvwContacts_Bills.TabStop = False
        Me.lvwContacts_Bills.UseCompatibleStateImageBehavior = False
        Me.lvwContacts_Bills.View = System.Windows.Forms.View.Details
        '
        'chdrContacts_BillName
        '
        Me.chdrContacts_BillName.Text = ""
        Me.chdrContacts_BillName.Width = 200
        '
        'chdrContacts_BillIncluded
        '
        Me.chdrContacts_BillIncluded.Text = "lncluded"
        Me.chdrContacts_BillIncluded.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrContacts_BillIncluded.Width = 58
        '
        'chdrContacts_BillType
        '
        Me.chdrContacts_BillType.Text = "Type"
        Me.chdrContacts_BillType.Width = 86
        '
        'lvwContacts_Contacts
        '
        Me.lvwContacts_Contacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwContacts_Contacts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrContacts, Me.chdrContacts_Fav})
        Me.lvwContacts_Contacts.FullRowSelect = True
        Me.lvwContacts_Contacts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwContacts_Contacts.HideSelection = False
        Me.lvwContacts_Contacts.Location = New System.Drawing.Point(30, 101)
        Me.lvwContacts_Contacts.MultiSelect = False
        Me.lvwContacts_Contacts.Name = "lvwContacts_Contacts"
        Me.lvwContacts_Contacts.Size = New System.Drawing.Size(312, 264)
        Me.lvwContacts_Contacts.TabIndex = 170
        Me.lvwContacts_Contacts.TabStop = False
        Me.lvwContacts_Contacts.UseCompatibleStateImageBehavior = False
        Me.lvwContacts_Contacts.View = System.Windows.Forms.View.Details
        '
        'chdrContacts
        '
        Me.chdrContacts.Text = ""
        Me.chdrContacts.Width = 227
        '
        'chdrContacts_Fav
        '
        Me.chdrContacts_Fav.Text = "Favorite"
        Me.chdrContacts_Fav.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrContacts_Fav.Width = 58
        '
        'lvwBalSht_History
        '
        Me.lvwBalSht_History.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwBalSht_History.BackColor = System.Drawing.Color.White
        Me.lvwBalSht_History.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHistory_Hidden, Me.chdrHistory_Date, Me.chdrHistory_Assests, Me.chdrLiabilities, Me.chdrHistory_NetWorth})
        Me.lvwBalSht_History.FullRowSelect = True
        Me.lvwBalSht_History.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwBalSht_History.HideSelection = False
        Me.lvwBalSht_History.Location = New System.Drawing.Point(596, 92)
        Me.lvwBalSht_History.MultiSelect = False
        Me.lvwBalSht_History.Name = "lvwBalSht_History"
        Me.lvwBalSht_History.Size = New System.Drawing.Size(382, 187)
        Me.lvwBalSht_History.TabIndex = 187
        Me.lvwBalSht_History.TabStop = False
        Me.lvwBalSht_History.UseCompatibleStateImageBehavior = False
        Me.lvwBalSht_History.View = System.Windows.Forms.View.Details
        '
        'chdrHistory_Hidden
        '
        Me.chdrHistory_Hidden.Text = ""
        Me.chdrHistory_Hidden.Width = 0
        '
        'chdrHistory_Date
        '
        Me.chdrHistory_Date.Text = "As Of"
        Me.chdrHistory_Date.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrHistory_Date.Width = 80
        '
        'chdrHistory_Assests
        '
        Me.chdrHistory_Assests.Text = "Assets"
        Me.chdrHistory_Assests.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrHistory_Assests.Width = 90
        '
        'chdrLiabilities
        '
        Me.chdrLiabilities.Text = "Liabilities"
        Me.chdrLiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLiabilities.Width = 90
        '
        'chdrHistory_NetWorth
        '
        Me.chdrHistory_NetWorth.Text = "Net Worth"
        Me.chdrHistory_NetWorth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrHistory_NetWorth.Width = 90
        '
        'lvwBalSht_Liabilities
        '
        Me.lvwBalSht_Liabilities.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwBalSht_Liabilities.BackColor = System.Drawing.Color.White
        Me.lvwBalSht_Liabilities.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrLiabilities_Description, Me.chdrLiabilities_Amount})
        Me.lvwBalSht_Liabilities.FullRowSelect = True
        Me.lvwBalSht_Liabilities.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwBalSht_Liabilities.HideSelection = False
        Me.lvwBalSht_Liabilities.Location = New System.Drawing.Point(311, 92)
        Me.lvwBalSht_Liabilities.MultiSelect = False
        Me.lvwBalSht_Liabilities.Name = "lvwBalSht_Liabilities"
        Me.lvwBalSht_Liabilities.Size = New System.Drawing.Size(279, 187)
        Me.lvwBalSht_Liabilities.TabIndex = 173
        Me.lvwBalSht_Liabilities.TabStop = False
        Me.lvwBalSht_Liabilities.UseCompatibleStateImageBehavior = False
        Me.lvwBalSht_Liabilities.View = System.Windows.Forms.View.Details
        '
        'chdrLiabilities_Description
        '
        Me.chdrLiabilities_Description.Text = "Description"
        Me.chdrLiabilities_Description.Width = 155
        '
        'chdrLiabilities_Amount
        '
        Me.chdrLiabilities_Amount.Text = "Amount"
        Me.chdrLiabilities_Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrLiabilities_Amount.Width = 90
        '
        'lvwBalSht_Assets
        '
        Me.lvwBalSht_Assets.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwBalSht_Assets.BackColor = System.Drawing.Color.White
        Me.lvwBalSht_Assets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrAssests_Description, Me.chdrAssets_Amount})
        Me.lvwBalSht_Assets.FullRowSelect = True
        Me.lvwBalSht_Assets.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwBalSht_Assets.HideSelection = False
        Me.lvwBalSht_Assets.Location = New System.Drawing.Point(29, 92)
        Me.lvwBalSht_Assets.MultiSelect = False
        Me.lvwBalSht_Assets.Name = "lvwBalSht_Assets"
        Me.lvwBalSht_Assets.Size = New System.Drawing.Size(276, 187)
        Me.lvwBalSht_Assets.TabIndex = 171
        Me.lvwBalSht_Assets.TabStop = False
        Me.lvwBalSht_Assets.UseCompatibleStateImageBehavior = False
        Me.lvwBalSht_Assets.View = System.Windows.Forms.View.Details
        '
        'chdrAssests_Description
        '
        Me.chdrAssests_Description.Text = "Description"
        Me.chdrAssests_Description.Width = 155
        '
        'chdrAssets_Amount
        '
        Me.chdrAssets_Amount.Text = "Amount"
        Me.chdrAssets_Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAssets_Amount.Width = 90
        '
        'lvwDTI_MonthlyBills
        '
        Me.lvwDTI_MonthlyBills.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwDTI_MonthlyBills.BackColor = System.Drawing.Color.White
        Me.lvwDTI_MonthlyBills.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader18, Me.ColumnHeader19})
        Me.lvwDTI_MonthlyBills.FullRowSelect = True
        Me.lvwDTI_MonthlyBills.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwDTI_MonthlyBills.HideSelection = False
        Me.lvwDTI_MonthlyBills.Location = New System.Drawing.Point(29, 96)
        Me.lvwDTI_MonthlyBills.MultiSelect = False
        Me.lvwDTI_MonthlyBills.Name = "lvwDTI_MonthlyBills"
        Me.lvwDTI_MonthlyBills.Size = New System.Drawing.Size(326, 227)
        Me.lvwDTI_MonthlyBills.TabIndex = 191
        Me.lvwDTI_MonthlyBills.TabStop = False
        Me.lvwDTI_MonthlyBills.UseCompatibleStateImageBehavior = False
        Me.lvwDTI_MonthlyBills.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Description"
        Me.ColumnHeader18.Width = 206
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Amount"
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader19.Width = 90
        '
        'lvwDTI_GrossMonthlyIncome
        '
        Me.lvwDTI_GrossMonthlyIncome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwDTI_GrossMonthlyIncome.BackColor = System.Drawing.Color.White
        Me.lvwDTI_GrossMonthlyIncome.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader23, Me.ColumnHeader24})
        Me.lvwDTI_GrossMonthlyIncome.FullRowSelect = True
        Me.lvwDTI_GrossMonthlyIncome.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwDTI_GrossMonthlyIncome.HideSelection = False
        Me.lvwDTI_GrossMonthlyIncome.Location = New System.Drawing.Point(361, 96)
        Me.lvwDTI_GrossMonthlyIncome.MultiSelect = False
        Me.lvwDTI_GrossMonthlyIncome.Name = "lvwDTI_GrossMonthlyIncome"
        Me.lvwDTI_GrossMonthlyIncome.Size = New System.Drawing.Size(326, 227)
        Me.lvwDTI_GrossMonthlyIncome.TabIndex = 173
        Me.lvwDTI_GrossMonthlyIncome.TabStop = False
        Me.lvwDTI_GrossMonthlyIncome.UseCompatibleStateImageBehavior = False
        Me.lvwDTI_GrossMonthlyIncome.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Description"
        Me.ColumnHeader23.Width = 206
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Amount"
        Me.ColumnHeader24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader24.Width = 90
        '
        'lvwProjection_Projection
        '
        Me.lvwProjection_Projection.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwProjection_Projection.BackColor = System.Drawing.SystemColors.Window
        Me.lvwProjection_Projection.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwProjection_Projection.FullRowSelect = True
        Me.lvwProjection_Projection.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwProjection_Projection.HideSelection = False
        Me.lvwProjection_Projection.Location = New System.Drawing.Point(8, 64)
        Me.lvwProjection_Projection.MultiSelect = False
        Me.lvwProjection_Projection.Name = "lvwProjection_Projection"
        Me.lvwProjection_Projection.ShowGroups = False
        Me.lvwProjection_Projection.Size = New System.Drawing.Size(1096, 488)
        Me.lvwProjection_Projection.TabIndex = 11
        Me.lvwProjection_Projection.TabStop = False
        Me.lvwProjection_Projection.UseCompatibleStateImageBehavior = False
        Me.lvwProjection_Projection.View = System.Windows.Forms.View.Details
        '
        'F_MDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1358, 621)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.splVertical)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1374, 660)
        Me.Name = "F_MDIMain"
        Me.Opacity = 0R
        Me.Text = "A Real Budget"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlLeft.ResumeLayout(False)
        CType(Me.picLeft_Arrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlSupport.ResumeLayout(False)
        Me.pnlSupport.PerformLayout()
        CType(Me.picSupport_RightArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCalculators.ResumeLayout(False)
        Me.pnlCalculators.PerformLayout()
        Me.grpCalculators_Links.ResumeLayout(False)
        Me.grpCalculators_Links.PerformLayout()
        Me.grpCalculators_Debt.ResumeLayout(False)
        Me.grpCalculators_Debt.PerformLayout()
        Me.grpCalculators_Saving.ResumeLayout(False)
        CType(Me.picCalculators_RightArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCalculators_Income.ResumeLayout(False)
        Me.pnlContacts.ResumeLayout(False)
        Me.pnlContacts.PerformLayout()
        CType(Me.picContacts_RightArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSaving.ResumeLayout(False)
        Me.pnlSaving.PerformLayout()
        Me.grpSavings_Included.ResumeLayout(False)
        Me.grpSavings_Included.PerformLayout()
        CType(Me.picSavings_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSinkingFund.ResumeLayout(False)
        Me.pnlSinkingFund.PerformLayout()
        CType(Me.picSinkingFunds_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSinkingFunds_Included.ResumeLayout(False)
        Me.grpSinkingFunds_Included.PerformLayout()
        Me.pnlBills.ResumeLayout(False)
        Me.pnlBills.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picEditCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBills_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAllowance.ResumeLayout(False)
        Me.pnlAllowance.PerformLayout()
        CType(Me.picAllowance_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBalanceSheet.ResumeLayout(False)
        Me.pnlBalanceSheet.PerformLayout()
        CType(Me.picBalSht_ClearHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBalSht_RightArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCheckingAccount.ResumeLayout(False)
        Me.pnlCheckingAccount.PerformLayout()
        CType(Me.picCheckingAccount_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDTIRatio.ResumeLayout(False)
        Me.pnlDTIRatio.PerformLayout()
        CType(Me.picDTI_RightArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCreditCards.ResumeLayout(False)
        Me.pnlCreditCards.PerformLayout()
        CType(Me.picCreditCards_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCreditCards_Included.ResumeLayout(False)
        Me.grpCreditCards_Included.PerformLayout()
        Me.pnlIncome.ResumeLayout(False)
        Me.pnlIncome.PerformLayout()
        Me.grpIncomes_Included.ResumeLayout(False)
        Me.grpIncomes_Included.PerformLayout()
        CType(Me.picIncomes_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLookAhead.ResumeLayout(False)
        Me.pnlLookAhead.PerformLayout()
        Me.mnuProjection_ButtonBar.ResumeLayout(False)
        Me.mnuProjection_ButtonBar.PerformLayout()
        CType(Me.picProjection_RightArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuLA_Income.ResumeLayout(False)
        Me.cmnuLA_Bills.ResumeLayout(False)
        Me.cmnuLA_Savings.ResumeLayout(False)
        Me.cmnuBalSht.ResumeLayout(False)
        Me.cmnuLA_Allowance.ResumeLayout(False)
        Me.cmnuLA_CreditCards.ResumeLayout(False)
        Me.cmnuLA_SF.ResumeLayout(False)
        Me.cmnuDTIRatio.ResumeLayout(False)
        Me.cmnuLAGrp_CreditCards_Sep1.ResumeLayout(False)
        Me.cmnuLAGrp_SF.ResumeLayout(False)
        Me.cmnuLAGrp_Bills.ResumeLayout(False)
        Me.cmnuLAGrp_Savings.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
