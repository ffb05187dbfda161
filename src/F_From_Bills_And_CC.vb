''' <summary>
''' Lists the amounts behind a projection row, one per bill or card and column: what ledgers cover,
''' or what is charged to cards. Set Bill_And_CC_Balances and ProjectionDates before showing.
''' </summary>
Public Class F_From_Bills_And_CC

    Private moBalances As New List(Of C_Bill_And_CC_Balances)
    Private moProjectionDates As C_Projection_Dates

    Private Sub F_From_Bills_And_CC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim cTotal As Decimal = 0D

        lvwBalances.BeginUpdate()
        lvwBalances.Items.Clear()
        For Each oBalance As C_Bill_And_CC_Balances In moBalances.OrderBy(Function(x) x.ColNbr).ToList
            Dim oItem As New ListViewItem
            ' Column 0 of the amounts is the projection's first date column, date 1.
            oItem.Text = moProjectionDates.Item(oBalance.ColNbr + 1).ToShortDateString
            oItem.SubItems.Add(oBalance.Name)
            oItem.SubItems.Add(MoneyFormat(oBalance.Amount, False, 2, False))
            lvwBalances.Items.Add(oItem)
            cTotal += oBalance.Amount
        Next
        lvwBalances.EndUpdate()
        txtTotal.Text = MoneyFormat(cTotal, False, 2, False)

    End Sub

    Public WriteOnly Property Bill_And_CC_Balances() As List(Of C_Bill_And_CC_Balances)
        Set(ByVal value As List(Of C_Bill_And_CC_Balances))
            moBalances = value
        End Set
    End Property

    Public WriteOnly Property ProjectionDates() As C_Projection_Dates
        Set(ByVal value As C_Projection_Dates)
            moProjectionDates = value
        End Set
    End Property

End Class
