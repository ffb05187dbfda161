Option Explicit On
Option Infer Off

Imports System.IO

Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region "Local variables"
    '---this variable notes when the operator has clicked the 'Cancel' button on the Waiting form

    '---color for amounts on Timeline

    '---color for amounts in groups

    '---for Bills with/without link to a saving
#End Region

#Region "Local variables missing from MDIMain.Designer"
#End Region

#Region "Backup, restore and delete old information"
    '---restore the data set from a backup directory
    Private Sub mnuProjection_BudgetSpace_Restore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_BudgetSpace_Restore.Click
        ' Every exit path below ends with oClear.ClearIt(Me) to remove this grey form.
        Dim oGreyForm As New C_GreyOutForm(Me)

        '---this gives me the chance to clean up before quitting
        Dim oClear As New C_ClearForm

        '---confirmation
        Dim sMsg As String = "All current information in the open " & vbNewLine &
                             "budget space will be permanently deleted and replaced" & vbNewLine &
                             "with the information in the selected backup files"

        ' Declining here returns before anything is copied, renamed or deleted.
        If Not UserIsSerious(Me, sMsg, "Serious?", True, True) Then
            oClear.ClearIt(Me)
            lvwProjection_Projection.Focus()
            Exit Sub
        End If

        '---get the specifics on the current budget space from the data set file
        Dim oDataSets As New C_DataSets(gtApp_Data_Set_Path)
        Dim iKey As Integer
        ' The default property turns the current data set key into the iKey used with Item here
        ' and when saving at the end.
        iKey = oDataSets(GlobalINIValues.CurrentDataSetKey)

        Dim oDataSet As C_DataSet
        oDataSet = oDataSets.Item(iKey)

        '---next we need the backup path
        Dim sBackupPath As String = oDataSet.BackupPath

        '---if there was a backup path in the data file, let's check it
        If sBackupPath.Length > 0 Then
            ' A stored backup path that fails the check stops the restore before anything has been
            ' copied or deleted.
            If Not BackupPathOK(oDataSet.BackupPath, False) Then
                oClear.ClearIt(Me)
                lvwProjection_Projection.Focus()
                Exit Sub
            End If
        End If

        '---choose the backup directory
        Dim sOldBackupPath As String = String.Empty
        ' sOldBackupPath receives the chosen folder. Cancelling here leaves the budget space
        ' untouched.
        If Not BrowseForFolder(oDataSet.BackupPath, "Select the folder containing the budget space backup files", sOldBackupPath, False, True) Then
            oClear.ClearIt(Me)
            lvwProjection_Projection.Focus()
            Exit Sub
        End If

        TurnOnHourglass()

        '---next copy the open budget space into a temporary folder; this then
        '---will let us roll back to the open budget space if the restore goes awry
        Dim sPath As String = IO.Path.GetTempPath()
        ' The temp folder is "IncComp_" plus the C_Key value under the user's temp path. The same
        ' sPath is used for rollback and for CleanUpTempFolder.
        Dim oKey As New C_Key
        sPath = sPath & "IncComp_" & oKey.Key
        oKey = Nothing

        ' This snapshot must be taken before any rename or delete below, because the rollback in
        ' the Catch copies this folder back as the only copy of the old budget space.
        My.Computer.FileSystem.CopyDirectory(gtApp_Data_Folder, sPath, True)

        '---renamed contacts file
        Dim tOldName As String = "IncComp_contacts.xmlX"

        '---now let's get rid of as much as we can in the currently
        '---open budget space
        Dim oAppFolder As New IO.DirectoryInfo(gtApp_Data_Folder)

        '---first, rename the existing contacts file
        For Each oFile As IO.FileInfo In oAppFolder.GetFiles("IncComp_contacts.xml")
            ' The contacts file is renamed rather than deleted so it can be offered back if the
            ' backup holds no contacts file. A failed rename stops the restore before anything is
            ' deleted.
            Try
                My.Computer.FileSystem.RenameFile(oFile.FullName, tOldName)
            Catch ex As Exception
                CleanUpTempFolder(sPath)
                TurnOnArrow()
                DisplayError("Restore failed:" & ControlChars.NewLine &
                                ControlChars.NewLine & ex.Message, "Error", False)
                oClear.ClearIt(Me)
                lvwProjection_Projection.Focus()
                Exit Sub
            End Try
        Next

        Dim oCheck As New C_Check_For_Data_Set_File

        '---now delete all the *.xml files that are not data set files
        For Each oFile As IO.FileInfo In oAppFolder.GetFiles("*.xml")
            '---it does not matter if the file name ends in the
            '-- proper extension - the *.xml in GetFiles will get it
            If Not oCheck.IsDataSetFile(oFile.Name, True) Then
                ' Files that IsDataSetFile accepts survive. All other XML files are removed so
                ' stale files do not mix with the restored set.
                IO.File.Delete(oFile.FullName)
            End If
        Next
        oCheck = Nothing

        '---finally, rename the ini.txt file so that it will not interfere
        '---with the INI file values restored from the backup. (there should be only
        '---one ini.txt file)
        Dim tOldIniName As String = "IncComp_ini.txtX"
        ' The renamed ini file is put back below only when the backup did not supply one.
        ' Otherwise it is deleted.
        For Each oFile As IO.FileInfo In oAppFolder.GetFiles("IncComp_ini.txt")
            Try
                My.Computer.FileSystem.RenameFile(oFile.FullName, tOldIniName)
            Catch ex As Exception

            End Try
        Next

        '---the next step is to copy the the source files into the Data folder
        Dim oSubFolder As New System.IO.DirectoryInfo(sOldBackupPath)

        Dim tNewPath As String = String.Empty
        Dim tNewFileName As String = String.Empty

        Try
            ' Only *.gz files in the chosen folder are restored. Each one is decompressed into the
            ' data folder under its name minus the extension, and File.Create overwrites any file
            ' of that name. An empty folder restores nothing and still reaches "Restore OK".
            For Each oFile As IO.FileInfo In oSubFolder.GetFiles("*.gz")
                tNewPath = String.Empty
                tNewFileName = String.Empty

                Using oInFile As IO.FileStream = oFile.OpenRead
                    Dim Temp As String = oFile.Name
                    ' Example: "IncComp_ini.txt.gz" has length 19 and extension ".gz" of length 3,
                    ' so Remove(16) leaves "IncComp_ini.txt".
                    tNewFileName = Temp.Remove(Temp.Length - oFile.Extension.Length)
                    ' The path is a plain concatenation, so gtApp_Data_Folder has to end with a
                    ' directory separator.
                    Using oOutFile As IO.FileStream = IO.File.Create(gtApp_Data_Folder & tNewFileName)
                        Using oGZipStream As New IO.Compression.GZipStream(oInFile, IO.Compression.CompressionMode.Decompress)
                            oGZipStream.CopyTo(oOutFile)
                        End Using
                    End Using
                End Using
            Next
        Catch ex As Exception
            '---OK, if there is a problem, something is really wrong. I'm going to first
            '---clean out the Data folder (meaning delete everything that was just
            '---written to the folder)
            oAppFolder = New IO.DirectoryInfo(gtApp_Data_Folder)
            ' The rollback deletes every top-level file, data set files included, because the
            ' CopyDirectory that follows puts back the full snapshot taken before the restore
            ' began.
            For Each oFile As IO.FileInfo In oAppFolder.GetFiles("*.*")
                IO.File.Delete(oFile.FullName)
            Next

            '---then I'm going to copy back the files from the Temp folder
            My.Computer.FileSystem.CopyDirectory(sPath, gtApp_Data_Folder, True)

            '---then I'm going to delete the Temp directory
            CleanUpTempFolder(sPath)

            '---finally, I'm going to refresh the display
            ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

            UpdateLedgerSummary()
            UpdateCreditCardBalance()

            TurnOnArrow()

            DisplayError("Restore failed:" & ControlChars.NewLine &
                            ControlChars.NewLine & ex.Message, "Error", False)

            '---cleanup
            oClear.ClearIt(Me)
            lvwProjection_Projection.Focus()

            Exit Sub
        End Try

        '---all that is left to is to clean up the Temp folder and the renamed files
        CleanUpTempFolder(sPath)

        oAppFolder = New IO.DirectoryInfo(gtApp_Data_Folder)

        Dim oOldIniFiles() As IO.FileInfo = oAppFolder.GetFiles("IncComp_ini.txt")
        Dim oNewIniFiles() As IO.FileInfo = oAppFolder.GetFiles(tOldIniName)

        If oNewIniFiles.Length > 0 Then
            ' No ini file came out of the backup, so the renamed one becomes the live ini file
            ' again.
            If oOldIniFiles.Length <= 0 Then
                '---if we restored from an old backup, then there is no Ini.txt file to restore.
                '---so we can rename this renamed file to the real name
                My.Computer.FileSystem.RenameFile(oNewIniFiles(0).FullName, "IncComp_ini.txt")
            Else
                '---delete the renamed file
                File.Delete(oNewIniFiles(0).FullName)
            End If
        End If

        oAppFolder = New IO.DirectoryInfo(gtApp_Data_Folder)

        Dim oExistingContactsFiles() As IO.FileInfo = oAppFolder.GetFiles("IncComp_contacts.xml")
        Dim oOldContactsFiles() As IO.FileInfo = oAppFolder.GetFiles(tOldName)

        ' Four outcomes: with a restored contacts file the old one is always discarded; without
        ' one, the operator chooses to keep or delete the old one.
        If oExistingContactsFiles.Length <= 0 Then
            '---if there are old files, prompt user whether to save or not
            If oOldContactsFiles.Length > 0 Then
                ' Button1 makes Yes the default, so pressing Enter keeps the old contacts file.
                If MessageBox.Show("A Contacts file was not in the set of restored files. Do you want to keep the old Contacts file?",
                                   "Restore", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Try
                        My.Computer.FileSystem.RenameFile(oOldContactsFiles(0).FullName, "IncComp_contacts.xml")
                    Catch ex As Exception
                        '---if this fails, there is nothing that we can do.
                    End Try
                Else
                    File.Delete(oOldContactsFiles(0).FullName)
                End If
            End If
        Else
            '---the restored files include a Contacts file, so just
            '---delete the renamed old contacts file
            If oOldContactsFiles.Length > 0 Then
                File.Delete(oOldContactsFiles(0).FullName)
            End If
        End If

        '---if the backup path is not the current path in the data set, change the data set
        If sOldBackupPath.ToLower <> oDataSet.BackupPath.ToLower Then
            oDataSet.BackupPath = sOldBackupPath

            '---add the data set to the data sets
            oDataSets.Item(iKey) = oDataSet
            oDataSets.Save()
        End If


        '---read the INI values file
        LocalINIValues.ReadINI()

        '---set some values for this budget space
        SetControlProperties()
        SetSpendingMoneyName()

        '---now work with the projection
        goCurrentDate.BaseDate = Now
        SetProjectionStatus()

        '---Restore the GUI
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

        '---Update the amounts on the side navigation panel
        UpdateLedgerSummary()
        UpdateCreditCardBalance()

        '---reload the favorite contacts menu
        PopulateFavContacts()

        ' The pointer is restored before the message box so the operator is not left with an
        ' hourglass while answering it.
        TurnOnArrow()

        MsgBox("Restore OK")

        '---auto-deposits
        AutoDeposit()

        oClear.ClearIt(Me)
        lvwProjection_Projection.Focus()
    End Sub

    Private Sub mnuProjection_BudgetSpace_Zip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_BudgetSpace_Zip.Click
        ZipDataSet()
    End Sub

    '---backup and then delete old information
    Private Sub mnuProjection_BudgetSpace_DeleteOldInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_BudgetSpace_DeleteOldInfo.Click

        '---do a backup first
        If DoABackup("Delete Old Information") OrElse Not mbUserCancelled Then
            ' DoEvents lets the main window repaint after the backup before the dialog opens.
            Application.DoEvents()
            Dim oDeleteHistory As New F_Delete_History
            '---make sure you set these Form properties before calling the GreyOutForm class so that the
            '---GreyOutForm knows where to place the calling Form
            oDeleteHistory.ProjectionDates = moProjectionDates
            oDeleteHistory.ProjectionMonths = LocalINIValues.ProjectionMonths

            '---show the Form
            Dim oGreyForm As New C_GreyOutForm(Me)
            oDeleteHistory.ShowDialog(Me)

            '---erase the GreyOutForm
            Dim oClear As New C_ClearForm(Me)

            ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        End If

    End Sub

#End Region

#Region "Pay Bills and Charts menus"
    Private Sub mnuProjection_Budget_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget.DropDownOpening
        '---set the text for the mnuProjection_Budget_PayBills_For
        mnuProjection_Budget_PayBills_For.Text = "For " & lvwProjection_Projection.Columns(1).Text


        '---if there are no completed months, then the Charts menu is not enabled
        Dim oFiles As New C_Payment_Files

        ' The payment files are reread each time the menu opens, so the first completed month
        ' enables Charts without a restart.
        If oFiles.FileDates.Count > 0 Then
            mnuProjection_Budget_Charts.Enabled = True
        Else
            mnuProjection_Budget_Charts.Enabled = False
        End If
    End Sub
#End Region

#Region "All items"
    Private Sub mnuProjection_Budget_ListAll_Bills_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_ListAll_Bills.Click
        ListAllBills()
    End Sub

    Private Sub mnuProjection_Budget_ListAll_CreditCards_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_ListAll_CreditCards.Click
        ListAllCreditCards("")
    End Sub

    Private Sub mnuProjection_Budget_ListAll_SinkingFunds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_ListAll_SinkingFunds.Click
        ListAllSpecialFocus()
    End Sub

    Private Sub mnuProjection_Budget_ListAll_Savings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_ListAll_Savings.Click
        ListAllSavings()
    End Sub

#End Region

#Region "Budget space utilities"

    Private Sub mnuProjection_Budget_Ledgers_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Ledgers.Click
        ShowLedgers("")
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End Sub


    Private Sub mnuProjection_Budget_PayBills_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_PayBills_For.Click
        '---OK, you cannot pay bills if there is a payment file for the month
        If File.Exists(PaymentsPath(lvwProjection_Projection.Columns(1).Text)) Then
            DisplayError("Cannot pay bills yet", "Pay Bills", False)
            Exit Sub
        End If

        '---big deal in the first month after doing a reconcile. You should backup here because
        '----the balances of bills, etc, are changed when the file is generated.In addition,
        '---if Bill Pay History is run, there is a
        '-- tiny chance that not everything will be calculated right (the formulas are
        '---a little convoluted. They are much tighter now after testing, but keep the backup
        '---option for those first few months)
        If DoABackup("Pay Bills") OrElse Not mbUserCancelled Then
            Application.DoEvents()
            PayBills()
        End If
    End Sub

    Private Sub mnuProjection_Budget_PayBillsHistory_PayBills_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_PayBillsHistory_PayBills.Click
        Dim oBillPayFiles As New F_History_Pay_Bills
        Dim oGreyForm As New C_GreyOutForm(Me)
        oBillPayFiles.ShowDialog(Me)

        '---erase the GreyOutForm
        Dim oClear As New C_ClearForm(Me)
    End Sub

    Private Sub mnuProjection_Budget_PayBillsHistory_Payments_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_PayBillsHistory_Payments.Click
        Dim oPaymentFiles As New F_History_Payments
        Dim oGreyForm As New C_GreyOutForm(Me)
        oPaymentFiles.ShowDialog(Me)

        '---erase the GreyOutForm
        Dim oClear As New C_ClearForm(Me)
    End Sub

    Private Sub mnuProjection_Budget_PayBillsHistory_ByOutgoCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_PayBillsHistory_ByOutgoCategory.Click
        Dim oOutgoCategories As New F_History_Outgo_Categories
        Dim oGreyForm As New C_GreyOutForm(Me)
        oOutgoCategories.ShowDialog(Me)

        '---erase the GreyOutForm
        Dim oClear As New C_ClearForm(Me)
    End Sub

#End Region

#Region "Charts"

    Private Sub mnuProjection_Budget_Charts_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_Budget_Charts.DropDownOpening
        Dim bShowRowTotals As Boolean = True                                         ' the show row totals value gets changed here, so initialize for every pass
        '----------------------------------------------------------------------------------------
        '----if the user clicked on a blank area in the Items column, then disable
        '--- the chart spending money
        '----------------------------------------------------------------------------------------
        If miSMRowIndex < 0 Then
            mnuProjection_Budget_Charts_SpendingMoney.Enabled = False
        Else
            mnuProjection_Budget_Charts_SpendingMoney.Enabled = True
        End If

        '---------------------------------------------------------------------------------------
        '--- if user turned off the Show row totals choice in the Look and feel menu restore it.
        '--- if user chose no row totals in the iwantto menu, then restore it.
        '---------------------------------------------------------------------------------------
        Select Case LocalINIValues.ShowRowTotals
            ' bShowRowTotals is True, so this is Case True.
            Case bShowRowTotals
                mnuProjection_Budget_Charts_RowTotals.Enabled = True        ' 'Show row totals' is checked
                If mcRemainingTotal < 0 Then                                ' if unallotted balances for each month are negative, then don't show the row total pie charts
                    mnuProjection_Budget_Charts_RowTotals_WithUnallBal.Enabled = False
                Else
                    mnuProjection_Budget_Charts_RowTotals_WithUnallBal.Enabled = True
                End If

            Case Else
                ' When row totals are off, WithUnallBal keeps its last state, and it is reached
                ' only through this now-disabled parent.
                mnuProjection_Budget_Charts_RowTotals.Enabled = False       ' 'Show row totals' is NOT checked
        End Select
    End Sub

    Private Sub mnuProjection_Budget_Charts_Income_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Charts_Income.Click
        ManagedNetIncome(IncomeChart.AllIncomes, "")
    End Sub

    Private Sub mnuProjection_Budget_Charts_IncomeVsOutgo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Charts_IncomeVsOutgo.Click
        ManagedNetIncomeVs(IncomeChart.vsOutgo)
    End Sub
    Private Sub mnuProjection_Budget_Charts_IncomeVsExpenses_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Charts_IncomeVsExpenses.Click
        ManagedNetIncomeVs(IncomeChart.vsExpenses)
    End Sub

    Private Sub mnuProjection_Budget_Charts_SpendingMoney_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Charts_SpendingMoney.Click
        SpendingMoney()
    End Sub
    Private Sub mnuProjection_Budget_Charts_NetCashFlow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Charts_NetCashFlow.Click
        NewCushionBalance()
    End Sub


    Private Sub mnuProjection_Budget_Charts_ChgInUnallBal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Charts_ChgInUnallBal.Click
        ChangeInCushionBalance()
    End Sub

    Private Sub mnuProjection_Budget_Charts_RowTotals_Outgo_Amts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Charts_RowTotals_Outgo_Amts.Click
        OutgoPieChart(ChartValues.Numbers)
    End Sub

    Private Sub mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Charts_RowTotals_Outgo_Pcts.Click
        OutgoPieChart(ChartValues.Percent)
    End Sub

    Private Sub mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Amts.Click
        RowTotalsPieChart(ChartValues.Numbers)
    End Sub

    Private Sub mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Budget_Charts_RowTotals_WithUnallBal_Pcts.Click
        RowTotalsPieChart(ChartValues.Percent)
    End Sub
#End Region

    Private Sub mnuProjection_Iwantto_DropDownClosed(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet.DropDownClosed
        mnuProjection_Spreadsheet.ForeColor = mrBlack
    End Sub

    Private Sub mnuProjection_Iwantto_DropDownOpening(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet.DropDownOpening
        ' The Spreadsheet menu takes the Timeline amount color while open; DropDownClosed sets it
        ' back to mrBlack.
        mnuProjection_Spreadsheet.ForeColor = mrNormalAmountForecolor

        mnuProjection_Spreadsheet_Subtotal.Enabled = False                      ' enabled below, if needed
        mnuProjection_Spreadsheet_Expand.Enabled = False                        ' enabled below, if needed

        '---set the state of the Subtotal and Expand menu choices
        If AnyGroupSubtotaled() Then
            mnuProjection_Spreadsheet_Expand.Enabled = True
        End If

        If Not AllGroupsSubtotaled() Then
            mnuProjection_Spreadsheet_Subtotal.Enabled = True
        End If
    End Sub

    '---this set of event handlers works from the Subtotal popup
    Private Sub mnuProjection_Spreadsheet_months_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_Spreadsheet_months.DropDownOpening
        '---all of the other menu options (except Show Subtotals) are lists with names
        '---that could be referenced as literal strings. Not this code, as I add/subtract
        '---the period allowed. The simplest way is to compare the end of each menu text
        '---with the current choice
        Dim sCurrentMonthsChoice As String = LocalINIValues.ProjectionMonths
        Dim iUndercorePos As Integer

        For Each oMenuItem As ToolStripMenuItem In mnuProjection_Spreadsheet_months.DropDownItems
            '-----The following code block replaces the check box that is there one time by default.
            iUndercorePos = oMenuItem.Text.LastIndexOf("_")
            ' The text after the last underscore is compared with the setting. With no underscore,
            ' LastIndexOf gives -1 and the whole text is compared, e.g. "6" against a setting of
            ' 6.
            If oMenuItem.Text.Substring(iUndercorePos + 1) = sCurrentMonthsChoice Then
                oMenuItem.Checked = True
                ' The current choice is disabled so clicking it cannot rewrite the same value.
                oMenuItem.Enabled = False
            Else
                oMenuItem.Checked = False
                oMenuItem.Enabled = True
            End If

        Next
    End Sub

    '---delegate focus point
    Private Sub mnuProjection_Spreadsheet_months_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        mnuProjection_Spreadsheet_months_1.Click, _
        mnuProjection_Spreadsheet_months_2.Click, _
        mnuProjection_Spreadsheet_months_3.Click, _
        mnuProjection_Spreadsheet_months_4.Click, _
        mnuProjection_Spreadsheet_months_5.Click, _
        mnuProjection_Spreadsheet_months_6.Click, _
        mnuProjection_Spreadsheet_months_7.Click, _
        mnuProjection_Spreadsheet_months_8.Click, _
        mnuProjection_Spreadsheet_months_9.Click, _
        mnuProjection_Spreadsheet_months_10.Click, _
        mnuProjection_Spreadsheet_months_11.Click, _
        mnuProjection_Spreadsheet_months_12.Click

        ' All twelve month items share this handler, and the clicked item is the sender.
        Dim oMonthsMenuItem As ToolStripMenuItem = CType(eventSender, ToolStripMenuItem)
        ' The item text must be just the number of months, because Convert.ToInt32 throws on
        ' anything else.
        LocalINIValues.ProjectionMonths = Convert.ToInt32(oMonthsMenuItem.Text)
        ' The choice is saved before the redraw, so it persists even if the redraw fails.
        LocalINIValues.WriteINI()

        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

        lvwProjection_Projection.Focus()
    End Sub



    '****************************************
    '---points at which focus is delegated
    '****************************************
    Private Sub mnuProjection_Iwantto_RefreshProjection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_Refresh.Click
        PopulateProjection()

        lvwProjection_Projection.Focus()
    End Sub

    Private Sub mnuProjection_Iwantto_ShowGroups_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_ShowGroups.Click
        ToggleShowGroups()
    End Sub

    Private Sub mnuProjection_Iwantto_ShowRowTotals_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_ShowRowTotals.Click
        ' The toggle is saved before SetRowTotals redraws with it.
        LocalINIValues.ShowRowTotals = Not LocalINIValues.ShowRowTotals
        LocalINIValues.WriteINI()
        SetRowTotals()
    End Sub

    Private Sub mnuProjection_Iwantto_Subtotal_All_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_All.Click
        SetSubtotal(Subtotal.CheckAll, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Expand_All_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_Expand_All.Click
        SetSubtotal(Subtotal.UncheckAll, True)
    End Sub

    ''' <summary>
    ''' The Subtotal and Expand items for income both route here with identical arguments.
    ''' </summary>
    Private Sub mnuProjection_Iwantto_Subtotal_Income_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_Income.Click, mnuProjection_Spreadsheet_Expand_Income.Click
        SetSubtotal(Subtotal.Income, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Subtotal_Bills_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_Bills.Click, mnuProjection_Spreadsheet_Expand_Bills.Click
        SetSubtotal(Subtotal.Bills, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Subtotal_CreditCards_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_CreditCards.Click, mnuProjection_Spreadsheet_Expand_CreditCards.Click
        SetSubtotal(Subtotal.CreditCards, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Subtotal_SpecialFocus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Click, mnuProjection_Spreadsheet_Expand_SpecialFocus.Click
        SetSubtotal(Subtotal.SpecialFocus, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Subtotal_Saving_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_Subtotal_Saving.Click, mnuProjection_Spreadsheet_Expand_Saving.Click
        SetSubtotal(Subtotal.Savings, True)
    End Sub

    Private Sub mnuProjection_Iwantto_Print_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_Print.Click
        ' Title layout: the data set name, a line break, then the short date and time.
        Dim ostrTitle As New C_StringBuilder
        Dim strTitle As String

        ostrTitle.AppendString(gtCurrentDataSetName)
        ostrTitle.AppendString(ControlChars.NewLine)
        ostrTitle.AppendString(Now.ToShortDateString)
        ostrTitle.AppendString(" ")
        ostrTitle.AppendString(Now.ToShortTimeString)
        strTitle = ostrTitle.FullText

        '---this gives me the chance to clean up before quitting
        Dim oGreyForm As New C_GreyOutForm(Me)
        Dim oClear As New C_ClearForm

        '---open the form that gets the print parameters
        If Not GetPrintParameters(Me, strTitle, True) Then
            oClear.ClearIt(Me)
            Exit Sub
        End If

        '---convert to listbox
        Dim oConversion As New C_ConvertListviewToListbox(lvwProjection_Projection, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, False)

        '---set up the print source
        Dim oPrintSource As New C_Print_Source(oConversion(False))

        '---the conversion is no longer needed once the items list for printing is built
        oConversion = Nothing

        '---put in the header
        oPrintSource.HeaderText = strTitle

        '---is the header centered or just left justified
        oPrintSource.CenterHeaderText = LocalINIValues.PrintCenterHeading

        '---put in the footer
        oPrintSource.FooterText = gtPreparedWith

        Dim oF_Print As New F_Print_Window
        '---if you don't set this, when you copy to image you get a lame image file name "image"
        oF_Print.DocumentName = strTitle
        oF_Print.Go(oPrintSource, Me)

        '---erase the GreyOutForm
        oClear.ClearIt(Me)
        lvwProjection_Projection.Focus()

    End Sub

    Private Sub mnuProjection_Iwantto_Export_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProjection_Spreadsheet_Export.Click
        ' The constructor performs the whole export; nothing else is called on the object.
        Dim oExport As New C_ExportPlan(" ", lvwProjection_Projection, True, False)
    End Sub


    Private Sub lblProjection_Adjust_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblProjection_Adjust.Click
        ListCreditCardPayments(False)
    End Sub

#Region "Slider buttons"

    Private Sub btnBudget_CheckingAcct_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBudget_CheckingAcct.Click, mnuProjection_BudgetSpace_CheckingAccount.Click
        OpenSlider(ShownMainPanel.HubAccount)
    End Sub

    Private Sub btnBudget_Income_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBudget_Income.Click, mnuProjection_Budget_Items_Incomes.Click
        OpenSlider(ShownMainPanel.Income)
    End Sub

    Private Sub btnBudget_Allowance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBudget_Allowance.Click, mnuProjection_Budget_Items_Allowance.Click
        OpenSlider(ShownMainPanel.Allowance)
    End Sub

    Private Sub btnBudget_Bills_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBudget_Bills.Click, mnuProjection_Budget_Items_Bills.Click
        OpenSlider(ShownMainPanel.Bills)
    End Sub

    Private Sub btnBudget_CreditCards_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBudget_CreditCards.Click, mnuProjection_Budget_Items_CreditCards.Click
        OpenSlider(ShownMainPanel.CreditCards)
    End Sub

    Private Sub btnBudget_SinkingFunds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBudget_SinkingFunds.Click, mnuProjection_Budget_Items_SinkingFunds.Click
        OpenSlider(ShownMainPanel.SpecialFocus)
    End Sub

    Private Sub btnBudget_Savings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBudget_Savings.Click, mnuProjection_Budget_Items_Savings.Click
        OpenSlider(ShownMainPanel.Saving)
    End Sub

#End Region

#Region "LA Income menu"
    ''' <summary>
    ''' moIncome must already hold the income of the clicked row; every item in this menu reads it.
    ''' </summary>
    Private Sub cmnuLA_Income_Opening(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmnuLA_Income.Opening
        HideSliders()

        '---Changes in schedule are not available for Unpredictable or None Frequencies
        If moIncome.TypeOfPattern <> PatternType.Unpredictable AndAlso moIncome.TypeOfPattern <> PatternType.None Then
            cmnuLA_Income_FutureAmountChanges.Enabled = True
            Select Case moIncome.TypeOfIncome
                Case IncomeType.Hourly
                    cmnuLA_Income_WeeklyScheduleChanges.Enabled = True
                Case Else
                    cmnuLA_Income_WeeklyScheduleChanges.Enabled = False
            End Select
        Else
            cmnuLA_Income_FutureAmountChanges.Enabled = False
            cmnuLA_Income_WeeklyScheduleChanges.Enabled = False
        End If
    End Sub

    Private Sub cmnuLA_Income_EnterADeposit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Income_EnterADeposit.Click
        Dim oDeposit As New F_Deposit
        oDeposit.txtDescription.Text = moIncome.GetNameWithStatus
        oDeposit.IncomeKey = moIncome.Key
        oDeposit.Show(Me)
    End Sub

    Private Sub cmnuLA_Income_FutureAmountChanges_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Income_FutureAmountChanges.Click
        ' The projection is repopulated after the dialog closes so that any saved amount changes
        ' show.
        Dim oFutureAmounts As New F_Amount_Changes
        oFutureAmounts.ItemType = ProjectionItemType.Income
        oFutureAmounts.ItemKey = moIncome.Key
        oFutureAmounts.TypeOfIncome = moIncome.TypeOfIncome

        Dim oGreyForm As New C_GreyOutForm(Me)
        oFutureAmounts.ShowDialog(Me)

        '---erase the GreyOutForm
        Dim oClear As New C_ClearForm(Me)

        PopulateProjection()
    End Sub

    Private Sub cmnuLA_Income_WeeklyScheduleChanges_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Income_WeeklyScheduleChanges.Click
        Dim oSchedule As New F_WeeklySchedule

        oSchedule.IncomeKey = moIncome.Key
        oSchedule.IncomeName = moIncome.GetNameWithStatus
        Dim oGrey As New C_GreyOutForm(Me)
        oSchedule.ShowDialog(Me)
        '---if they press the save button, then the Save showed the changes. If 
        '---the changes were not saved (the user pressed exit button, there are no changes)
        If oSchedule.ChangesMade Then
            ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        End If
        '---erase the GreyOutForm
        Dim oClear As New C_ClearForm(Me)
    End Sub

    Private Sub cmnuLA_Income_SubtotalGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Income_SubtotalGroup.Click
        SetSubtotal(Subtotal.Income, True)
    End Sub

    Private Sub cmnuLA_Income_Preview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Income_Preview.Click
        Dim oPreview As New F_Preview
        oPreview.Key = RowKey()
        oPreview.TypeOfPreview = F_Preview.PreviewType.Income
        Dim oGreyForm As New C_GreyOutForm(Me)
        oPreview.ShowDialog()
        '---erase the GreyOutForm
        Dim oClear As New C_ClearForm(Me)

    End Sub

    Private Sub cmnuLA_Income_Edit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Income_Edit.Click
        EditIncome(RowKey())
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

    End Sub
#End Region

#Region "LA menu - Allowance"
    Private Sub cmnuLA_Allowance_Opening(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmnuLA_Allowance.Opening
        HideSliders()

        ' Getting allowance is offered only for a balance above zero; zero or a negative balance
        ' disables it.
        If DecimalFromText(AllowanceBalance()) > 0 Then
            cmnuLA_Allowance_Get.Enabled = True
        Else
            cmnuLA_Allowance_Get.Enabled = False
        End If
    End Sub

    Private Sub cmnuLA_Allowance_Get_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Allowance_Get.Click
        GetAllowance()
    End Sub

    Private Sub cmnuLA_Allowance_Ledger_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Allowance_Ledger.Click
        ShowLedgers(strSPENDING_MONEY_KEY)
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End Sub

    Private Sub cmnuLA_Allowance_Edit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Allowance_Edit.Click
        EditSpendingMoney()
        SetSpendingMoneyName()
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End Sub

    Private Sub cmnuLA_Allowance_Preview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Allowance_Preview.Click
        Dim oPreview As New F_Allowance_Preview
        Dim oGreyForm As New C_GreyOutForm(Me)
        oPreview.ShowDialog(Me)

        '---erase the GreyOutForm
        Dim oClear As New C_ClearForm(Me)
    End Sub
#End Region

#Region "LA menu - Bills"
    ''' <summary>
    ''' moBill must already hold the bill of the clicked row.
    ''' </summary>
    Private Sub cmnuLA_Bills_Opening(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmnuLA_Bills.Opening
        HideSliders()

        '---if the Bill has no date form and no pattern, many of the options under the 
        '---popup menu do not show
        If moBill.TypeOfPattern <> PatternType.Unpredictable AndAlso moBill.TypeOfPattern <> PatternType.None Then
            cmnuLA_Bills_ChangeNextPayment.Enabled = True
            cmnuLA_Bills_FutureAmountChanges.Enabled = True
            cmnuLA_Bills_MiscPayments.Enabled = True
        Else
            cmnuLA_Bills_ChangeNextPayment.Enabled = False
            cmnuLA_Bills_FutureAmountChanges.Enabled = False
            cmnuLA_Bills_MiscPayments.Enabled = False
        End If

        '---if a bill is linked to a ledger, then you can remove the link, but don't allow linking
        '---for a bill paid by a credit card
        cmnuLA_Bills_LinkToSaving.Enabled = False
        If moBill.IsLinkedToALedger Then
            cmnuLA_Bills_LinkToSaving.Text = mtRemoveLinkToSaving
            cmnuLA_Bills_LinkToSaving.Enabled = True
        Else
            If moBill.HowIsPaid <> HowPaid.AutomaticCreditCard AndAlso moBill.HowIsPaid <> HowPaid.CreditCard Then
                cmnuLA_Bills_LinkToSaving.Text = mtLinkToSaving
                cmnuLA_Bills_LinkToSaving.Enabled = True
            End If
        End If
    End Sub

    Private Sub cmnuLA_Bills_Ledger_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Bills_Ledger.Click
        ShowLedgers(RowKey)
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End Sub

    Private Sub cmnuLA_Bills_LinkToSaving_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Bills_LinkToSaving.Click
        ' Dispatch goes by the text that Opening assigned, so mtLinkToSaving and
        ' mtRemoveLinkToSaving must differ. If they were equal, the first Case would always win.
        Select Case cmnuLA_Bills_LinkToSaving.Text
            Case mtLinkToSaving
                AddBillLinkToSaving(moBill.Name, moBill.Key)
            Case mtRemoveLinkToSaving
                RemoveBillLinkToSaving(moBill.Key)
        End Select

    End Sub

    Private Sub cmnuLA_Bills_Preview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Bills_Preview.Click
        Dim oPreview As New F_Preview
        oPreview.Key = RowKey()
        oPreview.TypeOfPreview = F_Preview.PreviewType.Bill
        Dim oGreyForm As New C_GreyOutForm(Me)
        oPreview.ShowDialog()
        '---erase the GreyOutForm
        Dim oClear As New C_ClearForm(Me)

    End Sub
#End Region

#Region "cmnuBills_Info"
    Private Sub cmnuBills_Info_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Bills_Info.Click
        ShowBillsInfo(moBill.Key)
    End Sub

    '---Look at the payment history of each row
    Private Sub cmnuBills_PaymentHistory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuLA_Bills_PaymentHistory.Click
        Dim tKey As String = moBill.Key

        Dim oPaymentFiles As New F_History_Payments
        '---specifies only one Bill
        oPaymentFiles.BillKey = tKey
        Dim oGreyForm As New C_GreyOutForm(Me)
        oPaymentFiles.ShowDialog(Me)

        '---erase the GreyOutForm
        Dim oClear As New C_ClearForm(Me)
    End Sub
#End Region

End Class
