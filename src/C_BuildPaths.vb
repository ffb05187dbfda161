' Fills the global path fields in M_Common with full file paths. The public builders depend on one
' another and must run in order. BuildCommonAppPath sets and creates the shared folder.
' BuildPrimaryPaths uses that folder for the data-set list and other shared files. BuildDataPaths
' reads the list to choose the data folder, then builds each per-data-set path. BuildPath is the
' single joiner.
Imports System.IO

Public Class C_BuildPaths

    Public Sub BuildPrimaryPaths()
        M_Common.gtApp_Data_Set_Path = BuildPath("IncComp_data_sets.xml", M_Common.gtApp_Common_Path)
        M_Common.gtApp_CDM_Path = BuildPath("IncComp.cdm", M_Common.gtApp_Common_Path)
        M_Common.gtApp_User_Guide_Path = BuildPath("Getting Started.chm", Application.StartupPath)
        M_Common.gtApp_DS_Key_Path = BuildPath("IncComp_DS_Key.txt", M_Common.gtApp_Common_Path)
    End Sub

    Public Sub BuildCommonAppPath()
        Dim MySB As New C_StringBuilder
        Dim MyStrings As New C_Strings
        ' The common folder is the system application-data path plus two fixed folder names, each
        ' closed by a backslash, so the stored path ends in a separator.
        MySB.AppendString(MyStrings.AddChar(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "\"))
        MySB.AppendString("welsaTia")
        MySB.AppendString("\")
        MySB.AppendString("IncComp")
        MySB.AppendString("\")
        M_Common.gtApp_Common_Path = MySB.FullText
        ' CreateDirectory creates any missing levels and does nothing when the folder already
        ' exists, so repeated calls leave its contents alone.
        Directory.CreateDirectory(M_Common.gtApp_Common_Path)
    End Sub

    Public Sub BuildDataPaths()
        ' The common folder is the default data folder. It is replaced only when the current
        ' data-set entry exists and its folder is on disk.
        M_Common.gtApp_Data_Folder = M_Common.gtApp_Common_Path
        Dim MyDataSets As New C_DataSets(M_Common.gtApp_Data_Set_Path)
        Dim CurrentDS As Integer = MyDataSets(M_Common.GlobalINIValues.CurrentDataSetKey)

        Dim DS As C_DataSet = MyDataSets.Item(CurrentDS)

        If (DS IsNot Nothing) Then
            If (Directory.Exists(DS.Path)) Then
                M_Common.gtApp_Data_Folder = New C_Strings().AddChar(DS.Path, "\")
            Else
                ' An entry whose folder no longer exists is removed from the list and the list is
                ' saved, which leaves the data folder at the common path.
                MyDataSets.Items.RemoveAt(CurrentDS)
                MyDataSets.Save()
            End If
        End If

        DS = Nothing
        MyDataSets = Nothing

        Dim FilePaths As New C_StringBuilder
        M_Common.gtApp_Incomes_Path = BuildPath("IncComp_incomes.xml")
        M_Common.gtApp_Ledgers_Path = BuildPath("IncComp_ledgers.xml")
        M_Common.gtApp_Outgo_Categories_Path = BuildPath("IncComp_outgo_categories.xml")
        M_Common.gtApp_Balance_Sheet_Path = BuildPath("IncComp_BalShtRows.xml")
        M_Common.gtApp_Bills_Path = BuildPath("IncComp_bills.xml")
        M_Common.gtApp_Spending_Money_Path = BuildPath("IncComp_spending_money.xml")
        M_Common.gtApp_Credit_Card_Path = BuildPath("IncComp_credit_cards.xml")
        M_Common.gtApp_Special_Focus_Path = BuildPath("IncComp_special_focus.xml")
        M_Common.gtApp_Savings_Path = BuildPath("IncComp_savings.xml")
        M_Common.gtApp_Transaction_Register_Path = BuildPath("IncComp_non_check_register.xml")
        ' Contacts use the common folder rather than the data folder, so every data set gets the
        ' same contacts path.
        M_Common.gtApp_Contacts_Path = BuildPath("IncComp_contacts.xml", M_Common.gtApp_Common_Path)
        M_Common.gtAPP_Weekly_Schedule_Path = BuildPath("IncComp_weekly_schedules.xml")
        M_Common.gtApp_Descriptions_Path = BuildPath("IncComp_descriptions.xml")
        M_Common.gtApp_Memos_Path = BuildPath("IncComp_memos.xml")
        M_Common.gtApp_Holiday_Events_Path = BuildPath("IncComp_holidays.xml")
        M_Common.gtApp_INI_Path = BuildPath("IncComp_ini.txt")
        M_Common.gtApp_CC_Path = BuildPath("IncComp_debt_credit_cards.xml")
        M_Common.gtApp_User_Checked_Items_Path = BuildPath("IncComp_user_checked_items.xml")
        M_Common.gtApp_Pay_Bills_CC_Path = BuildPath("IncComp_pay_bills_credit_cards.xml")
        M_Common.gtApp_NetWorth_History_Path = BuildPath("IncComp_net_worth_history.xml")
        M_Common.gtApp_DTIRatio_Path = BuildPath("IncComp_DTIRatioItems.xml")
    End Sub

    Public Function BuildOnePath(Filename As String, ByVal FolderPath As String) As String
        Return BuildPath(Filename, FolderPath)
    End Function

    Private Function BuildPath(ByVal Filename As String, Optional ByVal FolderPath As String = "") As String
        Dim Folder As New C_StringBuilder
        Dim NewFolder As New C_Strings
        ' With no folder given, gtApp_Data_Folder is prefixed as stored, so BuildDataPaths must
        ' have set it first. Otherwise the given folder passes through AddChar with a backslash
        ' before the filename is appended.
        If FolderPath.Length <= 0 Then
            Folder.AppendString(M_Common.gtApp_Data_Folder)
        Else
            Folder.AppendString(NewFolder.AddChar(FolderPath, "\"))
        End If
        Folder.AppendString(Filename)
        Return Folder.FullText

    End Function

End Class
