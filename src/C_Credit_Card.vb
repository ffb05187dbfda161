' Holds one credit card account: its settings, physical cards, assigned holiday keys, unscheduled
' payments and statements. These are kept in in-memory lists that XmlSerializer writes, with the
' attributes below naming or skipping elements. Card activity is never held in memory: every
' transaction member opens the card's own XML file from TransactionsPath, changes or reads it, and
' saves it again. Ledger members load the collection at gtApp_Ledgers_Path and work on the ledger
' whose parent key equals Key. Both the file name and the ledger lookup come from Key, so it must
' not change once activity or a ledger exists. AddCard, AddStatement and the indexed setters
' re-sort their lists, and LastStatement depends on that order.
Imports System.Xml.Serialization

Public Class C_Credit_Card
#Region "Declarations"
    ' Fields that are serialized
    Private mbActive As Boolean = True
    ''' <summary>
    ''' Active and Amortized are read in this class only by GetCardNameWithStatus, which turns them
    ''' into status suffixes on the card name.
    ''' </summary>
    Private mbAmortized As Boolean = False
    Private mbNewCard As Boolean = False
    ''' <summary>
    ''' When True, NewActivityAmount may assign a refund to the last statement instead of the next
    ''' one, and RefundMsg returns the "posted as payments" text.
    ''' </summary>
    Private mbPostsRefundsAsPayments As Boolean = True
    Private mbShowWhenNoPaymentsScheduled As Boolean = False
    Private mcPaymentLeadTime As Decimal = 0D
    Private meHowPaid As M_Enums.HowPaid = M_Enums.HowPaid.Other
    Private meOnWeekend As M_Enums.OnWeekendAction = M_Enums.OnWeekendAction.ThatDay
    Private miListOrder As Integer = 0
    ''' <summary>
    ''' A value of 0 makes GetNextPaymentDueDate use the last day of the following month; any other
    ''' value just moves the last statement's due date forward one month.
    ''' </summary>
    Private miPaymentDueDay As Integer = 0
    ''' <summary>
    ''' A value of 0 makes GetMostRecentClosingDate use the last day of the following month; any
    ''' other value moves the last closing date forward one month.
    ''' </summary>
    Private miStatementClosingDay As Integer = 0
    ''' <summary>
    ''' Re-sorted by AccountNumber, then NameOnCard, whenever AddCard or the CardItem setter runs,
    ''' so a card's index can change after either call.
    ''' </summary>
    Private moCards As New List(Of C_Credit_Cards_Card)
    ''' <summary>
    ''' Holds holiday keys. AddHoliday accepts duplicates, so RemoveHoliday loops until none remain.
    ''' </summary>
    Private moHolidays As New List(Of String)
    Private moLinkLedgerType As M_Enums.LedgerType = M_Enums.LedgerType.Cushion
    ''' <summary>
    ''' Sorted by DueDateSortString through SortPayments. Every date filter below compares these
    ''' sort strings as text against strings from C_DateMethods.
    ''' </summary>
    Private moPayments As New List(Of C_Unscheduled_Payment)
    ''' <summary>
    ''' Sorted by ClosingDateSortDate, so the last element is the statement with the latest closing
    ''' date, which is what LastStatement returns.
    ''' </summary>
    Private moStatements As New List(Of C_Credit_Cards_Statement)
    Private mtAddress As String = String.Empty
    Private mtCardName As String = String.Empty
    Private mtCompanyName As String = String.Empty
    Private mtDisputeAddress As String = String.Empty
    Private mtEmail As String = String.Empty
    Private mtEmergencyContact As String = String.Empty
    ''' <summary>
    ''' Set by the constructor, and replaced through the Key setter when a stored card is loaded. It
    ''' forms part of the activity file name and is the parent key used to find this card's ledger.
    ''' </summary>
    Private mtKey As String = String.Empty
    ''' <summary>
    ''' An empty string means the card is not linked; IsLinkedToALedger tests only the length.
    ''' </summary>
    Private mtLinkLedgerKey As String = String.Empty
    Private mtLogonID As String = String.Empty
    Private mtNotes As String = String.Empty
    Private mtPassword As String = String.Empty
    Private mtTelephone As String = String.Empty
    Private mtURL As String = String.Empty

    ' Used to define Column Map variables
    Private mbHasMap As Boolean = False
    ''' <summary>
    ''' Column-map settings for imported statements. They are stored as Decimal and, in this class,
    ''' are only read and written through the Statement Mapping properties.
    ''' </summary>
    Private miFirstRowOfData As Decimal = 0D
    Private miDateColumn As Decimal = 0D
    Private miCheckNumberColumn As Decimal = 0D
    Private miDescriptionColumn As Decimal = 0D
    Private miCategoryColumn As Decimal = 0D
    Private miDebitColumn As Decimal = 0D
    Private miCreditColumn As Decimal = 0D
    Private miStatusColumn As Decimal = 0D
#End Region


#Region "Constructors"
    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor. On load it runs first, and then the
    ''' serialized Key value overwrites the generated one.
    ''' </summary>
    Sub New()
        ' Assign a GUID to this instance of the object
        Dim oKey As New C_Key
        ' Every new card gets a fresh key from C_Key, so two new cards never share an activity
        ' file name.
        mtKey = oKey.Key
    End Sub
#End Region


