' Drives the main window's startup, its menu bar, its navigation buttons and its Budget space
' menu. Startup runs across three form events in order. HandleCreated stops a second instance,
' reads culture separators, builds paths, reads the INI values and applies the compile mode. Load
' restores the window geometry, lays out the panels and makes sure a usable budget space is open.
' Shown records the run date, shows notices, runs AutoDeposit and may check for updates. The panel
' handlers set the shared moCurrentPanel before calling ShowCurrentPanel, and the import handlers
' replace a file in the open budget space and then open its editor.
#Region " Imports "

Imports System.ComponentModel
Imports System.IO

#End Region

Partial Public Class F_MDIMain
  Inherits System.Windows.Forms.Form

#Region " MDIMain_HandleCreated: Request login on opening "

    ''' <summary>
    ''' Runs once, when the window handle is created and before Load. It is the first stage of
    ''' startup, so every later stage relies on the globals set here: separators, paths, INI values,
    ''' geAppMode and mbFirstTimeAppIsRun. Several failures end the process outright with End or
    ''' Application.Exit, before the form is ever shown.
    ''' </summary>
    Private Sub F_MDIMain_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles Me.HandleCreated

      'Only allow one instance of the application to run
      Dim myProcesses As Process()
      Dim myProcess As Process
      Dim i As Integer
      ' Stays 0 unless another process with a main window is found. The check after the loop
      ' depends on that starting value.
      Dim hwndWindow As Long

      ' All running processes with this executable's process name, including the current one. With
      ' only this instance the array has one element, so its upper bound is 0.
      myProcesses = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
      ' An upper bound above 0 means at least two same-named processes, for example 1 for two. The
      ' loop then restores and brings forward the first one that has a nonzero main window handle.
      If myProcesses.GetUpperBound(0) > 0 Then
        For i = 0 To myProcesses.GetUpperBound(0)
          myProcess = myProcesses(i)
          ' MainWindowHandle is 0 for a process without a visible main window. Such processes are
          ' skipped, and the search goes on to the next one.
          hwndWindow = myProcess.MainWindowHandle.ToInt32
          If hwndWindow <> 0 Then
            OpenIcon(hwndWindow)
            SetForegroundWindow(hwndWindow)
            Exit For
          End If
        Next
      End If

      ' A nonzero handle here means an existing window was activated. End then stops this process
      ' at once, so nothing below runs.
      If hwndWindow <> 0 Then
        End
      End If

      ' The global form reference is assigned only after the single-instance check has passed.
      moF_MDIMain = Me

      'Determine number local decimal point and digit grouping symbols
      'Get a NumberFormatInfo from the current culture.
      Dim formatInfo As New System.Globalization.NumberFormatInfo
      ' The separators are taken from the user's current culture. For example, a culture that
      ' writes 1.234,56 gives "," as gtDecimalPoint and "." as gtGroupSeparator. Other code can
      ' use these globals instead of hard-coded symbols.
      formatInfo = System.Globalization.CultureInfo.GetCultureInfo( _
      System.Globalization.CultureInfo.CurrentCulture.Name).NumberFormat()
      'Display the list of characters used.
      gtDecimalPoint = formatInfo.NumberDecimalSeparator
      gtGroupSeparator = formatInfo.NumberGroupSeparator

      Dim dateformatInfo As New System.Globalization.DateTimeFormatInfo
      ' The date separator is taken from the same current culture, for example "/" or ".", and
      ' stored in gtDateSeparator.
      gtDateSeparator = _
        System.Globalization.CultureInfo.GetCultureInfo( _
          System.Globalization.CultureInfo.CurrentCulture.Name) _
          .DateTimeFormat.DateSeparator

      'Set path constants and get INI
      Dim ops As New C_BuildPaths
      ' Order matters here. The common and primary paths are built first, then the global key
      ' values are read, and BuildDataPaths runs only after that read.
      ops.BuildCommonAppPath()
      ops.BuildPrimaryPaths()
      Try
        ' If reading the global values throws, the fatal error message tells the user that the
        ' program is ending.
        GlobalINIValues.ReadDSKey()
      Catch ex As Exception
        DisplayError("The primary budget space cannot be found. To try and fix, " & _
          "uninstall the program, download a fresh copy of the program and install. " & _
          "If this does not fix the problem, your operating system may be incompatible " & _
          "with this program. " & vbCrLf & vbCrLf & "Ending the program.", "Fatal Error", True)
      End Try
      ops.BuildDataPaths()
      ops = Nothing

      ' If the local INI cannot be read, the process ends silently with End.
      Try
        'Just forcing the program to read the local INI so that combo box
        'selections will be set properly before anything is shown.
        LocalINIValues.ReadINI()
      Catch ex As Exception
        End
      End Try

      SetSpendingMoneyName()

      ' The first-run flag is copied into mbFirstTimeAppIsRun before it is cleared and written
      ' back. Load and Shown therefore still see True for the whole of this first session, while
      ' later launches read False.
      mbFirstTimeAppIsRun = GlobalINIValues.FirstTimeAppHasBeenRun

      If mbFirstTimeAppIsRun Then
        GlobalINIValues.FirstTimeAppHasBeenRun = False
        GlobalINIValues.WriteDSKey()
      End If

      ' compMode selects how the app starts. Development forces evaluation mode and a fixed base
      ' date. Alpha refuses to run once today's date value reaches lastAlphaDate. Live runs
      ' activation and ends if the user cancels it. Any other value exits.
      Select Case compMode
        Case CompileMode.Development
          geAppMode = AppMode.Evaluation
          goCurrentDate.BaseDate = compDate
          MsgBox("*** Development mode ***" & vbCrLf & _
            goCurrentDate.BaseDate.ToShortDateString)
        Case CompileMode.Alpha
          Dim ldtNow As New C_DateMethods
          ' The comparison uses DateVal values, so expiry takes effect from the start of
          ' lastAlphaDate itself: on that day the test is equal, and equal counts as expired.
          If ldtNow.DateVal(Date.Now) >= ldtNow.DateVal(lastAlphaDate) Then
            DisplayError("This application has expired", "Error", False)
            ' Application.Exit only begins shutdown, so Exit Sub is needed to stop the rest of
            ' this handler from running.
            System.Windows.Forms.Application.Exit()
            Exit Sub
          Else
            geAppMode = AppMode.Evaluation
          End If
        Case CompileMode.Live
          Dim loDNA_Initialize As C_DNA_Initialization
          ' The False argument is used for this startup activation. The Enter Activation Code menu
          ' item passes True instead.
          loDNA_Initialize = New C_DNA_Initialization(False)
          If loDNA_Initialize.AppCancelled Then
            End
            Exit Sub
          End If
        Case Else
          System.Windows.Forms.Application.Exit()
          Exit Sub
      End Select

      ' The splash screen is shown modally, with this form as its owner, only when the global
      ' ShowSplashScreen option is set.
      If GlobalINIValues.ShowSplashScreen Then
        Dim loSplashScreen As New F_SplashScreen
        loSplashScreen.ShowDialog(Me)
        'Hack to make sure program form shows at some point
        '(Without this, sometimes the splash screen image hangs around in the background
        '(can be seen on very slow computers))
        loSplashScreen.Refresh()
        loSplashScreen.Dispose()
      End If

    End Sub

