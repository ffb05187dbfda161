''' <summary>
''' Projects receipts for an income on a daily pattern, either every N days or on selected weekdays.
''' The caller sets Income and ProjectionDates, calls DoProjection and then reads ProjectionIncomes.
''' DoProjection fetches holidays through C_Get_Holidays and hands the income, dates and holidays to
''' the shared C_New_Projection_Income. Each builder asks that object for one receipt per candidate
''' pay date and appends the accepted receipts. The shared object is set to Nothing at the end, so a
''' second DoProjection call on the same instance finds it Nothing.
''' </summary>
Public Class C_Project_Income_Daily
    Private moIncome As C_Income
    Private moNewProjectionIncome As New C_New_Projection_Income
    Private moProjectionDates As C_Projection_Dates
    Private moProjectionIncomes As New C_Projection_Incomes
    Private moProjectionHolidays As New List(Of String)
#Region "Do Projection"
    Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)

        ' Sort-date strings are compared as text. An income that starts after the income end date
        ' yields no receipts, and holidays are never fetched.
        If moIncome.LifeSpan.StartDateSortString > moProjectionDates.IncomeEndDate.SortDateString Then Return

        Dim lxGetHolidays As New C_Get_Holidays(moIncome, moProjectionDates)
        moProjectionHolidays = lxGetHolidays.ProjectionHolidays
        lxGetHolidays = Nothing

        With moNewProjectionIncome
            .Income = moIncome
            .ProjectionDates = moProjectionDates
            .ProjectionHolidays = moProjectionHolidays
        End With

        Select Case moIncome.DailyPattern.TypeOfPattern
            Case TypeOfDailyPattern.EveryNDays : BuildDatesForEveryNDays()
            Case TypeOfDailyPattern.OnDaysOfWeek : BuildDatesForOnDaysOfWeek()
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
    Private Sub BuildDatesForEveryNDays()
        Dim lxDateNext As New C_Date
        Dim lnCtr As Integer = 1
        If moIncome.LifeSpan.StartDateSortString < moProjectionDates.IncomeStartDate.SortDateString Then
            Dim lxDM As New C_DateMethods
            Dim lxDS As New C_DateSpan
            ' Estimates the occurrence number just before the projection start. For example, with
            ' N of 7 and a span of 21 days, (21 - 1) \ 7 gives 2, so the walk starts at the second
            ' occurrence, income start plus 7 days.
            lnCtr = (lxDM.CalculateSpan(moIncome.LifeSpan.StartDate, moProjectionDates.IncomeStartDate.BaseDate).TotalDays - 1) \ moIncome.DailyPattern.EveryNDays
            If moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes AndAlso lnCtr > moIncome.LifeSpan.OccursTimes Then Exit Sub

            lxDateNext.BaseDate = moIncome.LifeSpan.StartDate
            lxDateNext.AddDays((lnCtr - 1) * moIncome.DailyPattern.EveryNDays)
            ' Steps one period at a time until the projection dates accept the date, keeping lnCtr
            ' equal to that date's occurrence number. The walk gives up once the date passes the
            ' income end date or the count passes OccursTimes.
            Do Until moProjectionDates(lxDateNext)
                lxDateNext.AddDays(moIncome.DailyPattern.EveryNDays)
                lnCtr += 1
                If lxDateNext.SortDateString > moProjectionDates.IncomeEndDate.SortDateString OrElse moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes AndAlso lnCtr > moIncome.LifeSpan.OccursTimes Then
                    Exit Sub
                End If
            Loop
        Else
            lxDateNext.BaseDate = moIncome.LifeSpan.StartDate
            lnCtr = 1
        End If

        ' The counter carries on from the dates before the projection, so the OccursNTimes check
        ' below counts those as well as receipts added by this loop.
        Dim lxDatePaycheck As New C_Date
        Do
            lxDatePaycheck.BaseDate = lxDateNext.BaseDate
            ' The delay is applied to a copy, so lxDateNext stays on the pattern and the spacing
            ' does not drift.
            AddPaycheckDelay(lxDatePaycheck, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)

            If moProjectionDates(lxDatePaycheck) = False Then Exit Do
            ' Uses a strict comparison, so a receipt falling on the stop date itself is kept here,
            ' while the weekday builder drops it.
            If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.StopDate) AndAlso (lxDatePaycheck.SortDateString > moIncome.LifeSpan.StopDateSortString) Then Exit Do

            ' The counter advances only when GetProjectionIncome returns True.
            If moNewProjectionIncome.GetProjectionIncome(lxDatePaycheck.BaseDate) Then
                moProjectionIncomes.Add(moNewProjectionIncome.NewProjectionIncome)
                lnCtr += 1
                If moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes AndAlso lnCtr > moIncome.LifeSpan.OccursTimes Then Exit Do
            End If
            lxDateNext.AddDays(moIncome.DailyPattern.EveryNDays)
        Loop
    End Sub
    Private Sub BuildDatesForOnDaysOfWeek()

        Dim lxDaysOfWeek As List(Of Integer) = moIncome.DailyPattern.SelectedDays
        Dim lnNumberOccurances As Integer = 0
        ' Counts the selected weekdays from the income start through the day before the projection
        ' start. If those alone reach OccursTimes, nothing is projected.
        If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes) AndAlso (moIncome.LifeSpan.StartDate < moProjectionDates.IncomeStartDate.BaseDate) Then
            Dim lxDateMethods As New C_DateMethods
            lnNumberOccurances = lxDateMethods.GetNumberDaysInSpan(moIncome.LifeSpan.StartDate, moProjectionDates.IncomeStartDate.BaseDate.AddDays(-1), lxDaysOfWeek)
            If lnNumberOccurances >= moIncome.LifeSpan.OccursTimes Then Exit Sub
        End If

        Dim lxDateNext As New C_Date
        ' Begins at the later of the income start and the projection start.
        If moIncome.LifeSpan.StartDateSortString <= moProjectionDates.IncomeStartDate.SortDateString Then
            lxDateNext = moProjectionDates.IncomeStartDate
        Else
            lxDateNext.BaseDate = moIncome.LifeSpan.StartDate
        End If

        ' The earlier count only decides whether to project at all; the count restarts here at 0.
        lnNumberOccurances = 0
        Dim lxDatePaycheck As New C_Date
        Do
            lxDatePaycheck.BaseDate = lxDateNext.BaseDate
            AddPaycheckDelay(lxDatePaycheck, moIncome.PaycheckDelay, moProjectionHolidays, moIncome.OnWeekend)

            If moProjectionDates(lxDatePaycheck) = False Then Exit Do
            If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.StopDate) AndAlso (lxDatePaycheck.SortDateString >= moIncome.LifeSpan.StopDateSortString) Then Exit Do

            ' The weekday test uses the undelayed date, while the range and stop checks above use
            ' the delayed one. Because every day is walked, an unselected day whose delayed date
            ' falls outside the projection also ends the loop.
            If lxDaysOfWeek.Contains(lxDateNext.DayInWeek) Then
                If moNewProjectionIncome.GetProjectionIncome(lxDatePaycheck.BaseDate) Then
                    moProjectionIncomes.Add(moNewProjectionIncome.NewProjectionIncome)
                    lnNumberOccurances += 1
                    If (moIncome.LifeSpan.LifespanEnd = LifespanEnding.OccursNTimes) AndAlso (lnNumberOccurances >= moIncome.LifeSpan.OccursTimes) Then Exit Do
                End If
            End If
            lxDateNext.AddDays(1)
        Loop
    End Sub
#End Region
End Class
