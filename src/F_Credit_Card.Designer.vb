<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Credit_Card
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
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.txtCardName = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.lblClosingDay = New System.Windows.Forms.Label()
        Me.nudClosingDay = New System.Windows.Forms.NumericUpDown()
        Me.lblDueDay = New System.Windows.Forms.Label()
        Me.nudDueDay = New System.Windows.Forms.NumericUpDown()
        Me.lblLeadTime = New System.Windows.Forms.Label()
        Me.nudLeadTime = New System.Windows.Forms.NumericUpDown()
        Me.lblHowPaid = New System.Windows.Forms.Label()
        Me.cmbHowPaid = New System.Windows.Forms.ComboBox()
        Me.lblOnWeekend = New System.Windows.Forms.Label()
        Me.cmbOnWeekend = New System.Windows.Forms.ComboBox()
        Me.chkRefundsAsPayments = New System.Windows.Forms.CheckBox()
        Me.chkShowWhenNoPayments = New System.Windows.Forms.CheckBox()
        Me.lblHolidays = New System.Windows.Forms.Label()
        Me.clbHolidays = New System.Windows.Forms.CheckedListBox()
        Me.lblCards = New System.Windows.Forms.Label()
        Me.lvwCards = New System.Windows.Forms.ListView()
        Me.chdrAccountNumber = New System.Windows.Forms.ColumnHeader()
        Me.chdrSecurityCode = New System.Windows.Forms.ColumnHeader()
        Me.chdrExpires = New System.Windows.Forms.ColumnHeader()
        Me.chdrNameOnCard = New System.Windows.Forms.ColumnHeader()
        Me.chdrMemberSince = New System.Windows.Forms.ColumnHeader()
        Me.lblAccountNumber = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.lblSecurityCode = New System.Windows.Forms.Label()
        Me.txtSecurityCode = New System.Windows.Forms.TextBox()
        Me.lblExpires = New System.Windows.Forms.Label()
        Me.txtExpires = New System.Windows.Forms.TextBox()
        Me.lblNameOnCard = New System.Windows.Forms.Label()
        Me.txtNameOnCard = New System.Windows.Forms.TextBox()
        Me.lblMemberSince = New System.Windows.Forms.Label()
        Me.txtMemberSince = New System.Windows.Forms.TextBox()
        Me.btnAddCard = New System.Windows.Forms.Button()
        Me.btnRemoveCard = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCardName
        '
        Me.lblCardName.AutoSize = True
        Me.lblCardName.Location = New System.Drawing.Point(12, 15)
        Me.lblCardName.Text = "Card name"
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.TabIndex = 0
        '
        'txtCardName
        '
        Me.txtCardName.Location = New System.Drawing.Point(170, 12)
        Me.txtCardName.Size = New System.Drawing.Size(190, 20)
        Me.txtCardName.Name = "txtCardName"
        Me.txtCardName.TabIndex = 1
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Location = New System.Drawing.Point(15, 40)
        Me.chkActive.Text = "Include in the projection"
        Me.chkActive.Name = "chkActive"
        Me.chkActive.TabIndex = 2
        '
        'lblClosingDay
        '
        Me.lblClosingDay.AutoSize = True
        Me.lblClosingDay.Location = New System.Drawing.Point(12, 68)
        Me.lblClosingDay.Text = "Statement closing day (0 = last)"
        Me.lblClosingDay.Name = "lblClosingDay"
        Me.lblClosingDay.TabIndex = 3
        '
        'nudClosingDay
        '
        Me.nudClosingDay.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudClosingDay.Location = New System.Drawing.Point(170, 66)
        Me.nudClosingDay.Size = New System.Drawing.Size(55, 20)
        Me.nudClosingDay.Name = "nudClosingDay"
        Me.nudClosingDay.TabIndex = 4
        '
        'lblDueDay
        '
        Me.lblDueDay.AutoSize = True
        Me.lblDueDay.Location = New System.Drawing.Point(12, 94)
        Me.lblDueDay.Text = "Payment due day (0 = last)"
        Me.lblDueDay.Name = "lblDueDay"
        Me.lblDueDay.TabIndex = 5
        '
        'nudDueDay
        '
        Me.nudDueDay.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudDueDay.Location = New System.Drawing.Point(170, 92)
        Me.nudDueDay.Size = New System.Drawing.Size(55, 20)
        Me.nudDueDay.Name = "nudDueDay"
        Me.nudDueDay.TabIndex = 6
        '
        'lblLeadTime
        '
        Me.lblLeadTime.AutoSize = True
        Me.lblLeadTime.Location = New System.Drawing.Point(12, 120)
        Me.lblLeadTime.Text = "Payment lead time (days)"
        Me.lblLeadTime.Name = "lblLeadTime"
        Me.lblLeadTime.TabIndex = 7
        '
        'nudLeadTime
        '
        Me.nudLeadTime.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudLeadTime.Location = New System.Drawing.Point(170, 118)
        Me.nudLeadTime.Size = New System.Drawing.Size(55, 20)
        Me.nudLeadTime.Name = "nudLeadTime"
        Me.nudLeadTime.TabIndex = 8
        '
        'lblHowPaid
        '
        Me.lblHowPaid.AutoSize = True
        Me.lblHowPaid.Location = New System.Drawing.Point(12, 146)
        Me.lblHowPaid.Text = "How paid"
        Me.lblHowPaid.Name = "lblHowPaid"
        Me.lblHowPaid.TabIndex = 9
        '
        'cmbHowPaid
        '
        Me.cmbHowPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHowPaid.FormattingEnabled = True
        Me.cmbHowPaid.Location = New System.Drawing.Point(170, 143)
        Me.cmbHowPaid.Size = New System.Drawing.Size(190, 21)
        Me.cmbHowPaid.Name = "cmbHowPaid"
        Me.cmbHowPaid.DisplayMember = "DisplayText"
        Me.cmbHowPaid.TabIndex = 10
        '
        'lblOnWeekend
        '
        Me.lblOnWeekend.AutoSize = True
        Me.lblOnWeekend.Location = New System.Drawing.Point(12, 172)
        Me.lblOnWeekend.Text = "Due on a weekend"
        Me.lblOnWeekend.Name = "lblOnWeekend"
        Me.lblOnWeekend.TabIndex = 11
        '
        'cmbOnWeekend
        '
        Me.cmbOnWeekend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOnWeekend.FormattingEnabled = True
        Me.cmbOnWeekend.Location = New System.Drawing.Point(170, 169)
        Me.cmbOnWeekend.Size = New System.Drawing.Size(190, 21)
        Me.cmbOnWeekend.Name = "cmbOnWeekend"
        Me.cmbOnWeekend.DisplayMember = "DisplayText"
        Me.cmbOnWeekend.TabIndex = 12
        '
        'chkRefundsAsPayments
        '
        Me.chkRefundsAsPayments.AutoSize = True
        Me.chkRefundsAsPayments.Checked = True
        Me.chkRefundsAsPayments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRefundsAsPayments.Location = New System.Drawing.Point(15, 198)
        Me.chkRefundsAsPayments.Text = "Refunds can be posted as payments"
        Me.chkRefundsAsPayments.Name = "chkRefundsAsPayments"
        Me.chkRefundsAsPayments.TabIndex = 13
        '
        'chkShowWhenNoPayments
        '
        Me.chkShowWhenNoPayments.AutoSize = True
        Me.chkShowWhenNoPayments.Location = New System.Drawing.Point(15, 221)
        Me.chkShowWhenNoPayments.Text = "Show when no payments are scheduled"
        Me.chkShowWhenNoPayments.Name = "chkShowWhenNoPayments"
        Me.chkShowWhenNoPayments.TabIndex = 14
        '
        'lblHolidays
        '
        Me.lblHolidays.AutoSize = True
        Me.lblHolidays.Location = New System.Drawing.Point(380, 15)
        Me.lblHolidays.Text = "Holidays (no payment on these days)"
        Me.lblHolidays.Name = "lblHolidays"
        Me.lblHolidays.TabIndex = 15
        '
        'clbHolidays
        '
        Me.clbHolidays.CheckOnClick = True
        Me.clbHolidays.FormattingEnabled = True
        Me.clbHolidays.Location = New System.Drawing.Point(383, 34)
        Me.clbHolidays.Size = New System.Drawing.Size(255, 199)
        Me.clbHolidays.Name = "clbHolidays"
        Me.clbHolidays.TabIndex = 16
        '
        'lblCards
        '
        Me.lblCards.AutoSize = True
        Me.lblCards.Location = New System.Drawing.Point(12, 250)
        Me.lblCards.Text = "Cards"
        Me.lblCards.Name = "lblCards"
        Me.lblCards.TabIndex = 17
        '
        'lvwCards
        '
        Me.lvwCards.FullRowSelect = True
        Me.lvwCards.HideSelection = False
        Me.lvwCards.MultiSelect = False
        Me.lvwCards.View = System.Windows.Forms.View.Details
        Me.lvwCards.Location = New System.Drawing.Point(12, 268)
        Me.lvwCards.Size = New System.Drawing.Size(626, 110)
        Me.lvwCards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrAccountNumber, Me.chdrSecurityCode, Me.chdrExpires, Me.chdrNameOnCard, Me.chdrMemberSince})
        Me.lvwCards.Name = "lvwCards"
        Me.lvwCards.TabIndex = 18
        '
        'chdrAccountNumber
        '
        Me.chdrAccountNumber.Text = "Account Number"
        Me.chdrAccountNumber.Width = 150
        '
        'chdrSecurityCode
        '
        Me.chdrSecurityCode.Text = "Code"
        Me.chdrSecurityCode.Width = 60
        '
        'chdrExpires
        '
        Me.chdrExpires.Text = "Expires"
        Me.chdrExpires.Width = 80
        '
        'chdrNameOnCard
        '
        Me.chdrNameOnCard.Text = "Name on Card"
        Me.chdrNameOnCard.Width = 200
        '
        'chdrMemberSince
        '
        Me.chdrMemberSince.Text = "Member Since"
        Me.chdrMemberSince.Width = 100
        '
        'lblAccountNumber
        '
        Me.lblAccountNumber.AutoSize = True
        Me.lblAccountNumber.Location = New System.Drawing.Point(12, 386)
        Me.lblAccountNumber.Text = "Account number"
        Me.lblAccountNumber.Name = "lblAccountNumber"
        Me.lblAccountNumber.TabIndex = 19
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Location = New System.Drawing.Point(12, 402)
        Me.txtAccountNumber.Size = New System.Drawing.Size(150, 20)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.TabIndex = 20
        '
        'lblSecurityCode
        '
        Me.lblSecurityCode.AutoSize = True
        Me.lblSecurityCode.Location = New System.Drawing.Point(168, 386)
        Me.lblSecurityCode.Text = "Code"
        Me.lblSecurityCode.Name = "lblSecurityCode"
        Me.lblSecurityCode.TabIndex = 21
        '
        'txtSecurityCode
        '
        Me.txtSecurityCode.Location = New System.Drawing.Point(168, 402)
        Me.txtSecurityCode.Size = New System.Drawing.Size(55, 20)
        Me.txtSecurityCode.Name = "txtSecurityCode"
        Me.txtSecurityCode.TabIndex = 22
        '
        'lblExpires
        '
        Me.lblExpires.AutoSize = True
        Me.lblExpires.Location = New System.Drawing.Point(229, 386)
        Me.lblExpires.Text = "Expires"
        Me.lblExpires.Name = "lblExpires"
        Me.lblExpires.TabIndex = 23
        '
        'txtExpires
        '
        Me.txtExpires.Location = New System.Drawing.Point(229, 402)
        Me.txtExpires.Size = New System.Drawing.Size(65, 20)
        Me.txtExpires.Name = "txtExpires"
        Me.txtExpires.TabIndex = 24
        '
        'lblNameOnCard
        '
        Me.lblNameOnCard.AutoSize = True
        Me.lblNameOnCard.Location = New System.Drawing.Point(300, 386)
        Me.lblNameOnCard.Text = "Name on card"
        Me.lblNameOnCard.Name = "lblNameOnCard"
        Me.lblNameOnCard.TabIndex = 25
        '
        'txtNameOnCard
        '
        Me.txtNameOnCard.Location = New System.Drawing.Point(300, 402)
        Me.txtNameOnCard.Size = New System.Drawing.Size(150, 20)
        Me.txtNameOnCard.Name = "txtNameOnCard"
        Me.txtNameOnCard.TabIndex = 26
        '
        'lblMemberSince
        '
        Me.lblMemberSince.AutoSize = True
        Me.lblMemberSince.Location = New System.Drawing.Point(456, 386)
        Me.lblMemberSince.Text = "Member since"
        Me.lblMemberSince.Name = "lblMemberSince"
        Me.lblMemberSince.TabIndex = 27
        '
        'txtMemberSince
        '
        Me.txtMemberSince.Location = New System.Drawing.Point(456, 402)
        Me.txtMemberSince.Size = New System.Drawing.Size(60, 20)
        Me.txtMemberSince.Name = "txtMemberSince"
        Me.txtMemberSince.TabIndex = 28
        '
        'btnAddCard
        '
        Me.btnAddCard.Location = New System.Drawing.Point(522, 400)
        Me.btnAddCard.Size = New System.Drawing.Size(55, 24)
        Me.btnAddCard.Text = "Add"
        Me.btnAddCard.Name = "btnAddCard"
        Me.btnAddCard.TabIndex = 29
        '
        'btnRemoveCard
        '
        Me.btnRemoveCard.Enabled = False
        Me.btnRemoveCard.Location = New System.Drawing.Point(583, 400)
        Me.btnRemoveCard.Size = New System.Drawing.Size(55, 24)
        Me.btnRemoveCard.Text = "Remove"
        Me.btnRemoveCard.Name = "btnRemoveCard"
        Me.btnRemoveCard.TabIndex = 30
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(482, 440)
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.Text = "OK"
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 31
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(563, 440)
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 32
        '
        'F_Credit_Card
        '
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 476)
        Me.Controls.Add(Me.lblCardName)
        Me.Controls.Add(Me.txtCardName)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.lblClosingDay)
        Me.Controls.Add(Me.nudClosingDay)
        Me.Controls.Add(Me.lblDueDay)
        Me.Controls.Add(Me.nudDueDay)
        Me.Controls.Add(Me.lblLeadTime)
        Me.Controls.Add(Me.nudLeadTime)
        Me.Controls.Add(Me.lblHowPaid)
        Me.Controls.Add(Me.cmbHowPaid)
        Me.Controls.Add(Me.lblOnWeekend)
        Me.Controls.Add(Me.cmbOnWeekend)
        Me.Controls.Add(Me.chkRefundsAsPayments)
        Me.Controls.Add(Me.chkShowWhenNoPayments)
        Me.Controls.Add(Me.lblHolidays)
        Me.Controls.Add(Me.clbHolidays)
        Me.Controls.Add(Me.lblCards)
        Me.Controls.Add(Me.lvwCards)
        Me.Controls.Add(Me.lblAccountNumber)
        Me.Controls.Add(Me.txtAccountNumber)
        Me.Controls.Add(Me.lblSecurityCode)
        Me.Controls.Add(Me.txtSecurityCode)
        Me.Controls.Add(Me.lblExpires)
        Me.Controls.Add(Me.txtExpires)
        Me.Controls.Add(Me.lblNameOnCard)
        Me.Controls.Add(Me.txtNameOnCard)
        Me.Controls.Add(Me.lblMemberSince)
        Me.Controls.Add(Me.txtMemberSince)
        Me.Controls.Add(Me.btnAddCard)
        Me.Controls.Add(Me.btnRemoveCard)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Credit_Card"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Credit Card"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents txtCardName As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents lblClosingDay As System.Windows.Forms.Label
    Friend WithEvents nudClosingDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDueDay As System.Windows.Forms.Label
    Friend WithEvents nudDueDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLeadTime As System.Windows.Forms.Label
    Friend WithEvents nudLeadTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHowPaid As System.Windows.Forms.Label
    Friend WithEvents cmbHowPaid As System.Windows.Forms.ComboBox
    Friend WithEvents lblOnWeekend As System.Windows.Forms.Label
    Friend WithEvents cmbOnWeekend As System.Windows.Forms.ComboBox
    Friend WithEvents chkRefundsAsPayments As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowWhenNoPayments As System.Windows.Forms.CheckBox
    Friend WithEvents lblHolidays As System.Windows.Forms.Label
    Friend WithEvents clbHolidays As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblCards As System.Windows.Forms.Label
    Friend WithEvents lvwCards As System.Windows.Forms.ListView
    Friend WithEvents chdrAccountNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrSecurityCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrExpires As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrNameOnCard As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrMemberSince As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAccountNumber As System.Windows.Forms.Label
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblSecurityCode As System.Windows.Forms.Label
    Friend WithEvents txtSecurityCode As System.Windows.Forms.TextBox
    Friend WithEvents lblExpires As System.Windows.Forms.Label
    Friend WithEvents txtExpires As System.Windows.Forms.TextBox
    Friend WithEvents lblNameOnCard As System.Windows.Forms.Label
    Friend WithEvents txtNameOnCard As System.Windows.Forms.TextBox
    Friend WithEvents lblMemberSince As System.Windows.Forms.Label
    Friend WithEvents txtMemberSince As System.Windows.Forms.TextBox
    Friend WithEvents btnAddCard As System.Windows.Forms.Button
    Friend WithEvents btnRemoveCard As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
