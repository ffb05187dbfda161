''' <summary>
''' Keeps outgo categories in a list that is loaded from and saved to an XML file with
''' XmlSerializer. Each category carries a Key and a ListOrder. Add and RemoveByKey keep ListOrder
''' values running in list order, and lookups go by key or by position. The interest and fees keys
''' are never stored; ItemByKey answers them with objects built on demand, which also stops Add from
''' giving those keys to stored categories. A failed load blocks Save, so the file is not rewritten.
''' </summary>
Public Class C_Outgo_Categorys

    Private moOutgoCategories As New List(Of C_Outgo_Category)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    ' Credit Card interst and fees are added when loading the outgo categories
    Private mtInterestKey As String = "0"   ' cannot have both interest and fees be "0"
    Private mtFeesKey As String = "1"

    Public Sub New(ByVal CollectionPath As String)
        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then
            Dim oRead As New System.IO.StreamReader(CollectionPath)
            Dim xmsSer As New System.Xml.Serialization.XmlSerializer(moOutgoCategories.GetType)

            Try
                ' On failure the assignment never happens, so the list stays empty and
                ' mbLoadFailed is set.
                moOutgoCategories = CType(xmsSer.Deserialize(oRead), List(Of C_Outgo_Category))
            Catch ex As Exception
                mbLoadFailed = True

            End Try

            oRead.Close()
            oRead.Dispose()

        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_Outgo_Category)

        ' Using Count as ListOrder places the new item last: with orders 0, 1 and 2 stored, it
        ' gets 3.
        NewItem.ListOrder = moOutgoCategories.Count

        ' ItemByKey also matches the interest and fees keys, so a new item keyed "0" or "1" is
        ' rekeyed as if those keys were taken.
        If ItemByKey(NewItem.Key) IsNot Nothing Then
            ' Dup Key - get new unique one
            Dim loKey As New C_Key
            loKey.PreviousKey = NewItem.Key
            Do
                loKey.IncrementKey()
            Loop Until ItemByKey(loKey.Key) Is Nothing
            ' Now we have a unique key
            NewItem.Key = loKey.Key
        End If

        moOutgoCategories.Add(NewItem)

        SortIntoListOrderSequence()

    End Sub

    Public Function DupName(ByVal Name As String) As Boolean
        ' The comparison is case-insensitive via ToLower, so "Rent" and "rent" count as
        ' duplicates.
        Return moOutgoCategories.Exists(Function(x) x.Name.ToLower = Name.ToLower)
    End Function

    Public Sub RemoveByKey(ByVal Key As String)
        ' If Key not found; do squat
        Try
            ' An unknown key gives IndexOf -1, and RemoveAt(-1) throws; the empty Catch swallows
            ' it, so nothing is removed or renumbered.
            moOutgoCategories.RemoveAt(Me.IndexOf(Key))
            ' Renumbering closes the gap: orders 0, 1 and 2 with the middle one removed become 0
            ' and 1.
            UpdateListOrder()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        ' Deletes file contents
        IO.File.Delete(mtCollectionPath)

        ' File.Delete does not throw when the file is missing. An empty collection leaves no file,
        ' which the constructor reads back as an empty list.
        If moOutgoCategories.Count > 0 Then

            Dim oWrite As New System.IO.StreamWriter(mtCollectionPath)
            Dim xmsSer As New System.Xml.Serialization.XmlSerializer(moOutgoCategories.GetType())

            xmsSer.Serialize(oWrite, moOutgoCategories)
            oWrite.Close()
            oWrite.Dispose()

        End If

    End Sub

    Public Sub SortByListOrder()
        moOutgoCategories.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))
    End Sub

    Public Sub UpdateListOrder(ByVal Index As Integer, ByVal NewListOrder As Integer)
        ' Allows this user called routine not to have to handle out of range
        Try
            ' The list is not re-sorted here; SortByListOrder brings positions into line with the
            ' new orders. A bad index is ignored.
            moOutgoCategories.Item(Index).ListOrder = NewListOrder
        Catch ex As Exception

        End Try
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return moOutgoCategories.Count
        End Get
    End Property

    Public ReadOnly Property FeesKey As String
        Get
            Return mtFeesKey
        End Get
    End Property

    ''' <summary>
    ''' As the Default property, it lets a caller write collection(key) to get a position.
    ''' </summary>
    Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            ' Returns -1 if not found
            Try
                Return moOutgoCategories.FindIndex(Function(x) x.Key = Key)
            Catch ex As Exception
                Return -1
            End Try
        End Get
    End Property

    Public ReadOnly Property InterestKey As String
        Get
            Return mtInterestKey
        End Get
    End Property

    Public Property Item(ByVal Index As Integer) As C_Outgo_Category
        Get
            Try
                Return moOutgoCategories.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(value As C_Outgo_Category)
            Try
                moOutgoCategories.Item(Index) = value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Outgo_Category
        Get

            Select Case Key
                Case mtInterestKey
                    ' Interest and fees get ListOrder Count and Count + 1, placing them after
                    ' every stored item. A new object is built on each call, and nothing is added
                    ' to the list.
                    ItemByKey = HardcodedCategory(moOutgoCategories.Count, mtInterestKey, "Credit Card Interest")
                Case mtFeesKey
                    ItemByKey = HardcodedCategory(moOutgoCategories.Count + 1, mtFeesKey, "Credit Card Fees")
                Case Else
                    Try
                        Return moOutgoCategories.Find(Function(x) x.Key = Key)
                    Catch ex As Exception
                        Return Nothing
                    End Try
            End Select

        End Get
    End Property

    Public ReadOnly Property Items As List(Of C_Outgo_Category)
        Get
            ' The live list is returned, so changes made through it bypass the ListOrder upkeep
            ' done by Add and RemoveByKey.
            Return moOutgoCategories
        End Get
    End Property

    Public ReadOnly Property ItemsSorted As List(Of C_Outgo_Category)
        Get
            ' This is a copy of the stored list, so the sort by name leaves the collection's order alone.
            Dim loSortedList As New List(Of C_Outgo_Category)(moOutgoCategories)

            loSortedList.Sort(Function(x, y) x.Name.CompareTo(y.Name))

            Return loSortedList
        End Get
    End Property

    Private Function HardcodedCategory(ByVal ListOrder As Integer, ByVal Key As String, ByVal Name As String) As C_Outgo_Category
        Return New C_Outgo_Category With {.ListOrder = ListOrder,
                                          .Key = Key,
                                          .Name = Name}
    End Function

    Private Sub SortIntoListOrderSequence()
        moOutgoCategories.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))
    End Sub

    Private Sub UpdateListOrder()
        Dim liListOrder As Integer = -1

        For Each loCat As C_Outgo_Category In moOutgoCategories
            liListOrder += 1
            loCat.ListOrder = liListOrder
        Next

    End Sub

End Class
