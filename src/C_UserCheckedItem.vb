''' <summary>
''' A pay-bills row the user checked before closing the dialog without Done, remembered with its
''' check number, memo and the card chosen to pay it so that the next pay-bills session checks it
''' again.
''' </summary>
Public Class C_UserCheckedItem
    Private meProjectionGrp As M_Enums.ProjectionGroup = M_Enums.ProjectionGroup.BillPayments
    Private mtCheckMemo As String = String.Empty
    Private mtCheckNumber As String = String.Empty
    Private mtCreditCardKey As String = String.Empty
    Private mtObjectKey As String = String.Empty

    Public Property CheckMemo() As String
        Get
            Return mtCheckMemo
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtCheckMemo = value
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
    Public Property CreditCardKey() As String
        Get
            Return mtCreditCardKey
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtCreditCardKey = value
        End Set
    End Property
    ''' <summary>
    ''' The key of the bill, card, sinking fund or saving the row pays.
    ''' </summary>
    Public Property ObjectKey() As String
        Get
            Return mtObjectKey
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = String.Empty
            mtObjectKey = value
        End Set
    End Property
    Public Property ProjectionGrp() As M_Enums.ProjectionGroup
        Get
            Return meProjectionGrp
        End Get
        Set(ByVal value As M_Enums.ProjectionGroup)
            meProjectionGrp = value
        End Set
    End Property
End Class
