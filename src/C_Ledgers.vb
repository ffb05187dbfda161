''' <summary>
''' The ledgers of one budget space, loaded from and saved to the ledgers XML file. Save also
''' writes the transactions of every ledger that changed since it was read.
''' </summary>
Public Class C_Ledgers

    ''' <summary>
    ''' The list starts empty, so a missing file gives an empty collection, and a file that fails to
    ''' deserialize leaves it empty too.
    ''' </summary>
    Private moLedgers As New List(Of C_Ledger)
    Private mtCollectionPath As String = String.Empty
    ''' <summary>
    ''' Set only when the file exists but cannot be read; Save then leaves that file as it is
    ''' instead of overwriting it with an empty or partial list.
    ''' </summary>
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then

            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moLedgers.GetType)

            Try
                moLedgers = oSerializer.Deserialize(oStreamReader)
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oStreamReader.Close()
            oStreamReader.Dispose()

        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_Ledger)
        moLedgers.Add(NewItem)
    End Sub
    Public Sub Remove(ByVal Ledger As C_Ledger)
        moLedgers.Remove(Ledger)
    End Sub
    Public Sub Save()

        ' Each ledger's transactions are saved before the load-failed check, so they are written
        ' even when the ledger list itself is not.
        For Each oLedger As C_Ledger In moLedgers
            oLedger.SaveTransactions()
        Next

        If mbLoadFailed Then Exit Sub
        ' The old file is deleted first, so an empty collection is stored as no file at all, which
        ' the constructor reads back as an empty list.
        IO.File.Delete(mtCollectionPath)

        If moLedgers.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moLedgers.GetType)
            oSerializer.Serialize(oStreamWriter, moLedgers)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The position of the ledger with this Key, or -1.
    ''' </summary>
    Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Return moLedgers.FindIndex(Function(x As C_Ledger) x.Key = Key)
        End Get
    End Property
    ''' <summary>
    ''' The position of the ledger whose ParentKey is ParentKey, or -1.
    ''' </summary>
    Public ReadOnly Property IndexOfParent(ByVal ParentKey As String) As Integer
        Get
            ' When several ledgers share a parent key, the first one in list order is the one
            ' found.
            Return moLedgers.FindIndex(Function(x As C_Ledger) x.ParentKey = ParentKey)
        End Get
    End Property
    ''' <summary>
    ''' An index outside the list reads as Nothing, and a write to one is silently dropped.
    ''' </summary>
    Public Property Item(ByVal Index As Integer) As C_Ledger
        Get
            Try
                Return moLedgers.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Ledger)
            Try
                moLedgers.Item(Index) = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Returns Nothing when no ledger has the key.
    ''' </summary>
    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Ledger
        Get
            Return moLedgers.Find(Function(x As C_Ledger) x.Key = Key)
        End Get
    End Property
    Public ReadOnly Property ItemByParentKey(ByVal ParentKey As String) As C_Ledger
        Get
            Return moLedgers.Find(Function(x As C_Ledger) x.ParentKey = ParentKey)
        End Get
    End Property
    Public ReadOnly Property Items() As List(Of C_Ledger)
        Get
            ' This is the stored list itself, so changes made through it are what Save writes.
            Return moLedgers
        End Get
    End Property
    Public ReadOnly Property ItemsByType(ByVal TypeOfLedger As M_Enums.LedgerType) As List(Of C_Ledger)
        Get
            ' FindAll builds a new list, so adding to it or removing from it leaves the collection
            ' unchanged, although the ledgers in it are the same objects.
            Return moLedgers.FindAll(Function(x As C_Ledger) x.TypeOfLedger = TypeOfLedger)
        End Get
    End Property

End Class
