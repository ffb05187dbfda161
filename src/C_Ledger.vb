Imports System.Xml.Serialization

''' <summary>
''' A ledger: the part of the checking account's money set aside for one purpose (the cushion,
''' spending money, a bill, a credit card, a sinking fund or a saving). The ledgers file holds
''' these records; each ledger's transactions are kept in their own file, named from its type and
''' ParentKey, and are written when the ledgers collection is saved.
''' </summary>
Public Class C_Ledger

    Private meTypeOfLedger As M_Enums.LedgerType = M_Enums.LedgerType.Cushion
    Private moTransactions As C_Ledgers_Transactions = Nothing
    Private mbTransactionsChanged As Boolean = False
    Private mtBeginningBalanceDate As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtParentKey As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Sub AddTransaction(ByVal NewTransaction As C_Ledgers_Transaction)
        Transactions.Add(NewTransaction)
        mbTransactionsChanged = True
    End Sub
    ''' <summary>
    ''' Deletes the transactions file at once.
    ''' </summary>
    Public Sub RemoveLedgerEntries()
        IO.File.Delete(TransactionsFilePath)
        moTransactions = Nothing
        mbTransactionsChanged = False
    End Sub
    ''' <summary>
    ''' Entries dated before ThresholdDate are replaced by one "Balance forward" entry on that date
    ''' holding their net amount, so the current balance does not change. NumberRemoved returns how
    ''' many entries went. The change is written when the ledgers collection is saved.
    ''' </summary>
    Public Sub RemoveTransactionsBeforeDate(ByVal ThresholdDate As Date, ByRef NumberRemoved As Integer)
        Dim oRemoved As List(Of C_Ledgers_Transaction) = Transactions.RemoveBeforeDate(ThresholdDate)
        Dim cNet As Decimal = BalanceOf(oRemoved)

        NumberRemoved = oRemoved.Count
        If NumberRemoved > 0 Then
            If cNet <> 0D Then
                Dim oForward As New C_Ledgers_Transaction
                oForward.Description = "Balance forward"
                oForward.TransactionDate = ThresholdDate
                oForward.Amount = Math.Abs(cNet)
                If cNet > 0D Then
                    oForward.TransType = M_Enums.LedgerTransType.Add
                Else
                    oForward.TransType = M_Enums.LedgerTransType.Withdraw
                End If
                Transactions.Add(oForward)
            End If
            BeginningBalanceDate = ThresholdDate
            mbTransactionsChanged = True
        End If
    End Sub
    ''' <summary>
    ''' Writes the transactions file when entries were added or removed since it was read.
    ''' </summary>
    Friend Sub SaveTransactions()
        If mbTransactionsChanged Then
            moTransactions.Save()
            mbTransactionsChanged = False
        End If
    End Sub

    <XmlIgnore()> _
    Public Property BeginningBalanceDate() As Date
        Get
            If mtBeginningBalanceDate.Length <= 0 Then Return DateTime.MinValue
            Return New C_DateMethods().BuildDate(mtBeginningBalanceDate)
        End Get
        Set(ByVal value As Date)
            Dim oDateMethods As New C_DateMethods
            mtBeginningBalanceDate = oDateMethods(value)
        End Set
    End Property
    Public Property BeginningBalanceSortDate() As String
        Get
            Return mtBeginningBalanceDate
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtBeginningBalanceDate = value
        End Set
    End Property
    ''' <summary>
    ''' Adds less withdrawals over all of the ledger's entries, those not yet saved included.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property CurrentBalance() As Decimal
        Get
            Return BalanceOf(Transactions.Items)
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
    ''' <summary>
    ''' The key of the bill, card, sinking fund or saving that owns the ledger; strCUSHION_KEY,
    ''' strSPENDING_MONEY_KEY or strNON_CHECK_REGISTER_KEY for the program's own ledgers.
    ''' </summary>
    Public Property ParentKey() As String
        Get
            Return mtParentKey
        End Get
        Set(ByVal value As String)
            mtParentKey = value
        End Set
    End Property
    ''' <summary>
    ''' gtApp_Data_Folder, "IncComp_", the type name in lower case with underscores, "_", the
    ''' ParentKey and ".xml". Example: "IncComp_special_focus_123.xml".
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property TransactionsFilePath() As String
        Get
            Return gtApp_Data_Folder & "IncComp_" & InsertSpacesInEnumName(meTypeOfLedger.ToString, True, True) & "_" & mtParentKey & ".xml"
        End Get
    End Property
    Public Property TypeOfLedger() As M_Enums.LedgerType
        Get
            Return meTypeOfLedger
        End Get
        Set(ByVal value As M_Enums.LedgerType)
            meTypeOfLedger = value
        End Set
    End Property

    Private Function BalanceOf(ByVal Entries As List(Of C_Ledgers_Transaction)) As Decimal
        Dim cBalance As Decimal = 0D
        For Each oEntry As C_Ledgers_Transaction In Entries
            If oEntry.TransType = M_Enums.LedgerTransType.Add Then
                cBalance += oEntry.Amount
            Else
                cBalance -= oEntry.Amount
            End If
        Next
        Return cBalance
    End Function
    ''' <summary>
    ''' Read from the file on first use and kept until the ledger is saved.
    ''' </summary>
    Private ReadOnly Property Transactions() As C_Ledgers_Transactions
        Get
            If moTransactions Is Nothing Then moTransactions = New C_Ledgers_Transactions(TransactionsFilePath)
            Return moTransactions
        End Get
    End Property

End Class
