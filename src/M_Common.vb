' Shared state and helpers for the whole application. The public fields hold the current data-set
' key, the resolved file paths, culture separators and INI settings, and most helpers read them
' instead of taking parameters, so these fields must be filled before the helpers run. The combo
' box helpers work as a set: AddComboboxItem stores C_ComboboxItemWithTag objects, the Populate
' methods fill boxes through it, and the Select and ComboboxItemTag methods cast items back to
' that type. The dialog helpers (DisplayError, UserIsSerious, KeepChangedData, BackupPathOK,
' BrowseForFolder) are combined by flows such as TakeABackup and OpenWebsite.
Imports Microsoft.Win32
Imports System.IO

Public Module M_Common
#Region " M_Common module-wide variables "
    ''' <summary>
    ''' INI settings for this machine; GetPrintParameters reads and writes PrintCenterHeading and
    ''' LinkOption drives OpenWebsite.
    ''' </summary>
    Public LocalINIValues As S_Local_INI
    ''' <summary>
    ''' INI settings shared by data sets; TakeABackup reads CurrentDataSetKey from it to find the
    ''' data set to back up.
    ''' </summary>
    Public GlobalINIValues As S_Global_INI
    Public gtSpendingMoneyName As String
    Public moF_MDIMain As F_MDIMain

#End Region

#Region " M_Common global scope variables "
    ''' <summary>
    ''' Starts in Evaluation mode until something sets another mode.
    ''' </summary>
    Public geAppMode As M_Enums.AppMode = M_Enums.AppMode.Evaluation
    Public goCurrentDate As New C_Date
    Public goProjectionBaseDate As New C_Date
    Public gtOldInfoDeleteMsg As String = String.Empty
    ''' <summary>
    ''' Every gtApp_ path below starts empty, and the helpers that build a collection from one of
    ''' them (C_Bills, C_Incomes, C_Credit_Cards and so on) depend on it being set first.
    ''' </summary>
    Public gtApp_Balance_Sheet_Path As String = String.Empty
    Public gtApp_DTIRatio_Path As String = String.Empty
    Public gtApp_Bills_Path As String = String.Empty
    Public gtApp_CC_Path As String = String.Empty
    Public gtApp_CDM_Path As String = String.Empty
    Public gtApp_Common_Path As String = String.Empty
    Public gtApp_Contacts_Path As String = String.Empty
    Public gtApp_Credit_Card_Path As String = String.Empty
    ''' <summary>
    ''' PaymentsPath appends a file name straight onto this folder, and PaymentsFileDate skips its
    ''' length, so both expect it to end with a path separator.
    ''' </summary>
    Public gtApp_Data_Folder As String = String.Empty
    Public gtApp_Data_Set_Path As String = String.Empty
    Public gtApp_Descriptions_Path As String = String.Empty
    Public gtApp_DS_Key_Path As String = String.Empty
    Public gtApp_Holiday_Events_Path As String = String.Empty
    Public gtApp_Incomes_Path As String = String.Empty
    Public gtApp_INI_Path As String = String.Empty
    Public gtApp_Ledgers_Path As String = String.Empty
    Public gtApp_Memos_Path As String = String.Empty
    Public gtApp_NetWorth_History_Path As String = String.Empty
    Public gtApp_Transaction_Register_Path As String = String.Empty
    Public gtApp_Outgo_Categories_Path As String = String.Empty
    Public gtApp_Pay_Bills_CC_Path As String = String.Empty
    Public gtApp_Savings_Path As String = String.Empty
    Public gtApp_Spending_Money_Path As String = String.Empty
    Public gtApp_Special_Focus_Path As String = String.Empty
    Public gtApp_User_Checked_Items_Path As String = String.Empty
    Public gtApp_User_Guide_Path As String = String.Empty
    Public gtAPP_Weekly_Schedule_Path As String = String.Empty
    ''' <summary>
    ''' Set when the balance sheet has been edited; UpdateLastBalanceSheet writes a history record
    ''' only while this is True and then clears it.
    ''' </summary>
    Public gbUpdatedBalanceSheet As Boolean = False
    ''' <summary>
    ''' Starting width of the get-started panel, in pixels.
    ''' </summary>
    Public giGetStartedPanelWidth As Integer = 200
    Public grAltLedgerLines As Color = Color.LightGray
    Public grChecked As Color = Color.Red
    Public gtCurrentDataSetName As String = String.Empty ' this is used to name the zip backup file
    ''' <summary>
    ''' Defaults to the primary data set's key until another data set is chosen.
    ''' </summary>
    Public gtCurrentDataSetKey As String = M_Common.strPRIMARY_DATA_SET_KEY
    Public gtDateSeparator As String = String.Empty
    Public gtDecimalPoint As String = String.Empty
    ''' <summary>
    ''' MoneyFormat strips this separator from its output, so it should hold the culture's group
    ''' separator before MoneyFormat is called with NoSeparators; String.Replace does not accept an
    ''' empty search string.
    ''' </summary>
    Public gtGroupSeparator As String = String.Empty
    Public gtPreparedWith As String = "Prepared with A Real Budget" ' identifies the app used to make all csv and txt exports
#End Region

