' Builds the savings, outgo, net-cash-flow, credit-card and money-on-hand rows of the projection
' spreadsheet in lvwProjection_Projection. Amounts are first worked out as per-column Decimal
' arrays and then formatted into strings. Savings set-asides are turned into C_Bill objects, so
' the shared projection-payment classes can date them before the payments are bucketed into
' columns using moProjectionDates. Per-column totals such as mcSavingsTotals feed
' AddProjectionOutgo and AddProjectionRemaining, and AddProjectionRemaining fills mcOnHand, which
' AddCushionRow and AddProjectionOnHand read afterwards. Every row goes through AddProjectionItem
' using the shared mtEntries array, so each helper overwrites or ReDims it before adding a row.
#Region " Imports "

Imports System.Runtime.InteropServices

#End Region

Partial Public Class F_MDIMain
    Inherits Form

    'This routine adds the Projection for Savings to the spreadsheet
    Private Sub AddProjectionSavings()

        ' For each shown saving, this builds a bill, projects its dated payments, drops those
        ' already recorded, sums them into columns, applies the funding-day folding and the
        ' set-aside limit, and then writes either an item row or only a subtotal contribution.
        Dim oSavings As New C_Savings(gtApp_Savings_Path)
        Dim oProjected_Payments As C_Projection_Payments
        Dim mcSavingsItem(miNumericColumns) As Decimal
        ' Five spaces indent each saving's name under its category header; when payment categories
        ' are hidden the name is not indented.
        Dim sPayCatDesc As String = "     "

        If LocalINIValues.ShowPaymentCategories = False Then
            sPayCatDesc = String.Empty
        End If

        Dim bFirstRun As Boolean = True
        Dim oMonthPattern As C_Build_Monthly_Pattern = Nothing
        Dim oBill As C_Bill = Nothing
        Dim bFirstGroup As Boolean = True

        Dim mcPayment As Decimal = 0.0
        Dim msPayDate As String = String.Empty
        ' Subtotals and the listed-item count start from zero on every call, so each call sums
        ' only the savings it adds.
        ReDim mcSubtotals(miNumericColumns)
        mcItemsListed = 0.0
        Dim lsSavingsTotal As String = String.Empty
        ' Keyed "column/IncomeKey", this holds as text the amount already set aside from one
        ' income in one column. It is created once per call and shared by all savings, so the
        ' combined percent set-asides from one income in one column can never exceed that income.
        Dim htNetAmount As New Hashtable
        Dim lsNetItem As String = String.Empty
        Dim mcSetAsideAmount As Decimal = 0.0
        Dim mcYTDNet As Decimal = 0.0
        Dim mcSetAsideDif As Decimal = 0.0
        Dim mbSpecificSetAside As Boolean = False

        For Each oSavingInList As C_Saving In oSavings.Items
            If oSavingInList.Shown = True Then

                oBill = New C_Bill
                With oBill
                    .Name = oSavingInList.Name
                    .LifeSpan = oSavingInList.LifeSpan
                    .OnWeekend = OnWeekendAction.ThatDay
                    .Active = True
                End With


                ' The set-aside type decides how the bill gets its payments: percent savings
                ' derive them from projected income, fixed ones use a monthly pattern, and
                ' unscheduled ones copy their own payments.
                Select Case oSavingInList.TypeOfSavings
                    Case SavingsType.Percent
                        oBill.TypeOfPattern = PatternType.Unpredictable
                        oBill.Pattern = New C_BlankPattern

                        ' The income comes from ExpectedIncome rows kept in moTempListview whose
                        ' Tag equals the saving's IncomeKey. The Exit For further down stops after
                        ' the first matching row.
                        For Each lvwItem As ListViewItem In moTempListview.Items
                            If Convert.ToInt32(lvwItem.Group.Name) = ProjectionGroup.ExpectedIncome Then
                                If lvwItem.Tag.ToString = oSavingInList.IncomeKey Then
                                    Dim sEachBillDate As String = String.Empty
                                    Dim sSaveDate As String = oSavingInList.LifeSpan.StartDateSortString
                                    Dim sStopDate As String = oSavingInList.LifeSpan.StopDateSortString
                                    Dim lcAmount As Decimal = 0.0
                                    Dim moUnscheduled_Payment As C_Unscheduled_Payment = Nothing
                                    ' Amount is a whole-number percent, so an Amount of 5 becomes
                                    ' 0.05.
                                    Dim lcConvertPercent As Decimal = oSavingInList.Amount / 100
                                    Dim loDateMethods As New C_DateMethods
                                    mbSpecificSetAside = False
                                    For liColumnCounter As Integer = 1 To lvwItem.SubItems.Count - 1
                                        ' Header column i holds a date and subitem i of the income
                                        ' row holds that column's amount. The date is turned into
                                        ' a sort string so it can be compared as text with the
                                        ' lifespan's start and stop sort strings.
                                        sEachBillDate = loDateMethods(Convert.ToDateTime(lvwProjection_Projection.Columns(liColumnCounter).Text))
                                        ' Columns dated before the start are skipped. The stop
                                        ' date is exclusive, and any lifespan ending other than
                                        ' NoEndDate or StopDate sets nothing aside.
                                        If sEachBillDate >= sSaveDate Then
                                            lcAmount = DecimalFromText(lvwItem.SubItems(liColumnCounter).Text)
                                            mbSpecificSetAside = False
                                            If lcAmount > 0.0 Then
                                                Select Case oSavingInList.LifeSpan.LifespanEnd
                                                    Case LifespanEnding.NoEndDate
                                                        mbSpecificSetAside = True
                                                    Case LifespanEnding.StopDate
                                                        If sEachBillDate < sStopDate Then
                                                            mbSpecificSetAside = True
                                                        End If
                                                End Select

                                                If mbSpecificSetAside = True Then
                                                    mcSetAsideAmount = lcAmount * lcConvertPercent

                                                    lsNetItem = liColumnCounter.ToString + "/" + oSavingInList.IncomeKey
                                                    ' Worked example: income 1000 in column 3, saving A
                                                    ' at 60% stores 600. Saving B at 50% wants 500, but
                                                    ' only 1000 - 600 = 400 is left, so it sets aside
                                                    ' 400 and stores 1000. A third saving then finds a
                                                    ' difference of 0 and sets aside nothing.
                                                    Select Case htNetAmount.Contains(lsNetItem)
                                                        Case True
                                                            'add to previously set aside amount but limit the set aside to the original amount of income
                                                            mcYTDNet = Convert.ToDecimal(htNetAmount(lsNetItem))
                                                            mcSetAsideDif = lcAmount - mcYTDNet

                                                            If mcSetAsideDif > 0.0 Then
                                                                If mcSetAsideDif - mcSetAsideAmount < 0.0 Then  'this keeps a partial set aside amount from being set aside (example:  $1 from total set aside of $100 when it needs to be 2%)
                                                                    mcSetAsideAmount = mcSetAsideDif
                                                                    htNetAmount(lsNetItem) = lcAmount.ToString
                                                                Else
                                                                    htNetAmount(lsNetItem) = (mcYTDNet + mcSetAsideAmount).ToString
                                                                End If
                                                            Else  'don't set aside anything
                                                                mcSetAsideAmount = 0.0
                                                            End If
                                                        Case False
                                                            'set aside the amount and set the dictionary item
                                                            If mcSetAsideAmount > lcAmount Then
                                                                mcSetAsideAmount = lcAmount
                                                            End If
                                                            htNetAmount.Add(lsNetItem, mcSetAsideAmount.ToString)
                                                    End Select

                                                    ' Each positive set-aside becomes an unscheduled
                                                    ' payment dated at the column's date, giving the
                                                    ' bill one payment per qualifying column.
                                                    If mcSetAsideAmount > 0.0 Then
                                                        moUnscheduled_Payment = New C_Unscheduled_Payment
                                                        moUnscheduled_Payment.DueDateSortString = sEachBillDate
                                                        moUnscheduled_Payment.Amount = mcSetAsideAmount
                                                        oBill.AddUnscheduledPayment(moUnscheduled_Payment)

                                                    End If
                                                End If

                                            End If
                                        End If
                                    Next liColumnCounter
                                    Exit For
                                End If
                            End If
                        Next

                    ' Fixed savings repeat monthly on the FundedOn day, and their amount changes
                    ' are copied so that the adjustment step below can apply them.
                    Case SavingsType.Fixed
                        oBill.NormalAmount = oSavingInList.Amount
                        oBill.TypeOfPattern = PatternType.Monthly
                        oMonthPattern = New C_Build_Monthly_Pattern(oSavingInList.FundedOn)
                        oBill.MonthlyPattern = oMonthPattern.MonthlyPattern
                        For Each oChangeAmount As C_Amount_Change In oSavingInList.AmountChanges
                            oBill.AddAmountChange(oChangeAmount)
                        Next

                    ' Unscheduled savings carry their own dated payments, which are copied to the
                    ' bill unchanged.
                    Case SavingsType.Unscheduled
                        oBill.TypeOfPattern = PatternType.Unpredictable
                        oBill.Pattern = New C_BlankPattern
                        For Each oUnschedPay As C_Unscheduled_Payment In oSavingInList.UnscheduledPayments
                            oBill.AddUnscheduledPayment(oUnschedPay)
                        Next

                End Select

                ' Payments are projected over moProjectionDates. Amount adjustments are applied
                ' only when there is at least one payment and the bill has amount changes.
                oProjected_Payments = (New C_Get_Projection_Payments(oBill, moProjectionDates, False)).ProjectionPayments
                If oProjected_Payments.Count > 0 Then
                    If oBill.AmountChangeCount > 0 Then
                        oProjected_Payments = (New C_Apply_Bill_Adjustments(oBill, oProjected_Payments, moProjectionDates)).ProjectionPayments
                    End If
                End If

                Dim coPayments As List(Of C_Payment) = moPayments.ItemsByObjectKey(oSavingInList.Key)

                ' The loop runs backwards so that Remove does not shift items not yet visited. A
                ' projected payment is dropped when a recorded payment for this saving has the
                ' same date, the same amount and a non-empty ObjectKey, so it is not counted
                ' twice.
                For liItemCounter As Integer = oProjected_Payments.Count - 1 To 0 Step -1
                    With oProjected_Payments.Items(liItemCounter)

                        mcPayment = .PaymentAmount
                        msPayDate = .PaymentSortDate

                        If coPayments.Exists(Function(oPayment) oPayment.PayDateSortString = msPayDate _
                           AndAlso oPayment.Amount = mcPayment) = True Then
                            If coPayments.Exists(Function(oPayment) oPayment.PayDateSortString = msPayDate _
                                   AndAlso oPayment.Amount = mcPayment AndAlso oPayment.ObjectKey <> String.Empty) = True Then
                                oProjected_Payments.Remove(oProjected_Payments.Items(liItemCounter))
                            End If
                        End If
                    End With
                Next liItemCounter


                ' The shared row arrays are cleared so values from the previous saving's row
                ' cannot leak into this one.
                For liList As Integer = 0 To miNumericColumns
                    mtEntries(liList) = mtZeroValue
                    mcLineAmount(liList) = 0.0
                Next liList

                ' A fresh zeroed array for every saving; the bucketing below only adds into it.
                ReDim mcSavingsItem(miNumericColumns)

                If oProjected_Payments.Count > 0 Then

                    For Each oProjectedPayment As C_Projection_Payment In oProjected_Payments.Items
                        ' A payment dated on or after SortDateString(1) and before
                        ' SortDateString(2) goes to column 0; in general, range liEntry maps to
                        ' column liEntry - 1. The first matching range wins. Non-positive payments
                        ' and dates outside every range are not counted.
                        For liEntry As Integer = 1 To moProjectionDates.UBound - 2
                            If oProjectedPayment.PaymentAmount > 0.0 AndAlso
                               oProjectedPayment.PaymentSortDate >= moProjectionDates.SortDateString(liEntry) AndAlso
                               oProjectedPayment.PaymentSortDate < moProjectionDates.SortDateString(liEntry + 1) Then
                                mcSavingsItem(liEntry - 1) += oProjectedPayment.PaymentAmount
                                Exit For
                            End If
                        Next liEntry
                    Next oProjectedPayment

                End If


                ' Fixed savings are funded once a month, so pairs of adjacent columns are folded
                ' into the one holding the funding day. Start days 29 to 31 match neither branch
                ' and leave the columns unchanged.
                If oSavingInList.TypeOfSavings = SavingsType.Fixed Then

                    Select Case oSavingInList.FundedOn
                        Case FundedOn.First
                            Dim liDay As Integer = moProjectionDates.PaymentsStartDate.BaseDate.Day
                            If liDay >= 1 AndAlso liDay <= 14 Then
                                ' With a start day of 1 to 14, the pairs (0,1), (2,3)… are merged
                                ' into the even column. For example, 50 and 0 become 50 and 0,
                                ' while 0 and 50 become 50 and 0.
                                For liListCounter As Integer = 0 To mcSavingsItem.GetUpperBound(0) - 1 Step 2
                                    mcSavingsItem(liListCounter) += mcSavingsItem(liListCounter + 1)
                                    mcSavingsItem(liListCounter + 1) = 0.0
                                Next
                            ElseIf liDay >= 15 AndAlso liDay <= 28 Then
                                ' With a start day of 15 to 28, column 0 is dropped and the pairs
                                ' (1,2), (3,4)… are merged into the odd column.
                                mcSavingsItem(0) = 0.0
                                For liListCounter As Integer = 1 To mcSavingsItem.GetUpperBound(0) - 1 Step 2
                                    mcSavingsItem(liListCounter) += mcSavingsItem(liListCounter + 1)
                                    mcSavingsItem(liListCounter + 1) = 0.0
                                Next
                            End If

                        Case FundedOn.Fifteenth
                            ' Funding on the fifteenth mirrors the case above: a start day of 1 to
                            ' 14 drops column 0 and merges into odd columns, while a start day of
                            ' 15 to 28 merges into even columns.
                            Dim liDay As Integer = moProjectionDates.PaymentsStartDate.BaseDate.Day
                            If liDay >= 1 AndAlso liDay <= 14 Then
                                mcSavingsItem(0) = 0.0
                                For liListCounter As Integer = 1 To mcSavingsItem.GetUpperBound(0) - 1 Step 2
                                    mcSavingsItem(liListCounter) += mcSavingsItem(liListCounter + 1)
                                    mcSavingsItem(liListCounter + 1) = 0.0
                                Next
                            ElseIf liDay >= 15 AndAlso liDay <= 28 Then
                                For liListCounter As Integer = 0 To mcSavingsItem.GetUpperBound(0) - 1 Step 2
                                    mcSavingsItem(liListCounter) += mcSavingsItem(liListCounter + 1)
                                    mcSavingsItem(liListCounter + 1) = 0.0
                                Next
                            End If

                    End Select
                End If

                ' A running balance starting at the ledger balance trims each column to what keeps
                ' the saving at its limit. For example, with limit 500, ledger 480 and columns of
                ' 50: column 0 gives balance 530, excess 30, leaving 20. Column 1 gives 580 with
                ' excess 80, so it becomes 0. Because the balance is never reduced, every later
                ' column is also zeroed.
                If oSavingInList.SetAsideLimit > 0.0 Then
                    Dim mcBalance As Decimal = oSavingInList.LedgerBalance
                    Dim mcConvert As Decimal = 0.0

                    For liEntry As Integer = 0 To miNumericColumns
                        mcBalance += mcSavingsItem(liEntry)

                        If oSavingInList.SetAsideLimit - mcBalance < 0.0 Then
                            mcConvert = mcBalance - oSavingInList.SetAsideLimit
                            If mcSavingsItem(liEntry) - mcConvert > 0.0 Then
                                mcSavingsItem(liEntry) -= mcConvert
                            Else
                                mcSavingsItem(liEntry) = 0.0
                            End If
                        End If
                    Next
                End If

                ' Non-zero columns are formatted and added to mcSavingsTotals, the grand totals
                ' read by AddProjectionOutgo and AddProjectionRemaining; zero columns show
                ' mtZeroValue.
                ReDim mtEntries(miNumericColumns)
                For liEntry As Integer = 0 To miNumericColumns
                    If mcSavingsItem(liEntry) <> 0.0 Then
                        mtEntries(liEntry) = MoneyFormat(mcSavingsItem(liEntry), False, 2, False)
                        mcSavingsTotals(liEntry) += mcSavingsItem(liEntry)
                    Else
                        mtEntries(liEntry) = mtZeroValue
                    End If
                Next

                ' Each processed saving is counted, even one whose columns are all zero, so the
                ' subtotal section appears whenever any saving is shown.
                mcItemsListed += 1

                ' When savings are not subtotalled, each saving gets its own row. The blank
                ' separator and the category header are added only once, before the first row.
                With mnuProjection_Spreadsheet_Subtotal_Saving
                    If .Checked = False Then
                        If bFirstGroup Then
                            bFirstGroup = False
                            AddLine_Blank(ProjectionGroup.SavingSetAsides, False, LocalINIValues.HiliteOutgoNumbersOnly, True)
                        End If

                        If bFirstRun Then
                            If mbShowGroups = False Then
                                AddPaymentCategory(strSAVING, ProjectionGroup.SavingSetAsides, strSAVINGS_ID)
                            End If
                            bFirstRun = False
                        End If
                        AddProjectionItem(sPayCatDesc + oBill.Name, ProjectionGroup.SavingSetAsides, mtEntries, , oSavingInList.Key, False, LocalINIValues.HiliteOutgoNumbersOnly)
                    End If

                    ' Subtotals accumulate in both modes, because the non-subtotalled branch below
                    ' still needs them for mcSavingsTotal.
                    For liEntry As Integer = 0 To miNumericColumns
                        If mcSavingsItem(liEntry) <> 0.0 Then
                            mcSubtotals(liEntry) += mcSavingsItem(liEntry)
                        End If
                    Next

                End With

            End If

        Next oSavingInList

        If mcItemsListed > 0.0 Then
            ' In subtotal mode the individual rows are skipped, and only a blank line and one
            ' total row are added.
            If mnuProjection_Spreadsheet_Subtotal_Saving.Checked Then
                AddLine_Blank(ProjectionGroup.SavingSetAsides, False, LocalINIValues.HiliteOutgoNumbersOnly, True)

                For liEntry As Integer = 0 To miNumericColumns
                    If mcSubtotals(liEntry) <> 0.0 Then
                        mtEntries(liEntry) = MoneyFormat(mcSubtotals(liEntry), False, 2, False)
                        ' mcSavingsTotal receives the sum over all columns in either branch. It is
                        ' not reset here, so it adds to whatever value it already held.
                        mcSavingsTotal += mcSubtotals(liEntry)
                    Else
                        mtEntries(liEntry) = mtZeroValue
                    End If
                Next

                lsSavingsTotal = strSAVINGS_TOTAL
                AddProjectionItem(lsSavingsTotal, ProjectionGroup.SavingSetAsides, mtEntries, True, strSUBTOTAL_KEY, , _
                                  LocalINIValues.HiliteOutgoNumbersOnly,,, True)

            Else
                For liEntry As Integer = 0 To miNumericColumns
                    mcSavingsTotal += mcSubtotals(liEntry)
                Next

            End If
        End If

    End Sub

    'This routine adds the outgo total for the projection
    Private Sub AddProjectionOutgo()

        ' The outgo row holds, per column, the sum of spending money, bill payments, credit cards,
        ' special focus and savings totals. Each of those arrays must reach mtEntries' upper
        ' bound.
        AddLine_Underline(ProjectionGroup.Outgo, "---------------------", , LocalINIValues.HiliteOutgoNumbersOnly)

        For liEntry As Integer = 0 To mtEntries.GetUpperBound(0)
            mtEntries(liEntry) = MoneyFormat(mcSpendingMoneyTotals(liEntry) + mcPaymentColumnTotals(liEntry) + _
                                    mcCreditCardColumnTotals(liEntry) + mcSpecialFocusTotals(liEntry) + _
                                    mcSavingsTotals(liEntry), False, 2, False)
        Next liEntry

        AddProjectionItem(strOUTGO, ProjectionGroup.Outgo, mtEntries, , , , LocalINIValues.HiliteOutgoNumbersOnly)

    End Sub

    'This routine adds the remaining line for the projection
    Private Sub AddProjectionRemaining()

        AddLine_Underline(ProjectionGroup.Outgo, "===========")

        Dim loLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        ' The cushion ledger's balance is the starting money on hand. If no cushion ledger exists,
        ' one is created and saved, so later calls find it, and on hand starts at zero.
        Dim loCushionLedger As C_Ledger = loLedgers.ItemByParentKey(strCUSHION_KEY)
        If loCushionLedger Is Nothing Then
            loLedgers.Add(NewLedger(LedgerType.Cushion, strCUSHION_KEY))
            loLedgers.Save()
            mcOnHand(0) = 0.0
        Else
            mcOnHand(0) = loCushionLedger.CurrentBalance
        End If

        Dim mcWork(miNumericColumns) As Decimal

        ' Column 0's ending balance is on hand plus ledgers plus income, minus all five outgo
        ' totals.
        mcWork(0) = mcOnHand(0) + mcLedgers(0) + mcIncomeColumnTotals(0) - _
                        mcSpendingMoneyTotals(0) - mcPaymentColumnTotals(0) - _
                        mcCreditCardColumnTotals(0) - mcSpecialFocusTotals(0) - _
                        mcSavingsTotals(0)

        ' Each column starts with the previous column's ending balance. For example, on hand 100,
        ' income 1000 and outgo 800 end column 0 at 300, which becomes column 1's on hand. This
        ' fills mcOnHand for the later cushion row.
        For liEntry As Integer = 1 To miNumericColumns
            mcOnHand(liEntry) = mcWork(liEntry - 1)

            mcWork(liEntry) = mcOnHand(liEntry) + mcLedgers(liEntry) + _
                          mcIncomeColumnTotals(liEntry) - mcSpendingMoneyTotals(liEntry) - _
                          mcPaymentColumnTotals(liEntry) - mcCreditCardColumnTotals(liEntry) - _
                          mcSpecialFocusTotals(liEntry) - mcSavingsTotals(liEntry)

        Next liEntry

        For liEntry As Integer = 0 To miNumericColumns
            mtEntries(liEntry) = MoneyFormat(mcWork(liEntry), False, 2, False)
        Next liEntry
        ' The last column's ending balance is kept as the projection's remaining total.
        mcRemainingTotal = mcWork(miNumericColumns)

        Dim sNetCashFlow As String = strNET_CASH_FLOW
        ' The net cash flow row shows negatives in red and gets the first-column back colour
        ' across its cells.
        AddProjectionItem(sNetCashFlow, ProjectionGroup.Outgo, mtEntries, , sNetCashFlow, True, , , , , , , , True)

        ' The change per column is the difference between consecutive ending balances. Column 0 is
        ' measured against the cushion, so it equals that column's ledgers plus income minus
        ' outgo.
        Dim mcNet(miNumericColumns) As Decimal
        mcNet(0) = mcWork(0) - mcOnHand(0)
        For liEntry As Integer = 1 To miNumericColumns
            mcNet(liEntry) = mcWork(liEntry) - mcWork(liEntry - 1)
        Next liEntry
        mtEntries(0) = " "
        For liEntry As Integer = 0 To miNumericColumns
            mtEntries(liEntry) = MoneyFormat(mcNet(liEntry), False, 2, False)
        Next liEntry

        sNetCashFlow = strPLUS_MINUS
        AddProjectionItem(sNetCashFlow, ProjectionGroup.Outgo, mtEntries, , sNetCashFlow, True)

        ' This is the item count after both bottom rows, that is, the index the next row would
        ' take.
        miBottomLineIndex = lvwProjection_Projection.Items.Count

    End Sub

    'This will create a row to hold amounts paid with credit cards
    Private Sub AddCreditCardPaymentsRow()
        ' After the ReDim the entries are Nothing, and only columns with a positive card total are
        ' formatted. The row, preceded by a forced blank line, is added only when at least one
        ' column is positive.
        ReDim mtEntries(miNumericColumns)
        Dim bShowRow As Boolean = False

        For liColumn As Integer = 0 To miNumericColumns
            If mcCreditCardPaymentTotals(liColumn) > 0.0 Then
                mtEntries(liColumn) = MoneyFormat(mcCreditCardPaymentTotals(liColumn), False, 2, False)
                bShowRow = True
            End If
        Next
        If bShowRow = True Then
            AddLine_Blank(ProjectionGroup.Outgo, True)
            AddProjectionItem(strPAID_WITH_CC, ProjectionGroup.Outgo, mtEntries, , strPAID_WITH_CC, , , , True)
        End If
    End Sub

    ''' <summary>
    ''' Both helper rows are inserted at index 0, so whichever is added second sits above the first
    ''' in the Items collection; mbShowGroups decides that order.
    ''' </summary>
    Private Sub AddProjectionOnHand()

        Dim lvwItem As ListViewItem
        Dim mcWork As Decimal

        Select Case mbShowGroups
            Case True
                'show cushion first
                AddCushionRow()
                AddLedgerRow()
            Case False
                AddLedgerRow()
                AddCushionRow()
        End Select

        lvwItem = New ListViewItem
        ' This finds the row tagged as total available, which gets the on-hand amounts added to
        ' it.
        For Each lvwItem In lvwProjection_Projection.Items
            If lvwItem.Tag = strTOTAL_AVAIL_KEY Then
                Exit For
            End If
        Next

        ' Subitem i matches array slot i - 1 because subitem 0 is the description. Each column
        ' adds that column's cushion and ledger amounts to the shown value, and negative results
        ' get the warning colour.
        For liColumn As Integer = 1 To lvwItem.SubItems.Count - 1
            mcWork = DecimalFromText(lvwItem.SubItems(liColumn).Text) + mcOnHand(liColumn - 1) + mcLedgers(liColumn - 1)
            lvwItem.SubItems(liColumn).Text = MoneyFormat(mcWork, False, 2, False)
            If mcWork < 0 Then
                lvwItem.SubItems(liColumn).ForeColor = mrAmountWarningForecolor
            End If
        Next liColumn

    End Sub

