' Holds one reconciled card statement so XmlSerializer can write it. The Date properties are
' marked XmlIgnore and convert through C_DateMethods to and from string fields, and only those
' strings are written, through the SortDate properties. The constructor takes a fresh key from
' C_Key. On load the serializer runs that constructor first and then the Key setter replaces the
' fresh key with the stored one. HasBeenPaid compares the stored due-date string with today's sort
' string.
Imports System.Xml.Serialization

''' <summary>
''' One reconciled statement of a card. Dates are stored as sort strings (YYYYMMDD).
''' </summary>
Public Class C_Credit_Cards_Statement
    Private mcNewBalance As Decimal = 0D
    ''' <summary>
    ''' Empty until a closing date is set through either property.
    ''' </summary>
    Private mtClosingDate As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtPaymentDueDate As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    <XmlIgnore()> _
    Public Property ClosingDate() As Date
        Get
            Return New C_DateMethods().BuildDate(mtClosingDate)
        End Get
        Set(ByVal value As Date)
            Dim oDateMethods As New C_DateMethods
            ' The default member of C_DateMethods turns the Date into the stored sort string.
            mtClosingDate = oDateMethods(value)
        End Set
    End Property
    Public Property ClosingDateSortDate() As String
        Get
            Return mtClosingDate
        End Get
        Set(ByVal value As String)
            mtClosingDate = value
        End Set
    End Property
    ''' <summary>
    ''' A statement counts as paid once its payment due date is reached, so a newer statement is
    ''' expected.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property HasBeenPaid() As Boolean
        Get
            ' This is a string comparison, which matches date order only because both sides are
            ' fixed-width year-month-day strings. A due date equal to today counts as paid. An
            ' empty due date sorts below any non-empty string, so it also reads as paid.
            Return mtPaymentDueDate <= New C_Date().SortDateString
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
    Public Property NewBalance() As Decimal
        Get
            Return mcNewBalance
        End Get
        Set(ByVal value As Decimal)
            mcNewBalance = value
        End Set
    End Property
    <XmlIgnore()> _
    Public Property PaymentDueDate() As Date
        Get
            Return New C_DateMethods().BuildDate(mtPaymentDueDate)
        End Get
        Set(ByVal value As Date)
            Dim oDateMethods As New C_DateMethods
            mtPaymentDueDate = oDateMethods(value)
        End Set
    End Property
    Public Property PaymentDueDateSortDate() As String
        Get
            Return mtPaymentDueDate
        End Get
        Set(ByVal value As String)
            ' Takes the string unchecked, and XmlSerializer uses this setter to restore the due
            ' date.
            mtPaymentDueDate = value
        End Set
    End Property
End Class
