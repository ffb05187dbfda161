''' <summary>
''' The auto-fill texts kept in one XML file of the open budget space: the memos file
''' (gtApp_Memos_Path) or the descriptions file (gtApp_Descriptions_Path).
''' </summary>
Public Class C_Memos

    Private moMemos As New List(Of C_Memo)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)
        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then
            Dim oRead As New IO.StreamReader(CollectionPath)
            Dim xmsSer As New Xml.Serialization.XmlSerializer(moMemos.GetType)

            ' An unreadable file leaves the list empty.
            Try
                moMemos = CType(xmsSer.Deserialize(oRead), List(Of C_Memo))
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oRead.Close()
            oRead.Dispose()
        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_Memo)
        moMemos.Add(NewItem)
    End Sub

    ''' <summary>
    ''' True when the memo is already in the list, ignoring case.
    ''' </summary>
    Public Function DupMemo(ByVal Memo As String) As Boolean
        Return moMemos.Exists(Function(x) x.Memo.ToLower = Memo.ToLower)
    End Function

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moMemos.Count > 0 Then
            Dim oWrite As New IO.StreamWriter(mtCollectionPath)
            Dim xmsSer As New Xml.Serialization.XmlSerializer(moMemos.GetType)

            xmsSer.Serialize(oWrite, moMemos)
            oWrite.Close()
            oWrite.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The memos as a list for a text box's auto-complete.
    ''' </summary>
    Public ReadOnly Property AutoCompleteCollection() As AutoCompleteStringCollection
        Get
            Dim oColl As New AutoCompleteStringCollection
            For Each oMemo As C_Memo In moMemos
                oColl.Add(oMemo.Memo)
            Next
            Return oColl
        End Get
    End Property

    ''' <summary>
    ''' The stored list itself, so changes made through it change the collection.
    ''' </summary>
    Public ReadOnly Property Items() As List(Of C_Memo)
        Get
            Return moMemos
        End Get
    End Property

End Class
