''' <summary>
''' The payments of one bills-paid period, loaded from and saved to that period's payments file.
''' </summary>
Public Class C_Payments

    Private moPayments As New List(Of C_Payment)
    Private mtCollectionPath As String = String.Empty

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then

            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moPayments.GetType)

            Try
                moPayments = CType(oSerializer.Deserialize(oStreamReader), List(Of C_Payment))
            Catch ex As Exception
            End Try

            oStreamReader.Close()
            oStreamReader.Dispose()

        End If

    End Sub

    Public Sub Add(ByVal NewItem As C_Payment)
        moPayments.Add(NewItem)
    End Sub

    ''' <summary>
    ''' The file is written even when empty, so a period whose bills were paid keeps its file.
    ''' </summary>
    Public Sub Save()

        Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
        Dim oSerializer As New Xml.Serialization.XmlSerializer(moPayments.GetType)
        oSerializer.Serialize(oStreamWriter, moPayments)
        oStreamWriter.Close()
        oStreamWriter.Dispose()

    End Sub

    ''' <summary>
    ''' Orders the payments by projection group, then due date, then name.
    ''' </summary>
    Public Sub Sort()
        moPayments = moPayments.OrderBy(Function(x) CInt(x.ProjGroup)).ThenBy(Function(x) x.DueDateSortDate).ThenBy(Function(x) x.Name).ToList()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moPayments.Count
        End Get
    End Property

    ''' <summary>
    ''' The position of the payment with the key, or -1.
    ''' </summary>
    Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Return moPayments.FindIndex(Function(x As C_Payment) x.Key = Key)
        End Get
    End Property

    Default Public Property Item(ByVal Index As Integer) As C_Payment
        Get
            Try
                Return moPayments.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As C_Payment)
            Try
                moPayments.Item(Index) = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Payment
        Get
            Return moPayments.Find(Function(x As C_Payment) x.Key = Key)
        End Get
    End Property

    Public ReadOnly Property Items() As List(Of C_Payment)
        Get
            Return moPayments
        End Get
    End Property

    ''' <summary>
    ''' The payments of the bill, card, sinking fund or saving with the key.
    ''' </summary>
    Public ReadOnly Property ItemsByObjectKey(ByVal ObjectKey As String) As List(Of C_Payment)
        Get
            Return moPayments.FindAll(Function(x As C_Payment) x.ObjectKey = ObjectKey)
        End Get
    End Property

    Public ReadOnly Property ItemsByOutgoCategory(ByVal OutgoCategoryKey As String) As List(Of C_Payment)
        Get
            Return moPayments.FindAll(Function(x As C_Payment) x.OutgoCategoryKey = OutgoCategoryKey)
        End Get
    End Property

    ''' <summary>
    ''' The payments of the group; with an ObjectKey, only that payee's.
    ''' </summary>
    Public ReadOnly Property ItemsByProjectionGroup(ByVal ProjGroup As M_Enums.ProjectionGroup, Optional ByVal ObjectKey As String = "") As List(Of C_Payment)
        Get
            Return moPayments.FindAll(Function(x As C_Payment) x.ProjGroup = ProjGroup AndAlso (ObjectKey.Length = 0 OrElse x.ObjectKey = ObjectKey))
        End Get
    End Property

End Class
