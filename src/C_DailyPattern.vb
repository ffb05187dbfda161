''' <summary>
''' A daily schedule: every N days from the lifespan start, or on the checked weekdays.
''' DaysOfWeek(0) is Sunday and DaysOfWeek(6) is Saturday.
''' </summary>
Public Class C_DailyPattern

    Private mbaDaysOfWeek(6) As Boolean
    Private miEveryNDays As Integer = 1
    Private meTypeOfPattern As M_Enums.TypeOfDailyPattern = M_Enums.TypeOfDailyPattern.EveryNDays
    Private mtErrorMsg As String = String.Empty

    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property AnError() As Boolean
        Get
            Return mtErrorMsg.Length > 0
        End Get
    End Property

    Public Property DaysOfWeek() As Boolean()
        Get
            Return mbaDaysOfWeek
        End Get
        Set(ByVal value As Boolean())
            mbaDaysOfWeek = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property ErrorMsg() As String
        Get
            Return mtErrorMsg
        End Get
        Set(ByVal value As String)
            mtErrorMsg = value
        End Set
    End Property

    Public Property EveryNDays() As Integer
        Get
            Return miEveryNDays
        End Get
        Set(ByVal value As Integer)
            miEveryNDays = value
        End Set
    End Property

    ''' <summary>
    ''' The checked weekdays as DayOfWeek numbers, e.g. Monday and Friday give {1, 5}.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property SelectedDays() As List(Of Integer)
        Get
            Dim loDays As New List(Of Integer)
            For liDay As Integer = 0 To mbaDaysOfWeek.GetUpperBound(0)
                If mbaDaysOfWeek(liDay) Then loDays.Add(liDay)
            Next
            Return loDays
        End Get
    End Property

    Public Property TypeOfPattern() As M_Enums.TypeOfDailyPattern
        Get
            Return meTypeOfPattern
        End Get
        Set(ByVal value As M_Enums.TypeOfDailyPattern)
            meTypeOfPattern = value
        End Set
    End Property

End Class
