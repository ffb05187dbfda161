''' <summary>
''' The rows of the debt-to-income page, loaded from and saved to one XML file.
''' </summary>
Public Class C_DTIRatios

    ''' <summary>
    ''' On a successful load the deserialized list replaces this empty one.
    ''' </summary>
    Private moItems As New List(Of C_DTIRatio)
    Private mtCollectionPath As String = String.Empty
    ''' <summary>
    ''' When the load fails, Save does nothing, so a file that could not be read is never
    ''' overwritten.
    ''' </summary>
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        ' A missing file leaves the list empty, and the load-failed flag stays False, so Save can
        ' later write the file.
        If IO.File.Exists(CollectionPath) Then
            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moItems.GetType)
            Try
                moItems = CType(oSerializer.Deserialize(oStreamReader), List(Of C_DTIRatio))
            Catch ex As Exception
                mbLoadFailed = True
            End Try
            ' The catch swallows the error, so the reader is closed on both the success path and
            ' the failure path.
            oStreamReader.Close()
            oStreamReader.Dispose()
        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_DTIRatio)

        ' On a duplicate, the loop starts from the existing key and calls IncrementKey until
        ' ItemByKey finds no match. The caller's object is changed to the new key.
        If ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop Until ItemByKey(oKey.Key) Is Nothing
            NewItem.Key = oKey.Key
        End If
        moItems.Add(NewItem)

    End Sub

    Public Sub RemoveByKey(ByVal Key As String)
        ' Removes every row with this key; an unknown key removes nothing.
        moItems.RemoveAll(Function(x As C_DTIRatio) x.Key = Key)
    End Sub

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        ' The file is deleted first, so an empty list leaves no file behind and the next load
        ' starts empty.
        IO.File.Delete(mtCollectionPath)

        If moItems.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moItems.GetType)
            oSerializer.Serialize(oStreamWriter, moItems)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    Public ReadOnly Property BillItems() As List(Of C_DTIRatio)
        Get
            ' FindAll builds a new list, so adding or removing here does not change the
            ' collection, but edits to the rows do.
            Return moItems.FindAll(Function(x As C_DTIRatio) x.Side = M_Enums.DTISide.Bill)
        End Get
    End Property

    Public ReadOnly Property IncomeItems() As List(Of C_DTIRatio)
        Get
            Return moItems.FindAll(Function(x As C_DTIRatio) x.Side = M_Enums.DTISide.Income)
        End Get
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_DTIRatio
        Get
            ' Returns Nothing when no row has the key, and Add relies on that.
            Return moItems.Find(Function(x As C_DTIRatio) x.Key = Key)
        End Get
    End Property

End Class
