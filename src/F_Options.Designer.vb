<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Options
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
        Me.lblBudgetSpace = New System.Windows.Forms.Label()
        Me.chkShowBackupNagScreen = New System.Windows.Forms.CheckBox()
        Me.chkShowAutoDeposit = New System.Windows.Forms.CheckBox()
        Me.chkShowAdjustReminder = New System.Windows.Forms.CheckBox()
        Me.chkStartAtBottom = New System.Windows.Forms.CheckBox()
        Me.chkShowTodaysDate = New System.Windows.Forms.CheckBox()
        Me.chkShowGridlines = New System.Windows.Forms.CheckBox()
        Me.chkShowZeros = New System.Windows.Forms.CheckBox()
        Me.chkHiliteOutgoNumbersOnly = New System.Windows.Forms.CheckBox()
        Me.chkHideBillsWhenNoPaymentDue = New System.Windows.Forms.CheckBox()
        Me.chkHideCCWhenNoPaymentDue = New System.Windows.Forms.CheckBox()
        Me.chkHideSMWhenNoSetAsideScheduled = New System.Windows.Forms.CheckBox()
        Me.chkSubtotalAllOnExit = New System.Windows.Forms.CheckBox()
        Me.lblEmailOption = New System.Windows.Forms.Label()
        Me.cmbEmailOption = New System.Windows.Forms.ComboBox()
        Me.lblLinkOption = New System.Windows.Forms.Label()
        Me.cmbLinkOption = New System.Windows.Forms.ComboBox()
        Me.lblAllBudgetSpaces = New System.Windows.Forms.Label()
        Me.chkAutoCheckForUpdates = New System.Windows.Forms.CheckBox()
        Me.chkShowSplashScreen = New System.Windows.Forms.CheckBox()
        Me.chkShowOpenDataSetAtStartup = New System.Windows.Forms.CheckBox()
        Me.chkBackUpContacts = New System.Windows.Forms.CheckBox()
        Me.chkHideFavoriteContacts = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblBudgetSpace
        '
        Me.lblBudgetSpace.AutoSize = True
        Me.lblBudgetSpace.Location = New System.Drawing.Point(12, 10)
        Me.lblBudgetSpace.Size = New System.Drawing.Size(100, 13)
        Me.lblBudgetSpace.Text = "This budget space"
        Me.lblBudgetSpace.Name = "lblBudgetSpace"
        '
        'chkShowBackupNagScreen
        '
        Me.chkShowBackupNagScreen.AutoSize = True
        Me.chkShowBackupNagScreen.Location = New System.Drawing.Point(20, 30)
        Me.chkShowBackupNagScreen.Size = New System.Drawing.Size(260, 17)
        Me.chkShowBackupNagScreen.TabIndex = 0
        Me.chkShowBackupNagScreen.Text = "Remind me to back up"
        Me.chkShowBackupNagScreen.UseVisualStyleBackColor = True
        Me.chkShowBackupNagScreen.Name = "chkShowBackupNagScreen"
        '
        'chkShowAutoDeposit
        '
        Me.chkShowAutoDeposit.AutoSize = True
        Me.chkShowAutoDeposit.Location = New System.Drawing.Point(20, 52)
        Me.chkShowAutoDeposit.Size = New System.Drawing.Size(260, 17)
        Me.chkShowAutoDeposit.TabIndex = 1
        Me.chkShowAutoDeposit.Text = "Make automatic deposits at start"
        Me.chkShowAutoDeposit.UseVisualStyleBackColor = True
        Me.chkShowAutoDeposit.Name = "chkShowAutoDeposit"
        '
        'chkShowAdjustReminder
        '
        Me.chkShowAdjustReminder.AutoSize = True
        Me.chkShowAdjustReminder.Location = New System.Drawing.Point(20, 74)
        Me.chkShowAdjustReminder.Size = New System.Drawing.Size(260, 17)
        Me.chkShowAdjustReminder.TabIndex = 2
        Me.chkShowAdjustReminder.Text = "Show the adjust reminder"
        Me.chkShowAdjustReminder.UseVisualStyleBackColor = True
        Me.chkShowAdjustReminder.Name = "chkShowAdjustReminder"
        '
        'chkStartAtBottom
        '
        Me.chkStartAtBottom.AutoSize = True
        Me.chkStartAtBottom.Location = New System.Drawing.Point(20, 96)
        Me.chkStartAtBottom.Size = New System.Drawing.Size(260, 17)
        Me.chkStartAtBottom.TabIndex = 3
        Me.chkStartAtBottom.Text = "Start the projection at the bottom"
        Me.chkStartAtBottom.UseVisualStyleBackColor = True
        Me.chkStartAtBottom.Name = "chkStartAtBottom"
        '
        'chkShowTodaysDate
        '
        Me.chkShowTodaysDate.AutoSize = True
        Me.chkShowTodaysDate.Location = New System.Drawing.Point(20, 118)
        Me.chkShowTodaysDate.Size = New System.Drawing.Size(260, 17)
        Me.chkShowTodaysDate.TabIndex = 4
        Me.chkShowTodaysDate.Text = "Show today's date"
        Me.chkShowTodaysDate.UseVisualStyleBackColor = True
        Me.chkShowTodaysDate.Name = "chkShowTodaysDate"
        '
        'chkShowGridlines
        '
        Me.chkShowGridlines.AutoSize = True
        Me.chkShowGridlines.Location = New System.Drawing.Point(20, 140)
        Me.chkShowGridlines.Size = New System.Drawing.Size(260, 17)
        Me.chkShowGridlines.TabIndex = 5
        Me.chkShowGridlines.Text = "Show grid lines"
        Me.chkShowGridlines.UseVisualStyleBackColor = True
        Me.chkShowGridlines.Name = "chkShowGridlines"
        '
        'chkShowZeros
        '
        Me.chkShowZeros.AutoSize = True
        Me.chkShowZeros.Location = New System.Drawing.Point(20, 162)
        Me.chkShowZeros.Size = New System.Drawing.Size(260, 17)
        Me.chkShowZeros.TabIndex = 6
        Me.chkShowZeros.Text = "Show zero amounts"
        Me.chkShowZeros.UseVisualStyleBackColor = True
        Me.chkShowZeros.Name = "chkShowZeros"
        '
        'chkHiliteOutgoNumbersOnly
        '
        Me.chkHiliteOutgoNumbersOnly.AutoSize = True
        Me.chkHiliteOutgoNumbersOnly.Location = New System.Drawing.Point(20, 184)
        Me.chkHiliteOutgoNumbersOnly.Size = New System.Drawing.Size(260, 17)
        Me.chkHiliteOutgoNumbersOnly.TabIndex = 7
        Me.chkHiliteOutgoNumbersOnly.Text = "Highlight outgo numbers only"
        Me.chkHiliteOutgoNumbersOnly.UseVisualStyleBackColor = True
        Me.chkHiliteOutgoNumbersOnly.Name = "chkHiliteOutgoNumbersOnly"
        '
        'chkHideBillsWhenNoPaymentDue
        '
        Me.chkHideBillsWhenNoPaymentDue.AutoSize = True
        Me.chkHideBillsWhenNoPaymentDue.Location = New System.Drawing.Point(20, 206)
        Me.chkHideBillsWhenNoPaymentDue.Size = New System.Drawing.Size(260, 17)
        Me.chkHideBillsWhenNoPaymentDue.TabIndex = 8
        Me.chkHideBillsWhenNoPaymentDue.Text = "Hide bills with no payment due"
        Me.chkHideBillsWhenNoPaymentDue.UseVisualStyleBackColor = True
        Me.chkHideBillsWhenNoPaymentDue.Name = "chkHideBillsWhenNoPaymentDue"
        '
        'chkHideCCWhenNoPaymentDue
        '
        Me.chkHideCCWhenNoPaymentDue.AutoSize = True
        Me.chkHideCCWhenNoPaymentDue.Location = New System.Drawing.Point(20, 228)
        Me.chkHideCCWhenNoPaymentDue.Size = New System.Drawing.Size(260, 17)
        Me.chkHideCCWhenNoPaymentDue.TabIndex = 9
        Me.chkHideCCWhenNoPaymentDue.Text = "Hide credit cards with no payment due"
        Me.chkHideCCWhenNoPaymentDue.UseVisualStyleBackColor = True
        Me.chkHideCCWhenNoPaymentDue.Name = "chkHideCCWhenNoPaymentDue"
        '
        'chkHideSMWhenNoSetAsideScheduled
        '
        Me.chkHideSMWhenNoSetAsideScheduled.AutoSize = True
        Me.chkHideSMWhenNoSetAsideScheduled.Location = New System.Drawing.Point(20, 250)
        Me.chkHideSMWhenNoSetAsideScheduled.Size = New System.Drawing.Size(260, 17)
        Me.chkHideSMWhenNoSetAsideScheduled.TabIndex = 10
        Me.chkHideSMWhenNoSetAsideScheduled.Text = "Hide savings with no set-aside scheduled"
        Me.chkHideSMWhenNoSetAsideScheduled.UseVisualStyleBackColor = True
        Me.chkHideSMWhenNoSetAsideScheduled.Name = "chkHideSMWhenNoSetAsideScheduled"
        '
        'chkSubtotalAllOnExit
        '
        Me.chkSubtotalAllOnExit.AutoSize = True
        Me.chkSubtotalAllOnExit.Location = New System.Drawing.Point(20, 272)
        Me.chkSubtotalAllOnExit.Size = New System.Drawing.Size(260, 17)
        Me.chkSubtotalAllOnExit.TabIndex = 11
        Me.chkSubtotalAllOnExit.Text = "Subtotal all groups on exit"
        Me.chkSubtotalAllOnExit.UseVisualStyleBackColor = True
        Me.chkSubtotalAllOnExit.Name = "chkSubtotalAllOnExit"
        '
        'lblEmailOption
        '
        Me.lblEmailOption.AutoSize = True
        Me.lblEmailOption.Location = New System.Drawing.Point(20, 298)
        Me.lblEmailOption.Size = New System.Drawing.Size(100, 13)
        Me.lblEmailOption.Text = "E-mail addresses"
        Me.lblEmailOption.Name = "lblEmailOption"
        '
        'cmbEmailOption
        '
        Me.cmbEmailOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmailOption.FormattingEnabled = True
        Me.cmbEmailOption.Location = New System.Drawing.Point(140, 294)
        Me.cmbEmailOption.Size = New System.Drawing.Size(180, 21)
        Me.cmbEmailOption.TabIndex = 12
        Me.cmbEmailOption.Name = "cmbEmailOption"
        '
        'lblLinkOption
        '
        Me.lblLinkOption.AutoSize = True
        Me.lblLinkOption.Location = New System.Drawing.Point(20, 326)
        Me.lblLinkOption.Size = New System.Drawing.Size(100, 13)
        Me.lblLinkOption.Text = "Web links"
        Me.lblLinkOption.Name = "lblLinkOption"
        '
        'cmbLinkOption
        '
        Me.cmbLinkOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLinkOption.FormattingEnabled = True
        Me.cmbLinkOption.Location = New System.Drawing.Point(140, 322)
        Me.cmbLinkOption.Size = New System.Drawing.Size(180, 21)
        Me.cmbLinkOption.TabIndex = 13
        Me.cmbLinkOption.Name = "cmbLinkOption"
        '
        'lblAllBudgetSpaces
        '
        Me.lblAllBudgetSpaces.AutoSize = True
        Me.lblAllBudgetSpaces.Location = New System.Drawing.Point(12, 356)
        Me.lblAllBudgetSpaces.Size = New System.Drawing.Size(100, 13)
        Me.lblAllBudgetSpaces.Text = "All budget spaces"
        Me.lblAllBudgetSpaces.Name = "lblAllBudgetSpaces"
        '
        'chkAutoCheckForUpdates
        '
        Me.chkAutoCheckForUpdates.AutoSize = True
        Me.chkAutoCheckForUpdates.Location = New System.Drawing.Point(20, 376)
        Me.chkAutoCheckForUpdates.Size = New System.Drawing.Size(260, 17)
        Me.chkAutoCheckForUpdates.TabIndex = 14
        Me.chkAutoCheckForUpdates.Text = "Check for updates automatically"
        Me.chkAutoCheckForUpdates.UseVisualStyleBackColor = True
        Me.chkAutoCheckForUpdates.Name = "chkAutoCheckForUpdates"
        '
        'chkShowSplashScreen
        '
        Me.chkShowSplashScreen.AutoSize = True
        Me.chkShowSplashScreen.Location = New System.Drawing.Point(20, 398)
        Me.chkShowSplashScreen.Size = New System.Drawing.Size(260, 17)
        Me.chkShowSplashScreen.TabIndex = 15
        Me.chkShowSplashScreen.Text = "Show the splash screen"
        Me.chkShowSplashScreen.UseVisualStyleBackColor = True
        Me.chkShowSplashScreen.Name = "chkShowSplashScreen"
        '
        'chkShowOpenDataSetAtStartup
        '
        Me.chkShowOpenDataSetAtStartup.AutoSize = True
        Me.chkShowOpenDataSetAtStartup.Location = New System.Drawing.Point(20, 420)
        Me.chkShowOpenDataSetAtStartup.Size = New System.Drawing.Size(260, 17)
        Me.chkShowOpenDataSetAtStartup.TabIndex = 16
        Me.chkShowOpenDataSetAtStartup.Text = "Tell which budget space opens at start"
        Me.chkShowOpenDataSetAtStartup.UseVisualStyleBackColor = True
        Me.chkShowOpenDataSetAtStartup.Name = "chkShowOpenDataSetAtStartup"
        '
        'chkBackUpContacts
        '
        Me.chkBackUpContacts.AutoSize = True
        Me.chkBackUpContacts.Location = New System.Drawing.Point(20, 442)
        Me.chkBackUpContacts.Size = New System.Drawing.Size(260, 17)
        Me.chkBackUpContacts.TabIndex = 17
        Me.chkBackUpContacts.Text = "Back up the contacts"
        Me.chkBackUpContacts.UseVisualStyleBackColor = True
        Me.chkBackUpContacts.Name = "chkBackUpContacts"
        '
        'chkHideFavoriteContacts
        '
        Me.chkHideFavoriteContacts.AutoSize = True
        Me.chkHideFavoriteContacts.Location = New System.Drawing.Point(20, 464)
        Me.chkHideFavoriteContacts.Size = New System.Drawing.Size(260, 17)
        Me.chkHideFavoriteContacts.TabIndex = 18
        Me.chkHideFavoriteContacts.Text = "Hide the favorite contacts"
        Me.chkHideFavoriteContacts.UseVisualStyleBackColor = True
        Me.chkHideFavoriteContacts.Name = "chkHideFavoriteContacts"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(176, 496)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 19
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(257, 496)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'F_Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 531)
        Me.Controls.Add(Me.lblBudgetSpace)
        Me.Controls.Add(Me.chkShowBackupNagScreen)
        Me.Controls.Add(Me.chkShowAutoDeposit)
        Me.Controls.Add(Me.chkShowAdjustReminder)
        Me.Controls.Add(Me.chkStartAtBottom)
        Me.Controls.Add(Me.chkShowTodaysDate)
        Me.Controls.Add(Me.chkShowGridlines)
        Me.Controls.Add(Me.chkShowZeros)
        Me.Controls.Add(Me.chkHiliteOutgoNumbersOnly)
        Me.Controls.Add(Me.chkHideBillsWhenNoPaymentDue)
        Me.Controls.Add(Me.chkHideCCWhenNoPaymentDue)
        Me.Controls.Add(Me.chkHideSMWhenNoSetAsideScheduled)
        Me.Controls.Add(Me.chkSubtotalAllOnExit)
        Me.Controls.Add(Me.lblEmailOption)
        Me.Controls.Add(Me.cmbEmailOption)
        Me.Controls.Add(Me.lblLinkOption)
        Me.Controls.Add(Me.cmbLinkOption)
        Me.Controls.Add(Me.lblAllBudgetSpaces)
        Me.Controls.Add(Me.chkAutoCheckForUpdates)
        Me.Controls.Add(Me.chkShowSplashScreen)
        Me.Controls.Add(Me.chkShowOpenDataSetAtStartup)
        Me.Controls.Add(Me.chkBackUpContacts)
        Me.Controls.Add(Me.chkHideFavoriteContacts)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBudgetSpace As System.Windows.Forms.Label
    Friend WithEvents chkShowBackupNagScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAutoDeposit As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAdjustReminder As System.Windows.Forms.CheckBox
    Friend WithEvents chkStartAtBottom As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowTodaysDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowGridlines As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowZeros As System.Windows.Forms.CheckBox
    Friend WithEvents chkHiliteOutgoNumbersOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideBillsWhenNoPaymentDue As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideCCWhenNoPaymentDue As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideSMWhenNoSetAsideScheduled As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubtotalAllOnExit As System.Windows.Forms.CheckBox
    Friend WithEvents lblEmailOption As System.Windows.Forms.Label
    Friend WithEvents cmbEmailOption As System.Windows.Forms.ComboBox
    Friend WithEvents lblLinkOption As System.Windows.Forms.Label
    Friend WithEvents cmbLinkOption As System.Windows.Forms.ComboBox
    Friend WithEvents lblAllBudgetSpaces As System.Windows.Forms.Label
    Friend WithEvents chkAutoCheckForUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowSplashScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowOpenDataSetAtStartup As System.Windows.Forms.CheckBox
    Friend WithEvents chkBackUpContacts As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideFavoriteContacts As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
