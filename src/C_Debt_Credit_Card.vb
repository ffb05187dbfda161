''' <summary>
''' Holds one credit card debt: its balance, interest rate, minimum payment with a text form,
''' remaining balance, payment count, name and a checked flag. Each new instance takes a fresh key
''' from C_Key, and the Key setter can overwrite it afterwards. The next due date is kept only as a
''' sort-date string. NextDueDate converts that string to and from a Date through C_DateMethods and
''' is excluded from XML. NextDueDateSortDate exposes the raw string, so it is the form that gets
''' serialized.
''' </summary>
Public Class C_Debt_Credit_Card

    Private mbChecked As Boolean = False
    Private mcBalance As Decimal = 0D
    Private mcInterestRate As Decimal = 0D
    Private mcMinimumPayment As Decimal = 0D
    Private mcRemainingBalance As Decimal = 0D
    Private miPayments As Integer = 0
    ''' <summary>
    ''' Set from a new C_Key in the constructor; XmlSerializer runs the constructor first and then
    ''' assigns the stored value through the Key setter.
    ''' </summary>
    Private mtKey As String = String.Empty
    Private mtMinPaymentText As String = String.Empty
    ''' <summary>
    ''' Empty string means no due date; both NextDueDate and NextDueDateSortDate read and write this
    ''' one field.
    ''' </summary>
    Private mtNextDueDate As String = String.Empty
    Private mtName As String = String.Empty

    Public Sub New()

        Dim oKey As New C_Key
        mtKey = oKey.Key

    End Sub
    Public Property Balance() As Decimal
        Get
            Return mcBalance
        End Get
        Set(ByVal Value As Decimal)
            mcBalance = Value
        End Set
    End Property

    Public Property Checked() As Boolean
        Get
            Return mbChecked
        End Get
        Set(ByVal Value As Boolean)
            mbChecked = Value
        End Set
    End Property

    Public Property InterestRate() As Decimal
        Get
            Return mcInterestRate
        End Get
        Set(ByVal Value As Decimal)
            mcInterestRate = Value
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

    Public Property MinimumPayment() As Decimal
        Get
            Return mcMinimumPayment
        End Get
        Set(ByVal Value As Decimal)
            mcMinimumPayment = Value
        End Set
    End Property

    Public Property MinPaymentText() As String
        Get
            Return mtMinPaymentText
        End Get
        Set(ByVal Value As String)
            mtMinPaymentText = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal Value As String)
            mtName = Value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property NextDueDate() As Date
        Get
            ' With no stored string the getter returns Nothing, which for a Date is the default
            ' value rather than a null.
            If mtNextDueDate.Length > 0 Then
                Dim oDateMethods As New C_DateMethods
                Return oDateMethods.BuildDate(mtNextDueDate)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As Date)
            Dim oDateMethods As New C_DateMethods
            ' Cleared first so that assigning Nothing, the default Date, leaves the card with no
            ' due date instead of keeping the old one.
            mtNextDueDate = String.Empty
            If Value <> Nothing Then
                If IsDate(Value) Then
                    mtNextDueDate = oDateMethods.SortDate(Value)
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stores whatever string it is given without checking it, so values must already be in
    ''' C_DateMethods.SortDate form for NextDueDate to rebuild them.
    ''' </summary>
    Public Property NextDueDateSortDate() As String
        Get
            Return mtNextDueDate
        End Get
        Set(ByVal Value As String)
            mtNextDueDate = Value
        End Set
    End Property
    Public Property Payments() As Integer
        Get
            Return miPayments
        End Get
        Set(ByVal Value As Integer)
            miPayments = Value
        End Set
    End Property

    Public Property RemainingBalance() As Decimal
        Get
            Return mcRemainingBalance
        End Get
        Set(ByVal Value As Decimal)
            mcRemainingBalance = Value
        End Set
    End Property

End Class
