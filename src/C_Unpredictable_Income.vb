''' <summary>
''' One expected receipt of an unpredictable income.
''' </summary>
Public Class C_Unpredictable_Income

    Private mcAmount As Decimal = 0D
    ''' <summary>
    ''' A new receipt is due today until DueDate is set.
    ''' </summary>
    Private mdDueDate As Date = Date.Today
    Private mtDescription As String = String.Empty

    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set(ByVal value As Decimal)
            mcAmount = value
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

    Public Property DueDate() As Date
        Get
            Return mdDueDate
        End Get
        Set(ByVal value As Date)
            ' Drops the time of day, so a value in the afternoon of a day is stored as midnight of
            ' that day and compares equal to that day's other values.
            mdDueDate = value.Date
        End Set
    End Property

End Class
