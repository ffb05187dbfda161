<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card_Reconcile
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
        Me.txtCardName = New System.Windows.Forms.TextBox()
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.lblClosingDate = New System.Windows.Forms.Label()
        Me.dtpClosingDate = New System.Windows.Forms.DateTimePicker()
        Me.lblPreviousBalance = New System.Windows.Forms.Label()
        Me.txtPreviousBalance = New System.Windows.Forms.TextBox()
        Me.txtNewBalance = New System.Windows.Forms.TextBox()
        Me.lblNewBalance = New System.Windows.Forms.Label()
        Me.txtFeesCharged = New System.Windows.Forms.TextBox()
        Me.lblFeesCharged = New System.Windows.Forms.Label()
        Me.txtInterestCharged = New System.Windows.Forms.TextBox()
        Me.lblInterestCharged = New System.Windows.Forms.Label()
        Me.dtpPaymentDue = New System.Windows.Forms.DateTimePicker()
        Me.lblPaymentDue = New System.Windows.Forms.Label()
        Me.lblDifferenceCaption = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblDifference = New System.Windows.Forms.Label()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.tlpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblDownloadedTransactions = New System.Windows.Forms.Label()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.txtDownloadFile = New System.Windows.Forms.TextBox()
        Me.lvwTransactions = New A_Real_Budget.C_FlashFreeListview()
        Me.lvwActivity = New A_Real_Budget.C_FlashFreeListview()
        Me.chdrHidden = New System.Windows.Forms.ColumnHeader()
        Me.chdrDate = New System.Windows.Forms.ColumnHeader()
        Me.chdrDescription = New System.Windows.Forms.ColumnHeader()
        Me.chdrMemo = New System.Windows.Forms.ColumnHeader()
        Me.chdrOutgoCategory = New System.Windows.Forms.ColumnHeader()
        Me.chdrCleared = New System.Windows.Forms.ColumnHeader()
        Me.chdrAmount = New System.Windows.Forms.ColumnHeader()
        Me.lblHasMap = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtCardName
        '
        Me.txtCardName.Location = New System.Drawing.Point(107, 22)
        Me.txtCardName.Name = "txtCardName"
        Me.txtCardName.ReadOnly = True
        Me.txtCardName.Size = New System.Drawing.Size(317, 20)
        Me.txtCardName.TabIndex = 31
        Me.txtCardName.TabStop = False
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Location = New System.Drawing.Point(12, 25)
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.Size = New System.Drawing.Size(58, 13)
        Me.lblCardName.TabIndex = 32
        Me.lblCardName.Text = "Card name"
        '
        'lblClosingDate
        '
        Me.lblClosingDate.AutoSize = True
        Me.lblClosingDate.Location = New System.Drawing.Point(12, 51)
        Me.lblClosingDate.Name = "lblClosingDate"
        Me.lblClosingDate.Size = New System.Drawing.Size(65, 13)
        Me.lblClosingDate.TabIndex = 33
        Me.lblClosingDate.Text = "Closing date"
        '
        'dtpClosingDate
        '
        Me.dtpClosingDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpClosingDate.Location = New System.Drawing.Point(107, 48)
        Me.dtpClosingDate.Name = "dtpClosingDate"
        Me.dtpClosingDate.Size = New System.Drawing.Size(108, 20)
        Me.dtpClosingDate.TabIndex = 0
        '
        'lblPreviousBalance
        '
        Me.lblPreviousBalance.AutoSize = True
        Me.lblPreviousBalance.Location = New System.Drawing.Point(221, 51)
        Me.lblPreviousBalance.Name = "lblPreviousBalance"
        Me.lblPreviousBalance.Size = New System.Drawing.Size(89, 13)
        Me.lblPreviousBalance.TabIndex = 35
        Me.lblPreviousBalance.Text = "Previous balance"
        '
        'txtPreviousBalance
        '
        Me.txtPreviousBalance.Location = New System.Drawing.Point(316, 48)
        Me.txtPreviousBalance.Name = "txtPreviousBalance"
        Me.txtPreviousBalance.Size = New System.Drawing.Size(108, 20)
        Me.txtPreviousBalance.TabIndex = 2
        Me.txtPreviousBalance.Text = "0.00"
        Me.txtPreviousBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNewBalance
        '
        Me.txtNewBalance.Location = New System.Drawing.Point(316, 74)
        Me.txtNewBalance.Name = "txtNewBalance"
        Me.txtNewBalance.Size = New System.Drawing.Size(108, 20)
        Me.txtNewBalance.TabIndex = 3
        Me.txtNewBalance.Text = "0.00"
        Me.txtNewBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNewBalance
        '
        Me.lblNewBalance.AutoSize = True
        Me.lblNewBalance.Location = New System.Drawing.Point(221, 77)
        Me.lblNewBalance.Name = "lblNewBalance"
        Me.lblNewBalance.Size = New System.Drawing.Size(70, 13)
        Me.lblNewBalance.TabIndex = 37
        Me.lblNewBalance.Text = "New balance"
        '
        'txtFeesCharged
        '
        Me.txtFeesCharged.Location = New System.Drawing.Point(525, 48)
        Me.txtFeesCharged.Name = "txtFeesCharged"
        Me.txtFeesCharged.Size = New System.Drawing.Size(108, 20)
        Me.txtFeesCharged.TabIndex = 4
        Me.txtFeesCharged.Text = "0.00"
        Me.txtFeesCharged.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFeesCharged
        '
        Me.lblFeesCharged.AutoSize = True
        Me.lblFeesCharged.Location = New System.Drawing.Point(430, 51)
        Me.lblFeesCharged.Name = "lblFeesCharged"
        Me.lblFeesCharged.Size = New System.Drawing.Size(72, 13)
        Me.lblFeesCharged.TabIndex = 39
        Me.lblFeesCharged.Text = "Fees charged"
        '
        'txtInterestCharged
        '
        Me.txtInterestCharged.Location = New System.Drawing.Point(525, 74)
        Me.txtInterestCharged.Name = "txtInterestCharged"
        Me.txtInterestCharged.Size = New System.Drawing.Size(108, 20)
        Me.txtInterestCharged.TabIndex = 5
        Me.txtInterestCharged.Text = "0.00"
        Me.txtInterestCharged.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInterestCharged
        '
        Me.lblInterestCharged.AutoSize = True
        Me.lblInterestCharged.Location = New System.Drawing.Point(430, 77)
        Me.lblInterestCharged.Name = "lblInterestCharged"
        Me.lblInterestCharged.Size = New System.Drawing.Size(84, 13)
        Me.lblInterestCharged.TabIndex = 41
        Me.lblInterestCharged.Text = "Interest charged"
        '
        'dtpPaymentDue
        '
        Me.dtpPaymentDue.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpPaymentDue.Location = New System.Drawing.Point(107, 74)
        Me.dtpPaymentDue.Name = "dtpPaymentDue"
        Me.dtpPaymentDue.Size = New System.Drawing.Size(108, 20)
        Me.dtpPaymentDue.TabIndex = 1
        '
        'lblPaymentDue
        '
        Me.lblPaymentDue.AutoSize = True
        Me.lblPaymentDue.Location = New System.Drawing.Point(12, 77)
        Me.lblPaymentDue.Name = "lblPaymentDue"
        Me.lblPaymentDue.Size = New System.Drawing.Size(69, 13)
        Me.lblPaymentDue.TabIndex = 43
        Me.lblPaymentDue.Text = "Payment due"
        '
        'lblDifferenceCaption
        '
        Me.lblDifferenceCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDifferenceCaption.AutoSize = True
        Me.lblDifferenceCaption.Location = New System.Drawing.Point(139, 574)
        Me.lblDifferenceCaption.Name = "lblDifferenceCaption"
        Me.lblDifferenceCaption.Size = New System.Drawing.Size(59, 13)
        Me.lblDifferenceCaption.TabIndex = 45
        Me.lblDifferenceCaption.Text = "Difference:"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(610, 567)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lblDifference
        '
        Me.lblDifference.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDifference.AutoSize = True
        Me.lblDifference.Location = New System.Drawing.Point(204, 574)
        Me.lblDifference.Name = "lblDifference"
        Me.lblDifference.Size = New System.Drawing.Size(28, 13)
        Me.lblDifference.TabIndex = 46
        Me.lblDifference.Text = "0.00"
        '
        'btnInfo
        '
        Me.btnInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInfo.Location = New System.Drawing.Point(15, 568)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(90, 24)
        Me.btnInfo.TabIndex = 7
        Me.btnInfo.Text = "Contact Info"
        Me.tlpTooltip.SetToolTip(Me.btnInfo, "Show credit card information")
        Me.btnInfo.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnClear.Location = New System.Drawing.Point(1127, 71)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 62
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'lblDownloadedTransactions
        '
        Me.lblDownloadedTransactions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDownloadedTransactions.AutoSize = True
        Me.lblDownloadedTransactions.Location = New System.Drawing.Point(686, 77)
        Me.lblDownloadedTransactions.Name = "lblDownloadedTransactions"
        Me.lblDownloadedTransactions.Size = New System.Drawing.Size(79, 13)
        Me.lblDownloadedTransactions.TabIndex = 65
        Me.lblDownloadedTransactions.Text = "Transaction file"
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOpen.Location = New System.Drawing.Point(1046, 71)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(75, 23)
        Me.btnOpen.TabIndex = 61
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'txtDownloadFile
        '
        Me.txtDownloadFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDownloadFile.Location = New System.Drawing.Point(771, 73)
        Me.txtDownloadFile.Name = "txtDownloadFile"
        Me.txtDownloadFile.ReadOnly = True
        Me.txtDownloadFile.Size = New System.Drawing.Size(269, 20)
        Me.txtDownloadFile.TabIndex = 66
        Me.txtDownloadFile.TabStop = False
        '
        'lvwTransactions
        '
        Me.lvwTransactions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwTransactions.FullRowSelect = True
        Me.lvwTransactions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwTransactions.HideSelection = False
        Me.lvwTransactions.Location = New System.Drawing.Point(689, 100)
        Me.lvwTransactions.MultiSelect = False
        Me.lvwTransactions.Name = "lvwTransactions"
        Me.lvwTransactions.Size = New System.Drawing.Size(513, 461)
        Me.lvwTransactions.TabIndex = 64
        Me.lvwTransactions.TabStop = False
        Me.lvwTransactions.UseCompatibleStateImageBehavior = False
        Me.lvwTransactions.View = System.Windows.Forms.View.Details
        '
        'lvwActivity
        '
        Me.lvwActivity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwActivity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwActivity.CheckBoxes = True
        Me.lvwActivity.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrDate, Me.chdrDescription, Me.chdrMemo, Me.chdrOutgoCategory, Me.chdrCleared, Me.chdrAmount})
        Me.lvwActivity.FullRowSelect = True
        Me.lvwActivity.HideSelection = False
        Me.lvwActivity.Location = New System.Drawing.Point(15, 100)
        Me.lvwActivity.Name = "lvwActivity"
        Me.lvwActivity.Size = New System.Drawing.Size(670, 461)
        Me.lvwActivity.TabIndex = 6
        Me.lvwActivity.UseCompatibleStateImageBehavior = False
        Me.lvwActivity.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrDate
        '
        Me.chdrDate.Text = "Date"
        Me.chdrDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrDate.Width = 80
        '
        'chdrDescription
        '
        Me.chdrDescription.Text = "Description"
        Me.chdrDescription.Width = 198
        '
        'chdrMemo
        '
        Me.chdrMemo.Text = "Memo"
        Me.chdrMemo.Width = 124
        '
        'chdrOutgoCategory
        '
        Me.chdrOutgoCategory.Text = "Outgo Category"
        Me.chdrOutgoCategory.Width = 124
        '
        'chdrCleared
        '
        Me.chdrCleared.Text = "Clrd"
        Me.chdrCleared.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrCleared.Width = 30
        '
        'chdrAmount
        '
        Me.chdrAmount.Text = "Amount"
        Me.chdrAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chdrAmount.Width = 81
        '
        'lblHasMap
        '
        Me.lblHasMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHasMap.Location = New System.Drawing.Point(825, 46)
        Me.lblHasMap.Name = "lblHasMap"
        Me.lblHasMap.Size = New System.Drawing.Size(377, 18)
        Me.lblHasMap.TabIndex = 67
        Me.lblHasMap.Text = "Has a transaction file map"
        Me.lblHasMap.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'F_Credit_Card_Reconcile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1214, 603)
        Me.Controls.Add(Me.lblHasMap)
        Me.Controls.Add(Me.txtDownloadFile)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.lblDownloadedTransactions)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.lvwTransactions)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.lblDifference)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblDifferenceCaption)
        Me.Controls.Add(Me.lvwActivity)
        Me.Controls.Add(Me.dtpPaymentDue)
        Me.Controls.Add(Me.lblPaymentDue)
        Me.Controls.Add(Me.txtInterestCharged)
        Me.Controls.Add(Me.lblInterestCharged)
        Me.Controls.Add(Me.txtFeesCharged)
        Me.Controls.Add(Me.lblFeesCharged)
        Me.Controls.Add(Me.txtNewBalance)
        Me.Controls.Add(Me.lblNewBalance)
        Me.Controls.Add(Me.txtPreviousBalance)
        Me.Controls.Add(Me.lblPreviousBalance)
        Me.Controls.Add(Me.dtpClosingDate)
        Me.Controls.Add(Me.lblClosingDate)
        Me.Controls.Add(Me.txtCardName)
        Me.Controls.Add(Me.lblCardName)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1230, 642)
        Me.Name = "F_Credit_Card_Reconcile"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reconcile Credit Card Statement"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCardName As System.Windows.Forms.TextBox
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents lblClosingDate As System.Windows.Forms.Label
    Friend WithEvents dtpClosingDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPreviousBalance As System.Windows.Forms.Label
    Friend WithEvents txtPreviousBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtNewBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblNewBalance As System.Windows.Forms.Label
    Friend WithEvents txtFeesCharged As System.Windows.Forms.TextBox
    Friend WithEvents lblFeesCharged As System.Windows.Forms.Label
    Friend WithEvents txtInterestCharged As System.Windows.Forms.TextBox
    Friend WithEvents lblInterestCharged As System.Windows.Forms.Label
    Friend WithEvents dtpPaymentDue As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPaymentDue As System.Windows.Forms.Label
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrCleared As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrMemo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrOutgoCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblDifferenceCaption As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblDifference As System.Windows.Forms.Label
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents tlpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents lvwActivity As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblDownloadedTransactions As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents lvwTransactions As A_Real_Budget.C_FlashFreeListview
    Friend WithEvents txtDownloadFile As System.Windows.Forms.TextBox
    Friend WithEvents lblHasMap As System.Windows.Forms.Label
End Class
