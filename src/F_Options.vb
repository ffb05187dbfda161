''' <summary>
''' The program's options. The budget space's own settings are kept in its local INI file and the
''' settings for all budget spaces in the global one. OK writes both and closes with OK, and the
''' main window then redraws with them.
''' </summary>
Public Class F_Options

    ''' <summary>
    ''' The order here matches the texts added to cmbEmailOption in Load, so a combo index maps
    ''' straight to a choice: index 2, "Copy the address", is CopyEmail. Reordering either list
    ''' alone would save a different option than the one shown.
    ''' </summary>
    Private ReadOnly meEmailChoices() As EmailChoice = {EmailChoice.AskEmail, EmailChoice.DefaultEmail, EmailChoice.CopyEmail}
    ''' <summary>
    ''' Paired by position with the texts added to cmbLinkOption in the same way, so NotChosen sits
    ''' at index 0 under "Ask each time".
    ''' </summary>
    Private ReadOnly meLinkChoices() As M_Enums.LinksChoice = {M_Enums.LinksChoice.NotChosen, M_Enums.LinksChoice.DefaultBrowser, M_Enums.LinksChoice.CopyBrowser}

    Private Sub F_Options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmbEmailOption.Items.AddRange(New Object() {"Ask each time", "Open the e-mail program", "Copy the address"})
        cmbLinkOption.Items.AddRange(New Object() {"Ask each time", "Open the browser", "Copy the link"})

        With LocalINIValues
            chkShowBackupNagScreen.Checked = .ShowBackupNagScreen
            chkShowAutoDeposit.Checked = .ShowAutoDeposit
            chkShowAdjustReminder.Checked = .ShowAdjustReminder
            chkStartAtBottom.Checked = .StartAtBottom
            chkShowTodaysDate.Checked = .ShowTodaysDate
            chkShowGridlines.Checked = .ShowGridlines
            chkShowZeros.Checked = .ShowZeros
            chkHiliteOutgoNumbersOnly.Checked = .HiliteOutgoNumbersOnly
            chkHideBillsWhenNoPaymentDue.Checked = .HideBillsWhenNoPaymentDue
            chkHideCCWhenNoPaymentDue.Checked = .HideCCWhenNoPaymentDue
            chkHideSMWhenNoSetAsideScheduled.Checked = .HideSMWhenNoSetAsideScheduled
            chkSubtotalAllOnExit.Checked = .SubtotalAllOnExit
            ' Array.IndexOf gives -1 for a stored value that is not in the array, and Math.Max
            ' turns that into 0. A value outside the three choices therefore shows as "Ask each
            ' time" and is saved as that on OK.
            cmbEmailOption.SelectedIndex = Math.Max(0, Array.IndexOf(meEmailChoices, .EmailOption))
            cmbLinkOption.SelectedIndex = Math.Max(0, Array.IndexOf(meLinkChoices, .LinkOption))
        End With

        With GlobalINIValues
            chkAutoCheckForUpdates.Checked = .AutoCheckForUpdates
            chkShowSplashScreen.Checked = .ShowSplashScreen
            chkShowOpenDataSetAtStartup.Checked = .ShowOpenDataSetAtStartup
            chkBackUpContacts.Checked = .BackUpContacts
            chkHideFavoriteContacts.Checked = .HideFavoriteContacts
        End With

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The local settings are copied back and written before the global ones. Closing the form
        ' any other way writes nothing.
        With LocalINIValues
            .ShowBackupNagScreen = chkShowBackupNagScreen.Checked
            .ShowAutoDeposit = chkShowAutoDeposit.Checked
            .ShowAdjustReminder = chkShowAdjustReminder.Checked
            .StartAtBottom = chkStartAtBottom.Checked
            .ShowTodaysDate = chkShowTodaysDate.Checked
            .ShowGridlines = chkShowGridlines.Checked
            .ShowZeros = chkShowZeros.Checked
            .HiliteOutgoNumbersOnly = chkHiliteOutgoNumbersOnly.Checked
            .HideBillsWhenNoPaymentDue = chkHideBillsWhenNoPaymentDue.Checked
            .HideCCWhenNoPaymentDue = chkHideCCWhenNoPaymentDue.Checked
            .HideSMWhenNoSetAsideScheduled = chkHideSMWhenNoSetAsideScheduled.Checked
            .SubtotalAllOnExit = chkSubtotalAllOnExit.Checked
            ' The combo's index picks the enum at the same position of meEmailChoices, the reverse
            ' of the lookup done in Load.
            .EmailOption = meEmailChoices(cmbEmailOption.SelectedIndex)
            .LinkOption = meLinkChoices(cmbLinkOption.SelectedIndex)
            .WriteINI()
        End With

        With GlobalINIValues
            .AutoCheckForUpdates = chkAutoCheckForUpdates.Checked
            .ShowSplashScreen = chkShowSplashScreen.Checked
            .ShowOpenDataSetAtStartup = chkShowOpenDataSetAtStartup.Checked
            .BackUpContacts = chkBackUpContacts.Checked
            .HideFavoriteContacts = chkHideFavoriteContacts.Checked
            ' The global values are written with WriteDSKey, not WriteINI.
            .WriteDSKey()
        End With

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

End Class
