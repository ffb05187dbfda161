Imports System.Xml.Serialization

''' <summary>
''' A bill: NormalAmount paid on the dates of its pattern (weekly, monthly or yearly) over its
''' LifeSpan, or, for an unscheduled (Unpredictable) bill, on the dates of its unscheduled payments.
''' A regular bill can carry unscheduled (miscellaneous) payments as well. Amount changes are kept
''' sorted by start date and unscheduled payments by due date. Its ledger is stored in the ledgers
''' file, linked by this bill's Key. Pattern holds one of the pattern classes; WeeklyPattern,
''' MonthlyPattern and YearlyPattern read and set it as that class.
''' </summary>
Public Class C_Bill

    Private mbActive As Boolean = True
    Private mbShowWhenNoPaymentsScheduled As Boolean = False
    Private mcNormalAmount As Decimal = 0D
    Private mcPaymentLeadTime As Decimal = 0D
    Private meHowPaid As M_Enums.HowPaid = M_Enums.HowPaid.Other
    Private meLinkLedgerType As M_Enums.LedgerType = M_Enums.LedgerType.Cushion
    Private meOnWeekend As M_Enums.OnWeekendAction = M_Enums.OnWeekendAction.ThatDay
    Private meTypeOfPattern As M_Enums.PatternType = M_Enums.PatternType.None
    Private miListOrder As Integer = 0
    Private moAmountChanges As New List(Of C_Amount_Change)
    Private moHolidays As New List(Of String)
    Private moLifeSpan As New C_Lifespan
    Private moPattern As Object = New C_BlankPattern
    Private moUnscheduledPayments As New List(Of C_Unscheduled_Payment)
    Private mtAccountNumber As String = String.Empty
    Private mtAddress As String = String.Empty
    Private mtContact As String = String.Empty
    Private mtCreditCardKey As String = String.Empty
    Private mtEmail As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtLinkLedgerKey As String = String.Empty
    Private mtLogonID As String = String.Empty
    Private mtName As String = String.Empty
    Private mtNotes As String = String.Empty
    Private mtOutgoCategoryKey As String = String.Empty
    Private mtPassword As String = String.Empty
    Private mtTelephone As String = String.Empty
    Private mtURL As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

