''' <summary>
''' Keeps the collection of savings items in an XML file whose path is given to the constructor, and
''' keeps the items in ListOrder sequence. Add gives a new item the next order number, picks a free
''' key when its key is already used, and can create a matching ledger in the ledgers file. The
''' remove methods also delete the item's ledger and then renumber ListOrder from zero. Changes stay
''' in memory until Save, and Save does nothing once loading has failed. Lookups by index or key
''' catch errors and return Nothing or -1 instead of throwing.
''' </summary>
Public Class C_Savings

    Private moSavings As New List(Of C_Saving)
    Private mtCollectionPath As String = String.Empty
    ''' <summary>
    ''' Set only by the constructor and never cleared afterwards.
    ''' </summary>
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        ' A missing file leaves the list empty, and a later Save creates the file.
        If IO.File.Exists(CollectionPath) Then

            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moSavings.GetType)

            Try
                ' An unreadable file leaves the list empty without an error. A later Save then
                ' leaves the file as it is.
                moSavings = oSerializer.Deserialize(oStreamReader)
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oStreamReader.Close()
            oStreamReader.Dispose()

        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_Saving, ByVal CreateLedger As Boolean)

        ' Uses the current count, so with orders 0, 1 and 2 the new item gets 3 and sorts last.
        NewItem.ListOrder = moSavings.Count
        ' When the key is taken, C_Key starts from it and increments until ItemByKey finds no item
        ' with the new key.
        If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop While Me.ItemByKey(oKey.Key) IsNot Nothing
            NewItem.Key = oKey.Key
        End If
        ' The ledger is created under the final key, so the ledger lookups in C_Saving find it.
        ' The ledgers file is saved here, but this collection is not saved until Save is called.
        If CreateLedger Then
            Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
            oLedgers.Add(NewLedger(M_Enums.LedgerType.Savings, NewItem.Key))
            oLedgers.Save()
        End If
        moSavings.Add(NewItem)
        SortIntoListOrderSequence()

    End Sub
    ''' <summary>
    ''' Only the exact string "Yes" makes the item shown. The list is not re-sorted here;
    ''' SortByListOrder does that. An unknown key gives index -1, and Item(-1) throws.
    ''' </summary>
    Public Sub ChangeListOrderAndHidden(ByVal Key As String, ByVal ListOrder As Integer, ByVal Shown As String)

        Dim iIndex As Integer = IndexOf(Key)
        moSavings.Item(iIndex).ListOrder = ListOrder
        If Shown = "Yes" Then
            moSavings.Item(iIndex).Shown = True
        Else
            moSavings.Item(iIndex).Shown = False
        End If

    End Sub
    Public Function DupName(ByVal Name As String) As Boolean

        ' Both sides are lower-cased, so "Car" and "car" count as duplicates.
        Return moSavings.Exists(Function(x As C_Saving) x.Name.ToLower = Name.ToLower)
    End Function
    ''' <summary>
    ''' The ledger is removed before the item and the remaining items are renumbered. Any exception,
    ''' such as a bad index giving Nothing, is swallowed.
    ''' </summary>
    Public Sub RemoveAt(ByVal Index As Integer)

        Try
            Dim oSaving As C_Saving = Item(Index)
            oSaving.RemoveLedger()
            moSavings.Remove(oSaving)
            UpdateListOrder()
        Catch ex As Exception

        End Try

    End Sub
    Public Sub RemoveByKey(ByVal Key As String)

        Try
            Dim oSaving As C_Saving = ItemByKey(Key)
            oSaving.RemoveLedger()
            moSavings.Remove(oSaving)
            UpdateListOrder()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The old file is deleted first, so an empty collection leaves no file on disk. File.Delete
    ''' does not throw when the file is absent.
    ''' </summary>
    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moSavings.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moSavings.GetType)
            oSerializer.Serialize(oStreamWriter, moSavings)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub
    Public Sub SortByListOrder()

        SortIntoListOrderSequence()

    End Sub
    ''' <summary>
    ''' Sets the order number only; it neither re-sorts nor renumbers the other items.
    ''' </summary>
    Public Sub ChangeListOrder(ByVal Index As Integer, ByVal NewListOrder As Integer)

        Try
            moSavings.Item(Index).ListOrder = NewListOrder
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' As the default property, indexing the collection with an income key returns whether any
    ''' saving is tied to that income.
    ''' </summary>
    Default Public ReadOnly Property AnySavingsTiedToIncome(ByVal IncomeKey As String) As Boolean
        Get

            AnySavingsTiedToIncome = False

            For Each oSaving As C_Saving In moSavings
                If oSaving.IncomeKey = IncomeKey Then
                    Return True
                End If
            Next

        End Get
    End Property
    Public ReadOnly Property AllKeys() As List(Of String)
        Get

            Dim oSavingsKeys As New List(Of String)

            For Each oSaving As C_Saving In moSavings
                oSavingsKeys.Add(oSaving.Key)
            Next

            Return oSavingsKeys

        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Return moSavings.Count
        End Get
    End Property
    Public ReadOnly Property CountOfShown() As Integer
        Get
            Return moSavings.FindAll(Function(x As C_Saving) x.Shown).Count
        End Get
    End Property
    Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Try
                Return moSavings.FindIndex(Function(x As C_Saving) x.Key = Key)
            Catch ex As Exception
                Return -1
            End Try
        End Get
    End Property
    Public Property Item(ByVal Index As Integer) As C_Saving
        Get
            Try
                Return moSavings.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Saving)
            Try
                moSavings.Item(Index) = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Saving
        Get
            Try
                Return moSavings.Find(Function(x As C_Saving) x.Key = Key)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Returns the live list, so changes made through it skip ListOrder handling.
    ''' </summary>
    Public ReadOnly Property Items() As List(Of C_Saving)
        Get
            Return moSavings
        End Get
    End Property

    Public ReadOnly Property SavingsTiedToIncome(ByVal IncomeKey As String) As List(Of C_Saving)
        Get
            Return moSavings.FindAll(Function(x As C_Saving) x.IncomeKey = IncomeKey)
        End Get
    End Property
    ''' <summary>
    ''' Adds up the Amount of every saving tied to the income. For example, amounts 5 and 10 give
    ''' 15.
    ''' </summary>
    Public ReadOnly Property TotalIncomeSavingPercent(ByVal IncomeKey As String) As Decimal
        Get

            TotalIncomeSavingPercent = 0D

            Dim oSavings As List(Of C_Saving) = SavingsTiedToIncome(IncomeKey)
            For Each oSaving As C_Saving In oSavings
                TotalIncomeSavingPercent = TotalIncomeSavingPercent + oSaving.Amount
            Next

        End Get
    End Property

    ''' <summary>
    ''' Loads the bills and credit card files on each access and keeps only the savings whose key is
    ''' linked to neither.
    ''' </summary>
    Public ReadOnly Property UnlinkedItems() As List(Of C_Saving)
        Get

            Dim oSavings As New List(Of C_Saving)
            Dim oBills As New C_Bills(gtApp_Bills_Path)
            Dim oCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)

            For Each oSaving As C_Saving In moSavings
                If Not oBills.LedgerIsLinked(oSaving.Key) Then
                    If Not oCreditCards.LedgerIsLinked(oSaving.Key) Then
                        oSavings.Add(oSaving)
                    End If
                End If
            Next
            oBills = Nothing
            oCreditCards = Nothing

            Return oSavings

        End Get
    End Property
    Private Sub SortIntoListOrderSequence()

        ' List.Sort is not stable, so items sharing a ListOrder may swap places.
        moSavings.Sort(Function(ByVal x As C_Saving, ByVal y As C_Saving) x.ListOrder.CompareTo(y.ListOrder))

    End Sub
    ''' <summary>
    ''' Renumbers the items in their current order, so orders 0, 2 and 3 left after a removal become
    ''' 0, 1 and 2.
    ''' </summary>
    Private Sub UpdateListOrder()

        Dim iCount As Integer = -1
        For Each oItem As C_Saving In moSavings
            iCount = iCount + 1
            oItem.ListOrder = iCount
        Next

    End Sub

End Class