#End Region

#Region " MDIMain_KeyDown: Allow user to prepopulate contact info "

    ''' <summary>
    ''' Ctrl+Alt+L fills the contact page with a fixed sample address. It works only while the
    ''' Contacts panel is the current one.
    ''' </summary>
    Private Sub F_MDIMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      If moCurrentPanel = ShownMainPanel.Contacts AndAlso _
        e.Control AndAlso e.Alt AndAlso e.KeyCode = Keys.L Then
        PopulatePage_Contacts("", "test.user@mail.example")
      End If
    End Sub

#End Region

#Region " F_MDIMain_Load "

    ''' <summary>
    ''' The second stage of startup, which runs after HandleCreated. It restores the window, lays
    ''' out the panels and styles the buttons, then makes sure the budget space in
    ''' GlobalINIValues.CurrentDataSetKey exists before opening it with ShowDataSet.
    ''' </summary>
    Private Sub F_MDIMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

      ' Stays True and is compared only against lbFilePathOK below.
      Dim lbHandleAction As Boolean = True

      'Set program name and constant fonts
      SetControlProperties()

      SetActivationControls()

      With LocalINIValues
        ' On first run the window is maximized and the resulting bounds are saved to the local
        ' INI. Later launches then have stored values to restore.
        If mbFirstTimeAppIsRun Then
          WindowState = FormWindowState.Maximized
          .MeTop = Me.Top
          .MeLeft = Me.Left
          .MeWidth = Me.Width
          .MeHeight = Me.Height
          .WriteINI()

        ' A saved negative position, such as MeLeft = -5, is not restored. The window is maximized
        ' instead, and the saved size and state are ignored.
        ElseIf .MeTop < 0 OrElse _
          .MeLeft < 0 Then
          WindowState = FormWindowState.Maximized

        Else
          ' Otherwise the saved bounds are applied first and then the saved window state.
          Me.Top = .MeTop
          Me.Left = .MeLeft
          Me.Height = .MeHeight
          Me.Width = .MeWidth
          WindowState = .MeWindowstate

        End If
      End With

      'Dock would have started many of these items along the left side
      pnlBalanceSheet.Dock = DockStyle.Fill
      ' Panels docked Right with a width of 0 start collapsed. The Fill panels take the remaining
      ' client area.
      pnlBills.Dock = DockStyle.Right
      pnlBills.Width = 0
      pnlContacts.Dock = DockStyle.Fill
      pnlCreditCards.Dock = DockStyle.Right
      pnlCreditCards.Width = 0
      pnlDTIRatio.Dock = DockStyle.Fill
      pnlCheckingAccount.Dock = DockStyle.Right
      pnlCheckingAccount.Width = 0
      pnlIncome.Dock = DockStyle.Right
      pnlIncome.Width = 0
      pnlAllowance.Dock = DockStyle.Right
      pnlAllowance.Width = 0
      ' The allowance panel title uses the name set by SetSpendingMoneyName during HandleCreated.
      lblAllowance_Title.Text = gtSpendingMoneyName
      pnlLookAhead.Dock = DockStyle.Fill
      pnlSaving.Dock = DockStyle.Right
      pnlSaving.Width = 0
      pnlSinkingFund.Dock = DockStyle.Right
      pnlSinkingFund.Width = 0
      pnlCalculators.Dock = DockStyle.Fill
      pnlSupport.Dock = DockStyle.Fill

      ' Every panel switch in this file works the same way: the wanted panel is written to
      ' moCurrentPanel, then ShowCurrentPanel is called with Allowance and two empty strings. Here
      ' the projection panel is shown first.
      moCurrentPanel = ShownMainPanel.Projection
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

      Dim loRound As New C_RoundCorners
      ' Every menu and sub-menu button gets the same corner radius of 5.
      loRound.RoundCornersControl(btnBudgetSpaces, 5)
      loRound.RoundCornersControl(btnContacts, 5)
      loRound.RoundCornersControl(btnCalculators, 5)
      loRound.RoundCornersControl(btnCalendar, 5)
      loRound.RoundCornersControl(btnSupport, 5)

      loRound.RoundCornersControl(btnBudget_CheckingAcct, 5)
      loRound.RoundCornersControl(btnBudget_Income, 5)
      loRound.RoundCornersControl(btnBudget_Allowance, 5)
      loRound.RoundCornersControl(btnBudget_Bills, 5)
      loRound.RoundCornersControl(btnBudget_CreditCards, 5)
      loRound.RoundCornersControl(btnBudget_SinkingFunds, 5)
      loRound.RoundCornersControl(btnBudget_Savings, 5)

      loRound.RoundCornersControl(btnCalculators_Income, 5)
      loRound.RoundCornersControl(btnCalculators_Saving, 5)
      loRound.RoundCornersControl(btnCalculators_Debt, 5)
      loRound.RoundCornersControl(btnCalculators_Links, 5)

      loRound.RoundCornersControl(btnSupport_GettingStarted, 5)
      loRound.RoundCornersControl(btnSupport_OnlineHelp, 5)
      loRound.RoundCornersControl(btnSupport_Tutorials, 5)
      loRound.RoundCornersControl(btnSupport_TechSupport, 5)

      '---START OF CODE TO SET MDI LOCATION OF CalculatorS----------------------------------
      Dim liLeft As Integer = grpCalculators_Income.Left
      ' The other three calculator groups are moved to the income group's top-left corner, so all
      ' four occupy one spot on the panel.
      Dim liTop As Integer = grpCalculators_Income.Top

      grpCalculators_Saving.Left = liLeft
      grpCalculators_Saving.Top = liTop

      grpCalculators_Debt.Left = liLeft
      grpCalculators_Debt.Top = liTop

      grpCalculators_Links.Left = liLeft
      grpCalculators_Links.Top = liTop
      '---END OF CODE TO SET MDI LOCATION OF CalculatorS------------------------------------

      Dim loDataSets As New C_DataSets(gtApp_Data_Set_Path)
      Dim loWorkingDataSet As C_DataSet

      ' On first run, a negative result from Item("1") means there is no entry keyed "1". A
      ' "Primary" entry pointing at the common path is then created, saved and initialized.
      If mbFirstTimeAppIsRun AndAlso loDataSets.Item("1") < 0 Then

        'Create a data set file showing original budget space
        loWorkingDataSet = New C_DataSet
        loWorkingDataSet.Key = "1"
        loWorkingDataSet.Name = "Primary"
        loWorkingDataSet.Path = gtApp_Common_Path
        loDataSets.Add(loWorkingDataSet, True)
        loDataSets.Save()
        InitializeDataSet()

      End If

      'Check that the data paths exit for the budget space to be openned
      'NOTE: gtApp_Data_Set_Path has been set in SetControlProperties
      loWorkingDataSet = loDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)
      Dim lbFilePathOK As Boolean = True
      If loWorkingDataSet Is Nothing Then
        lbFilePathOK = False
      Else
        If Not Directory.Exists(loWorkingDataSet.Path) Then
          lbFilePathOK = False
        End If
      End If

      Dim loMsg As New C_StringBuilder

      'NOTE: GlobalINI.CurrentDataSetKey is set in SetControlProperties

      If Not lbFilePathOK Then
        ' When the missing space is the primary one, "1", the user is warned that all data will be
        ' reset. If the user declines, the fatal error path is taken. Otherwise stray XML files
        ' are removed from the common folder, the list is emptied and a fresh Primary entry is
        ' created.
        If GlobalINIValues.CurrentDataSetKey = "1" Then
          loMsg.Clear()
          loMsg.AppendString("Data files have been corrupted. To correct, the")
          loMsg.AppendString(vbCrLf)
          loMsg.AppendString("program will be reset to the initial setup with")
          loMsg.AppendString(vbCrLf)
          loMsg.AppendString("only the Primary account which will have to be")
          loMsg.AppendString(vbCrLf)
          loMsg.AppendString("restored from the latest backup")

          ' The extra paragraph is added only when other budget spaces are listed besides the
          ' primary one.
          If loDataSets.Items.Count > 1 Then
            loMsg.AppendString(vbCrLf)
            loMsg.AppendString(vbCrLf)
            loMsg.AppendString("All other budget spaces will have to be added and")
            loMsg.AppendString(vbCrLf)
            loMsg.AppendString("restored from backups")
          End If

          If Not UserIsSerious(loMsg.FullText, "Error", True, True) Then
            DisplayError("Ending the program", "Fatal Error", True)
          End If

          Dim loFileCheck As New C_Check_For_Data_Set_File

          'Delete the files in Common files. These are no longer needed and
          'should not be in the common folder
          Dim loDirectoryInfo As New System.IO.DirectoryInfo(gtApp_Common_Path)
          Dim lsFileName As String
          ' Only XML files that are not data set files are candidates for deletion. A name is
          ' lowercased before matching, so "IncComp_Memos.xml" becomes "inccomp_memos.xml",
          ' contains "memos" and is kept.
          For Each loFileInfo As System.IO.FileInfo In loDirectoryInfo.GetFiles("*.xml")
            If Not loFileCheck.IsDataSetFile(loFileInfo.Name, False) Then
              lsFileName = loFileInfo.Name.ToLower
              'Use CONTAINS here for IncComp (not using RIGHT(4) because there just
              'might be a number in it for this copy
              If Not lsFileName.Contains("memos") AndAlso _
                  Not lsFileName.Contains("descriptions") AndAlso _
                  Not lsFileName.Contains("inccomp_contacts.xml") _
                  Then
                System.IO.File.Delete(loFileInfo.FullName)
              End If
            End If
          Next
          loFileCheck = Nothing

          'Remove all the files for each of the accounts
          loDataSets.Items.RemoveRange(0, loDataSets.Items.Count)

          'Setup primary account paths
          loWorkingDataSet = New C_DataSet
          loWorkingDataSet.Key = "1"
          loWorkingDataSet.Name = "Primary"
          loWorkingDataSet.Path = gtApp_Common_Path
          loDataSets.Add(loWorkingDataSet, True)
          loDataSets.Save()
          InitializeDataSet()

        Else
          ' When a non-primary space is missing, it is cleared and reported. Its entry is then
          ' removed from the data set file.
          ClearDataSet()

          DisplayError("The last open budget space was not found" & vbCrLf & vbCrLf & _
                       "Opening the primary budget space", "Error", False)
          'Remove key folder from dataset file and re-save
          '=================================================
          Try
            ' When loWorkingDataSet is Nothing, reading its Key throws. That exception is
            ' swallowed by the empty Catch, and the code falls through to the switch to the
            ' primary space.
            loDataSets.RemoveByKey(loWorkingDataSet.Key)
            loDataSets.Save()
          Catch ex As Exception

          End Try

          'Set current key to Primary acct
          '=================================================
          GlobalINIValues.CurrentDataSetKey = "1"
          ' The current key is written back as "1" so that the next launch opens the primary
          ' space.
          GlobalINIValues.WriteDSKey()

          'Set global path variables to primary account
          '=================================================
          loWorkingDataSet = loDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)
          Dim loPaths As C_BuildPaths
          loPaths = New C_BuildPaths
          loPaths.BuildDataPaths()

        End If

      ElseIf lbFilePathOK = lbHandleAction Then

      End If

      loDataSets = Nothing

      ' loWorkingDataSet is used here whatever branch was taken above, so it must refer to an
      ' existing entry at this point.
      ShowDataSet(loWorkingDataSet.Name, loWorkingDataSet.CheckingAccount)

      loWorkingDataSet = Nothing

      SetProjectionStatus()

      'Needed to after dataset has been set to the orginally held budget space
      PopulateFavContacts()

      'Set last date of checking account
      Dim ldtNow2 As New C_DateMethods
      ' maStatementDate starts as today's date value.
      maStatementDate = ldtNow2.DateVal(Date.Now)
      '---------------------------------------------

    End Sub

#End Region

#Region " F_MDIMain_Shown "

    ''' <summary>
    ''' The last stage of startup, which runs once the window is first displayed. Per-day work is
    ''' keyed on LastRunDate, so the expiration notice and the automatic update check happen at most
    ''' on the first launch of each day.
    ''' </summary>
    Private Sub F_MDIMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

      Dim ldtNow As New C_DateMethods
      Dim lbUpdateLastRunDate As Boolean = False

      ' The dates are compared by DateVal, so launching again later the same day leaves
      ' lbUpdateLastRunDate False.
      If ldtNow.DateVal(GlobalINIValues.LastRunDate) < ldtNow.DateVal(Date.Now) Then
        GlobalINIValues.LastRunDate = Date.Now
        GlobalINIValues.WriteDSKey()
        lbUpdateLastRunDate = True
      End If

      ' The expiration date is shown only in evaluation mode, on the first launch of a day, and
      ' never during the first-ever run.
      If lbUpdateLastRunDate AndAlso _
        geAppMode = AppMode.Evaluation AndAlso _
        Not mbFirstTimeAppIsRun Then
        Dim loDNA_Codes As New C_DNA_Codes
        DisplayExpirationDate(loDNA_Codes.ExpirationDate)
      End If

      ' Clearing mbLoadingForm marks the end of form loading.
      mbLoadingForm = False

      If LocalINIValues.StartAtBottom Then
        ' Items(Count - 1) needs at least one projection row to exist at this point.
        lvwProjection_Projection.Items(lvwProjection_Projection.Items.Count - 1).EnsureVisible()
      End If

      ' Setting SelectedIndex to 0 selects the first entry in each contact combo, so each combo
      ' needs at least one item.
      cmbContacts_Contacts.SelectedIndex = 0
      cmbContacts_BillInfo.SelectedIndex = 0
      cmbContacts_CCInfo.SelectedIndex = 0

      SetOldInfoDeleteMsg()

      'This makes the main screen visible
      Me.Opacity = 100

      ' A first run opens the introductory help. On other runs the name of the open budget space
      ' is announced, but only if that option is on and more than one space exists.
      If mbFirstTimeAppIsRun Then
        DisplayHelp("detailed_start_intro")
      Else
        'Notify user which budget space opens
        Dim loDataSets As New C_DataSets(gtApp_Data_Set_Path)
        If GlobalINIValues.ShowOpenDataSetAtStartup AndAlso _
          loDataSets.Count > 1 Then
          MessageBox.Show("The " & gtCurrentDataSetName & _
            " budget space is open", "Open Budget Space", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
      End If

      'In case the window opens really slowly, the calculations are done, so
      'we will wait until the window has actually opened before we start
      'calculating anything for it.
      Application.DoEvents()

      ' AutoDeposit runs only after DoEvents has let the window finish painting, as the note above
      ' explains.
      AutoDeposit()

      'Auto check for update
      If Not mbFirstTimeAppIsRun AndAlso _
          lbUpdateLastRunDate AndAlso _
          GlobalINIValues.AutoCheckForUpdates AndAlso _
          ldtNow.DateVal(GlobalINIValues.LastCheckForUpdate) < ldtNow.DateVal(Date.Now) _
          Then
        Application.DoEvents()
        GlobalINIValues.LastCheckForUpdate = Date.Now()
        GlobalINIValues.WriteDSKey()
        Dim loUpdates As New C_Updates(Application.StartupPath, "A Real Budget")
        loUpdates.CheckForUpdateSilent()
      End If
      '---------------------------------------------

    End Sub

#End Region

#Region " MenuBar "

#Region " MenuBar: Buy Activation Code_Click "

    ''' <summary>
    ''' Opens the purchase page for an activation code in a browser through OpenWebsite.
    ''' </summary>
    Private Sub lblMenuBar_BuyActivationCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMenuBar_BuyActivationCode.Click
      OpenWebsite("https://sites.fastspring.com/budgetvendor/product/arealbudget")
    End Sub

#End Region

#Region " MenuBar: Enter Activation Code_Click "

    Private Sub lblMenuBar_EnterActivationCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMenuBar_EnterActivationCode.Click
      ' Runs activation with True, unlike the startup call with False. The activation controls are
      ' refreshed only if the user did not cancel, while the current panel is redisplayed either
      ' way.
      Dim loInitialize As New C_DNA_Initialization(True)

      If Not loInitialize.AppCancelled Then
        SetActivationControls()
      End If
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End Sub

#End Region

#Region " MenuBar: Check For Update_Click "

    Private Sub lblMenuBar_CheckForUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMenuBar_CheckForUpdate.Click

      Dim loUpdates As New C_Updates(Application.StartupPath, "A Real Budget")
      ' The same updater as the daily automatic check, but CheckForUpdateNow is called instead of
      ' CheckForUpdateSilent.
      loUpdates.CheckForUpdateNow()

    End Sub

#End Region

#Region " MenuBar: Options_Click "

    Private Sub lblMenuBar_Options_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMenuBar_Options.Click
      ' The reminder setting is saved before ShowOptions. A change made in the dialog can then be
      ' acted on: turning it on runs UpdateCreditCardBalance, and turning it off hides the adjust
      ' label. No change does nothing.
      Dim lbOldAdjustOption As Boolean = LocalINIValues.ShowAdjustReminder
      lvwProjection_Projection.Focus()
      ShowOptions()
      If LocalINIValues.ShowAdjustReminder <> lbOldAdjustOption Then
        If LocalINIValues.ShowAdjustReminder Then
          UpdateCreditCardBalance()
        Else
          lblProjection_Adjust.Visible = False
        End If
      End If
    End Sub

#End Region

#Region " MenuBar: About_Click "

    Private Sub lblMenuBar_About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMenuBar_About.Click
      Dim loAbout As New F_About
      ' Every modal dialog in this file is bracketed the same way: a C_GreyOutForm is created
      ' before the dialog is shown, and a C_ClearForm on this form follows it.
      Dim loGreyOutForm As New C_GreyOutForm(Me)
      loAbout.ShowDialog(Me)
      Dim loClearForm As New C_ClearForm(Me)
      lvwProjection_Projection.Focus()
    End Sub

#End Region

#Region " picLeft_Arrow_Click "

    Private Sub picLeft_Arrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLeft_Arrow.Click
      ' The left arrow calls SetLeftPanel with True, and the right arrows below call it with
      ' False.
      SetLeftPanel(True)
    End Sub

#End Region

#End Region

#Region " BudgetSpaces "

#Region " Menu Button: btnBudgetSpaces_Click "

    ''' <summary>
    ''' Budget spaces are always edited from the projection panel, so that panel is forced first and
    ''' the sliders are hidden. Afterwards the projection status and favourite contacts are
    ''' refreshed for whichever space is now open.
    ''' </summary>
    Private Sub btnBudget_EditBudgetSpace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBudgetSpaces.Click
      lvwProjection_Projection.Focus()
      If moCurrentPanel <> ShownMainPanel.Projection Then
        moCurrentPanel = ShownMainPanel.Projection
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      End If
      'Need to hide all the sliders (the user may click in another box)
      HideSliders()
      EditDataSets()
      SetProjectionStatus()

      'Needed to after dataset has been set to the orginally held budget space
      PopulateFavContacts()
    End Sub

#End Region

#End Region

#Region " Contacts "

#Region " MenuBar: Contacts_Click "

    Private Sub btnContacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContacts.Click
      ' Nothing happens if the contacts panel is already the current one.
      If moCurrentPanel <> ShownMainPanel.Contacts Then
        moCurrentPanel = ShownMainPanel.Contacts
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      End If

    End Sub

#End Region

#End Region

#Region " Calculators "

#Region " Menu Button: btnCalculators_Click "

    Private Sub btnCalculators_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalculators.Click
      ' Nothing happens if the tools panel is already the current one.
      If moCurrentPanel <> ShownMainPanel.Tools Then
        moCurrentPanel = ShownMainPanel.Tools
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      End If
    End Sub

#End Region

#End Region

#Region " Calendar "

#Region " MenuBar: Calendar_Click "

    Private Sub btnCalendar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalendar.Click
      ' Focus goes back to the projection list after the calendar call returns.
      OpenReferenceCalendar(Me)
      lvwProjection_Projection.Focus()
    End Sub

#End Region

#End Region

#Region " Support "

#Region " MenuBar: Support_Click "

    'Note: Doesn't finish loading until a child form is opened
    '      so that comboboxes run load events

    Private Sub btnSupport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSupport.Click
      ' Nothing happens if the support panel is already the current one.
      If moCurrentPanel <> ShownMainPanel.Support Then
        moCurrentPanel = ShownMainPanel.Support
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      End If
    End Sub

#End Region

#End Region

#Region " lvwFavContacts_Click "

    Private Sub lvwFavContacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFavContacts.Click
      ' Clicking with no selection does nothing. Otherwise the first selected item's Tag is passed
      ' to DisplayContact as a string.
      If lvwFavContacts.SelectedItems.Count > 0 Then
        DisplayContact(lvwFavContacts.SelectedItems(0).Tag.ToString)
      End If
    End Sub

#End Region

    Private Sub lvwFavContacts_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFavContacts.Resize
      Dim loListview As New C_Listview
      ' Column 0 is resized every time the list changes size.
      loListview.ResizeColumn(lvwFavContacts, 0)
    End Sub

    ''' <summary>
    ''' One handler serves the right arrow on each main panel, so all of them collapse the left
    ''' panel the same way.
    ''' </summary>
    Private Sub picProjection_RightArrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles picProjection_RightArrow.Click, picCalculators_RightArrow.Click, _
        picContacts_RightArrow.Click, _
        picBalSht_RightArrow.Click, picDTI_RightArrow.Click, _
        picSupport_RightArrow.Click
      SetLeftPanel(False)
    End Sub

#Region " mnuProjection_BudgetSpace_DropDownOpening "

    ''' <summary>
    ''' Runs before the menu opens and sets which import items are enabled. The path is looked up by
    ''' matching gtCurrentDataSetName against the listed budget spaces. If no name matches, lsPath
    ''' stays empty and the file check runs against that empty path.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_Sep4.DropDownOpening
      'Disable import of budget items if categories file already set up.
      Dim lsPath As String = String.Empty
      Dim loDataSets As New C_DataSets(gtApp_Data_Set_Path)
      For Each loDataSet As C_DataSet In loDataSets.Items
        If loDataSet.Name = gtCurrentDataSetName Then
          lsPath = loDataSet.Path
          Exit For
        End If
      Next

      Dim loBuildPaths As New C_BuildPaths
      ' Outgo category import is enabled only when the open space has no categories file yet.
      If File.Exists(loBuildPaths.BuildOnePath("IncComp_outgo_categories.xml", lsPath)) Then
        mnuProjection_BudgetSpace_OutgoCat_Import.Enabled = False
      Else
        mnuProjection_BudgetSpace_OutgoCat_Import.Enabled = True
      End If

      Dim loHolidays As New C_Holidays(gtApp_Holiday_Events_Path)
      ' Holiday import and download are both disabled once the open space's holiday list holds any
      ' item.
      If loHolidays.Items.Count > 0 Then
        mnuProjection_BudgetSpace_Holidays_Import.Enabled = False
        mnuProjection_BudgetSpace_Holidays_Download.Enabled = False
      Else
        mnuProjection_BudgetSpace_Holidays_Import.Enabled = True
        mnuProjection_BudgetSpace_Holidays_Download.Enabled = True
      End If

    End Sub

#End Region

#Region " Edit (Home menu -> Budget space -> Holidays) "

    Private Sub mnuProjection_BudgetSpace_Holidays_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_Holidays_Edit.Click
      EditHolidays()
    End Sub

#End Region

#Region " Import Holiday File (F_MDIMain home menu -> Budget space -> Holidays) "

    ''' <summary>
    ''' Copies the holiday file from another budget space, chosen in F_List by its Tag path, over
    ''' the open space's file. The user must confirm first. ClearIt runs on every exit path, and the
    ''' holiday editor opens only after a successful copy.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_Holidays_Import_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_Holidays_Import.Click

      Dim lbHandleAction As Boolean = True

      Dim loFList As New F_List
      loFList.TypeOfList = F_List.ListType.DataSets
      loFList.TypeOfImport = F_List.ImportType.Holidays

      Dim lbHolidaysImported As Boolean = False

      Dim loGreyOutForm As New C_GreyOutForm(Me)
      Dim loClearForm As New C_ClearForm

      If loFList.ShowDialog = DialogResult.OK Then

        Dim loBuildPaths As New C_BuildPaths
        Dim lsPath As String = loBuildPaths.BuildOnePath("IncComp_holidays.xml", _
            loFList.lvwList.SelectedItems(0).Tag)

        Dim lbHolidayFileFound As Boolean = File.Exists(lsPath)

        If lbHolidayFileFound Then
          If lbHolidayFileFound = lbHandleAction Then
            Dim loMsg As New C_StringBuilder
            loMsg.AppendString("The holiday file in the open budget space will be imported ")
            loMsg.AppendString("from the holiday file in the ")
            loMsg.AppendString(loFList.lvwList.SelectedItems(0).Text)
            loMsg.AppendString(" budget space")
            If UserIsSerious(Me, loMsg.FullText, "Serious?", True, True) Then
              Try
                ' The open space's file is deleted before the copy, because File.Copy without
                ' overwrite throws when the target exists. If the copy fails, the error is shown
                ' and the handler returns after ClearIt.
                File.Delete(gtApp_Holiday_Events_Path)
                File.Copy(lsPath, gtApp_Holiday_Events_Path)
                lbHolidaysImported = True
              Catch ex As Exception
                DisplayError("Import of holiday file failed (" & ex.Message & ")", "Error", False)
                loClearForm.ClearIt(Me)
                Exit Sub
              End Try
            End If
            loMsg = Nothing
          End If
        Else
          ' Reached when the chosen budget space has no holiday file. Nothing is changed.
          DisplayError("The selected holiday file not found", "Error", False)
        End If

      End If

      loClearForm.ClearIt(Me)

      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

      'Show new items
      If lbHolidaysImported Then
        EditHolidays()
      End If

    End Sub

#End Region

#Region " Download Holidays (Home menu -> Budget space -> Holidays) "

    ''' <summary>
    ''' Replaces the open space's holiday file with a predefined file. The selected item's Tag is
    ''' the file name and its Text is the label shown to the user. The file is fetched only after
    ''' the user confirms.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_Holidays_Download_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_Holidays_Download.Click

      Dim loFList As New F_List
      loFList.TypeOfList = F_List.ListType.HolidayDownloadFiles
      loFList.TypeOfImport = F_List.ImportType.HolidayDownload

      Dim lbHolidaysImported As Boolean = False

      Dim loGreyOutForm As New C_GreyOutForm(Me)
      Dim loClearForm As New C_ClearForm

      If loFList.ShowDialog() = DialogResult.OK Then

        Dim lsNationality As Object = loFList.lvwList.SelectedItems(0).Tag
        Dim lsCulture As String = loFList.lvwList.SelectedItems(0).Text

        Dim loMsg As New C_StringBuilder
        loMsg.AppendString("The holiday file in the open budget space will be set to ")
        loMsg.AppendString("the predefined holiday file for ")
        loMsg.AppendString(lsCulture)

        If UserIsSerious(Me, loMsg.FullText, "Serious?", True, True) Then
          Try
            File.Delete(gtApp_Holiday_Events_Path)
            ' The base address comes from the ARB_HOLIDAY_FILES_URL environment variable when it
            ' is set, or the built-in default when it is not, and the Tag is appended to it. The
            ' old file is deleted first. If the download fails, the error is shown and the handler
            ' returns after ClearIt.
            My.Computer.Network.DownloadFile( _
                If(Environment.GetEnvironmentVariable("ARB_HOLIDAY_FILES_URL"), "https://www.budgetvendor.example/holiday_files/") & _
                  lsNationality, _
                  gtApp_Holiday_Events_Path)
            lbHolidaysImported = True
          Catch ex As Exception
            DisplayError("Unable to download holiday file" & vbCrLf & vbCrLf & _
                ex.Message, "Error", False)
            loClearForm.ClearIt(Me)
            Exit Sub
          End Try
        End If
        loMsg = Nothing

      End If

      loClearForm.ClearIt(Me)

      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

      'Show new items
      If lbHolidaysImported Then
        EditHolidays()
      End If

    End Sub

#End Region

#Region " Edit (Home menu -> Budget space -> Outgo categories) "

    Private Sub mnuProjection_BudgetSpace_OutgoCat_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_OutgoCat_Edit.Click
      ' The False argument passed to EditOutgoCategories is the same one used after an import. The
      ' current panel is redisplayed after editing.
      EditOutgoCategories(False)
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End Sub

#End Region

#Region " Import Outgo Categories (F_MDIMain home menu -> Budget space -> Outgo categories) "

    ''' <summary>
    ''' Works like the holiday import but for the outgo categories file. This item is only enabled
    ''' when the open space has no categories file yet, and a successful copy opens the category
    ''' editor.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_OutgoCat_Import_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_OutgoCat_Import.Click

      Dim lbHandleAction As Boolean = True

      Dim loFList As New F_List
      loFList.TypeOfList = F_List.ListType.DataSets
      loFList.TypeOfImport = F_List.ImportType.OutgoCategories


      Dim lbOutgoCatImported As Boolean = False

      Dim loGreyOutForm As New C_GreyOutForm(Me)
      Dim loClearForm As New C_ClearForm

      If loFList.ShowDialog = DialogResult.OK Then

        Dim loBuildPaths As New C_BuildPaths
        Dim lsPath As String = loBuildPaths.BuildOnePath("IncComp_outgo_categories.xml", _
            loFList.lvwList.SelectedItems(0).Tag)

        Dim lbOutgoCatFileFound As Boolean = File.Exists(lsPath)

        If lbOutgoCatFileFound Then
          If lbOutgoCatFileFound = lbHandleAction Then
            Dim loMsg As New C_StringBuilder
            loMsg.AppendString("The outgo category file in the open budget space will be imported ")
            loMsg.AppendString("from the outgo category file in the ")
            loMsg.AppendString(loFList.lvwList.SelectedItems(0).Text)
            loMsg.AppendString(" budget space")
            If UserIsSerious(Me, loMsg.FullText, "Serious?", True, True) Then
              Try
                ' Delete runs before Copy for the same reason as in the holiday import. A failure
                ' is reported and ends the handler after ClearIt.
                File.Delete(gtApp_Outgo_Categories_Path)
                File.Copy(lsPath, gtApp_Outgo_Categories_Path)
                lbOutgoCatImported = True
              Catch ex As Exception
                DisplayError("Import of outgo categories file failed (" & ex.Message & ")", "Error", False)
                loClearForm.ClearIt(Me)
                Exit Sub
              End Try
            End If
            loMsg = Nothing
          End If
        Else
          DisplayError("The selected outgo categories file not found", "Error", False)
        End If

      End If

      loClearForm.ClearIt(Me)

      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

      'Show new items
      If lbOutgoCatImported Then
        EditOutgoCategories(False)
      End If

    End Sub

#End Region

#Region " Edit Desc (F_MDIMain home menu -> Budget space -> Auto fill) "

    ''' <summary>
    ''' Opens the auto-fill list dialog for descriptions. The memo handler below differs only in the
    ''' list type it sets.
    ''' </summary>
    Private Sub mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_AutoFillLists_DeleteDesc.Click

      Dim lfAutoFill As New F_Auto_Fill_List
      lfAutoFill.TypeOfList = ListType.Descriptions

      Dim loGreyOutForm As New C_GreyOutForm(Me)
      lfAutoFill.ShowDialog(Me)

      Dim loClearForm As New C_ClearForm(Me)

    End Sub

#End Region

#Region "Edit Memos (F_MDIMain home menu -> Budget space -> Auto fill) "

    Private Sub mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_AutoFillLists_DeleteMemos.Click

      Dim lfAutoFill As New F_Auto_Fill_List
      lfAutoFill.TypeOfList = ListType.Memos

      Dim loGreyOutForm As New C_GreyOutForm(Me)
      lfAutoFill.ShowDialog(Me)

      Dim loClearForm As New C_ClearForm(Me)

    End Sub

#End Region

#Region " Show DTI (F_MDIMain home menu -> Budget space)"

    Private Sub mnuProjection_BudgetSpace_DTI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_DTI.Click
      ' The DTI panel is shown and focus returned only when it is not already current.
      If moCurrentPanel <> ShownMainPanel.DTIRatio Then
        moCurrentPanel = ShownMainPanel.DTIRatio
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        lvwProjection_Projection.Focus()
      End If
    End Sub

#End Region

#Region "Show NetWorth (F-MDIMain home menu -> Budget space)"

    Private Sub mnuProjection_BudgetSpace_NetWorth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_NetWorth.Click
      ' Like the DTI item, but for the balance sheet panel.
      If moCurrentPanel <> ShownMainPanel.BalanceSheet Then
        moCurrentPanel = ShownMainPanel.BalanceSheet
        ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        lvwProjection_Projection.Focus()
      End If
    End Sub

#End Region

#Region " Backup (F_MDIMain home menu -> Budget space) "

    Private Sub mnuProjection_BudgetSpace_Backup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProjection_BudgetSpace_Backup.Click

      Dim loGreyOutForm As New C_GreyOutForm(Me)
      ' TakeABackup is called with False while the form is greyed out, and focus returns to the
      ' projection list afterwards.
      TakeABackup(False)
      Dim loClearForm As New C_ClearForm(Me)
      lvwProjection_Projection.Focus()

    End Sub

#End Region

  End Class
