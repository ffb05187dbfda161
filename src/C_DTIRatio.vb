''' <summary>
''' One row of the debt-to-income page: a gross monthly income or a monthly bill payment.
''' </summary>
Public Class C_DTIRatio

    Private mcAmount As Decimal = 0D
    ''' <summary>
    ''' A new row counts as a bill until Side is set.
    ''' </summary>
    Private meSide As M_Enums.DTISide = M_Enums.DTISide.Bill
    Private mtDescription As String = String.Empty
    Private mtKey As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        ' The key is fresh, but C_DTIRatios.Add still replaces it when another row already uses
        ' the same key.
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

    Public Property Description() As String
        Get
            Return mtDescription
        End Get
        Set(ByVal Value As String)
            mtDescription = Value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            mtKey = Value
        End Set
    End Property

    ''' <summary>
    ''' Side decides whether C_DTIRatios lists this row under BillItems or IncomeItems.
    ''' </summary>
    Public Property Side() As M_Enums.DTISide
        Get
            Return meSide
        End Get
        Set(ByVal Value As M_Enums.DTISide)
            meSide = Value
        End Set
    End Property

End Class