#Region " Add Projection factorized procedures "

    ''' <summary>
    ''' Adds a row of single spaces as wide as mtEntries, with an empty tag. It is added only when
    ''' groups are hidden, because group headers separate the sections otherwise, unless
    ''' AddRegardless forces it.
    ''' </summary>
    Private Sub AddLine_Blank(ByVal GroupName As String, Optional ByVal AddRegardless As Boolean = False, Optional ByVal Hilite As Boolean = False, _
                                   Optional ByVal FirstGroupLine As Boolean = False)

        If mbShowGroups = False OrElse AddRegardless Then
            Dim tsEntries(mtEntries.GetUpperBound(0)) As String
            For liColumn As Integer = 0 To tsEntries.GetUpperBound(0)
                tsEntries(liColumn) = " "
            Next liColumn
            AddProjectionItem(" ", GroupName, tsEntries, , String.Empty, , Hilite, , , , , , FirstGroupLine)
        End If

    End Sub

    Private Sub AddCushionRow()  'show the cushion every time in case a returned check put it below zero

        ' Zero columns show mtZeroValue, negatives are coloured red, and the row is inserted at
        ' the top as an on-hand line.
        ReDim mtEntries(miNumericColumns)
        For liColumn As Integer = 0 To miNumericColumns
            If mcOnHand(liColumn) <> 0.0 Then
                mtEntries(liColumn) = MoneyFormat(mcOnHand(liColumn), False, 2, False)
            Else
                mtEntries(liColumn) = mtZeroValue
            End If
        Next liColumn
        AddProjectionItem(strCUSHION, ProjectionGroup.MoneyOnHand,
                          mtEntries, , strCUSHION_KEY, True, , True)

    End Sub

    Private Sub AddLedgerRow()
        ' Only positive ledger amounts are shown; zero or negative columns show mtZeroValue, and
        ' negatives are not coloured red.
        ReDim mtEntries(miNumericColumns)
        For liColumn As Integer = 0 To miNumericColumns
            If mcLedgers(liColumn) > 0.0 Then
                mtEntries(liColumn) = MoneyFormat(mcLedgers(liColumn), False, 2, False)
            Else
                mtEntries(liColumn) = mtZeroValue
            End If
        Next liColumn
        AddProjectionItem(strLEDGERS, ProjectionGroup.MoneyOnHand, mtEntries, , strLEDGERS, , , True)
    End Sub

    Private Sub AddPaymentCategory(ByVal CatDesc As String, Optional ByVal ProjGroup As ProjectionGroup = ProjectionGroup.BillPayments, Optional ByVal RowTag As String = "")

        ' Adds a header row with blank numeric cells. The group is looked up by the enum's numeric
        ' value as text, which is also how the income check above reads group names.
        Dim lvwItem As New ListViewItem

        lvwItem.UseItemStyleForSubItems = False
        With lvwItem
            .Group = lvwProjection_Projection.Groups(Convert.ToInt32(ProjGroup).ToString)
            .Tag = RowTag
            .SubItems(0).Text = CatDesc
            If mbShowGroups = False Then
                .SubItems(0).ForeColor = mrBillCategoryForecolor
            End If

            For liNextCol As Integer = 0 To miNumericColumns
                .SubItems.Add(" ")
                If LocalINIValues.HiliteOutgoNumbersOnly = True Then
                    .SubItems(liNextCol + 1).BackColor = mrOutgoHighlightBackcolor
                End If
            Next liNextCol
        End With
        lvwProjection_Projection.Items.Add(lvwItem)

    End Sub

    ''' <summary>
    ''' Appends one header column with the given text, width and alignment.
    ''' </summary>
    Private Sub AddProjectionColumn(ByVal ColText As String, ByVal ColWidth As Integer, _
                                    ByVal ColAlign As HorizontalAlignment)

        Dim lvwCol As New ColumnHeader
        lvwCol.Text = ColText
        lvwCol.Width = ColWidth
        lvwCol.TextAlign = ColAlign
        lvwProjection_Projection.Columns.AddRange(New ColumnHeader() {lvwCol})

    End Sub

    Private Sub AddProjectionItem(ByVal Desc As String, ByVal GrpKey As String,
                                  ByVal ColEntries() As String, Optional ByVal HiliteDesc As Boolean = False,
                                  Optional ByVal ItemKey As String = "", Optional ByVal RedNegatives As Boolean = False,
                                  Optional ByVal HiliteRow As Boolean = False, Optional ByVal OnHandLine As Boolean = False,
                                  Optional ByVal PaidWithCreditCard As Boolean = False, Optional ByVal Italisize As Boolean = False,
                                  Optional ByVal AddToTempListview As Boolean = False, Optional ByVal AddToTempListviewOnly As Boolean = False,
                                  Optional ByVal FirstGroupLine As Boolean = False, Optional ByVal NetCashFlowLine As Boolean = False)

        ' Builds one spreadsheet row: a description cell plus one cell per entry in ColEntries,
        ' with colours and fonts set from the flags. The row is then placed in the shown list, in
        ' the temporary list, or in both.
        Dim lvwItem As New ListViewItem
        Dim rfLVIFont As Font
        Dim lsGroupNumber As String = String.Empty

        lvwItem.UseItemStyleForSubItems = False

        With lvwItem
            ' An empty group key leaves the row ungrouped.
            If GrpKey.Length > 0 Then
                ' A row kept only in the temporary list gets a group of its own: Mono lays out a row
                ' for every item of a shown group, even one that is not in the list.
                .Group = If(AddToTempListviewOnly, New ListViewGroup(GrpKey, GrpKey), lvwProjection_Projection.Groups(GrpKey))
                ' The group name is always taken from the shown list's group, even for
                ' temporary-only rows, because the description styling below compares it.
                lsGroupNumber = lvwProjection_Projection.Groups(GrpKey).Name
            End If
            .Tag = ItemKey
            .SubItems(0).Text = Desc
            For liEntry As Integer = 0 To ColEntries.GetUpperBound(0)
                .SubItems.Add(ColEntries(liEntry))
                ' Credit-card colouring takes precedence, then row highlighting. Red negatives
                ' apply only to cells that are neither card-paid nor highlighted, and only when
                ' the text is numeric.
                If PaidWithCreditCard Then
                    .SubItems(liEntry + 1).ForeColor = mrCreditCardPaymentForecolor
                    If HiliteRow Then
                        .SubItems(liEntry + 1).BackColor = mrOutgoHighlightBackcolor
                    End If
                Else
                    If HiliteRow Then
                        .SubItems(liEntry + 1).BackColor = mrOutgoHighlightBackcolor
                    Else
                        If RedNegatives AndAlso IsNumeric(ColEntries(liEntry)) Then
                            If Convert.ToDecimal(ColEntries(liEntry)) < 0.0 Then
                                .SubItems(liEntry + 1).ForeColor = mrAmountWarningForecolor
                            End If
                        End If
                    End If
                End If
            Next liEntry
            ' A highlighted description is italic. Rows in BillsPaidOutsideTheProgram are italic
            ' only when Italisize is set; otherwise they get the credit-card colour instead.
            If HiliteDesc Then
                rfLVIFont = .SubItems(0).Font
                If lsGroupNumber.Length > 0 AndAlso lsGroupNumber = ProjectionGroup.BillsPaidOutsideTheProgram Then
                    Select Case Italisize
                        Case True
                            .SubItems(0).Font = New Font(rfLVIFont.FontFamily, rfLVIFont.Size, FontStyle.Italic)
                        Case False
                            .SubItems(0).ForeColor = mrCreditCardPaymentForecolor
                    End Select
                Else
                    .SubItems(0).Font = New Font(rfLVIFont.FontFamily, rfLVIFont.Size, FontStyle.Italic)
                End If
            End If
        End With
        ' A temporary-only row is never shown; it goes straight to the net-cash-flow check.
        If AddToTempListviewOnly Then
            moTempListview.Items.Add(lvwItem)
            GoTo NetCashFlowCheck
        End If
        ' On-hand lines are inserted at the top and deselected; all other rows are appended.
        Select Case OnHandLine
            Case True
                lvwProjection_Projection.Items.Insert(0, lvwItem)
                lvwProjection_Projection.Items(0).Selected = False
            Case False
                lvwProjection_Projection.Items.Add(lvwItem)
                If AddToTempListview Then
                    ' A ListViewItem can belong to only one ListView, so the temporary list gets a
                    ' clone with a group of the same name (Mono's Clone leaves the group out, and the
                    ' shown group itself would lay out a row for the clone too).
                    Dim lvwClone As ListViewItem = CType(lvwItem.Clone, ListViewItem)
                    lvwClone.Group = New ListViewGroup(lvwItem.Group.Name, lvwItem.Group.Header)
                    moTempListview.Items.Add(lvwClone)
                End If
        End Select

