''' <summary>
''' Lists twelve months of projected entries for the bill or income named by Key. Key and
''' TypeOfPreview are read in Load and must be set before showing.
''' </summary>
Public Class F_Preview
    Enum PreviewType
        Income
        Bill
        SinkingFunds
        Savings
    End Enum

    Private meTypeOfPreview As PreviewType
    Private mtKey As String

    Private Sub F_Preview_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' If Escape pressed then close
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_Preview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only Income and Bill are handled. Other types leave the list empty and the title
        ' unchanged. The designer title starts with a space, giving "Bill 12 Month Preview".
        Select Case meTypeOfPreview
            Case PreviewType.Income
                Me.Text = "Income" & Me.Text
                DisplayIncome()
            Case PreviewType.Bill
                Me.Text = "Bill" & Me.Text
                DisplayBill()
        End Select
    End Sub

    Private Sub btnCalendar_Click(sender As System.Object, e As System.EventArgs) Handles btnCalendar.Click
        Call OpenReferenceCalendar(Me)
        lblName.Focus()

    End Sub

    Public WriteOnly Property Key() As String
        ' Define Key of Bill or Income transaction being previewed
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    Public WriteOnly Property TypeOfPreview() As PreviewType
        Set(ByVal value As PreviewType)
            meTypeOfPreview = value
        End Set
    End Property

#Region "Bill Preview"
    Private Sub DisplayBill()
        Dim coBills As New C_Bills(gtApp_Bills_Path)
        Dim coBill As C_Bill = coBills.ItemByKey(mtKey)
        lblName.Text = coBill.GetNameWithStatus()

        Dim coProjDates As C_Projection_Dates = New C_Calculate_Projection_Dates(12).ProjectionDates()
        Dim coProjBills As C_Projection_Payments = New C_Get_Projection_Payments(coBill, coProjDates, False).ProjectionPayments()

        ' If amount changes exist 
        If coProjBills.Count > 0 Then
            ' Amount changes are applied only when at least one payment is projected.
            If coBill.AmountChangeCount > 0 Then
                ' Apply amount changes to reoccurring payments if in this date range
                ' and add changes for Unscheduled payments
                coProjBills = New C_Apply_Bill_Adjustments(coBill, coProjBills, coProjDates).ProjectionPayments()
            End If
        End If

        ' Process Unscheduled payments for patterns other than Unpredictable and None
        If Not coBill.TypeOfPattern = PatternType.Unpredictable AndAlso Not coBill.TypeOfPattern = PatternType.None Then
            ' Unscheduled payments are projected through a temporary Unpredictable bill with a
            ' blank pattern. They are appended after the regular payments, so they display in that
            ' order rather than by date.
            If coBill.UnscheduledPayments.Count > 0 Then
                Dim coBill2 As New C_Bill
                With coBill2
                    .TypeOfPattern = PatternType.Unpredictable
                    .Pattern = New C_BlankPattern
                    For Each coPayment As C_Unscheduled_Payment In coBill.UnscheduledPayments
                        coBill2.AddUnscheduledPayment(coPayment)
                    Next coPayment
                End With

                Dim coProjPayments2 As C_Projection_Payments = New C_Get_Projection_Payments(coBill2, coProjDates, False).ProjectionPayments()
                If coProjPayments2.Items.Count > 0 Then
                    For Each coProjPayment2 As C_Projection_Payment In coProjPayments2.Items
                        coProjBills.Items.Add(coProjPayment2)
                    Next coProjPayment2
                End If
                coBill2 = Nothing

            End If
        End If

        ' Remove unscheduled and reoccurring payments where both are present in the projection because
        ' later payments are in the Source file
        Dim coPayments As New C_Payments(PaymentsPath(coProjDates.Item(1, False).ToShortDateString))

        ' Payments already recorded for this bill in the payments file for the first projection
        ' date.
        Dim lcPayments As List(Of C_Payment) = coPayments.ItemsByObjectKey(coBill.Key)
        ' Runs backwards because items are removed while looping. A forward loop would skip the
        ' item after each removal.
        For lnLoop As Integer = coProjBills.Count - 1 To 0 Step -1
            Dim coProjBill As C_Projection_Payment = coProjBills.Items(lnLoop)
            Dim lcProjectedAmount As Decimal = coProjBill.PaymentAmount
            ' The amount and date checks must both match the same recorded payment.
            Dim ltSortDate As String = coProjBill.PaymentSortDate

            ' Does Amount and SortDate equal a projected payment
            If lcPayments.Exists(Function(x) x.ProjectedAmount = lcProjectedAmount AndAlso _
              x.DueDateSortDate = ltSortDate) Then
                ' Remove pending payment
                coProjBills.Remove(coProjBill)
            End If
        Next lnLoop

        lvwPreview.BeginUpdate()
        lvwPreview.Items.Clear()

        Dim coDateProperties As New C_DateProperties
        For Each coProjBill As C_Projection_Payment In coProjBills.Items
            If coProjBill.PaymentAmount <= 0 Then Continue For ' Do Not display 
            Dim lviItem As New ListViewItem
            With lviItem
                ' The zero-width first column carries the sort date.
                .SubItems(0).Text = coProjBill.PaymentSortDate
                With .SubItems
                    .Add(coProjBill.PaymentDate.ToShortDateString)
                    ' DayOfWeek counts Sunday as 0, so the +1 passes 1 for Sunday through 7 for
                    ' Saturday.
                    .Add(coDateProperties.WeekdayName(coProjBill.PaymentDate.DayOfWeek + 1))
                    .Add(MoneyFormat(coProjBill.PaymentAmount, False, 2, False))
                End With
            End With
            lvwPreview.Items.Add(lviItem)
        Next coProjBill

        lvwPreview.EndUpdate()

    End Sub
