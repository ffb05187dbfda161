''' <summary>
''' Holds one savings item: its amount, set-aside limit, funding and savings type, lifespan, the
''' income it is tied to, and two child lists. Amount changes are reordered by lifespan start date
''' whenever they are added or replaced through the sorting paths. Unscheduled payments are
''' reordered by due date whenever one is added. The ledger members reopen the ledgers file at
''' gtApp_Ledgers_Path on each call, find the ledger whose parent key is this item's Key, and change
''' or read it, saving the file where they change it. Short XML element names come from the
''' attributes on the serialized lists and lifespan.
''' </summary>
Public Class C_Saving

    ''' <summary>
    ''' Defaults to True; when False, GetNameWithStatus marks the item as not included.
    ''' </summary>
    Dim mbShown As Boolean = True
    Private mcAmount As Decimal = 0D
    Private mcSetAsideLimit As Decimal = 0D
    Private meFundedOn As M_Enums.FundedOn = M_Enums.FundedOn.First
    Private meTypeOfSavings As M_Enums.SavingsType = M_Enums.SavingsType.Fixed
    ''' <summary>
    ''' Ordered by DueDateSortString only through AddUnscheduledPayment; the indexed setter and the
    ''' list setter leave the order as they find it.
    ''' </summary>
    Private moUnscheduledPayments As New List(Of C_Unscheduled_Payment)
    Private miListOrder As Integer = 0
    ''' <summary>
    ''' SortAmountChanges rebuilds this list by matching keys, so each amount change key needs to be
    ''' unique within it.
    ''' </summary>
    Private moAmountChanges As New List(Of C_Amount_Change)
    Private moLifeSpan As New C_Lifespan
    ''' <summary>
    ''' Compared for equality by C_Savings when it finds the savings tied to an income.
    ''' </summary>
    Private mtIncomeKey As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtName As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    ''' <summary>
    ''' Always re-sorts, so the list stays in start-date order after each call.
    ''' </summary>
    Public Sub AddAmountChange(ByVal AmountChange As C_Amount_Change)
        moAmountChanges.Add(AmountChange)
        SortAmountChanges()
    End Sub
    ''' <summary>
    ''' Turns a spending-moneys change into an amount change that starts on its StartDate and has no
    ''' end date. Unless DoSort is True the new entry stays at the end until a later sorted add or
    ''' AmountChangeItem set reorders the list.
    ''' </summary>
    Public Sub AddAmountChange(ByVal AmountChange As C_Spending_Moneys_Change, Optional ByVal DoSort As Boolean = False)

        Dim oNewAmountChange As New C_Amount_Change

        oNewAmountChange.Description = AmountChange.Description
        ' The source key is reused as is, so it must not clash with a key already in the list.
        oNewAmountChange.Key = AmountChange.Key
        oNewAmountChange.Amount = AmountChange.NewAmount
        oNewAmountChange.LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, AmountChange.StartDate, 0, Nothing)
        moAmountChanges.Add(oNewAmountChange)
        If DoSort Then
            SortAmountChanges()
        End If

    End Sub
    ''' <summary>
    ''' List.Remove just returns False when the item is absent, so a missing item changes nothing.
    ''' </summary>
    Public Sub RemoveAmountChange(ByVal AmountChange As C_Amount_Change)
        Try
            moAmountChanges.Remove(AmountChange)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub RemoveAllAmountChanges()
        moAmountChanges.Clear()
    End Sub
    ''' <summary>
    ''' An out-of-range index is caught and ignored.
    ''' </summary>
    Public Sub RemoveAtAmountChange(ByVal Index As Integer)
        Try
            moAmountChanges.RemoveAt(Index)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' PaymentDate has to be in the same sort-string form as LifeSpan.StartDateSortString, and only
    ''' the first matching change is removed. If nothing matches, iIndex stays -1 and RemoveAt(-1)
    ''' throws to the caller, unlike the other remove methods here.
    ''' </summary>
    Public Sub RemoveByDateAmountChange(ByVal PaymentDate As String)

        Dim iIndex As Integer = -1

        For Each oItem As C_Amount_Change In moAmountChanges
            If oItem.LifeSpan.StartDateSortString = PaymentDate Then
                iIndex = moAmountChanges.IndexOf(oItem)
                Exit For
            End If
        Next

        moAmountChanges.RemoveAt(iIndex)

    End Sub

    ''' <summary>
    ''' For example, Name "Holiday" with Shown False gives "Holiday (Not included)"; with Shown True
    ''' the name comes back unchanged.
    ''' </summary>
    Public Function GetNameWithStatus() As String

        Dim tNameWithStatus As String = mtName

        If Not mbShown Then
            tNameWithStatus = tNameWithStatus + " (Not included)"
        End If

        Return tNameWithStatus

    End Function
    ''' <summary>
    ''' Loads every ledger from disk, edits the one for this item, writes it back at the same index
    ''' and saves the whole file, so each call costs a full read and write.
    ''' </summary>
    Public Sub AddLedgerEntry(ByVal NewEntry As C_Ledgers_Transaction)

        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim iIndex As Integer = oLedgers.IndexOfParent(Me.Key)
        Dim oLedger As C_Ledger = oLedgers.Item(iIndex)

        ' Sort strings compare in date order, so an entry older than the ledger's beginning
        ' balance pulls the beginning balance date back to the entry's date.
        If NewEntry.TransactionSortDate < oLedger.BeginningBalanceSortDate Then
            oLedger.BeginningBalanceDate = NewEntry.TransactionDate
        End If

        oLedger.AddTransaction(NewEntry)
        oLedgers.Items(iIndex) = oLedger
        oLedgers.Save()

    End Sub
    ''' <summary>
    ''' Clears the ledger's entries before removing the ledger itself, then saves the ledgers file.
    ''' </summary>
    Public Sub RemoveLedger()

        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim oLedger As C_Ledger = oLedgers.ItemByParentKey(Me.Key)

        oLedger.RemoveLedgerEntries()
        oLedgers.Remove(oLedger)
        oLedgers.Save()

    End Sub

    ''' <summary>
    ''' Sorting after each add keeps the list in DueDateSortString order.
    ''' </summary>
    Public Sub AddUnscheduledPayment(ByVal UnscheduledPayment As C_Unscheduled_Payment)

        moUnscheduledPayments.Add(UnscheduledPayment)
        SortUnscheduledPayments()

    End Sub
    Public Sub RemoveAllUnscheduledPayments()
        moUnscheduledPayments.Clear()
    End Sub
    Public Sub RemoveAtUnscheduledPayment(ByVal Index As Integer)
        Try
            moUnscheduledPayments.RemoveAt(Index)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub RemoveUnscheduledPayment(ByVal UnscheduledPayment As C_Unscheduled_Payment)

        Try
            moUnscheduledPayments.Remove(UnscheduledPayment)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns unpaid unscheduled payments whose due date lies between StartDate and EndDate, both
    ''' ends included. Payments with HasDatePaid are skipped. Each match is copied into a new
    ''' C_Projection_Payment carrying its description, due date and amount.
    ''' </summary>
    Public Function UnscheduledPaymentsInDateRange(ByVal StartDate As C_Date, ByVal EndDate As C_Date) As List(Of C_Projection_Payment)

        Dim oUnscheduledPayments As New List(Of C_Projection_Payment)
        Dim oUnscheduledPayment As New C_Projection_Payment

        For Each oUnskedPayment As C_Unscheduled_Payment In moUnscheduledPayments
            If Not oUnskedPayment.HasDatePaid Then
                If oUnskedPayment.DueDateSortString >= StartDate.SortDateString Then
                    If oUnskedPayment.DueDateSortString <= EndDate.SortDateString Then
                        oUnscheduledPayment = New C_Projection_Payment
                        oUnscheduledPayment.Description = oUnskedPayment.Description
                        oUnscheduledPayment.PaymentDate = oUnskedPayment.DueDate
                        oUnscheduledPayment.PaymentAmount = oUnskedPayment.Amount
                        oUnscheduledPayments.Add(oUnscheduledPayment)
                    End If
                End If
            End If
        Next

        Return oUnscheduledPayments

    End Function

    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set(ByVal Value As Decimal)
            mcAmount = Value
        End Set
    End Property

    Public ReadOnly Property AmountChangeCount() As Integer
        Get
            Return moAmountChanges.Count
        End Get
    End Property
    ''' <summary>
    ''' The date is turned into a sort string and matched exactly against each change's start, so
    ''' any time of day on NewDate is only kept if SortDate keeps it.
    ''' </summary>
    Public ReadOnly Property AmountChangeDateInUse(ByVal NewDate As Date) As Boolean
        Get

            Dim oDateMethods As New C_DateMethods
            Dim tSortDate As String = oDateMethods.SortDate(NewDate)

            AmountChangeDateInUse = False
            For Each oItem As C_Amount_Change In moAmountChanges
                If oItem.LifeSpan.StartDateSortString = tSortDate Then
                    Return True
                End If
            Next

        End Get
    End Property
    ''' <summary>
    ''' FindIndex returns -1 when no change has the key.
    ''' </summary>
    Public ReadOnly Property AmountChangeIndexOf(ByVal Key As String) As Integer
        Get
            Return moAmountChanges.FindIndex(Function(x As C_Amount_Change) x.Key = Key)
        End Get
    End Property
    ''' <summary>
    ''' The getter returns Nothing for a bad index. The setter replaces the entry, re-sorts the
    ''' list, and swallows any failure.
    ''' </summary>
    Public Property AmountChangeItem(ByVal Index As Integer) As C_Amount_Change
        Get
            Try
                Return moAmountChanges.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Amount_Change)
            Try
                moAmountChanges.Item(Index) = Value
                SortAmountChanges()
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public ReadOnly Property AmountChangeItemByKey(ByVal Key As String) As C_Amount_Change
        Get

            Try
                Return moAmountChanges.Find(Function(x As C_Amount_Change) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property
    ''' <summary>
    ''' Excluded from XML so the list is written once, under AmtChg through AmountChanges. It
    ''' returns the live list, so edits made through it skip the sorting.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property AmountChangeItems() As List(Of C_Amount_Change)
        Get
            Return moAmountChanges
        End Get
    End Property
    ''' <summary>
    ''' The deserializer fills the list through this setter, which replaces it without sorting.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="AmtChg")> _
    Public Property AmountChanges() As List(Of C_Amount_Change)
        Get
            Return moAmountChanges
        End Get
        Set(ByVal Value As List(Of C_Amount_Change))
            moAmountChanges = Value
        End Set
    End Property

    Public Property FundedOn() As M_Enums.FundedOn
        Get
            Return meFundedOn
        End Get
        Set(ByVal Value As M_Enums.FundedOn)
            meFundedOn = Value
        End Set
    End Property

    Public Property IncomeKey() As String
        Get
            Return mtIncomeKey
        End Get
        Set(ByVal Value As String)
            mtIncomeKey = Value
        End Set
    End Property

    Public ReadOnly Property IndexOfUnscheduledPayment(ByVal UnscheduledPayment As C_Unscheduled_Payment) As Integer
        Get
            Return moUnscheduledPayments.IndexOf(UnscheduledPayment)
        End Get
    End Property

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            mtKey = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the ledgers file on every access and returns the current balance of the ledger whose
    ''' parent key is this item's Key.
    ''' </summary>
    Public ReadOnly Property LedgerBalance() As Decimal
        Get
            Return New C_Ledgers(gtApp_Ledgers_Path).ItemByParentKey(Me.Key).CurrentBalance
        End Get
    End Property
    <System.Xml.Serialization.XmlElement(ElementName:="LfSpn")> _
    Public Property LifeSpan() As C_Lifespan
        Get
            Return moLifeSpan
        End Get
        Set(ByVal Value As C_Lifespan)
            moLifeSpan = Value
        End Set
    End Property

    Public Property ListOrder() As Integer
        Get
            Return miListOrder
        End Get
        Set(ByVal Value As Integer)
            miListOrder = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal Value As String)
            mtName = Value
        End Set
    End Property

    Public Property SetAsideLimit() As Decimal
        Get
            Return mcSetAsideLimit
        End Get
        Set(ByVal Value As Decimal)
            mcSetAsideLimit = Value
        End Set
    End Property

    Public Property Shown() As Boolean
        Get
            Return mbShown
        End Get
        Set(ByVal Value As Boolean)
            mbShown = Value
        End Set
    End Property
    Public Property TypeOfSavings() As M_Enums.SavingsType
        Get
            Return meTypeOfSavings
        End Get
        Set(ByVal Value As M_Enums.SavingsType)
            meTypeOfSavings = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike AmountChangeItem there is no catch, so a bad index throws, and the setter does not
    ''' re-sort.
    ''' </summary>
    Public Property UnscheduledPayment(ByVal Index As Integer) As C_Unscheduled_Payment
        Get
            Return moUnscheduledPayments.Item(Index)
        End Get
        Set(ByVal value As C_Unscheduled_Payment)
            moUnscheduledPayments.Item(Index) = value
        End Set
    End Property
    <System.Xml.Serialization.XmlElement(ElementName:="UnskedPmts")> _
    Public Property UnscheduledPayments() As List(Of C_Unscheduled_Payment)
        Get
            Return moUnscheduledPayments
        End Get
        Set(ByVal value As List(Of C_Unscheduled_Payment))
            moUnscheduledPayments = value
        End Set
    End Property
    ''' <summary>
    ''' Includes payments due on AfterDate itself. Paid payments are returned as well, unlike
    ''' UnscheduledPaymentsInDateRange.
    ''' </summary>
    Public ReadOnly Property UnscheduledPaymentsAfterDate(ByVal AfterDate As Date) As List(Of C_Unscheduled_Payment)
        Get

            Dim oDateMethods As New C_DateMethods
            Dim tAfterDate As String = oDateMethods.SortDate(AfterDate)

            Return moUnscheduledPayments.FindAll(Function(x As C_Unscheduled_Payment) x.DueDateSortString >= tAfterDate)

        End Get
    End Property
    Private Function LedgerPath() As String
        ' The path is the data folder, then "IncComp_", then the spaced-out Savings ledger type
        ' name, then "_", then Key, then ".xml".
        LedgerPath = gtApp_Data_Folder & "IncComp_" & M_Common.InsertSpacesInEnumName(M_Enums.LedgerType.Savings.ToString(), True, True) & "_" & Key & ".xml"
    End Function

    ''' <summary>
    ''' Builds parallel arrays of start sort strings and keys and sorts the keys by those dates with
    ''' C_String_Sort_ASC. It then rebuilds the list by looking each key up in a copy. For example,
    ''' A starting later and B starting earlier gives key order B, A. Lists of zero or one item are
    ''' left alone.
    ''' </summary>
    Private Sub SortAmountChanges()

        'Just move the keys around based on start date.
        If moAmountChanges.Count > 1 Then

            Dim tSortDates() As String = {}
            Dim tKeys() As String = {}
            Dim oLifespan As New C_Lifespan
            Dim oArrays As New C_Arrays

            For Each oAmountChange As C_Amount_Change In moAmountChanges
                oLifespan = oAmountChange.LifeSpan
                oArrays.AddStringToArray(tSortDates, oLifespan.StartDateSortString)
                oArrays.AddStringToArray(tKeys, oAmountChange.Key)
            Next
            oLifespan = Nothing
            oArrays = Nothing

            Dim oSortASC As New C_String_Sort_ASC
            oSortASC.Sort(tSortDates, tKeys, True)
            Dim moAmountChange_Temp As List(Of C_Amount_Change) = New List(Of C_Amount_Change)
            ' The copy is needed because the live list is cleared before it is rebuilt, and Find
            ' searches the copy.
            moAmountChange_Temp.AddRange(moAmountChanges)
            moAmountChanges.Clear()

            For ii As Integer = 0 To tKeys.GetUpperBound(0)
                Dim tKey As String = tKeys(ii)
                ' Find returns the first match, so if two changes shared a key, the first one
                ' would be added twice and the other would be dropped.
                moAmountChanges.Add(moAmountChange_Temp.Find(Function(x As C_Amount_Change) x.Key = tKey))
            Next

        End If

    End Sub
    Private Sub SortUnscheduledPayments()

        ' List.Sort is not stable, so payments with the same due date may change places with each
        ' other.
        moUnscheduledPayments.Sort(Function(ByVal x As C_Unscheduled_Payment, ByVal y As C_Unscheduled_Payment) x.DueDateSortString.CompareTo(y.DueDateSortString))

    End Sub

End Class
