Imports System.Xml.Serialization

''' <summary>
''' One payment listed for a bills-paid period: a bill, credit card, sinking fund, saving or
''' spending money payment, kept in the payments file of its projection column. Dates are held as
''' sort strings; the Date properties are not serialized. Amount and PaymentAmount read the
''' projected amount, and PaymentSortDate and PayDateSortString the due date, under the names the
''' projection code compares them by.
''' </summary>
Public Class C_Payment

    Private mbAutomaticPayment As Boolean = False
    Private mbHasCreditCardAssigned As Boolean = False
    Private mcPaymentCreditCard As Decimal = 0D
    Private mcProjectedAmount As Decimal = 0D
    Private meHowPaid As M_Enums.HowPaid = M_Enums.HowPaid.Other
    Private meProjGroup As M_Enums.ProjectionGroup = M_Enums.ProjectionGroup.BillPayments
    Private meTypeOfPattern As M_Enums.PatternType = M_Enums.PatternType.None
    Private mtCheckMemo As String = String.Empty
    Private mtCheckNumber As String = String.Empty
    Private mtCreditCardUsedForPayment As String = String.Empty
    Private mtDueDate As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtLastStatementDate As String = String.Empty
    Private mtName As String = String.Empty
    Private mtObjectKey As String = String.Empty
    Private mtOutgoCategoryKey As String = String.Empty
    Private mtPaymentType As String = String.Empty
    Private mtProjectionDate As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    <XmlIgnore()>
    Public ReadOnly Property Amount() As Decimal
        Get
            Return mcProjectedAmount
        End Get
    End Property

    ''' <summary>
    ''' Set asides are paid automatically.
    ''' </summary>
    Public Property AutomaticPayment() As Boolean
        Get
            Return mbAutomaticPayment
        End Get
        Set(ByVal value As Boolean)
            mbAutomaticPayment = value
        End Set
    End Property

    Public Property CheckMemo() As String
        Get
            Return mtCheckMemo
        End Get
        Set(ByVal value As String)
            mtCheckMemo = value
        End Set
    End Property

    Public Property CheckNumber() As String
        Get
            Return mtCheckNumber
        End Get
        Set(ByVal value As String)
            mtCheckNumber = value
        End Set
    End Property

    ''' <summary>
    ''' The key of the card the payment is paid with; empty when no card is used.
    ''' </summary>
    Public Property CreditCardUsedForPayment() As String
        Get
            Return mtCreditCardUsedForPayment
        End Get
        Set(ByVal value As String)
            mtCreditCardUsedForPayment = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property DueDate() As Date
        Get
            Return (New C_DateMethods).BuildDate(mtDueDate)
        End Get
    End Property

    Public Property DueDateSortDate() As String
        Get
            Return mtDueDate
        End Get
        Set(ByVal value As String)
            mtDueDate = value
        End Set
    End Property

    Public Property HasCreditCardAssigned() As Boolean
        Get
            Return mbHasCreditCardAssigned
        End Get
        Set(ByVal value As Boolean)
            mbHasCreditCardAssigned = value
        End Set
    End Property

    ''' <summary>
    ''' Only a card payment carries a last statement closing date; an unscheduled bill payment keeps
    ''' the index of its unscheduled payment in the same field.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property HasLastStatement() As Boolean
        Get
            Return mtLastStatementDate.Length = 8 AndAlso IsNumeric(mtLastStatementDate)
        End Get
    End Property

    Public Property HowIsPaid() As M_Enums.HowPaid
        Get
            Return meHowPaid
        End Get
        Set(ByVal value As M_Enums.HowPaid)
            meHowPaid = value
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

    <XmlIgnore()>
    Public ReadOnly Property LastStatementClosingDate() As Date
        Get
            Return (New C_DateMethods).BuildDate(mtLastStatementDate)
        End Get
    End Property

    Public Property LastStatementSortDate() As String
        Get
            Return mtLastStatementDate
        End Get
        Set(ByVal value As String)
            mtLastStatementDate = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal value As String)
            mtName = value
        End Set
    End Property

    ''' <summary>
    ''' The key of the bill, card, sinking fund or saving paid.
    ''' </summary>
    Public Property ObjectKey() As String
        Get
            Return mtObjectKey
        End Get
        Set(ByVal value As String)
            mtObjectKey = value
        End Set
    End Property

    Public Property OutgoCategoryKey() As String
        Get
            Return mtOutgoCategoryKey
        End Get
        Set(ByVal value As String)
            mtOutgoCategoryKey = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property PayDateSortString() As String
        Get
            Return mtDueDate
        End Get
    End Property

    <XmlIgnore()>
    Public ReadOnly Property PaymentAmount() As Decimal
        Get
            Return mcProjectedAmount
        End Get
    End Property

    ''' <summary>
    ''' The amount of a custom payment paid by card.
    ''' </summary>
    Public Property PaymentCreditCard() As Decimal
        Get
            Return mcPaymentCreditCard
        End Get
        Set(ByVal value As Decimal)
            mcPaymentCreditCard = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property PaymentSortDate() As String
        Get
            Return mtDueDate
        End Get
    End Property

    ''' <summary>
    ''' The name of a PaymentType value, or empty.
    ''' </summary>
    Public Property PaymentType() As String
        Get
            Return mtPaymentType
        End Get
        Set(ByVal value As String)
            mtPaymentType = value
        End Set
    End Property

    Public Property ProjectedAmount() As Decimal
        Get
            Return mcProjectedAmount
        End Get
        Set(ByVal value As Decimal)
            mcProjectedAmount = value
        End Set
    End Property

    ''' <summary>
    ''' The projection column the payment was listed for.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property ProjectionDate() As Date
        Get
            Return (New C_DateMethods).BuildDate(mtProjectionDate)
        End Get
    End Property

    Public Property ProjectionDateSortDate() As String
        Get
            Return mtProjectionDate
        End Get
        Set(ByVal value As String)
            mtProjectionDate = value
        End Set
    End Property

    Public Property ProjGroup() As M_Enums.ProjectionGroup
        Get
            Return meProjGroup
        End Get
        Set(ByVal value As M_Enums.ProjectionGroup)
            meProjGroup = value
        End Set
    End Property

    Public Property TypeOfPattern() As M_Enums.PatternType
        Get
            Return meTypeOfPattern
        End Get
        Set(ByVal value As M_Enums.PatternType)
            meTypeOfPattern = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property UsedCreditCard() As Boolean
        Get
            Return mtCreditCardUsedForPayment.Length > 0
        End Get
    End Property

End Class
