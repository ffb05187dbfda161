''' <summary>
''' One holiday of the open budget space. Pattern gives the day in the year. A holiday lasts
''' NumberDays days. With ObserveOnWeekend True, a holiday falling on a Saturday is observed on the
''' Friday before and one falling on a Sunday on the Monday after.
''' </summary>
Public Class C_Holiday

    Private mbObserveOnWeekend As Boolean = True
    Private mdNextObservance As Date = Date.MinValue
    Private miListOrder As Integer = 0
    Private miNumberDays As Integer = 1
    Private moPattern As New C_YearlyPattern
    Private mtKey As String = String.Empty
    Private mtName As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    Public Property ListOrder() As Integer
        Get
            Return miListOrder
        End Get
        Set(ByVal value As Integer)
            miListOrder = value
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

    Public Property NextObservance() As Date
        Get
            Return mdNextObservance
        End Get
        Set(ByVal value As Date)
            mdNextObservance = value
        End Set
    End Property

    Public Property NumberDays() As Integer
        Get
            Return miNumberDays
        End Get
        Set(ByVal value As Integer)
            miNumberDays = value
        End Set
    End Property

    Public Property ObserveOnWeekend() As Boolean
        Get
            Return mbObserveOnWeekend
        End Get
        Set(ByVal value As Boolean)
            mbObserveOnWeekend = value
        End Set
    End Property

    Public Property Pattern() As C_YearlyPattern
        Get
            Return moPattern
        End Get
        Set(ByVal value As C_YearlyPattern)
            moPattern = value
        End Set
    End Property

End Class
