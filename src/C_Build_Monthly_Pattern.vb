''' <summary>
''' Translates the state of monthly-recurrence form controls, or a funding choice, into a
''' C_MonthlyPattern held in moMP and exposed through MonthlyPattern. Each UI constructor first uses
''' the two flags to pick the day rule: nth day, nth workday, or ordinal week plus weekday. It then
''' picks the month rule from the third flag: every N months, or a set of checked months. The three
''' UI constructors differ only in the control that supplies the nth-day values: a ListView, a group
''' of checkboxes, or a single combo box. An empty month selection is reported through ErrorMsg
''' rather than thrown, so callers read AnError and ErrorMsg after construction.
''' </summary>
Public Class C_Build_Monthly_Pattern
    ''' <summary>
    ''' Built entirely inside whichever constructor runs, and every property reads through to it.
    ''' </summary>
    Private moMP As C_MonthlyPattern

    ''' <summary>
    ''' Monthly pattern built from UI; day in month
    ''' </summary>
    Public Sub New(ByVal DayInTheMonth As Boolean, ByRef MonthlyDayInMonth As ListView, _
                   ByVal WorkdayInTheMonth As Boolean, ByRef MonthlyWorkdayInMonth As ComboBox, _
                   ByRef MonthlyWeekInMonth As ComboBox, ByRef MonthlyDayOfWeek As ComboBox, _
                   ByVal EveryMMonths As Boolean, ByVal MonthlyEveryMMonths As Decimal, _
                   ByRef OccursGroup As GroupBox)

        ' Starts with one element, which the workday and ordinal branches fill and the nth-day
        ' branch resizes.
        Dim nth(0) As Integer
        Dim intN As Integer

        moMP = New C_MonthlyPattern

        If DayInTheMonth Then
            moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay
            ' Sized to every item in the ListView, not just selected ones, so an empty list gives
            ' a zero-length array.
            ReDim nth(MonthlyDayInMonth.Items.Count - 1)
            For intN = 0 To MonthlyDayInMonth.Items.Count - 1
                ' Each item's Tag must hold text that parses as an integer, otherwise Convert
                ' throws a FormatException.
                nth(intN) = Convert.ToInt32(MonthlyDayInMonth.Items.Item(intN).Tag.ToString)
            Next
            moMP.NthValue = nth
        ElseIf WorkdayInTheMonth Then
            moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthWorkday
            nth(0) = ComboboxItemTagAsInteger(MonthlyWorkdayInMonth)
            moMP.NthValue = nth
        Else
            ' When neither flag is set, the ordinal form applies: nth(0) holds the week-in-month
            ' and the day-of-week goes separately into OrdinalSelectionPattern.
            moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.Ordinal
            nth(0) = ComboboxItemTagAsInteger(MonthlyWeekInMonth)
            moMP.NthValue = nth
            Dim intO As Integer = ComboboxItemTagAsInteger(MonthlyDayOfWeek)
            moMP.OrdinalSelectionPattern = intO
        End If

        If EveryMMonths Then
            moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths
            moMP.EveryMMonths = MonthlyEveryMMonths
        Else
            moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.InOneOrMoreMonths
            ' Checkboxes sorted by TabIndex map in that order to months 0 through 11, so the tab
            ' order of the Occurs group decides which box is which month; months beyond the number
            ' of boxes stay False.
            Dim cb = From cBox In OccursGroup.Controls.OfType(Of CheckBox)() _
                     Order By cBox.TabIndex
            Dim intMCount As Integer = 0
            Dim blnMonths(11) As Boolean
            For intMonth = 0 To cb.Count - 1
                blnMonths(intMonth) = cb.ElementAt(intMonth).Checked
                If blnMonths(intMonth) Then intMCount = intMCount + 1
            Next

            ' With no month checked, Months is left unassigned and the problem surfaces only
            ' through ErrorMsg.
            If intMCount <= 0 Then
                moMP.ErrorMsg = "At least one 'Occurs in' month must be checked"
            Else
                moMP.Months = blnMonths
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the ListView version, except the nth days come from the checked boxes in a GroupBox,
    ''' ordered by TabIndex.
    ''' </summary>
    Public Sub New(ByVal DayInTheMonth As Boolean, ByRef MonthlyDayInMonth As GroupBox, _
                   ByVal WorkdayInTheMonth As Boolean, ByRef MonthlyWorkdayInMonth As ComboBox, _
                   ByRef MonthlyWeekInMonth As ComboBox, ByRef MonthlyDayOfWeek As ComboBox, _
                   ByVal EveryMMonths As Boolean, ByVal MonthlyEveryMMonths As Decimal, _
                   ByRef OccursGroup As GroupBox)

        Dim nth(0) As Integer

        moMP = New C_MonthlyPattern

        If DayInTheMonth Then
            moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay

            Dim cb = From cBox In MonthlyDayInMonth.Controls.OfType(Of CheckBox)() _
                     Order By cBox.TabIndex

            Dim oArr As New C_Arrays
            ' Empties nth so that only checked days are stored; with nothing checked, NthValue
            ' receives a zero-length array.
            ReDim nth(-1)

            For intDay = 0 To cb.Count - 1
                If cb.ElementAt(intDay).Checked Then
                    ' The last box in tab order is stored as 0, while every other box at position
                    ' i stores i + 1; e.g. checking the second and the last box gives {2, 0}.
                    If intDay = cb.Count - 1 Then
                        oArr.AddIntegerToArray(nth, 0)
                    Else
                        oArr.AddIntegerToArray(nth, intDay + 1)
                    End If
                End If
            Next

            moMP.NthValue = nth
        ElseIf WorkdayInTheMonth Then
            moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthWorkday
            nth(0) = ComboboxItemTagAsInteger(MonthlyWorkdayInMonth)
            moMP.NthValue = nth
        Else
            moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.Ordinal
            nth(0) = ComboboxItemTagAsInteger(MonthlyWeekInMonth)
            moMP.NthValue = nth
            Dim intO As Integer = ComboboxItemTagAsInteger(MonthlyDayOfWeek)
            moMP.OrdinalSelectionPattern = intO
        End If

        If EveryMMonths Then
            moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths
            moMP.EveryMMonths = MonthlyEveryMMonths
        Else
            moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.InOneOrMoreMonths
            Dim cb = From cBox In OccursGroup.Controls.OfType(Of CheckBox)() _
                     Order By cBox.TabIndex
            Dim intMCount As Integer = 0
            Dim blnMonths(11) As Boolean
            For intMonth = 0 To cb.Count - 1
                blnMonths(intMonth) = cb.ElementAt(intMonth).Checked
                If blnMonths(intMonth) Then intMCount = intMCount + 1
            Next

            If intMCount <= 0 Then
                moMP.ErrorMsg = "At least one 'Occurs in' month must be checked"
            Else
                moMP.Months = blnMonths
            End If
        End If
    End Sub

    ''' <summary>
    ''' Here a single combo box supplies one nth-day value, so nth always has exactly one element.
    ''' </summary>
    Public Sub New(ByVal DayInTheMonth As Boolean, ByRef MonthlyDayInMonth As ComboBox, _
               ByVal WorkdayInTheMonth As Boolean, ByRef MonthlyWorkdayInMonth As ComboBox, _
               ByRef MonthlyWeekInMonth As ComboBox, ByRef MonthlyDayOfWeek As ComboBox, _
               ByVal EveryMMonths As Boolean, ByVal MonthlyEveryMMonths As Decimal, _
               ByRef OccursGroup As GroupBox)

        Dim nth(0) As Integer

        moMP = New C_MonthlyPattern

        If DayInTheMonth Then
            moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay
            nth(0) = ComboboxItemTagAsInteger(MonthlyDayInMonth)
            moMP.NthValue = nth
        ElseIf WorkdayInTheMonth Then
            moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthWorkday
            nth(0) = ComboboxItemTagAsInteger(MonthlyWorkdayInMonth)
            moMP.NthValue = nth
        Else
            moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.Ordinal
            nth(0) = ComboboxItemTagAsInteger(MonthlyWeekInMonth)
            moMP.NthValue = nth
            Dim intO As Integer = ComboboxItemTagAsInteger(MonthlyDayOfWeek)
            moMP.OrdinalSelectionPattern = intO
        End If

        If EveryMMonths Then
            moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths
            moMP.EveryMMonths = MonthlyEveryMMonths
        Else
            moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.InOneOrMoreMonths
            Dim cb = From cBox In OccursGroup.Controls.OfType(Of CheckBox)() _
                     Order By cBox.TabIndex
            Dim intMCount As Integer = 0
            Dim blnMonths(11) As Boolean
            For intMonth = 0 To cb.Count - 1
                blnMonths(intMonth) = cb.ElementAt(intMonth).Checked
                If blnMonths(intMonth) Then intMCount = intMCount + 1
            Next

            If intMCount <= 0 Then
                moMP.ErrorMsg = "At least one 'Occurs in' month must be checked"
            Else
                moMP.Months = blnMonths
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a fixed pattern from a funding option: the nth day or days of every month, shifted by
    ''' the configured ColumnAdjustment.
    ''' </summary>
    Public Sub New(ByVal FundedOn As M_Enums.FundedOn)
        Dim nth(0) As Integer

        moMP = New C_MonthlyPattern

        ' A FundedOn value matching none of these cases leaves nth as its single default element,
        ' 0.
        Select Case FundedOn
            Case M_Enums.FundedOn.First
                ' Example: with ColumnAdjustment 0, First gives {1}, Fifteenth gives {15} and Both
                ' gives {1, 15}; an adjustment of 1 gives {2}, {16} and {2, 16}.
                nth(0) = 1 + Convert.ToInt32(LocalINIValues.ColumnAdjustment)

            Case M_Enums.FundedOn.Fifteenth
                nth(0) = 15 + Convert.ToInt32(LocalINIValues.ColumnAdjustment)

            Case M_Enums.FundedOn.Both
                ReDim nth(1)
                nth(0) = 1 + Convert.ToInt32(LocalINIValues.ColumnAdjustment)
                nth(1) = 15 + Convert.ToInt32(LocalINIValues.ColumnAdjustment)
        End Select

        moMP.TypeOfPattern = M_Enums.TypeOfMonthlyPattern.NthDay
        moMP.NthValue = nth
        moMP.MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths
        ' Funding dates recur every month, so the progression is every 1 month.
        moMP.EveryMMonths = 1
    End Sub

    ''' <summary>
    ''' Read together with ErrorMsg after construction; both pass straight through to the built
    ''' pattern.
    ''' </summary>
    Public ReadOnly Property AnError() As Boolean
        Get
            Return moMP.AnError
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return moMP.ErrorMsg
        End Get
    End Property

    Public ReadOnly Property MonthlyPattern() As C_MonthlyPattern
        Get
            Return moMP
        End Get
    End Property
End Class
