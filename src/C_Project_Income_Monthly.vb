''' <summary>
''' Projects receipts for an income on a monthly pattern. Paycheck incomes send each pattern date,
''' after the pay-date delay, through the shared C_New_Projection_Income. Hourly incomes compute
''' each pay from the days between consecutive pattern dates, using saved weekly schedules where
''' present and the income's per-weekday hours otherwise, and they skip unpaid holidays. The caller
''' sets Income and ProjectionDates, calls DoProjection and then reads ProjectionIncomes.
''' </summary>
Public Class C_Project_Income_Monthly
    Private moIncome As C_Income
    Private moNewProjectionIncome As New C_New_Projection_Income
    Private moProjectionDates As C_Projection_Dates
    Private moProjectionIncomes As New C_Projection_Incomes
    Private moProjectionHolidays As New List(Of String)
#Region "DoProjection"
    Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)
        If moIncome.LifeSpan.StartDateSortString > moProjectionDates.IncomeEndDate.SortDateString Then Return

        Dim lxGetHolidays As New C_Get_Holidays(moIncome, moProjectionDates)
        moProjectionHolidays = lxGetHolidays.ProjectionHolidays
        lxGetHolidays = Nothing

        ' Income types other than Paycheck and Hourly produce no receipts. Only the paycheck path
        ' configures the shared builder and then discards it.
        Select Case moIncome.TypeOfIncome
            Case IncomeType.Paycheck
                With moNewProjectionIncome
                    .Income = moIncome
                    .ProjectionDates = moProjectionDates
                    .ProjectionHolidays = moProjectionHolidays
                End With
                BuildDatesForMonthly()
                moNewProjectionIncome = Nothing
            Case IncomeType.Hourly
                BuildDatesForHourly()
        End Select

    End Sub
#End Region
#Region "Public Properties"
    Public WriteOnly Property Income() As C_Income
        Set(ByVal value As C_Income)
            moIncome = value
        End Set
    End Property
    Public WriteOnly Property ProjectionDates() As C_Projection_Dates
        Set(ByVal value As C_Projection_Dates)
            moProjectionDates = value
        End Set
    End Property
    Public ReadOnly Property ProjectionIncomes() As C_Projection_Incomes
        Get
            Return moProjectionIncomes
        End Get
    End Property
#End Region
#Region "Private Section"
    Private Sub BuildDatesForHourly()

        Dim lbNextMonth As Boolean = True
        Dim lxNotHolidays As New C_Get_HolidaysNotPaid(moIncome, moProjectionDates)

        Dim lxDM As New C_DateMethods
        Dim lxDateIncludeMonth As New C_Date
        ' Pattern dates are gathered from the first of the month before the income starts, so the
        ' first real pay date has a predecessor to mark where its period begins.
        lxDateIncludeMonth.BaseDate = lxDM.GetFirstDateInMonth(moIncome.LifeSpan.StartDate)
        lxDateIncludeMonth.AddMonths(-1)
        Dim lxDates As New List(Of String)
        With moIncome.MonthlyPattern
            ' Makes one GetDatesInRange call per NthValue entry, then merges the results. The
            ' ordinal sort keeps date order because every later comparison treats sort-date
            ' strings as ordered text.
            For lnNthIndex = 0 To .NthValue.GetUpperBound(0)
                lxDates.AddRange(.GetDatesInRange(lxDateIncludeMonth.BaseDate, moProjectionDates.IncomeEndDate.BaseDate, lnNthIndex))
            Next
        End With
        lxDates.Sort()
        ' The position in HoursPerDay becomes the weekday, so entry 0 maps to DayOfWeek.Sunday and
        ' entry 6 maps to Saturday.
        Dim lxHoursPerDay As New Hashtable
        Dim lnDayOfWeek As Integer = -1
        For Each lnValue In moIncome.HoursPerDay
            lnDayOfWeek += 1
            lxHoursPerDay.Add(CType(lnDayOfWeek, DayOfWeek), lnValue)
        Next
        Dim lxWeeklySchedules As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)

        moProjectionIncomes.SetDateRange()
        Dim lxDateWeeklySchedulesStart As New C_Date
        lxDateWeeklySchedulesStart = moProjectionDates.IncomeStartDate
        ' The schedule lookup is widened by six months on each side, so pay periods that begin
        ' before the projection can still find their schedules.
        lxDateWeeklySchedulesStart.AddMonths(-6)
        Dim lxDateWeeklySchedulesEnd As C_Date = moProjectionDates.IncomeEndDate
        lxDateWeeklySchedulesEnd.AddMonths(6)
        Dim lxWeeklySchedulesInRange As Hashtable = lxWeeklySchedules.SchedulesInDateRange(moIncome.Key, lxDateWeeklySchedulesStart.BaseDate, lxDateWeeklySchedulesEnd.BaseDate)
        ' Every pattern date from the income start on counts toward OccursTimes, whether it is
        ' inside the projection or not.
        Dim lnNumberOccurances As Integer = 1

        Dim lxPayDate As New C_Date
        Dim lxDateToCheck As New C_Date
        Dim lxDateQueryStart As New C_Date
        Dim lxProjectionIncome As C_Projection_Income = Nothing
        Dim lnNormalHoursPerDay As Decimal = 0.0
        Dim lnHoursWorked As Decimal = 0.0
        Dim lnIncomeForPayDate As Decimal = 0.0
        Dim lxScheduleWeek As New C_Weeks_Hours
        ' Starts at the second date because each period is bounded by the pattern date before it.
        For lnDateCtr = 1 To lxDates.Count - 1
            ' Earlier pattern dates only bound the first period.
            If lxDates(lnDateCtr) < moIncome.LifeSpan.StartDateSortString Then Continue For
            lnIncomeForPayDate = 0.0
            lnHoursWorked = 0.0
            lxPayDate.SortDateString = lxDates(lnDateCtr)
            ' The pay period ends on the undelayed pattern date, while the receipt carries the
            ' delayed date.
            lxDateQueryStart.BaseDate = lxPayDate.BaseDate
            AddPaycheckDelay(lxPayDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)
            If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.StopDate) AndAlso (lxPayDate.SortDateString >= moIncome.LifeSpan.StopDateSortString) Then Exit For

            ' lbNextMonth is never changed, so this branch runs whenever the projection dates
            ' accept the delayed pay date.
            If moProjectionDates(lxPayDate) = lbNextMonth Then
                ' The period runs from the day after the previous pattern date through the current
                ' one. For example, with a previous date of the 1st and a current date of the
                ' 15th, the days checked are the 2nd through the 15th.
                lxDateToCheck.SortDateString = lxDates(lnDateCtr - 1)
                lxDateToCheck.AddDays(1)
                Do Until lxDateToCheck.SortDateString > lxDateQueryStart.SortDateString
                    If lxWeeklySchedulesInRange.ContainsKey(lxDateToCheck.SortDateString) Then
                        lxScheduleWeek = CType(lxWeeklySchedulesInRange.Item(lxDateToCheck.SortDateString), C_Weeks_Hours)
                        ' Regular hours are skipped on unpaid holidays, but overtime is not. For
                        ' example, a NormalAmount of 20 with 8 regular hours and 2 overtime hours
                        ' at 1.5 adds 160 + 60 = 220, and Hours rises by 11 because overtime is
                        ' counted weighted.
                        If lxNotHolidays.DateIsUnpaidHoliday(lxDateToCheck.SortDateString) = False Then
                            lnIncomeForPayDate += (moIncome.NormalAmount * lxScheduleWeek.RegularHours)
                            lnHoursWorked += lxScheduleWeek.RegularHours
                        End If
                        If lxScheduleWeek.OvertimeHours > 0D Then
                            lnIncomeForPayDate += moIncome.NormalAmount * (lxScheduleWeek.OvertimeHours * lxScheduleWeek.OvertimeMultiplier)
                            lnHoursWorked += (lxScheduleWeek.OvertimeHours * lxScheduleWeek.OvertimeMultiplier)
                        End If
                    Else
                        If lxNotHolidays.DateIsUnpaidHoliday(lxDateToCheck.SortDateString) = False Then
                            ' Days without a saved schedule use the per-weekday hours from the
                            ' income.
                            lnNormalHoursPerDay = CType(lxHoursPerDay.Item(lxDateToCheck.BaseDate.DayOfWeek), Decimal)
                            lnIncomeForPayDate += (moIncome.NormalAmount * lnNormalHoursPerDay)
                            lnHoursWorked += lnNormalHoursPerDay
                        End If
                    End If
                    lxDateToCheck.AddDays(1)
                Loop

                lxProjectionIncome = New C_Projection_Income
                lxProjectionIncome.ReceiptDate = lxPayDate.BaseDate
                lxProjectionIncome.ReceiptAmount = lnIncomeForPayDate
                lxProjectionIncome.Hours = lnHoursWorked
                lxProjectionIncome.IncomeKey = moIncome.Key
                lxProjectionIncome.Description = moIncome.Name
                moProjectionIncomes.Add(lxProjectionIncome)
                lnNumberOccurances += 1
            Else
                lnNumberOccurances += 1
            End If
            ' The counter starts at 1, so the loop stops after the pattern date whose count
            ' exceeds OccursTimes.
            If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes) AndAlso (lnNumberOccurances > moIncome.LifeSpan.OccursTimes) Then Exit For
        Next
    End Sub
    ''' <summary>
    ''' Walks the sorted pattern dates from the income start to the income end date. A date the
    ''' projection dates reject still uses up an occurrence. An accepted date that
    ''' GetProjectionIncome turns down does not.
    ''' </summary>
    Private Sub BuildDatesForMonthly()

        Dim lbNextMonth As Boolean = True
        Dim lxDates As New List(Of String)
        With moIncome.MonthlyPattern
            For lnNthIndex = 0 To .NthValue.GetUpperBound(0)
                lxDates.AddRange(.GetDatesInRange(moIncome.LifeSpan.StartDate, moProjectionDates.IncomeEndDate.BaseDate, lnNthIndex))
            Next
        End With
        lxDates.Sort()
        Dim lnNumberOccurances As Integer = 1

        Dim lxPayDate As New C_Date
        For Each ls In lxDates
            lxPayDate.SortDateString = ls
            AddPaycheckDelay(lxPayDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)
            ' Because the dates are sorted, the first delayed date on or after the stop date ends
            ' the whole projection.
            If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.StopDate) AndAlso (lxPayDate.SortDateString >= moIncome.LifeSpan.StopDateSortString) Then Exit Sub

            If moProjectionDates(lxPayDate) = lbNextMonth Then
                If moNewProjectionIncome.GetProjectionIncome(lxPayDate.BaseDate) Then
                    moProjectionIncomes.Add(moNewProjectionIncome.NewProjectionIncome)
                    lnNumberOccurances += 1
                End If
            Else
                lnNumberOccurances += 1
            End If
            If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes) AndAlso (lnNumberOccurances > moIncome.LifeSpan.OccursTimes) Then Exit Sub
        Next
    End Sub
#End Region
End Class