#Region "Ledger-Related Functionality"
    ''' <summary>
    ''' Loads every ledger from disk, finds the one whose parent is this card, adds the entry and
    ''' saves the whole collection. If the entry sorts before the ledger's beginning balance date,
    ''' that date is first moved back to the entry's date, so the ledger never starts after its
    ''' earliest entry.
    ''' </summary>
    Public Sub AddLedgerEntry(ByVal NewEntry As C_Ledgers_Transaction)
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim iLedger As Integer = oLedgers.IndexOfParent(Key)
        Dim oLedger As C_Ledger = oLedgers.Item(iLedger)
        ' Both values are sort strings, so the text comparison decides which date is earlier.
        If NewEntry.TransactionSortDate < oLedger.BeginningBalanceSortDate Then
            oLedger.BeginningBalanceDate = NewEntry.TransactionDate
        End If

        oLedger.AddTransaction(NewEntry)

        ' The changed ledger is written back to its original index before Save, so the saved
        ' collection holds this version.
        oLedgers.Items(iLedger) = oLedger
        oLedgers.Save()
    End Sub

    ''' <summary>
    ''' Deletes the card's activity file, which TransactionsPath names, and then removes the ledger
    ''' whose parent key is this card. This order means both the activity and the ledger entries are
    ''' gone before the shortened ledger collection is saved.
    ''' </summary>
    Public Sub RemoveLedger()
        ' Remove all ledger entries and 
        ' Delete the Ledger File
        If System.IO.File.Exists(TransactionsPath()) Then System.IO.File.Delete(TransactionsPath())

        ' Get the Ledger
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        ' Looked up by parent key, not by LinkLedgerKey, just as AddLedgerEntry and LedgerBalance
        ' do.
        Dim oLedger As C_Ledger = oLedgers.ItemByParentKey(Key)
        oLedger.RemoveLedgerEntries()
        oLedgers.Remove(oLedger)
        oLedgers.Save()
    End Sub
#End Region


#Region "Credit Cards"
    ''' <summary>
    ''' The new card is appended and the whole list re-sorted, so callers must not keep indexes from
    ''' before the call.
    ''' </summary>
    Public Sub AddCard(ByVal Card As C_Credit_Cards_Card)
        moCards.Add(Card)
        SortCards()
    End Sub

    Public Sub RemoveAllCards()
        moCards.Clear()
    End Sub

    ''' <summary>
    ''' An out-of-range index throws inside List.RemoveAt; the exception is swallowed, so the call
    ''' simply changes nothing.
    ''' </summary>
    Public Sub RemoveAtCard(ByVal Index As Integer)
        Try
            moCards.RemoveAt(Index)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' List.Remove drops only the first matching entry; if nothing matches, the list is unchanged.
    ''' </summary>
    Public Sub RemoveCard(ByVal Card As C_Credit_Cards_Card)
        Try
            moCards.Remove(Card)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the display name with status suffixes. For a card named "Card" that is inactive and
    ''' amortized, the result is "Card (Not included)  (Amortized)", with two spaces because both an
    ''' extra space and the leading space of " (Amortized)" are added. An active, non-amortized card
    ''' returns the bare name.
    ''' </summary>
    Public Function GetCardNameWithStatus() As String
        Dim tt As String = mtCardName
        If Active = False Then tt &= " (Not included)"
        If Amortized Then
            If Active = False Then tt &= " "
            tt &= " (Amortized)"
        End If
        Return tt
    End Function
#End Region


