''' <summary>
''' Shows a saved pattern and lifespan in the pickers C_Populate_Pattern_Tabs filled, and reads the
''' lifespan back. Radio buttons and check boxes are taken in TabIndex order, as the
''' C_Build_*_Pattern classes read them.
''' </summary>
Public Class C_Show_Pattern_Tabs

    ''' <summary>
    ''' Lists a day of the month once: a Tag listed already is left as it is.
    ''' </summary>
    Public Sub AddMonthlyDay(ByVal MonthlyDays As ListView, ByVal Tag As String, ByVal Text As String)
        ' Items are matched on Tag, not on caption, so a day already in the list is never added
        ' twice, however its caption reads.
        For Each oItem As ListViewItem In MonthlyDays.Items
            If oItem.Tag.ToString = Tag Then Exit Sub
        Next
        ' The caption is only what the user sees; the Tag carries the day value that the duplicate
        ' check compares.
        Dim oNew As New ListViewItem(Text)
        oNew.Tag = Tag
        MonthlyDays.Items.Add(oNew)
    End Sub

    ''' <summary>
    ''' The lifespan the controls give; the caller reports its ErrorMsg when AnError.
    ''' </summary>
    Public Function ReadLifespan(ByVal Start As DateTimePicker, ByVal Occurs As RadioButton, ByVal OccursTimes As NumericUpDown, _
                                 ByVal StopDate As RadioButton, ByVal StopOn As DateTimePicker) As C_Lifespan
        ' Occurs is tested before StopDate, so if both were checked the count wins.
        ' Convert.ToInt32 turns the Decimal Value of the up-down into a whole count, and .Date
        ' drops the pickers' time of day.
        If Occurs.Checked Then
            Return New C_Lifespan(M_Enums.LifespanEnding.OccursNTimes, Start.Value.Date, Convert.ToInt32(OccursTimes.Value))
        ElseIf StopDate.Checked Then
            Return New C_Lifespan(M_Enums.LifespanEnding.StopDate, Start.Value.Date, 0, StopOn.Value.Date)
        End If
        ' This line is reached when neither Occurs nor StopDate is checked; the NoEndDate button
        ' itself is never read here.
        Return New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, Start.Value.Date)
    End Function

    Public Sub ShowLifespan(ByVal Lifespan As C_Lifespan, ByVal Start As DateTimePicker, ByVal Occurs As RadioButton, ByVal OccursTimes As NumericUpDown, _
                            ByVal StopDate As RadioButton, ByVal StopOn As DateTimePicker, ByVal NoEndDate As RadioButton)
        With Lifespan
            ' An empty start sort string leaves the picker on whatever date it already shows.
            If .StartDateSortString.Length > 0 Then Start.Value = .StartDate
            Select Case .LifespanEnd
                Case M_Enums.LifespanEnding.OccursNTimes
                    Occurs.Checked = True
                    ' A stored count of 0 or less shows as 1.
                    OccursTimes.Value = Math.Max(1, .OccursTimes)
                Case M_Enums.LifespanEnding.StopDate
                    StopDate.Checked = True
                    StopOn.Value = .StopDate
                ' Any other ending value falls to no end date.
                Case Else
                    NoEndDate.Checked = True
            End Select
        End With
    End Sub

    Public Sub ShowMonthlyTab(ByVal Pattern As C_MonthlyPattern, ByVal DayInMonth As RadioButton, ByVal MonthlyDayInMonth As ComboBox, ByVal MonthlyDays As ListView, _
                              ByVal Workday As RadioButton, ByVal MonthlyWorkdayInMonth As ComboBox, ByVal Ordinal As RadioButton, _
                              ByVal MonthlyWeekInMonth As ComboBox, ByVal MonthlyDayOfWeek As ComboBox, _
                              ByVal EveryMMonths As RadioButton, ByVal MonthlyEveryMMonths As NumericUpDown, ByVal InMonths As RadioButton, ByVal Months As GroupBox)
        With Pattern
            Select Case .TypeOfPattern
                Case M_Enums.TypeOfMonthlyPattern.NthDay
                    DayInMonth.Checked = True
                    ' Each listed day is first selected in the combo so that the combo's Text can
                    ' serve as the list caption. After the loop the combo stays on the last day.
                    For Each iDay As Integer In .NthValue
                        SelectComboboxItemByTag(MonthlyDayInMonth, iDay.ToString)
                        AddMonthlyDay(MonthlyDays, iDay.ToString, MonthlyDayInMonth.Text)
                    Next
                Case M_Enums.TypeOfMonthlyPattern.NthWorkday
                    Workday.Checked = True
                    ' Workday and ordinal patterns show only the first Nth value.
                    SelectComboboxItemByTag(MonthlyWorkdayInMonth, .NthValue(0).ToString)
                Case Else
                    Ordinal.Checked = True
                    SelectComboboxItemByTag(MonthlyWeekInMonth, .NthValue(0).ToString)
                    SelectComboboxItemByTag(MonthlyDayOfWeek, .OrdinalSelectionPattern.ToString)
            End Select
            ' Any progression other than EveryNMonths is shown as a set of checked months.
            If .MonthlyProgressionPattern = M_Enums.MonthlyProgression.EveryNMonths Then
                EveryMMonths.Checked = True
                MonthlyEveryMMonths.Value = Math.Max(1, .EveryMMonths)
            Else
                InMonths.Checked = True
                ' The group's check boxes, taken in TabIndex order, stand for the months, so
                ' Months(0) goes to the box with the lowest TabIndex. The group must hold at least
                ' twelve of them.
                Dim oMonths() As CheckBox = (From chkBox In Months.Controls.OfType(Of CheckBox)() Order By chkBox.TabIndex).ToArray
                For i As Integer = 0 To 11
                    oMonths(i).Checked = .Months(i)
                Next
            End If
        End With
    End Sub

    Public Sub ShowWeeklyTab(ByVal Pattern As C_WeeklyPattern, ByVal EveryNWeeks As NumericUpDown, ByVal TabWeekly As TabPage)
        EveryNWeeks.Value = Math.Max(1, Pattern.EveryNthWeek)
        ' WeekdayNumber counts from 1, so a value of 3 checks the third radio button in TabIndex
        ' order. Every radio button placed directly on the tab takes part in that order.
        Dim oRadios() As RadioButton = (From rdoBtn In TabWeekly.Controls.OfType(Of RadioButton)() Order By rdoBtn.TabIndex).ToArray
        oRadios(Pattern.WeekdayNumber - 1).Checked = True
    End Sub

    ''' <summary>
    ''' Shows all but the year interval, which not every caller offers.
    ''' </summary>
    Public Sub ShowYearlyTab(ByVal Pattern As C_YearlyPattern, ByVal DayInMonth As RadioButton, ByVal Workday As RadioButton, ByVal Ordinal As RadioButton, _
                             ByVal YearlyDayInMonth As ComboBox, ByVal YearlyWorkdayInMonth As ComboBox, _
                             ByVal YearlyWeekInMonth As ComboBox, ByVal YearlyDayOfWeek As ComboBox, ByVal YearlyMonth As ComboBox)
        With Pattern
            Select Case .TypeOfPattern
                Case M_Enums.TypeOfYearlyPattern.NthDay
                    DayInMonth.Checked = True
                    ' The yearly pattern has a single NthValue, not the array the monthly one
                    ' keeps.
                    SelectComboboxItemByTag(YearlyDayInMonth, .NthValue.ToString)
                Case M_Enums.TypeOfYearlyPattern.NthWorkday
                    Workday.Checked = True
                    SelectComboboxItemByTag(YearlyWorkdayInMonth, .NthValue.ToString)
                Case Else
                    Ordinal.Checked = True
                    SelectComboboxItemByTag(YearlyWeekInMonth, .NthValue.ToString)
                    SelectComboboxItemByTag(YearlyDayOfWeek, .OrdinalSelectionPattern.ToString)
            End Select
            ' The month is shown for every pattern type.
            SelectComboboxItemByTag(YearlyMonth, .SelectedMonth.ToString)
        End With
    End Sub

End Class
