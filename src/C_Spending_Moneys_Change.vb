' A dated spending money amount whose start date is kept only as a sort string. StartDate converts
' to and from that string through C_DateMethods, and XmlSerializer skips it, so the file keeps
' StartDateSortString alone.
Imports System.Xml.Serialization

''' <summary>
''' One change in the spending money amount: from StartDate on, each get is NewAmount. The start
''' date is stored as a sort string (yyyyMMdd).
''' </summary>
Public Class C_Spending_Moneys_Change

    Private mcNewAmount As Decimal = 0D
    Private mtDescription As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtStartDate As String = String.Empty

    Public Sub New()
        ' XmlSerializer runs this constructor before setting properties, so a loaded Key replaces
        ' the one made here.
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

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

    Public Property NewAmount() As Decimal
        Get
            Return mcNewAmount
        End Get
        Set(ByVal Value As Decimal)
            mcNewAmount = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property StartDate() As Date
        Get
            If mtStartDate.Length > 0 Then
                Return New C_DateMethods().BuildDate(mtStartDate)
            Else
                ' An empty start gives Nothing, which for a Date is its minimum value.
                Return Nothing
            End If
        End Get
        Set(ByVal Value As Date)
            Dim oDateMethods As New C_DateMethods
            ' The C_DateMethods default member makes the sort string that CurrentAmount compares.
            mtStartDate = oDateMethods(Value)
        End Set
    End Property

    Public Property StartDateSortString() As String
        Get
            Return mtStartDate
        End Get
        Set(ByVal Value As String)
            mtStartDate = Value
        End Set
    End Property

End Class