#Region "Card Properties"
    ''' <summary>
    ''' Returns 0 when there are no statements, so callers need no HasStatement check.
    ''' </summary>
    Public ReadOnly Property GetLastStatementNewBalance As Decimal
        Get
            GetLastStatementNewBalance = 0D
            If HasStatement Then GetLastStatementNewBalance = LastStatement.NewBalance
        End Get
    End Property

    ''' <summary>
    ''' Projects one month past the last statement's closing date; with no statement it returns a
    ''' new, unset C_Date. When StatementClosingDay is 0, the date is first moved to day 1, stepped
    ''' one month, then moved to that month's last day. A closing on the 31st therefore becomes the
    ''' last day of the next month, even in a 30-day month.
    ''' </summary>
    Public ReadOnly Property GetMostRecentClosingDate As C_Date
        Get
            Dim oDateMethods As New C_DateMethods
            GetMostRecentClosingDate = New C_Date
            If HasStatement Then
                Dim cc As C_Credit_Cards_Statement = LastStatement
                GetMostRecentClosingDate.BaseDate = cc.ClosingDate
                If StatementClosingDay = 0 Then
                    GetMostRecentClosingDate.BaseDate = oDateMethods.GetFirstDateInMonth(GetMostRecentClosingDate.BaseDate)
                    GetMostRecentClosingDate.AddMonths(1)
                    GetMostRecentClosingDate.BaseDate = oDateMethods.GetLastDateInMonth(GetMostRecentClosingDate.BaseDate)
                Else
                    GetMostRecentClosingDate.AddMonths(1)
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same projection as GetMostRecentClosingDate, applied to the last statement's PaymentDueDate
    ''' and keyed on PaymentDueDay.
    ''' </summary>
    Public ReadOnly Property GetNextPaymentDueDate As C_Date
        Get
            Dim oDateMethods As New C_DateMethods
            GetNextPaymentDueDate = New C_Date
            If HasStatement Then
                Dim cc As C_Credit_Cards_Statement = LastStatement
                GetNextPaymentDueDate.BaseDate = cc.PaymentDueDate
                If PaymentDueDay = 0 Then
                    GetNextPaymentDueDate.BaseDate = oDateMethods.GetFirstDateInMonth(GetNextPaymentDueDate.BaseDate)
                    GetNextPaymentDueDate.AddMonths(1)
                    GetNextPaymentDueDate.BaseDate = oDateMethods.GetLastDateInMonth(GetNextPaymentDueDate.BaseDate)
                Else
                    GetNextPaymentDueDate.AddMonths(1)
                End If
            End If
        End Get
    End Property
#End Region


#Region "Holidays"
    ''' <summary>
    ''' No duplicate check; HolidayAssigned is true as long as one copy remains.
    ''' </summary>
    Public Sub AddHoliday(ByVal HolidayKey As String)
        moHolidays.Add(HolidayKey)
    End Sub

    Public Sub RemoveAllHolidays()
        moHolidays.Clear()
    End Sub

    ''' <summary>
    ''' The loop removes every copy of the key; a key that is absent leaves the list untouched.
    ''' </summary>
    Public Sub RemoveHoliday(ByVal HolidayKey As String)
        Try
            While moHolidays.Contains(HolidayKey)
                moHolidays.Remove(HolidayKey)
            End While
        Catch ex As Exception

        End Try
    End Sub
#End Region


#Region "Payments"
    ''' <summary>
    ''' Passing False leaves the payment at the end of the list. The list stays unsorted until a
    ''' later AddPayment with True or a PaymentItem set re-sorts it.
    ''' </summary>
    Public Sub AddPayment(ByVal Payment As C_Unscheduled_Payment, Optional ByVal DoSort As Boolean = True)
        moPayments.Add(Payment)
        If DoSort Then SortPayments()
    End Sub

    ''' <summary>
    ''' Finds the first payment whose due-date sort string and amount both equal the given values,
    ''' and stamps it with the paid date's sort string. The amount check tells apart two payments
    ''' due the same day, such as 50 and 75. If nothing matches, nothing changes.
    ''' </summary>
    Public Sub MarkAsPaid(ByVal ScheduledDate As Date, _
                          ByVal ScheduledAmount As Decimal, _
                          ByVal DatePaid As Date)
        Dim oDateMethods As New C_DateMethods
        ' The C_DateMethods default member turns each Date into the sort-string form that payments
        ' store, so the equality tests below compare like with like.
        Dim tDueDate As String = oDateMethods(ScheduledDate)
        Dim tDatePaid As String = oDateMethods(DatePaid)

        ' Expect only one match
        For i As Integer = 0 To moPayments.Count - 1
            If moPayments.Item(i).DueDateSortString = tDueDate Then
                If moPayments.Item(i).Amount = ScheduledAmount Then
                    moPayments.Item(i).DatePaidSortDate = tDatePaid
                    Exit Sub
                End If
            End If
        Next
    End Sub

    Public Sub RemoveAllPayments()
        moPayments.Clear()
    End Sub

    ''' <summary>
    ''' Despite the name, this deletes unpaid payments due on or after StartDate, the same day
    ''' included. Paid payments stay whatever their due date.
    ''' </summary>
    Public Sub RemoveAllPaymentsAfter(ByVal StartDate As Date)
        If moPayments.Count > 0 Then
            Dim oDateMethods As New C_DateMethods
            Dim tDueDate As String = oDateMethods(StartDate)
            Dim oPayment As C_Unscheduled_Payment = Nothing
            ' Delete from bottom so no re-indexing is needed
            For i As Integer = moPayments.Count - 1 To 0 Step -1
                oPayment = moPayments.Item(i)
                ' If there is no DatePaid, it was not made,
                ' So, if DueDate is on or after Start date delete it
                If oPayment.HasDatePaid = False Then
                    ' The comparison uses >=, so a payment due exactly on StartDate is also
                    ' removed.
                    If oPayment.DueDateSortString >= tDueDate Then
                        moPayments.Remove(oPayment)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Deletes only paid payments whose paid date is strictly before ThresholdDate, counting them
    ''' in NbrDeleted. With an empty list the method returns before resetting NbrDeleted, so the
    ''' caller's value stays as it was.
    ''' </summary>
    Public Sub RemoveAllPaymentsPaidBefore(ByVal ThresholdDate As Date, _
                                           ByRef NbrDeleted As Integer)
        If moPayments.Count > 0 Then
            Dim oDateMethods As New C_DateMethods
            Dim tDatePaid As String = oDateMethods(ThresholdDate)
            Dim oPayment As C_Unscheduled_Payment = Nothing
            ' Delete from bottom so no re-indexing is needed
            NbrDeleted = 0
            ' Walks from the end, so removing item i shifts only items that have already been
            ' checked.
            For i As Integer = moPayments.Count - 1 To 0 Step -1
                oPayment = moPayments.Item(i)
                ' If there is no DatePaid, it was not made,
                ' So, if DatePaid is < Start date delete it
                If oPayment.HasDatePaid Then
                    ' A payment paid exactly on ThresholdDate is kept, because the test is
                    ' strictly less than.
                    If oPayment.DatePaidSortDate < tDatePaid Then
                        moPayments.Remove(oPayment)
                        NbrDeleted += 1
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' An out-of-range index is swallowed and nothing is removed.
    ''' </summary>
    Public Sub RemoveAtPayment(ByVal Index As Integer)
        Try
            moPayments.RemoveAt(Index)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub RemovePayment(ByVal Payment As C_Unscheduled_Payment)
        Try
            moPayments.Remove(Payment)
        Catch ex As Exception

        End Try
    End Sub
#End Region