#Region " Constants "
    ' Do not assign an application specific value to the following 4
    Public strCHECK_REGISTER As String = "Check Register"
    ''' <summary>
    ''' This key and the two keys below identify fixed built-in entries and are kept distinct from
    ''' each other.
    ''' </summary>
    Public strNON_CHECK_REGISTER_KEY As String = "2"
    Public strCUSHION As String = "Unallocated"
    Public strCUSHION_LEDGER As String = "Unallocated Ledger"
    Public strCUSHION_KEY As String = "0"

    ''' <summary>
    ''' Folder name shared by several programs, not only this one.
    ''' </summary>
    Public Const strCOMMON_APP_FOLDER As String = "welsaTia" ' used on all programs
    Public strSPENDING_MONEY As String = "Allowance"
    Public strSPENDING_MONEY_KEY As String = "1"
    Public Const str2GS_BUY_PAGE As String = "https://sites.fastspring.com/welsatia/product/arealbudget"
    Friend Const str2GS_HELP As String = "https://www.welsatia.com/arb_ug"
    Friend Const str2GS_HOLIDAY_DOWNLOAD_LIST As String = "Holiday_file_list.txt"
    Friend Const str2GS_HOLIDAY_DOWNLOAD_PATH As String = "https://www.welsatia.com/holiday_files/"
    Friend Const str2GS_TECH_SUPPORT As String = "techsupport@welsatia.com"
    Public Const str2GS_TUTORIALS As String = "https://www.welsatia.com/arb_tuts"
    Public Const str2GS_WEBSITE As String = "https://www.welsatia.com"
    Public Const str0 As String = "0"
    Public Const strALL_FILES As String = "*.*"
    Public Const strAMORTIZED As String = "(Amortized)"
    Public Const strAMPERSAND As String = "&"
    Public Const strAPP_DATA_SET_FILENAME As String = "IncComp_data_sets.xml"
    Public Const strAPP_NAME As String = "IncComp"
    Public Const strAPP_BALANCE_SHEET_ROWS As String = "IncComp_BalShtRows.xml"
    Public Const strAPP_CC_FILENAME As String = "IncComp_debt_credit_cards.xml"
    Public Const strAPP_CDM_FILENAME As String = "IncComp.cdm"
    Public Const strAPP_DESCRIPTIONS As String = "IncComp_descriptions.xml"
    ''' <summary>
    ''' File holding the key of the current data set.
    ''' </summary>
    Public Const strAPP_DS_KEY_FILENAME As String = "IncComp_DS_Key.txt"
    Public Const strAPP_DEFAULT_DATA_FOLDER As String = "IncComp Files"
    Public Const strAPP_INCOMES As String = "IncComp_incomes.xml"
    Public Const strAPP_INI_FILENAME As String = "IncComp_ini.txt"
    Public Const strAPP_LEDGERS As String = "IncComp_ledgers.xml"
    Public Const strAPP_NON_CHECK_REGISTER As String = "IncComp_non_check_register.xml"
    Public Const strAPP_PAY_BILLS_CC_FILENAME As String = "IncComp_pay_bills_credit_cards.xml"
    Public Const strAPP_DTI_RATIO_ITEMS As String = "IncComp_DTIRatioItems.xml"
    Public Const strAPP_NET_WORTH_HISTORY As String = "IncComp_net_worth_history.xml"
    Public Const strAPP_OUTGO_CATEGORIES_FILENAME As String = "IncComp_outgo_categories.xml"
    Public Const strAPP_MEMOS As String = "IncComp_memos.xml"
    Public Const strAPP_SAVINGS As String = "IncComp_savings.xml"
    Public Const strAPP_SPENDING_MONEY As String = "IncComp_spending_money.xml"
    Public Const strAPP_SPECIAL_FOCUS As String = "IncComp_special_focus.xml"
    Public Const strAPP_USER_CHECKED_ITEMS As String = "IncComp_user_checked_items.xml"
    Public Const strAPP_BILLS As String = "IncComp_bills.xml"
    Public Const strAPP_WEEKLY_SCHEDULES As String = "IncComp_weekly_schedules.xml"
    Public Const strAPP_CONTACTS As String = "IncComp_contacts.xml"
    Public Const strAPP_HOLIDAY_EVENTS As String = "IncComp_holidays.xml"
    Public Const strAPP_UG_FILENAME As String = "Getting Started.chm"
    Public Const strAPP_UG_INTRO_TOPIC As String = "detailed_start_intro"
    Public Const strAPP_CREDIT_CARDS As String = "IncComp_credit_cards.xml"
    Public Const strAPP_NEW_FULL_NAME As String = "A Real Budget"
    Public Const strASTERISK As String = "*"
    Public Const strBACKSLASH As String = "\"
    Public Const strBOTH As String = "1st & 15th"
    Public Const strCLONE_SUFFIX As String = " (Clone)"
    Public Const strColon As String = ":"
    Public Const strCOMMA As String = ","
    Public Const strDASH As String = "-"
    Public Const strDEPOSIT_TAG As String = "Deposit: "
    Public Const strDISPLAY_TEXT As String = "DisplayText"
    Public Const strDOUBLE_QUOTES As String = Chr(34)
    Public Const strDOUBLE_UNDERLINE As String = "==========="
    Public Const strFIFTEEN As String = "15"
    Public Const strFIFTEENTH As String = "15th"
    Public Const strFIRST As String = "1st"
    Public Const strFORWARD_SLASH As String = "/"
    Public Const strGREY_PANEL_NAME As String = "grey_panel_name"
    Public Const strGZ_EXTENSION As String = ".gz"
    Public Const strHIDDEN As String = " (Not included)"
    ''' <summary>
    ''' Holds the same text as strHIDDEN.
    ''' </summary>
    Public Const strINACTIVE As String = " (Not included)"
    Public Const strLAST As String = "Last"
    Public Const strLEFT_PAREN As String = "("
    Public Const strNO As String = "No"
    Public Const strNORMAL As String = "Normal"
    Public Const strONE As String = "1"
    Public Const strOTHER As String = "Other"
    Public Const strPERCENT As String = "%"
    Public Const strPERIOD As String = "."
    ''' <summary>
    ''' gtCurrentDataSetKey is initialised from this constant.
    ''' </summary>
    Public Const strPRIMARY_DATA_SET_KEY As String = "1"
    Public Const strPRIMARY_DATA_SET_NAME As String = "Primary"
    Public Const strQUESTION_MARK As String = "?"
    Public Const strREGULAR As String = "Regular"
    Public Const strRIGHT_PAREN As String = ")"
    Public Const strSINGLE_QUOTE As String = "'"
    Public Const strSPACE As String = " "
    Public Const strTAB As String = Chr(9)
    Public Const strTWENTYETH As String = "20"
    Public Const strUNDERLINE As String = "---------------------"
    Public Const strUNDERSCORE As String = "_"
    Public Const strUNPREDICTABLE As String = "Unpredictable"
    Public Const strUNSCHEDULED As String = "Unscheduled"
    Public Const strVOID As String = "Void"
    Public Const strX As String = "X"
    Public Const strXML_EXTENSION As String = ".xml"
    Public Const strYES As String = "Yes"
    Public Const strZERO As String = "0"
    Public Const strZIP_EXTENSION As String = ".zip"
