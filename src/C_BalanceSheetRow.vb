''' <summary>
''' One row of the net worth sheet: an asset or a liability, in a group of its side.
''' </summary>
Public Class C_BalanceSheetRow

    Private mcAmount As Decimal = 0D
    ''' <summary>
    ''' Read only for rows whose Side is Assets: C_BalanceSheetRows.ItemsBySide orders the asset
    ''' side by this group and ignores it on liability rows.
    ''' </summary>
    Private meAssetsGroup As M_Enums.BalanceSheetAssetsGroup
    ''' <summary>
    ''' The liability-side counterpart, used for ordering only when Side is Liabilities.
    ''' </summary>
    Private meLiabilitiesGroup As M_Enums.BalanceSheetLiabilitiesGroup
    ''' <summary>
    ''' A new row counts as an asset until Side is set.
    ''' </summary>
    Private meSide As M_Enums.BalanceSheetSide = M_Enums.BalanceSheetSide.Assets
    Private mtDescription As String = String.Empty
    Private mtKey As String = String.Empty

    Public Sub New()
        ' Each new row gets a fresh key. When rows are read from XML, the serializer runs this
        ' constructor and then the Key setter puts back the stored key.
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set(ByVal Value As Decimal)
            mcAmount = Value
        End Set
    End Property

    Public Property AssetsGroup() As M_Enums.BalanceSheetAssetsGroup
        Get
            Return meAssetsGroup
        End Get
        Set(ByVal Value As M_Enums.BalanceSheetAssetsGroup)
            meAssetsGroup = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return mtDescription
        End Get
        Set(ByVal Value As String)
            mtDescription = Value
        End Set
    End Property

    ''' <summary>
    ''' C_BalanceSheetRows.Add may change this key when it clashes with a row already in that
    ''' collection.
    ''' </summary>
    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            mtKey = Value
        End Set
    End Property

    Public Property LiabilitiesGroup() As M_Enums.BalanceSheetLiabilitiesGroup
        Get
            Return meLiabilitiesGroup
        End Get
        Set(ByVal Value As M_Enums.BalanceSheetLiabilitiesGroup)
            meLiabilitiesGroup = Value
        End Set
    End Property

    Public Property Side() As M_Enums.BalanceSheetSide
        Get
            Return meSide
        End Get
        Set(ByVal Value As M_Enums.BalanceSheetSide)
            meSide = Value
        End Set
    End Property

End Class