#Region "Statements"
    ''' <summary>
    ''' Re-sorting after each add keeps LastStatement pointing at the latest closing date, whatever
    ''' order statements arrive in.
    ''' </summary>
    Public Sub AddStatement(ByVal Statement As C_Credit_Cards_Statement)
        moStatements.Add(Statement)
        SortStatements()
    End Sub

    Public Sub RemoveAllStatements()
        moStatements.Clear()
    End Sub

    ''' <summary>
    ''' An out-of-range index is swallowed and nothing is removed.
    ''' </summary>
    Public Sub RemoveAtStatement(ByVal Index As Integer)
        Try
            moStatements.RemoveAt(Index)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub RemoveStatement(ByVal Statement As C_Credit_Cards_Statement)
        Try
            moStatements.Remove(Statement)
        Catch ex As Exception

        End Try
    End Sub
#End Region


#Region "Transactions"
    Public Sub AddTransaction(ByVal NewTransaction As C_Credit_Cards_Transaction, Optional ByVal DoSort As Boolean = True)
        ' Add a new transaction to the collection and sort them, if requested
        Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
        ' Each call is a full read of the activity file, one add, and a full write. DoSort is
        ' passed on to the collection.
        oTrans.Add(NewTransaction, DoSort)
        oTrans.Save()
    End Sub

    ''' <summary>
    ''' Replaces all unposted (new) transactions with the rows now in the listview, so the listview
    ''' is the source of truth for them. Each row carries a tab-joined category key and numeric type
    ''' in column 0, the date in 1, the description in 2, the memo in 3 and the amount in 6.
    ''' Negative amounts add their absolute value to RefundTotal; zero and positive amounts add to
    ''' ChargeTotal. For example, rows of 25, -10 and 5 give ChargeTotal 30 and RefundTotal 10.
    ''' </summary>
    Public Sub AddTransactionsFromListview(ByVal Activity As ListView, ByRef ChargeTotal As Decimal, ByRef RefundTotal As Decimal)
        ' Sent from frmStatementDetail.AddTransaction to add new transactions

        TurnOnHourglass()
        ' Get all transaction from the file
        Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
        ' Remove the newly added transactions (Key="") 
        ' which are sent back from the listview after add
        oTrans.RemoveNew()

        ' Prepare to add each transaction from the listview to the collection
        ChargeTotal = 0D
        ' Both ByRef totals are reset here, so values the caller passes in are discarded.
        RefundTotal = 0D
        Dim tAmount As Decimal = 0D
        Dim aTran() As String

        ' A row whose date or type text cannot be converted throws out of this loop before Save,
        ' so no change from this call reaches the file.
        For Each lvi As ListViewItem In Activity.Items
            tAmount = DecimalFromText(lvi.SubItems(6).Text)
            ' Column 0 holds the category key and the numeric transaction type separated by a tab;
            ' aTran(0) and aTran(1) depend on that layout.
            aTran = lvi.SubItems(0).Text.Split(ControlChars.Tab)
            Dim oNew As New C_Credit_Cards_Transaction
            With oNew
                .TransactionDate = Convert.ToDateTime(lvi.SubItems(1).Text)
                .Description = lvi.SubItems(2).Text.Trim
                .Memo = lvi.SubItems(3).Text.Trim
                .OutgoCategoryKey = aTran(0)
                .TransType = CType(Convert.ToInt32(aTran(1)), M_Enums.LedgerTransType)
                .Amount = tAmount
            End With

            ' Track totals as we add each transaction
            If tAmount < 0D Then
                RefundTotal = RefundTotal + (tAmount * -1D)
            Else
                ChargeTotal = ChargeTotal + tAmount
            End If

            ' Add this transaction
            oTrans.Add(oNew, False)

            oNew = Nothing
        Next

        ' Sort the collection and save it back to disk
        oTrans.SortItems()
        ' Items are added unsorted in the loop and sorted once here, before the single write to
        ' disk.
        oTrans.Save()
        TurnOnArrow()
    End Sub

    ''' <summary>
    ''' Saves an empty collection rather than deleting the activity file.
    ''' </summary>
    Public Sub RemoveAllTransactions()
        ' Get the collection and clear it
        ' Used when the record is being deleted
        ' before the record (Me) is erased
        Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
        oTrans.Clear()
        oTrans.Save()
    End Sub

    Public Sub RemoveTransactionsByStatementKey(ByVal StatementKey As String)
        ' Get the collection and remove all transactions for this StatementKey
        Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
        oTrans.RemoveStatement(StatementKey)
        oTrans.Save()
    End Sub

    Public Sub RemoveNewTransactions()
        ' Get the collection and remove all transactions with a Key="" (New)
        Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
        oTrans.RemoveNew()
        oTrans.Save()
    End Sub

    ' Remove a transaction from this card's transactions
    Public Sub RemoveTransaction(ByVal TransactionKey As String)
        ' Loads the file, removes the transaction with this key and writes the rest back.
        Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
        oTrans.RemoveByKey(TransactionKey)
        oTrans.Save()
    End Sub

    ' Update the transaction using the values from the listview item
    Public Sub UpdateFromListviewItem(ByVal Lvi As ListViewItem)
        ' The listview item's Tag must hold the transaction key. The collection's default member
        ' turns that key into the index used below. The amount is read from column 7 here, not
        ' column 6 as in AddTransactionsFromListview.
        Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
        Dim i As Integer = oTrans(Lvi.Tag.ToString)
        Dim ii As C_Credit_Cards_Transaction = oTrans.Item(i)
        Dim aTran() As String = Lvi.SubItems(0).Text.Split(ControlChars.Tab)
        With ii
            .TransactionDate = Convert.ToDateTime(Lvi.SubItems(1).Text)
            .Description = Lvi.SubItems(2).Text.Trim
            .Memo = Lvi.SubItems(3).Text.Trim
            .OutgoCategoryKey = aTran(0)
            .TransType = CType(Convert.ToInt32(aTran(1)), M_Enums.LedgerTransType)
            .Amount = DecimalFromText(Lvi.SubItems(7).Text)
        End With
        oTrans.Item(i) = ii
        oTrans.Save()
    End Sub

    ' Update the transaction using the TransactionKey from inside the frmTransaction form
    Public Sub UpdateTransaction(ByVal Transaction As C_Credit_Cards_Transaction)
        ' Replaces the whole stored transaction with the given object, at the index found for its
        ' Key.
        Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
        oTrans.Items(oTrans(Transaction.Key)) = Transaction
        oTrans.Save()
    End Sub

    Public Sub SortTransactions()
        ' Get the collection and sort the items
        Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
        oTrans.SortItems()
        oTrans.Save()
    End Sub
#End Region


#Region "Properties"
    Public Property Active() As Boolean
        Get
            Return mbActive
        End Get
        Set(ByVal value As Boolean)
            mbActive = value
        End Set
    End Property
    ''' <summary>
    ''' XmlIgnore keeps activity out of the card's own XML. Each read loads the separate activity
    ''' file again.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property AllActivity() As List(Of C_Credit_Cards_Transaction)
        Get
            AllActivity = New C_Credit_Cards_Transactions(TransactionsPath).Items
        End Get
    End Property
    <XmlIgnore()> _
    Public ReadOnly Property NewActivity() As List(Of C_Credit_Cards_Transaction)
        Get
            NewActivity = New C_Credit_Cards_Transactions(TransactionsPath).NewItems
        End Get
    End Property
    ''' <summary>
    ''' Totals the unposted transactions. Add, Charge, CashAdvance, FinanceCharge and Fee amounts go
    ''' into NewCharges; other types except Refund are ignored. Refunds are subtracted, so a refund
    ''' of -20 adds 20 to Refunds and 20 to exactly one of RefundsLastStmt or RefundsNextStmt.
    ''' </summary>
    Public ReadOnly Property NewActivityAmount() As C_Credit_Cards_New_Activity
        Get
            ' Get the LastStatement to process the New Charges that have not yet
            ' been entered and are to be included in the next statement
            ' Get all of the new, unposted, unstatemented transactions ("")
            Const ADD_REFUNDS_TO_PAYMENTS As Boolean = True

            Dim oLastStatement As C_Credit_Cards_Statement = Nothing
            If HasStatement Then
                oLastStatement = LastStatement
            End If
            Dim oCreditCardTrans As New C_Credit_Cards_Transactions(TransactionsPath)
            Dim oNew As New C_Credit_Cards_New_Activity
            ' The sort string of this freshly created C_Date is the reference compared with the
            ' last statement's payment due date.
            Dim oToday As New C_Date
            Dim oDateMethods As New C_DateMethods
            For Each oTrans As C_Credit_Cards_Transaction In oCreditCardTrans.NewItems
                Select Case oTrans.TransType
                    Case M_Enums.LedgerTransType.Add, _
                         M_Enums.LedgerTransType.Charge, _
                         M_Enums.LedgerTransType.CashAdvance, _
                         M_Enums.LedgerTransType.FinanceCharge, _
                         M_Enums.LedgerTransType.Fee
                        oNew.NewCharges += oTrans.Amount
                    Case M_Enums.LedgerTransType.Refund
                        ' Use positive number so they balance and go into Other/Transfers/Adjustment
                        oNew.Refunds -= oTrans.Amount
                        ' The constant is True, so this only tests PostsRefundsAsPayments. When it
                        ' is False, or when there is no statement, every refund goes to the next
                        ' statement.
                        If mbPostsRefundsAsPayments = ADD_REFUNDS_TO_PAYMENTS Then
                            If oLastStatement IsNot Nothing Then
                                ' While the last statement's due date is still after the reference
                                ' date, any refund counts toward that statement. Once the due date
                                ' has passed, only refunds dated on or before its closing date do.
                                If oLastStatement.PaymentDueDateSortDate > oToday.SortDateString Then
                                    oNew.RefundsLastStmt -= oTrans.Amount
                                ElseIf oTrans.TransactionSortDate <= oLastStatement.ClosingDateSortDate Then
                                    oNew.RefundsLastStmt -= oTrans.Amount
                                Else
                                    oNew.RefundsNextStmt -= oTrans.Amount
                                End If
                            Else
                                oNew.RefundsNextStmt -= oTrans.Amount
                            End If
                        Else
                            oNew.RefundsNextStmt -= oTrans.Amount
                        End If
                    Case Else
                        ' Ignore
                End Select
            Next
            Return oNew
        End Get
    End Property
    ''' <summary>
    ''' The default property, so card(StatementKey) returns that statement's transactions, read
    ''' fresh from the activity file on each call.
    ''' </summary>
    Default Public ReadOnly Property StatementActivity(ByVal StatementKey As String) As List(Of C_Credit_Cards_Transaction)
        ' Get the collection and return the items
        Get
            Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
            Return oTrans.StatementItems(StatementKey)
        End Get
    End Property
    ''' <summary>
    ''' Loads the whole activity file on each read to return one transaction.
    ''' </summary>
    Public ReadOnly Property TransactionItem(ByVal Transactionkey As String) As C_Credit_Cards_Transaction
        ' Get the collection and return the requested item
        Get
            Dim oTrans As New C_Credit_Cards_Transactions(TransactionsPath)
            TransactionItem = oTrans.ItemByKey(Transactionkey)
        End Get
    End Property
    Public Property Amortized() As Boolean
        Get
            Return mbAmortized
        End Get
        Set(ByVal value As Boolean)
            mbAmortized = value
        End Set
    End Property
    Public ReadOnly Property CardCount() As Integer
        Get
            Return moCards.Count
        End Get
    End Property
    ''' <summary>
    ''' List.FindIndex returns -1 when no card has this key.
    ''' </summary>
    Public ReadOnly Property CardIndexOf(ByVal Key As String) As Integer
        Get
            Return moCards.FindIndex(Function(x) x.Key = Key)
        End Get
    End Property
    ''' <summary>
    ''' The getter returns Nothing for a bad index. The setter re-sorts the cards, so the assigned
    ''' card may not stay at Index.
    ''' </summary>
    Public Property CardItem(ByVal Index As Integer) As C_Credit_Cards_Card
        Get
            Try
                Return moCards.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As C_Credit_Cards_Card)
            Try
                moCards.Item(Index) = value
                SortCards()
            Catch ex As Exception
            End Try
        End Set
    End Property
    ''' <summary>
    ''' List.Find returns Nothing when no card matches.
    ''' </summary>
    Public ReadOnly Property CardItemByKey(ByVal Key As String) As C_Credit_Cards_Card
        Get
            Try
                Return moCards.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Returns the same list object as Cards, but is left out of the XML, so the cards are written
    ''' only once.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property CardItems() As List(Of C_Credit_Cards_Card)
        Get
            CardItems = moCards
        End Get
    End Property
    ''' <summary>
    ''' The setter replaces the list without sorting it, so the order is whatever the caller
    ''' supplies.
    ''' </summary>
    Public Property Cards() As List(Of C_Credit_Cards_Card)
        Get
            Return moCards
        End Get
        Set(ByVal value As List(Of C_Credit_Cards_Card))
            moCards = value
        End Set
    End Property
    Public Property Address() As String
        Get
            Return mtAddress
        End Get
        Set(ByVal value As String)
            mtAddress = value
        End Set
    End Property
    Public Property CardName() As String
        Get
            Return mtCardName
        End Get
        Set(ByVal value As String)
            mtCardName = value
        End Set
    End Property
    Public Property CompanyName() As String
        Get
            Return mtCompanyName
        End Get
        Set(ByVal value As String)
            mtCompanyName = value
        End Set
    End Property
    Public Property DisputeAddress() As String
        Get
            Return mtDisputeAddress
        End Get
        Set(ByVal value As String)
            mtDisputeAddress = value
        End Set
    End Property
    Public Property Email() As String
        Get
            Return mtEmail
        End Get
        Set(ByVal value As String)
            mtEmail = value
        End Set
    End Property
    Public Property EmergencyContact() As String
        Get
            Return mtEmergencyContact
        End Get
        Set(ByVal value As String)
            mtEmergencyContact = value
        End Set
    End Property
    Public ReadOnly Property HolidayAssigned(ByVal HolidayKey As String) As Boolean
        Get
            Return moHolidays.Contains(HolidayKey)
        End Get
    End Property
    ''' <summary>
    ''' The short element names Hos, HwPd and OnWknd are what saved files contain. Renaming them
    ''' would stop XmlSerializer from reading these values back from existing files.
    ''' </summary>
    <XmlElement(ElementName:="Hos")> _
    Public Property Holidays() As List(Of String)
        Get
            Return moHolidays
        End Get
        Set(ByVal value As List(Of String))
            moHolidays = value
        End Set
    End Property
    <XmlElement(ElementName:="HwPd")> _
    Public Property HowIsPaid() As M_Enums.HowPaid
        Get
            Return meHowPaid
        End Get
        Set(ByVal value As M_Enums.HowPaid)
            meHowPaid = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the enum's numeric value.
    ''' </summary>
    Public ReadOnly Property HowPaidIndex() As Integer
        Get
            Return meHowPaid
        End Get
    End Property
    Public ReadOnly Property IndexOfUnscheduledPayment(ByVal UnscheduledPayment As C_Unscheduled_Payment) As Integer
        Get
            Return moPayments.IndexOf(UnscheduledPayment)
        End Get
    End Property
    Public ReadOnly Property IsLinkedToALedger() As Boolean
        Get
            IsLinkedToALedger = mtLinkLedgerKey.Length > 0
        End Get
    End Property
    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property
    ''' <summary>
    ''' Loads every ledger from disk on each read and returns the current balance of the ledger
    ''' whose parent key is this card.
    ''' </summary>
    Public ReadOnly Property LedgerBalance() As Decimal
        Get
            Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
            Dim oLedger As C_Ledger = oLedgers.ItemByParentKey(Key)
            Return oLedger.CurrentBalance
        End Get
    End Property
    Public Property LinkLedgerKey() As String
        Get
            Return mtLinkLedgerKey
        End Get
        Set(ByVal value As String)
            mtLinkLedgerKey = value
        End Set
    End Property
    Public Property LinkLedgerType() As M_Enums.LedgerType
        Get
            Return moLinkLedgerType
        End Get
        Set(ByVal value As M_Enums.LedgerType)
            moLinkLedgerType = value
        End Set
    End Property
    Public Property ListOrder() As Integer
        Get
            Return miListOrder
        End Get
        Set(ByVal value As Integer)
            miListOrder = value
        End Set
    End Property
    Public Property LogonID() As String
        Get
            Return mtLogonID
        End Get
        Set(ByVal value As String)
            mtLogonID = value
        End Set
    End Property
    Public Property NewCard() As Boolean
        Get
            Return mbNewCard
        End Get
        Set(ByVal value As Boolean)
            mbNewCard = value
        End Set
    End Property
    Public Property Notes() As String
        Get
            Return mtNotes
        End Get
        Set(ByVal value As String)
            mtNotes = value
        End Set
    End Property
    <XmlElement(ElementName:="OnWknd")> _
    Public Property OnWeekend() As M_Enums.OnWeekendAction
        Get
            Return meOnWeekend
        End Get
        Set(ByVal value As M_Enums.OnWeekendAction)
            meOnWeekend = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the OnWeekendAction enum's numeric value.
    ''' </summary>
    Public ReadOnly Property OnWeekendIndex() As Integer
        Get
            Return meOnWeekend
        End Get
    End Property
    Public Property Password() As String
        Get
            Return mtPassword
        End Get
        Set(ByVal value As String)
            mtPassword = value
        End Set
    End Property
    Public Property PaymentLeadTime() As Decimal
        Get
            Return mcPaymentLeadTime
        End Get
        Set(ByVal value As Decimal)
            mcPaymentLeadTime = value
        End Set
    End Property
    Public Property PaymentDueDay() As Integer
        Get
            Return miPaymentDueDay
        End Get
        Set(ByVal value As Integer)
            miPaymentDueDay = value
        End Set
    End Property
    Public ReadOnly Property PaymentCount() As Integer
        Get
            Return moPayments.Count
        End Get
    End Property
    ''' <summary>
    ''' The getter returns Nothing for a bad index. The setter re-sorts by due date, so the payment
    ''' may move away from Index.
    ''' </summary>
    Public Property PaymentItem(ByVal Index As Integer) As C_Unscheduled_Payment
        Get
            Try
                Return moPayments.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As C_Unscheduled_Payment)
            Try
                moPayments.Item(Index) = value
                SortPayments()
            Catch ex As Exception
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Same list object as Payments, excluded from serialization.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property PaymentItems() As List(Of C_Unscheduled_Payment)
        Get
            PaymentItems = moPayments
        End Get
    End Property
    ''' <summary>
    ''' Sums paid payments due on or after the closing date. With a closing on the 15th, a paid
    ''' payment due the 10th is excluded, a payment of 50 due the 20th and paid is included, and an
    ''' unpaid 40 due the 25th is excluded, so the result is 50.
    ''' </summary>
    Public ReadOnly Property PaymentsMade(ByVal StatementClosingDate As Date) As Decimal
        Get
            Dim tAmount As Decimal = 0D
            Dim oDateMethods As New C_DateMethods
            Dim tClosingDate As String = oDateMethods(StatementClosingDate)
            oDateMethods = Nothing
            ' Get all paid payments due on or after the statement closing date
            Dim oPayments As New List(Of C_Unscheduled_Payment)
            oPayments = moPayments.FindAll(Function(x) x.DueDateSortString >= tClosingDate)
            oPayments = oPayments.FindAll(Function(x) x.HasDatePaid = True)
            For Each oPayment As C_Unscheduled_Payment In oPayments
                tAmount = tAmount + oPayment.Amount
            Next
            PaymentsMade = tAmount
        End Get
    End Property
    Public Property Payments() As List(Of C_Unscheduled_Payment)
        Get
            Return moPayments
        End Get
        Set(ByVal value As List(Of C_Unscheduled_Payment))
            moPayments = value
        End Set
    End Property
    ''' <summary>
    ''' Includes payments due on AfterDate itself, whether paid or not.
    ''' </summary>
    Public ReadOnly Property PaymentsAfterDate(ByVal AfterDate As Date) As List(Of C_Unscheduled_Payment)
        Get
            Dim oDateMethods As New C_DateMethods
            Dim tDate As String = oDateMethods(AfterDate)
            Return moPayments.FindAll(Function(x) x.DueDateSortString >= tDate)
        End Get
    End Property
    ''' <summary>
    ''' Sums only payments with no paid date, that is, those still outstanding.
    ''' </summary>
    Public ReadOnly Property ScheduledPaymentsAmount() As Decimal
        Get
            Dim oPayments As List(Of C_Unscheduled_Payment) = moPayments.FindAll(Function(x) x.HasDatePaid = False)
            ScheduledPaymentsAmount = 0D
            For Each oPayment As C_Unscheduled_Payment In oPayments
                ScheduledPaymentsAmount = ScheduledPaymentsAmount + oPayment.Amount
            Next
        End Get
    End Property
    Public Property PostsRefundsAsPayments() As Boolean
        Get
            Return mbPostsRefundsAsPayments
        End Get
        Set(ByVal value As Boolean)
            mbPostsRefundsAsPayments = value
        End Set
    End Property
    ''' <summary>
    ''' Returns one of two fixed messages chosen by PostsRefundsAsPayments.
    ''' </summary>
    Public ReadOnly Property RefundMsg() As String
        Get
            Const SENT_IN_AS_PAYMENTS As Boolean = True
            If PostsRefundsAsPayments = SENT_IN_AS_PAYMENTS Then
                Return "Refunds can be posted as payments - add them separately"
            Else
                Return "Refunds are always handled as new transactions"
            End If
        End Get
    End Property
    Public Property ShowWhenNoPaymentsScheduled() As Boolean
        Get
            Return mbShowWhenNoPaymentsScheduled
        End Get
        Set(ByVal value As Boolean)
            mbShowWhenNoPaymentsScheduled = value
        End Set
    End Property
    Public Property StatementClosingDay() As Integer
        Get
            Return miStatementClosingDay
        End Get
        Set(ByVal value As Integer)
            miStatementClosingDay = value
        End Set
    End Property
    Public ReadOnly Property StatementCount() As Integer
        Get
            Return moStatements.Count
        End Get
    End Property
    ''' <summary>
    ''' Callers check this before LastStatement so they need not handle Nothing.
    ''' </summary>
    Public ReadOnly Property HasStatement() As Boolean
        Get
            Return moStatements.Count > 0
        End Get
    End Property
    ''' <summary>
    ''' List.FindIndex returns -1 when no statement has this key.
    ''' </summary>
    Public ReadOnly Property StatementIndexOf(ByVal Key As String) As Integer
        Get
            Return moStatements.FindIndex(Function(x) x.Key = Key)
        End Get
    End Property
    ''' <summary>
    ''' The getter returns Nothing for a bad index. The setter re-sorts by closing date, so the
    ''' statement may move away from Index.
    ''' </summary>
    Public Property StatementItem(ByVal Index As Integer) As C_Credit_Cards_Statement
        Get
            Try
                Return moStatements.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As C_Credit_Cards_Statement)
            Try
                moStatements.Item(Index) = value
                SortStatements()
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public ReadOnly Property StatementItemByKey(ByVal Key As String) As C_Credit_Cards_Statement
        Get
            Try
                Return moStatements.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Same list object as Statements, excluded from serialization.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property StatementItems() As List(Of C_Credit_Cards_Statement)
        Get
            StatementItems = moStatements
        End Get
    End Property
    ''' <summary>
    ''' Relies on the closing-date sort. With no statements, Item(-1) throws and the handler returns
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property LastStatement() As C_Credit_Cards_Statement
        Get
            Try
                Return moStatements.Item(moStatements.Count - 1)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' The setter replaces the list without sorting, so LastStatement is the latest only if the
    ''' supplied list is already in closing-date order.
    ''' </summary>
    Public Property Statements() As List(Of C_Credit_Cards_Statement)
        Get
            Return moStatements
        End Get
        Set(ByVal value As List(Of C_Credit_Cards_Statement))
            moStatements = value
        End Set
    End Property
    ''' <summary>
    ''' Returns only statements that closed strictly before ThresholdDate, compared as sort strings.
    ''' </summary>
    Public ReadOnly Property StatementsBeforeDate(ByVal ThresholdDate As Date) As List(Of C_Credit_Cards_Statement)
        Get
            Dim oDateMethods As New C_DateMethods
            Dim tDate As String = oDateMethods(ThresholdDate)
            oDateMethods = Nothing
            Dim oStatements As New List(Of C_Credit_Cards_Statement)
            Return moStatements.FindAll(Function(x) x.ClosingDateSortDate < tDate)
        End Get
    End Property
    Public Property Telephone() As String
        Get
            Return mtTelephone
        End Get
        Set(ByVal value As String)
            mtTelephone = value
        End Set
    End Property
