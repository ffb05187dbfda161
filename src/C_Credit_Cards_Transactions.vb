Imports System.Xml.Serialization


''' <summary>
''' Holds credit card transactions loaded from one XML file at CollectionPath. Changes stay in
''' memory until Save is called.
''' </summary>
Public Class C_Credit_Cards_Transactions

#Region "DECLARATIONS"
    '===============================================================================
    '          CLASS:  CREDIT CARDS TRANSACTIONS  (COLLECTION OF TRANSACTIONS)
    '===============================================================================
    Private moCreditCardTransactions As New List(Of C_Credit_Cards_Transaction)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

#End Region

#Region "NEW CLASS"

    Public Sub New(ByVal CollectionPath As String)
        '-----------------------------------------------------------------------------
        'Get the set of credit card transactions.
        '-----------------------------------------------------------------------------
        mtCollectionPath = CollectionPath

        'Does the file exist?
        If System.IO.File.Exists(CollectionPath) Then
            'Yes - deserialize it.
            Dim oStreamReader As New System.IO.StreamReader(CollectionPath)
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(moCreditCardTransactions.GetType)
            ' If the file cannot be read as this list, the exception is dropped and the collection
            ' stays empty. A later Save then leaves the file as it is.
            Try
                moCreditCardTransactions = oXmlSerializer.Deserialize(oStreamReader)
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            'Close and Dispose.
            oStreamReader.Close()
            oStreamReader.Dispose()
        End If

    End Sub

#End Region

