Partial Public Class F_MDIMain
    Inherits Form

#Region " Declarations "
    'These variables hold a running total for the amount added to the list and not entered into one of the columns. This total is added to the next item's amount, and all columns show a total running amount.
#End Region
#Region " Projection Methods "
    ''' <summary>
    ''' Adds one projection line per active credit card, or a single subtotal line. Payments already
    ''' entered are removed, payments are bucketed into pay-period columns, and a positive ledger
    ''' balance is allocated across those columns.
    ''' </summary>
    Private Sub AddProjectionCreditCards()
        Dim loCredit_Cards As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        Dim loPayments As C_Projection_Payments
        Dim loLedger As C_Ledger = Nothing
        Dim lcRunningTotal As Decimal = Nothing
        Dim lcRunningBalance As Decimal = Nothing
        ' A VB array declared with upper bound miNumericColumns has miNumericColumns + 1 slots,
        ' indexed 0 through miNumericColumns. All the column arrays here follow that rule.
        Dim lcAmounts(miNumericColumns) As Decimal
        Dim ltSpaces As String = "     "
        Dim ltName As String = String.Empty
        Dim lbAmmortized As Boolean = False

        If M_Common.LocalINIValues.ShowPaymentCategories = False Then
            ltSpaces = String.Empty
        End If

        Dim lo_Credit_Card_Bill As C_Bill = Nothing
        Dim lbFirst_Add_Pass As Boolean = True

        Dim liRunning_Total As Decimal = 0
        Dim ltText As String = String.Empty
        Dim lbFirst_Line As Boolean = True
        Dim lbFound As Boolean
        Dim lo_Future_Dates As C_Projection_Payment
        Dim loPayments_ByItemKey As List(Of C_Payment)
        Dim loPayment_Date As New C_Date

        'Clear the total in case this is being re-run for another projection
        mcSubtotals = New Decimal(miNumericColumns) {}
        mcItemsListed = Nothing

        Dim lo_Bill_And_CC_Balances As C_Bill_And_CC_Balances = Nothing
        Dim loCombined_Date As New C_Date
        Dim loHoliday_List As New List(Of String)

        'Loop through the accounts and show the payments for each that pays in this month
        For Each loCredit_Card As C_Credit_Card In loCredit_Cards.Items
            If loCredit_Card.Active = True Then
                lo_Credit_Card_Bill = New C_Bill
                lo_Credit_Card_Bill = BuildDummyCreditCardBill(loCredit_Card)
                loPayments = New C_Get_Projection_Payments(lo_Credit_Card_Bill, moProjectionDates, False).ProjectionPayments
                loHoliday_List = New C_Get_Holidays(lo_Credit_Card_Bill, moProjectionDates).ProjectionHolidays

                If loCredit_Card.PaymentLeadTime > 0 Then
                    For Each loPayment In loPayments.Items
                        'Take them back by the lead days selected
                        loCombined_Date.BaseDate = loPayment.PaymentDate
                        ' Moves the due date back by the lead days, skipping holidays and weekends
                        ' to the workday before. This must run before the duplicate check and the
                        ' column placement, which both read PaymentDate.
                        loCombined_Date.AddDays(CInt(-loCredit_Card.PaymentLeadTime), loHoliday_List, M_Enums.OnWeekendAction.WorkdayBefore)
                        loPayment.PaymentDate = loCombined_Date.BaseDate
                    Next
                End If
                '******************************
                loPayments_ByItemKey = moPayments.ItemsByObjectKey(loCredit_Card.Key)

                'Loop backwards so we aren't messing with the index u
                For lc As Integer = loPayments.Count - 1 To 0 Step -1
                    lo_Future_Dates = loPayments.Items(lc)
                    'Test to see if we added this date to the list already, if we did, remove it from the list.
                    liRunning_Total = lo_Future_Dates.PaymentAmount
                    ltText = lo_Future_Dates.PaymentSortDate

                    ' A projected payment counts as already entered when an entered payment for
                    ' this card has both the same amount and the same sort date.
                    ' Matching ones are removed so they are not projected twice. Because the
                    ' lead-time shift is applied first, the comparison uses the shifted date.
                    If loPayments_ByItemKey.Exists(Function(loItem As C_Payment) loItem.PaymentAmount = liRunning_Total AndAlso loItem.PaymentSortDate = ltText) Then
                        If loPayments_ByItemKey.Exists(Function(loItem As C_Payment) loItem.PaymentSortDate = ltText) Then
                            'Get rid of the duplicate
                            loPayments.Remove(lo_Future_Dates)
                        End If
                    End If
                Next

                'Clear the amounts
                For lcColumn As Integer = 0 To miNumericColumns
                    'Clear the amounts and set it to zero
                    mtEntries(lcColumn) = mtZeroValue
                    mcLineAmount(lcColumn) = Nothing
                Next
                'Clear the amount passed in so we don't double it up     
                lcAmounts = New Decimal(miNumericColumns) {}

                If loPayments.Count > 0 Then
                    For Each loPayment In loPayments.Items
                        ' A payment dated on or after SortDateString(n) and before
                        ' SortDateString(n+1) lands in amount column n-1. For example, a date
                        ' between slots 1 and 2 goes to lcAmounts(0). Dates before slot 1 or on or
                        ' after slot UBound-1 are dropped. The string comparison relies on
                        ' sort-date strings ordering the same way as the dates.
                        For lcColumn As Integer = 1 To moProjectionDates.UBound - 2
                            loPayment_Date.BaseDate = loPayment.PaymentDate

                            ' Zero and negative payments are never placed in a column.
                            If loPayment.PaymentAmount > 0 Then
                                If loPayment_Date.SortDateString >= moProjectionDates.SortDateString(lcColumn) Then
                                    If loPayment_Date.SortDateString < moProjectionDates.SortDateString(lcColumn + 1) Then
                                        lcAmounts(lcColumn - 1) += loPayment.PaymentAmount
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    Next

                    For lcColumn As Integer = 0 To miNumericColumns
                        ' On a Decimal, Nothing is 0, so zero columns keep mtZeroValue and add
                        ' nothing to the totals.
                        If lcAmounts(lcColumn) <> Nothing Then
                            'put the amount in the string and format it
                            mtEntries(lcColumn) = MoneyFormat(lcAmounts(lcColumn), False, 2, False)

                            ' mcSubtotals is reset at the start of this method, while
                            ' mcCreditCardColumnTotals and mcLedgers keep accumulating across
                            ' calls.
                            mcCreditCardColumnTotals(lcColumn) += lcAmounts(lcColumn)
                            mcSubtotals(lcColumn) += lcAmounts(lcColumn)
                        End If
                    Next
                End If

                'Check to see if the credit card balance is more than zero. If it is, we are going to show it and call it ONE payment.
                'If it's zero or below, we will just show the normal payments due in the future each month.

                'Reset the running balance for the check before we do the insert
                lcRunningBalance = Nothing
                loLedger = New C_Ledger
                loLedger = moLedgers.ItemByParentKey(loCredit_Card.Key)
                ' lcRunningBalance was reset to 0 above, so it holds only this card's ledger
                ' balance plus the linked ledger's balance.
                lcRunningBalance += loLedger.CurrentBalance

                'Get the balance of the linked checking ledger, add it to balance (if there is one)
                If loCredit_Card.IsLinkedToALedger = True Then
                    loLedger = New C_Ledger
                    loLedger = moLedgers.ItemByParentKey(loCredit_Card.LinkLedgerKey)
                    lcRunningBalance += loLedger.CurrentBalance
                End If

                'If the ledger is in the hole, we will park this amount and not add it to the projection.
                If lcRunningBalance > 0 Then
                    ' Spreads the positive combined balance across the columns in order. Each
                    ' column with an amount takes the smaller of the remaining balance and that
                    ' amount. For example, a balance of 250 over [100,0,200] books 100 to column 0
                    ' and 150 to column 2, then stops. Any balance above the sum of all column
                    ' amounts is left unallocated. Each share is recorded in
                    ' moBill_And_CC_Balances.
                    lcRunningTotal = lcRunningBalance

                    'Loop through the columns, see if there is an entry to fill the credit card balance.
                    For lcColumn As Integer = 0 To miNumericColumns
                        If lcAmounts(lcColumn) > 0 Then
                            'If the running balance is 0 or less, we don't want to add it.
                            lo_Bill_And_CC_Balances = New C_Bill_And_CC_Balances
                            lo_Bill_And_CC_Balances.Type = M_Enums.ProjectionItemType.CreditCard
                            lo_Bill_And_CC_Balances.Name = loCredit_Card.CardName
                            lo_Bill_And_CC_Balances.ColNbr = lcColumn

                            ' When the remainder exactly equals the column amount, this branch
                            ' books it and stops, so the loop never continues with a zero
                            ' remainder.
                            If lcRunningTotal - lcAmounts(lcColumn) <= 0 Then
                                mcLedgers(lcColumn) += lcRunningTotal
                                lo_Bill_And_CC_Balances.Amount = lcRunningTotal
                                moBill_And_CC_Balances.Add(lo_Bill_And_CC_Balances)
                                Exit For
                            End If

                            mcLedgers(lcColumn) += lcAmounts(lcColumn)
                            lcRunningTotal = lcRunningTotal - lcAmounts(lcColumn)
                            lo_Bill_And_CC_Balances.Amount = lcAmounts(lcColumn)
                            moBill_And_CC_Balances.Add(lo_Bill_And_CC_Balances)
                        End If
                    Next
                End If

                '----------------------------------------------
                lbFound = True

                'If the total to follow these two rules is zero, don't let it park an empty credit card (they don't use this card or have it linked).
                If M_Common.LocalINIValues.HideCCWhenNoPaymentDue = True AndAlso loCredit_Card.ShowWhenNoPaymentsScheduled = Nothing Then
                    'No amounts are entered. Don't show. 
                    For lcCount As Integer = 0 To lcAmounts.Count - 1
                        If lcAmounts(lcCount) > 0 Then
                            'There is an amount in the array. Show it.
                            lbFound = False
                            Exit For
                        End If
                    Next
                Else
                    ' Without the hide setting, or when the card is set to show with no payments
                    ' scheduled, the card line is always listed.
                    lbFound = False
                End If


                ' lbFound = True here means the line is suppressed. It stays True only when hiding
                ' is enabled and every column amount is zero or less.
                If lbFound = False Then
                    'Up the count that there are items displayed
                    mcItemsListed += 1

                    ' In subtotal mode no per-card lines are added, but mcItemsListed is still
                    ' counted so the total line below appears.
                    If mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = False Then

                        If lbFirst_Line = True Then
                            lbFirst_Line = False
                            AddLine_Blank(Convert.ToInt32(4).ToString, False, M_Common.LocalINIValues.HiliteOutgoNumbersOnly, True)
                        End If

                        'Add the header if this the first time here
                        If lbFirst_Add_Pass = True Then
                            If mbShowGroups = False Then
                                AddPaymentCategory(strCREDIT_CARDS, M_Enums.ProjectionGroup.CreditCardPayments, strCCs)
                            End If

                            lbFirst_Add_Pass = False
                        End If

                        'Add the info on the line and then the details.
                        ltName = ltSpaces & lo_Credit_Card_Bill.Name

                        ' lbAmmortized simply mirrors loCredit_Card.Amortized.
                        Select Case loCredit_Card.Amortized
                            Case True
                                lbAmmortized = True
                            Case Else
                                lbAmmortized = False
                        End Select

                        AddProjectionItem(ltName, Convert.ToInt32(4).ToString, mtEntries, lbAmmortized, loCredit_Card.Key, True, M_Common.LocalINIValues.HiliteOutgoNumbersOnly, False, False, False, False, False, False, False)
                    End If
                End If
            End If
        Next


        'Add the total line if there were items listed
        If mcItemsListed > 0 Then
            ' Both branches add the sum of all column subtotals to mcCreditCardTotal. The grand
            ' total is the same whether or not the total line is drawn.
            If mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = True Then
                AddLine_Blank(Convert.ToInt32(4).ToString, False, M_Common.LocalINIValues.HiliteOutgoNumbersOnly, True)

                For lcColumn As Integer = 0 To miNumericColumns
                    If mcSubtotals(lcColumn) <> Nothing Then
                        'put the amount in the string and format it
                        mtEntries(lcColumn) = MoneyFormat(mcSubtotals(lcColumn), False, 2, False)
                        mcCreditCardTotal += mcSubtotals(lcColumn)
                    Else
                        mtEntries(lcColumn) = mtZeroValue
                    End If
                Next

                'Add it to the spreadsheet
                ltName = strCC_TOTAL
                AddProjectionItem(ltName, Convert.ToInt32(4).ToString, mtEntries, True, strSUBTOTAL_KEY, False, M_Common.LocalINIValues.HiliteOutgoNumbersOnly, False, False, True, False, False, False, False)
            Else
                For lcColumn As Integer = 0 To miNumericColumns
                    mcCreditCardTotal += mcSubtotals(lcColumn)
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds one projection line per shown special focus goal, or a single subtotal line. The
    ''' remaining goal amount is split evenly over the funding dates left before the reach-by date.
    ''' </summary>
    Private Sub AddProjectionSpecialFocus()
        Dim loSpecial_Focuses As New C_Special_Focuses(M_Common.gtApp_Special_Focus_Path)
        Dim loSpecial_Focus As C_Special_Focus
        Dim loPayments As C_Projection_Payments
        Dim lcAmounts(miNumericColumns) As Decimal
        Dim ltSpaces As String = "     "

        If M_Common.LocalINIValues.ShowPaymentCategories = False Then
            ltSpaces = String.Empty
        End If

        Dim lbFirst_Add_Pass As Boolean = True

        Dim liRunning_Total As Decimal = 0
        Dim ltText As String = String.Empty
        Dim lbFirst_Line As Boolean = True
        Dim lo_Monthly_Pattern As C_Build_Monthly_Pattern = Nothing
        Dim lo_Bill As C_Bill = Nothing
        Dim loPayments_ByItemKey As List(Of C_Payment)
        Dim loProjection_Payment As C_Projection_Payment

        'Clear the total in case this is being re-run for another projection
        mcSubtotals = New Decimal(miNumericColumns) {}
        mcItemsListed = Nothing

        Dim ltName As String = String.Empty

        'Loop through the accounts and show payments that are shown in the spreadsheet
        Dim lcBillTotal As Decimal
        Dim lbFutureDate As Boolean

        For Each loSpecial_Focus In loSpecial_Focuses.Items
            ' This is True when the reach-by date falls before the projection start. Such goals
            ' are skipped at the test below.
            lbFutureDate = (loSpecial_Focus.ReachByDateSortDate < moProjectionDates.PaymentsStartDate.SortDateString)
            Dim loDateMethods As New C_DateMethods
            Dim loDateSpan As New C_DateSpan
            Dim loStartDate As Date

            ' Funding cannot start before the projection does, so an earlier start date is clamped
            ' to the projection start.
            If loSpecial_Focus.StartDateSortDate < moProjectionDates.PaymentsStartDate.SortDateString Then
                loStartDate = moProjectionDates.PaymentsStartDate.BaseDate
            Else
                loStartDate = loSpecial_Focus.StartDate
            End If

            loDateSpan = loDateMethods.CalculateSpan(loStartDate, loSpecial_Focus.ReachByDate)
            lcBillTotal = Nothing

            ' A zero count makes the division fail. The Catch then leaves lcBillTotal at 0 (as it
            ' is for any other FundedOn value), so the goal is skipped by the > 0 test.
            Try
                Select Case loSpecial_Focus.FundedOn
                    Case M_Enums.FundedOn.First
                        ' Per-payment amount = (goal - ledger balance) / funding dates in the
                        ' span. For example, (1200 - 300) / 6 firsts = 150. The result is rounded
                        ' to cents with banker's rounding, so 150.125 becomes 150.12.
                        lcBillTotal = (loSpecial_Focus.GoalAmount - loSpecial_Focus.LedgerBalance) / loDateSpan.Number1sts
                    Case M_Enums.FundedOn.Fifteenth
                        lcBillTotal = (loSpecial_Focus.GoalAmount - loSpecial_Focus.LedgerBalance) / loDateSpan.Number15ths
                    Case M_Enums.FundedOn.Both
                        lcBillTotal = (loSpecial_Focus.GoalAmount - loSpecial_Focus.LedgerBalance) / loDateSpan.Number1stsAnd15ths
                End Select
                lcBillTotal = Math.Round(lcBillTotal, 2, MidpointRounding.ToEven)

            Catch ex As Exception
                'Keep going
            End Try

            If loSpecial_Focus.Shown = True Then
                If lbFutureDate = False Then
                    ' Zero or less means the balance already meets the goal, so nothing is set
                    ' aside.
                    If lcBillTotal > 0 Then
                        lo_Bill = New C_Bill
                        lo_Bill.Name = loSpecial_Focus.Name
                        lo_Bill.NormalAmount = lcBillTotal
                        lo_Bill.TypeOfPattern = M_Enums.PatternType.Monthly
                        lo_Monthly_Pattern = New C_Build_Monthly_Pattern(loSpecial_Focus.FundedOn)
                        lo_Bill.MonthlyPattern = lo_Monthly_Pattern.MonthlyPattern
                        lo_Bill.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.StopDate, loSpecial_Focus.StartDate, Nothing, loSpecial_Focus.ReachByDate.AddDays(1))
                        ' ThatDay keeps set-asides on their calendar date even on weekends.
                        lo_Bill.OnWeekend = M_Enums.OnWeekendAction.ThatDay
                        lo_Bill.Active = True

                        loPayments = New C_Get_Projection_Payments(lo_Bill, moProjectionDates, False).ProjectionPayments
                        '*****************************
                        loPayments_ByItemKey = moPayments.ItemsByObjectKey(loSpecial_Focus.Key)

                        'Loop backwards so we aren't messing with the index u
                        For lc As Integer = loPayments.Count - 1 To 0 Step -1
                            loProjection_Payment = loPayments.Items(lc)
                            'Test to see if we added this date to the list already, if we did, remove it from the list.
                            liRunning_Total = loProjection_Payment.PaymentAmount
                            ltText = loProjection_Payment.PaymentSortDate

                            If loPayments_ByItemKey.Exists(Function(loItem As C_Payment) loItem.PaymentAmount = liRunning_Total AndAlso loItem.PaymentSortDate = ltText) Then
                                If loPayments_ByItemKey.Exists(Function(loItem As C_Payment) loItem.PaymentSortDate = ltText) Then
                                    'Get rid of the duplicate
                                    loPayments.Remove(loProjection_Payment)
                                End If
                            End If
                        Next

                        'Clear the amounts
                        For lcColumn As Integer = 0 To miNumericColumns
                            'Clear the amounts and set it to zero
                            mtEntries(lcColumn) = mtZeroValue
                            mcLineAmount(lcColumn) = Nothing
                        Next
                        'Clear the amount passed in so we don't double it up     
                        lcAmounts = New Decimal(miNumericColumns) {}

                        If loPayments.Count > 0 Then
                            For Each loPayment In loPayments.Items
                                For lcColumn As Integer = 1 To moProjectionDates.UBound - 2
                                    If loPayment.PaymentAmount > 0 Then
                                        If loPayment.PaymentSortDate >= moProjectionDates.SortDateString(lcColumn) Then
                                            If loPayment.PaymentSortDate < moProjectionDates.SortDateString(lcColumn + 1) Then
                                                lcAmounts(lcColumn - 1) += loPayment.PaymentAmount
                                                Exit For
                                            End If
                                        End If
                                    End If
                                Next
                            Next

                            For lcColumn As Integer = 0 To miNumericColumns
                                If lcAmounts(lcColumn) <> Nothing Then
                                    'put the amount in the string and format it
                                    mtEntries(lcColumn) = MoneyFormat(lcAmounts(lcColumn), False, 2, False)
                                End If
                            Next
                        End If

                        'Adjust the amounts based on the funded on and current date
                        Select Case loSpecial_Focus.FundedOn
                            ' Folds each pair of adjacent columns into one so a monthly goal shows
                            ' one set-aside per month. When the start day is 1 to 14, pairs (0,1),
                            ' (2,3) and so on merge into the even column. When it is 15 to 28,
                            ' column 0 is dropped and pairs (1,2), (3,4) merge into the odd
                            ' column. For example, start day 20 with [a0,a1,a2,a3,a4] gives
                            ' [0,a1+a2,0,a3+a4,0].
                            Case M_Enums.FundedOn.First
                                ' Start days 29 to 31 match neither case, so the amounts are left
                                ' unfolded.
                                Select Case moProjectionDates.PaymentsStartDate.BaseDate.Day
                                    'The first half of the month, add the fifteenth to the first payment.
                                    Case 1 To 14
                                        ' The loop stops at upper bound minus one so lcColumn + 1
                                        ' is always a valid index.
                                        For lcColumn As Integer = 0 To lcAmounts.GetUpperBound(0) - 1 Step 2
                                            lcAmounts(lcColumn) += lcAmounts(lcColumn + 1)
                                            lcAmounts(lcColumn + 1) = Nothing
                                        Next
                                        'The second half of the month, add the first to the fifteenth payment in the month.
                                    Case 15 To 28
                                        lcAmounts(0) = Nothing
                                        For lcColumn As Integer = 1 To lcAmounts.GetUpperBound(0) - 1 Step 2
                                            lcAmounts(lcColumn) += lcAmounts(lcColumn + 1)
                                            lcAmounts(lcColumn + 1) = Nothing
                                        Next
                                End Select
                            ' This is the mirror of the First case. Days 1 to 14 drop column 0 and
                            ' merge odd-led pairs, and days 15 to 28 merge even-led pairs.
                            Case M_Enums.FundedOn.Fifteenth
                                Select Case moProjectionDates.PaymentsStartDate.BaseDate.Day
                                    'The first half of the month, don't show the first column
                                    Case 1 To 14
                                        lcAmounts(0) = Nothing
                                        For lcColumn As Integer = 1 To lcAmounts.GetUpperBound(0) - 1 Step 2
                                            lcAmounts(lcColumn) += lcAmounts(lcColumn + 1)
                                            lcAmounts(lcColumn + 1) = Nothing
                                        Next
                                        'The second half of the month, combine each pair of columns
                                    Case 15 To 28
                                        For lcColumn As Integer = 0 To lcAmounts.GetUpperBound(0) - 1 Step 2
                                            lcAmounts(lcColumn) += lcAmounts(lcColumn + 1)
                                            lcAmounts(lcColumn + 1) = Nothing
                                        Next
                                End Select
                        End Select

                        'Clear the amounts and format to string so we can post it
                        ReDim mtEntries(miNumericColumns)

                        ' Entries are rebuilt from the folded amounts. Every column gets either a
                        ' formatted amount or mtZeroValue, and the totals use the folded values.
                        For lcColumn As Integer = 0 To miNumericColumns
                            If lcAmounts(lcColumn) <> Nothing Then
                                'put the amount in the string and format it
                                mtEntries(lcColumn) = MoneyFormat(lcAmounts(lcColumn), False, 2, False)

                                mcSpecialFocusTotals(lcColumn) += lcAmounts(lcColumn)
                                mcSubtotals(lcColumn) += lcAmounts(lcColumn)
                            Else
                                mtEntries(lcColumn) = mtZeroValue
                            End If
                        Next

                        'Show Items
                        mcItemsListed += 1

                        'If we are showing the subtotals on the expense, we will add the lines when the group changes.
                        'If we aren't showing the subtotals, we will add the line here.
                        If mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = False Then
                            'We are showing the item expense with or without the subotals. Kill the first blank line if not.
                            If lbFirst_Line = True Then
                                lbFirst_Line = False
                                AddLine_Blank(Convert.ToInt32(5).ToString, False, M_Common.LocalINIValues.HiliteOutgoNumbersOnly, True)
                            End If

                            'Add the header if this the first time here
                            If lbFirst_Add_Pass = True Then
                                If mbShowGroups = False Then
                                    AddPaymentCategory(strSPECIAL_FOCUS, M_Enums.ProjectionGroup.SinkingFundSetAsides, strSFs)
                                End If

                                lbFirst_Add_Pass = False
                            End If

                            AddProjectionItem(ltSpaces & lo_Bill.Name, Convert.ToInt32(5).ToString, mtEntries, False, loSpecial_Focus.Key, False, M_Common.LocalINIValues.HiliteOutgoNumbersOnly, False, False, False, False, False, False, False)
                        End If
                    End If
                End If
            End If
        Next

        'Add the total line if there were items listed
        If mcItemsListed > 0 Then
            If mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = True Then
                AddLine_Blank(Convert.ToInt32(5).ToString, False, M_Common.LocalINIValues.HiliteOutgoNumbersOnly, True)

                For lcColumn As Integer = 0 To miNumericColumns
                    If mcSubtotals(lcColumn) <> Nothing Then
                        'put the amount in the string and format it
                        mtEntries(lcColumn) = MoneyFormat(mcSubtotals(lcColumn), False, 2, False)
                        mcSpecialFocusTotal += mcSubtotals(lcColumn)
                    Else
                        mtEntries(lcColumn) = mtZeroValue
                    End If
                Next

                'Add it to the spreadsheet
                ltName = strSF_TOTAL

                AddProjectionItem(ltName, Convert.ToInt32(5).ToString, mtEntries, True, strSUBTOTAL_KEY, False, M_Common.LocalINIValues.HiliteOutgoNumbersOnly, False, False, True, False, False, False, False)
            Else
                For lcColumn As Integer = 0 To miNumericColumns
                    mcSpecialFocusTotal += mcSubtotals(lcColumn)
                Next
            End If
        End If
    End Sub
#End Region
#Region " Menu Buttons "
#End Region
End Class