#End Region


#Region "Statement Mapping"
    Public Property CategoryColumn() As Decimal
        Get
            Return miCategoryColumn
        End Get
        Set(ByVal value As Decimal)
            miCategoryColumn = value
        End Set
    End Property
    Public Property CheckNumberColumn() As Decimal
        Get
            Return miCheckNumberColumn
        End Get
        Set(ByVal value As Decimal)
            miCheckNumberColumn = value
        End Set
    End Property
    Public Property CreditColumn() As Decimal
        Get
            Return miCreditColumn
        End Get
        Set(ByVal value As Decimal)
            miCreditColumn = value
        End Set
    End Property
    Public Property DateColumn() As Decimal
        Get
            Return miDateColumn
        End Get
        Set(ByVal value As Decimal)
            miDateColumn = value
        End Set
    End Property
    Public Property DebitColumn() As Decimal
        Get
            Return miDebitColumn
        End Get
        Set(ByVal value As Decimal)
            miDebitColumn = value
        End Set
    End Property
    Public Property DescriptionColumn() As Decimal
        Get
            Return miDescriptionColumn
        End Get
        Set(ByVal value As Decimal)
            miDescriptionColumn = value
        End Set
    End Property
    Public Property FirstRowOfData() As Decimal
        Get
            Return miFirstRowOfData
        End Get
        Set(ByVal value As Decimal)
            miFirstRowOfData = value
        End Set
    End Property
    Public Property HasMap() As Boolean
        Get
            Return mbHasMap
        End Get
        Set(ByVal value As Boolean)
            mbHasMap = value
        End Set
    End Property
    Public Property StatusColumn() As Decimal
        Get
            Return miStatusColumn
        End Get
        Set(ByVal value As Decimal)
            miStatusColumn = value
        End Set
    End Property
