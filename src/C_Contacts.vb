''' <summary>
''' The contacts and calculator links, loaded from and saved to the contacts file
''' (gtApp_Contacts_Path), kept in name order.
''' </summary>
Public Class C_Contacts

    Private moContacts As New List(Of C_Contact)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)
        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then
            Dim oRead As New IO.StreamReader(CollectionPath)
            Dim xmsSer As New Xml.Serialization.XmlSerializer(moContacts.GetType)

            ' An unreadable file leaves the list empty.
            Try
                moContacts = CType(xmsSer.Deserialize(oRead), List(Of C_Contact))
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oRead.Close()
            oRead.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' A key already in use is replaced by the next free one, so the caller reads the stored key
    ''' back from NewItem.Key.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_Contact)

        If ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop While ItemByKey(oKey.Key) IsNot Nothing
            NewItem.Key = oKey.Key
        End If

        moContacts.Add(NewItem)
        Sort()

    End Sub

    Public Sub RemoveByKey(ByVal Key As String)
        ' An unknown key removes nothing.
        Dim iIndex As Integer = Me.Item(Key)
        If iIndex >= 0 Then moContacts.RemoveAt(iIndex)
    End Sub

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moContacts.Count > 0 Then
            Dim oWrite As New IO.StreamWriter(mtCollectionPath)
            Dim xmsSer As New Xml.Serialization.XmlSerializer(moContacts.GetType)

            xmsSer.Serialize(oWrite, moContacts)
            oWrite.Close()
            oWrite.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Puts the list in name order, ignoring case.
    ''' </summary>
    Public Sub Sort()
        moContacts.Sort(Function(x, y) String.Compare(x.Name, y.Name, True))
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moContacts.Count
        End Get
    End Property

    ''' <summary>
    ''' Contacts("key") gives the position of that key, or -1 when nothing has it.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Key As String) As Integer
        Get
            Return moContacts.FindIndex(Function(x) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' An index out of range reads as Nothing and writes nothing.
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As C_Contact
        Get
            If Index < 0 OrElse Index >= moContacts.Count Then Return Nothing
            Return moContacts.Item(Index)
        End Get
        Set(ByVal value As C_Contact)
            If Index >= 0 AndAlso Index < moContacts.Count Then moContacts.Item(Index) = value
        End Set
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Contact
        Get
            Return moContacts.Find(Function(x) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' Contacts True gives the contacts, False the calculator links.
    ''' </summary>
    Public ReadOnly Property Items(Optional ByVal Contacts As Boolean = True) As List(Of C_Contact)
        Get
            Return moContacts.FindAll(Function(x) (x.Type <> ContactType.CalculatorLink) = Contacts)
        End Get
    End Property

    ''' <summary>
    ''' The contacts whose name starts with Letter, ignoring case.
    ''' </summary>
    Public ReadOnly Property ItemsByLetter(ByVal Letter As String) As List(Of C_Contact)
        Get
            Return Items(True).FindAll(Function(x) x.Name.ToLower.StartsWith(Letter.ToLower))
        End Get
    End Property

    ''' <summary>
    ''' The contacts with this logon ID, ignoring case.
    ''' </summary>
    Public ReadOnly Property ItemsByLoginID(ByVal LoginID As String) As List(Of C_Contact)
        Get
            Return Items(True).FindAll(Function(x) x.LogonID.ToLower = LoginID.ToLower)
        End Get
    End Property

    Public ReadOnly Property ItemsFav() As List(Of C_Contact)
        Get
            Return Items(True).FindAll(Function(x) x.Favorite)
        End Get
    End Property

    Public ReadOnly Property ItemsNonFav() As List(Of C_Contact)
        Get
            Return Items(True).FindAll(Function(x) Not x.Favorite)
        End Get
    End Property

End Class
