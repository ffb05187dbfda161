Imports System.Xml.Serialization

''' <summary>
''' One entry in a ledger: money added to it or withdrawn from it. The ledger's transactions file
''' (C_Ledgers_Transactions) holds these. The outgo category key "X" marks money moved into the
''' spending money ledger.
''' </summary>
Public Class C_Ledgers_Transaction
    Private mcAmount As Decimal = 0D
    Private meTransType As M_Enums.LedgerTransType = M_Enums.LedgerTransType.Add
    Private mtDescription As String = String.Empty
    Private mtMemo As String = String.Empty
    Private mtOutgoCategoryKey As String = String.Empty
    Private mtTransactionDate As String = String.Empty

    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set(ByVal value As Decimal)
            mcAmount = value
        End Set
    End Property
    Public Property Description() As String
        Get
            Return mtDescription
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtDescription = value
        End Set
    End Property
    ''' <summary>
    ''' True for a real outgo category key; the spending money mark "X" is not one.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property HasOutgoCategory() As Boolean
        Get
            Return mtOutgoCategoryKey.Length > 0 AndAlso Not WithdrawalOfSpendingMoney
        End Get
    End Property
    Public Property Memo() As String
        Get
            Return mtMemo
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtMemo = value
        End Set
    End Property
    Public Property OutgoCategoryKey() As String
        Get
            Return mtOutgoCategoryKey
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtOutgoCategoryKey = value
        End Set
    End Property
    ''' <summary>
    ''' No date set reads as DateTime.MinValue.
    ''' </summary>
    <XmlIgnore()> _
    Public Property TransactionDate() As Date
        Get
            If mtTransactionDate.Length <= 0 Then Return DateTime.MinValue
            Return New C_DateMethods().BuildDate(mtTransactionDate)
        End Get
        Set(ByVal value As Date)
            Dim oDateMethods As New C_DateMethods
            mtTransactionDate = oDateMethods(value)
        End Set
    End Property
    Public Property TransactionSortDate() As String
        Get
            Return mtTransactionDate
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtTransactionDate = value
        End Set
    End Property
    Public Property TransType() As M_Enums.LedgerTransType
        Get
            Return meTransType
        End Get
        Set(ByVal value As M_Enums.LedgerTransType)
            meTransType = value
        End Set
    End Property
    ''' <summary>
    ''' Money moved into the spending money ledger carries the outgo category key "X".
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property WithdrawalOfSpendingMoney() As Boolean
        Get
            Return mtOutgoCategoryKey = "X"
        End Get
    End Property
End Class