NetCashFlowCheck:
        ' Colours the description cell and every entry cell of the last row in the shown list,
        ' which is the row just added when it was appended.
        If NetCashFlowLine Then
            For liRowCtr As Integer = 0 To ColEntries.GetUpperBound(0) + 1
                lvwProjection_Projection.Items(lvwProjection_Projection.Items.Count - 1).SubItems(liRowCtr).BackColor = mrFirstColumnBackcolor
            Next

        End If

    End Sub

    Private Sub AddLine_Underline(ByVal GroupName As String, ByVal TheUnderline As String, _
                                  Optional ByVal IsIncome As Boolean = False, Optional ByVal Hilite As Boolean = False)

        ' Every cell gets the underline text. For income the first numeric column is blanked, and
        ' the row is added with an empty tag.
        SetColumnEntries(TheUnderline)
        If IsIncome = True Then mtEntries(0) = String.Empty
        AddProjectionItem(" ", GroupName, mtEntries, , , , Hilite)

    End Sub

#End Region

#Region " Dummy Credit Card Bill "

    'This routine populates the Bill object
    Private Function BuildDummyCreditCardBill(ByRef CCard As C_Credit_Card) As C_Bill

        ' Wraps a card's payment items as unscheduled payments on an always-active bill with a
        ' blank pattern and an empty lifespan, so card payments can go through the same projection
        ' steps as bills.
        Dim oBill As New C_Bill
        With oBill
            .Name = CCard.GetCardNameWithStatus
            .HowIsPaid = CCard.HowIsPaid
            .TypeOfPattern = PatternType.Unpredictable
            .Pattern = New C_BlankPattern
            .LifeSpan = New C_Lifespan
            .Active = True
        End With
        For Each oUnschedPayment As C_Unscheduled_Payment In CCard.PaymentItems
            oBill.AddUnscheduledPayment(oUnschedPayment)
        Next

        Return oBill

    End Function

#End Region

#Region " Other routines "

    Private Function ObjectInAPaymentsFile(ByVal ObjectKey As String) As Boolean
        'this checks the transaction history for payments that have been made
        Dim bInfile As Boolean = False
        ' Each payments file is loaded fresh, and the search stops at the first file holding any
        ' payment for the key. An empty path list gives False.
        For Each sPaymentFile As String In moPaymentFilePaths
            If (New C_Payments(sPaymentFile)).ItemsByObjectKey(ObjectKey).Count > 0 Then
                bInfile = True
                Exit For
            End If
        Next

        Return bInfile

    End Function

    Private Sub SetColumnEntries(ByVal Entry As String)

        ' Overwrites every slot of mtEntries with the same text without changing its size.
        For liColumn As Integer = 0 To mtEntries.GetUpperBound(0)
            mtEntries(liColumn) = Entry
        Next liColumn

    End Sub

#End Region

    Private Sub newCode()

    End Sub

End Class
