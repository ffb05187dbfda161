''' <summary>
''' The rows of the net worth sheet, loaded from and saved to one XML file.
''' </summary>
Public Class C_BalanceSheetRows

    Private moRows As New List(Of C_BalanceSheetRow)
    Private mtCollectionPath As String = String.Empty
    ''' <summary>
    ''' Set when the file exists but cannot be read as a list of rows. Save then does nothing, so
    ''' the unreadable file stays on disk as it was.
    ''' </summary>
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then
            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moRows.GetType)
            Try
                moRows = CType(oSerializer.Deserialize(oStreamReader), List(Of C_BalanceSheetRow))
            Catch ex As Exception
                mbLoadFailed = True
            End Try
            ' The reader is closed here whether or not deserializing succeeded, because the Try
            ' has already caught any failure.
            oStreamReader.Close()
            oStreamReader.Dispose()
        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_BalanceSheetRow)

        ' On a clash, the key is incremented with C_Key, starting from the clashing key, until no
        ' row has it. The passed row's Key is changed, and the caller sees that change.
        If ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop Until ItemByKey(oKey.Key) Is Nothing
            NewItem.Key = oKey.Key
        End If
        moRows.Add(NewItem)

    End Sub

    Public Sub RemoveByKey(ByVal Key As String)
        ' Removes every row with that key; an unknown key removes nothing.
        moRows.RemoveAll(Function(x As C_BalanceSheetRow) x.Key = Key)
    End Sub

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        ' The old file is deleted first, so once the last row is removed no file is left and the
        ' next load starts with an empty list.
        IO.File.Delete(mtCollectionPath)

        If moRows.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moRows.GetType)
            oSerializer.Serialize(oStreamWriter, moRows)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            ' Returns -1 when no row has the key.
            Return moRows.FindIndex(Function(x As C_BalanceSheetRow) x.Key = Key)
        End Get
    End Property

    Public Property Item(ByVal Index As Integer) As C_BalanceSheetRow
        Get
            ' Index counts rows in stored order, not in the order of ItemsBySide.
            Return moRows.Item(Index)
        End Get
        Set(ByVal Value As C_BalanceSheetRow)
            moRows.Item(Index) = Value
        End Set
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_BalanceSheetRow
        Get
            Return moRows.Find(Function(x As C_BalanceSheetRow) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' The rows of one side, ordered by their group on that side and then by description, so the
    ''' sheet can close a group total whenever the group changes.
    ''' </summary>
    Public ReadOnly Property ItemsBySide(ByVal Side As M_Enums.BalanceSheetSide) As List(Of C_BalanceSheetRow)
        Get
            Dim oRows As List(Of C_BalanceSheetRow) = moRows.FindAll(Function(x As C_BalanceSheetRow) x.Side = Side)
            If Side = M_Enums.BalanceSheetSide.Assets Then
                ' For example, two rows of group 0 come out in description order, both ahead of
                ' any group 1 row.
                Return oRows.OrderBy(Function(x) CInt(x.AssetsGroup)).ThenBy(Function(x) x.Description).ToList()
            Else
                Return oRows.OrderBy(Function(x) CInt(x.LiabilitiesGroup)).ThenBy(Function(x) x.Description).ToList()
            End If
        End Get
    End Property

End Class
