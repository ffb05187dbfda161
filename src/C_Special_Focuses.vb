Imports System.Xml.Serialization


''' <summary>
''' Holds savings goals from one XML file. Each goal owns a ledger in the ledgers file. Add and the
''' removals change that file at once, while this collection reaches disk only through Save.
''' </summary>
Public Class C_Special_Focuses

#Region "DECLARATIONS"
    '===============================================================================
    '       CLASS:   SPECIAL FOCUSES
    '===============================================================================
    Private moSpecialFocuses As New List(Of C_Special_Focus)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

#End Region

#Region "NEW CLASS"

    Public Sub New(ByVal CollectionPath As String)

        'First set the collection path for this new instance.
        mtCollectionPath = CollectionPath

        'Check to see if this file exists.
        If System.IO.File.Exists(CollectionPath) Then
            'YES - Get the information in the file and load to the collection.
            Dim oStreamReader As New System.IO.StreamReader(CollectionPath)
            ' A file that cannot be read as this list leaves the collection empty. A later Save
            ' then leaves the file as it is.
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(moSpecialFocuses.GetType)
            Try
                moSpecialFocuses = oXmlSerializer.Deserialize(oStreamReader)
            Catch ex As Exception
                mbLoadFailed = True
            End Try
            oStreamReader.Close()
            oStreamReader.Dispose()
        End If

    End Sub

#End Region  'New Class