#End Region


#Region "Files"
    ''' <summary>
    ''' Public read-only access to the private activity file path.
    ''' </summary>
    Public ReadOnly Property TransactionsFilePath() As String
        Get
            Return TransactionsPath()
        End Get
    End Property
#End Region


    Public Property URL() As String
        Get
            Return mtURL
        End Get
        Set(ByVal value As String)
            mtURL = value
        End Set
    End Property


#Region "Private Methods"
    ''' <summary>
    ''' Orders cards by AccountNumber; only cards with equal account numbers are then ordered by
    ''' NameOnCard.
    ''' </summary>
    Private Function CardsComparer(ByVal x As C_Credit_Cards_Card, _
                                   ByVal y As C_Credit_Cards_Card) As Integer
        CardsComparer = x.AccountNumber.CompareTo(y.AccountNumber)
        If CardsComparer = 0 Then
            CardsComparer = x.NameOnCard.CompareTo(y.NameOnCard)
        End If
    End Function

    Private Sub SortCards()
        moCards.Sort(AddressOf CardsComparer)
    End Sub

    ''' <summary>
    ''' Sort strings are compared as text, so payments come out in due-date order, matching the
    ''' &gt;= filters above.
    ''' </summary>
    Private Sub SortPayments()
        ' Order by DueDateSortString
        moPayments.Sort(Function(x, y) x.DueDateSortString.CompareTo(y.DueDateSortString))
    End Sub

    ''' <summary>
    ''' Ascending order puts the latest closing last, which LastStatement depends on.
    ''' </summary>
    Private Sub SortStatements()
        ' Order by ClosingDateSortDate
        moStatements.Sort(Function(x, y) x.ClosingDateSortDate.CompareTo(y.ClosingDateSortDate))
    End Sub


    ''' <summary>
    ''' Joins gtApp_Data_Folder directly to the file name with no separator, so the folder value
    ''' must already end with one. The name is "IncComp_", the spaced CreditCard enum name, "_", the
    ''' Key and ".xml".
    ''' </summary>
    Private Function LedgerPath() As String
        Return gtApp_Data_Folder & "IncComp_" & InsertSpacesInEnumName(M_Enums.LedgerType.CreditCard.ToString, True, True) & "_" & Key & ".xml"
    End Function

    ''' <summary>
    ''' Built like LedgerPath but from the CreditCardActivity enum name. Because Key is part of the
    ''' name, changing Key after activity is saved points every transaction member at a different,
    ''' possibly missing file.
    ''' </summary>
    Private Function TransactionsPath() As String
        Return gtApp_Data_Folder & "IncComp_" & InsertSpacesInEnumName(M_Enums.LedgerType.CreditCardActivity.ToString, True, True) & "_" & Key & ".xml"
    End Function
#End Region


End Class
