Public Class F_Allowance_Preview
    Private Sub F_AllowancePreview_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub F_AllowancePreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = gtSpendingMoneyName & " Preview"

        Dim cdp As New C_DateProperties
        lvwAllowance_Future.BeginUpdate()    'So user doesn't see the listview populate
        lvwAllowance_Future.Items.Clear()
        'formatted list for spending money after bring forward.
        Dim General_SortableList As New C_Get_Projection_Spending_Money(12)

        Dim columntotals() As Decimal = General_SortableList.ColumnTotals
        Dim entrydates As C_Projection_Dates = General_SortableList.ProjectionDates
        Dim paymententries As C_Projection_Payments = General_SortableList.FutureGets

        Dim cdm As New C_DateMethods

        Dim lvi As ListViewItem
        Dim ithisDate As New C_Date
        Dim blnHasFutures As Boolean = False
        'bring forward money

        For icounter As Integer = 0 To entrydates.UBound - 3
            If columntotals(icounter) > 0 Then 'positive money
                If blnHasFutures = False Then
                    blnHasFutures = True
                    ' Only the first positive date is kept; the Gets loop below drops any payment
                    ' dated before it. Totals at index i belong to the date at index i + 1.
                    ithisDate.BaseDate = entrydates.Item(icounter + 1, False)    'So we don't get old ones that are leftover from the bring forward
                End If

                lvi = New ListViewItem
                With lvi
                    ' The list sorts ascending on this first, zero-width column, so a set-aside's
                    ' key ends in "0" and sorts ahead of a Get with the same date ending in "1".
                    .SubItems(0).Text = cdm(entrydates.Item(icounter + 1, False)) & "0" 'hidden sorting property
                    .SubItems.Add(CType(entrydates.Item(icounter + 1, False), Date).ToShortDateString)
                    ' DayOfWeek is zero-based from Sunday, so adding 1 gives 1 to 7.
                    .SubItems.Add(cdp.WeekdayName(CType(entrydates.Item(icounter + 1, False), Date).DayOfWeek + 1))
                    .SubItems.Add(MoneyFormat(columntotals(icounter), False, 2, False))
                    .SubItems.Add(" ")   'placeholder in if they are going to be Gets
                End With

                lvwAllowance_Future.Items.Add(lvi)
            End If
        Next

        'The future Gets.
        For Each pm As C_Projection_Payment In paymententries.Items
            If pm.PaymentAmount > 0 Then
                ' With no positive set-aside at all, no Gets are listed either.
                If blnHasFutures Then
                    ' Compared as sort-date strings, so a Get on the same date is still shown.
                    If pm.PaymentSortDate >= ithisDate.SortDateString Then
                        lvi = New ListViewItem
                        With lvi
                            .SubItems(0).Text = pm.PaymentSortDate & "1" 'hidden sorting property
                            .SubItems.Add(pm.PaymentDate.ToShortDateString)
                            .SubItems.Add(cdp.WeekdayName(pm.PaymentDate.DayOfWeek + 1))
                            .SubItems.Add(" ")   'placeholder in if they are going to be Sets
                            .SubItems.Add(MoneyFormat(pm.PaymentAmount, False, 2, False))
                        End With
                        lvwAllowance_Future.Items.Add(lvi)
                    End If
                End If

            End If
        Next
        lvwAllowance_Future.EndUpdate()
    End Sub
End Class