#Region "METHODS"

    ''' <summary>
    ''' The ledger is saved immediately, but the new goal is written only when Save is called.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_Special_Focus, ByVal CreateLedger As Boolean)

        'Add the item to this collection.

        'Set the item's "ListOrder".
        'The new item will be added to END of this list.
        NewItem.ListOrder = moSpecialFocuses.Count

        'Does an item with this item's key already exist?
        If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
            'YES - get a new, unique key.
            Dim oKey As New C_Key
            ' The key must be final before the ledger is created, because the ledger is tied to
            ' the goal by this key.
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop Until Me.ItemByKey(oKey.Key) Is Nothing
            'Add the new key.
            NewItem.Key = oKey.Key
        End If

        'Should we add a ledger for this new item?
        If CreateLedger Then
            'Yes - open the ledgers collection.
            Dim oLedgers As New C_Ledgers(M_Common.gtApp_Ledgers_Path)
            'Now add the new ledger.
            oLedgers.Add(M_Common.NewLedger(M_Enums.LedgerType.SpecialFocus, NewItem.Key))
            'Save the changes.
            oLedgers.Save()
        End If

        'Now add the item to the collection.
        moSpecialFocuses.Add(NewItem)

        'Sort the collection into List Order Sequence.
        SortIntoListOrderSequence()

    End Sub

    ''' <summary>
    ''' Key must exist. A missing key gives index -1, and the indexing throws, which is not caught
    ''' here. This does not re-sort, so call SortByListOrder afterwards.
    ''' </summary>
    Public Sub ChangeListOrderAndHidden(ByVal Key As String, _
                                        ByVal ListOrder As Integer, _
                                        ByVal Shown As String)
        '----------------------------------------------------------
        'Find the item based on this key value.
        '----------------------------------------------------------
        Dim iIndex As Integer = Me(Key)

        'Set BOTH the ListOrder & "Hidden" values.
        moSpecialFocuses(iIndex).ListOrder = ListOrder
        ' Only the exact text "Yes" shows the item. Any other value, including Nothing, hides it.
        If Shown = "Yes" Then
            moSpecialFocuses(iIndex).Shown = True

        Else
            moSpecialFocuses(iIndex).Shown = False

        End If

    End Sub

    Public Function DupName(ByVal Name As String) As Boolean
        ' Case-insensitive. Add does not call this, so duplicate names are kept unless callers
        ' check first.
        Return moSpecialFocuses.Exists(Function(x) x.Name.ToLower = Name.ToLower)
    End Function

    Public Sub RemoveByKey(ByVal Key As String)

        ' The ledger is removed and saved before the goal leaves the list. A missing key makes the
        ' indexing throw, and the catch turns the call into a no-op.
        Try
            'Get the position of THIS item.
            Dim iIndex As Integer = Me(Key)

            'Remove the ledger.
            moSpecialFocuses(iIndex).RemoveLedger()

            'Remove this item.
            moSpecialFocuses.RemoveAt(iIndex)

            'Update the ListOrder for the remaining items.
            UpdateListOrder()

        Catch ex As Exception
        End Try
    End Sub

    Public Function RemoveExpired(ByVal ThresholdDate As Date) As Integer
        'Purpose:  Remove all special focuses that expired BEFORE the ThresholdDate parameter
        '          AND have the current balance is zero (0).
        'Returns:  the count of removed focuses

        'Convert the date to a yyyyMMdd format.
        Dim oFocuses As New List(Of C_Special_Focus)
        Dim oDateMethods As New C_DateMethods
        ' The filter below compares stored strings. It orders dates correctly only while that form
        ' is fixed width with the year first.
        Dim tExpirationDate As String = oDateMethods(ThresholdDate)
        oDateMethods = Nothing

        'Get the list of focuses with "Reach By Dates" occurring BEFORE this threshold date.
        oFocuses = moSpecialFocuses.FindAll(Function(x) x.ReachByDateSortDate < tExpirationDate)

        'Limit this list to focuses with zero balances.
        oFocuses = oFocuses.FindAll(Function(y) y.LedgerBalance = 0)

        'For each (if any) focus...
        For Each oFocus In oFocuses

            'Remove the ledger.
            oFocus.RemoveLedger()

            'Remove the focus.
            moSpecialFocuses.Remove(oFocus)

            'Update this Set's list orders.
            UpdateListOrder()
        Next

        ' oFocuses is not changed inside the loop, so this is the number removed.
        Return oFocuses.Count

    End Function

    ''' <summary>
    ''' An empty collection leaves no file, which the constructor reads back as empty.
    ''' </summary>
    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        'Remove the file.
        System.IO.File.Delete(mtCollectionPath)

        'Now save the current serialization to the file.
        If moSpecialFocuses.Count > 0 Then
            Dim oStreamWriter As New System.IO.StreamWriter(mtCollectionPath)
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(moSpecialFocuses.GetType)
            oXmlSerializer.Serialize(oStreamWriter, moSpecialFocuses)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    Public Sub SortByListOrder()
        SortIntoListOrderSequence()
    End Sub


#End Region  'Methods

#Region "Properties"
    Public ReadOnly Property AllKeys() As List(Of String)
        '-------------------------------------------------------------------
        'Get the set of ALL the Keys for this Collection.
        '-------------------------------------------------------------------
        Get
            Dim tKeys As New List(Of String)

            'Add each item's Key to the collection.
            For Each oItem As C_Special_Focus In moSpecialFocuses
                tKeys.Add(oItem.Key)
            Next

            Return tKeys

        End Get


    End Property

    Public ReadOnly Property Count() As Integer
        '-------------------------------------------------------------------
        'Get the TOTAL number of items in this collection.
        '-------------------------------------------------------------------
        Get
            Return moSpecialFocuses.Count
        End Get
    End Property

    Public ReadOnly Property CountOfShown() As Integer
        '-------------------------------------------------------------------
        'Get the count of just those items that are SHOWN.
        '-------------------------------------------------------------------
        Get
            Return moSpecialFocuses.FindAll(Function(x) x.Shown).Count

        End Get
    End Property

    ''' <summary>
    ''' Returns -1 when no item has the key. This is the default property used by Me(Key).
    ''' </summary>
    Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer

        Get
            Try
                Return moSpecialFocuses.FindIndex(Function(x) x.Key = Key)
            Catch ex As Exception
                Return -1
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Index is the list position. It matches ListOrder only after sorting and renumbering.
    ''' </summary>
    Public Property Item(ByVal Index As Integer) As C_Special_Focus
        '-------------------------------------------------------------------
        'Get OR set an item's data based on its Index (ListOrder).
        '-------------------------------------------------------------------
        Get
            Try
                Return moSpecialFocuses.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Special_Focus)
            Try
                moSpecialFocuses.Item(Index) = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Special_Focus
        '-------------------------------------------------------------------
        'Get a specific item from this collection by its Key.
        '-------------------------------------------------------------------
        Get
            Try
                Return moSpecialFocuses.Find(Function(x) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Returns the live list, not a copy.
    ''' </summary>
    Public ReadOnly Property Items() As List(Of C_Special_Focus)
        '-------------------------------------------------------------------
        'Get the total set information.
        '-------------------------------------------------------------------
        Get
            Return moSpecialFocuses
        End Get
    End Property

    Public ReadOnly Property UnlinkedItems() As List(Of C_Special_Focus)
        '-----------------------------------------------------------------------------
        'Get the set of Focus items THAT ARE NOT ASSIGNED TO ANY BILL.
        '-----------------------------------------------------------------------------
        Get
            ' Loads the bills and credit card files on every call. A goal is included only when
            ' neither of them links its key.
            Dim oFocuses As New List(Of C_Special_Focus)
            Dim oBills As New C_Bills(M_Common.gtApp_Bills_Path)
            Dim oCreditCards As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)

            For Each oFocus In moSpecialFocuses

                'Is this Focus item already assigned to a BILL?
                '    OR
                'Is this Focus item already assigned to a CHARGE?
                If oBills.LedgerIsLinked(oFocus.Key) = False AndAlso oCreditCards.LedgerIsLinked(oFocus.Key) = False Then
                    'NO - add this item.
                    oFocuses.Add(oFocus)
                End If

            Next
            oBills = Nothing
            oCreditCards = Nothing
            Return oFocuses

        End Get
    End Property


#End Region  'Properties

#Region "Private Methods"
    Private Sub SortIntoListOrderSequence()
        ' List.Sort is not stable, so goals with equal ListOrder values may come out in either
        ' order.
        moSpecialFocuses.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))

    End Sub

    Private Sub UpdateListOrder()

        'Update the ListOrder for the remaining items.
        Dim iIndex As Integer = -1
        ' Renumbering keeps ListOrder at 0 to Count-1 in list order.
        For Each oFocus As C_Special_Focus In moSpecialFocuses
            iIndex += 1
            oFocus.ListOrder = iIndex
        Next


    End Sub

#End Region  'Private Methods
End Class
