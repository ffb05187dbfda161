''' <summary>
''' The bills paid with credit cards in the last Pay Bills run (gtApp_Pay_Bills_CC_Path), kept
''' until the credit card payments list has shown them.
''' </summary>
Public Class C_Pay_Bills_Credit_Cards

    Private moItems As New List(Of C_Pay_Bills_Credit_Card)
    Private mtCollectionPath As String = String.Empty
    ''' <summary>
    ''' Set when the file exists but cannot be deserialized; Save then returns at once, leaving that
    ''' file as it is instead of replacing it.
    ''' </summary>
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        ' A missing file is not an error: the list stays empty, and Save writes a file later only
        ' if items were added.
        If IO.File.Exists(CollectionPath) Then
            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moItems.GetType)
            Try
                moItems = oSerializer.Deserialize(oStreamReader)
            Catch ex As Exception
                mbLoadFailed = True
            End Try
            oStreamReader.Close()
            oStreamReader.Dispose()
        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_Pay_Bills_Credit_Card)
        moItems.Add(NewItem)
    End Sub

    Public Sub Clear()
        moItems.Clear()
    End Sub

    ''' <summary>
    ''' An empty list leaves no file.
    ''' </summary>
    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        ' Deleting before writing is what makes an empty list leave no file; File.Delete does
        ' nothing when the file is absent.
        IO.File.Delete(mtCollectionPath)

        If moItems.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moItems.GetType)
            oSerializer.Serialize(oStreamWriter, moItems)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' By card name, then due date, then bill name.
    ''' </summary>
    Public Sub Sort()
        moItems.Sort(Function(x, y)
                         ' Example: cards "visa" and "VISA" compare equal, so their bills are
                         ' ordered by due date, and two bills due the same day are ordered by bill
                         ' name.
                         Dim i As Integer = String.Compare(x.CardName, y.CardName, StringComparison.CurrentCultureIgnoreCase)
                         If i = 0 Then i = x.DueDate.CompareTo(y.DueDate)
                         If i = 0 Then i = String.Compare(x.BillName, y.BillName, StringComparison.CurrentCultureIgnoreCase)
                         Return i
                     End Function)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moItems.Count
        End Get
    End Property

    ''' <summary>
    ''' The live list is returned, so edits made through it are what Save writes.
    ''' </summary>
    Public ReadOnly Property Items() As List(Of C_Pay_Bills_Credit_Card)
        Get
            Return moItems
        End Get
    End Property

End Class
