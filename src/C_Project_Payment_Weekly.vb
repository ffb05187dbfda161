''' <summary>
''' Projects a bill paid on one weekday every Nth week, in the same way as C_Project_Payment_Yearly.
''' Bill and ProjectionDates must be set before DoProjection runs.
''' </summary>
Public Class C_Project_Payment_Weekly
    Inherits C_Project_Payment_Yearly

    Protected Overrides Function PatternDates(ByVal Bill As C_Bill, ByVal EndDate As C_Date) As List(Of String)
        ' The pattern's weekday every Nth week, counted from the first such weekday on or after
        ' the lifespan start, so earlier occurrences still count toward OccursTimes.
        Dim cleanDates As New List(Of String)
        Dim dteNext As New C_Date(Bill.LifeSpan.StartDate)
        Do Until dteNext.DayInWeek = Bill.WeeklyPattern.WeekDay
            dteNext.AddDays(1)
        Loop
        Do While dteNext.SortDateString <= EndDate.SortDateString
            cleanDates.Add(dteNext.SortDateString)
            dteNext.AddWeeks(Math.Max(1, Bill.WeeklyPattern.EveryNthWeek))
        Loop
        Return cleanDates
    End Function
End Class