#End Region

#Region "Income Preview"
    Private Sub DisplayIncome()
        Dim coIncomes As New C_Incomes(gtApp_Incomes_Path)

        Dim coIncome As C_Income = coIncomes.ItemByKey(mtKey)
        lblName.Text = coIncome.GetNameWithStatus()

        Dim coProjDates As C_Projection_Dates = New C_Calculate_Projection_Dates(12).ProjectionDates()
        Dim coProjIncomes As C_Projection_Incomes = New C_Get_Projection_Incomes(coIncome, coProjDates, False).ProjectionIncomes()

        ' If amount changes exist 
        If coProjIncomes.Count > 0 Then
            If coIncome.AmountChangeCount > 0 Then
                ' Apply amount changes to reoccurring payments if in this date range
                ' and add changes for Unscheduled payments
                coProjIncomes = New C_Apply_Income_Adjustments(coIncome, coProjIncomes, coProjDates).ProjectionIncomes()
            End If
        End If

        lvwPreview.BeginUpdate()
        lvwPreview.Items.Clear()

        For Each coProjIncome As C_Projection_Income In coProjIncomes.Items
            ' Each pass pairs date lnLoop with lnLoop+1. A receipt is shown when its sort date is
            ' after the first and on or before the second. Receipts on or before the first
            ' projection date never appear.
            For lnLoop As Integer = 0 To coProjDates.UBound - 1
                ' Is Schedule Pay Date greater than Sort Date of lnLoop
                '  And Is Schedule Pay Date less than or equal lnLoop+1 Sort Date
                ' If YES then show it
                Dim lnLoop2 As Integer = lnLoop + 1

                ' This skips only the current period, but since the amount is fixed, the receipt
                ' is skipped in every period.
                If coProjIncome.ReceiptAmount <= 0 Then Continue For ' Do Not display 
                If coProjIncome.ReceiptSortDate > coProjDates.SortDateString(lnLoop) _
                    AndAlso coProjIncome.ReceiptSortDate <= coProjDates.SortDateString(lnLoop2) Then

                    Dim lviItem As New ListViewItem

                    lviItem.SubItems(0).Text = ""
                    With lviItem.SubItems
                        .Add(coProjIncome.ReceiptDate.ToShortDateString)
                        ' The enum name ignores the user's culture, unlike the weekday lookup in
                        ' the bill preview.
                        .Add(coProjIncome.ReceiptDate.DayOfWeek.ToString)
                        .Add(MoneyFormat(coProjIncome.ReceiptAmount, False, 2, False))
                    End With

                    lvwPreview.Items.Add(lviItem)
                End If
            Next lnLoop
        Next coProjIncome

        lvwPreview.EndUpdate()

    End Sub
#End Region

End Class
