''' <summary>
''' One amount of a bill or credit card in one projection column: money a ledger covers, or a
''' payment charged to a card. ColNbr is the column index, 0 for the first date column.
''' </summary>
Public Class C_Bill_And_CC_Balances

    Private mcAmount As Decimal = 0D
    Private meType As M_Enums.ProjectionItemType = M_Enums.ProjectionItemType.Bill
    Private miColNbr As Integer = 0
    Private mtName As String = String.Empty

    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set(ByVal value As Decimal)
            mcAmount = value
        End Set
    End Property

    Public Property ColNbr() As Integer
        Get
            Return miColNbr
        End Get
        Set(ByVal value As Integer)
            miColNbr = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal value As String)
            mtName = value
        End Set
    End Property

    Public Property Type() As M_Enums.ProjectionItemType
        Get
            Return meType
        End Get
        Set(ByVal value As M_Enums.ProjectionItemType)
            meType = value
        End Set
    End Property

End Class
