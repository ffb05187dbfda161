''' <summary>
''' Turns a week interval and a chosen weekday into a C_WeeklyPattern exposed by WeeklyPattern. The
''' weekday can come from radio buttons in a GroupBox or TabPage, or from a DayOfWeek, and it is
''' stored as a 1-based number.
''' </summary>
Public Class C_Build_Weekly_Pattern
    Private moWP As C_WeeklyPattern

    Public Sub New(ByVal EveryNWeeks As Decimal, ByVal GrpWeekly As GroupBox)
        Dim intCounter As Integer

        moWP = New C_WeeklyPattern

        With moWP
            ' Convert.ToInt32 rounds a fractional Decimal to the nearest integer, with halves
            ' going to even, so 2.5 becomes 2.
            .EveryNthWeek = Convert.ToInt32(EveryNWeeks)
            Dim rb = From rBtn In GrpWeekly.Controls.OfType(Of RadioButton)() _
                     Order By rBtn.TabIndex

            ' WeekdayNumber is the 1-based position of the first checked button in tab order; if
            ' no button is checked, it is never assigned.
            For Each rBtn As RadioButton In rb
                intCounter = intCounter + 1
                If rBtn.Checked Then .WeekdayNumber = intCounter : Exit For
            Next
        End With
    End Sub

    Public Sub New(ByVal EveryNWeeks As Decimal, ByVal TabWeekly As TabPage)
        Dim intCounter As Integer

        moWP = New C_WeeklyPattern

        With moWP
            .EveryNthWeek = Convert.ToInt32(EveryNWeeks)
            Dim rb = From rBtn In TabWeekly.Controls.OfType(Of RadioButton)() _
                     Order By rBtn.TabIndex

            For Each rBtn As RadioButton In rb
                intCounter = intCounter + 1
                If rBtn.Checked Then .WeekdayNumber = intCounter : Exit For
            Next
        End With
    End Sub

    ''' <summary>
    ''' Takes the weekday directly instead of reading it from radio buttons.
    ''' </summary>
    Public Sub New(ByVal EveryNWeeks As Decimal, ByVal Weekday As DayOfWeek)
        moWP = New C_WeeklyPattern

        With moWP
            .EveryNthWeek = Convert.ToInt32(EveryNWeeks)
            ' DayOfWeek counts Sunday as 0, so adding 1 gives Sunday 1 through Saturday 7.
            .WeekdayNumber = Convert.ToInt32(CType(Weekday, Integer)) + 1
        End With
    End Sub

    Public ReadOnly Property WeeklyPattern() As C_WeeklyPattern
        Get
            Return moWP
        End Get
    End Property
End Class
