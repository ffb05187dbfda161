''' <summary>
''' Turns a form's daily-recurrence controls into a C_DailyPattern: either every N days or a set of
''' weekdays. Both constructors do the same work. One reads a radio button and a group box, the
''' other a Boolean and a tab page. AnError, ErrorMsg and DailyPattern all read the one pattern
''' built in the constructor, so callers check the first two before using it.
''' </summary>
Public Class C_Build_Daily_Pattern

    Private moDP As New C_DailyPattern

    ' For SaveTemplate
    Public Sub New(DailyEveryNDays As RadioButton, NDays As Decimal, Grpbox As GroupBox)

        If DailyEveryNDays.Checked Then
            ' Convert.ToInt32 rounds half to even, so 2.5 days becomes 2 and 3.5 becomes 4.
            moDP.EveryNDays = Convert.ToInt32(NDays)
            moDP.TypeOfPattern = M_Enums.TypeOfDailyPattern.EveryNDays
        Else
            ' Sorting by TabIndex lets tab order decide the weekday: the box with the lowest
            ' TabIndex fills slot 0, the next fills slot 1, and so on.
            Dim loChecks = From cBox As CheckBox In Grpbox.Controls.OfType(Of CheckBox)()
                           Order By cBox.TabIndex

            Dim lbaDaysOfWeek(6) As Boolean
            Dim liDaysCount As Integer = 0

            For i = 0 To loChecks.Count - 1
                lbaDaysOfWeek(i) = loChecks.ElementAt(i).Checked
                If lbaDaysOfWeek(i) Then liDaysCount += 1
            Next

            ' With no box checked, only ErrorMsg is set, and TypeOfPattern and DaysOfWeek stay as
            ' the new pattern had them.
            If liDaysCount <= 0 Then
                moDP.ErrorMsg = "At least one 'Occurs on' day must be checked"
            Else
                moDP.DaysOfWeek = lbaDaysOfWeek
                moDP.TypeOfPattern = M_Enums.TypeOfDailyPattern.OnDaysOfWeek
            End If
        End If
    End Sub

    ' For SavePattern
    Public Sub New(ByVal DailyEveryNDays As Boolean, ByVal NDays As Decimal,
                   Optional ByVal TabDaily As TabPage = Nothing)

        If DailyEveryNDays Then
            moDP.EveryNDays = Convert.ToInt32(NDays)
            moDP.TypeOfPattern = M_Enums.TypeOfDailyPattern.EveryNDays
        Else
            ' TabDaily is read only on this branch, so it may be omitted when DailyEveryNDays is
            ' True.
            Dim loChecks = From cBox As CheckBox In TabDaily.Controls.OfType(Of CheckBox)()
                           Order By cBox.TabIndex

            Dim lbaDaysOfWeek(6) As Boolean
            Dim liDaysCount As Integer = 0

            For i = 0 To loChecks.Count - 1
                lbaDaysOfWeek(i) = loChecks.ElementAt(i).Checked
                If lbaDaysOfWeek(i) Then liDaysCount += 1
            Next

            If liDaysCount <= 0 Then
                moDP.ErrorMsg = "At least one 'Occurs on' day must be checked"
            Else
                moDP.DaysOfWeek = lbaDaysOfWeek
                moDP.TypeOfPattern = M_Enums.TypeOfDailyPattern.OnDaysOfWeek
            End If
        End If
    End Sub

    Public ReadOnly Property AnError As Boolean
        Get
            ' Returns True if there is an error
            Return moDP.AnError
        End Get
    End Property

    Public ReadOnly Property DailyPattern As C_DailyPattern
        Get
            Return moDP
        End Get
    End Property

    Public ReadOnly Property ErrorMsg As String
        Get
            Return moDP.ErrorMsg
        End Get
    End Property

End Class
