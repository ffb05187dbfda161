''' <summary>
''' One projected payment of a bill, or of anything projected as a bill. It gets its own key from
''' C_Key on construction; a payment made from a bill's unscheduled payment carries that payment's
''' index in the bill as its key instead.
''' </summary>
Public Class C_Projection_Payment

    Private mcPaymentAmount As Decimal = 0D
    Private moPaymentDate As New C_Date
    Private mtDescription As String = String.Empty
    Private mtKey As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property Description() As String
        Get
            Return mtDescription
        End Get
        Set(ByVal value As String)
            mtDescription = value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    Public Property PaymentAmount() As Decimal
        Get
            Return mcPaymentAmount
        End Get
        Set(ByVal value As Decimal)
            mcPaymentAmount = value
        End Set
    End Property

    ''' <summary>
    ''' A new C_Date is built on every set, so this object never holds the caller's C_Date.
    ''' </summary>
    Public Property PaymentDate() As Date
        Get
            Return moPaymentDate.BaseDate
        End Get
        Set(ByVal value As Date)
            moPaymentDate = New C_Date(value)
        End Set
    End Property

    Public Property PaymentSortDate() As String
        Get
            Return moPaymentDate.SortDateString
        End Get
        Set(ByVal value As String)
            moPaymentDate = New C_Date(value)
        End Set
    End Property

End Class
