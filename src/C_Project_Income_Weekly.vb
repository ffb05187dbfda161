''' <summary>
''' Projects receipts for an income paid on one weekday every N weeks. Paycheck incomes send each
''' delayed pay date through the shared C_New_Projection_Income. Hourly incomes total each N-week
''' period from saved weekly schedules or per-weekday hours, and they skip unpaid holidays. Both
''' builders first find the first pattern weekday on or after the income start, then jump close to
''' the projection start while carrying the occurrence count. The caller sets Income and
''' ProjectionDates, calls DoProjection once and reads ProjectionIncomes, and the shared builder is
''' set to Nothing afterwards.
''' </summary>
Public Class C_Project_Income_Weekly
    Private moIncome As C_Income
    Private moNewProjectionIncome As New C_New_Projection_Income
    Private moProjectionDates As C_Projection_Dates
    Private moProjectionIncomes As New C_Projection_Incomes
    Private moProjectionHolidays As New List(Of String)

#Region "Do Projection"
    Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)
        If moIncome.LifeSpan.StartDateSortString > moProjectionDates.IncomeEndDate.SortDateString Then Return

        Dim lxGetHolidays As New C_Get_Holidays(moIncome, moProjectionDates)
        moProjectionHolidays = lxGetHolidays.ProjectionHolidays
        lxGetHolidays = Nothing

        With moNewProjectionIncome
            .Income = moIncome
            .ProjectionDates = moProjectionDates
            .ProjectionHolidays = moProjectionHolidays
        End With

        Select Case moIncome.TypeOfIncome
            Case IncomeType.Paycheck : BuildDatesForWeekly()
            Case IncomeType.Hourly : BuildDatesForHourlyWeekly()
        End Select
        moNewProjectionIncome = Nothing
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

    Private Sub BuildDatesForHourlyWeekly()

        Dim lbNextMonth As Boolean = True
        Dim lxNotHolidays As New C_Get_HolidaysNotPaid(moIncome, moProjectionDates)
        Dim lxWeekDay As DayOfWeek = moIncome.WeeklyPattern.WeekDay
        Dim lnEveryNthWeek As Integer = moIncome.WeeklyPattern.EveryNthWeek
        Dim lxDateEveryNth As New C_Date
        lxDateEveryNth.BaseDate = moIncome.LifeSpan.StartDate
        ' Finds the first pattern weekday on or after the income start. For example, a Wednesday
        ' start with a Friday pay day moves ahead two days.
        Do Until lxDateEveryNth.DayInWeek = lxWeekDay
            lxDateEveryNth.AddDays(1)
        Loop

        Dim lxDateNext As New C_Date
        Dim lnCtr As Integer = 1
        If lxDateEveryNth.SortDateString < moProjectionDates.IncomeStartDate.SortDateString Then
            Dim lxDM As New C_DateMethods
            Dim lxDS As New C_DateSpan
            ' Estimates the occurrence number before the projection start. For example, with N of
            ' 2, a first Friday of the 5th and a span of 4 weeks, (4 - 1) \ 2 gives 1, so the walk
            ' restarts on the 5th and then counts the 19th as 2 and the following pay date as 3.
            lnCtr = (lxDM.CalculateSpan(lxDateEveryNth.BaseDate, moProjectionDates.IncomeStartDate.BaseDate).Weeks - 1) \ lnEveryNthWeek
            If moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes AndAlso lnCtr > moIncome.LifeSpan.OccursTimes Then Exit Sub

            lxDateNext.BaseDate = lxDateEveryNth.BaseDate
            lxDateNext.AddWeeks((lnCtr - 1) * lnEveryNthWeek)
            ' Steps one cycle at a time until the projection dates accept the date. It abandons
            ' the projection once the date passes the income end date or the count passes
            ' OccursTimes.
            Do Until moProjectionDates(lxDateNext)
                lxDateNext.AddWeeks(lnEveryNthWeek)
                lnCtr += 1
                If lxDateNext.SortDateString > moProjectionDates.IncomeEndDate.SortDateString OrElse moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes AndAlso lnCtr > moIncome.LifeSpan.OccursTimes Then
                    Exit Sub
                End If
            Loop
        Else
            lxDateNext.BaseDate = lxDateEveryNth.BaseDate
        End If
        ' HoursPerDay entry 0 maps to DayOfWeek.Sunday, as in the monthly builder.
        Dim lxHoursPerDay As New Hashtable
        Dim lnDayOfWeek As Integer = -1
        For Each lnValue In moIncome.HoursPerDay
            lnDayOfWeek += 1
            lxHoursPerDay.Add(CType(lnDayOfWeek, DayOfWeek), lnValue)
        Next
        Dim lxWeeklySchedules As New C_WeeklySchedules(gtAPP_Weekly_Schedule_Path)

        moProjectionIncomes.SetDateRange()
        Dim lxDateWeeklySchedulesStart As C_Date = moProjectionDates.IncomeStartDate
        ' The schedule lookup is widened by three pay cycles on each side, so periods that
        ' straddle the projection edges still find their schedules.
        lxDateWeeklySchedulesStart.AddWeeks(lnEveryNthWeek * -3)
        Dim lxDateWeeklySchedulesEnd As C_Date = moProjectionDates.IncomeEndDate
        lxDateWeeklySchedulesEnd.AddWeeks(lnEveryNthWeek * 3)
        Dim lxWeeklySchedulesInRange As Hashtable = lxWeeklySchedules.SchedulesInDateRange(moIncome.Key, lxDateWeeklySchedulesStart.BaseDate, lxDateWeeklySchedulesEnd.BaseDate)

        Dim lxDateToCheck As New C_Date
        Dim lnNormalHoursPerDay As Decimal = 0.0
        Dim lnHoursWorked As Decimal = 0.0
        Dim lnIncomeForPayDate As Decimal = 0.0
        Dim lxProjectionIncome As New C_Projection_Income
        Dim lxScheduleWeek As New C_Weeks_Hours
        Dim lxPayDate As New C_Date
        Do
            lnIncomeForPayDate = 0.0
            lnHoursWorked = 0.0
            lxPayDate.SortDateString = lxDateNext.SortDateString
            AddPaycheckDelay(lxPayDate, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)

            ' AndAlso binds tighter than OrElse, so the stop-date test applies only to StopDate
            ' incomes. Any rejected pay date ends the loop.
            If (moProjectionDates(lxPayDate) = False) OrElse (moIncome.LifeSpan.LifespanEnd = LifespanEnding.StopDate) AndAlso (lxPayDate.SortDateString >= moIncome.LifeSpan.StopDateSortString) Then
                Exit Do
            End If

            If moProjectionDates(lxPayDate) = lbNextMonth Then

                ' The period covers the N weeks ending on the undelayed pay date. For a two-week
                ' cycle paid on the 28th, that is the 15th to the 28th. The monthly builder also ends
                ' its period on the undelayed date.
                lxDateToCheck.BaseDate = lxDateNext.BaseDate
                lxDateToCheck.AddWeeks(lnEveryNthWeek * -1)
                lxDateToCheck.AddDays(1)
                Do Until lxDateToCheck.SortDateString > lxDateNext.SortDateString
                    If lxWeeklySchedulesInRange.ContainsKey(lxDateToCheck.SortDateString) Then
                        lxScheduleWeek = CType(lxWeeklySchedulesInRange.Item(lxDateToCheck.SortDateString), C_Weeks_Hours)
                        ' Uses the same pay rule as the monthly hourly builder: regular hours are
                        ' dropped on unpaid holidays, while overtime is paid and counted with its
                        ' multiplier.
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
                            ' Days without a saved schedule fall back to the income's per-weekday
                            ' hours.
                            lnNormalHoursPerDay = CType(lxHoursPerDay.Item(lxDateToCheck.BaseDate.DayOfWeek), Decimal)
                            lnIncomeForPayDate += (moIncome.NormalAmount * lnNormalHoursPerDay)
                            lnHoursWorked += lnNormalHoursPerDay
                        End If
                    End If
                    lxDateToCheck.AddDays(1)
                Loop
                lxProjectionIncome = New C_Projection_Income
                ' The receipt carries the delayed pay date, even though its period ended on the
                ' undelayed one.
                lxProjectionIncome.ReceiptDate = lxPayDate.BaseDate
                lxProjectionIncome.ReceiptAmount = lnIncomeForPayDate
                lxProjectionIncome.Hours = lnHoursWorked
                lxProjectionIncome.IncomeKey = moIncome.Key
                lxProjectionIncome.Description = moIncome.Name
                moProjectionIncomes.Add(lxProjectionIncome)
                lnCtr += 1
            Else
                lnCtr += 1
            End If
            ' The counter carries on from the dates before the projection, so those count toward
            ' OccursTimes too.
            If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes) AndAlso (lnCtr > moIncome.LifeSpan.OccursTimes) Then Exit Do
            ' The next pattern date always comes from the undelayed date, so delays never
            ' accumulate.
            lxDateNext.AddWeeks(lnEveryNthWeek)
        Loop

    End Sub

    ''' <summary>
    ''' Builds weekly paycheck receipts. It uses the same start search and catch-up walk as the
    ''' hourly builder, and GetProjectionIncome supplies each receipt.
    ''' </summary>
    Private Sub BuildDatesForWeekly()

        Dim lxWeekDay As DayOfWeek = moIncome.WeeklyPattern.WeekDay
        Dim lnEveryNthWeek As Integer = moIncome.WeeklyPattern.EveryNthWeek
        Dim lxDateEveryNth As New C_Date
        lxDateEveryNth.BaseDate = moIncome.LifeSpan.StartDate
        Do Until lxDateEveryNth.DayInWeek = lxWeekDay
            lxDateEveryNth.AddDays(1)
        Loop

        Dim lxDateNext As New C_Date
        Dim lnCtr As Integer = 1
        If lxDateEveryNth.SortDateString < moProjectionDates.IncomeStartDate.SortDateString Then
            Dim lxDM As New C_DateMethods
            Dim lxDS As New C_DateSpan
            ' For example, with N of 1 and a span of 3 weeks, (3 - 1) \ 1 gives 2, so the walk
            ' starts one week after the first pay date, which is occurrence 2.
            lnCtr = (lxDM.CalculateSpan(lxDateEveryNth.BaseDate, moProjectionDates.IncomeStartDate.BaseDate).Weeks - 1) \ lnEveryNthWeek
            If moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes AndAlso lnCtr > moIncome.LifeSpan.OccursTimes Then Exit Sub

            lxDateNext.BaseDate = lxDateEveryNth.BaseDate
            lxDateNext.AddWeeks((lnCtr - 1) * lnEveryNthWeek)
            Do Until moProjectionDates(lxDateNext)
                lxDateNext.AddWeeks(lnEveryNthWeek)
                lnCtr += 1
                If lxDateNext.SortDateString > moProjectionDates.IncomeEndDate.SortDateString OrElse moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes AndAlso lnCtr > moIncome.LifeSpan.OccursTimes Then
                    Exit Sub
                End If
            Loop
        Else
            lxDateNext.BaseDate = lxDateEveryNth.BaseDate
        End If

        ' The counter carries on from the dates before the projection, so those count toward
        ' OccursTimes too.
        Dim lxDatePaycheck As New C_Date
        Do

            ' The delay is applied to a copy, so lxDateNext stays on the N-week grid.
            lxDatePaycheck.SortDateString = lxDateNext.SortDateString
            AddPaycheckDelay(lxDatePaycheck, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)

            If moProjectionDates(lxDatePaycheck) = False Then Exit Do
            ' Uses >=, so a pay date on the stop date itself is not received.
            If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.StopDate) AndAlso (lxDatePaycheck.SortDateString >= moIncome.LifeSpan.StopDateSortString) Then Exit Do

            ' The counter advances only for receipts GetProjectionIncome accepts, so those alone
            ' count toward OccursTimes after the catch-up walk.
            If moNewProjectionIncome.GetProjectionIncome(lxDatePaycheck.BaseDate) Then
                moProjectionIncomes.Add(moNewProjectionIncome.NewProjectionIncome)
                lnCtr += 1
                If moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes AndAlso lnCtr > moIncome.LifeSpan.OccursTimes Then Exit Do
            End If
            lxDateNext.AddWeeks(lnEveryNthWeek)
        Loop
    End Sub
#End Region
End Class
