''' <summary>
''' Totals of a card's transactions that are not yet on a statement (C_Credit_Card.NewActivityAmount).
''' Refunds are positive amounts.
''' </summary>
Public Class C_Credit_Cards_New_Activity
    ''' <summary>
    ''' Total of new charges; it starts at zero, so an instance that is never filled reads as no
    ''' activity.
    ''' </summary>
    Private mcNewCharges As Decimal = 0D
    ''' <summary>
    ''' Kept as a positive total, while C_Credit_Cards_Transaction stores refunds as negative
    ''' amounts, so the sign differs between the two classes.
    ''' </summary>
    Private mcRefunds As Decimal = 0D
    Private mcRefundsLastStmt As Decimal = 0D
    ''' <summary>
    ''' Like the other totals, this field is set only through its property and holds whatever value
    ''' is passed in.
    ''' </summary>
    Private mcRefundsNextStmt As Decimal = 0D

    Public Property NewCharges() As Decimal
        Get
            Return mcNewCharges
        End Get
        Set(ByVal value As Decimal)
            mcNewCharges = value
        End Set
    End Property
    Public Property Refunds() As Decimal
        Get
            Return mcRefunds
        End Get
        Set(ByVal value As Decimal)
            mcRefunds = value
        End Set
    End Property
    Public Property RefundsLastStmt() As Decimal
        Get
            Return mcRefundsLastStmt
        End Get
        Set(ByVal value As Decimal)
            mcRefundsLastStmt = value
        End Set
    End Property
    Public Property RefundsNextStmt() As Decimal
        Get
            Return mcRefundsNextStmt
        End Get
        Set(ByVal value As Decimal)
            mcRefundsNextStmt = value
        End Set
    End Property
End Class
