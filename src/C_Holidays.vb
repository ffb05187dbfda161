''' <summary>
''' The holidays of the open budget space, loaded from and saved to the holidays file
''' (gtApp_Holiday_Events_Path) and kept in ListOrder sequence.
''' </summary>
Public Class C_Holidays

    Private moHolidays As New List(Of C_Holiday)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)
        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then
            Dim oRead As New IO.StreamReader(CollectionPath)
            Dim xmsSer As New Xml.Serialization.XmlSerializer(moHolidays.GetType)

            ' An unreadable file leaves the list empty.
            Try
                moHolidays = CType(xmsSer.Deserialize(oRead), List(Of C_Holiday))
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oRead.Close()
            oRead.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The new holiday goes last. A key already in use is replaced by the next free one.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_Holiday)

        NewItem.ListOrder = moHolidays.Count

        If Me.Item(NewItem.Key) >= 0 Then
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop While Me.Item(oKey.Key) >= 0
            NewItem.Key = oKey.Key
        End If

        moHolidays.Add(NewItem)
        SortByListOrder()

    End Sub

    Public Function DupName(ByVal Name As String) As Boolean
        Return moHolidays.Exists(Function(x) x.Name.ToLower = Name.ToLower)
    End Function

    Public Sub RemoveByKey(ByVal Key As String)
        ' An unknown key removes nothing.
        Dim iIndex As Integer = Me.Item(Key)
        If iIndex >= 0 Then moHolidays.RemoveAt(iIndex)
    End Sub

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moHolidays.Count > 0 Then
            Dim oWrite As New IO.StreamWriter(mtCollectionPath)
            Dim xmsSer As New Xml.Serialization.XmlSerializer(moHolidays.GetType)

            xmsSer.Serialize(oWrite, moHolidays)
            oWrite.Close()
            oWrite.Dispose()
        End If

    End Sub

    Public Sub SortByListOrder()
        moHolidays.Sort(Function(x, y) x.ListOrder.CompareTo(y.ListOrder))
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moHolidays.Count
        End Get
    End Property

    ''' <summary>
    ''' Holidays("key") gives the position of that key, or -1 when no holiday has it.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Key As String) As Integer
        Get
            Return moHolidays.FindIndex(Function(x) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' An index out of range reads as Nothing and writes nothing.
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As C_Holiday
        Get
            If Index < 0 OrElse Index >= moHolidays.Count Then Return Nothing
            Return moHolidays.Item(Index)
        End Get
        Set(ByVal value As C_Holiday)
            If Index >= 0 AndAlso Index < moHolidays.Count Then moHolidays.Item(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' The stored list itself, so changes made through it change the collection.
    ''' </summary>
    Public ReadOnly Property Items() As List(Of C_Holiday)
        Get
            Return moHolidays
        End Get
    End Property

End Class
