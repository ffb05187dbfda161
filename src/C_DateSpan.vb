''' <summary>
''' Holds span counts and an error text that callers fill in; it does no date arithmetic itself and
''' only combines stored values in two read-only totals.
''' </summary>
Public Class C_DateSpan

    Dim mi1sts, mi15ths, miWeeks, miDays, miWorkdays As Integer
    Dim mtError As String

    Property Days() As Integer
        Get
            Return miDays
        End Get
        Set(ByVal Value As Integer)
            miDays = Value
        End Set
    End Property
    Property SpanError() As String
        Get
            Return mtError
        End Get
        Set(ByVal Value As String)
            mtError = Value
        End Set
    End Property
    ReadOnly Property IsError() As Boolean
        Get
            ' The error state is simply a non-empty SpanError; because this reads Length,
            ' SpanError must not be set to Nothing.
            If mtError.Length > 0 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    Property Number15ths() As Integer
        Get
            Return mi15ths
        End Get
        Set(ByVal Value As Integer)
            mi15ths = Value
        End Set
    End Property
    Property Number1sts() As Integer
        Get
            Return mi1sts
        End Get
        Set(ByVal Value As Integer)
            mi1sts = Value
        End Set
    End Property
    ReadOnly Property Number1stsAnd15ths() As Integer
        Get
            Return mi1sts + mi15ths
        End Get
    End Property
    ReadOnly Property TotalDays() As Integer
        Get
            ' Weeks are folded back into days, so 2 weeks and 3 days give 17.
            Return (miWeeks * 7) + miDays
        End Get
    End Property
    Property Weeks() As Integer
        Get
            Return miWeeks
        End Get
        Set(ByVal Value As Integer)
            miWeeks = Value
        End Set
    End Property
    Property Workdays() As Integer
        Get
            Return miWorkdays
        End Get
        Set(ByVal Value As Integer)
            miWorkdays = Value
        End Set
    End Property

    ''' <summary>
    ''' Every count starts at zero and the error starts as an empty string, so IsError is False on a
    ''' new instance.
    ''' </summary>
    Sub New()
        mi1sts = 0
        mi15ths = 0
        miWeeks = 0
        miDays = 0
        miWorkdays = 0
        mtError = String.Empty
    End Sub

End Class
