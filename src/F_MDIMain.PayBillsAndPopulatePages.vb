' Builds the bill-paying workflow and refreshes several pages of the main window from the
' application's data files. PayBills reads the projection list view and turns each qualifying row
' into a payment record through BillPayment. It saves those records to a payments file chosen by
' the projection date and shows the Pay Bills dialog. If the dialog returns OK, it marks settled
' unscheduled payments as paid, writes a record for each card-paid bill, and refreshes the ledger
' and card views. The PopulatePage routines and PopulateFavContacts each clear one page and
' rebuild it from files at M_Common paths, then enable or disable that page's buttons to match
' what was loaded. PayBills unchecks the projection subtotal menus while it works and writes their
' saved check states back before it returns, whatever the dialog result.
Partial Public Class F_MDIMain
    Inherits Form


#Region "Pay_Bills -------------------------------------------------------"

    ''' <summary>
    ''' Works in three phases. First it collects payments from the projection list, then it runs the
    ''' dialog, then it applies what the dialog left in the payments file. The payments file is the
    ''' only link between the phases: everything collected is saved before the dialog opens and read
    ''' back from the same path after it closes. The subtotal menu states are captured first and
    ''' restored last, so SetSubtotal can change them freely in between.
    ''' </summary>
    Private Sub PayBills()

        ' This True constant is used both as the automatic-payment flag for set-aside rows and as
        ' the value that HasStatement is compared against.
        Const YES_PAY_CREDIT_CARD_AUTOMATICALLY As Boolean = True
        ' These five check states are read before SetSubtotal runs, because they are written back
        ' near the end of this method after SetSubtotal has changed them.
        Dim SaveProjection_ShowIncomeSubtotal As Boolean = mnuProjection_Spreadsheet_Subtotal_Income.Checked
        Dim SaveProjection_ShowBillsSubtotal As Boolean = mnuProjection_Spreadsheet_Subtotal_Bills.Checked
        Dim SaveProjection_ShowCreditCardsSubtotal As Boolean = mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked
        Dim SaveProjection_ShowSpecialFocusSubtotal As Boolean = mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked
        Dim SaveProjection_ShowSavingSubtotal As Boolean = mnuProjection_Spreadsheet_Subtotal_Saving.Checked

        SetSubtotal(Subtotal.UncheckAll, True)

        Dim oDateMethods As New C_DateMethods
        ' Column 1's header text holds the projection date. The converted value is kept in
        ' mtProjectionDate and is later stamped as the paid date on each unscheduled payment
        ' settled in the dialog.
        mtProjectionDate = oDateMethods(CDate(lvwProjection_Projection.Columns(1).Text))
        oDateMethods = Nothing

        ' The same header text selects the payments file. That path is used three times: it is
        ' loaded here and appended to, it is handed to the dialog, and it is re-read after the
        ' dialog closes.
        Dim sPaymentsFilePath As String = M_Common.PaymentsPath(lvwProjection_Projection.Columns(1).Text)

        ' Declared without New because the scheduled-bill branch assigns it from
        ' C_Get_Projection_Payments before it is read.
        Dim oProjectionPayments As C_Projection_Payments '2/17/2015 was As New ..
        Dim oPayments As New C_Payments(sPaymentsFilePath)
        Dim oBills As New C_Bills(M_Common.gtApp_Bills_Path)
        Dim oBill As C_Bill = Nothing
        Dim oBillProjectionPayments As C_Projection_Payments
        Dim oCreditCards As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        Dim oCreditCard As C_Credit_Card = Nothing
        Dim sCreditCardKey As String = String.Empty
        Dim ProjGroup As M_Enums.ProjectionGroup = M_Enums.ProjectionGroup.MoneyOnHand
        ' Available is set only from the total-available row. OutgoTotal starts at zero, is passed
        ' into every BillPayment call, and is handed to the dialog as Outgo afterwards.
        Dim Available As Decimal = 0
        Dim OutgoTotal As Decimal = 0
        Dim sCardSortDate As String = String.Empty

        Dim sPayByForText As String = String.Empty

        'Does user have enough Money on Hand to make payments?
        Dim oDummyCreditCardBill As C_Bill = Nothing
        Dim dProjectionDate As Date
        ' Holds the due payments of one bill at a time; it is replaced for each scheduled bill
        ' before use.
        Dim oProjectionPayments2 As New List(Of C_Projection_Payment)

        'for every payment not %TYPICALS%, %TOTAL%, or %EXCEPTIONS%...
        '----------------------------------------------------------------------
        For Each lvwItem As ListViewItem In lvwProjection_Projection.Items
            ' A row is considered only if it has a name, is not a subtotal row, and has a
            ' non-blank amount. A bill whose amount cell is empty therefore produces no payment,
            ' even if payments are due.
            If lvwItem.SubItems(0).Text.Trim.Length > 0 AndAlso _
               lvwItem.Tag.ToString <> strSUBTOTAL_KEY AndAlso _
               lvwItem.SubItems(1).Text.Trim.Length > 0 Then

                'if it's %TOTAL%, get money on hand;
                'if it's a category, save it in oActiveCategory variable;
                'if it's a bill payment, get bill pay amount.
                '----------------------------------------------------------------------
                If lvwItem.Tag.ToString = strTOTAL_AVAIL_KEY Then
                    ' The total-available row only supplies the money on hand; it never becomes a
                    ' payment.
                    Available = M_Common.DecimalFromText(lvwItem.SubItems(1).Text)
                Else
                    ' Each group's Name holds the integer value of a ProjectionGroup as text, so
                    ' it converts back to the enum here. Rows in groups not listed below add
                    ' nothing.
                    ProjGroup = CType(CInt(lvwItem.Group.Name), M_Enums.ProjectionGroup)
                    Select Case ProjGroup
                        Case M_Enums.ProjectionGroup.Allowance, M_Enums.ProjectionGroup.SinkingFundSetAsides, M_Enums.ProjectionGroup.SavingSetAsides

                            ' Each set-aside row becomes exactly one payment. It uses the row's
                            ' name, the amount text and colour from column 1, and the date from
                            ' moProjectionDates.Item(1, False). It is marked HowPaid.Other with
                            ' the automatic flag True, and has no pattern, card or category.
                            oPayments.Add(BillPayment(ProjGroup, _
                                                      lvwItem.SubItems(0).Text.Trim, _
                                                      String.Empty, _
                                                      M_Enums.HowPaid.Other, _
                                                      M_Common.DecimalFromText(lvwItem.SubItems(1).Text), _
                                                      lvwItem.SubItems(1).ForeColor, _
                                                      OutgoTotal, _
                                                      moProjectionDates.Item(1, False), _
                                                      YES_PAY_CREDIT_CARD_AUTOMATICALLY, _
                                                      lvwItem.Tag.ToString, _
                                                      M_Enums.PatternType.None, _
                                                      "", _
                                                      ""))


                        Case M_Enums.ProjectionGroup.CreditCardPayments

                            oCreditCard = New C_Credit_Card
                            ' The row's Tag holds the card key, so the card comes straight from
                            ' the credit card collection.
                            oCreditCard = oCreditCards.ItemByKey(lvwItem.Tag.ToString) 'System.Windows.Forms.ListViewItem.tag property contains C_Credit_Card.key property

                            'get last statement
                            If oCreditCard.HasStatement = YES_PAY_CREDIT_CARD_AUTOMATICALLY Then
                                ' The closing sort date of the card's last statement is passed to
                                ' BillPayment. When the card has no statement, an empty string is
                                ' passed instead.
                                sCardSortDate = oCreditCard.LastStatement.ClosingDateSortDate
                            Else
                                sCardSortDate = String.Empty
                            End If

                            'build credit card payments
                            '----------------------------------------------------------------------
                            oDummyCreditCardBill = New C_Bill
                            ' The card is wrapped as a bill so that C_Get_Projection_Payments can
                            ' compute its due dates with the same machinery used for real bills.
                            oDummyCreditCardBill = BuildDummyCreditCardBill(oCreditCard)
                            Dim oBillProjPaymts As New C_Get_Projection_Payments(oDummyCreditCardBill, moProjectionDates, False)

                            'adjust projection payment date by card payment lead time
                            '----------------------------------------------------------------------
                            If oCreditCard.PaymentLeadTime > 0 Then
                                For Each oProjectionPayment As C_Projection_Payment In oBillProjPaymts.ProjectionPayments.Items
                                    ' Every computed due date is moved earlier by the lead time,
                                    ' so the window test below is applied to the pay-by date.
                                    ' Example: due on the 15th with a 3-day lead time gives the
                                    ' 12th.
                                    oProjectionPayment.PaymentDate = oProjectionPayment.PaymentDate.AddDays(-oCreditCard.PaymentLeadTime)
                                Next
                            End If

                            ' Each card payment due in the window becomes its own record. Each
                            ' record uses the row's amount from column 1, not a computed amount,
                            ' so two due dates give two records of the full row amount.
                            For Each oProjectionPayment As C_Projection_Payment In oBillProjPaymts.ProjectionPayments.ItemsDue(moProjectionDates.PaymentsStartDate, moProjectionDates.PaymentsEndDate(1))

                                sPayByForText = lvwItem.SubItems(0).Text.Trim
                                dProjectionDate = oProjectionPayment.PaymentDate

                                If oCreditCard.PaymentLeadTime > 0 Then
                                    ' The label shows the pay-by date, and the record's date is
                                    ' moved back to the real due date. In the earlier example, the
                                    ' label reads "Pay by" the 12th and the payment is dated the
                                    ' 15th.
                                    sPayByForText &= " (Pay by " & dProjectionDate.ToShortDateString & ")"
                                    dProjectionDate = dProjectionDate.AddDays(oCreditCard.PaymentLeadTime)
                                End If


                                ' Card payments are created with the automatic flag False and the
                                ' card's own HowIsPaid, and carry the statement sort date found
                                ' above.
                                oPayments.Add(BillPayment(ProjGroup,
                                                          sPayByForText, _
                                                          sCardSortDate, _
                                                          oCreditCard.HowIsPaid, _
                                                          M_Common.DecimalFromText(lvwItem.SubItems(1).Text), _
                                                          lvwItem.SubItems(1).ForeColor, _
                                                          OutgoTotal, _
                                                          dProjectionDate, _
                                                          False, _
                                                          lvwItem.Tag.ToString, _
                                                          M_Enums.PatternType.None, _
                                                          "", _
                                                          ""))

                            Next oProjectionPayment


                            '2/25/2014 start new code for Unscheduled Payments -------------------------------

                            'If bill type is Unpredictable, loop through bill.unscheduledPayments to get all payments 
                            'unscheduled payments due in projection period. oBillProjectionPayments is int this
                            'case really not a projection payments collection. To do this, it's necessary to make the
                            'code more generic, and make what are now projection payments more generic.

                        Case M_Enums.ProjectionGroup.BillPayments

                            oBill = New C_Bill
                            ' The row's Tag holds the bill key.
                            oBill = oBills.ItemByKey(lvwItem.Tag.ToString)

                            '8/12/2014 changed if statement below to Select Case statement for consistency
                            Select Case oBill.HowIsPaid
                                Case M_Enums.HowPaid.AutomaticCreditCard
                                    ' Only automatically card-paid bills record which card pays
                                    ' them. For every other bill the card key passed on is empty.
                                    sCreditCardKey = oBill.CreditCardKey
                                Case Else
                                    sCreditCardKey = String.Empty
                            End Select 'oBill.HowIsPaid

                            '8/12/2014 changed If statement to Select Case For consistency
                            Select Case oBill.TypeOfPattern

                                Case M_Enums.PatternType.Unpredictable
                                    ' Unpredictable bills skip pattern calculation. Only their
                                    ' unscheduled payments inside the payments window are used,
                                    ' each becoming a separate record with its own amount and
                                    ' date. No lead-time shift is applied.
                                    oBillProjectionPayments = oBill.UnscheduledPaymentsInDateRange(moProjectionDates.PaymentsStartDate, moProjectionDates.PaymentsEndDate(1))
                                    For Each oUnpredictablePayment As C_Projection_Payment In oBillProjectionPayments.Items
                                        sPayByForText = lvwItem.SubItems(0).Text.Trim
                                        If oUnpredictablePayment.Description.Trim.Length > 0 Then
                                            sPayByForText &= " (" & oUnpredictablePayment.Description & ")"
                                        End If

                                        ' The third argument here is the unscheduled payment's
                                        ' Key, not a sort date. The colour is the normal amount
                                        ' colour rather than the list cell's colour.
                                        oPayments.Add(BillPayment(ProjGroup, _
                                                                  sPayByForText, _
                                                                  oUnpredictablePayment.Key, _
                                                                  oBill.HowIsPaid, _
                                                                  oUnpredictablePayment.PaymentAmount, _
                                                                  mrNormalAmountForecolor, _
                                                                  OutgoTotal, _
                                                                  oUnpredictablePayment.PaymentDate, _
                                                                  False, _
                                                                  oBill.Key, _
                                                                  oBill.TypeOfPattern, _
                                                                  sCreditCardKey, _
                                                                  oBill.OutgoCategoryKey))
                                    Next oUnpredictablePayment


                                ' All other patterns go through four steps: compute scheduled
                                ' payments, apply amount changes, add any unscheduled payments,
                                ' and merge whatever is due in the window into one record.
                                Case Else


                                    'get bill payments for all due dates in the range on its first payment date to the end of the projection month
                                    '======================================================================
                                    Dim oBillProjPaymts As New C_Get_Projection_Payments(oBill, moProjectionDates, False)
                                    oProjectionPayments = oBillProjPaymts.ProjectionPayments
                                    oBillProjPaymts = Nothing

                                    ' Adjustments are applied only when there is at least one
                                    ' scheduled payment and the bill has recorded amount changes.
                                    ' C_Apply_Bill_Adjustments returns a replacement collection.
                                    If oProjectionPayments.Count > 0 Then '9/6/2015 added this check around entire statement
                                        If oBill.AmountChangeCount > 0 Then
                                            oProjectionPayments = New C_Apply_Bill_Adjustments(oBill, oProjectionPayments, moProjectionDates).ProjectionPayments
                                        End If
                                    End If

                                    '2/22/2015 Add unscheduled payments if applicable
                                    If oBill.UnscheduledPayments.Count > 0 Then
                                        ' The unscheduled payments are copied into a temporary
                                        ' Unpredictable bill with a blank pattern, so
                                        ' C_Get_Projection_Payments produces them as projection
                                        ' payments. They are then appended to the scheduled list
                                        ' and are filtered and merged along with it.
                                        Dim oBillOfUnscheduledPayments As New C_Bill
                                        oBillOfUnscheduledPayments.TypeOfPattern = M_Enums.PatternType.Unpredictable
                                        oBillOfUnscheduledPayments.Pattern = New C_BlankPattern
                                        For Each oUnscheduledPayment As C_Unscheduled_Payment In oBill.UnscheduledPayments
                                            oBillOfUnscheduledPayments.AddUnscheduledPayment(oUnscheduledPayment)
                                        Next

                                        Dim oPrjctnPaymtsTemp As New C_Get_Projection_Payments(oBillOfUnscheduledPayments, moProjectionDates, False)
                                        If oPrjctnPaymtsTemp.ProjectionPayments.Items.Count > 0 Then
                                            For Each oProjctnPaymt As C_Projection_Payment In oPrjctnPaymtsTemp.ProjectionPayments.Items
                                                oProjectionPayments.Items.Add(oProjctnPaymt)
                                            Next
                                        End If
                                        oPrjctnPaymtsTemp = Nothing
                                        oBillOfUnscheduledPayments = Nothing
                                    End If

                                    oProjectionPayments2 = New List(Of C_Projection_Payment)
                                    ' The freshly created list is replaced at once by the payments
                                    ' falling between PaymentsStartDate and PaymentsEndDate(1).
                                    oProjectionPayments2 = oProjectionPayments.ItemsDue(moProjectionDates.PaymentsStartDate, moProjectionDates.PaymentsEndDate(1))

                                    ' Merging sums every due payment into the first one and then
                                    ' removes the rest. Example: 100 and 40 due in the window give
                                    ' one payment of 140, carrying the first item's date.
                                    If oProjectionPayments2.Count > 1 Then

                                        'Aggregate oProjectionPayments2 into a single payment (if more than one, merge them)
                                        'Get rid of all but the first
                                        '----------------------------------------------------------------------
                                        For i As Integer = 1 To oProjectionPayments2.Count - 1
                                            oProjectionPayments2(0).PaymentAmount += oProjectionPayments2(i).PaymentAmount
                                        Next
                                        For idx As Integer = oProjectionPayments2.Count - 1 To 1 Step -1
                                            ' Removal runs from the end towards index 1 so that
                                            ' the remaining indexes stay valid while items are
                                            ' deleted.
                                            oProjectionPayments2.RemoveAt(idx)
                                        Next idx
                                    End If

                                    For Each p As C_Projection_Payment In oProjectionPayments2

                                        ' A merged amount of zero, for example after adjustments
                                        ' cancel out, produces no record.
                                        If p.PaymentAmount <> 0 Then
                                            sPayByForText = lvwItem.SubItems(0).Text.Trim
                                            dProjectionDate = p.PaymentDate

                                            ' The lead time is applied only to Monthby, Weekby and
                                            ' Yearby patterns. For these, the computed date is
                                            ' treated as the pay-by date and the record is dated
                                            ' lead-time days later: a pay-by date of the 10th with
                                            ' a lead time of 5 gives a payment dated the 15th. The
                                            ' other patterns listed keep their date and label
                                            ' unchanged.
                                            If oBill.PaymentLeadTime > 0 Then
                                                Select Case oBill.TypeOfPattern
                                                    Case M_Enums.PatternType.Monthby, M_Enums.PatternType.Weekby, M_Enums.PatternType.Yearby
                                                        sPayByForText &= " (Pay by " & dProjectionDate.ToShortDateString & ")"
                                                        dProjectionDate = dProjectionDate.AddDays(oBill.PaymentLeadTime)

                                                    Case M_Enums.PatternType.Days, M_Enums.PatternType.Monthly, M_Enums.PatternType.None, M_Enums.PatternType.Unpredictable, M_Enums.PatternType.Week, M_Enums.PatternType.Year, M_Enums.PatternType.Miscellaneous

                                                End Select 'oBill.PaymentLeadTime 
                                            End If


                                            ' Scheduled-bill payments carry the computed amount
                                            ' rather than the list cell's amount, along with the
                                            ' bill's pattern, card key and outgo category.
                                            oPayments.Add(BillPayment(ProjGroup, _
                                                                      sPayByForText, _
                                                                      String.Empty, _
                                                                      oBill.HowIsPaid, _
                                                                      p.PaymentAmount, _
                                                                      lvwItem.SubItems(1).ForeColor, _
                                                                      OutgoTotal, _
                                                                      dProjectionDate, _
                                                                      False, _
                                                                      oBill.Key, _
                                                                      oBill.TypeOfPattern, _
                                                                      sCreditCardKey, _
                                                                      oBill.OutgoCategoryKey))
                                        End If


                                    Next p
                            End Select 'oBill.TypeOfPattern
                    End Select
                End If
            End If

        Next lvwItem

        'Write payments to Money_Out
        '----------------------------------------------------------------------
        oPayments.Save()
        ' All collected payments were written to the file just above, before the dialog opens,
        ' because the dialog works from PaymentsFilePath rather than from this collection.
        oPayments = Nothing
        oBill = Nothing
        oBills = Nothing
        oBillProjectionPayments = Nothing
        oCreditCard = Nothing
        oCreditCards = Nothing
        ProjGroup = M_Enums.ProjectionGroup.MoneyOnHand
        oDummyCreditCardBill = Nothing

        'Show Pay_Bills dialog box
        '----------------------------------------------------------------------
        Dim frmPayBills As New F_Pay_Bills
        ' The dialog receives the payments file path, the projection date text, the money on hand
        ' and the OutgoTotal passed through every BillPayment call.
        frmPayBills.PaymentsFilePath = sPaymentsFilePath
        frmPayBills.txtBillPayingDate.Text = lvwProjection_Projection.Columns(1).Text
        frmPayBills.Available = Available
        frmPayBills.Outgo = OutgoTotal
        Dim oGreyOutForm As New C_GreyOutForm(Me)
        If frmPayBills.ShowDialog = Windows.Forms.DialogResult.OK Then


            'Get list of bill payments that were entered
            Dim oPymnts As New C_Payments(sPaymentsFilePath)
            Dim oItemsList As New List(Of C_Payment)
            ' The file is read again so that the payments as left by the dialog, not the ones
            ' built above, drive the updates. Only payments in the BillPayments group are
            ' considered.
            oItemsList = oPymnts.ItemsByProjectionGroup(M_Enums.ProjectionGroup.BillPayments, "")

            Dim iBillIndex As Integer = 0
            Dim iBillMonthsIndex As Integer = 0
            Dim oUnschdPymnt As C_Unscheduled_Payment = Nothing
            Dim bBillsUpdated As Boolean = False

            oBills = New C_Bills(M_Common.gtApp_Bills_Path)
            oBill = New C_Bill
            Dim oPayBillsCCs As New C_Pay_Bills_Credit_Cards(M_Common.gtApp_Pay_Bills_CC_Path)
            Dim oPayBillsCC As C_Pay_Bills_Credit_Card = Nothing
            Dim oCredCards As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
            Dim oCredCard As C_Credit_Card = Nothing
            Dim CardPaymentIsMade As Boolean = False

            For Each pymnt As C_Payment In oItemsList
                If pymnt.TypeOfPattern = M_Enums.PatternType.Unpredictable Then
                    ' For an Unpredictable payment, ObjectKey locates the bill.
                    ' LastStatementSortDate is parsed as an integer index into that bill's
                    ' unscheduled payments, and the payment at that index is stamped paid with
                    ' mtProjectionDate.
                    iBillIndex = oBills.IndexOf(pymnt.ObjectKey)
                    oBill = oBills.Item(iBillIndex)
                    iBillMonthsIndex = CInt(pymnt.LastStatementSortDate)
                    oUnschdPymnt = oBill.UnscheduledPayment(iBillMonthsIndex)
                    oUnschdPymnt.DatePaidSortDate = mtProjectionDate

                    ' The modified payment is written back into the bill, and the bill into the
                    ' collection. bBillsUpdated then causes a single save after the loop.
                    oBill.UnscheduledPayment(iBillMonthsIndex) = oUnschdPymnt
                    oBills.Item(iBillIndex) = oBill
                    bBillsUpdated = True
                End If
                ' Manual and automatic card payments are both recorded, and CardPaymentIsMade
                ' triggers the card list and balance refresh after the loop.
                If pymnt.HowIsPaid = M_Enums.HowPaid.AutomaticCreditCard OrElse pymnt.HowIsPaid = M_Enums.HowPaid.CreditCard Then
                    'keep track of which credit card payments got paid
                    ' so that the Classic Balance can be updated
                    CardPaymentIsMade = True

                    'Save payment to Pay_Bills_Credit_Card.dat database
                    oPayBillsCC = New C_Pay_Bills_Credit_Card
                    ' Each card record takes its name, due date and projected amount from the
                    ' payment. The card name is looked up through the CreditCardUsedForPayment
                    ' key.
                    With pymnt
                        oPayBillsCC.BillName = .Name
                        oPayBillsCC.DueDate = .DueDate
                        oPayBillsCC.Amount = .ProjectedAmount

                        Select Case .HowIsPaid
                            Case M_Enums.HowPaid.AutomaticCreditCard
                                ' AutoPayment is set only for automatic card payments; manual ones
                                ' keep the new object's default value.
                                oPayBillsCC.AutoPayment = True
                            Case Else
                        End Select 'pymnt.HowIsPaid
                        oCredCard = oCredCards.ItemByKey(.CreditCardUsedForPayment)
                        oPayBillsCC.CardName = oCredCard.CardName
                    End With
                    oPayBillsCCs.Add(oPayBillsCC)
                End If
            Next pymnt

            If bBillsUpdated Then
                ' The bills file is rewritten only when at least one unscheduled payment was
                ' marked paid.
                oBills.Save()
            End If

            'Write Pay_Bills_Credit_Cards.dat file so that Printing works
            If oPayBillsCCs.Count > 0 Then
                ' The credit card payments file is written only when there is at least one card
                ' payment.
                oPayBillsCCs.Save()
            End If
            oPayBillsCCs = Nothing
            oPayBillsCC = Nothing
            oCredCards = Nothing
            oCredCard = Nothing


            ' The Allowance page is shown and the ledger summary updated only after an OK. The
            ' card list and balance are refreshed only when a card payment was among the entries.
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            UpdateLedgerSummary()

            If CardPaymentIsMade Then
                ListCreditCardPayments(False)
                UpdateCreditCardBalance()
            End If
        End If

        'remember how the subtotals were shown before the Pay Bills form was called
        mbIgnoreClick = True
        ' The saved check states are restored whether or not the dialog returned OK, with
        ' mbIgnoreClick raised for the duration and lowered afterwards.
        mnuProjection_Spreadsheet_Subtotal_Income.Checked = SaveProjection_ShowIncomeSubtotal
        mnuProjection_Spreadsheet_Subtotal_Bills.Checked = SaveProjection_ShowBillsSubtotal
        mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = SaveProjection_ShowCreditCardsSubtotal
        mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = SaveProjection_ShowSpecialFocusSubtotal
        mnuProjection_Spreadsheet_Subtotal_Saving.Checked = SaveProjection_ShowSavingSubtotal
        mbIgnoreClick = False


        'Default to the Allowance page
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        'clear the form of any evidence that 
        'the Pay Bills dialog was displayed
        Dim oClear As New C_ClearForm
        ' Runs on every exit path, after the panel switch above.
        oClear.ClearIt(Me)

    End Sub


#End Region 'Pay_Bills ---------------------------------------------------


#Region "Populate_Favorite_Contacts -------------------------------------"

    ''' <summary>
    ''' Rebuilds the favourite contacts list from scratch on every call. Each item shows the
    ''' contact's name and keeps its key in Tag for later lookup. BeginUpdate and EndUpdate bracket
    ''' all changes, including the clear.
    ''' </summary>
    Friend Sub PopulateFavContacts()

        lvwFavContacts.BeginUpdate()

        'Refresh list of favorite contacts each time %Home% is shown
        lvwFavContacts.Items.Clear()
        Dim oContacts As New C_Contacts(M_Common.gtApp_Contacts_Path)
        Dim oItems As List(Of C_Contact) = oContacts.ItemsFav

        'Populate list
        Dim oLvwItem As ListViewItem
        ' The label stays hidden and the list stays empty when the INI setting hides favourites or
        ' when there are none.
        If M_Common.GlobalINIValues.HideFavoriteContacts = False AndAlso oItems.Count > 0 Then
            'show label
            lblFavContacts.Visible = True

            oLvwItem = Nothing
            For Each oItem As C_Contact In oItems
                oLvwItem = New ListViewItem
                With oLvwItem
                    .SubItems(0).Text = oItem.Name
                    .Tag = oItem.Key
                    lvwFavContacts.Items.Add(oLvwItem)
                End With
            Next
        Else
            lblFavContacts.Visible = False
        End If

        lvwFavContacts.EndUpdate()

    End Sub

