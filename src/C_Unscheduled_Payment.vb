' Holds a payment record with a description, an amount, a due date and a paid date, and can turn
' it into a C_Payment set to be paid online. Both dates are stored as strings and exposed twice.
' The Date properties are ignored by XmlSerializer and convert on each access, while the string
' properties are what gets serialized, with the due date under the element name "Due".
Imports System.Xml.Serialization

Public Class C_Unscheduled_Payment
    Private mtDatePaid As String
    Private mtDescription As String
    Private mtDueDate As String
    Private mbOneOnlinePayment As Boolean
    Private mcAmount As Decimal

    ''' <summary>
    ''' Copies the description and the stored due-date string as they are and uses the absolute
    ''' amount, so -25.50 and 25.50 both give a projected amount of 25.50.
    ''' </summary>
    Public Function GetAsOneOnlinePayment() As C_Payment
        Dim tnTemp As New C_Payment

        tnTemp.Name = mtDescription
        tnTemp.DueDateSortDate = mtDueDate
        tnTemp.ProjectedAmount = Math.Abs(Amount)
        tnTemp.HowIsPaid = HowPaid.Online
        Return tnTemp
    End Function
    Public Sub New()
        mtDatePaid = String.Empty
        mtDescription = String.Empty
        mtDueDate = String.Empty
        mbOneOnlinePayment = False
        mcAmount = 0
    End Sub
    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set(ByVal value As Decimal)
            mcAmount = value
        End Set
    End Property
    <XmlIgnore()> _
    Public Property DatePaid() As Date
        Get
            Dim DateM As New C_DateMethods

            ' An empty stored string reads back as DateTime.MinValue, which the setter in turn
            ' treats as no date.
            If mtDatePaid.Length <= 0 Then
                Return DateTime.MinValue
            End If
            Return DateM.BuildDate(mtDatePaid)
        End Get
        Set(ByVal value As Date)
            Dim PropDate As C_DateMethods

            mtDatePaid = String.Empty
            If value = DateTime.MinValue Then
                Exit Property
            End If
            If IsDate(value) = False Then
                Exit Property
            End If
            PropDate = New C_DateMethods
            mtDatePaid = PropDate(value)

            Return
        End Set
    End Property
    Public Property DatePaidSortDate() As String
        Get
            Return mtDatePaid
        End Get
        Set(ByVal value As String)
            mtDatePaid = value
        End Set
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
    Public Property DueDate() As Date
        Get
            Dim obDate As New C_DateMethods

            'mtDueDate is stored as 'YYYYMMDD'
            Return obDate.BuildDate(mtDueDate.Substring(4, 2), _
                                    mtDueDate.Substring(6), _
                                    mtDueDate.Substring(0, 4))
        End Get
        Set(ByVal value As Date)
            Dim DateM As New C_DateProperties

            mtDueDate = DateM.SortDateString(value)
        End Set
    End Property
    <XmlElement(ElementName:="Due")> _
    Public Property DueDateSortString() As String
        Get
            '  mtDueDate is stored as 'YYYYMMDD'
            Return mtDueDate
        End Get
        Set(ByVal value As String)
            mtDueDate = value
        End Set
    End Property
    <XmlIgnore()> _
    Public ReadOnly Property HasDatePaid() As Boolean
        Get
            ' Only an eight-character stored string counts as a paid date; an empty string or any
            ' other length gives False.
            Return mtDatePaid.Length = 8
        End Get
    End Property
    Public Property OneOnlinePayment() As Boolean
        Get
            Return mbOneOnlinePayment
        End Get
        Set(ByVal value As Boolean)
            mbOneOnlinePayment = value
        End Set
    End Property

End Class
