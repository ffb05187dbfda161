''' <summary>
''' A bill paid with a credit card in Pay Bills, listed in the credit card payments checklist.
''' </summary>
Public Class C_Pay_Bills_Credit_Card
    ''' <summary>
    ''' All five values are public read/write properties, so XmlSerializer writes and reads each of
    ''' them when the list is saved and loaded.
    ''' </summary>
    Private mcAmount As Decimal = 0D
    Private mbAutoPayment As Boolean = False
    Private mtBillName As String = String.Empty
    Private mtCardName As String = String.Empty
    ''' <summary>
    ''' With no initializer the due date stays at Date.MinValue until DueDate is set.
    ''' </summary>
    Private maDueDate As Date

    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set(ByVal value As Decimal)
            mcAmount = value
        End Set
    End Property
    Public Property AutoPayment() As Boolean
        Get
            Return mbAutoPayment
        End Get
        Set(ByVal value As Boolean)
            mbAutoPayment = value
        End Set
    End Property
    Public Property BillName() As String
        Get
            Return mtBillName
        End Get
        Set(ByVal value As String)
            mtBillName = value
        End Set
    End Property
    ''' <summary>
    ''' C_Pay_Bills_Credit_Cards.Sort orders by this name first, ignoring case, then by DueDate,
    ''' then by BillName.
    ''' </summary>
    Public Property CardName() As String
        Get
            Return mtCardName
        End Get
        Set(ByVal value As String)
            mtCardName = value
        End Set
    End Property
    Public Property DueDate() As Date
        Get
            Return maDueDate
        End Get
        Set(ByVal value As Date)
            maDueDate = value
        End Set
    End Property
End Class
