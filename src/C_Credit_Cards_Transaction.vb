' Holds one card transaction for XML storage. The Date property and the flag properties are marked
' XmlIgnore and are derived from string fields, so only the strings are written. The StatementKey
' string decides whether the transaction is cleared, and the OutgoCategoryKey string decides
' whether it has a category. The setters of those two keys turn Nothing into an empty string, so
' the Length checks on them can rely on a string being there. The constructor assigns a fresh key,
' which a loaded key then overwrites.
Imports System.Xml.Serialization

''' <summary>
''' One transaction in a card's activity file (C_Credit_Cards_Transactions). A transaction with no
''' StatementKey is new activity; one with a StatementKey has been reconciled (cleared) on that
''' statement. Refunds and payments are negative amounts.
''' </summary>
Public Class C_Credit_Cards_Transaction
    Private mcAmount As Decimal = 0D
    ''' <summary>
    ''' A new transaction counts as a charge until TransType is set.
    ''' </summary>
    Private meTransType As M_Enums.LedgerTransType = M_Enums.LedgerTransType.Charge
    Private miListOrder As Integer = 0
    Private mtDescription As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtMemo As String = String.Empty
    ''' <summary>
    ''' An empty value means no category, as HasCategoryKey reports.
    ''' </summary>
    Private mtOutgoCategoryKey As String = String.Empty
    ''' <summary>
    ''' An empty value means new activity; any non-empty key marks the transaction cleared on that
    ''' statement.
    ''' </summary>
    Private mtStatementKey As String = String.Empty
    ''' <summary>
    ''' An empty value means no date; the TransactionDate getter maps it to DateTime.MinValue.
    ''' </summary>
    Private mtTransactionDate As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set(ByVal value As Decimal)
            mcAmount = value
        End Set
    End Property
    ''' <summary>
    ''' "X" for a cleared transaction, else a blank.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property ClearedFlag() As String
        Get
            If IsCleared Then Return "X"
            ' An uncleared transaction gives a single space, not an empty string.
            Return " "
        End Get
    End Property
    Public Property Description() As String
        Get
            Return mtDescription
        End Get
        Set(ByVal value As String)
            mtDescription = value
        End Set
    End Property
    <XmlIgnore()> _
    Public ReadOnly Property HasCategoryKey() As Boolean
        Get
            ' Only the setter writes this field, and it maps Nothing to an empty string, so Length
            ' cannot meet Nothing here.
            Return mtOutgoCategoryKey.Length > 0
        End Get
    End Property
    <XmlIgnore()> _
    Public ReadOnly Property IsCleared() As Boolean
        Get
            ' Cleared means any non-empty statement key; the key is not checked against existing
            ' statements.
            Return mtStatementKey.Length > 0
        End Get
    End Property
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
    Public Property Memo() As String
        Get
            Return mtMemo
        End Get
        Set(ByVal value As String)
            mtMemo = value
        End Set
    End Property
    Public Property OutgoCategoryKey() As String
        Get
            Return mtOutgoCategoryKey
        End Get
        Set(ByVal value As String)
            ' Normalising here keeps HasCategoryKey safe from Nothing; assigning Nothing simply
            ' removes the category.
            If value Is Nothing Then value = String.Empty
            mtOutgoCategoryKey = value
        End Set
    End Property
    Public Property StatementKey() As String
        Get
            Return mtStatementKey
        End Get
        Set(ByVal value As String)
            ' Assigning Nothing or an empty string un-clears the transaction, so it becomes new
            ' activity again.
            If value Is Nothing Then value = String.Empty
            mtStatementKey = value
        End Set
    End Property
    ''' <summary>
    ''' No date set reads as DateTime.MinValue.
    ''' </summary>
    <XmlIgnore()> _
    Public Property TransactionDate() As Date
        Get
            ' The empty case returns before BuildDate is called, so a transaction with no date
            ' yields MinValue.
            If mtTransactionDate.Length <= 0 Then Return DateTime.MinValue
            Return New C_DateMethods().BuildDate(mtTransactionDate)
        End Get
        Set(ByVal value As Date)
            Dim oDateMethods As New C_DateMethods
            ' The Date property is marked XmlIgnore, so this string is the form that is saved,
            ' through TransactionSortDate.
            mtTransactionDate = oDateMethods(value)
        End Set
    End Property
    Public Property TransactionSortDate() As String
        Get
            Return mtTransactionDate
        End Get
        Set(ByVal value As String)
            ' XmlSerializer restores the date here; the value is not validated, and the Length
            ' check in TransactionDate is the only guard.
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
End Class
