' Each test runs against a throwaway common folder that acts as the Primary budget space. The
' constructor points the shared path globals at that folder and loads the INI structures, and each
' test then drives the collection classes and forms the way the application does. Paths and
' settings live in module-level globals, so the constructor must run BuildPrimaryPaths, ReadDSKey,
' BuildDataPaths and ReadINI in that order: data paths depend on the current space key, which
' ReadDSKey loads. Dispose removes the folder and everything the tests wrote into it.
Imports System.IO.Compression

''' <summary>
''' Budget spaces, backup, options, auto-fill lists, outgo categories, holidays and contacts, each
''' in a fresh temp common folder holding the Primary budget space.
''' </summary>
Public Class SpacesTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID in "N" format gives each test instance its own root, so no test sees files left by
    ''' another.
    ''' </summary>
    Private ReadOnly mtRoot As String = Path.Combine(Path.GetTempPath(), "arb_spaces_" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(mtRoot)
        ' The trailing backslash matters because file names are joined to the folder by plain
        ' concatenation, as the bills path assertion below shows.
        gtApp_Common_Path = mtRoot & "\"
        Call New C_BuildPaths().BuildPrimaryPaths()
        GlobalINIValues.ReadDSKey()
        Call New C_BuildPaths().BuildDataPaths()
        LocalINIValues.ReadINI()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The delete is recursive, so it also removes the space subfolders and backup files the
        ' tests create.
        Directory.Delete(mtRoot, True)
    End Sub

    ''' <summary>
    ''' Makes a real folder under the root and a space pointing at it, with no key set; the tests
    ''' read the key only after Add.
    ''' </summary>
    Private Function NewSpace(ByVal Name As String) As C_DataSet
        Dim tFolder As String = Path.Combine(mtRoot, Name)
        Directory.CreateDirectory(tFolder)
        Return New C_DataSet With {.Name = Name, .Path = tFolder}
    End Function

    <Fact>
    Public Sub BudgetSpaces_AddRenameOpenDelete()
        Dim oDSs As New C_DataSets(gtApp_Data_Set_Path)
        ' Primary is registered with key "1" and the common folder, just as the constructor's
        ' paths assume.
        oDSs.Add(New C_DataSet With {.Key = "1", .Name = "Primary", .Path = gtApp_Common_Path}, True)
        Dim oHome As C_DataSet = NewSpace("Home")
        oDSs.Add(oHome, True)
        oDSs.Save()

        ' rename, as F_Data_Sets.EditItem does
        oDSs = New C_DataSets(gtApp_Data_Set_Path)
        ' The default indexer turns a key into a position, and Item then gets or sets the space at
        ' that position.
        Dim iHome As Integer = oDSs(oHome.Key)
        Dim oEdit As C_DataSet = oDSs.Item(iHome)
        oEdit.Name = "House"
        oDSs.Item(iHome) = oEdit
        oDSs.Save()
        oDSs = New C_DataSets(gtApp_Data_Set_Path)
        ' The lowercase "house" still counts as a duplicate, so the name check ignores case; only
        ' "House" starts with h, so Primary is not counted.
        Assert.True(oDSs.DupName("house"))
        Assert.Equal(1, oDSs.ItemsByLetter("h").Count)

        ' open, as F_MDIMain.EditDataSets does
        GlobalINIValues.CurrentDataSetKey = oHome.Key
        Call New C_BuildPaths().BuildDataPaths()
        ' The data folder carries a trailing separator, so it is trimmed before being compared
        ' with the bare folder path.
        Assert.Equal(Path.Combine(mtRoot, "Home"), gtApp_Data_Folder.TrimEnd("\"c, "/"c))
        Assert.Equal(gtApp_Data_Folder & "IncComp_bills.xml", gtApp_Bills_Path)

        ' delete
        oDSs.RemoveByKey(oHome.Key)
        oDSs.Save()
        ' Only Primary remains after Home is removed and the list is saved.
        Assert.Equal(1, New C_DataSets(gtApp_Data_Set_Path).Count)
    End Sub

    <Fact>
    Public Sub BudgetSpaces_OpeningASpaceWhoseFolderIsGoneDropsIt()
        Dim oDSs As New C_DataSets(gtApp_Data_Set_Path)
        Dim oGone As C_DataSet = NewSpace("Gone")
        oDSs.Add(oGone, True)
        oDSs.Save()
        ' The folder is deleted after the list is saved, so the saved entry now points at a folder
        ' that no longer exists.
        Directory.Delete(oGone.Path)

        GlobalINIValues.CurrentDataSetKey = oGone.Key
        Call New C_BuildPaths().BuildDataPaths()

        ' With its folder gone, BuildDataPaths falls back to the common folder and also drops the
        ' entry from the saved list; Primary was never added here, which is why the count is zero.
        Assert.Equal(gtApp_Common_Path, gtApp_Data_Folder)
        Assert.Equal(0, New C_DataSets(gtApp_Data_Set_Path).Count)
    End Sub

    <Fact>
    Public Sub BudgetSpaces_KeysStayUniqueAndBackupFoldersInsideASpaceAreRefused()
        Dim oDSs As New C_DataSets(gtApp_Data_Set_Path)
        Dim oA As C_DataSet = NewSpace("A")
        Dim oB As C_DataSet = NewSpace("AB")
        ' Both spaces are given the same key before Add, and the assertion below expects Add to
        ' leave them with different keys.
        oB.Key = oA.Key
        oDSs.Add(oA, True)
        oDSs.Add(oB, True)

        Assert.NotEqual(oA.Key, oB.Key)
        ' A subfolder of a space counts as inside it, and so does the space path written with a
        ' trailing backslash.
        Assert.True(oDSs.ADataSetPath(Path.Combine(oA.Path, "backups")))
        Assert.True(oDSs.ADataSetPath(oA.Path & "\"))
        ' The text of mtRoot\ABC starts with the text of the AB space's path, yet it is refused,
        ' so the check compares whole folder names rather than raw string prefixes.
        Assert.False(oDSs.ADataSetPath(Path.Combine(mtRoot, "ABC")))
    End Sub

    <Fact>
    Public Sub Backup_CompressesTheSpaceFilesAndRestoresThem()
        File.WriteAllText(gtApp_Bills_Path, "<bills/>")
        File.WriteAllText(gtApp_INI_Path, "x=1")
        File.WriteAllText(gtApp_Data_Set_Path, "<sets/>")
        File.WriteAllText(gtApp_Contacts_Path, "<contacts/>")
        ' With contacts backup switched off, the expected archive set below is just the bills and
        ' INI files; neither the space list nor the contacts file is compressed.
        GlobalINIValues.BackUpContacts = False
        Dim tBackup As String = Path.Combine(mtRoot, "backup")
        Directory.CreateDirectory(tBackup)

        ' The constructor performs the whole backup, and the outcome is read from AnError and
        ' ErrorMsg.
        Dim oBackup As New C_Backup_Data_Set(gtApp_Data_Folder, tBackup)

        Assert.False(oBackup.AnError, oBackup.ErrorMsg)
        ' The names are sorted so the comparison does not depend on the order the file system
        ' returns them.
        Dim tNames As String() = Directory.GetFiles(tBackup).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x).ToArray
        Assert.Equal({"IncComp_bills.xml.gz", "IncComp_ini.txt.gz"}, tNames)
        ' Decompressing one archive shows that its content matches what was written, not just that
        ' the file exists.
        Using oIn As New GZipStream(File.OpenRead(Path.Combine(tBackup, "IncComp_bills.xml.gz")), CompressionMode.Decompress), oRead As New StreamReader(oIn)
            Assert.Equal("<bills/>", oRead.ReadToEnd)
        End Using
    End Sub

    <Fact>
    Public Sub Options_AreKeptAfterARestart()
        Using oForm As New F_Options
            ' Show raises the form's Load event before any control is changed, as it would when a
            ' user opens the form.
            oForm.Show()
            oForm.chkShowBackupNagScreen.Checked = False
            ' Index 2 of the link choices maps to CopyBrowser, as the assertion below expects.
            oForm.cmbLinkOption.SelectedIndex = 2
            oForm.chkHideFavoriteContacts.Checked = True
            oForm.btnOK.PerformClick()
        End Using

        ' Fresh structures discard the in-memory values, so the assertions can only pass if the OK
        ' click wrote them to disk.
        LocalINIValues = New S_Local_INI
        GlobalINIValues = New S_Global_INI
        LocalINIValues.ReadINI()
        GlobalINIValues.ReadDSKey()

        Assert.False(LocalINIValues.ShowBackupNagScreen)
        Assert.Equal(M_Enums.LinksChoice.CopyBrowser, LocalINIValues.LinkOption)
        ' This option is read back from the global INI, while the other two come from the local
        ' INI.
        Assert.True(GlobalINIValues.HideFavoriteContacts)
    End Sub

    <Fact>
    Public Sub AutoFill_MemosAreKeptOnceAndDeletedCheckedOnes()
        Dim oMemos As New C_Memos(gtApp_Memos_Path)
        oMemos.Add(New C_Memo With {.Memo = "Rent"})
        oMemos.Add(New C_Memo With {.Memo = "Gas"})
        oMemos.Save()
        oMemos = New C_Memos(gtApp_Memos_Path)
        ' The lowercase lookup finds "Rent", so memo duplicates are matched without regard to
        ' case.
        Assert.True(oMemos.DupMemo("rent"))
        Assert.Equal(2, oMemos.AutoCompleteCollection.Count)

        ' F_Auto_Fill_List removes the checked memos this way before saving
        oMemos.Items.RemoveAll(Function(x) x.Memo = "Rent")
        oMemos.Save()
        Assert.Equal({"Gas"}, New C_Memos(gtApp_Memos_Path).Items.Select(Function(x) x.Memo).ToArray)
    End Sub

    <Fact>
    Public Sub OutgoCategories_AddEditAndImportFromAnotherSpace()
        Dim oCats As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        oCats.Add(New C_Outgo_Category With {.Name = "Food"})
        oCats.Add(New C_Outgo_Category With {.Name = "Rent"})
        ' The category is found by key and renamed without being written back before Save, so the
        ' saved name shows that Item returns the stored category.
        Dim oCat As C_Outgo_Category = oCats.Item(oCats(oCats.Items(0).Key))
        oCat.Name = "Groceries"
        oCats.Save()
        oCats = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        Assert.Equal({"Groceries", "Rent"}, oCats.Items.Select(Function(x) x.Name).ToArray)
        Assert.NotEqual(oCats.Items(0).Key, oCats.Items(1).Key)

        ' Import: the budget space list offers only spaces that hold a categories file.
        Dim oDSs As New C_DataSets(gtApp_Data_Set_Path)
        Dim oWith As C_DataSet = NewSpace("With")
        Dim oWithout As C_DataSet = NewSpace("Without")
        ' With gets a copy of the categories file, while Without holds only a holidays file; which
        ' spaces are offered depends on which file is present.
        File.Copy(gtApp_Outgo_Categories_Path, Path.Combine(oWith.Path, "IncComp_outgo_categories.xml"))
        File.WriteAllText(Path.Combine(oWithout.Path, "IncComp_holidays.xml"), "")
        oDSs.Add(oWith, True)
        oDSs.Add(oWithout, True)
        oDSs.Save()
        Assert.Equal({"With"}, ListedSpaces(F_List.ImportType.OutgoCategories))
        Assert.Equal({"Without"}, ListedSpaces(F_List.ImportType.Holidays))
    End Sub

    ''' <summary>
    ''' Opens the list in budget space mode for one import type and returns the item texts in their
    ''' display order.
    ''' </summary>
    Private Function ListedSpaces(ByVal Import As F_List.ImportType) As String()
        Using oList As New F_List
            oList.TypeOfList = F_List.ListType.DataSets
            oList.TypeOfImport = Import
            oList.Show()
            Return oList.lvwList.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).ToArray
        End Using
    End Function

    Private Function Thanksgiving() As C_Holiday
        Dim oHoliday As New C_Holiday With {.Name = "Thanksgiving", .NumberDays = 2}
        oHoliday.Pattern.TypeOfPattern = M_Enums.TypeOfYearlyPattern.Ordinal
        oHoliday.Pattern.SelectedMonth = 11
        oHoliday.Pattern.NthValue = 4
        ' In November 2026 the 1st is a Sunday, so its Thursdays fall on the 5th, 12th, 19th and
        ' 26th, and the fourth is the 26th.
        oHoliday.Pattern.OrdinalSelectionPattern = 7 ' Thursday
        Return oHoliday
    End Function

    <Fact>
    Public Sub Holidays_AddEditAndDescribe()
        Dim oHolidays As New C_Holidays(gtApp_Holiday_Events_Path)
        oHolidays.Add(Thanksgiving())
        Dim oNewYear As New C_Holiday With {.Name = "New Year"}
        oHolidays.Add(oNewYear)
        oHolidays.Save()

        oHolidays = New C_Holidays(gtApp_Holiday_Events_Path)
        ' The holiday is looked up by key and renamed in place, so the next Save persists the
        ' change.
        Dim oEdit As C_Holiday = oHolidays.Item(oHolidays(oNewYear.Key))
        oEdit.Name = "New Year's Day"
        oHolidays.Save()
        oHolidays = New C_Holidays(gtApp_Holiday_Events_Path)
        ' The renamed holiday keeps its position, so the items keep the order they were added in.
        Assert.Equal({"Thanksgiving", "New Year's Day"}, oHolidays.Items.Select(Function(x) x.Name).ToArray)

        Dim oInterpreter As New C_Pattern_Interpreter
        Dim oThanks As C_Holiday = oHolidays.Item(0)
        ' The next observance is written back into the holiday through the argument for the
        ' requested year, 2026.
        oInterpreter.InterpretYearly(oThanks.Pattern, True, oThanks.NumberDays, oThanks.ObserveOnWeekend, oThanks.NextObservance, 2026)
        Assert.Equal("4th Thursday of November (2 days)", oInterpreter.HappensOn)
        Assert.Equal(New Date(2026, 11, 26), oThanks.NextObservance)
    End Sub

    <Fact>
    Public Sub Holidays_WeekendRuleAndTheDatesAnIncomeMovesOff()
        Dim oInterpreter As New C_Pattern_Interpreter
        Dim oJuly4 As New C_Holiday
        ' The pattern type is left at its default, so month 7 with value 4 describes the 4th of
        ' July.
        oJuly4.Pattern.SelectedMonth = 7
        oJuly4.Pattern.NthValue = 4
        ' 4 July 2026 is a Saturday and 2027 a Sunday
        Assert.Equal({"20260703"}, oInterpreter.ObservedDates(oJuly4.Pattern, 1, True, 2026))
        Assert.Equal({"20270705"}, oInterpreter.ObservedDates(oJuly4.Pattern, 1, True, 2027))
        ' With the weekend flag off, the date stays on the Saturday.
        Assert.Equal({"20260704"}, oInterpreter.ObservedDates(oJuly4.Pattern, 1, False, 2026))

        Dim oHolidays As New C_Holidays(gtApp_Holiday_Events_Path)
        oHolidays.Add(Thanksgiving())
        oHolidays.Add(oJuly4)
        oHolidays.Save()
        Dim oIncome As New C_Income
        ' The income lists only the July holiday, so Thanksgiving is saved but should not affect
        ' it.
        oIncome.Holidays.Add(oJuly4.Key)
        Dim oDates As New C_Projection_Dates(12, New Date(2026, 6, 1))

        Dim tDates As List(Of String) = New C_Get_Holidays(oIncome, oDates).ProjectionHolidays
        ' The Saturday 4 July 2026 appears as its Friday observance, and 26 November is absent
        ' because the income does not list Thanksgiving.
        Assert.Contains("20260703", tDates)
        Assert.DoesNotContain("20261126", tDates)
        ' The moved Monday in 2027 is reported as an unpaid day for this income.
        Assert.True(New C_Get_HolidaysNotPaid(oIncome, oDates).DateIsUnpaidHoliday("20270705"))
    End Sub

    <Fact>
    Public Sub Holidays_DownloadListComesFromTheSetAddress()
        Dim oListener As New Net.HttpListener
        ' Random.Next(20000) yields 0 to 19999, so the port falls between 20000 and 39999, which
        ' lowers the chance of hitting one already in use.
        Dim tUrl As String = "http://127.0.0.1:" & (20000 + New Random().Next(20000)).ToString & "/holiday_files/"
        oListener.Prefixes.Add(tUrl)
        oListener.Start()
        ' GetContext blocks until one request arrives; the task answers it with two CRLF-separated
        ' file names and then closes the response.
        Dim oServe As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                                                         Dim oCtx As Net.HttpListenerContext = oListener.GetContext()
                                                                         Dim bBody As Byte() = Text.Encoding.UTF8.GetBytes("US_United States.xml" & vbCrLf & "CA_Canada.xml" & vbCrLf)
                                                                         oCtx.Response.OutputStream.Write(bBody, 0, bBody.Length)
                                                                         oCtx.Response.Close()
                                                                     End Sub)
        ' The download list is constructed only after the variable points at the local listener,
        ' and the Finally block clears it and stops the listener so later tests are unaffected.
        Environment.SetEnvironmentVariable("ARB_HOLIDAY_FILES_URL", tUrl)
        Try
            Dim oList As New C_Holiday_Download_List
            Assert.False(oList.AnError)
            ' The second line of the served body is expected in the second position.
            Assert.Equal("CA_Canada.xml", oList.HolidayList.Lines(1))
        Finally
            Environment.SetEnvironmentVariable("ARB_HOLIDAY_FILES_URL", Nothing)
            oListener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Contacts_AddEditFavouritesAndLinks()
        Dim oContacts As New C_Contacts(gtApp_Contacts_Path)
        Dim oBank As New C_Contact With {.Name = "Bank", .Email = "bank@example.org", .Favorite = True}
        Dim oAlice As New C_Contact With {.Name = "alice"}
        oContacts.Add(oBank)
        oContacts.Add(oAlice)
        oContacts.Add(New C_Contact With {.Name = "Rates", .URL = "http://127.0.0.1/", .Type = ContactType.CalculatorLink})
        oContacts.Save()

        ' edit, as F_Contact.SavedOK does
        oContacts = New C_Contacts(gtApp_Contacts_Path)
        Dim oEdit As New C_Contact With {.Name = "Zed", .Key = oAlice.Key}
        ' Item(key) yields the position and the indexed setter swaps in the edited contact, which
        ' keeps alice's key but is named Zed.
        oContacts.Item(oContacts.Item(oAlice.Key)) = oEdit
        ' Sorting before Save puts Zed after Bank in the saved file.
        oContacts.Sort()
        oContacts.Save()

        oContacts = New C_Contacts(gtApp_Contacts_Path)
        ' Items(True) returns the ordinary contacts and Items(False) returns the calculator link,
        ' so Rates appears in neither the favourite nor the non-favourite list.
        Assert.Equal({"Bank", "Zed"}, oContacts.Items(True).Select(Function(x) x.Name).ToArray)
        Assert.Equal({"Rates"}, oContacts.Items(False).Select(Function(x) x.Name).ToArray)
        Assert.Equal({"Bank"}, oContacts.ItemsFav.Select(Function(x) x.Name).ToArray)
        Assert.Equal({"Zed"}, oContacts.ItemsNonFav.Select(Function(x) x.Name).ToArray)
        Assert.Equal(1, oContacts.ItemsByLetter("z").Count)
        Assert.Equal("bank@example.org", oContacts.ItemByKey(oBank.Key).Email)
    End Sub

    <Fact>
    Public Sub Contacts_ImportListsOnlySpacesHoldingAContactsFile()
        Dim oDSs As New C_DataSets(gtApp_Data_Set_Path)
        Dim oOther As C_DataSet = NewSpace("Other")
        ' An empty contacts file is enough for Other to be offered, so presence matters, not
        ' content; Empty has no such file.
        File.WriteAllText(Path.Combine(oOther.Path, "IncComp_contacts.xml"), "")
        oDSs.Add(oOther, True)
        oDSs.Add(NewSpace("Empty"), True)
        oDSs.Save()

        Assert.Equal({"Other"}, ListedSpaces(F_List.ImportType.Contacts))
    End Sub

    <Fact>
    Public Sub DeleteOldInfo_LeavesABalanceForwardInPlaceOfOldEntries()
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.Add(NewLedger(M_Enums.LedgerType.Cushion, strCUSHION_KEY))
        oLedgers.Add(NewLedger(M_Enums.LedgerType.SpendingMoney, strSPENDING_MONEY_KEY))
        oLedgers.Add(NewLedger(M_Enums.LedgerType.NonCheckRegister, strNON_CHECK_REGISTER_KEY))
        Dim oCushion As C_Ledger = oLedgers.ItemByParentKey(strCUSHION_KEY)
        ' One transaction is three years old and one is dated today, so the three-month window
        ' keeps only the newer one.
        oCushion.AddTransaction(New C_Ledgers_Transaction With {.Description = "Old", .Amount = 100D, .TransactionDate = Date.Today.AddYears(-3), .TransType = M_Enums.LedgerTransType.Add})
        oCushion.AddTransaction(New C_Ledgers_Transaction With {.Description = "New", .Amount = 50D, .TransactionDate = Date.Today, .TransType = M_Enums.LedgerTransType.Add})
        oLedgers.Save()
        ' the starting spending money entry every budget space gets (F_MDIMain.InitializeDataSet)
        Dim oSpending As New C_Spending_Money
        oSpending.AddAmountChange(New C_Spending_Moneys_Change With {.Description = "Default Entry", .StartDate = Date.Today, .NewAmount = 0})
        Dim oSpendings As New C_Spending_Moneys(gtApp_Spending_Money_Path)
        oSpendings.Add(oSpending)
        oSpendings.Save()

        Using oForm As New F_Delete_History
            oForm.ProjectionDates = New C_Projection_Dates(3)
            oForm.ProjectionMonths = 3
            oForm.Show()
            ' DeleteHistory is private and takes no arguments, so it is found with NonPublic and
            ' Instance binding flags and invoked with Nothing.
            GetType(F_Delete_History).GetMethod("DeleteHistory", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oForm, Nothing)
        End Using

        Dim tLeft As String() = New C_Ledgers_Transactions(oCushion.TransactionsFilePath).Items.Select(Function(x) x.Description & " " & x.Amount.ToString("0")).OrderBy(Function(x) x).ToArray
        ' The 100 old entry is replaced by a balance forward of the same amount while the 50 entry
        ' stays; amounts are formatted without decimals and sorted for comparison.
        Assert.Equal({"Balance forward 100", "New 50"}, tLeft)
    End Sub

End Class
