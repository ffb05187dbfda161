''' <summary>
''' The list of projected payments of one bill.
''' </summary>
Public Class C_Projection_Payments

    Private moProjectionPayments As New List(Of C_Projection_Payment)

    Public Sub Add(ByVal NewItem As C_Projection_Payment)
        moProjectionPayments.Add(NewItem)
    End Sub

    Public Sub Remove(ByVal Item As C_Projection_Payment)
        moProjectionPayments.Remove(Item)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moProjectionPayments.Count
        End Get
    End Property

    ''' <summary>
    ''' An out-of-range index returns Nothing and is ignored on set.
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As C_Projection_Payment
        Get
            Try
                Return moProjectionPayments.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As C_Projection_Payment)
            Try
                moProjectionPayments.Item(Index) = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The live list; items added through it go in as they are.
    ''' </summary>
    Public ReadOnly Property Items() As List(Of C_Projection_Payment)
        Get
            Return moProjectionPayments
        End Get
    End Property

    ''' <summary>
    ''' The payments dated from StartDate through EndDate, both included, in list order.
    ''' </summary>
    Public ReadOnly Property ItemsDue(ByVal StartDate As C_Date, ByVal EndDate As C_Date) As List(Of C_Projection_Payment)
        Get
            Dim tStart As String = StartDate.SortDateString
            Dim tEnd As String = EndDate.SortDateString
            Return moProjectionPayments.FindAll(Function(x As C_Projection_Payment) x.PaymentSortDate >= tStart AndAlso x.PaymentSortDate <= tEnd)
        End Get
    End Property

End Class
