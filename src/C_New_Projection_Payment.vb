''' <summary>
''' Builds one projected payment for a bill from a candidate date. The caller sets Bill,
''' ProjectionDates and ProjectionHolidays, then calls GetProjectionPayment and reads
''' NewProjectionPayment when the call returns True. A date on a Saturday, a Sunday or in the
''' holiday list (matched as a sort-date string) follows the bill's OnWeekend rule: the date is
''' kept, dropped, or walked to a workday by AdjustForHoliday. A False return leaves the previously
''' built payment in NewProjectionPayment.
''' </summary>
Public Class C_New_Projection_Payment
    Private moBill As C_Bill
    Private moProjectionDates As C_Projection_Dates
    ''' <summary>
    ''' Starts as an empty list, so the Contains checks still work if ProjectionHolidays is never
    ''' set.
    ''' </summary>
    Private moProjectionHolidays As New List(Of String)
    Private moProjectionPayment As C_Projection_Payment = Nothing

    Public Function GetProjectionPayment(ByVal NextPaymentDate As Date, Optional ByVal SkipAdjustments As Boolean = False) As Boolean
        Dim lbReturnValue As Boolean = False

        Dim lbMoved As Boolean = False

        Dim lxPaymentDate As New C_Date
        lxPaymentDate.BaseDate = NextPaymentDate

        ' adjust day if on weekend or holiday
        If lxPaymentDate.IsOnSaturday OrElse lxPaymentDate.IsOnSunday OrElse moProjectionHolidays.Contains(lxPaymentDate.SortDateString) Then
            ' ThatDay keeps the date, and NotReceived exits with the function's default False.
            ' When SkipAdjustments is True, the two moving cases leave the date where it is, so
            ' the payment is built on the weekend or holiday itself.
            Select Case moBill.OnWeekend
                Case OnWeekendAction.ThatDay
                Case OnWeekendAction.NotReceived
                    Exit Function
                Case OnWeekendAction.WorkdayAfter
                    If SkipAdjustments = False Then
                        lxPaymentDate = AdjustForHoliday(lxPaymentDate, 1)
                        lbMoved = True
                    End If
                Case OnWeekendAction.WorkdayBefore
                    If SkipAdjustments = False Then
                        lxPaymentDate = AdjustForHoliday(lxPaymentDate, -1)
                        lbMoved = True
                    End If
            End Select
        End If

        ' An unmoved date is accepted without a range check. A moved date must still pass
        ' DateInPaymentRange, so a shift past the edge of the range drops the payment.
        If lbMoved = False OrElse moProjectionDates.DateInPaymentRange(lxPaymentDate) Then
            moProjectionPayment = New C_Projection_Payment
            moProjectionPayment.PaymentDate = lxPaymentDate.BaseDate
            moProjectionPayment.PaymentAmount = moBill.NormalAmount
            lbReturnValue = True
        End If
        Return lbReturnValue
    End Function
#Region "Public Properties"
    Public WriteOnly Property Bill() As C_Bill
        Set(ByVal value As C_Bill)
            moBill = value
        End Set
    End Property
    Public ReadOnly Property NewProjectionPayment() As C_Projection_Payment
        Get
            Return moProjectionPayment
        End Get
    End Property
    Public WriteOnly Property ProjectionDates() As C_Projection_Dates
        Set(ByVal value As C_Projection_Dates)
            moProjectionDates = value
        End Set
    End Property
    Public WriteOnly Property ProjectionHolidays() As List(Of String)
        Set(ByVal value As List(Of String))
            moProjectionHolidays = value
        End Set
    End Property
#End Region
#Region "Private Section"
    ''' <summary>
    ''' Steps by AdjAmount before the first test and changes the given C_Date in place, then returns
    ''' that same object. For example, a Saturday moved by 1 is tested on Sunday and then on Monday,
    ''' and it stops on the first day that is not a listed holiday and passes IsWorkday.
    ''' </summary>
    Private Function AdjustForHoliday(ByVal PaymentDate As C_Date, ByVal AdjAmount As Integer) As C_Date
        Do
            PaymentDate.AddDays(AdjAmount)
            If moProjectionHolidays.Contains(PaymentDate.SortDateString) = False AndAlso PaymentDate.IsWorkday Then Exit Do
        Loop Until moProjectionHolidays.Contains(PaymentDate.SortDateString) = False AndAlso PaymentDate.IsWorkday
        Return PaymentDate
    End Function
#End Region
End Class