#End Region 'Populate_Favorite_Contacts ----------------------------------


#Region "Populate_Page_Allowance ----------------------------------------"

    ''' <summary>
    ''' Loads the first spending money record and mirrors it into the Allowance page. This requires
    ''' the file to hold at least one record. The Include and Do Not Include buttons are always set
    ''' opposite to each other, so only the action that changes the current state is enabled.
    ''' </summary>
    Private Sub PopulatePage_Allowance()

        Const SPENDING_MONEY_IS_INCLUDED As Boolean = True

        Dim oSpendingMoneys As New C_Spending_Moneys(M_Common.gtApp_Spending_Money_Path)
        Dim oSpendingMoney As C_Spending_Money

        oSpendingMoney = oSpendingMoneys.Item(0)

        If oSpendingMoney.Shown = SPENDING_MONEY_IS_INCLUDED Then
            btnAllowance_Include.Enabled = False
            btnAllowance_DoNotInclude.Enabled = True
        Else
            btnAllowance_Include.Enabled = True
            btnAllowance_DoNotInclude.Enabled = False
        End If

        Dim oDateProps As New C_DateProperties
        ' The stored weekday is raised by one before the lookup, so a stored 0 asks
        ' WeekdayNameAbbrev for day 1.
        txtAllowance_GetWeekday.Text = oDateProps.WeekdayNameAbbrev(CInt(oSpendingMoney.PayWeekday) + 1)
        txtAllowance_WeeksBetweenGets.Text = oSpendingMoney.Weeks.ToString
        txtAllowance_SetAsideOn.Text = oSpendingMoney.FundedOnText
        Select Case oSpendingMoney.Shown
            Case SPENDING_MONEY_IS_INCLUDED
                txtAllowance_Included.Text = "Yes"
            Case Else
                txtAllowance_Included.Text = "No"
        End Select

        ' The Get button depends on the balance text parsed back into a number: any amount above
        ' zero enables it, while zero or negative disables it.
        lblAllowance_Balance.Text = AllowanceBalance()

        If M_Common.DecimalFromText(lblAllowance_Balance.Text) > 0 Then
            btnAllowance_Get.Enabled = True
        Else
            btnAllowance_Get.Enabled = False
        End If

    End Sub

#End Region 'Populate_Page_Allowance -------------------------------------


#Region "Populate_Page_Balance_Sheet ------------------------------------"

    'Get Net Worth history -------------------------------------------
    'Net worth items older in date than oldest projection 
    'date are displayed. Those with a value of zero are 
    'not displayed. Items with value of zero are not
    'displayed in the history chart either.
    '----------------------------------------------------------------------
    Private Sub PopulatePage_BalanceSheet()

        'Running total of the current group, running total of the whole side,
        'and the totals of assets and liabilities saved to the LastBalance.DAT file.
        Dim rGroupTotal As Decimal = 0
        Dim rSideTotal As Decimal = 0
        ' Despite the mr prefix, these are locals. The asset and liability values are set only
        ' when the balance sheet file has rows on that side, so a checking-account line alone
        ' leaves both the assets label and the saved assets at zero.
        Dim mrBalSht_LastBalance_Assets As Decimal = 0
        Dim mrBalSht_LastBalance_Liabilities As Decimal = 0
        Dim mrBalSht_LastBalance_NetWorth As Decimal = 0

        ' Paired with TurnOnArrow at the end of the method.
        M_Common.TurnOnHourglass()

        '1. ------------------------------------------------ Clear listviews
        lvwBalSht_Assets.BeginUpdate()
        lvwBalSht_Assets.Items.Clear()
        lvwBalSht_Assets.Groups.Clear()
        lvwBalSht_Liabilities.BeginUpdate()
        lvwBalSht_Liabilities.Items.Clear()
        lvwBalSht_Liabilities.Groups.Clear()
        lblBalSht_TotalAssets.Text = "0"
        lblBalSht_TotalLiabilities.Text = "0"
        lblBalSht_NetWorth.Text = "0"

        '2. ------------------------------------------------ Set listview groups
        Dim iGroup As Integer() = CType([Enum].GetValues(GetType(M_Enums.BalanceSheetAssetsGroup)), Integer())
        ' Each asset group's Name is the enum's integer value as text, for example "0". That
        ' string is the key used later with Groups(...) to place rows and total lines. The header
        ' comes from the enum name split for display.
        Dim sGroup As String() = [Enum].GetNames(GetType(M_Enums.BalanceSheetAssetsGroup))
        Dim lvwGroup As ListViewGroup
        Dim sDisplayGroupName As String = String.Empty
        For Asset As Integer = 0 To iGroup.GetUpperBound(0)
            lvwGroup = New ListViewGroup
            sDisplayGroupName = M_Common.SplitEnumName(sGroup(Asset), False)
            lvwGroup.Header = ">>>  " & sDisplayGroupName & "  "
            lvwGroup.Name = iGroup(Asset).ToString
            lvwBalSht_Assets.Groups.Add(lvwGroup)
        Next Asset

        iGroup = New Integer() {}
        ' The liabilities list gets its own groups, built the same way from the liabilities enum.
        iGroup = CType([Enum].GetValues(GetType(M_Enums.BalanceSheetLiabilitiesGroup)), Integer())
        sGroup = New String() {}
        sGroup = [Enum].GetNames(GetType(M_Enums.BalanceSheetLiabilitiesGroup))
        For Liabilities As Integer = 0 To iGroup.GetUpperBound(0)
            lvwGroup = New ListViewGroup
            sDisplayGroupName = M_Common.SplitEnumName(sGroup(Liabilities), False)
            lvwGroup.Header = ">>>  " & sDisplayGroupName & "  "
            lvwGroup.Name = iGroup(Liabilities).ToString
            lvwBalSht_Liabilities.Groups.Add(lvwGroup)
        Next Liabilities
        lvwGroup = Nothing

        '3. ------------------------------------------------ Populate asset listview
        Dim oLedgers As New C_Ledgers(M_Common.gtApp_Ledgers_Path)
        Dim ldrTotal As Decimal = 0
        ' The checking balance is the sum of CurrentBalance over every ledger.
        For Each oItem As C_Ledger In oLedgers.Items 'get total across all ledgers
            ldrTotal += oItem.CurrentBalance
        Next

        'Loop through all assets; for each new asset group, show each asset group as it is assigned to assets
        '----------------------------------------------------------------------
        rGroupTotal += ldrTotal
        rSideTotal += ldrTotal
        Dim lvwItem As ListViewItem
        ' Asset grouping starts in group "0", where the checking line lives. Even without a
        ' checking line, the first change of group writes a total for group "0" that holds the
        ' ledger total.
        Dim iGroupName As String = CInt(0).ToString
        If ldrTotal > 0 Then
            'Show checking account balance
            '----------------------------------------------------------------------
            lvwItem = New ListViewItem
            With lvwItem
                .SubItems(0).Text = "Checking account"
                .SubItems.Add(M_Common.MoneyFormat(ldrTotal, False, 0, False))
                .Tag = strCHECKING_ACCT
                .Group = lvwBalSht_Assets.Groups(iGroupName)
                lvwBalSht_Assets.Items.Add(lvwItem)
            End With
        End If
        Dim oBalanceSheetRows As New C_BalanceSheetRows(M_Common.gtApp_Balance_Sheet_Path)
        For Each oRow As C_BalanceSheetRow In oBalanceSheetRows.ItemsBySide(M_Enums.BalanceSheetSide.Assets)
            ' A total line is written each time the group changes between consecutive rows, so
            ' each group gets a single total only when its rows arrive together. Example: checking
            ' 100 and a group-0 row of 50 give a group-0 total of 150. Group-2 rows of 30 and 20
            ' then give a group-2 total of 50, and the side total is 200.
            If CInt(oRow.AssetsGroup).ToString <> iGroupName Then
                'group total
                lvwItem = New ListViewItem
                With lvwItem
                    .SubItems(0).Text = mtTotalLine
                    .SubItems.Add(M_Common.MoneyFormat(rGroupTotal, False, 0, False))
                    .Tag = "Total"
                    .Group = lvwBalSht_Assets.Groups(iGroupName)
                    lvwBalSht_Assets.Items.Add(lvwItem)
                End With

                iGroupName = CInt(oRow.AssetsGroup).ToString
                rGroupTotal = 0
            End If

            rGroupTotal += oRow.Amount
            rSideTotal += oRow.Amount

            'row
            lvwItem = New ListViewItem
            With lvwItem
                .SubItems(0).Text = oRow.Description
                .SubItems.Add(M_Common.MoneyFormat(oRow.Amount, False, 0, False))
                .Tag = oRow.Key
                .Group = lvwBalSht_Assets.Groups(CInt(oRow.AssetsGroup).ToString)
                lvwBalSht_Assets.Items.Add(lvwItem)
            End With
        Next oRow
        ' The final group never sees a change of group, so its total is written after the loop,
        ' but only when the assets side has rows.
        If oBalanceSheetRows.ItemsBySide(M_Enums.BalanceSheetSide.Assets).Count > 0 Then
            'last group total
            lvwItem = New ListViewItem
            With lvwItem
                .SubItems(0).Text = mtTotalLine
                .SubItems.Add(M_Common.MoneyFormat(rGroupTotal, False, 0, False))
                .Tag = "Total"
                .Group = lvwBalSht_Assets.Groups(iGroupName)
                lvwBalSht_Assets.Items.Add(lvwItem)
            End With
            mrBalSht_LastBalance_Assets = rSideTotal
            lblBalSht_TotalAssets.Text = M_Common.MoneyFormat(rSideTotal, False, 0, False)
        End If

        '4. ------------------------------------------------ Populate liabilities listview

        'Calculate total amount of upcoming scheduled credit card payment amounts
        ldrTotal = 0
        ' The first liabilities line totals ScheduledPaymentsAmount over active cards only.
        Dim oCreditCards As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        For Each oItem As C_Credit_Card In oCreditCards.Items
            If oItem.Active Then
                ldrTotal += oItem.ScheduledPaymentsAmount
            End If
        Next oItem
        oCreditCards = Nothing

        'Make total of credit card payments be the first item in Liabilities group
        '----------------------------------------------------------------------
        rGroupTotal = 0
        rSideTotal = 0
        ' The card payments line opens liabilities group "0" and seeds both running totals, so a
        ' following group-0 row is totalled together with it.
        If ldrTotal > 0 Then
            iGroupName = CInt(0).ToString
            lvwItem = New ListViewItem
            With lvwItem
                .SubItems(0).Text = "Credit card payments"
                .SubItems.Add(M_Common.MoneyFormat(ldrTotal, False, 0, False))
                .Tag = strCCs
                .Group = lvwBalSht_Liabilities.Groups(iGroupName)
                lvwBalSht_Liabilities.Items.Add(lvwItem)
            End With
            rGroupTotal += ldrTotal
            rSideTotal += ldrTotal
        End If
        ' Without a card payments line, starting from Nothing forces the first liabilities row to
        ' open a group. In VB a Nothing string compares equal to vbNullString, so no total line is
        ' written for that empty starting group.
        If ldrTotal <= 0 Then iGroupName = Nothing

        'Same pattern applies to Liabilities group
        '----------------------------------------------------------------------
        For Each oRow As C_BalanceSheetRow In oBalanceSheetRows.ItemsBySide(M_Enums.BalanceSheetSide.Liabilities)
            If CInt(oRow.LiabilitiesGroup).ToString <> iGroupName Then
                If iGroupName <> vbNullString Then
                    'group total
                    lvwItem = New ListViewItem
                    With lvwItem
                        .SubItems(0).Text = mtTotalLine
                        .SubItems.Add(M_Common.MoneyFormat(rGroupTotal, False, 0, False))
                        .Tag = "Total"
                        .Group = lvwBalSht_Liabilities.Groups(iGroupName)
                        lvwBalSht_Liabilities.Items.Add(lvwItem)
                    End With
                End If

                iGroupName = CInt(oRow.LiabilitiesGroup).ToString
                rGroupTotal = 0
            End If

            rGroupTotal += oRow.Amount
            rSideTotal += oRow.Amount

            'row
            lvwItem = New ListViewItem
            With lvwItem
                .SubItems(0).Text = oRow.Description
                .SubItems.Add(M_Common.MoneyFormat(oRow.Amount, False, 0, False))
                .Tag = oRow.Key
                .Group = lvwBalSht_Liabilities.Groups(CInt(oRow.LiabilitiesGroup).ToString)
                lvwBalSht_Liabilities.Items.Add(lvwItem)
            End With
        Next oRow
        ' The last liabilities group total and the side total are written only when there are
        ' liability rows; otherwise the label stays "0".
        If oBalanceSheetRows.ItemsBySide(M_Enums.BalanceSheetSide.Liabilities).Count > 0 Then
            'last group total
            lvwItem = New ListViewItem
            With lvwItem
                .SubItems(0).Text = mtTotalLine
                .SubItems.Add(M_Common.MoneyFormat(rGroupTotal, False, 0, False))
                .Tag = "Total"
                .Group = lvwBalSht_Liabilities.Groups(iGroupName)
                lvwBalSht_Liabilities.Items.Add(lvwItem)
            End With
            mrBalSht_LastBalance_Liabilities = rSideTotal
            lblBalSht_TotalLiabilities.Text = M_Common.MoneyFormat(rSideTotal, False, 0, False)
        End If
        'net worth
        mrBalSht_LastBalance_NetWorth = 0
        ' Net worth is computed from the formatted label texts parsed back into numbers. A side
        ' with no rows therefore counts as zero. Example: assets 200 and liabilities 50 give 150.
        ' These three values are then saved through UpdateLastBalanceSheet.
        mrBalSht_LastBalance_NetWorth = M_Common.DecimalFromText(lblBalSht_TotalAssets.Text) - M_Common.DecimalFromText(lblBalSht_TotalLiabilities.Text)
        lblBalSht_NetWorth.Text = M_Common.MoneyFormat(mrBalSht_LastBalance_NetWorth, False, 0, False)

        lvwBalSht_Assets.EndUpdate()
        lvwBalSht_Liabilities.EndUpdate()

        '5. ------------------------------------------------ Save totals for later use
        M_Common.UpdateLastBalanceSheet(mrBalSht_LastBalance_Assets, mrBalSht_LastBalance_Liabilities, mrBalSht_LastBalance_NetWorth)

        '6. ------------------------------------------------ Populate net worth history
        lvwBalSht_History.BeginUpdate()
        lvwBalSht_History.Items.Clear()
        Dim oNetWorthHistory As New C_BalanceSheetUpdates(M_Common.gtApp_NetWorth_History_Path)

        ' Every history record is listed as loaded, with its key kept in Tag. The first column is
        ' left blank, followed by the date, assets, liabilities and net worth.
        For Each oItem As C_BalanceSheetUpdate In oNetWorthHistory.Items
            lvwItem = New ListViewItem
            With lvwItem
                .SubItems(0).Text = String.Empty
                .SubItems.Add(oItem.UpdateDate.ToShortDateString)
                .SubItems.Add(M_Common.MoneyFormat(oItem.Assets, False, 0, False))
                .SubItems.Add(M_Common.MoneyFormat(oItem.Liabilities, False, 0, False))
                .SubItems.Add(M_Common.MoneyFormat(oItem.NetWorth, False, 0, False))
                .Tag = oItem.Key
                lvwBalSht_History.Items.Add(lvwItem)
            End With
        Next

        lvwBalSht_History.EndUpdate()

        '7. ------------------------------------------------ Enable buttons?
        If lvwBalSht_Assets.Items.Count <= 0 AndAlso _
           lvwBalSht_Liabilities.Items.Count <= 0 Then 'no balance sheet items
            ' Printing needs at least one item in either list, and charting needs at least one
            ' history row.
            btnBalSht_Print.Enabled = False
        Else
            'there's a balance sheet
            btnBalSht_Print.Enabled = True
        End If
        If lvwBalSht_History.Items.Count <= 0 Then 'no net worth history
            btnBalSht_ChartNetWorth.Enabled = False
        Else
            btnBalSht_ChartNetWorth.Enabled = True
        End If

        ' Restores the cursor set to the hourglass at the start.
        M_Common.TurnOnArrow()

    End Sub

#End Region 'Populate_Page_Balance_Sheet ---------------------------------


#Region "Populate_Page_Bills --------------------------------------------"

    ''' <summary>
    ''' Lists in the combo box only the outgo categories that have at least one bill. It then
    ''' selects either the category whose key was passed in or the first one. OutgoCategoryKey must
    ''' not be Nothing, and an empty key selects the first item. The bills list itself is filled by
    ''' the combo box's selection handler.
    ''' </summary>
    Private Sub PopulatePage_Bills(ByVal OutgoCategoryKey As String)

        'Bills to be shown
        Dim oShownBills As New C_Bills(M_Common.gtApp_Bills_Path)

        'Set category combobox
        Dim oOutgoCategories As New C_Outgo_Categorys(M_Common.gtApp_Outgo_Categories_Path)
        cmbBills_OutgoCategory.Items.Clear()
        cmbBills_OutgoCategory.DisplayMember = "DisplayText"

        Dim oCmbBox As ComboBox
        For Each oOutgoCategory As C_Outgo_Category In oOutgoCategories.Items
            If oShownBills.CountByOutgoCategory(oOutgoCategory.Key) > 0 Then
                oCmbBox = cmbBills_OutgoCategory
                ' AddComboboxItem receives the combo box through a local variable, which is then
                ' assigned back to the field.
                M_Common.AddComboboxItem(oCmbBox, oOutgoCategory.Name, oOutgoCategory.Key)
                cmbBills_OutgoCategory = oCmbBox
            End If
        Next oOutgoCategory

        ' When no category has bills, nothing is selected and the bills list is left as it was.
        If cmbBills_OutgoCategory.Items.Count > 0 Then
            If OutgoCategoryKey.Length > 0 Then
                'Select the category passed in
                oCmbBox = cmbBills_OutgoCategory
                M_Common.SelectComboboxItemByTag(oCmbBox, OutgoCategoryKey)
                cmbBills_OutgoCategory = oCmbBox
            Else
                'Select first item in the combobox (listbox object is populated in its event handler)
                cmbBills_OutgoCategory.SelectedIndex = 0
            End If
        End If

        'Enable/disable buttons
        '--------------------------------------------------------------------------------
        'disable reorder button when there is one category or less
        If cmbBills_OutgoCategory.Items.Count <= 1 Then
            btnBills_ReorderCategories.Enabled = False
        Else
            btnBills_ReorderCategories.Enabled = True
        End If
        ' Clone and Delete are disabled every time the page is repopulated, whatever is selected
        ' afterwards.
        btnBills_Clone.Enabled = False
        btnBills_Delete.Enabled = False

        'disable reorder button when there is one bill or less
        If lvwBills_Bills.Items.Count <= 1 Then
            ' The bill count is read after the category selection above, so it reflects the list
            ' as filled by the selection handler.
            btnBills_ReorderBills.Enabled = False
        Else
            btnBills_ReorderBills.Enabled = True
        End If

    End Sub


#End Region 'Populate_Page_Bills -----------------------------------------


End Class
