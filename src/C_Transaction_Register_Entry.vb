' Holds one register entry as plain read-write properties so that XmlSerializer can save and
' reload it. The clear date is stored only as a sort-date string; DateCleared converts it to and
' from Date through C_DateMethods and is XmlIgnore, so only the string is written. The string
' setters that guard against Nothing store an empty string instead, so the register's filters can
' test Length directly. XmlSerializer builds each loaded entry through the constructor, which
' makes a fresh key, and then overwrites Key with the stored value.
Imports System.Xml.Serialization

''' <summary>
''' One entry of the checking account's transaction register: a deposit (Add) or a withdrawal
''' (Withdraw, such as a check). An entry is cleared once it has shown on a bank statement; an empty
''' DateClearedSortDate means it is still outstanding.
''' </summary>
Public Class C_Transaction_Register_Entry
    Private mcAmount As Decimal = 0D
    ''' <summary>
    ''' Defaults to today with the time dropped, so a new entry falls on today's date in the
    ''' register's date comparisons.
    ''' </summary>
    Private maEntryDate As Date = Now.Date
    ''' <summary>
    ''' A new entry is a withdrawal unless set otherwise; the register list puts every type but Add
    ''' in the withdraw column.
    ''' </summary>
    Private meTransType As M_Enums.LedgerTransType = M_Enums.LedgerTransType.Withdraw
    Private mtCheckNumber As String = String.Empty
    Private mtDateCleared As String = String.Empty
    Private mtDescription As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtMemo As String = String.Empty
    Private mtStatementDate As String = String.Empty

    Public Sub New()
        ' Each new entry gets its own key from C_Key; the register list keeps it in each row's
        ' Tag, and the collection finds entries by it.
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
    Public Property CheckNumber() As String
        Get
            Return mtCheckNumber
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtCheckNumber = value
        End Set
    End Property
    ''' <summary>
    ''' An uncleared entry reads as DateTime.MinValue.
    ''' </summary>
    <XmlIgnore()> _
    Public Property DateCleared() As Date
        Get
            If mtDateCleared.Length <= 0 Then Return DateTime.MinValue
            ' The Date is rebuilt from the stored string on every read, so the string is the only
            ' stored copy.
            Return New C_DateMethods().BuildDate(mtDateCleared)
        End Get
        Set(ByVal value As Date)
            Dim oDateMethods As New C_DateMethods
            ' Stores the Date as the string returned by C_DateMethods' default member, which the
            ' getter reads back through BuildDate.
            mtDateCleared = oDateMethods(value)
        End Set
    End Property
    Public Property DateClearedSortDate() As String
        Get
            Return mtDateCleared
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtDateCleared = value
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
    Public Property EntryDate() As Date
        Get
            Return maEntryDate
        End Get
        Set(ByVal value As Date)
            maEntryDate = value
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
    Public Property Memo() As String
        Get
            Return mtMemo
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtMemo = value
        End Set
    End Property
    ''' <summary>
    ''' The closing date of the statement the entry cleared on, as a sort date.
    ''' </summary>
    Public Property StatementDateSortDate() As String
        Get
            Return mtStatementDate
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtStatementDate = value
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
