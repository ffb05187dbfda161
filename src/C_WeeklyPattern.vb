''' <summary>
''' A weekly schedule: one weekday every Nth week. WeekdayNumber runs from 1 (Sunday) to 7
''' (Saturday).
''' </summary>
Public Class C_WeeklyPattern

    Private miEveryNthWeek As Integer = 1
    Private miWeekdayNumber As Integer = 1

    Public Property EveryNthWeek() As Integer
        Get
            Return miEveryNthWeek
        End Get
        Set(ByVal value As Integer)
            miEveryNthWeek = value
        End Set
    End Property

    ''' <summary>
    ''' The weekday as a DayOfWeek, e.g. WeekdayNumber 6 gives Friday.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property WeekDay() As DayOfWeek
        Get
            Return CType(miWeekdayNumber - 1, DayOfWeek)
        End Get
    End Property

    Public Property WeekdayNumber() As Integer
        Get
            Return miWeekdayNumber
        End Get
        Set(ByVal value As Integer)
            miWeekdayNumber = value
        End Set
    End Property

End Class
