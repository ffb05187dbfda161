' Keeps one budget space's window bounds, layout, projection, print and calendar choices as public
' fields and moves them to and from a text file of key=value lines. ReadINI first gives every
' field its default, writes a file of those defaults when none exists, then reads the file line by
' line and overwrites each field whose key it finds. WriteINI rewrites the whole file from the
' fields, one line per field, through wir. Every setting takes part in five places that must
' agree: its field, its key constant, a wir line, a default in ReadINI and a Case in ReadINI.
Imports System.IO
''' <summary>
''' The settings of one budget space (window bounds, display and print choices), kept in the
''' text file gtApp_INI_Path as key=value lines, the way S_Global_INI keeps the global ones.
''' As a Structure, assignment copies every field, so WriteINI saves only the copy it is called on.
''' </summary>
Public Structure S_Local_INI
    ''' <summary>
    ''' Separator between key and value: wir joins each line with it and ReadINI splits at its first
    ''' occurrence, so a key must never contain "=" while a value may.
    ''' </summary>
    Const strEQ As String = "="

    ''' <summary>
    ''' Each window group below holds Top, Left, Height, Width and WindowState for one form. ReadINI
    ''' starts the four numbers at -1 and the state at Normal, and only a matching line in the file
    ''' replaces them.
    ''' </summary>
    Public MeTop As Integer
    Public MeLeft As Integer
    Public MeHeight As Integer
    Public MeWidth As Integer
    ''' <summary>
    ''' Window states go to the file as integers through CInt, e.g. Maximized as 2 (the Windows
    ''' Forms values are Normal 0, Minimized 1, Maximized 2), and come back through CType.
    ''' </summary>
    Public MeWindowstate As FormWindowState
    Public BalChkTop As Integer
    Public BalChkLeft As Integer
    Public BalChkHeight As Integer
    Public BalChkWidth As Integer
    Public BalChkWindowState As FormWindowState
    Public CCActTop As Integer
    Public CCActLeft As Integer
    Public CCActHeight As Integer
    Public CCActWidth As Integer
    Public CCActWindowState As FormWindowState
    ''' <summary>
    ''' This window keeps only a position, with no height, width or state field, so it has two keys,
    ''' two wir lines, two defaults and two Cases rather than five.
    ''' </summary>
    Public CCCrdInfTop As Integer
    Public CCCrdInfLeft As Integer
    Public ChIncTop As Integer
    Public ChIncLeft As Integer
    Public ChIncHeight As Integer
    Public ChIncWidth As Integer
    Public ChIncWindowState As FormWindowState
    Public ChIvOTop As Integer
    Public ChIvOLeft As Integer
    Public ChIvOHeight As Integer
    Public ChIvOWidth As Integer
    Public ChIvOWindowState As FormWindowState
    Public CrCReconTop As Integer
    Public CrCReconLeft As Integer
    Public CrCReconHeight As Integer
    Public CrCReconWidth As Integer
    Public CrCReconWindowState As FormWindowState
    Public HistPymtTop As Integer
    Public HistPymtLeft As Integer
    Public HistPymtHeight As Integer
    Public HistPymtWidth As Integer
    Public HistPymtWindowState As FormWindowState
    Public LedgersTop As Integer
    Public LedgersLeft As Integer
    Public LedgersHeight As Integer
    Public LedgersWidth As Integer
    Public LedgersWindowState As FormWindowState
    Public LnAmortTop As Integer
    Public LnAmortLeft As Integer
    Public LnAmortHeight As Integer
    Public LnAmortWidth As Integer
    Public LnAmortWindowState As FormWindowState
    Public PBHistTop As Integer
    Public PBHistLeft As Integer
    Public PBHistHeight As Integer
    Public PBHistWidth As Integer
    Public PBHistWindowState As FormWindowState
    Public PayBillsTop As Integer
    Public PayBillsLeft As Integer
    Public PayBillsHeight As Integer
    Public PayBillsWidth As Integer
    Public PayBillsWindowState As FormWindowState
    Public RefCalTop As Integer
    Public RefCalLeft As Integer
    Public RefCalHeight As Integer
    Public RefCalWidth As Integer
    Public RefCalWindowState As FormWindowState
    ''' <summary>
    ''' Layout of the main window: PanelWidth starts at 180 and DescriptionColWidth at 200, and both
    ''' left panel flags start True.
    ''' </summary>
    Public PanelWidth As Integer
    Public LeftPanelOpen As Boolean
    Public ViewLeftPanel As Boolean
    Public DescriptionColWidth As Integer
    Public ShowGroups As Boolean
    ''' <summary>
    ''' Saved as its integer. CType to an enum does not check range, so a number with no
    ''' ShownMainPanel member, e.g. 99, is read without error and kept as that number; the default
    ''' is Projection (1).
    ''' </summary>
    Public ShownPanel As M_Enums.ShownMainPanel
    Public ShowRowTotals As Boolean
    ''' <summary>
    ''' The six subtotal flags all start False and each is saved and read on its own key.
    ''' </summary>
    Public SubtotalIncome As Boolean
    Public SubtotalBills As Boolean
    Public SubtotalCreditCards As Boolean
    Public SubtotalSpecialFocus As Boolean
    Public SubtotalSavings As Boolean
    Public SubtotalAllOnExit As Boolean
    ''' <summary>
    ''' ProjectionMonths starts at 3 and ColumnAdjustment at 0.
    ''' </summary>
    Public ProjectionMonths As Integer
    Public ColumnAdjustment As Integer
    ''' <summary>
    ''' Of the display flags from here to HideSMWhenNoSetAsideScheduled, ShowGridlines,
    ''' ShowPaymentCategories, ShowAutoDeposit and ShowBackupNagScreen start True and the rest start
    ''' False.
    ''' </summary>
    Public HiliteOutgoNumbersOnly As Boolean
    Public ShowZeros As Boolean
    Public ShowGridlines As Boolean
    Public ShowPaymentCategories As Boolean
    Public ShowAdjustReminder As Boolean
    Public ShowAutoDeposit As Boolean
    Public ShowBackupNagScreen As Boolean
    Public StartAtBottom As Boolean
    Public HideBillsWhenNoPaymentDue As Boolean
    Public HideCCWhenNoPaymentDue As Boolean
    Public HideSMWhenNoSetAsideScheduled As Boolean
    ''' <summary>
    ''' Both options are saved as integers and both start at their 0 member, AskEmail and NotChosen.
    ''' </summary>
    Public EmailOption As EmailChoice
    Public LinkOption As M_Enums.LinksChoice
    ''' <summary>
    ''' The text settings here and below start empty and are written exactly as held; ReadINI takes
    ''' all text after the first "=", so a value may itself contain "=" and keeps any spaces it has.
    ''' </summary>
    Public SpendingMoneyName As String
    Public LastDateDataSetOpened As String
    Public OldInfoLastDeleteDate As String
    ''' <summary>
    ''' StaticProjectionDate is kept as plain text; nothing in this structure parses it as a date.
    ''' </summary>
    Public StaticProjection As Boolean
    Public StaticProjectionDate As String
    Public PlanExportCSVPath As String
    Public PlanExportTSVPath As String
    Public chtNWChartTitle As String
    ''' <summary>
    ''' Print settings start with a centered heading, column spacing 2 and font size 8.
    ''' PrintFontSize is the only Single here and the only value formatted with the invariant
    ''' culture.
    ''' </summary>
    Public PrintCenterHeading As Boolean
    Public PrintColumnSpacing As Integer
    Public PrintFontSize As Single
    ''' <summary>
    ''' The calendar starts with 3 columns and 1 row, today's date shown and week numbers hidden.
    ''' </summary>
    Public CalendarColumns As Integer
    Public CalendarRows As Integer
    ''' <summary>
    ''' The calendar's first day as its Day value (F_Calendar casts it to and from Day).
    ''' </summary>
    Public FirstColumn As DayOfWeek
    Public ShowWeekNbrs As Boolean
    Public ShowTodaysDate As Boolean

    ''' <summary>
    ''' These strings are the keys actually stored in the file. Changing one orphans the old line:
    ''' the next ReadINI ignores it and the field keeps its default, and the next WriteINI leaves it
    ''' out. Each key must also stay distinct, since ReadINI's Select Case takes the first matching
    ''' Case and a second field with the same key would never be read back.
    ''' </summary>
    Const strKey_MeTop As String = "MainTop"
    Const strKey_MeLeft As String = "MainLft"
    Const strKey_MeHeight As String = "MainHgt"
    Const strKey_MeWidth As String = "MainWid"
    Const strKey_MeWindowstate As String = "MainWSt"
    Const strKey_BalChkTop As String = "BalCTop"
    Const strKey_BalChkLeft As String = "BalCLft"
    Const strKey_BalChkHeight As String = "BalCHgt"
    Const strKey_BalChkWidth As String = "BalCWid"
    Const strKey_BalChkWindowState As String = "BalCWSt"
    Const strKey_CCActTop As String = "CCAcTop"
    Const strKey_CCActLeft As String = "CCAcLft"
    Const strKey_CCActHeight As String = "CCAcHgt"
    Const strKey_CCActWidth As String = "CCAcWid"
    Const strKey_CCActWindowState As String = "CCAcWSt"
    ''' <summary>
    ''' Only two keys for this window, matching its two fields.
    ''' </summary>
    Const strKey_CCCrdInfTop As String = "CCInTop"
    Const strKey_CCCrdInfLeft As String = "CCInLft"
    Const strKey_ChIncTop As String = "ChInTop"
    Const strKey_ChIncLeft As String = "ChInLft"
    Const strKey_ChIncHeight As String = "ChInHgt"
    Const strKey_ChIncWidth As String = "ChInWid"
    Const strKey_ChIncWindowState As String = "ChInWSt"
    Const strKey_ChIvOTop As String = "ChIOTop"
    Const strKey_ChIvOLeft As String = "ChIOLft"
    Const strKey_ChIvOHeight As String = "ChIOHgt"
    Const strKey_ChIvOWidth As String = "ChIOWid"
    Const strKey_ChIvOWindowState As String = "ChIOWSt"
    Const strKey_CrCReconTop As String = "CCRcTop"
    Const strKey_CrCReconLeft As String = "CCRcLft"
    Const strKey_CrCReconHeight As String = "CCRcHgt"
    Const strKey_CrCReconWidth As String = "CCRcWid"
    Const strKey_CrCReconWindowState As String = "CCRcWSt"
    Const strKey_HistPymtTop As String = "HiPyTop"
    Const strKey_HistPymtLeft As String = "HiPyLft"
    Const strKey_HistPymtHeight As String = "HiPyHgt"
    Const strKey_HistPymtWidth As String = "HiPyWid"
    Const strKey_HistPymtWindowState As String = "HiPyWSt"
    Const strKey_LedgersTop As String = "LedgTop"
    Const strKey_LedgersLeft As String = "LedgLft"
    Const strKey_LedgersHeight As String = "LedgHgt"
    Const strKey_LedgersWidth As String = "LedgWid"
    Const strKey_LedgersWindowState As String = "LedgWSt"
    Const strKey_LnAmortTop As String = "LnAmTop"
    Const strKey_LnAmortLeft As String = "LnAmLft"
    Const strKey_LnAmortHeight As String = "LnAmHgt"
    Const strKey_LnAmortWidth As String = "LnAmWid"
    Const strKey_LnAmortWindowState As String = "LnAmWSt"
    Const strKey_PBHistTop As String = "PBHiTop"
    Const strKey_PBHistLeft As String = "PBHiLft"
    Const strKey_PBHistHeight As String = "PBHiHgt"
    Const strKey_PBHistWidth As String = "PBHiWid"
    Const strKey_PBHistWindowState As String = "PBHiWSt"
    Const strKey_PayBillsTop As String = "PayBTop"
    Const strKey_PayBillsLeft As String = "PayBLft"
    Const strKey_PayBillsHeight As String = "PayBHgt"
    Const strKey_PayBillsWidth As String = "PayBWid"
    Const strKey_PayBillsWindowState As String = "PayBWSt"
    Const strKey_RefCalTop As String = "RCalTop"
    Const strKey_RefCalLeft As String = "RCalLft"
    Const strKey_RefCalHeight As String = "RCalHgt"
    Const strKey_RefCalWidth As String = "RCalWid"
    Const strKey_RefCalWindowState As String = "RCalWSt"
    ''' <summary>
    ''' Keys are compared whole, so their lengths may differ, as "SubInc" and "ColAdj" do beside the
    ''' seven-letter ones.
    ''' </summary>
    Const strKey_PanelWidth As String = "PnlWdth"
    Const strKey_LeftPanelOpen As String = "LPnlOpn"
    Const strKey_ViewLeftPanel As String = "ViewLPn"
    Const strKey_DescriptionColWidth As String = "DescCol"
    Const strKey_ShowGroups As String = "ShwGrps"
    Const strKey_ShownPanel As String = "ShwnPnl"
    Const strKey_ShowRowTotals As String = "ShwRwTo"
    Const strKey_SubtotalIncome As String = "SubInc"
    Const strKey_SubtotalBills As String = "SubBill"
    Const strKey_SubtotalCreditCards As String = "SubCCs"
    Const strKey_SubtotalSpecialFocus As String = "SubSpFo"
    Const strKey_SubtotalSavings As String = "SubSav"
    Const strKey_SubtotalAllOnExit As String = "SubAlEx"
    Const strKey_ProjectionMonths As String = "ProjMos"
    Const strKey_ColumnAdjustment As String = "ColAdj"
    Const strKey_HiliteOutgoNumbersOnly As String = "HiOgNbr"
    Const strKey_ShowZeros As String = "ShwZero"
    Const strKey_ShowGridlines As String = "ShwGrid"
    Const strKey_ShowPaymentCategories As String = "ShwPyCa"
    Const strKey_ShowAdjustReminder As String = "ShwAdjR"
    Const strKey_ShowAutoDeposit As String = "ShwAuDp"
    Const strKey_ShowBackupNagScreen As String = "ShwBkNg"
    Const strKey_StartAtBottom As String = "StrtBot"
    Const strKey_HideBillsWhenNoPaymentDue As String = "HideBls"
    Const strKey_HideCCWhenNoPaymentDue As String = "HideCCs"
    Const strKey_HideSMWhenNoSetAsideScheduled As String = "HideSMs"
    Const strKey_EmailOption As String = "EmailOp"
    Const strKey_LinkOption As String = "LinkOpt"
    Const strKey_SpendingMoneyName As String = "SpMnyNm"
    Const strKey_LastDateDataSetOpened As String = "LstDSOp"
    Const strKey_OldInfoLastDeleteDate As String = "OldInDl"
    Const strKey_StaticProjection As String = "StatPrj"
    Const strKey_StaticProjectionDate As String = "StatPDt"
    Const strKey_PlanExportCSVPath As String = "PlnCSVP"
    Const strKey_PlanExportTSVPath As String = "PlnTSVP"
    Const strKey_chtNWChartTitle As String = "NWChTtl"
    Const strKey_PrintCenterHeading As String = "PrCntHd"
    Const strKey_PrintColumnSpacing As String = "PrColSp"
    Const strKey_PrintFontSize As String = "PrFntSz"
    Const strKey_CalendarColumns As String = "CalCols"
    Const strKey_CalendarRows As String = "CalRows"
    ''' <summary>
    ''' Key of FirstColumn, whose value is the integer of the Day it holds.
    ''' </summary>
    Const strKey_FirstColumn As String = "CalFrCo"
    Const strKey_ShowWeekNbrs As String = "CalWkNb"
    Const strKey_ShowTodaysDate As String = "CalToda"

#Region " Write INI "

    ''' <summary>
    ''' Writes every field, one "key=value" line each, in declaration order. ReadINI matches lines
    ''' by key, so the order of the lines does not matter to it.
    ''' </summary>
    Public Sub WriteINI()
        ' File.CreateText replaces any existing file, so every setting is written here.
        Dim SR As StreamWriter = File.CreateText(gtApp_INI_Path)
        ' The Finally closes the writer even if a line fails, so the file is released; ReadINI
        ' opens the same path right after calling this when the file was missing.
        Try
            ' e.g. MeTop 120 becomes the line "MainTop=120", which ReadINI turns back into 120
            ' with Convert.ToInt32.
            wir(SR, strKey_MeTop, MeTop.ToString)
            wir(SR, strKey_MeLeft, MeLeft.ToString)
            wir(SR, strKey_MeHeight, MeHeight.ToString)
            wir(SR, strKey_MeWidth, MeWidth.ToString)
            ' CInt writes the state's number, e.g. "MainWSt=2" for Maximized, because ReadINI
            ' parses the value as an integer, not a name.
            wir(SR, strKey_MeWindowstate, CInt(MeWindowstate).ToString)
            wir(SR, strKey_BalChkTop, BalChkTop.ToString)
            wir(SR, strKey_BalChkLeft, BalChkLeft.ToString)
            wir(SR, strKey_BalChkHeight, BalChkHeight.ToString)
            wir(SR, strKey_BalChkWidth, BalChkWidth.ToString)
            wir(SR, strKey_BalChkWindowState, CInt(BalChkWindowState).ToString)
            wir(SR, strKey_CCActTop, CCActTop.ToString)
            wir(SR, strKey_CCActLeft, CCActLeft.ToString)
            wir(SR, strKey_CCActHeight, CCActHeight.ToString)
            wir(SR, strKey_CCActWidth, CCActWidth.ToString)
            wir(SR, strKey_CCActWindowState, CInt(CCActWindowState).ToString)
            wir(SR, strKey_CCCrdInfTop, CCCrdInfTop.ToString)
            wir(SR, strKey_CCCrdInfLeft, CCCrdInfLeft.ToString)
            wir(SR, strKey_ChIncTop, ChIncTop.ToString)
            wir(SR, strKey_ChIncLeft, ChIncLeft.ToString)
            wir(SR, strKey_ChIncHeight, ChIncHeight.ToString)
            wir(SR, strKey_ChIncWidth, ChIncWidth.ToString)
            wir(SR, strKey_ChIncWindowState, CInt(ChIncWindowState).ToString)
            wir(SR, strKey_ChIvOTop, ChIvOTop.ToString)
            wir(SR, strKey_ChIvOLeft, ChIvOLeft.ToString)
            wir(SR, strKey_ChIvOHeight, ChIvOHeight.ToString)
            wir(SR, strKey_ChIvOWidth, ChIvOWidth.ToString)
            wir(SR, strKey_ChIvOWindowState, CInt(ChIvOWindowState).ToString)
            wir(SR, strKey_CrCReconTop, CrCReconTop.ToString)
            wir(SR, strKey_CrCReconLeft, CrCReconLeft.ToString)
            wir(SR, strKey_CrCReconHeight, CrCReconHeight.ToString)
            wir(SR, strKey_CrCReconWidth, CrCReconWidth.ToString)
            wir(SR, strKey_CrCReconWindowState, CInt(CrCReconWindowState).ToString)
            wir(SR, strKey_HistPymtTop, HistPymtTop.ToString)
            wir(SR, strKey_HistPymtLeft, HistPymtLeft.ToString)
            wir(SR, strKey_HistPymtHeight, HistPymtHeight.ToString)
            wir(SR, strKey_HistPymtWidth, HistPymtWidth.ToString)
            wir(SR, strKey_HistPymtWindowState, CInt(HistPymtWindowState).ToString)
            wir(SR, strKey_LedgersTop, LedgersTop.ToString)
            wir(SR, strKey_LedgersLeft, LedgersLeft.ToString)
            wir(SR, strKey_LedgersHeight, LedgersHeight.ToString)
            wir(SR, strKey_LedgersWidth, LedgersWidth.ToString)
            wir(SR, strKey_LedgersWindowState, CInt(LedgersWindowState).ToString)
            wir(SR, strKey_LnAmortTop, LnAmortTop.ToString)
            wir(SR, strKey_LnAmortLeft, LnAmortLeft.ToString)
            wir(SR, strKey_LnAmortHeight, LnAmortHeight.ToString)
            wir(SR, strKey_LnAmortWidth, LnAmortWidth.ToString)
            wir(SR, strKey_LnAmortWindowState, CInt(LnAmortWindowState).ToString)
            wir(SR, strKey_PBHistTop, PBHistTop.ToString)
            wir(SR, strKey_PBHistLeft, PBHistLeft.ToString)
            wir(SR, strKey_PBHistHeight, PBHistHeight.ToString)
            wir(SR, strKey_PBHistWidth, PBHistWidth.ToString)
            wir(SR, strKey_PBHistWindowState, CInt(PBHistWindowState).ToString)
            wir(SR, strKey_PayBillsTop, PayBillsTop.ToString)
            wir(SR, strKey_PayBillsLeft, PayBillsLeft.ToString)
            wir(SR, strKey_PayBillsHeight, PayBillsHeight.ToString)
            wir(SR, strKey_PayBillsWidth, PayBillsWidth.ToString)
            wir(SR, strKey_PayBillsWindowState, CInt(PayBillsWindowState).ToString)
            wir(SR, strKey_RefCalTop, RefCalTop.ToString)
            wir(SR, strKey_RefCalLeft, RefCalLeft.ToString)
            wir(SR, strKey_RefCalHeight, RefCalHeight.ToString)
            wir(SR, strKey_RefCalWidth, RefCalWidth.ToString)
            wir(SR, strKey_RefCalWindowState, CInt(RefCalWindowState).ToString)
            wir(SR, strKey_PanelWidth, PanelWidth.ToString)
            ' Boolean.ToString writes "True" or "False", which Convert.ToBoolean in ReadINI parses
            ' back.
            wir(SR, strKey_LeftPanelOpen, LeftPanelOpen.ToString)
            wir(SR, strKey_ViewLeftPanel, ViewLeftPanel.ToString)
            wir(SR, strKey_DescriptionColWidth, DescriptionColWidth.ToString)
            wir(SR, strKey_ShowGroups, ShowGroups.ToString)
            ' e.g. Projection is written as "ShwnPnl=1".
            wir(SR, strKey_ShownPanel, CInt(ShownPanel).ToString)
            wir(SR, strKey_ShowRowTotals, ShowRowTotals.ToString)
            wir(SR, strKey_SubtotalIncome, SubtotalIncome.ToString)
            wir(SR, strKey_SubtotalBills, SubtotalBills.ToString)
            wir(SR, strKey_SubtotalCreditCards, SubtotalCreditCards.ToString)
            wir(SR, strKey_SubtotalSpecialFocus, SubtotalSpecialFocus.ToString)
            wir(SR, strKey_SubtotalSavings, SubtotalSavings.ToString)
            wir(SR, strKey_SubtotalAllOnExit, SubtotalAllOnExit.ToString)
            wir(SR, strKey_ProjectionMonths, ProjectionMonths.ToString)
            wir(SR, strKey_ColumnAdjustment, ColumnAdjustment.ToString)
            wir(SR, strKey_HiliteOutgoNumbersOnly, HiliteOutgoNumbersOnly.ToString)
            wir(SR, strKey_ShowZeros, ShowZeros.ToString)
            wir(SR, strKey_ShowGridlines, ShowGridlines.ToString)
            wir(SR, strKey_ShowPaymentCategories, ShowPaymentCategories.ToString)
            wir(SR, strKey_ShowAdjustReminder, ShowAdjustReminder.ToString)
            wir(SR, strKey_ShowAutoDeposit, ShowAutoDeposit.ToString)
            wir(SR, strKey_ShowBackupNagScreen, ShowBackupNagScreen.ToString)
            wir(SR, strKey_StartAtBottom, StartAtBottom.ToString)
            wir(SR, strKey_HideBillsWhenNoPaymentDue, HideBillsWhenNoPaymentDue.ToString)
            wir(SR, strKey_HideCCWhenNoPaymentDue, HideCCWhenNoPaymentDue.ToString)
            wir(SR, strKey_HideSMWhenNoSetAsideScheduled, HideSMWhenNoSetAsideScheduled.ToString)
            wir(SR, strKey_EmailOption, CInt(EmailOption).ToString)
            wir(SR, strKey_LinkOption, CInt(LinkOption).ToString)
            ' Strings are written raw. A field left as Nothing concatenates as empty in wir,
            ' giving "SpMnyNm=", which ReadINI splits into two parts and reads back as an empty
            ' string, not Nothing.
            wir(SR, strKey_SpendingMoneyName, SpendingMoneyName)
            wir(SR, strKey_LastDateDataSetOpened, LastDateDataSetOpened)
            wir(SR, strKey_OldInfoLastDeleteDate, OldInfoLastDeleteDate)
            wir(SR, strKey_StaticProjection, StaticProjection.ToString)
            wir(SR, strKey_StaticProjectionDate, StaticProjectionDate)
            wir(SR, strKey_PlanExportCSVPath, PlanExportCSVPath)
            wir(SR, strKey_PlanExportTSVPath, PlanExportTSVPath)
            wir(SR, strKey_chtNWChartTitle, chtNWChartTitle)
            wir(SR, strKey_PrintCenterHeading, PrintCenterHeading.ToString)
            wir(SR, strKey_PrintColumnSpacing, PrintColumnSpacing.ToString)
            ' Written with the invariant culture so the decimal point is always ".", e.g. 8.5 as
            ' "8.5" even where the current culture writes "8,5"; ReadINI parses with the same
            ' culture, so the value comes back unchanged whichever culture the program runs under.
            wir(SR, strKey_PrintFontSize, PrintFontSize.ToString(System.Globalization.CultureInfo.InvariantCulture))
            wir(SR, strKey_CalendarColumns, CalendarColumns.ToString)
            wir(SR, strKey_CalendarRows, CalendarRows.ToString)
            ' The Day value's integer, read back with CType so the same number returns.
            wir(SR, strKey_FirstColumn, CInt(FirstColumn).ToString)
            wir(SR, strKey_ShowWeekNbrs, ShowWeekNbrs.ToString)
            wir(SR, strKey_ShowTodaysDate, ShowTodaysDate.ToString)
        Finally
            SR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line as key, "=", value; WriteLine ends it with the writer's newline, which is
    ''' the boundary ReadLine uses in ReadINI.
    ''' </summary>
    Private Sub wir(ByVal SR As StreamWriter, ByVal INI_Key As String, ByVal INI_Value As String)
        SR.WriteLine(INI_Key & strEQ & INI_Value)
    End Sub

#End Region

#Region " Read INI "

    ''' <summary>
    ''' Fills this instance from the file in three steps that must stay in this order: set every
    ''' default, write the file from those defaults if it does not exist, then read the file and
    ''' overwrite each field whose key appears. A field whose key is missing from the file keeps its
    ''' default.
    ''' </summary>
    Public Sub ReadINI()

        'Set the defaults
        MeTop = -1
        MeLeft = -1
        MeHeight = -1
        MeWidth = -1
        MeWindowstate = FormWindowState.Normal
        BalChkTop = -1
        BalChkLeft = -1
        BalChkHeight = -1
        BalChkWidth = -1
        BalChkWindowState = FormWindowState.Normal
        CCActTop = -1
        CCActLeft = -1
        CCActHeight = -1
        CCActWidth = -1
        CCActWindowState = FormWindowState.Normal
        CCCrdInfTop = -1
        CCCrdInfLeft = -1
        ChIncTop = -1
        ChIncLeft = -1
        ChIncHeight = -1
        ChIncWidth = -1
        ChIncWindowState = FormWindowState.Normal
        ChIvOTop = -1
        ChIvOLeft = -1
        ChIvOHeight = -1
        ChIvOWidth = -1
        ChIvOWindowState = FormWindowState.Normal
        CrCReconTop = -1
        CrCReconLeft = -1
        CrCReconHeight = -1
        CrCReconWidth = -1
        CrCReconWindowState = FormWindowState.Normal
        HistPymtTop = -1
        HistPymtLeft = -1
        HistPymtHeight = -1
        HistPymtWidth = -1
        HistPymtWindowState = FormWindowState.Normal
        LedgersTop = -1
        LedgersLeft = -1
        LedgersHeight = -1
        LedgersWidth = -1
        LedgersWindowState = FormWindowState.Normal
        LnAmortTop = -1
        LnAmortLeft = -1
        LnAmortHeight = -1
        LnAmortWidth = -1
        LnAmortWindowState = FormWindowState.Normal
        PBHistTop = -1
        PBHistLeft = -1
        PBHistHeight = -1
        PBHistWidth = -1
        PBHistWindowState = FormWindowState.Normal
        PayBillsTop = -1
        PayBillsLeft = -1
        PayBillsHeight = -1
        PayBillsWidth = -1
        PayBillsWindowState = FormWindowState.Normal
        RefCalTop = -1
        RefCalLeft = -1
        RefCalHeight = -1
        RefCalWidth = -1
        RefCalWindowState = FormWindowState.Normal
        PanelWidth = 180
        LeftPanelOpen = True
        ViewLeftPanel = True
        DescriptionColWidth = 200
        ShowGroups = True
        ShownPanel = M_Enums.ShownMainPanel.Projection
        ShowRowTotals = False
        SubtotalIncome = False
        SubtotalBills = False
        SubtotalCreditCards = False
        SubtotalSpecialFocus = False
        SubtotalSavings = False
        SubtotalAllOnExit = False
        ProjectionMonths = 3
        ColumnAdjustment = 0
        HiliteOutgoNumbersOnly = False
        ShowZeros = False
        ShowGridlines = True
        ShowPaymentCategories = True
        ShowAdjustReminder = False
        ShowAutoDeposit = True
        ShowBackupNagScreen = True
        StartAtBottom = False
        HideBillsWhenNoPaymentDue = False
        HideCCWhenNoPaymentDue = False
        HideSMWhenNoSetAsideScheduled = False
        EmailOption = EmailChoice.AskEmail
        LinkOption = M_Enums.LinksChoice.NotChosen
        SpendingMoneyName = String.Empty
        LastDateDataSetOpened = String.Empty
        OldInfoLastDeleteDate = String.Empty
        StaticProjection = False
        StaticProjectionDate = String.Empty
        PlanExportCSVPath = String.Empty
        PlanExportTSVPath = String.Empty
        chtNWChartTitle = String.Empty
        PrintCenterHeading = True
        PrintColumnSpacing = 2
        PrintFontSize = 8
        CalendarColumns = 3
        CalendarRows = 1
        ' Casting Day.Sunday keeps that Day member's number in a DayOfWeek field; as the field's
        ' comment says, it is read as a Day, so this stands for Day.Sunday whatever DayOfWeek the
        ' same number names.
        FirstColumn = CType(Day.Sunday, DayOfWeek)
        ShowWeekNbrs = False
        ShowTodaysDate = True

        ' With no file, the defaults above are written out.
        If Not File.Exists(gtApp_INI_Path) Then
            ' Must come after the defaults: WriteINI writes the fields as they stand, so the new
            ' file holds exactly these values and the loop below reads them straight back.
            WriteINI()
        End If

        ' Reached on every call, whether the file was just written or already existed.
        Dim SR As StreamReader = File.OpenText(gtApp_INI_Path)
        Dim sKeyValue(), ReadLine As String

        ' Peek gives -1 at the end of the file, so the loop reads every line, blank ones included.
        Do While SR.Peek <> -1
            ReadLine = SR.ReadLine
            ' Split only at the first "=", so a value that contains "=" stays whole.
            sKeyValue = ReadLine.Split(strEQ.ToCharArray, 2)
            ' A line with no "=", such as a blank line or "junk", splits into one part and is
            ' skipped; "PlnCSVP=" splits into the key and an empty value and is read. The limit of
            ' 2 keeps "NWChTtl=A=B" as the key and "A=B".
            If sKeyValue.Length < 2 Then Continue Do

            ' With no Case Else, a key that matches no constant is ignored. Every line is applied
            ' in turn, so when a key appears twice the later line wins.
            Select Case sKeyValue(0)
                ' Convert.ToInt32 throws FormatException on text that is not an integer; the
                ' exception leaves ReadINI at that line, with fields from earlier lines read and
                ' later ones still at their defaults.
                Case strKey_MeTop : MeTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_MeLeft : MeLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_MeHeight : MeHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_MeWidth : MeWidth = Convert.ToInt32(sKeyValue(1))
                ' CInt converts the text to a number and CType makes it the enum without checking
                ' range, so any integer is accepted.
                Case strKey_MeWindowstate : MeWindowstate = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_BalChkTop : BalChkTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_BalChkLeft : BalChkLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_BalChkHeight : BalChkHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_BalChkWidth : BalChkWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_BalChkWindowState : BalChkWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_CCActTop : CCActTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_CCActLeft : CCActLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_CCActHeight : CCActHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_CCActWidth : CCActWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_CCActWindowState : CCActWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_CCCrdInfTop : CCCrdInfTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_CCCrdInfLeft : CCCrdInfLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_ChIncTop : ChIncTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_ChIncLeft : ChIncLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_ChIncHeight : ChIncHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_ChIncWidth : ChIncWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_ChIncWindowState : ChIncWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_ChIvOTop : ChIvOTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_ChIvOLeft : ChIvOLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_ChIvOHeight : ChIvOHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_ChIvOWidth : ChIvOWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_ChIvOWindowState : ChIvOWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_CrCReconTop : CrCReconTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_CrCReconLeft : CrCReconLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_CrCReconHeight : CrCReconHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_CrCReconWidth : CrCReconWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_CrCReconWindowState : CrCReconWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_HistPymtTop : HistPymtTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_HistPymtLeft : HistPymtLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_HistPymtHeight : HistPymtHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_HistPymtWidth : HistPymtWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_HistPymtWindowState : HistPymtWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_LedgersTop : LedgersTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_LedgersLeft : LedgersLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_LedgersHeight : LedgersHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_LedgersWidth : LedgersWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_LedgersWindowState : LedgersWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_LnAmortTop : LnAmortTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_LnAmortLeft : LnAmortLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_LnAmortHeight : LnAmortHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_LnAmortWidth : LnAmortWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_LnAmortWindowState : LnAmortWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_PBHistTop : PBHistTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_PBHistLeft : PBHistLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_PBHistHeight : PBHistHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_PBHistWidth : PBHistWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_PBHistWindowState : PBHistWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_PayBillsTop : PayBillsTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_PayBillsLeft : PayBillsLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_PayBillsHeight : PayBillsHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_PayBillsWidth : PayBillsWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_PayBillsWindowState : PayBillsWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_RefCalTop : RefCalTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_RefCalLeft : RefCalLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_RefCalHeight : RefCalHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_RefCalWidth : RefCalWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_RefCalWindowState : RefCalWindowState = CType(CInt(sKeyValue(1)), FormWindowState)
                Case strKey_PanelWidth : PanelWidth = Convert.ToInt32(sKeyValue(1))
                ' Convert.ToBoolean accepts "True" and "False" in any letter case; other text
                ' throws FormatException.
                Case strKey_LeftPanelOpen : LeftPanelOpen = Convert.ToBoolean(sKeyValue(1))
                Case strKey_ViewLeftPanel : ViewLeftPanel = Convert.ToBoolean(sKeyValue(1))
                Case strKey_DescriptionColWidth : DescriptionColWidth = Convert.ToInt32(sKeyValue(1))
                Case strKey_ShowGroups : ShowGroups = Convert.ToBoolean(sKeyValue(1))
                Case strKey_ShownPanel : ShownPanel = CType(CInt(sKeyValue(1)), M_Enums.ShownMainPanel)
                Case strKey_ShowRowTotals : ShowRowTotals = Convert.ToBoolean(sKeyValue(1))
                Case strKey_SubtotalIncome : SubtotalIncome = Convert.ToBoolean(sKeyValue(1))
                Case strKey_SubtotalBills : SubtotalBills = Convert.ToBoolean(sKeyValue(1))
                Case strKey_SubtotalCreditCards : SubtotalCreditCards = Convert.ToBoolean(sKeyValue(1))
                Case strKey_SubtotalSpecialFocus : SubtotalSpecialFocus = Convert.ToBoolean(sKeyValue(1))
                Case strKey_SubtotalSavings : SubtotalSavings = Convert.ToBoolean(sKeyValue(1))
                Case strKey_SubtotalAllOnExit : SubtotalAllOnExit = Convert.ToBoolean(sKeyValue(1))
                Case strKey_ProjectionMonths : ProjectionMonths = Convert.ToInt32(sKeyValue(1))
                Case strKey_ColumnAdjustment : ColumnAdjustment = Convert.ToInt32(sKeyValue(1))
                Case strKey_HiliteOutgoNumbersOnly : HiliteOutgoNumbersOnly = Convert.ToBoolean(sKeyValue(1))
                Case strKey_ShowZeros : ShowZeros = Convert.ToBoolean(sKeyValue(1))
                Case strKey_ShowGridlines : ShowGridlines = Convert.ToBoolean(sKeyValue(1))
                Case strKey_ShowPaymentCategories : ShowPaymentCategories = Convert.ToBoolean(sKeyValue(1))
                Case strKey_ShowAdjustReminder : ShowAdjustReminder = Convert.ToBoolean(sKeyValue(1))
                Case strKey_ShowAutoDeposit : ShowAutoDeposit = Convert.ToBoolean(sKeyValue(1))
                Case strKey_ShowBackupNagScreen : ShowBackupNagScreen = Convert.ToBoolean(sKeyValue(1))
                Case strKey_StartAtBottom : StartAtBottom = Convert.ToBoolean(sKeyValue(1))
                Case strKey_HideBillsWhenNoPaymentDue : HideBillsWhenNoPaymentDue = Convert.ToBoolean(sKeyValue(1))
                Case strKey_HideCCWhenNoPaymentDue : HideCCWhenNoPaymentDue = Convert.ToBoolean(sKeyValue(1))
                Case strKey_HideSMWhenNoSetAsideScheduled : HideSMWhenNoSetAsideScheduled = Convert.ToBoolean(sKeyValue(1))
                Case strKey_EmailOption : EmailOption = CType(CInt(sKeyValue(1)), EmailChoice)
                Case strKey_LinkOption : LinkOption = CType(CInt(sKeyValue(1)), M_Enums.LinksChoice)
                ' Strings take everything after the first "=", untrimmed, so "SpMnyNm= Fun" keeps
                ' its leading space.
                Case strKey_SpendingMoneyName : SpendingMoneyName = sKeyValue(1)
                Case strKey_LastDateDataSetOpened : LastDateDataSetOpened = sKeyValue(1)
                Case strKey_OldInfoLastDeleteDate : OldInfoLastDeleteDate = sKeyValue(1)
                Case strKey_StaticProjection : StaticProjection = Convert.ToBoolean(sKeyValue(1))
                Case strKey_StaticProjectionDate : StaticProjectionDate = sKeyValue(1)
                Case strKey_PlanExportCSVPath : PlanExportCSVPath = sKeyValue(1)
                Case strKey_PlanExportTSVPath : PlanExportTSVPath = sKeyValue(1)
                Case strKey_chtNWChartTitle : chtNWChartTitle = sKeyValue(1)
                Case strKey_PrintCenterHeading : PrintCenterHeading = Convert.ToBoolean(sKeyValue(1))
                Case strKey_PrintColumnSpacing : PrintColumnSpacing = Convert.ToInt32(sKeyValue(1))
                ' Same invariant culture as WriteINI uses, so "8.5" reads as 8.5 under any current
                ' culture.
                Case strKey_PrintFontSize : PrintFontSize = Convert.ToSingle(sKeyValue(1), System.Globalization.CultureInfo.InvariantCulture)
                Case strKey_CalendarColumns : CalendarColumns = Convert.ToInt32(sKeyValue(1))
                Case strKey_CalendarRows : CalendarRows = Convert.ToInt32(sKeyValue(1))
                ' The integer comes back as the same number WriteINI wrote; the field's comment
                ' says how it is read.
                Case strKey_FirstColumn : FirstColumn = CType(CInt(sKeyValue(1)), DayOfWeek)
                Case strKey_ShowWeekNbrs : ShowWeekNbrs = Convert.ToBoolean(sKeyValue(1))
                Case strKey_ShowTodaysDate : ShowTodaysDate = Convert.ToBoolean(sKeyValue(1))
            End Select
        Loop

        ' Closes the reader after the last line so WriteINI can replace the file later.
        SR.Close()
    End Sub

#End Region
End Structure