#Region "METHODS"

    ''' <summary>
    ''' Keys must be unique within this collection. A clashing key is replaced, so callers should
    ''' read NewItem.Key back after adding.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_Credit_Cards_Transaction, Optional ByVal DoSort As Boolean = True)

        'Add the item to this collection.

        'Set the item's "ListOrder".
        'The new transaction will be added to END of this list.
        'NOTE:  Its "SortDate" may change this - but at least the value is set.
        NewItem.ListOrder = moCreditCardTransactions.Count

        'Does an item with this item's key already exist?
        If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
            'YES - get a new, unique key.
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            ' Repeats until the generated key is unused in this collection.
            Do
                oKey.IncrementKey()
            Loop Until Me.ItemByKey(oKey.Key) Is Nothing
            'Add the new key.
            NewItem.Key = oKey.Key
        End If

        'Now add the item to the collection.
        moCreditCardTransactions.Add(NewItem)

        'Should we sort?
        If DoSort = True Then
            ' When DoSort is False, the new item stays at the end until SortItems is called.
            SortTransactions()
        End If

        Return

    End Sub

    Public Sub Clear()
        moCreditCardTransactions.Clear()
    End Sub

    Public Sub RemoveByKey(ByVal Key As String)
        Try
            ' A missing key gives index -1, and RemoveAt(-1) throws. The catch turns that into a
            ' silent no-op and leaves ListOrder untouched.
            moCreditCardTransactions.RemoveAt(Me.IndexOf(Key))
            UpdateListOrder()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub RemoveNew()
        '-------------------------------------------------------------------
        'Remove all NEW transactions.
        '-------------------------------------------------------------------
        Dim oTransactions As New List(Of C_Credit_Cards_Transaction)
        ' Matches are collected first because removing from the list while enumerating it would
        ' throw. An item whose StatementKey is Nothing also matches, since VB string equality
        ' treats Nothing as "".
        oTransactions = moCreditCardTransactions.FindAll(Function(x) x.StatementKey = "")

        'Remove them from the set.
        For Each oTransaction In oTransactions
            moCreditCardTransactions.Remove(oTransaction)
        Next
        UpdateListOrder()

    End Sub

    Public Sub RemoveStatement(ByVal StatementKey As String)
        '-------------------------------------------------------------------
        'Remove all the transactions for this StatementKey.
        '-------------------------------------------------------------------
        Dim oTransactions As New List(Of C_Credit_Cards_Transaction)

        oTransactions = moCreditCardTransactions.FindAll(Function(x) x.StatementKey = StatementKey)

        'Remove them from the set.
        For Each oTransaction In oTransactions
            moCreditCardTransactions.Remove(oTransaction)
        Next
        UpdateListOrder()

    End Sub

    ''' <summary>
    ''' An empty collection leaves no file at all, which the constructor reads back as an empty
    ''' collection. File.Delete does not throw when the file is absent.
    ''' </summary>
    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        'Remove the file.
        System.IO.File.Delete(mtCollectionPath)

        'Now save the current serialization to the file.
        If moCreditCardTransactions.Count > 0 Then
            Dim oStreamWriter As New System.IO.StreamWriter(mtCollectionPath)
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(moCreditCardTransactions.GetType)
            oXmlSerializer.Serialize(oStreamWriter, moCreditCardTransactions)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    Public Sub SortItems()
        SortTransactions()

    End Sub


    ''' <summary>
    ''' Does not re-sort, so call SortItems afterwards for the new value to take effect. An
    ''' out-of-range Index is ignored.
    ''' </summary>
    Public Sub ChangeListOrder(ByVal Index As Integer, ByVal NewListOrder As Integer)
        Try
            moCreditCardTransactions(Index).ListOrder = NewListOrder

        Catch ex As Exception

        End Try
    End Sub

#End Region  'Methods

#Region "PROPERTIES"

    Public ReadOnly Property Count() As Integer
        Get
            Return moCreditCardTransactions.Count
        End Get
    End Property

    ''' <summary>
    ''' Returns -1 when no item has the key. This is the default property, so Me(Key) calls it.
    ''' </summary>
    Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer

        Get
            Try
                Return moCreditCardTransactions.FindIndex(Function(x) x.Key = Key)
            Catch ex As Exception
                Return -1
            End Try

        End Get
    End Property

    Public ReadOnly Property NewItems() As List(Of C_Credit_Cards_Transaction)
        '-------------------------------------------------------------------
        'Retrieve the set of NEW transactions that are waiting to be
        'posted to a StatementKey.
        '-------------------------------------------------------------------
        Get
            Return moCreditCardTransactions.FindAll(Function(x) x.StatementKey = "")
        End Get
    End Property

    ''' <summary>
    ''' An out-of-range Index returns Nothing instead of throwing, and a set with one is ignored.
    ''' </summary>
    Public Property Item(ByVal Index As Integer) As C_Credit_Cards_Transaction
        '-------------------------------------------------------------------
        'Get a specific item from this collection by its "Index" (= position
        'within this collection's List("T") collection (not its Key).
        '-------------------------------------------------------------------
        Get
            Try
                Return moCreditCardTransactions.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Credit_Cards_Transaction)
            Try
                moCreditCardTransactions.Item(Index) = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Credit_Cards_Transaction
        '-------------------------------------------------------------------
        'Get a specific item from this collection by its Key.
        '-------------------------------------------------------------------
        Get
            Try
                Return moCreditCardTransactions.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Returns the live list, not a copy. Changes made through it are kept and written by Save.
    ''' </summary>
    Public ReadOnly Property Items() As List(Of C_Credit_Cards_Transaction)
        '-------------------------------------------------------------------
        'Get the list of information.
        '-------------------------------------------------------------------
        Get
            Return moCreditCardTransactions
        End Get
    End Property

    Public ReadOnly Property ItemsByDescription(ByVal Description As String) As List(Of C_Credit_Cards_Transaction)
        Get
            ' Case-insensitive substring match. An empty Description matches every item.
            Return moCreditCardTransactions.FindAll(Function(x) x.Description.ToLower.Contains(Description.ToLower))

        End Get

    End Property

    Public ReadOnly Property ItemsByOutgoCategory(ByVal OutgoCategoryKey As String) As List(Of C_Credit_Cards_Transaction)
        Get
            Return moCreditCardTransactions.FindAll(Function(x) x.OutgoCategoryKey = OutgoCategoryKey)

        End Get

    End Property

    Public ReadOnly Property StatementItems(ByVal StatementKey As String) As List(Of C_Credit_Cards_Transaction)
        Get
            Return moCreditCardTransactions.FindAll(Function(x) x.StatementKey = StatementKey)

        End Get

    End Property

#End Region

#Region "Private Methods"
    Private Sub SortTransactions()
        moCreditCardTransactions.Sort(AddressOf Me.TransactionComparer)

    End Sub
    ''' <summary>
    ''' List.Sort is not stable, so ListOrder breaks date ties. Two items on the same date with
    ''' ListOrder 3 and 7 always sort 3 first.
    ''' </summary>
    Private Function TransactionComparer(ByVal x As C_Credit_Cards_Transaction, ByVal y As C_Credit_Cards_Transaction) As Integer
        'Compares C_Credit_Cards_Transaction objects by their SortDate property
        'AND by the Listorder property
        '   Used in List.Sort()
        Dim iReturn As Integer = x.TransactionSortDate.CompareTo(y.TransactionSortDate)
        If iReturn = 0 Then
            'dates are the same
            'sort by ListOrder
            iReturn = x.ListOrder.CompareTo(y.ListOrder)
        End If

        Return iReturn

    End Function

    ''' <summary>
    ''' Renumbers by current position. After the middle of three items is removed, the remaining two
    ''' get 0 and 1.
    ''' </summary>
    Private Sub UpdateListOrder()

        'Update the ListOrder for the remaining items.
        Dim iIndex As Integer = -1
        For Each oTransaction As C_Credit_Cards_Transaction In moCreditCardTransactions
            iIndex += 1
            oTransaction.ListOrder = iIndex
        Next


    End Sub

#End Region  'Methods

End Class
