''' <summary>
''' The budget spaces, loaded from and saved to the data set file (gtApp_Data_Set_Path) in the
''' common folder. Key "1" is the Primary budget space.
''' </summary>
Public Class C_DataSets

    Private moDataSets As New List(Of C_DataSet)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)
        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then
            Dim oRead As New IO.StreamReader(CollectionPath)
            Dim xmsSer As New Xml.Serialization.XmlSerializer(moDataSets.GetType)

            ' An unreadable file leaves the list empty.
            Try
                moDataSets = CType(xmsSer.Deserialize(oRead), List(Of C_DataSet))
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oRead.Close()
            oRead.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' With UniqueKey True, a key already in use is replaced by the next free one.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_DataSet, ByVal UniqueKey As Boolean)

        If UniqueKey AndAlso ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop While ItemByKey(oKey.Key) IsNot Nothing
            NewItem.Key = oKey.Key
        End If

        moDataSets.Add(NewItem)

    End Sub

    ''' <summary>
    ''' True when FolderPath is the folder of a budget space or any folder below one.
    ''' </summary>
    Public Function ADataSetPath(ByVal FolderPath As String) As Boolean
        Dim tPath As String = FolderPath.TrimEnd("\"c, "/"c).ToLower

        Return moDataSets.Exists(Function(x)
                                     Dim tDS As String = x.Path.TrimEnd("\"c, "/"c).ToLower
                                     Return tDS.Length > 0 AndAlso (tPath = tDS OrElse tPath.StartsWith(tDS & "\") OrElse tPath.StartsWith(tDS & "/"))
                                 End Function)
    End Function

    Public Function DupName(ByVal Name As String) As Boolean
        Return moDataSets.Exists(Function(x) x.Name.ToLower = Name.ToLower)
    End Function

    Public Sub RemoveByKey(ByVal Key As String)
        ' An unknown key removes nothing.
        Dim iIndex As Integer = Me.Item(Key)
        If iIndex >= 0 Then moDataSets.RemoveAt(iIndex)
    End Sub

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moDataSets.Count > 0 Then
            Dim oWrite As New IO.StreamWriter(mtCollectionPath)
            Dim xmsSer As New Xml.Serialization.XmlSerializer(moDataSets.GetType)

            xmsSer.Serialize(oWrite, moDataSets)
            oWrite.Close()
            oWrite.Dispose()
        End If

    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moDataSets.Count
        End Get
    End Property

    ''' <summary>
    ''' DataSets("key") gives the position of that key, or -1 when no budget space has it.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Key As String) As Integer
        Get
            Return moDataSets.FindIndex(Function(x) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' An index out of range reads as Nothing and writes nothing.
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As C_DataSet
        Get
            If Index < 0 OrElse Index >= moDataSets.Count Then Return Nothing
            Return moDataSets.Item(Index)
        End Get
        Set(ByVal value As C_DataSet)
            If Index >= 0 AndAlso Index < moDataSets.Count Then moDataSets.Item(Index) = value
        End Set
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_DataSet
        Get
            Return moDataSets.Find(Function(x) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' The stored list itself, so changes made through it change the collection.
    ''' </summary>
    Public ReadOnly Property Items() As List(Of C_DataSet)
        Get
            Return moDataSets
        End Get
    End Property

    ''' <summary>
    ''' The budget spaces whose name starts with Letter, ignoring case.
    ''' </summary>
    Public ReadOnly Property ItemsByLetter(ByVal Letter As String) As List(Of C_DataSet)
        Get
            Return moDataSets.FindAll(Function(x) x.Name.ToLower.StartsWith(Letter.ToLower))
        End Get
    End Property

End Class
