''' <summary>
''' The spending money records of a budget space, loaded from and saved to one XML file. The
''' program uses only the first record.
''' </summary>
Public Class C_Spending_Moneys

    Private moSpendingMoneys As New List(Of C_Spending_Money)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        ' With no file the list starts empty and the load counts as successful.
        If IO.File.Exists(CollectionPath) Then
            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moSpendingMoneys.GetType)
            Try
                moSpendingMoneys = CType(oSerializer.Deserialize(oStreamReader), List(Of C_Spending_Money))
            Catch ex As Exception
                ' A file that fails to deserialize leaves the list empty and blocks Save, so the
                ' unread file is not overwritten.
                mbLoadFailed = True
            End Try
            ' The reader is closed on both paths because the catch above swallows the error.
            oStreamReader.Close()
            oStreamReader.Dispose()
        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_Spending_Money)
        moSpendingMoneys.Add(NewItem)
    End Sub

    Public Sub Clear()
        moSpendingMoneys.Clear()
    End Sub

    ''' <summary>
    ''' Empties the collection and removes its file.
    ''' </summary>
    Public Sub Delete()
        moSpendingMoneys.Clear()
        ' Delete does not check the load flag, and File.Delete raises no error when the file is
        ' already gone.
        IO.File.Delete(mtCollectionPath)
    End Sub

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        ' The old file is removed first, so an empty collection leaves no file and the next load
        ' starts empty.
        IO.File.Delete(mtCollectionPath)

        If moSpendingMoneys.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moSpendingMoneys.GetType)
            oSerializer.Serialize(oStreamWriter, moSpendingMoneys)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moSpendingMoneys.Count
        End Get
    End Property

    Default Public Property Item(ByVal Index As Integer) As C_Spending_Money
        Get
            ' An index out of range throws.
            Return moSpendingMoneys.Item(Index)
        End Get
        Set(ByVal Value As C_Spending_Money)
            moSpendingMoneys.Item(Index) = Value
        End Set
    End Property

End Class
