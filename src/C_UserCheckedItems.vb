''' <summary>
''' The remembered pay-bills rows, loaded from and saved to one XML file per budget space.
''' </summary>
Public Class C_UserCheckedItems

    Private moItems As New List(Of C_UserCheckedItem)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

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

    Public Sub Add(ByVal NewItem As C_UserCheckedItem)
        moItems.Add(NewItem)
    End Sub
    Public Sub Clear()
        moItems.Clear()
    End Sub
    ''' <summary>
    ''' True when a row of this projection group paying this object is remembered.
    ''' </summary>
    Public Function Exists(ByVal ProjectionGrp As M_Enums.ProjectionGroup, ByVal ObjectKey As String) As Boolean
        Return moItems.Exists(Function(x) x.ProjectionGrp = ProjectionGrp AndAlso x.ObjectKey = ObjectKey)
    End Function
    ''' <summary>
    ''' An empty list deletes the file.
    ''' </summary>
    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moItems.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moItems.GetType)
            oSerializer.Serialize(oStreamWriter, moItems)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    Public ReadOnly Property ItemByObjectKey(ByVal ObjectKey As String) As C_UserCheckedItem
        Get
            Return moItems.Find(Function(x) x.ObjectKey = ObjectKey)
        End Get
    End Property

End Class
