''' <summary>
''' The checking account's transaction register, loaded from and saved to one XML file per budget
''' space and kept in entry date order.
''' </summary>
Public Class C_Transaction_Register_Entries

    Private moEntries As New List(Of C_Transaction_Register_Entry)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then

            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moEntries.GetType)

            Try
                moEntries = oSerializer.Deserialize(oStreamReader)
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oStreamReader.Close()
            oStreamReader.Dispose()

        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_Transaction_Register_Entry)
        moEntries.Add(NewItem)
        ' OrderBy keeps entries of the same date in the order they were added.
        moEntries = moEntries.OrderBy(Function(x) x.EntryDate.Date).ToList()
    End Sub
    ''' <summary>
    ''' Removes the cleared entries dated before ThresholdDate and returns how many went.
    ''' Outstanding entries stay whatever their date.
    ''' </summary>
    Public Function RemoveByDate(ByVal ThresholdDate As Date) As Integer
        Return moEntries.RemoveAll(Function(x) x.DateClearedSortDate.Length > 0 AndAlso x.EntryDate.Date < ThresholdDate.Date)
    End Function
    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moEntries.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moEntries.GetType)
            oSerializer.Serialize(oStreamWriter, moEntries)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The position of the entry with this Key, or -1.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Key As String) As Integer
        Get
            Return moEntries.FindIndex(Function(x) x.Key = Key)
        End Get
    End Property
    Default Public Property Item(ByVal Index As Integer) As C_Transaction_Register_Entry
        Get
            Try
                Return moEntries.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As C_Transaction_Register_Entry)
            Try
                moEntries.Item(Index) = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public ReadOnly Property Items() As List(Of C_Transaction_Register_Entry)
        Get
            Return moEntries
        End Get
    End Property
    ''' <summary>
    ''' The distinct statement dates the entries cleared on, newest first, as short dates.
    ''' </summary>
    Public ReadOnly Property StatementDatesDescending() As List(Of String)
        Get
            Dim oDateMethods As New C_DateMethods
            Dim tSortDates As List(Of String) = moEntries.Where(Function(x) x.StatementDateSortDate.Length > 0).Select(Function(x) x.StatementDateSortDate).Distinct().OrderByDescending(Function(x) x).ToList()
            Return tSortDates.Select(Function(x) oDateMethods.BuildDate(x).ToShortDateString).ToList()
        End Get
    End Property
    Public ReadOnly Property UnclearedItems() As List(Of C_Transaction_Register_Entry)
        Get
            Return moEntries.FindAll(Function(x) x.DateClearedSortDate.Length <= 0)
        End Get
    End Property

End Class
