''' <summary>
''' The common parts: the numeric text box, new keys, date conversions and sort dates, the enum
''' layouts the lists are built from, and the local INI, each in a fresh temp folder.
''' </summary>
Public Class CoreTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder under the system temp path, because xUnit builds a new
    ''' instance of the class for every test and calls Dispose after it.
    ''' </summary>
    Private ReadOnly mtRoot As String = Path.Combine(Path.GetTempPath(), "arb_core_" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(mtRoot)
        ' The INI test reads and writes through this shared global, so pointing it at the temp
        ' folder keeps each test's settings file separate and disposable.
        gtApp_INI_Path = Path.Combine(mtRoot, "IncComp_ini.txt")
        ' The duplicate-key test builds its category collection from this path, so the folder must
        ' exist before any test runs.
        gtApp_Outgo_Categories_Path = Path.Combine(mtRoot, "IncComp_OutgoCategories.xml")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A recursive delete is needed because tests leave INI, CSV, binary and SOAP files behind.
        Directory.Delete(mtRoot, True)
    End Sub

    ''' <summary>
    ''' Types KeyData into a box holding Text with the caret at Caret; True when the key is let
    ''' through.
    ''' </summary>
    Private Function Accepts(ByVal Text As String, ByVal Caret As Integer, ByVal KeyData As Keys, _
                             ByVal MinusOK As Boolean, ByVal DecimalOK As Boolean) As Boolean
        ' A fresh box for every call means no text or caret position carries over from an earlier
        ' keystroke.
        Dim oBox As New TextBox With {.Text = Text}
        oBox.SelectionStart = Caret
        Dim e As New KeyEventArgs(KeyData)
        ' The period is passed as the decimal separator here; the comma test passes a comma
        ' instead.
        Call New C_NumericTextbox(".").ValidateKeystroke(oBox, e, MinusOK, DecimalOK)
        ' ValidateKeystroke reports a refusal by setting SuppressKeyPress, so the key was let
        ' through exactly when that flag stays False.
        Return Not e.SuppressKeyPress
    End Function

    <Fact>
    Public Sub NumericTextbox_AcceptsNumbersAndRefusesTheRest()
        ' Top-row digits, keypad digits, Backspace and the separator key all pass with the caret
        ' at the end of "12".
        Assert.True(Accepts("12", 2, Keys.D5, False, True))
        Assert.True(Accepts("12", 2, Keys.NumPad5, False, True))
        Assert.True(Accepts("12", 2, Keys.Back, False, True))
        Assert.True(Accepts("12", 2, Keys.OemPeriod, False, True))
        Assert.False(Accepts("12", 2, Keys.A, False, True))
        Assert.False(Accepts("12", 2, Keys.Space, False, True))
        ' The shifted top-row 5 is refused even though its key code is a digit.
        Assert.False(Accepts("12", 2, Keys.D5 Or Keys.Shift, False, True))    ' "%"
    End Sub

    <Fact>
    Public Sub NumericTextbox_OneDecimalPointAndOneLeadingMinus()
        ' A second separator is refused once the text already holds one.
        Assert.False(Accepts("1.2", 3, Keys.OemPeriod, False, True))
        ' With DecimalOK False, even the keypad decimal key is refused.
        Assert.False(Accepts("12", 2, Keys.Decimal, False, False))
        ' The comma is not the separator for this instance, so it is treated like any other
        ' symbol.
        Assert.False(Accepts("12", 2, Keys.Oemcomma, False, True))
        ' A minus is accepted only when MinusOK is set, the caret is at position 0 and the text
        ' has no minus yet; the next three lines break one condition each.
        Assert.True(Accepts("12", 0, Keys.OemMinus, True, True))
        Assert.False(Accepts("12", 1, Keys.OemMinus, True, True))
        Assert.False(Accepts("-12", 0, Keys.Subtract, True, True))
        Assert.False(Accepts("12", 0, Keys.OemMinus, False, True))
    End Sub

    <Fact>
    Public Sub NumericTextbox_CommaSeparator()
        Dim oBox As New TextBox With {.Text = "3"}
        oBox.SelectionStart = 1
        Dim oComma As New KeyEventArgs(Keys.Oemcomma)
        Dim oPeriod As New KeyEventArgs(Keys.OemPeriod)
        ' With "," as the separator the roles swap: the comma is let through and the period is
        ' refused.
        Dim oNT As New C_NumericTextbox(",")
        oNT.ValidateKeystroke(oBox, oComma, False, True)
        oNT.ValidateKeystroke(oBox, oPeriod, False, True)
        Assert.False(oComma.SuppressKeyPress)
        Assert.True(oPeriod.SuppressKeyPress)
    End Sub

    <Fact>
    Public Sub Keys_NewKeysAreNumericAndUnique()
        Dim oSeen As New HashSet(Of String)
        ' 200 keys are made back to back; HashSet.Add returns False on a repeat, so any duplicate
        ' fails the assertion.
        For i As Integer = 1 To 200
            Dim tKey As String = (New C_Key).Key
            Assert.True(IsNumeric(tKey))
            Assert.True(oSeen.Add(tKey))
        Next
    End Sub

    <Fact>
    Public Sub Keys_DuplicateKeyInACollectionGetsTheNextFreeOne()
        ' "0" and "1" are the card interest and fees categories, so a new category keyed "0" moves
        ' on to "2".
        Dim oCats As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        Dim oCat As New C_Outgo_Category With {.Key = "0", .Name = "Food"}
        oCats.Add(oCat)
        ' Add changes the key on the object it was given, so the caller's reference sees the new
        ' key.
        Assert.Equal("2", oCat.Key)
    End Sub

    <Fact>
    Public Sub Dates_SortDatesAndBack()
        Dim oDM As New C_DateMethods
        Dim dDate As New Date(2026, 3, 7)
        ' The default member, SortDate, DateVal and Item all give the same year-month-day digit
        ' string.
        Assert.Equal("20260307", oDM(dDate))
        Assert.Equal("20260307", oDM.SortDate(dDate))
        Assert.Equal("20260307", oDM.DateVal(dDate))
        Assert.Equal("20260307", oDM.Item(dDate))
        Assert.Equal(dDate, oDM.BuildDate("20260307"))
        Assert.Equal(dDate, New C_Date("20260307").BaseDate)
        Assert.Equal("20260307", New C_Date(dDate).SortDateString)
        ' sort dates compare in date order as strings
        Assert.True(oDM.SortDate(New Date(2025, 12, 31)) < oDM.SortDate(New Date(2026, 1, 1)))
        ' MonthYear ignores the day, so the first and last days of a month match, while the same
        ' month in a different year does not.
        Assert.Equal(oDM.MonthYear(New Date(2026, 3, 1)), oDM.MonthYear(New Date(2026, 3, 31)))
        Assert.NotEqual(oDM.MonthYear(New Date(2026, 3, 1)), oDM.MonthYear(New Date(2027, 3, 1)))
        ' A day-first culture builds the same dates.
        Dim oCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' A culture that reads dates day first checks that BuildDate does not depend on the
        ' thread's culture; the three-argument form takes month, day and year in that order.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Assert.Equal(dDate, oDM.BuildDate("20260307"))
            Assert.Equal(New Date(2026, 3, 15), oDM.BuildDate("3", "15", "2026"))
        Finally
            ' Restoring the culture in Finally keeps a failed assertion from leaving the day-first
            ' culture on the thread for later tests.
            Threading.Thread.CurrentThread.CurrentCulture = oCulture
        End Try
    End Sub

    <Fact>
    Public Sub Dates_AddDaysAgainstTheWorkdayOptionStillCountsTheDays()
        Dim oNoHolidays As New List(Of String)
        Dim oDate As New C_Date(New Date(2026, 3, 6))       ' a Friday
        oDate.AddDays(3, oNoHolidays, M_Enums.OnWeekendAction.WorkdayBefore)
        ' Friday plus three calendar days lands on a Monday, so the weekend option never comes
        ' into play.
        Assert.Equal(New Date(2026, 3, 9), oDate.BaseDate)
        oDate.AddDays(-3, oNoHolidays, M_Enums.OnWeekendAction.WorkdayAfter)
        Assert.Equal(New Date(2026, 3, 6), oDate.BaseDate)
        ' Landing on the weekend still moves to the workday before.
        oDate.AddDays(2, oNoHolidays, M_Enums.OnWeekendAction.WorkdayBefore)
        ' Friday plus two is a Sunday; WorkdayBefore pulls it back to the Friday, leaving the date
        ' where it started.
        Assert.Equal(New Date(2026, 3, 6), oDate.BaseDate)
    End Sub

    <Fact>
    Public Sub Dates_AddWeeksMonthsYearsWithNotReceivedKeepTheWeekendDate()
        Dim oDate As New C_Date(New Date(2026, 3, 7))       ' a Saturday
        oDate.AddWeeks(1, New List(Of String), M_Enums.OnWeekendAction.NotReceived)
        ' Under NotReceived, a Saturday plus one week stays on a Saturday instead of moving to a
        ' workday.
        Assert.Equal(New Date(2026, 3, 14), oDate.BaseDate)
        ' The holiday list holds the exact date the month step lands on, and NotReceived still
        ' keeps that date.
        oDate.AddMonths(1, New List(Of String) From {"20260414"}, M_Enums.OnWeekendAction.NotReceived)
        Assert.Equal(New Date(2026, 4, 14), oDate.BaseDate)
        oDate.AddYears(4, New List(Of String) From {"20300414"}, M_Enums.OnWeekendAction.NotReceived)
        Assert.Equal(New Date(2030, 4, 14), oDate.BaseDate)
    End Sub

    <Fact>
    Public Sub Strings_ReplaceStringReplacesEachMatchOnce()
        Dim oStrings As New C_Strings
        Assert.Equal("+a+", oStrings.ReplaceString("-a-", "-", "+"))
        Assert.Equal("+", oStrings.ReplaceString("-", "-", "+"))
        Assert.Equal("&x", oStrings.ReplaceString("&amp;x", "&amp;", "&"))
        Assert.Equal("x&", oStrings.ReplaceString("x&amp;", "&amp;", "&"))
        Assert.Equal("&", oStrings.ReplaceString("&amp;", "&amp;", "&"))
        ' Matches are found left to right without overlap, so each "--" pair becomes one "+".
        Assert.Equal("+a+b+", oStrings.ReplaceString("--a--b--", "--", "+"))
        ' In "a---", the first two dashes match and the leftover single dash is kept as it is.
        Assert.Equal("a+-", oStrings.ReplaceString("a---", "--", "+"))
        ' All five markup entities are decoded in one call, with the result the assertion expects.
        Assert.Equal("<b> & 'x'", oStrings.ConvertMarkupChar("&lt;b&gt; &amp; &quot;x&apos;"))
    End Sub

    <Fact>
    Public Sub Enums_TransactionTypesOfferedPerLedger()
        Dim oBox As New ComboBox
        PopulateTransType(oBox, M_Enums.LedgerType.Cushion)
        ' A cushion ledger offers exactly these two types, in this order.
        Assert.Equal(New String() {"Add", "Withdraw"}, oBox.Items.Cast(Of C_ComboboxItemWithTag).Select(Function(x) x.DisplayText).ToArray)
        PopulateTransType(oBox, M_Enums.LedgerType.CreditCard, False)
        ' ItemTag holds the transaction type as a number, so it is converted back to the enum for
        ' the checks below.
        Dim aTypes = oBox.Items.Cast(Of C_ComboboxItemWithTag).Select(Function(x) CType(CInt(x.ItemTag), M_Enums.LedgerTransType)).ToList
        Assert.Contains(M_Enums.LedgerTransType.Charge, aTypes)
        Assert.Contains(M_Enums.LedgerTransType.Refund, aTypes)
        Assert.DoesNotContain(M_Enums.LedgerTransType.Payment, aTypes)
        Assert.DoesNotContain(M_Enums.LedgerTransType.Add, aTypes)
        ' The third argument decides whether Payment is offered for a card ledger; with False it
        ' was absent, with True it appears.
        PopulateTransType(oBox, M_Enums.LedgerType.CreditCard, True)
        Assert.Contains("Payment", oBox.Items.Cast(Of C_ComboboxItemWithTag).Select(Function(x) x.DisplayText))
    End Sub

    <Fact>
    Public Sub Enums_HowPaidListMatchesTheValues()
        ' The how-paid box, the bill editor and the payment history all read the index as the value.
        Dim oBox As New ComboBox
        PopulateHowPaid(oBox)
        For i As Integer = 0 To oBox.Items.Count - 1
            ' The loop index is used as the enum value, so this relies on HowPaid values running
            ' 0, 1, 2 and so on, with each one at its own box position.
            Dim tName As String = [Enum].GetName(GetType(M_Enums.HowPaid), i)
            Assert.Equal(SplitEnumName(tName, False), CType(oBox.Items(i), C_ComboboxItemWithTag).DisplayText)
        Next
        ' The count check catches extra or missing items that the loop alone would not notice.
        Assert.Equal([Enum].GetValues(GetType(M_Enums.HowPaid)).Length, oBox.Items.Count)
    End Sub

    <Fact>
    Public Sub Enums_PaymentHistoryGroupsAreTheFourPayeeGroups()
        ' F_History_Payments offers the names at positions 3 to 6.
        Dim tNames As String() = [Enum].GetNames(GetType(M_Enums.ProjectionGroup))
        ' GetNames returns names in value order, so positions 3 to 6 must be the four payee groups
        ' in this order.
        Assert.Equal(New String() {"BillPayments", "CreditCardPayments", "SinkingFundSetAsides", "SavingSetAsides"}, tNames.Skip(3).Take(4).ToArray)
    End Sub

    <Fact>
    Public Sub LocalINI_WrittenAndReadBack()
        Dim oINI As New S_Local_INI
        oINI.ReadINI()                          ' no file yet: defaults, written out
        Assert.True(File.Exists(gtApp_INI_Path))
        ' A missing file gives PayBillsTop a default of -1 and a normal window state.
        Assert.Equal(-1, oINI.PayBillsTop)
        Assert.Equal(FormWindowState.Normal, oINI.MeWindowstate)

        oINI.ProjectionMonths = 7
        oINI.HiliteOutgoNumbersOnly = True
        oINI.ShowRowTotals = True
        oINI.StartAtBottom = True
        oINI.LinkOption = M_Enums.LinksChoice.CopyBrowser
        oINI.EmailOption = EmailChoice.CopyEmail
        oINI.ShownPanel = M_Enums.ShownMainPanel.Bills
        oINI.LedgersWindowState = FormWindowState.Maximized
        oINI.PrintFontSize = 9.5F
        oINI.FirstColumn = DayOfWeek.Monday
        ' The title contains an equals sign that has to survive the round trip inside the value.
        oINI.chtNWChartTitle = "Net = worth"
        oINI.StaticProjectionDate = "20260115"
        oINI.WriteINI()

        ' A new instance makes sure the values come from the file and not from memory.
        Dim oBack As New S_Local_INI
        oBack.ReadINI()
        Assert.Equal(7, oBack.ProjectionMonths)
        Assert.True(oBack.HiliteOutgoNumbersOnly)
        Assert.True(oBack.ShowRowTotals)
        Assert.True(oBack.StartAtBottom)
        Assert.Equal(M_Enums.LinksChoice.CopyBrowser, oBack.LinkOption)
        Assert.Equal(EmailChoice.CopyEmail, oBack.EmailOption)
        Assert.Equal(M_Enums.ShownMainPanel.Bills, oBack.ShownPanel)
        Assert.Equal(FormWindowState.Maximized, oBack.LedgersWindowState)
        Assert.Equal(9.5F, oBack.PrintFontSize)
        Assert.Equal(DayOfWeek.Monday, oBack.FirstColumn)
        Assert.Equal("Net = worth", oBack.chtNWChartTitle)
        Assert.Equal("20260115", oBack.StaticProjectionDate)
        ' PayBillsTop was never set, so its default of -1 is written out and read back unchanged.
        Assert.Equal(-1, oBack.PayBillsTop)
    End Sub

    <Fact>
    Public Sub ReadCSV_QuotedFieldsKeepTheirCommas()
        Dim tFile As String = Path.Combine(mtRoot, "bank.csv")
        ' The second field is quoted and contains a comma, so splitting on every comma would give
        ' four fields.
        File.WriteAllLines(tFile, {"Date,Description,Amount", "01/05/2026,""Shop, Inc."",-12.50"})
        Dim oCSV As New C_Read_CSV(tFile)
        ' The header line counts as a row, so the data row sits at index 1.
        Assert.Equal(2, oCSV.Count)
        Assert.Equal(New String() {"01/05/2026", "Shop, Inc.", "-12.50"}, oCSV.Rows(1))
    End Sub

    <Fact>
    Public Sub SavedLists_SaveOverAnEarlierOneAndReadBackOnlyPlainValues()
        Dim oFF As New C_Folders_And_Files
        Dim tBin As String = Path.Combine(mtRoot, "list.bin")
        Dim tSoap As String = Path.Combine(mtRoot, "list.soap")
        ' Decimal, Integer and Double hold values that could look alike, and element-by-element
        ' equality also compares type, so each type must come back as it went in.
        Dim aValues As Object() = {"rent", 12.5D, 3, 2.5R, True}
        Dim tError As String = ""
        ' A second save to the same path replaces the first.
        oFF.BinarySerializeArraylist(tBin, New Collections.ArrayList From {"old"})
        oFF.BinarySerializeArraylist(tBin, New Collections.ArrayList(aValues), tError)
        Assert.Equal("", tError)
        Assert.Equal(aValues, oFF.BinaryDeserializeArraylist(tBin, tError).ToArray)
        Assert.Equal("", tError)
        oFF.SoapSerializeArraylist(tSoap, New Collections.ArrayList From {"old"})
        oFF.SoapSerializeArraylist(tSoap, New Collections.ArrayList(aValues), tError)
        Assert.Equal("", tError)
        Assert.Equal(aValues, oFF.SoapDeserializeArraylist(tSoap, tError).ToArray)
        Assert.Equal("", tError)
        ' A file naming any other type is refused before that type is built. (Mono's SOAP reader
        ' asks the binder only about types outside mscorlib.)
        oFF.BinarySerializeArraylist(tBin, New Collections.ArrayList From {New Collections.Hashtable})
        ' A refused binary file gives an empty list, while a refused SOAP file gives Nothing (see
        ' the SOAP check below); both set the error text.
        Assert.Empty(oFF.BinaryDeserializeArraylist(tBin, tError))
        Assert.NotEqual("", tError)
        oFF.SoapSerializeArraylist(tSoap, New Collections.ArrayList From {New Collections.Specialized.StringCollection})
        Assert.Null(oFF.SoapDeserializeArraylist(tSoap, tError))
        Assert.NotEqual("", tError)
    End Sub

End Class