#End Region

    ''' <summary>
    ''' Each item is a C_ComboboxItemWithTag, so a box filled this way must hold only those objects:
    ''' the Select and ComboboxItemTag helpers DirectCast every item they read.
    ''' </summary>
    Public Sub AddComboboxItem(ByRef CBox As ComboBox, ByVal ItemText As String, ByVal TagText As String)
        Dim oItem As New C_ComboboxItemWithTag

        oItem.DisplayText = ItemText
        oItem.ItemTag = TagText
        CBox.Items.Add(oItem)
    End Sub

    ''' <summary>
    ''' PaycheckDelay is truncated to an Int32 by Convert, which rounds to the nearest even integer,
    ''' so a delay of 1.5 becomes 2 and 2.5 also becomes 2.
    ''' </summary>
    Public Sub AddPaycheckDelay( _
    ByRef PayPeriodEndDate As C_Date, _
    ByVal PaycheckDelay As Decimal, _
    ByVal HolidaySortDates As List(Of String), _
    ByVal OnWeekend As M_Enums.OnWeekendAction)
        ' this method adjusts the pay period end date when a paycheck is delayed (or received early)
        ' it is only called from the income change methods
        ' this assumes the delay is in workdays
        Select Case PaycheckDelay
            ' A negative delay moves the end date earlier by that many workdays, skipping the
            ' dates in HolidaySortDates.
            Case Is < 0
                ' subtrack the delay (workdays of course)
                PayPeriodEndDate.AddWorkdays(Convert.ToInt32(PaycheckDelay), HolidaySortDates)
            ' Zero leaves the date untouched.
            Case Is = 0
                ' do not adjust
            Case Else
                ' A positive delay goes through AddDays, which also takes the OnWeekend action
                ' used when the result lands on a weekend.
                PayPeriodEndDate.AddDays(Convert.ToInt32(PaycheckDelay), HolidaySortDates, OnWeekend)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when any bill uses the card and then shows an error naming the card and the
    ''' blocked action, so callers can stop without showing a message of their own.
    ''' </summary>
    Friend Function AnyBillsArePaidWithCreditCard( _
    ByVal CreditCardKey As String, _
    ByVal CreditCardName As String, _
    ByVal Action As String) As Boolean
        Dim bHasBills As Boolean = False
        Dim oBills As New C_Bills(gtApp_Bills_Path)

        ' The default property of C_Bills, indexed by the card key, gives True when a bill is paid
        ' with that card.
        bHasBills = oBills(CreditCardKey)
        If bHasBills Then
            Dim oBuild As New C_StringBuilder
            ' Action is placed into the message text, so pass a verb such as "delete" to read as
            ' "Unable to delete this credit card".
            oBuild.AppendString("The " & CreditCardName & " card is used to pay one or more bills ")
            oBuild.AppendString(vbCrLf)
            oBuild.AppendString(vbCrLf)
            oBuild.AppendString("Unable to " & Action & " this credit card")
            DisplayError(oBuild.FullText)
        End If

        Return bHasBills
    End Function

    ''' <summary>
    ''' Returns True at once when the folder exists; otherwise the user decides whether to go on,
    ''' with the wording switched to "restore" when DoingBackup is False.
    ''' </summary>
    Friend Function BackupPathOK(ByVal BackUpPath As String, Optional ByVal DoingBackup As Boolean = True) As Boolean
        Dim bPathOK As Boolean = False
        Dim tTitle As String = "Backup"
        Dim tLowerCase As String = "backup"

        If Directory.Exists(BackUpPath) Then
            bPathOK = True
        Else
            If Not DoingBackup Then
                tTitle = "Restore"
                tLowerCase = "restore"
            End If
            Dim tMsg As String = "The last backup location is not available" & vbCrLf & vbCrLf & BackUpPath & _
                vbCrLf & vbCrLf & "Click OK to continue with " & tLowerCase
            ' Button2 (Cancel) is the default, so pressing Enter on the prompt does not continue.
            Dim oMBResp As DialogResult = MessageBox.Show(tMsg, tTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

            Select Case oMBResp
                Case DialogResult.OK
                    bPathOK = True
                Case DialogResult.Cancel
                    bPathOK = False
                ' Any other result leaves bPathOK False, the same outcome as Cancel.
                Case Else
                    ' do nothing
            End Select
        End If

        Return bPathOK
    End Function

    ''' <summary>
    ''' Shows a folder picker and returns True only when the user clicks OK; SelectedPath is set to
    ''' the chosen folder, or to an empty string on cancel.
    ''' </summary>
    Public Function BrowseForFolder( _
    ByVal StartPath As String, _
    ByVal FolderCaption As String, _
    ByRef SelectedPath As String, _
    Optional ByVal ShowNewFolderButton As Boolean = False, _
    Optional ByVal UseCaptionOnly As Boolean = False) As Boolean

        ' adds select or select or new folder  <FolderCaption>

        Dim FolderSelected As Boolean = False
        Dim ThisBrowsing As FolderBrowserDialog = New FolderBrowserDialog
        Dim tDesc As String = ""

        With ThisBrowsing
            .ShowNewFolderButton = ShowNewFolderButton
            ' An empty StartPath leaves the dialog at its own default folder.
            If StartPath.Length > 0 Then .SelectedPath = StartPath

            Select Case UseCaptionOnly
                Case False
                    Select Case ShowNewFolderButton
                        Case False
                            tDesc = "Select"
                        Case True
                            ' With the new-folder button shown the description becomes, for
                            ' example, "Select or add a folder for the compressed backup files",
                            ' as TakeABackup asks for it.
                            tDesc = "Select or add"
                    End Select

                    .Description = tDesc & " a folder for " & FolderCaption

                Case True
                    ' UseCaptionOnly shows FolderCaption unchanged, with no "Select" prefix.
                    .Description = FolderCaption

            End Select

            If .ShowDialog = DialogResult.OK Then
                SelectedPath = .SelectedPath
                FolderSelected = True
            Else
                SelectedPath = ""
                FolderSelected = False
            End If
        End With

        Return FolderSelected
    End Function

    ''' <summary>
    ''' Removes focus and selection from the list view, then reselects the first item that was
    ''' selected before, so the selection survives while the focus rectangle is removed.
    ''' </summary>
    Friend Sub ClearListviewFocus(ByRef LView As ListView)
        Dim iSavedIndex As Integer = -1

        ' Only the first selected index is kept; in a multi-select list any other selections are
        ' lost.
        If LView.SelectedIndices.Count > 0 Then iSavedIndex = LView.SelectedIndices(0)
        If LView.FocusedItem IsNot Nothing Then
            Try
                LView.FocusedItem.Focused = False
                LView.SelectedItems.Clear()
            Catch ex As Exception
            End Try
        End If

        If iSavedIndex > -1 Then
            ' Reselecting after the clear restores the highlight without giving focus back to the
            ' item.
            LView.Items(iSavedIndex).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Trims the text first, so text made only of spaces encodes to an empty string instead of
    ''' going through C_Encrypt.
    ''' </summary>
    Friend Function CodedText(ByVal TheText As String) As String
        Dim tEncrypted As String

        TheText = TheText.Trim
        If TheText.Length <= 0 Then
            tEncrypted = String.Empty
        Else
            Dim oEncrypt As New C_Encrypt(TheText)
            tEncrypted = oEncrypt.EncryptedText
        End If

        Return tEncrypted
    End Function

    ''' <summary>
    ''' No guard here: with nothing selected or with a non-numeric tag the cast or conversion
    ''' throws, unlike the string version below.
    ''' </summary>
    Public Function ComboboxItemTagAsInteger( _
    ByRef CBox As ComboBox) As Integer
        Return Convert.ToInt32((DirectCast(CBox.SelectedItem, C_ComboboxItemWithTag)).ItemTag)
    End Function

    Public Function ComboboxItemTagAsString( _
    ByRef CBox As ComboBox) As String
        ' Any failure, such as no selected item or an item of another type, gives an empty string.
        Dim tItem As String

        Try
            tItem = (DirectCast(CBox.SelectedItem, C_ComboboxItemWithTag)).ItemTag
        Catch ex As Exception
            tItem = String.Empty
        End Try

        Return tItem
    End Function

    ''' <summary>
    ''' Beeps instead of copying when the text is empty; DisplayMsg is shown only when one is given,
    ''' so OpenWebsite passes an empty message to copy silently.
    ''' </summary>
    Friend Sub CopyToClipboard(ByVal TheText As String, _
    Optional ByVal DisplayMsg As String = "")

        If TheText.Length <= 0 Then
            Beep()
        Else
            ' The clipboard is cleared before the set, so after a failed copy it is left empty and
            ' does not keep older content.
            Clipboard.Clear()

            Try
                Clipboard.SetText(TheText, TextDataFormat.Text)
                If DisplayMsg.Length > 0 Then MessageBox.Show(DisplayMsg, "Copy", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                DisplayError("Copy to the clipboard failed" & vbCrLf & vbCrLf & ex.Message, "Error")

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Turns text box text into a Decimal and returns 0 for blank text, a lone dash or anything
    ''' Convert.ToDecimal cannot parse in the current culture.
    ''' </summary>
    Friend Function DecimalFromText(ByVal TBoxText As String) As Decimal
        Dim Value As Decimal = 0

        Select Case TBoxText.Trim.Length
            Case Is <= 0
                ' return 0
            Case 1
                ' A single-character entry of "-" means zero; any other single character, such as
                ' "7", is parsed.
                Select Case TBoxText
                    Case strDASH
                        ' return 0
                    Case Else
                        Try
                            Value = Convert.ToDecimal(TBoxText)
                        Catch ex As Exception
                        End Try
                End Select
            Case Else
                ' Longer entries are parsed as they stand, so "1,234.50" gives 1234.50 where a
                ' comma is the group separator, and "abc" gives 0 through the empty Catch.
                Try
                    Value = Convert.ToDecimal(TBoxText)
                Catch ex As Exception
                End Try
        End Select

        Return Value
    End Function

    ''' <summary>
    ''' Reads the command that opens HTTP links from HKEY_CLASSES_ROOT and reduces it to the
    ''' executable path in lower case, or returns an empty string when the key or value is missing.
    ''' </summary>
    Friend Function DefaultBrowser() As String
        Dim DefBrowser As String = String.Empty
        Dim oKey As RegistryKey = Nothing

        Try
            oKey = Registry.ClassesRoot.OpenSubKey("HTTP\shell\open\command", False)
            ' The quotes are removed so a command such as a quoted exe path followed by arguments
            ' can be cut at the exe name.
            DefBrowser = oKey.GetValue(Nothing).ToString().ToLower.Replace("""", "")
            If Not DefBrowser.EndsWith("exe") Then
                ' When the command has arguments after the exe, everything past the last ".exe" is
                ' dropped, keeping the four characters of ".exe" itself.
                DefBrowser = DefBrowser.Substring(0, DefBrowser.LastIndexOf(".exe") + 4)
            End If
        Catch ex As Exception
            DefBrowser = String.Empty
        Finally
            ' The key is closed in Finally so it is released on both the success and failure
            ' paths.
            If oKey IsNot Nothing Then oKey.Close()
        End Try

        Return DefBrowser
    End Function

    ''' <summary>
    ''' Resets the cursor before showing the message so a wait cursor set by TurnOnHourglass does
    ''' not stay over the error box.
    ''' </summary>
    Public Sub DisplayError(ByVal ErrMsg As String, _
    Optional ByVal ErrTitle As String = "Error", _
    Optional ByVal ErrEndProgram As Boolean = False)

        TurnOnArrow()
        MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ErrMsg = ""
        ' With ErrEndProgram the program stops right after the user closes the message.
        If ErrEndProgram Then End
    End Sub

    ''' <summary>
    ''' Creates a C_GreyOutForm on the parent before showing the dialog modally and a C_ClearForm on
    ''' the same parent after it closes; the result of ShowDialog is passed back unchanged.
    ''' </summary>
    Friend Function DisplayDialogForm( _
    ByRef TheForm As Form, _
    ByRef ParentForm As Form) As DialogResult

        Dim oForm As New C_GreyOutForm(ParentForm)
        Dim eResult As DialogResult

        eResult = TheForm.ShowDialog()
        Dim oClearForm As New C_ClearForm(ParentForm)

        Return eResult
    End Function

    ''' <summary>
    ''' Shows the form modeless and owned by ParentForm, so it stays above its owner and is
    ''' minimised with it.
    ''' </summary>
    Friend Sub DisplayForm( _
    ByRef TheForm As Form, _
    ByRef ParentForm As Form)

        TheForm.Show(ParentForm)
    End Sub

    Friend Sub DisplayHelp(ByVal HelpTopic As String)
        ' Help comes from the user guide file named by gtApp_User_Guide_Path.
        Dim oHelp As New C_Help(gtApp_User_Guide_Path)
        oHelp.ShowHelpTopic(HelpTopic)
    End Sub

    Private Function getDefaultBrowser() As String
        Dim DefBrowser As String = String.Empty
        Dim oKey As RegistryKey = Nothing

        Try
            oKey = Registry.ClassesRoot.OpenSubKey("HTTP\shell\open\command", False)
            DefBrowser = oKey.GetValue(Nothing).ToString().ToLower.Replace("""", "")
            If Not DefBrowser.EndsWith("exe") Then
                DefBrowser = DefBrowser.Substring(0, DefBrowser.LastIndexOf(".exe") + 4)
            End If
        Finally
            If oKey IsNot Nothing Then oKey.Close()
        End Try

        Return DefBrowser
    End Function

    ''' <summary>
    ''' Shows the print or save dialog with the given heading and returns True when the user clicks
    ''' OK; Heading is replaced by the edited text only in that case.
    ''' </summary>
    Friend Function GetPrintParameters(ByRef TheForm As Form, _
        ByRef Heading As String, _
        Optional ByVal ShowCenteredCheckbox As Boolean = True) As Boolean
        Dim bCancelled As Boolean = False
        ' The saved centre setting is restored on cancel and whenever the checkbox is hidden, so
        ' any temporary change made for the dialog does not last.
        Dim bCenterSetting As Boolean = LocalINIValues.PrintCenterHeading

        Dim oPSDialog As New F_PrintSaveDialog
        If ShowCenteredCheckbox = False Then
            ' Hiding the option forces an uncentred heading while the dialog is open; the checkbox
            ' is disabled, not removed.
            LocalINIValues.PrintCenterHeading = False
            oPSDialog.chkCenter.Enabled = False
        End If
        oPSDialog.Heading = Heading
        Select Case oPSDialog.ShowDialog()
            Case DialogResult.OK
                Heading = oPSDialog.Heading
                Select Case ShowCenteredCheckbox
                    Case False
                        LocalINIValues.PrintCenterHeading = bCenterSetting
                    Case True
                        ' The INI file is written only when the user changed the checkbox, which
                        ' avoids a disk write on every print.
                        If LocalINIValues.PrintCenterHeading <> oPSDialog.chkCenter.Checked Then
                            ' save the setting
                            LocalINIValues.PrintCenterHeading = oPSDialog.chkCenter.Checked
                            LocalINIValues.WriteINI()
                        End If
                End Select
                oPSDialog = Nothing

            Case Else
                bCancelled = True
                LocalINIValues.PrintCenterHeading = bCenterSetting
        End Select

        Return Not bCancelled

    End Function

    ''' <summary>
    ''' Puts a space before every capital letter after the first, then can lower-case the result and
    ''' turn spaces into underscores; "CreditCard" becomes "Credit Card", or "credit_card" with both
    ''' options.
    ''' </summary>
    Friend Function InsertSpacesInEnumName(ByVal EnumName As String, _
    Optional ByVal LowerCase As Boolean = False, _
    Optional ByVal Underlines As Boolean = False) As String
        Dim tDone As String = ""
        Dim i As Integer
        Dim tChar As String = ""

        If EnumName.Length > 0 Then
            tDone = EnumName.Substring(0, 1)
            tChar = ""
            For i = 1 To EnumName.Length - 1
                ' get each character
                tChar = EnumName.Substring(i, 1)
                ' is it upper case?
                Select Case Convert.ToInt16(CChar(tChar))
                    ' Character codes 65 to 90 are the ASCII capitals A to Z; accented capitals
                    ' get no space.
                    Case 65 To 90
                        tDone = tDone & " "
                    Case Else
                End Select
                tDone = tDone & tChar
            Next i
        End If

        If LowerCase Then tDone = tDone.ToLower
        If Underlines Then tDone = tDone.Replace(" ", "_")

        Return tDone
    End Function

    ''' <summary>
    ''' Returns 0 to keep (save) changes, 1 to discard them and 2 to cancel the close; when
    ''' DataChanged is False it returns 1 without asking anything.
    ''' </summary>
    Public Function KeepChangedData( _
    ByVal TheForm As Form, _
    ByVal DataChanged As Boolean, _
    Optional ByVal AltText As String = "") As Integer
        Const iKEEP As Integer = 0
        Const iTOSS As Integer = 1
        Const iCANCEL As Integer = 2
        Dim iAction As Integer = iTOSS

        Select Case DataChanged
            Case True
                Dim tMsg As String = String.Empty
                Select Case AltText.Length
                    Case Is <= 0
                        tMsg = "Save changes?"
                    Case Else
                        tMsg = AltText
                        ' AltText gets a question mark added when it lacks one, so "Save the
                        ' budget" is shown as "Save the budget?".
                        If Not tMsg.EndsWith("?") Then
                            tMsg = tMsg & "?"
                        End If
                End Select

                With TheForm
                    ' A minimised form is restored and focused first, so the user can see which
                    ' window is asking.
                    If .WindowState = FormWindowState.Minimized Then .WindowState = FormWindowState.Normal
                    .Focus()
                End With

                Dim EnumResult As DialogResult = MessageBox.Show(tMsg, "Information Changed", MessageBoxButtons.YesNoCancel)
                Select Case EnumResult
                    Case DialogResult.Cancel
                        iAction = iCANCEL
                    Case DialogResult.Yes
                        iAction = iKEEP
                    ' No leaves iAction at its starting value, so the changes are discarded.
                    Case Else
                End Select
            Case Else
        End Select

        Return iAction
    End Function

    ''' <summary>
    ''' Formats with the culture's "N" pattern and the given decimal places; with separators removed
    ''' 1234.5 becomes "1234.50" instead of "1,234.50".
    ''' </summary>
    Friend Function MoneyFormat(ByVal DecValue As Decimal, _
        Optional ByVal NoSeparators As Boolean = True, _
        Optional ByVal DecimalPlaces As Short = 2, _
        Optional ByVal HideZeros As Boolean = False) As String

        Dim tFormat As String = "N" & DecimalPlaces.ToString
        Dim tValue As String = DecValue.ToString(tFormat)

        ' HideZeros turns an exact zero into an empty string, for columns that should show blanks.
        If HideZeros AndAlso DecValue = 0 Then tValue = String.Empty
        If NoSeparators Then tValue = tValue.Replace(gtGroupSeparator, "")

        Return tValue

    End Function

    Public Sub TurnOnArrow()
        ' Cursor.Current applies to the current thread and reverts when the application processes
        ' messages again, so it suits busy periods inside one handler.
        Cursor.Current = Cursors.Default
    End Sub

    Public Sub TurnOnHand()
        Cursor.Current = Cursors.Hand
    End Sub

    Public Sub TurnOnHourglass()
        Cursor.Current = Cursors.WaitCursor
    End Sub

    ''' <summary>
    ''' The new ledger's beginning balance date is taken from goCurrentDate, so that date must be
    ''' set before ledgers are created.
    ''' </summary>
    Friend Function NewLedger(ByVal Type As M_Enums.LedgerType, _
        Optional ByVal ParentKey As String = "") As C_Ledger
        Dim oLedger As New C_Ledger

        ' An empty ParentKey leaves the ledger's own default parent key in place.
        If ParentKey.Length > 0 Then oLedger.ParentKey = ParentKey
        oLedger.TypeOfLedger = Type
        oLedger.BeginningBalanceDate = goCurrentDate.BaseDate

        Return oLedger
    End Function

    ''' <summary>
    ''' Keeps a single calendar open: if one exists it gets the focus; otherwise the new calendar is
    ''' shown owned by TheForm.
    ''' </summary>
    Friend Sub OpenReferenceCalendar(ByVal TheForm As Form)
        Dim oCalend As New F_Calendar
        Dim TheOpenForm As Form

        For Each TheOpenForm In Application.OpenForms
            ' Open forms are matched by the Name of a freshly built F_Calendar, which is why the
            ' instance is created before the search.
            If TheOpenForm.Name = oCalend.Name Then
                TheOpenForm.Focus()
                oCalend = Nothing
                Exit Sub
            End If
        Next

        oCalend.Show(TheForm)
    End Sub

    ''' <summary>
    ''' How a link is opened depends on LocalINIValues.LinkOption: copy to clipboard, open in the
    ''' default browser, or ask each time when no choice has been saved.
    ''' </summary>
    Public Sub OpenWebsite(ByVal URL As String)
        Dim bUseDefaultBrowser As Boolean

        ' CopyBrowser puts the browser link in the clipboard
        If LocalINIValues.LinkOption = M_Enums.LinksChoice.CopyBrowser Then
            CopyToClipboard(URL, "Browser link copied to clipboard")
            Exit Sub
        End If

        If LocalINIValues.LinkOption = M_Enums.LinksChoice.NotChosen Then
            Dim dlgEnumResult As DialogResult
            ' Yes copies the link, No opens the browser, and Cancel or closing the box does
            ' nothing; the answer is not saved, so the question comes back next time.
            dlgEnumResult = MessageBox.Show( _
            "Copy the link to the clipboard?" & vbCrLf & vbCrLf & _
            "(Click on No to open the default browser)", _
            "Open Website", _
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Select Case dlgEnumResult
                Case DialogResult.Yes
                    CopyToClipboard(URL, "")
                    Exit Sub
                Case DialogResult.No
                    bUseDefaultBrowser = True
                Case Else
                    Exit Sub
            End Select
        End If

        If LocalINIValues.LinkOption = M_Enums.LinksChoice.DefaultBrowser OrElse bUseDefaultBrowser Then
            Dim tDefBrowser As String = DefaultBrowser()

            If tDefBrowser.Length > 0 Then
                Try
                    ' The browser executable is started with the URL as its argument and the
                    ' returned Process handle is disposed at once; the browser keeps running.
                    Dim oProc As Process = System.Diagnostics.Process.Start(tDefBrowser, URL)
                    If oProc IsNot Nothing Then oProc.Dispose()
                Catch ex As Exception
                    DisplayError("Unable to access URL:" & vbCrLf & vbCrLf & URL)
                End Try
            Else
                DisplayError("Unable to find the default browser")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Payments files are named with this prefix followed by an eight-character date and the xml
    ''' extension, as built by PaymentsPath.
    ''' </summary>
    Friend Function PaymentsFilePrefix() As String
        Return "IncComp_payments_"
    End Function

    Friend Function PaymentsFileDate(ByVal PaymentsFilePath As String) As String
        ' Skips the data folder and the 17-character prefix and takes the next eight characters;
        ' with a 20-character folder the date is read from positions 37 to 44.
        Return PaymentsFilePath.Substring(gtApp_Data_Folder.Length + M_Common.PaymentsFilePrefix.Length).Substring(0, 8)
    End Function

    ''' <summary>
    ''' Moves any date to its pay column, day 1 for days 1 to 14 and day 15 for days 15 to 31, so
    ''' day 22 maps to day 15 of the same month, then builds the payments file path for that date.
    ''' </summary>
    Friend Function PaymentsPath(ByVal ColumnDate As String) As String
        Dim tColumnDate As String
        Dim oDateM As New C_DateMethods
        ' ColumnDate is parsed with Convert.ToDateTime under the current culture, so it must be in
        ' a form that culture understands.
        Dim dDate As Date = Convert.ToDateTime(ColumnDate)
        Dim iDate As Integer = dDate.Day

        Select Case iDate
            Case 1, 15
                ' already a column date
            Case Else
                Select Case iDate
                    Case 1 To 14
                        iDate = 1
                    Case Else
                        iDate = 15
                End Select
                dDate = oDateM.BuildDate(dDate.Month.ToString, iDate.ToString, dDate.Year.ToString)
        End Select
        ' The file name uses the date text returned by C_DateMethods.Item for the snapped date.
        tColumnDate = oDateM.Item(dDate)

        Return gtApp_Data_Folder & PaymentsFilePrefix() & tColumnDate & strXML_EXTENSION
    End Function

    ''' <summary>
    ''' Returns Numerator as a percentage of Denominator, formatted with no group separators; 25 of
    ''' 200 with one place gives "12.5".
    ''' </summary>
    Public Function PercentValue(ByVal Numerator As Decimal, _
        ByVal Denominator As Decimal, _
        Optional ByVal DecPlaces As Short = 1) As String
        Dim dPercentValue As Decimal = 0

        Try
            ' A zero denominator raises DivideByZeroException for Decimal, which the empty Catch
            ' absorbs, so the result becomes "0.0".
            dPercentValue = (Numerator / Denominator) * 100
        Catch ex As Exception
        End Try

        Return MoneyFormat(dPercentValue, True, DecPlaces, False)
    End Function

    ''' <summary>
    ''' Unlike CodedText this does not trim, so text of only spaces still goes to C_Decrypt.
    ''' </summary>
    Friend Function PlainText(ByVal TheText As String) As String
        Dim tDecrypted As String

        If TheText.Length <= 0 Then
            tDecrypted = String.Empty
        Else
            Dim oDecrypt As New C_Decrypt(TheText)
            tDecrypted = oDecrypt.PlainText
        End If

        Return tDecrypted
    End Function

    ''' <summary>
    ''' Refills the box from the outgo categories file with each category name and its key as tag,
    ''' and selects the first entry.
    ''' </summary>
    Friend Sub PopulateCategories(ByRef CBox As ComboBox, _
        Optional ByVal AddAll As Boolean = False)
        Dim oOCs As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

        CBox.BeginUpdate()
        CBox.Items.Clear()

        ' The optional "All" entry has an empty tag, which callers can test to mean no category
        ' filter.
        If AddAll Then AddComboboxItem(CBox, "All", String.Empty)
        For Each oItem As C_Outgo_Category In oOCs.Items
            AddComboboxItem(CBox, oItem.Name, oItem.Key)
        Next

        If CBox.Items.Count > 0 Then CBox.SelectedIndex = 0
        CBox.EndUpdate()
    End Sub

    Friend Sub PopulateContacts(ByRef CBox As ComboBox)
        Dim oContacts As New C_Contacts(gtApp_Contacts_Path)

        CBox.BeginUpdate()
        CBox.Items.Clear()

        ' Favourite contacts are added first, so the default selection is the first favourite when
        ' any exist.
        For Each oContact As C_Contact In oContacts.ItemsFav
            AddComboboxItem(CBox, oContact.Name, oContact.Key)
        Next

        For Each oContact As C_Contact In oContacts.ItemsNonFav
            AddComboboxItem(CBox, oContact.Name, oContact.Key)
        Next

        oContacts = Nothing

        If CBox.Items.Count > 0 Then CBox.SelectedIndex = 0
        CBox.EndUpdate()
    End Sub

    ''' <summary>
    ''' Lists only active cards, leaves out KeyExcluded and, unless IncludeAmortized is set,
    ''' amortized cards; no item is selected afterwards.
    ''' </summary>
    Friend Sub PopulateCreditCards(ByRef CBox As ComboBox, _
    Optional ByVal IncludeAmortized As Boolean = False, _
    Optional ByVal KeyExcluded As String = "")
        CBox.BeginUpdate()
        CBox.Items.Clear()

        Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim bAdd As Boolean = True
        For Each CCard As C_Credit_Card In oCards.Items
            If CCard.Active Then
                bAdd = True
                ' An empty KeyExcluded excludes nothing.
                If KeyExcluded.Length > 0 AndAlso CCard.Key = KeyExcluded Then bAdd = False
                If bAdd Then
                    Select Case IncludeAmortized
                        Case True
                            AddComboboxItem(CBox, CCard.CardName, CCard.Key)
                        Case False
                            If Not CCard.Amortized Then AddComboboxItem(CBox, CCard.CardName, CCard.Key)
                    End Select
                End If
            End If
        Next

        CBox.EndUpdate()

    End Sub

    ''' <summary>
    ''' The items are plain strings, not C_ComboboxItemWithTag, so the tag helpers cannot be used on
    ''' this box; callers work with SelectedIndex 0, 1 or 2.
    ''' </summary>
    Friend Sub PopulateFundedOn(ByRef CBox As ComboBox)
        ' 1st, 15th paycheck around which a bill is paid or failed
        Dim dFirstColumn As String
        Dim dSecondColumn As String
        Dim oDateP As New C_DateProperties

        CBox.BeginUpdate()
        CBox.Items.Clear()

        ' ColumnAdjustment shifts both pay days; an adjustment of 2 gives days 3 and 17 instead of
        ' 1 and 15.
        Dim iFirstColumn As Integer = 1 + Convert.ToInt32(LocalINIValues.ColumnAdjustment)
        dFirstColumn = oDateP.OrdinalNumber(iFirstColumn)
        Dim iSecondColumn As Integer = 15 + Convert.ToInt32(LocalINIValues.ColumnAdjustment)
        dSecondColumn = oDateP.OrdinalNumber(iSecondColumn)

        CBox.Items.Add(dFirstColumn)
        CBox.Items.Add(dSecondColumn)
        CBox.Items.Add(dFirstColumn & " & " & dSecondColumn)

        CBox.SelectedIndex = 0

        CBox.EndUpdate()

    End Sub

    ''' <summary>
    ''' Each tag is the position of the name in Enum.GetNames, which lists names in value order, and
    ''' the second entry is selected by default.
    ''' </summary>
    Friend Sub PopulateHowPaid(ByRef CBox As ComboBox)
        Dim tItem As String
        Dim i As Integer

        CBox.BeginUpdate()
        CBox.Items.Clear()

        Dim tHowPaid() As String = [Enum].GetNames(GetType(M_Enums.HowPaid))
        For i = 0 To tHowPaid.GetUpperBound(0)
            ' SplitEnumName with DownShift False keeps capitals, so a name like "CreditCard" reads
            ' "Credit Card".
            tItem = M_Common.SplitEnumName(tHowPaid(i), False)
            M_Common.AddComboboxItem(CBox, tItem, i.ToString)
        Next

        If CBox.Items.Count > 0 Then CBox.SelectedIndex = 1

        CBox.EndUpdate()
    End Sub

    ''' <summary>
    ''' Lists incomes with their key as tag, optionally leaving out one key and any income that has
    ''' a savings plan, and selects the first entry.
    ''' </summary>
    Friend Sub PopulateIncomes(ByRef CBox As ComboBox, _
        Optional ByVal IgnoreKey As String = "", _
        Optional ByVal IgnoreIncomesWithSavingPlan As Boolean = False, _
        Optional ByVal IncludeHidden As Boolean = False)
        Dim bAddIncome As Boolean

        CBox.BeginUpdate()
        CBox.Items.Clear()

        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oSavings As New C_Savings((gtApp_Savings_Path))
        Dim oIncome As C_Income
        Dim tName As String = String.Empty
        For i = 0 To oIncomes.Items.Count - 1
            oIncome = oIncomes(i)
            bAddIncome = True

            If IgnoreIncomesWithSavingPlan Then
                ' The default property of C_Savings, indexed by an income key, gives True when
                ' that income has a savings plan.
                If oSavings(oIncome.Key) Then bAddIncome = False
            End If

            If bAddIncome Then
                Select Case IncludeHidden
                    Case True
                        ' With IncludeHidden the name carries the income's status text, so hidden
                        ' incomes can be told apart.
                        tName = oIncome.GetNameWithStatus
                    Case False
                        tName = oIncome.Name
                End Select

                If IgnoreKey.Length <= 0 Then
                    AddComboboxItem(CBox, tName, oIncome.Key)
                Else
                    If oIncome.Key <> IgnoreKey Then AddComboboxItem(CBox, tName, oIncome.Key)
                End If
            End If
        Next

        If CBox.Items.Count > 0 Then
            CBox.SelectedIndex = 0
        End If
        CBox.EndUpdate()
    End Sub

    ''' <summary>
    ''' Fills the box with a range of LedgerTransType names, tagged with their position in
    ''' Enum.GetNames.
    ''' </summary>
    Friend Sub PopulateTransType(ByRef CBox As ComboBox, _
        ByVal LType As M_Enums.LedgerType, _
        Optional ByVal IncludePayment As Boolean = True)
        Dim tTransType() As String = [Enum].GetNames(GetType(M_Enums.LedgerTransType))
        Dim iStart As Integer = 0
        Dim iEnd As Integer = 0

        Select Case LType
            Case M_Enums.LedgerType.CreditCard
                ' Credit card ledgers start at the third name; without payments the last name is
                ' left off.
                iStart = 2 ' payment & withdrawl
                Select Case IncludePayment
                    Case True
                        iEnd = tTransType.GetUpperBound(0)
                    Case False
                        iEnd = tTransType.GetUpperBound(0) - 1
                End Select
            Case Else
                ' deposit only
                iEnd = 1
        End Select

        CBox.BeginUpdate()
        CBox.Items.Clear()

        For i = iStart To iEnd
            AddComboboxItem(CBox, M_Common.SplitEnumName(tTransType(i), False), i.ToString)
        Next

        If CBox.Items.Count > 0 Then
            CBox.SelectedIndex = 0
        End If
        CBox.EndUpdate()
    End Sub

    ''' <summary>
    ''' Rounds through Decimal so midpoints round away from zero in decimal terms; 2.345 to two
    ''' places gives 2.35, and 2.5 to none gives 3.
    ''' </summary>
    Friend Function RoundSingle(ByVal Value As Single, ByVal DecimalPlaces As Integer) As Single
        Return Convert.ToSingle(Math.Round(New Decimal(Value), DecimalPlaces, MidpointRounding.AwayFromZero))
    End Function

    Friend Function RoundDouble(ByVal Value As Double, ByVal DecimalPlaces As Integer) As Double
        ' Rounds as RoundSingle does, through Decimal, for amounts too large for a Single's digits.
        Return Convert.ToDouble(Math.Round(New Decimal(Value), DecimalPlaces, MidpointRounding.AwayFromZero))
    End Function

    ''' <summary>
    ''' Selects the first item whose display text matches exactly and keeps the previous selection
    ''' when none matches.
    ''' </summary>
    Friend Sub SelectComboBoxItem(ByRef CBox As ComboBox, ByVal ItemText As String)
        Dim bItemFound As Boolean = False
        Dim TheItem As C_ComboboxItemWithTag

        If CBox.Items.Count > 0 Then
            Dim iSavedIndex As Integer = CBox.SelectedIndex
            TheItem = New C_ComboboxItemWithTag

            CBox.BeginUpdate()
            For i = 0 To CBox.Items.Count - 1
                ' The search moves SelectedIndex through each item, so SelectedIndexChanged
                ' handlers run for every item passed; BeginUpdate only stops repainting.
                CBox.SelectedIndex = i
                If DirectCast(CBox.SelectedItem, C_ComboboxItemWithTag).DisplayText = ItemText Then
                    CBox.SelectedIndex = i
                    bItemFound = True
                    Exit For
                End If
            Next

            If Not bItemFound Then
                ' item not found - restore selected item
                CBox.SelectedIndex = iSavedIndex
            End If
            CBox.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' With an empty box the loop does not run and the saved index, -1, is put back.
    ''' </summary>
    Friend Sub SelectComboboxItemByTag( _
    ByRef CBox As ComboBox, _
    ByVal TagItem As String)
        ' searches the drop down list and selects the first item with the passed string in Tag

        Dim bItemFound As Boolean = False
        Dim iSavedIndex As Integer = CBox.SelectedIndex

        CBox.BeginUpdate()

        For i = 0 To CBox.Items.Count - 1
            ' As in SelectComboBoxItem, each index visited raises the box's selection events.
            CBox.SelectedIndex = i
            If DirectCast(CBox.SelectedItem, C_ComboboxItemWithTag).ItemTag = TagItem Then
                bItemFound = True
                Exit For
            End If
        Next

        If Not bItemFound Then
            CBox.SelectedIndex = iSavedIndex
        End If

        CBox.EndUpdate()
    End Sub

    ''' <summary>
    ''' Like InsertSpacesInEnumName, but by default lower-cases each capital after the first, so
    ''' "CreditCard" becomes "Credit card"; text of one character or none is returned unchanged.
    ''' </summary>
    Friend Function SplitEnumName(ByVal EnumText As String, Optional ByVal DownShift As Boolean = True) As String
        Dim tFinalText As String
        Dim i As Integer
        Dim tChar As String

        If EnumText.Length > 1 Then
            tFinalText = String.Empty
            tChar = String.Empty
            tFinalText = EnumText.Substring(0, 1)
            For i = 1 To EnumText.Length - 1
                tChar = EnumText.Substring(i, 1)
                If tChar >= "A" AndAlso tChar <= "Z" Then
                    tFinalText = tFinalText & " "
                    Select Case DownShift
                        Case True
                            tFinalText = tFinalText & tChar.ToLower
                        Case Else
                            tFinalText = tFinalText & tChar
                    End Select
                Else
                    tFinalText = tFinalText & tChar
                End If
            Next i
        Else
            tFinalText = EnumText
        End If

        Return tFinalText
    End Function

    ''' <summary>
    ''' Backs up the current data set to a folder the user picks and records that folder on the data
    ''' set; UserCancelled is set True only when the user backs out at a prompt.
    ''' </summary>
    Friend Sub TakeABackup(Optional ByRef UserCancelled As Boolean = False)
        Dim oDSs As New C_DataSets(gtApp_Data_Set_Path)
        ' The collection is indexed twice: by key to find the position, then by that position to
        ' get the data set.
        Dim iDSPtr As Integer = oDSs(GlobalINIValues.CurrentDataSetKey)
        Dim oDS As C_DataSet = oDSs(iDSPtr)

        ' A stored backup folder that no longer exists needs the user's consent before going on;
        ' with no stored folder the check is skipped.
        If oDS.BackupPath.Length > 0 Then
            ' has a backup path been specificed? then confirm that it is available
            If Not M_Common.BackupPathOK(oDS.BackupPath) Then
                ' not available, user cancelled
                UserCancelled = True
                Exit Sub
            End If
        End If

        Dim tBackupPath As String = String.Empty
        ' The stored folder is the starting point, and the user may create a new folder.
        Dim bFolderSelected As Boolean = BrowseForFolder(oDS.BackupPath, "the compressed backup files", tBackupPath, True)
        If Not bFolderSelected Then
            UserCancelled = True
            Exit Sub
        End If

        ' A backup inside any data set folder would mix archive files into the data being backed
        ' up, so it is refused.
        If oDSs.ADataSetPath(tBackupPath) Then
            ' cannot back up to budget space folder or any of its sub dirs
            M_Common.DisplayError("Cannot back up to any budget space folder")
            Exit Sub
        End If

        If M_Common.UserIsSerious("All files in the backup folder will be deleted" & vbCrLf & vbCrLf & tBackupPath, "Backup", True, True) Then
            Dim oBackupFolder As New DirectoryInfo(tBackupPath)
            ' Only .gz files are removed from the chosen folder before the new backup is written.
            Dim oBackupFiles As FileInfo() = oBackupFolder.GetFiles("*.gz")
            For Each oFile As FileInfo In oBackupFiles
                File.Delete(oFile.FullName)
            Next

            TurnOnHourglass()
            Dim oBackup As New C_Backup_Data_Set(gtApp_Data_Folder, tBackupPath, False)
            ' On failure DisplayError resets the cursor, and the stored backup path is left
            ' unchanged.
            If oBackup.AnError Then
                M_Common.DisplayError("Backup failed:" & vbCrLf & vbCrLf & oBackup.ErrorMsg)
                Exit Sub
            End If

            ' The compare ignores case, so a folder chosen again with other capitals does not
            ' trigger a save.
            If tBackupPath.ToLower <> oDS.BackupPath.ToLower Then
                ' backup path changed
                oDS.BackupPath = tBackupPath
                oDSs(iDSPtr) = oDS
                oDSs.Save()
            End If

            TurnOnArrow()
            MsgBox("Backup OK")
        End If
    End Sub

    ''' <summary>
    ''' Adds a net worth history record dated now with the given totals, but only once per edit of
    ''' the balance sheet.
    ''' </summary>
    Public Sub UpdateLastBalanceSheet(ByVal TotalAssets As Decimal, ByVal TotalLiabilities As Decimal, ByVal NetWorth As Decimal)
        If gbUpdatedBalanceSheet Then ' only add a new record when an entry has been made on the current balance sheet
            Dim oDateM As New C_DateMethods
            Dim ndate As String = oDateM.Item(Now())
            Dim oBalanceSheet As New C_BalanceSheetUpdates(M_Common.gtApp_NetWorth_History_Path)
            Dim oNewEntry As New C_BalanceSheetUpdate

            oNewEntry.UpdateDateSortDate = ndate
            oNewEntry.Assets = TotalAssets
            oNewEntry.Liabilities = TotalLiabilities
            oNewEntry.NetWorth = NetWorth
            oBalanceSheet.Add(oNewEntry)
            oBalanceSheet.Save()

            oNewEntry = Nothing
            ' Clearing the flag means later calls add no duplicate record until the balance sheet
            ' is edited again.
            gbUpdatedBalanceSheet = False
        End If
    End Sub

    ''' <summary>
    ''' Asks a question and returns True only for OK, or Yes when UseOKCancelButtons is False; the
    ''' second button is the default, so pressing Enter declines.
    ''' </summary>
    Friend Function UserIsSerious(ByVal MsgText As String, _
    Optional ByVal DialogBoxTitle As String = "Serious?", _
    Optional ByVal AddContinue As Boolean = True, _
    Optional ByVal UseOKCancelButtons As Boolean = True) As Boolean

        Dim oTextBuild As New C_StringBuilder
        oTextBuild.AppendString(MsgText)
        If AddContinue Then
            oTextBuild.AppendString(vbCrLf)
            oTextBuild.AppendString(vbCrLf)
            oTextBuild.AppendString("Continue?")
        End If

        Dim oBtns As MessageBoxButtons = Nothing
        Dim oResult As DialogResult = Nothing
        Select Case UseOKCancelButtons
            Case True
                oBtns = MessageBoxButtons.OKCancel
                oResult = DialogResult.OK
            Case False
                oBtns = MessageBoxButtons.YesNo
                oResult = DialogResult.Yes
        End Select

        Select Case MessageBox.Show(oTextBuild.FullText, DialogBoxTitle, oBtns, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            ' oResult holds the answer that counts as agreement for the chosen button set, so one
            ' Case serves both sets.
            Case oResult
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Accepts a form as its first parameter and builds and checks the prompt the same way as the
    ''' overload above.
    ''' </summary>
    Friend Function UserIsSerious(ByRef TheForm As Form, _
    ByVal MsgText As String, _
    Optional ByVal DialogBoxTitle As String = "Serious?", _
    Optional ByVal AddContinue As Boolean = True, _
    Optional ByVal UseOKCancelButtons As Boolean = True) As Boolean
        Dim oTextBuild As New C_StringBuilder

        oTextBuild.AppendString(MsgText)
        If AddContinue Then
            oTextBuild.AppendString(vbCrLf)
            oTextBuild.AppendString(vbCrLf)
            oTextBuild.AppendString("Continue?")
        End If

        Dim oBtns As MessageBoxButtons = Nothing
        Dim oResult As DialogResult = Nothing
        Select Case UseOKCancelButtons
            Case True
                oBtns = MessageBoxButtons.OKCancel
                oResult = DialogResult.OK
            Case False
                oBtns = MessageBoxButtons.YesNo
                oResult = DialogResult.Yes
        End Select

        Select Case MessageBox.Show(oTextBuild.FullText, DialogBoxTitle, oBtns, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Case oResult
                Return True
            Case Else
                Return False
        End Select
    End Function

End Module
