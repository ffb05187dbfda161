''' <summary>
''' The net worth history, loaded from and saved to one XML file and kept in date order.
''' </summary>
Public Class C_BalanceSheetUpdates

    Private moUpdates As New List(Of C_BalanceSheetUpdate)
    Private mtCollectionPath As String = String.Empty
    ''' <summary>
    ''' As in the rows collection, a failed load makes Save do nothing, so the file on disk is kept.
    ''' </summary>
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then
            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moUpdates.GetType)
            Try
                moUpdates = CType(oSerializer.Deserialize(oStreamReader), List(Of C_BalanceSheetUpdate))
            Catch ex As Exception
                mbLoadFailed = True
            End Try
            oStreamReader.Close()
            oStreamReader.Dispose()
        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_BalanceSheetUpdate)

        ' Duplicate keys are moved on by C_Key.IncrementKey until unused, as the rows collection
        ' does.
        If moUpdates.Exists(Function(x As C_BalanceSheetUpdate) x.Key = NewItem.Key) Then
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop While moUpdates.Exists(Function(x As C_BalanceSheetUpdate) x.Key = oKey.Key)
            NewItem.Key = oKey.Key
        End If
        ' After the add, the whole list is re-sorted by date string, so entries with an empty date
        ' string come first.
        moUpdates.Add(NewItem)
        ' OrderBy is stable, so entries of one day stay in the order they were added.
        Dim oSorted As List(Of C_BalanceSheetUpdate) = moUpdates.OrderBy(Function(x) x.UpdateDateSortDate).ToList()
        ' The list is refilled in place, so a list already returned by Items shows the new order.
        moUpdates.Clear()
        moUpdates.AddRange(oSorted)

    End Sub

    Public Sub Clear()
        ' Empties memory only; a later Save then deletes the file and writes none.
        moUpdates.Clear()
    End Sub

    Public Sub RemoveByKey(ByVal Key As String)
        moUpdates.RemoveAll(Function(x As C_BalanceSheetUpdate) x.Key = Key)
    End Sub

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moUpdates.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moUpdates.GetType)
            oSerializer.Serialize(oStreamWriter, moUpdates)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    Public ReadOnly Property Items() As List(Of C_BalanceSheetUpdate)
        Get
            ' This is the live list: items added through it skip the key check and the sorting
            ' that Add does.
            Return moUpdates
        End Get
    End Property

End Class
