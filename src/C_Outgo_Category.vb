''' <summary>
''' One outgo (spending) category. C_Outgo_Categorys keeps the list.
''' </summary>
Public Class C_Outgo_Category

    Private miListOrder As Integer = 0
    Private mtKey As String = String.Empty
    Private mtName As String = String.Empty

    ''' <summary>
    ''' Each new category gets a fresh key from C_Key. When a category is read from XML, the
    ''' serializer calls this constructor and then replaces the key through the Key setter.
    ''' </summary>
    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    Public Property ListOrder() As Integer
        Get
            Return miListOrder
        End Get
        Set(ByVal value As Integer)
            miListOrder = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal value As String)
            ' Unlike the transaction texts, Nothing is stored here as given.
            mtName = value
        End Set
    End Property

End Class
