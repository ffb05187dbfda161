' Builds the projection spreadsheet on the main form. PopulateProjection clears and rebuilds the
' projection list view with one description column plus one right-aligned column per projection
' date, sizes the shared per-column arrays, resets the running totals, and then calls the row
' builders in a fixed order. AddProjectionIncome, AddProjectionSpendingMoney and
' AddProjectionBills each put dated amounts into those columns, write rows through
' AddProjectionItem, and add into form-level totals that PopulateProjection clears before each
' rebuild. The payments and ledgers collections are form fields that are loaded only around the
' steps that read them, so the call order matters. Income and bill records that fail to project
' are reported, collected by key, and then deleted and saved after their loop.
Imports System.Windows.Forms
Imports A_Real_Budget.M_Common
Imports A_Real_Budget.M_Enums
Imports A_Real_Budget.M_Versions
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports A_Real_Budget.F_ReportAdvBase

Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region "Projection class-wide"

#End Region 'Projection class-wide

#Region "Projection code"

    ''' <summary>
    ''' Rebuilds the whole projection from the stored data. Each call starts from cleared items,
    ''' columns, groups, arrays and totals, so it can be called again after any change.
    ''' </summary>
    Friend Sub PopulateProjection()
        ' This is added to the index of the row that was at the top, so after the rebuild the view
        ' lands two rows further down than before.
        Const lcFIRST_TWO_DAYS_TO_SCROLL As Integer = 2
        SetOldInfoDeleteMsg()
        lblOldInfoDeleteMsg.Text = gtOldInfoDeleteMsg
        'Make currently selected item the top item on the screen
        Dim loTopItem As ListViewItem = Nothing
        Dim liTopIndex As Integer = 0
        ' The top row is remembered only when groups are off. With groups on, loTopItem stays
        ' Nothing and the scroll position is not restored.
        If mbShowGroups = False Then
            ' HitTest at the client area's top-left corner finds the first visible row. Its Item
            ' is Nothing when no row is there.
            loTopItem = lvwProjection_Projection.HitTest(0, 0).Item
            If loTopItem IsNot Nothing Then
                liTopIndex = loTopItem.Index + lcFIRST_TWO_DAYS_TO_SCROLL
            End If
        End If
        ' mtZeroValue is what the row builders put in empty cells: a formatted zero when ShowZeros
        ' is set, otherwise a single space.
        Select Case LocalINIValues.ShowZeros
            Case True
                mtZeroValue = MoneyFormat(0, True)
            Case Else
                mtZeroValue = " "
        End Select
        ' Keeps the user's current description width across rebuilds. The INI width is used only
        ' when the view has no columns yet.
        Dim liDescriptionColumnWidth As Integer
        If lvwProjection_Projection.Columns.Count >= 1 Then
            liDescriptionColumnWidth = lvwProjection_Projection.Columns(0).Width
        Else
            liDescriptionColumnWidth = LocalINIValues.DescriptionColWidth
        End If
        TurnOnHourglass()
        ' BeginUpdate holds off repainting until EndUpdate below, so all the row inserts draw
        ' once.
        lvwProjection_Projection.BeginUpdate()
        lvwProjection_Projection.Items.Clear()
        lvwProjection_Projection.Columns.Clear()
        lvwProjection_Projection.ShowGroups = mbShowGroups
        lvwProjection_Projection.GridLines = LocalINIValues.ShowGridlines
        'Create the headings across the top of the listview
        'Description (column # 0)
        AddProjectionColumn(" ", liDescriptionColumnWidth, HorizontalAlignment.Left)
        'Need to get the date last paid for each bill. Dates are set now because
        'the payments file paths are needed to find the date last paid.
        Dim loPaymentFiles As New C_Payment_Files
        moPaymentFilePaths = loPaymentFiles.FilePaths
        ' The projection starts at the current date unless payment files exist. In that case it
        ' starts the day after the last entry in FileDates.
        goProjectionBaseDate.BaseDate = goCurrentDate.BaseDate
        If loPaymentFiles.FileDates.Count > 0 Then
            goProjectionBaseDate.BaseDate = loPaymentFiles.FileDates.Item(loPaymentFiles.FileDates.Count - 1)
            goProjectionBaseDate.AddDays(1)
        End If
        loPaymentFiles = Nothing
        'Dates across the top of the listview
        Dim loDateCalc As New C_Calculate_Projection_Dates(LocalINIValues.ProjectionMonths)
        moProjectionDates = loDateCalc.ProjectionDates
        loDateCalc = Nothing
        ' Items 1 through UBound - 2 become date columns. Item 0 and item UBound - 1 are not
        ' columns, but they still act as range edges when amounts are placed into columns.
        For liColumn As Integer = 1 To moProjectionDates.UBound - 2
            AddProjectionColumn(moProjectionDates.Item(liColumn), 80, HorizontalAlignment.Right)
        Next
        ' Worked example: with UBound 8 the date columns come from items 1 to 6. With the
        ' description that makes seven columns, so miNumericColumns is 5 and each array below runs
        ' 0 to 5, one slot per date column.
        miNumericColumns = lvwProjection_Projection.Columns.Count - 2
        ' ReDim without Preserve discards old contents, so every per-column total restarts at zero
        ' on each rebuild.
        ReDim mtEntries(miNumericColumns)
        ReDim mcLineAmount(miNumericColumns)
        ReDim mcOnHand(miNumericColumns)
        ReDim mcLedgers(miNumericColumns)
        ReDim mcIncomeColumnTotals(miNumericColumns)
        ReDim mcSpendingMoneyTotals(miNumericColumns)
        ReDim mcPaymentColumnTotals(miNumericColumns)
        ReDim mcCreditCardColumnTotals(miNumericColumns)
        ReDim mcSpecialFocusTotals(miNumericColumns)
        ReDim mcSavingsTotals(miNumericColumns)
        ReDim mcCreditCardPaymentTotals(miNumericColumns)
        ReDim mcSubtotals(miNumericColumns)
        ' Assigning Nothing to these Decimal totals sets them to zero.
        mcAvailableTotal = Nothing
        mcBillTotal = Nothing
        mcCreditCardTotal = Nothing
        mcRemainingTotal = Nothing
        mcSavingsTotal = Nothing
        mcSpecialFocusTotal = Nothing
        mcSpendingMoneyTotal = Nothing
        moBill_And_CC_Balances = New List(Of C_Bill_And_CC_Balances)
        moCharged_Payments = New List(Of C_Bill_And_CC_Balances)
        lvwProjection_Projection.Groups.Clear()
        ' Groups are added in enum order so rows fall into that sequence. Each group's Name is the
        ' enum's numeric value as text, and its header comes from SplitEnumName of the enum name.
        Dim laGroups() As Integer = CType([Enum].GetValues(GetType(ProjectionGroup)), Integer())
        Dim lsGroupNames() As String = [Enum].GetNames(GetType(ProjectionGroup))
        Dim loGroup As ListViewGroup
        'add groups so that listview starts off in proper sequence
        For liGroup As Integer = 0 To laGroups.GetUpperBound(0)
            loGroup = New ListViewGroup
            Dim lsGroupName As String = SplitEnumName(lsGroupNames(liGroup))
            ' The spending money group header uses the configurable gtSpendingMoneyName instead of
            ' the enum's own wording.
            If lsGroupName = strSPENDING_MONEY Then lsGroupName = gtSpendingMoneyName
            loGroup.Header = ">>>  " & lsGroupName & "  "
            loGroup.Name = laGroups(liGroup).ToString
            lvwProjection_Projection.Groups.Add(loGroup)
        Next liGroup
        loGroup = Nothing
        Dim laYear() As Integer = Nothing
        ReDim laYear(0)
        laYear(0) = moProjectionDates.Year(0)
        If laYear(0) <> moProjectionDates.Year(moProjectionDates.UBound) Then
            ReDim Preserve laYear(1)
            laYear(1) = moProjectionDates.Year(moProjectionDates.UBound)
        End If
        'Add the Income, budget bills, credit cards, savings ledger balances, special focus balances,
        'outgo (the latter 3 for the next 5 projection months)
        moPayments = New C_Payments(PaymentsPath((moProjectionDates.Item(1)).ToShortDateString))
        AddProjectionIncome() 'get Incomes
        AddProjectionSpendingMoney()
        ' moLedgers exists only around the bill and credit card steps. AddProjectionBills reads
        ' ledger balances from it, so it must be loaded before that call.
        moLedgers = New C_Ledgers(gtApp_Ledgers_Path)
        AddProjectionBills()
        AddProjectionCreditCards()
        moLedgers = Nothing
        AddProjectionSpecialFocus()
        AddProjectionSavings()
        AddProjectionOutgo()
        moPayments = Nothing
        AddProjectionRemaining()
        AddProjectionOnHand()
        AddCreditCardPaymentsRow()
        AddRowTotals()
        UpdateLedgerSummary()
        UpdateCreditCardBalance()
        ' EndUpdate comes before TopItem is set, so the scroll is applied to the finished rows.
        lvwProjection_Projection.EndUpdate()
        If loTopItem IsNot Nothing Then
            ' The saved index can be past the end of the rebuilt rows. The exception is ignored so
            ' the rebuild still completes, just without restoring the scroll position.
            Try
                lvwProjection_Projection.TopItem = lvwProjection_Projection.Items.Item(liTopIndex)
            Catch lo_ex As Exception
            End Try
        End If
        ClearListviewFocus(lvwProjection_Projection)
        moTempListview = Nothing 'If you delete this line of code and the one above and subsequent changes/saves on the expense
        'screen will cause a black highlight for the selected record regardless of whether the focus is on another list view.
        lvwProjection_Projection.Focus()
        TurnOnArrow()
    End Sub


    ''' <summary>
    ''' Adds one row per shown income, an optional income subtotal, an underline, and the Available
    ''' totals row. With IncomeKey given, only the income with that key is added. With AltProjDates
    ''' given, the form's dates and column count are swapped to a 24-column layout for this call and
    ''' switched back at the end.
    ''' </summary>
    Private Sub AddProjectionIncome(Optional ByVal IncomeKey As String = "", Optional ByVal AltProjDates As C_Projection_Dates = Nothing)
        Const liNUMBER_OF_PROJ_INCOMES_WHEN_PRINTING As Integer = 24 '12 months worth * 2 incomes per month
        Dim loAltProjDates As C_Projection_Dates = Nothing
        Dim liTempNumericColumns As Integer
        ' The swap changes form-level fields, so any code reading them during this call sees the
        ' alternate layout. When switching back, the arrays are re-created at the old size, so
        ' their earlier contents are not kept.
        If AltProjDates IsNot Nothing Then
            loAltProjDates = moProjectionDates
            moProjectionDates = AltProjDates
            liTempNumericColumns = miNumericColumns
            miNumericColumns = liNUMBER_OF_PROJ_INCOMES_WHEN_PRINTING
            ReDim mtEntries(miNumericColumns)
            ReDim mcLineAmount(miNumericColumns)
            ReDim mcIncomeColumnTotals(miNumericColumns)
            ReDim mcSubtotals(miNumericColumns)
        End If
        Dim loIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim lcFilledReceipts(miNumericColumns) As Decimal
        ' mcSubtotals restarts here, so the income subtotal covers only the incomes added by this
        ' call.
        ReDim mcSubtotals(miNumericColumns)
        Dim loIncomeToUse As C_Projection_Incomes
        Dim loProjectionIncomes As C_Get_Projection_Incomes = Nothing
        Dim lsIncomeKeysToDelete As New List(Of String)
        Dim llProblem As Boolean = False
        moTempListview = New ListView
        Dim llShowIncome As Boolean = False
        Dim lsIncomeCategory As String
        For liIncome As Integer = 0 To loIncomes.Count - 1
            moIncome = loIncomes.Item(liIncome)
            'The only time a nonempty Income Key is sent into this function is when being called by Add_Projection_Income_When_Printing_Spreadsheet.
            'Must do a special check here to see if that income is shown.
            If IncomeKey.Length > 0 Then
                If moIncome.Key = IncomeKey Then
                    llShowIncome = True
                Else
                    llShowIncome = False
                End If
            Else 'use the normally checked filter features
                llShowIncome = moIncome.Shown
            End If
            If llShowIncome Then
                llProblem = False
                ' A failure to project an income is treated as corrupt data. The user is told, the
                ' key is saved, and the income is skipped. Deletion waits until after the loop.
                Try
                    loProjectionIncomes = New C_Get_Projection_Incomes(moIncome, moProjectionDates, False)
                Catch lo_ex As Exception
                    'Delete this invalid record
                    DisplayError("Unable to use income " & moIncome.Name & ". Income has been deleted.", "Corrupt data", False)
                    lsIncomeKeysToDelete.Add(moIncome.Key) 'save for later deletion
                    llProblem = True
                End Try
                If llProblem = False Then
                    loIncomeToUse = loProjectionIncomes.ProjectionIncomes
                    If loIncomeToUse.Count > 0 Then
                        ' Amount adjustments are applied only when there are projected receipts
                        ' and the income records at least one amount change.
                        If moIncome.AmountChangeCount > 0 Then
                            'Apply amount adjustments
                            loIncomeToUse = New C_Apply_Income_Adjustments(moIncome, loIncomeToUse, moProjectionDates).ProjectionIncomes
                        End If
                    End If
                    If loIncomeToUse.Count > 0 Then loIncomeToUse = New C_Remove_Old_Receipts(moIncome, moProjectionDates, loIncomeToUse).ProjectionIncomes
                    'Add the rows to the projection
                    'Description
                    For liColumn As Integer = 0 To miNumericColumns
                        mtEntries(liColumn) = mtZeroValue
                        mcLineAmount(liColumn) = 0
                    Next liColumn
                    'First add up all receipts and see if income should be projected. No sense checking due dates if no receipts.
                    'NOTE: NOW MOST INCOMES MUST HAVE AT LEAST ONE RECEIPT SO THIS PROBABLY ISN'T NECESSARY
                    ReDim lcFilledReceipts(miNumericColumns) 'when calculating the total monthly incomes, this variable will add up
                    'all the incomes and see if any income is expected for a month.
                    If loIncomeToUse.Count > 0 Then
                        For Each loProjectionIncome As C_Projection_Income In loIncomeToUse.Items
                            ' Each positive receipt goes to the first range after
                            ' SortDateString(c) and up to and including SortDateString(c + 1), and
                            ' is stored at index c. So a receipt dated exactly on date 1 lands in
                            ' index 0, the column headed by date 1. Receipts outside every range,
                            ' and zero or negative ones, are left out.
                            For liColumn As Integer = 0 To moProjectionDates.UBound - 3
                                If loProjectionIncome.ReceiptAmount > 0 Then
                                    If loProjectionIncome.ReceiptSortDate > moProjectionDates.SortDateString(liColumn) Then
                                        If loProjectionIncome.ReceiptSortDate <= moProjectionDates.SortDateString(liColumn + 1) Then
                                            lcFilledReceipts(liColumn) += loProjectionIncome.ReceiptAmount
                                            Exit For 'done with this receipt, exit for.
                                        End If
                                    End If
                                End If
                            Next liColumn
                        Next
                        ' Only nonzero columns are formatted. They also feed the income column
                        ' totals and the running income subtotal.
                        For liColumn As Integer = 0 To miNumericColumns
                            If lcFilledReceipts(liColumn) <> 0 Then
                                mtEntries(liColumn) = MoneyFormat(lcFilledReceipts(liColumn))
                                'Add total monthly incomes to column totals
                                mcIncomeColumnTotals(liColumn) += lcFilledReceipts(liColumn)
                                mcSubtotals(liColumn) += lcFilledReceipts(liColumn)
                            End If
                        Next liColumn
                    End If
                    ' With a key, the row uses the same flags as a subtotalled income, and the
                    ' loop stops at the first matching income.
                    If IncomeKey.Length > 0 Then
                        AddProjectionItem(moIncome.Name, 1.ToString, mtEntries, False, moIncome.Key, False, False, False, False, False, False, True, False, False)
                        Exit For
                    Else
                        ' The flag set differs by whether the income subtotal menu item is
                        ' checked, so rows are marked differently when a subtotal row follows.
                        If mnuProjection_Spreadsheet_Subtotal_Income.Checked Then
                            AddProjectionItem(moIncome.Name, 1.ToString, mtEntries, False, moIncome.Key, False, False, False, False, False, False, True, False, False)
                        Else
                            AddProjectionItem(moIncome.Name, 1.ToString, mtEntries, False, moIncome.Key, False, False, False, False, False, True, False, False, False)
                        End If
                    End If
                End If
            End If
        Next liIncome
        ' Corrupt incomes are removed and saved only after the loop. The loop walks loIncomes by
        ' index, so removing items during it would shift the remaining positions.
        If lsIncomeKeysToDelete.Count > 0 Then
            For Each lsIncomeKey As String In lsIncomeKeysToDelete
                loIncomes.RemoveByKey(lsIncomeKey)
            Next
            loIncomes.Save()
        End If
        loIncomes = Nothing
        ' The subtotal row shows the summed incomes per column, with mtZeroValue in columns that
        ' total zero.
        If mnuProjection_Spreadsheet_Subtotal_Income.Checked Then
            'Create income subtotals
            For liColumn As Integer = 0 To miNumericColumns
                If mcSubtotals(liColumn) <> 0 Then
                    mtEntries(liColumn) = MoneyFormat(mcSubtotals(liColumn))
                Else
                    mtEntries(liColumn) = mtZeroValue
                End If
            Next liColumn
            AddProjectionItem(strINCOME_TOTAL, 1.ToString, mtEntries, True, strSUBTOTAL_KEY, False, False, False, False, True, False, False, False, False)
        End If
        AddLine_Underline(1.ToString, "---------------------", False, False)
        ' The Available row formats every column's income total through MoneyFormat, zeros
        ' included, instead of using mtZeroValue.
        For liColumn As Integer = 0 To mtEntries.GetUpperBound(0)
            mtEntries(liColumn) = MoneyFormat(mcIncomeColumnTotals(liColumn))
        Next liColumn
        lsIncomeCategory = strAVAILABLE
        AddProjectionItem(lsIncomeCategory, 1.ToString, mtEntries, False, strTOTAL_AVAIL_KEY, True, False, False, False, False, False, False, False, False)
        ' Switches back to the saved dates and column count after the temporary 24-column layout.
        If AltProjDates IsNot Nothing Then
            moProjectionDates = loAltProjDates
            miNumericColumns = liTempNumericColumns
            ReDim mtEntries(miNumericColumns)
            ReDim mcLineAmount(miNumericColumns)
            ReDim mcIncomeColumnTotals(miNumericColumns)
            ReDim mcSubtotals(miNumericColumns)
        End If
    End Sub

    ''' <summary>
    ''' Adds the spending money set-aside row and adds its amounts into mcSpendingMoneyTotals and
    ''' mcSpendingMoneyTotal. When the spending money data is not shown, miSMRowIndex becomes -1 and
    ''' nothing is added.
    ''' </summary>
    Private Sub AddProjectionSpendingMoney()
        Dim loSpendingMoney As C_Get_Projection_Spending_Money = New C_Get_Projection_Spending_Money(LocalINIValues.ProjectionMonths)
        If loSpendingMoney.Shown = False Then
            miSMRowIndex = -1
            Exit Sub
        End If
        Dim lcColumnTotals() As Decimal = loSpendingMoney.ColumnTotals
        loSpendingMoney = Nothing 'no longer needed. "loSpendingMoney" is just to get access to Shown and ColumnTotals() info.
        ' llShowSM ends True only when HideSMWhenNoSetAsideScheduled is on and no column total is
        ' positive. That is the one case where the row is left out. Example: with the option on
        ' and totals 0, 0, 25, llShowSM is False and the row is added.
        Dim llShowSM As Boolean = True
        If LocalINIValues.HideSMWhenNoSetAsideScheduled Then
            For liColumn As Integer = 0 To lcColumnTotals.Count - 1
                If lcColumnTotals(liColumn) > 0 Then
                    llShowSM = False
                    Exit For
                End If
            Next liColumn
        Else
            llShowSM = False
        End If
        If llShowSM = False Then
            AddLine_Blank(2.ToString, False, LocalINIValues.HiliteOutgoNumbersOnly, True)
            'LINE 2 spending money amount setasides
            ReDim mtEntries(miNumericColumns)
            For liColumn As Integer = 0 To miNumericColumns
                If lcColumnTotals(liColumn) <> 0 Then
                    mtEntries(liColumn) = MoneyFormat(lcColumnTotals(liColumn))
                    'Add total monthly spending money to column totals
                    mcSpendingMoneyTotals(liColumn) += lcColumnTotals(liColumn)
                    mcSpendingMoneyTotal += lcColumnTotals(liColumn)
                Else
                    mtEntries(liColumn) = mtZeroValue
                End If
            Next liColumn
            Dim lsProjectionItemText As String = String.Empty
            ' With groups on, the short label is used because the group header already carries the
            ' spending money name.
            If mbShowGroups = True Then
                lsProjectionItemText = strSET_ASIDES
            Else
                lsProjectionItemText = gtSpendingMoneyName & " set asides"
            End If
            AddProjectionItem(lsProjectionItemText, 2.ToString, mtEntries, True, strSPENDING_MONEY_KEY, False, LocalINIValues.HiliteOutgoNumbersOnly, False, False, True, False, False, False, False)
            miSMRowIndex = lvwProjection_Projection.Items.Count + 1
        End If
    End Sub

    ''' <summary>
    ''' Adds bill rows category by category. It puts each active bill's projected payments into date
    ''' columns, drops payments already covered by recorded payments, and splits the amounts into
    ''' credit-card or ledger-charged totals versus cash payment totals. For cash bills it also
    ''' records how much the bill's ledger balances can cover. An optional bills subtotal row ends
    ''' the section.
    ''' </summary>
    Private Sub AddProjectionBills()
        Dim loBills As New C_Bills(gtApp_Bills_Path)
        Dim lcBillTotals() As Decimal
        ReDim lcBillTotals(miNumericColumns)
        Dim loProjectionPayments As C_Projection_Payments
        ' Bills are grouped and ordered by the outgo category collection, and the category header
        ' is written once per category that lists a bill.
        Dim loOutgoCats As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        Dim loLedger As C_Ledger = Nothing
        Dim lcTotalBillsForAllCategories As Decimal = 0
        ' Bill names are indented only when category headers are shown.
        Dim lsIndentName As String = mtBillNameIndent
        If LocalINIValues.ShowPaymentCategories = False Then lsIndentName = String.Empty
        Dim loBillList As New List(Of C_Bill)
        Dim llIncludeHeader As Boolean = True
        Dim llIncludeBlankLine As Boolean = True
        Dim llChargeThisBill As Boolean = False
        Dim lcProjPaymentAmount As Decimal = 0
        Dim lsProjPaymentSortDate As String = String.Empty
        Dim loBillPayments As List(Of C_Payment)
        Dim llNoRows As Boolean = False
        Dim loProjBillPayment As C_Projection_Payment

        'Need to set the Projection Date and month name before getting to the calculations
        Dim loNextProjMonthDate As New C_Date
        ' mcSubtotals collects only bills not charged to a card or ledger, and feeds the bills
        ' subtotal row.
        ReDim mcSubtotals(miNumericColumns)
        mcItemsListed = 0
        Dim lsItemKey As String = String.Empty
        Dim lcAmountToTakeFromLedger As Decimal = 0
        Dim llProblem As Boolean = False
        Dim lsValidBillList As New List(Of String)
        Dim loGetProjPayment As C_Get_Projection_Payments = Nothing
        Dim loBill_And_CCBal As C_Bill_And_CC_Balances = Nothing
        For Each loOutgoCat As C_Outgo_Category In loOutgoCats.Items
            'Insert category here
            loBillList = loBills.ItemsByOutgoCategory(loOutgoCat.Key)
            llIncludeHeader = True
            For liBill As Integer = 0 To loBillList.Count - 1
                moBill = loBillList.Item(liBill)
                ' Inactive bills get no row and add nothing to any total.
                If moBill.Active = False Then Continue For
                llProblem = False
                ' A bill whose payments cannot be projected is reported, and its key is kept in
                ' lsValidBillList for deletion after all categories are done.
                Try
                    loGetProjPayment = New C_Get_Projection_Payments(moBill, moProjectionDates, False)
                Catch lo_ex As Exception
                    'Delete this invalid record
                    DisplayError("Unable to use bill " & moBill.Name & ". Bill has been deleted.", "Corrupt data", False)
                    lsValidBillList.Add(moBill.Key)
                    llProblem = True
                End Try
                If llProblem Then Continue For
                loProjectionPayments = loGetProjPayment.ProjectionPayments
                If loProjectionPayments.Count > 0 Then
                    If moBill.AmountChangeCount > 0 Then
                        'Apply amount adjustments
                        loProjectionPayments = New C_Apply_Bill_Adjustments(moBill, loProjectionPayments, moProjectionDates).ProjectionPayments
                    End If
                End If
                ' For patterned bills that also carry one-time payments, a temporary Unpredictable
                ' bill holding just those payments is projected, and its payments are appended to
                ' the bill's own list.
                If (moBill.TypeOfPattern <> PatternType.Unpredictable) AndAlso (moBill.TypeOfPattern <> PatternType.None) AndAlso moBill.UnscheduledPayments.Count > 0 Then
                    'Append one-time payments onto list of predictable payments
                    'Create a new unpredicable bill with all the unpredictable original payments
                    Dim loUnpredBill As New C_Bill
                    loUnpredBill.TypeOfPattern = PatternType.Unpredictable
                    loUnpredBill.Pattern = New C_BlankPattern
                    For Each loUnscheduledPayment As C_Unscheduled_Payment In moBill.UnscheduledPayments
                        loUnpredBill.AddUnscheduledPayment(loUnscheduledPayment)
                    Next
                    'Get the projection payments for that one-time payment
                    loGetProjPayment = New C_Get_Projection_Payments(loUnpredBill, moProjectionDates, False)
                    'Now add those projection payments to the projection payments for the original bill
                    If loGetProjPayment.ProjectionPayments.Items.Count > 0 Then
                        For Each loProjPayment As C_Projection_Payment In loGetProjPayment.ProjectionPayments.Items
                            loProjectionPayments.Items.Add(loProjPayment)
                        Next
                    End If
                    loUnpredBill = Nothing
                End If

                loBillPayments = moPayments.ItemsByObjectKey(moBill.Key)
                ' The list is walked from the end so that Remove does not shift the positions
                ' still to be visited.
                For liCount As Integer = loProjectionPayments.Count - 1 To 0 Step -1
                    loProjBillPayment = loProjectionPayments.Items.Item(liCount)
                    lcProjPaymentAmount = loProjBillPayment.PaymentAmount
                    lsProjPaymentSortDate = loProjBillPayment.PaymentSortDate
                    ' A projected payment is dropped only when some recorded payment meets
                    ' PresentBillPayment and some meets NotZeroAfterBillPayment. Exists runs the
                    ' lambdas immediately, so they see this iteration's amount and date.
                    If loBillPayments.Exists(Function(loPayment As C_Payment) PresentBillPayment(loPayment, lcProjPaymentAmount, lsProjPaymentSortDate)) Then
                        If loBillPayments.Exists(Function(loPayment As C_Payment) NotZeroAfterBillPayment(loPayment, lcProjPaymentAmount, lsProjPaymentSortDate)) Then
                            'Bill payment exists after the projection payment and is not zero. Can safely delete projection payment amount
                            loProjectionPayments.Remove(loProjBillPayment)
                        End If
                    End If
                Next
                For liColumn As Integer = 0 To miNumericColumns
                    mtEntries(liColumn) = mtZeroValue
                    mcLineAmount(liColumn) = 0
                Next liColumn
                ' Bills paid by credit card or ledger are treated as charges rather than cash
                ' outgo.
                Select Case moBill.HowIsPaid
                    Case HowPaid.CreditCard, HowPaid.Ledger
                        llChargeThisBill = True
                    Case Else
                        llChargeThisBill = False
                End Select
                ' The per-bill column totals restart for each bill.
                ReDim lcBillTotals(miNumericColumns)
                If loProjectionPayments.Count > 0 Then
                    For Each loProjPayment As C_Projection_Payment In loProjectionPayments.Items
                        loNextProjMonthDate.BaseDate = loProjPayment.PaymentDate
                        ' A payment goes to the first range from SortDateString(c), inclusive, up
                        ' to SortDateString(c + 1), exclusive, and is stored at index c - 1, the
                        ' column headed by date c. So a payment on date 1 lands in index 0, while
                        ' payments before date 1 or on or after date UBound - 1 are not counted.
                        For liColumn As Integer = 1 To moProjectionDates.UBound - 2
                            If loProjPayment.PaymentAmount > 0 Then
                                If loNextProjMonthDate.SortDateString >= moProjectionDates.SortDateString(liColumn) Then
                                    If loNextProjMonthDate.SortDateString < moProjectionDates.SortDateString(liColumn + 1) Then
                                        lcBillTotals(liColumn - 1) += loProjPayment.PaymentAmount
                                        Exit For 'done with this bill amount, exit for.
                                    End If
                                End If
                            End If
                        Next liColumn
                    Next
                    For liColumn As Integer = 0 To miNumericColumns
                        If lcBillTotals(liColumn) <> 0 Then
                            mtEntries(liColumn) = MoneyFormat(lcBillTotals(liColumn))
                            ' Charged amounts go to the credit card payment totals and to one
                            ' moCharged_Payments record per column, but not to the cash payment
                            ' totals or the subtotal. mcBillTotal counts both kinds.
                            If llChargeThisBill = True Then
                                mcCreditCardPaymentTotals(liColumn) += lcBillTotals(liColumn)
                                'Add to creditcards list so moneyavailable from ledger will be reduced if hideccpmt option is chosen
                                loBill_And_CCBal = New C_Bill_And_CC_Balances
                                loBill_And_CCBal.Name = moBill.Name
                                loBill_And_CCBal.ColNbr = liColumn
                                loBill_And_CCBal.Amount = lcBillTotals(liColumn)
                                moCharged_Payments.Add(loBill_And_CCBal)
                            Else
                                mcPaymentColumnTotals(liColumn) += lcBillTotals(liColumn)
                                mcSubtotals(liColumn) += lcBillTotals(liColumn)
                            End If
                            mcBillTotal += lcBillTotals(liColumn)
                        End If
                    Next liColumn
                End If
                ' For cash bills, the bill's own ledger balance plus any linked ledger's balance
                ' is applied against the projected payments.
                If Not llChargeThisBill Then
                    'always check if ledger amount will cover a projected bill payment
                    lcAmountToTakeFromLedger = 0
                    'GET LEDGER BY PARENT KEY
                    loLedger = New C_Ledger
                    loLedger = moLedgers.ItemByParentKey(moBill.Key)
                    lcAmountToTakeFromLedger += loLedger.CurrentBalance
                    If moBill.IsLinkedToALedger = True Then
                        loLedger = New C_Ledger
                        loLedger = moLedgers.ItemByParentKey(moBill.LinkLedgerKey)
                        lcAmountToTakeFromLedger += loLedger.CurrentBalance
                    End If
                    ' The balance is used up column by column. Example: a balance of 150 against
                    ' 100 in column 0 and 100 in column 2 covers 100, then the remaining 50, and
                    ' stops. Each covered amount goes into mcLedgers and moBill_And_CC_Balances.
                    If lcAmountToTakeFromLedger > 0 Then
                        'start the deduction process here
                        lcTotalBillsForAllCategories = lcAmountToTakeFromLedger
                        For liColumn As Integer = 0 To miNumericColumns
                            If lcBillTotals(liColumn) > 0 Then
                                'This amount will be added to moBill_And_CC_Balances after amount to subtract from ledger
                                'is determined.
                                loBill_And_CCBal = New C_Bill_And_CC_Balances
                                loBill_And_CCBal.Name = moBill.Name
                                loBill_And_CCBal.ColNbr = liColumn
                                If lcTotalBillsForAllCategories - lcBillTotals(liColumn) <= 0 Then
                                    'Only take from ledger funds available if anymore
                                    mcLedgers(liColumn) += lcTotalBillsForAllCategories
                                    loBill_And_CCBal.Amount = lcTotalBillsForAllCategories
                                    moBill_And_CC_Balances.Add(loBill_And_CCBal)
                                    Exit For
                                Else 'There is enough money to completely cover this bill obligation
                                    'Add to the ledger total money available
                                    mcLedgers(liColumn) += lcBillTotals(liColumn)
                                    lcTotalBillsForAllCategories = lcTotalBillsForAllCategories - lcBillTotals(liColumn)
                                    loBill_And_CCBal.Amount = lcBillTotals(liColumn)
                                    moBill_And_CC_Balances.Add(loBill_And_CCBal)
                                End If
                            End If
                        Next liColumn
                    End If
                End If
                llNoRows = True
                ' Only when the hide option is on and the bill is not flagged to show anyway is a
                ' bill without a positive column hidden.
                If LocalINIValues.HideBillsWhenNoPaymentDue AndAlso (moBill.ShowWhenNoPaymentsScheduled = False) Then
                    For liColumn As Integer = 0 To lcBillTotals.Count - 1
                        If lcBillTotals(liColumn) > 0 Then
                            llNoRows = False
                            Exit For
                        End If
                    Next liColumn
                Else
                    llNoRows = False
                End If
                If llNoRows = False Then
                    ' mcItemsListed counts bills that would be listed, even in subtotal mode where
                    ' no individual row is added.
                    mcItemsListed += 1
                    If mnuProjection_Spreadsheet_Subtotal_Bills.Checked = False Then
                        ' llIncludeBlankLine is never set back to True, so the blank line, and the
                        ' plain bills heading used when categories are hidden, appear once for the
                        ' whole section.
                        If llIncludeBlankLine = True Then
                            AddLine_Blank(3.ToString, False, LocalINIValues.HiliteOutgoNumbersOnly, True)
                        End If
                        If LocalINIValues.ShowPaymentCategories = True Then
                            If llIncludeHeader = True Then
                                AddPaymentCategory(loOutgoCat.Name, ProjectionGroup.BillPayments, strBILL_CAT & loOutgoCat.Key)
                                llIncludeHeader = False
                            End If
                        Else 'Not showing the category name
                            If llIncludeBlankLine = True Then
                                If mbShowGroups = False Then
                                    AddPaymentCategory(strBILLS, ProjectionGroup.BillPayments, strSUBTOTAL_KEY)
                                End If
                            End If
                        End If
                        AddProjectionItem(lsIndentName & moBill.Name, 3.ToString, mtEntries, False, moBill.Key, False, LocalINIValues.HiliteOutgoNumbersOnly, False, llChargeThisBill, False, False, False, False, False)
                        llIncludeBlankLine = False
                    End If
                End If
            Next liBill
        Next
        ' Corrupt bills are removed and saved only after every category has been walked.
        If lsValidBillList.Count > 0 Then
            For Each lsBillKey As String In lsValidBillList
                loBills.RemoveByKey(lsBillKey)
            Next
            loBills.Save()
        End If
        loBills = Nothing
        ' The subtotal row is added only when at least one bill qualified. It shows cash bill
        ' amounts per column, with mtZeroValue in columns that total zero.
        If mcItemsListed > 0 Then
            If mnuProjection_Spreadsheet_Subtotal_Bills.Checked = True Then
                AddLine_Blank(3.ToString, False, LocalINIValues.HiliteOutgoNumbersOnly, True)
                For liColumn As Integer = 0 To miNumericColumns
                    If mcSubtotals(liColumn) <> 0 Then
                        mtEntries(liColumn) = MoneyFormat(mcSubtotals(liColumn))
                    Else
                        mtEntries(liColumn) = mtZeroValue
                    End If
                Next liColumn
                lsItemKey = strBILLS_TOTAL
                AddProjectionItem(lsItemKey, 3.ToString, mtEntries, True, strSUBTOTAL_KEY, False, LocalINIValues.HiliteOutgoNumbersOnly, False, False, True, False, False, False, False)
            End If
        End If
    End Sub

#End Region 'Projection code


End Class
