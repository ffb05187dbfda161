' Holds the totals of one net worth history entry, together with its key and its date string. The
' three totals are set separately, and nothing here works out NetWorth from Assets and
' Liabilities. Only the string form of the date reaches the XML, and UpdateDate rebuilds a Date
' from it through C_DateMethods.BuildDate.
Imports System.Xml.Serialization

''' <summary>
''' One entry of the net worth history: the totals of the sheet on the day it was changed. The
''' date is stored as a sort string (yyyyMMdd).
''' </summary>
Public Class C_BalanceSheetUpdate

    Private mcAssets As Decimal = 0D
    Private mcLiabilities As Decimal = 0D
    Private mcNetWorth As Decimal = 0D
    Private mtKey As String = String.Empty
    Private mtUpdateDate As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property Assets() As Decimal
        Get
            Return mcAssets
        End Get
        Set(ByVal Value As Decimal)
            mcAssets = Value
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

    Public Property Liabilities() As Decimal
        Get
            Return mcLiabilities
        End Get
        Set(ByVal Value As Decimal)
            mcLiabilities = Value
        End Set
    End Property

    Public Property NetWorth() As Decimal
        Get
            Return mcNetWorth
        End Get
        Set(ByVal Value As Decimal)
            mcNetWorth = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property UpdateDate() As Date
        Get
            ' An empty string returns Nothing, which for a Date is the type's default value rather
            ' than an error.
            If mtUpdateDate.Length > 0 Then
                Return New C_DateMethods().BuildDate(mtUpdateDate)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' C_BalanceSheetUpdates.Add sorts the history on this string, so it must keep a form that
    ''' sorts as text in date order.
    ''' </summary>
    Public Property UpdateDateSortDate() As String
        Get
            Return mtUpdateDate
        End Get
        Set(ByVal Value As String)
            mtUpdateDate = Value
        End Set
    End Property

End Class
