''' <summary>
''' The credit cards of the open budget space, loaded from and saved to one XML file
''' (gtApp_Credit_Card_Path) and kept in ListOrder sequence.
''' </summary>
Public Class C_Credit_Cards

    Private moCreditCards As New List(Of C_Credit_Card)
    Private mtCollectionPath As String = String.Empty
    ''' <summary>
    ''' Set when the file exists but cannot be read as a card list. Save then does nothing, so the
    ''' unreadable file is neither deleted nor replaced by an empty list.
    ''' </summary>
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then

            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moCreditCards.GetType)

            Try
                ' Deserialize returns Object and is assigned without CType. A result of another
                ' type fails the conversion at run time, and the Catch turns that into a failed
                ' load.
                moCreditCards = oSerializer.Deserialize(oStreamReader)
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            ' The Catch swallows the error, so the reader is closed on both the success and the
            ' failure path.
            oStreamReader.Close()
            oStreamReader.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' The new card goes last in the list and gets its own credit card ledger.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_Credit_Card)

        ' The new card's order is the current count, so it sorts last. For example, three cards
        ' numbered 0 to 2 give the new card 3.
        NewItem.ListOrder = moCreditCards.Count
        If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop While Me.ItemByKey(oKey.Key) IsNot Nothing
            NewItem.Key = oKey.Key
        End If
        ' The ledger is made only after the key is final, so its parent key matches the stored
        ' card. The ledger file is written at once, while the card list reaches disk only through
        ' Save.
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        oLedgers.Add(NewLedger(M_Enums.LedgerType.CreditCard, NewItem.Key))
        oLedgers.Save()
        moCreditCards.Add(NewItem)
        SortIntoListOrderSequence()

    End Sub

    ''' <summary>
    ''' Only the exact text "Yes" includes the card. The list is not re-sorted.
    ''' </summary>
    Public Sub ChangeListOrderAndActive(ByVal Key As String, ByVal ListOrder As Integer, ByVal Active As String)

        ' An unknown key gives -1. Item(-1) on the list then throws, because nothing here catches
        ' it.
        Dim iIndex As Integer = IndexOf(Key)
        moCreditCards.Item(iIndex).ListOrder = ListOrder
        moCreditCards.Item(iIndex).Active = (Active = "Yes")

    End Sub

    Public Sub DeleteHoliday(ByVal HolidayKey As String)

        For Each oCard As C_Credit_Card In moCreditCards
            oCard.RemoveHoliday(HolidayKey)
        Next

    End Sub

    ''' <summary>
    ''' Moves one transaction from a card's activity file to another card's, where it becomes new
    ''' (not yet on a statement) activity.
    ''' </summary>
    Public Sub MoveTransaction(ByVal FromCardKey As String, ByVal TransactionKey As String, ByVal ToCardKey As String)

        ' ItemByKey returns Nothing for an unknown key. The transaction is removed from the first
        ' card before it is added to the second.
        Dim oFromCard As C_Credit_Card = ItemByKey(FromCardKey)
        Dim oToCard As C_Credit_Card = ItemByKey(ToCardKey)
        Dim oTransaction As C_Credit_Cards_Transaction = oFromCard.TransactionItem(TransactionKey)

        oFromCard.RemoveTransaction(TransactionKey)
        ' Clearing the statement key detaches the transaction from the old card's statement before
        ' it joins the new card.
        oTransaction.StatementKey = String.Empty
        oToCard.AddTransaction(oTransaction, True)

    End Sub

    ''' <summary>
    ''' The card's ledger and activity file go with it (RemoveLedger).
    ''' </summary>
    Public Sub RemoveAt(ByVal Index As Integer)

        ' Item returns Nothing for a bad index, so RemoveLedger throws. The Catch then swallows it
        ' and nothing is removed. After a removal, UpdateListOrder renumbers the cards; removing
        ' order 1 from 0, 1, 2 leaves 0, 1. Add's count-based order therefore still puts the next
        ' card last.
        Try
            Dim oCard As C_Credit_Card = Item(Index)
            oCard.RemoveLedger()
            moCreditCards.Remove(oCard)
            UpdateListOrder()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        ' Deleting a missing file does not throw. An empty list writes no file, and the
        ' constructor then finds no file and starts empty.
        IO.File.Delete(mtCollectionPath)

        If moCreditCards.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moCreditCards.GetType)
            oSerializer.Serialize(oStreamWriter, moCreditCards)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    Public Sub SortByListOrder()

        SortIntoListOrderSequence()

    End Sub

    Public ReadOnly Property AllKeys() As List(Of String)
        Get
            Return moCreditCards.ConvertAll(Function(x As C_Credit_Card) x.Key)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Return moCreditCards.Count
        End Get
    End Property
    ''' <summary>
    ''' Counts only the cards whose Active flag is True, which ChangeListOrderAndActive sets.
    ''' </summary>
    Public ReadOnly Property CountOfActive() As Integer
        Get
            Return moCreditCards.FindAll(Function(x As C_Credit_Card) x.Active).Count
        End Get
    End Property
    Public ReadOnly Property CountOfHoliday(ByVal HolidayKey As String) As Integer
        Get
            Return moCreditCards.FindAll(Function(x As C_Credit_Card) x.HolidayAssigned(HolidayKey)).Count
        End Get
    End Property
    ''' <summary>
    ''' True when any card's activity has a transaction in the outgo category.
    ''' </summary>
    Public ReadOnly Property ExistsInCharges(ByVal OutgoCategoryKey As String) As Boolean
        Get
            ' Each card's activity file is read fresh on every call, and the search stops at the
            ' first card with a match.
            For Each oCard As C_Credit_Card In moCreditCards
                If New C_Credit_Cards_Transactions(oCard.TransactionsFilePath).ItemsByOutgoCategory(OutgoCategoryKey).Count > 0 Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property
    Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Return moCreditCards.FindIndex(Function(x As C_Credit_Card) x.Key = Key)
        End Get
    End Property
    ''' <summary>
    ''' A bad index reads as Nothing, and a write to a bad index is ignored.
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As C_Credit_Card
        Get
            Try
                Return moCreditCards.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Credit_Card)
            Try
                moCreditCards.Item(Index) = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Credit_Card
        Get
            Return moCreditCards.Find(Function(x As C_Credit_Card) x.Key = Key)
        End Get
    End Property
    ''' <summary>
    ''' This returns the live list itself. Changes made through it show up in the collection and in
    ''' the next Save.
    ''' </summary>
    Public ReadOnly Property Items() As List(Of C_Credit_Card)
        Get
            Return moCreditCards
        End Get
    End Property
    ''' <summary>
    ''' Cards whose name starts with the letter, in either case.
    ''' </summary>
    Public ReadOnly Property ItemsByLetter(ByVal Letter As String) As List(Of C_Credit_Card)
        Get
            ' An empty Letter matches every card, since StartsWith with an empty string returns
            ' True.
            Return moCreditCards.FindAll(Function(x As C_Credit_Card) x.CardName.StartsWith(Letter, StringComparison.OrdinalIgnoreCase))
        End Get
    End Property
    Public ReadOnly Property ItemsByLoginID(ByVal LoginID As String) As List(Of C_Credit_Card)
        Get
            ' String.Equals accepts Nothing on either side, so an unset logon ID matches only
            ' another unset one.
            Return moCreditCards.FindAll(Function(x As C_Credit_Card) String.Equals(x.LogonID, LoginID, StringComparison.OrdinalIgnoreCase))
        End Get
    End Property
    ''' <summary>
    ''' True when a card is linked to the ledger; CardKey is then set to that card's key.
    ''' </summary>
    Public Function LedgerIsLinked(ByVal LedgerKey As String, Optional ByRef CardKey As String = "") As Boolean
        ' The first matching card wins. When nothing matches, CardKey is left as the caller passed
        ' it.
        Dim oCard As C_Credit_Card = moCreditCards.Find(Function(x As C_Credit_Card) x.LinkLedgerKey = LedgerKey)
        If oCard Is Nothing Then Return False
        CardKey = oCard.Key
        Return True
    End Function

    Private Sub SortIntoListOrderSequence()

        ' List.Sort is not stable. Cards that share a ListOrder, which ChangeListOrderAndActive
        ' can produce, may end up in any relative order.
        moCreditCards.Sort(Function(ByVal x As C_Credit_Card, ByVal y As C_Credit_Card) x.ListOrder.CompareTo(y.ListOrder))

    End Sub
    Private Sub UpdateListOrder()

        ' Numbers the cards 0, 1, 2 and so on in their current list position, closing the gap left
        ' by a removal.
        Dim iCount As Integer = -1
        For Each oItem As C_Credit_Card In moCreditCards
            iCount = iCount + 1
            oItem.ListOrder = iCount
        Next

    End Sub

End Class
