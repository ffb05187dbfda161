Option Explicit On
Option Strict On

''' <summary>
''' Builds the spending-money column totals and the list of future draws. When the first
''' spending-money record is not shown, it stops early and leaves empty totals and an empty
''' FutureGets.
''' </summary>
Public Class C_Get_Projection_Spending_Money
    Private mbShown As Boolean
    Private mcColumnTotals() As Decimal
    Private moFutureGets As C_Projection_Payments
    Private moProjectionDates As C_Projection_Dates

    Public Sub New(ByVal NumberMonths As Integer)
        'This returns the dates for future gets (negative amounts in upcoming months)
        'It also sets the Column Totals
        'It will *NOT* configure the dates outside of the upcoming months

        mbShown = True
        ' Starts as a zero-length array, so ColumnTotals is never Nothing, even after the early
        ' exit.
        ReDim mcColumnTotals(-1)
        moFutureGets = New C_Projection_Payments


        'First get the necessary information about the Spending Money
        Dim coSpendingMonies As New C_Spending_Moneys(gtApp_Spending_Money_Path)

        'If there are no records, delete everything and reset the application.
        If coSpendingMonies.Count <= 0 Then

            coSpendingMonies.Delete()
            coSpendingMonies = Nothing

            'This will set up the folder and sample data file.
            'And we can now try to get the Spending Money data.
            moF_MDIMain.InitializeDataSet()
            coSpendingMonies = New C_Spending_Moneys(gtApp_Spending_Money_Path)
        End If

        ' Only the first spending-money record is used.
        Dim coSpendingMoney As C_Spending_Money = coSpendingMonies.Item(0)


        coSpendingMonies = Nothing

        If coSpendingMoney.Shown = False Then
            ' ProjectionDates is never assigned on this path, so it stays Nothing.
            mbShown = False
            Exit Sub
        End If


        'create a bill
        Dim coSpendingMoneyBill As New C_Bill
        With coSpendingMoneyBill
            .Name = gtSpendingMoneyName
            .NormalAmount = 0
            .TypeOfPattern = M_Enums.PatternType.Weekly

            Dim coWeeklyPattern As New C_Build_Weekly_Pattern(coSpendingMoney.Weeks, coSpendingMoney.PayWeekday)
            .WeeklyPattern = coWeeklyPattern.WeeklyPattern

            .OnWeekend = M_Enums.OnWeekendAction.ThatDay
            .Active = True

            'Add amount changes to the payment
            'And calculate the start date for this lifespan.
            Dim coAmountChange As New C_Spending_Moneys_Change
            Dim coStartDate As New C_Date
            Dim X As Integer
            For X = 0 To coSpendingMoney.AmountChangeItems.Count - 1
                coAmountChange = coSpendingMoney.AmountChangeItem(X)

                ' The lifespan start comes from the first amount change. Only the last change is
                ' passed True.
                If X = 0 Then
                    'Initially this should be the first amount change date. But we will add to it later.
                    coStartDate.BaseDate = coAmountChange.StartDate
                End If

                If X = coSpendingMoney.AmountChangeItems.Count - 1 Then
                    .AddAmountChange(coAmountChange, True)
                Else
                    .AddAmountChange(coAmountChange, False)
                End If
            Next

            'Move the start date forward to the pay weekday.
            'This keeps the check on the DayOfWeek enumeration in the .Net framework.

            Do Until coStartDate.BaseDate.DayOfWeek = coSpendingMoney.PayWeekday
                ' Adds at most six days, landing on the first PayWeekday on or after the first
                ' change date.
                coStartDate.AddDays(1)
            Loop

            .LifeSpan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, coStartDate.BaseDate, 0, Date.MinValue)

        End With

        'Now calculate the projection dates.
        Dim coCalculatePaymentDates As New C_Calculate_Projection_Dates(NumberMonths)
        moProjectionDates = coCalculatePaymentDates.ProjectionDates
        coCalculatePaymentDates = Nothing

        'Now get the payments for the spending money
        'The payments need to start as far back as the begin of these projections.
        Dim coProjectionPayments As C_Projection_Payments
        coProjectionPayments = New C_Get_Projection_Payments(coSpendingMoneyBill, moProjectionDates, False).ProjectionPayments


        If (coProjectionPayments.Count > 0) AndAlso (coSpendingMoneyBill.AmountChangeCount > 0) Then
            coProjectionPayments = New C_Apply_Bill_Adjustments(coSpendingMoneyBill, coProjectionPayments, moProjectionDates).ProjectionPayments
        End If

        If (coProjectionPayments.Count > 0) AndAlso (coSpendingMoneyBill.AmountChangeCount > 0) Then
            coProjectionPayments = New C_Apply_Bill_Adjustments(coSpendingMoneyBill, coProjectionPayments, moProjectionDates).ProjectionPayments
        End If

        Dim lcProjectionItem As C_Projection_Payment


        'Calculate the totals for the spending money column.
        ReDim mcColumnTotals(moProjectionDates.UBound - 2)

        'First do the totals
        For Each lcProjectionItem In coProjectionPayments.Items
            For X As Integer = 0 To moProjectionDates.UBound - 1
                If X > 0 Then
                    ' Sort strings are compared as text. Range X runs from date X up to but not
                    ' including date X+1. A payment on or before date 0 is listed but not totalled;
                    ' one on or after date UBound matches no range, so it is neither totalled nor listed.
                    If (lcProjectionItem.PaymentSortDate >= moProjectionDates.SortDateString(X)) AndAlso (lcProjectionItem.PaymentSortDate < moProjectionDates.SortDateString(X + 1)) Then
                        ' Range X is added to column X - 1, so with UBound 5 the ranges 1 to 4
                        ' fill columns 0 to 3.
                        mcColumnTotals(X - 1) += lcProjectionItem.PaymentAmount
                        ' Draws in the last range count toward the totals but are not listed as
                        ' future gets.
                        If X < moProjectionDates.UBound - 1 Then
                            moFutureGets.Items.Add(lcProjectionItem)
                        End If
                        ' Each payment lands in one range only.
                        Exit For
                    End If
                Else
                    If lcProjectionItem.PaymentSortDate <= moProjectionDates.SortDateString(X) Then
                        moFutureGets.Items.Add(lcProjectionItem)
                    End If
                End If
            Next
        Next

        'Next we need to handle the situations where there isn't a "get" in the last available projection date.
        Select Case coSpendingMoney.FundedOn
            Case M_Enums.FundedOn.First
                Select Case moProjectionDates.PaymentsStartDate.BaseDate.Day
                    Case 1 To 14
                        For X As Integer = 0 To mcColumnTotals.GetUpperBound(0) - 1 Step 2
                            mcColumnTotals(X) += mcColumnTotals(X + 1)
                            mcColumnTotals(X + 1) = 0
                        Next

                    Case 15 To 28
                        ' Column 0 is cleared, and the pairing starts at column 1 instead.
                        mcColumnTotals(0) = 0
                        For X As Integer = 1 To mcColumnTotals.GetUpperBound(0) - 1 Step 2
                            mcColumnTotals(X) += mcColumnTotals(X + 1)
                            mcColumnTotals(X + 1) = 0
                        Next

                End Select
            Case M_Enums.FundedOn.Fifteenth
                Select Case moProjectionDates.PaymentsStartDate.BaseDate.Day
                    Case 1 To 14
                        mcColumnTotals(0) = 0
                        For X As Integer = 1 To mcColumnTotals.GetUpperBound(0) - 1 Step 2
                            mcColumnTotals(X) += mcColumnTotals(X + 1)
                            mcColumnTotals(X + 1) = 0
                        Next
                    Case 15 To 28
                        For X As Integer = 0 To mcColumnTotals.GetUpperBound(0) - 1 Step 2
                            mcColumnTotals(X) += mcColumnTotals(X + 1)
                            mcColumnTotals(X + 1) = 0
                        Next
                End Select
        End Select
    End Sub

    Public ReadOnly Property ColumnTotals() As Decimal()
        Get
            ' Returns the internal array, so changing an element changes this object's totals.
            ColumnTotals = mcColumnTotals
        End Get
    End Property

    Public ReadOnly Property FutureGets() As C_Projection_Payments
        Get
            FutureGets = moFutureGets
        End Get
    End Property

    Public ReadOnly Property ProjectionDates() As C_Projection_Dates
        Get
            ProjectionDates = moProjectionDates
        End Get
    End Property

    Public ReadOnly Property Shown() As Boolean
        Get
            Shown = mbShown
        End Get
    End Property


End Class
