''' <summary>
''' The transactions of one ledger, loaded from and saved to the ledger's own XML file and kept
''' in date order (entries of the same date stay in the order they were added).
''' </summary>
Public Class C_Ledgers_Transactions

    Private moTransactions As New List(Of C_Ledgers_Transaction)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then

            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moTransactions.GetType)

            Try
                moTransactions = oSerializer.Deserialize(oStreamReader)
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oStreamReader.Close()
            oStreamReader.Dispose()

        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_Ledgers_Transaction)
        moTransactions.Add(NewItem)
        SortByDate()
    End Sub
    ''' <summary>
    ''' Removes the entries dated before ThresholdDate and returns them.
    ''' </summary>
    Public Function RemoveBeforeDate(ByVal ThresholdDate As Date) As List(Of C_Ledgers_Transaction)
        Dim oDateMethods As New C_DateMethods
        Dim tThreshold As String = oDateMethods(ThresholdDate)
        Dim oRemoved As List(Of C_Ledgers_Transaction) = moTransactions.FindAll(Function(x) x.TransactionSortDate < tThreshold)
        moTransactions.RemoveAll(Function(x) x.TransactionSortDate < tThreshold)
        Return oRemoved
    End Function
    ''' <summary>
    ''' An empty list deletes the file.
    ''' </summary>
    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moTransactions.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moTransactions.GetType)
            oSerializer.Serialize(oStreamWriter, moTransactions)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    Public ReadOnly Property Items() As List(Of C_Ledgers_Transaction)
        Get
            Return moTransactions
        End Get
    End Property
    ''' <summary>
    ''' The entries dated within the last Days days, today included. Example: 30 on 31 March
    ''' gives the entries from 1 March on.
    ''' </summary>
    Public ReadOnly Property ItemsInDayRange(ByVal Days As Integer) As List(Of C_Ledgers_Transaction)
        Get
            Dim oDateMethods As New C_DateMethods
            Dim tFirstDate As String = oDateMethods(Now.Date.AddDays(-Days))
            Return moTransactions.FindAll(Function(x) x.TransactionSortDate >= tFirstDate)
        End Get
    End Property

    Private Sub SortByDate()
        ' OrderBy keeps entries of the same date in the order they were added.
        moTransactions = moTransactions.OrderBy(Function(x) x.TransactionSortDate).ToList()
    End Sub

End Class
