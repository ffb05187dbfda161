''' <summary>
''' Projects a bill paid on monthly pattern dates, in the same way as C_Project_Payment_Yearly.
''' Bill and ProjectionDates must be set before DoProjection runs.
''' </summary>
Public Class C_Project_Payment_Monthly
    Inherits C_Project_Payment_Yearly

    Protected Overrides Function PatternDates(ByVal Bill As C_Bill, ByVal EndDate As C_Date) As List(Of String)
        ' The dates of every Nth value of the monthly pattern, merged into date order. They run
        ' from the lifespan start, so earlier occurrences still count toward OccursTimes.
        Dim cleanDates As New List(Of String)
        With Bill.MonthlyPattern
            For iNthIndex As Integer = 0 To .NthValue.GetUpperBound(0)
                For Each tDate As String In .GetDatesInRange(Bill.LifeSpan.StartDate, EndDate.BaseDate, iNthIndex)
                    If Not cleanDates.Contains(tDate) Then cleanDates.Add(tDate)
                Next
            Next
        End With
        cleanDates.Sort()
        Return cleanDates
    End Function
End Class