#Region " Methods "

    Public Sub AddAmountChange(ByVal AmountChange As C_Amount_Change)
        moAmountChanges.Add(AmountChange)
        SortAmountChanges()
    End Sub

    ''' <summary>
    ''' A spending-money change starts on its StartDate and has no end. Pass DoSort True on the last
    ''' of several adds, so the list is sorted once.
    ''' </summary>
    Public Sub AddAmountChange(ByVal AmountChange As C_Spending_Moneys_Change, Optional ByVal DoSort As Boolean = False)

        Dim oNewAmountChange As New C_Amount_Change

        oNewAmountChange.Description = AmountChange.Description
        oNewAmountChange.Key = AmountChange.Key
        oNewAmountChange.Amount = AmountChange.NewAmount
        oNewAmountChange.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, AmountChange.StartDate, 0, Nothing)
        moAmountChanges.Add(oNewAmountChange)
        If DoSort Then
            SortAmountChanges()
        End If

    End Sub

    Public Sub AddUnscheduledPayment(ByVal UnscheduledPayment As C_Unscheduled_Payment)
        moUnscheduledPayments.Add(UnscheduledPayment)
        SortUnscheduledPayments()
    End Sub

    ''' <summary>
    ''' A deep copy, made by writing and reading back the XML form; the copy keeps the key.
    ''' </summary>
    Public Function Clone() As C_Bill
        Dim oSerializer As New XmlSerializer(GetType(C_Bill))
        Using oStream As New IO.MemoryStream
            oSerializer.Serialize(oStream, Me)
            oStream.Position = 0
            Return CType(oSerializer.Deserialize(oStream), C_Bill)
        End Using
    End Function

    Public Function GetNameWithStatus() As String

        Dim tNameWithStatus As String = mtName

        If Not mbActive Then
            tNameWithStatus = tNameWithStatus + " (Not included)"
        End If

        Return tNameWithStatus

    End Function

    Public Sub RemoveAtAmountChange(ByVal Index As Integer)
        Try
            moAmountChanges.RemoveAt(Index)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub RemoveAtUnscheduledPayment(ByVal Index As Integer)
        Try
            moUnscheduledPayments.RemoveAt(Index)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes the unscheduled payments due before BeforeDate; NumberRemoved tells how many. With
    ''' IncludeUnpaid False only the paid ones go.
    ''' </summary>
    Public Sub RemoveBeforeDateUnscheduledPayments(ByVal BeforeDate As Date, ByRef NumberRemoved As Integer, ByVal IncludeUnpaid As Boolean)
        Dim tBefore As String = (New C_DateProperties).SortDateString(BeforeDate)
        NumberRemoved = moUnscheduledPayments.RemoveAll(Function(x As C_Unscheduled_Payment) x.DueDateSortString < tBefore _
                                                           AndAlso (IncludeUnpaid OrElse x.HasDatePaid))
    End Sub

    ''' <summary>
    ''' The bill's ledger and its entries leave the ledgers file.
    ''' </summary>
    Public Sub RemoveLedger()

        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim oLedger As C_Ledger = oLedgers.ItemByParentKey(Me.Key)

        If oLedger Is Nothing Then Exit Sub
        oLedger.RemoveLedgerEntries()
        oLedgers.Remove(oLedger)
        oLedgers.Save()

    End Sub

    ''' <summary>
    ''' The unpaid unscheduled payments due from StartDate through EndDate as projected payments.
    ''' Each one's Key is the index of its unscheduled payment in this bill, which Pay Bills uses to
    ''' mark it paid.
    ''' </summary>
    Public Function UnscheduledPaymentsInDateRange(ByVal StartDate As C_Date, ByVal EndDate As C_Date) As C_Projection_Payments

        Dim oProjectionPayments As New C_Projection_Payments

        For iIndex As Integer = 0 To moUnscheduledPayments.Count - 1
            Dim oUnskedPayment As C_Unscheduled_Payment = moUnscheduledPayments(iIndex)
            If Not oUnskedPayment.HasDatePaid _
               AndAlso oUnskedPayment.DueDateSortString >= StartDate.SortDateString _
               AndAlso oUnskedPayment.DueDateSortString <= EndDate.SortDateString Then
                Dim oProjectionPayment As New C_Projection_Payment
                oProjectionPayment.Key = iIndex.ToString
                oProjectionPayment.Description = oUnskedPayment.Description
                oProjectionPayment.PaymentDate = oUnskedPayment.DueDate
                oProjectionPayment.PaymentAmount = oUnskedPayment.Amount
                oProjectionPayments.Items.Add(oProjectionPayment)
            End If
        Next

        Return oProjectionPayments

    End Function

#End Region

#Region " Properties "

    Public Property AccountNumber() As String
        Get
            Return mtAccountNumber
        End Get
        Set(ByVal value As String)
            mtAccountNumber = value
        End Set
    End Property

    ''' <summary>
    ''' An inactive bill is left out of the projection.
    ''' </summary>
    Public Property Active() As Boolean
        Get
            Return mbActive
        End Get
        Set(ByVal value As Boolean)
            mbActive = value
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

    <XmlIgnore()>
    Public ReadOnly Property AmountChangeCount() As Integer
        Get
            Return moAmountChanges.Count
        End Get
    End Property

    ''' <summary>
    ''' True when an amount change starts on the date.
    ''' </summary>
    Public ReadOnly Property AmountChangeExists(ByVal ChangeDate As Date) As Boolean
        Get
            Dim tSortDate As String = (New C_DateProperties).SortDateString(ChangeDate)
            Return moAmountChanges.Exists(Function(x As C_Amount_Change) x.LifeSpan.StartDateSortString = tSortDate)
        End Get
    End Property

    Public ReadOnly Property AmountChangeIndexOf(ByVal Key As String) As Integer
        Get
            Return moAmountChanges.FindIndex(Function(x As C_Amount_Change) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' An out-of-range index returns Nothing and is ignored on set. After a set the list is
    ''' re-sorted.
    ''' </summary>
    Public Property AmountChangeItem(ByVal Index As Integer) As C_Amount_Change
        Get
            Try
                Return moAmountChanges.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As C_Amount_Change)
            Try
                moAmountChanges.Item(Index) = value
                SortAmountChanges()
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The amount change starting on the date, given as a sort string or a date text; Nothing when
    ''' none does.
    ''' </summary>
    Public ReadOnly Property AmountChangeItemByDate(ByVal ChangeDate As String) As C_Amount_Change
        Get
            Dim tSortDate As String = ChangeDate
            If IsDate(ChangeDate) Then tSortDate = (New C_DateProperties).SortDateString(Convert.ToDateTime(ChangeDate))
            Return moAmountChanges.Find(Function(x As C_Amount_Change) x.LifeSpan.StartDateSortString = tSortDate)
        End Get
    End Property

    ''' <summary>
    ''' The same list as AmountChanges, left out of the XML so it is written once.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property AmountChangeItems() As List(Of C_Amount_Change)
        Get
            Return moAmountChanges
        End Get
    End Property

    <XmlElement(ElementName:="AmtChg")>
    Public Property AmountChanges() As List(Of C_Amount_Change)
        Get
            Return moAmountChanges
        End Get
        Set(ByVal value As List(Of C_Amount_Change))
            moAmountChanges = value
        End Set
    End Property

    Public Property Contact() As String
        Get
            Return mtContact
        End Get
        Set(ByVal value As String)
            mtContact = value
        End Set
    End Property

    ''' <summary>
    ''' The card that pays the bill when it is paid by credit card.
    ''' </summary>
    Public Property CreditCardKey() As String
        Get
            Return mtCreditCardKey
        End Get
        Set(ByVal value As String)
            mtCreditCardKey = value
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

    ''' <summary>
    ''' The keys of the holidays that are not workdays when a payment is moved off a weekend or
    ''' holiday.
    ''' </summary>
    <XmlElement(ElementName:="Hol")>
    Public Property Holidays() As List(Of String)
        Get
            Return moHolidays
        End Get
        Set(ByVal value As List(Of String))
            moHolidays = value
        End Set
    End Property

    <XmlElement(ElementName:="HwPd")>
    Public Property HowIsPaid() As M_Enums.HowPaid
        Get
            Return meHowPaid
        End Get
        Set(ByVal value As M_Enums.HowPaid)
            meHowPaid = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property IsLinkedToALedger() As Boolean
        Get
            Return mtLinkLedgerKey.Length > 0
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
    ''' Reads the ledgers file on every access; a bill without a ledger has a zero balance.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property LedgerBalance() As Decimal
        Get
            Dim oLedger As C_Ledger = New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(Me.Key)
            If oLedger Is Nothing Then Return 0D
            Return oLedger.CurrentBalance
        End Get
    End Property

    <XmlElement(ElementName:="LfSpn")>
    Public Property LifeSpan() As C_Lifespan
        Get
            Return moLifeSpan
        End Get
        Set(ByVal value As C_Lifespan)
            moLifeSpan = value
        End Set
    End Property

    ''' <summary>
    ''' The key of the saving or sinking fund whose ledger helps pay this bill.
    ''' </summary>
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
            Return meLinkLedgerType
        End Get
        Set(ByVal value As M_Enums.LedgerType)
            meLinkLedgerType = value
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

    <XmlIgnore()>
    Public Property MonthlyPattern() As C_MonthlyPattern
        Get
            Return TryCast(moPattern, C_MonthlyPattern)
        End Get
        Set(ByVal value As C_MonthlyPattern)
            moPattern = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal value As String)
            mtName = value
        End Set
    End Property

    Public Property NormalAmount() As Decimal
        Get
            Return mcNormalAmount
        End Get
        Set(ByVal value As Decimal)
            mcNormalAmount = value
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

    Public Property OnWeekend() As M_Enums.OnWeekendAction
        Get
            Return meOnWeekend
        End Get
        Set(ByVal value As M_Enums.OnWeekendAction)
            meOnWeekend = value
        End Set
    End Property

    Public Property OutgoCategoryKey() As String
        Get
            Return mtOutgoCategoryKey
        End Get
        Set(ByVal value As String)
            mtOutgoCategoryKey = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property PaidByCreditCard() As Boolean
        Get
            Return (meHowPaid = M_Enums.HowPaid.CreditCard OrElse meHowPaid = M_Enums.HowPaid.AutomaticCreditCard) _
                   AndAlso mtCreditCardKey.Length > 0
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

    <XmlElement("Weekly", GetType(C_WeeklyPattern)),
     XmlElement("Monthly", GetType(C_MonthlyPattern)),
     XmlElement("Yearly", GetType(C_YearlyPattern)),
     XmlElement("Blank", GetType(C_BlankPattern))>
    Public Property Pattern() As Object
        Get
            Return moPattern
        End Get
        Set(ByVal value As Object)
            moPattern = value
        End Set
    End Property

    ''' <summary>
    ''' Days before the due date that the payment is made.
    ''' </summary>
    Public Property PaymentLeadTime() As Decimal
        Get
            Return mcPaymentLeadTime
        End Get
        Set(ByVal value As Decimal)
            mcPaymentLeadTime = value
        End Set
    End Property

    Public Property ShowWhenNoPaymentsScheduled() As Boolean
        Get
            Return mbShowWhenNoPaymentsScheduled
        End Get
        Set(ByVal value As Boolean)
            mbShowWhenNoPaymentsScheduled = value
        End Set
    End Property

    Public Property Telephone() As String
        Get
            Return mtTelephone
        End Get
        Set(ByVal value As String)
            mtTelephone = value
        End Set
    End Property

    Public Property TypeOfPattern() As M_Enums.PatternType
        Get
            Return meTypeOfPattern
        End Get
        Set(ByVal value As M_Enums.PatternType)
            meTypeOfPattern = value
        End Set
    End Property

    ''' <summary>
    ''' An out-of-range index throws. A set does not re-sort by due date.
    ''' </summary>
    <XmlIgnore()>
    Public Property UnscheduledPayment(ByVal Index As Integer) As C_Unscheduled_Payment
        Get
            Return moUnscheduledPayments.Item(Index)
        End Get
        Set(ByVal value As C_Unscheduled_Payment)
            moUnscheduledPayments.Item(Index) = value
        End Set
    End Property

    <XmlElement(ElementName:="UnskedPmts")>
    Public Property UnscheduledPayments() As List(Of C_Unscheduled_Payment)
        Get
            Return moUnscheduledPayments
        End Get
        Set(ByVal value As List(Of C_Unscheduled_Payment))
            moUnscheduledPayments = value
        End Set
    End Property

    Public Property URL() As String
        Get
            Return mtURL
        End Get
        Set(ByVal value As String)
            mtURL = value
        End Set
    End Property

    <XmlIgnore()>
    Public Property WeeklyPattern() As C_WeeklyPattern
        Get
            Return TryCast(moPattern, C_WeeklyPattern)
        End Get
        Set(ByVal value As C_WeeklyPattern)
            moPattern = value
        End Set
    End Property

    <XmlIgnore()>
    Public Property YearlyPattern() As C_YearlyPattern
        Get
            Return TryCast(moPattern, C_YearlyPattern)
        End Get
        Set(ByVal value As C_YearlyPattern)
            moPattern = value
        End Set
    End Property

#End Region

#Region " Private "

    Private Sub SortAmountChanges()
        moAmountChanges.Sort(Function(x As C_Amount_Change, y As C_Amount_Change) x.LifeSpan.StartDateSortString.CompareTo(y.LifeSpan.StartDateSortString))
    End Sub

    Private Sub SortUnscheduledPayments()
        moUnscheduledPayments.Sort(Function(x As C_Unscheduled_Payment, y As C_Unscheduled_Payment) x.DueDateSortString.CompareTo(y.DueDateSortString))
    End Sub

#End Region

End Class
