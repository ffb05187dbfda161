Option Explicit On

''' <summary>
''' Bill and ProjectionDates must be set before DoProjection runs.
''' </summary>
Public Class C_Project_Payment_Yearly
    Private moBill As C_Bill
    Private moNewProjectionPayment As New C_New_Projection_Payment
    Private moProjectionDates As C_Projection_Dates
    Private moProjectionPayments As New C_Projection_Payments
    Private moProjectionHolidays As New List(Of String)

    Public Sub DoProjection(Optional ByVal SkipAdjustments As Boolean = False)
        ' A bill starting after the projection end gets no payments, and ProjectionPayments stays
        ' empty.
        If moBill.LifeSpan.StartDateSortString <= moProjectionDates.PaymentsEndDate(-1).SortDateString Then

            'Get all of the holidays in the projections date range.

            Dim coHolidays As New C_Get_Holidays(moBill, moProjectionDates)
            moProjectionHolidays = coHolidays.ProjectionHolidays
            coHolidays = Nothing

            'Now project all of the payments
            With moNewProjectionPayment
                .Bill = moBill

                .ProjectionDates = moProjectionDates
                .ProjectionHolidays = moProjectionHolidays
                ' Must run inside this block, after the bill, dates and holidays are handed to
                ' moNewProjectionPayment.
                BuildDatesForYearly(SkipAdjustments)

                ' Cleared here, so DoProjection can run only once per instance.
                moNewProjectionPayment = Nothing
            End With

            If moProjectionPayments.Count > 0 Then

                ' Past-due removal uses the due dates before they are moved earlier for lead time.
                Dim coRemovePastDue As New C_Remove_Payments_Past_Due(moProjectionPayments, moProjectionDates.PaymentOverdueDate)
                moProjectionPayments = coRemovePastDue.ProjectionPayments
                coRemovePastDue = Nothing

                'Now we need to adjust for the Payment Lead Time, if necessary.
                If moBill.PaymentLeadTime > 0 Then
                    Dim coDate As New C_Date

                    For Each item In moProjectionPayments.Items
                        Dim coProjectionPayment As C_Projection_Payment

                        coProjectionPayment = item
                        coDate.BaseDate = coProjectionPayment.PaymentDate
                        ' Moves each payment back by PaymentLeadTime days, using the holiday list
                        ' and WorkdayBefore. Items are changed in place.
                        coDate.AddDays(CInt(-moBill.PaymentLeadTime), moProjectionHolidays, M_Enums.OnWeekendAction.WorkdayBefore)
                        coProjectionPayment.PaymentDate = coDate.BaseDate
                    Next
                End If

            End If
        End If

    End Sub

    Public WriteOnly Property Bill() As C_Bill
        Set(ByVal Value As C_Bill)
            moBill = Value
        End Set
    End Property

    Public WriteOnly Property ProjectionDates() As C_Projection_Dates
        Set(ByVal Value As C_Projection_Dates)
            moProjectionDates = Value
        End Set
    End Property

    Public ReadOnly Property ProjectionPayments() As C_Projection_Payments
        Get
            Return moProjectionPayments
        End Get
    End Property

#Region " Private Code "


    ''' <summary>
    ''' The bill's pattern dates, as sort dates in date order, from the lifespan start to EndDate.
    ''' The weekly and monthly projections inherit this class and give their own pattern's dates.
    ''' </summary>
    Protected Overridable Function PatternDates(ByVal Bill As C_Bill, ByVal EndDate As C_Date) As List(Of String)
        Return Bill.YearlyPattern.GetDatesInRange(Bill.LifeSpan.StartDate, EndDate.BaseDate)
    End Function

    Private Sub BuildDatesForYearly(ByVal SkipAdjustments As Boolean)
        ' This is the date processing for a pattern with a yearly reoccurance
        ' As in every 3rd year or every 5th year.
        Dim blnHasFirst As Boolean = True
        Dim cleanDates As New List(Of String)
        ' Dates run from the lifespan start, not the projection start, so earlier occurrences
        ' still count toward OccursTimes.
        cleanDates = PatternDates(moBill, moProjectionDates.PaymentsEndDate(-1))

        Dim intOccursTimesCount As Integer = 1

        Dim dteWork As New C_Date

        For Each dteCleanDate As String In cleanDates
            If moBill.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate Then
                ' The stop date is exclusive. The loop exits here, so no later date is considered.
                If dteCleanDate >= moBill.LifeSpan.StopDateSortString Then
                    Exit For
                End If
            End If

            dteWork.SortDateString = dteCleanDate

            ' blnHasFirst is always True, so this only tests that the date falls in the payment
            ' range.
            If moProjectionDates.DateInPaymentRange(dteWork) = blnHasFirst Then
                'Yes, this date needs to be added to the projected dates along with the amount. Get the new payment now. 
                If moNewProjectionPayment.GetProjectionPayment(dteWork.BaseDate, SkipAdjustments) Then
                    'Next, add the new projection to the collection of projections.

                    moProjectionPayments.Add(moNewProjectionPayment.NewProjectionPayment)
                    ' A date in range whose payment is not produced is not counted.
                    intOccursTimesCount += 1
                End If
            Else
                intOccursTimesCount += 1
            End If

            'If we have occurred the required number of times then exit
            'this process.
            If moBill.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.OccursNTimes Then
                ' The count starts at 1. With OccursTimes 3, the loop exits after the third
                ' counted date, once the count reaches 4.
                If intOccursTimesCount > moBill.LifeSpan.OccursTimes Then
                    Exit For
                End If
            End If

        Next

    End Sub
#End Region

End Class
