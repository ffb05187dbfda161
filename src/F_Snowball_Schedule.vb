''' <summary>
''' Shows a debt snowball worked out by F_DebtSnowball: the order the debts are paid off in
''' (lvwDebts) and the payments of each month (lvwSchedule), both filled by the caller.
''' </summary>
Public Class F_Snowball_Schedule

    Private mcPayingEachMonth As Decimal = 0D

    Public Property PayingEachMonth() As Decimal
        Get
            Return mcPayingEachMonth
        End Get
        Set(ByVal value As Decimal)
            mcPayingEachMonth = value
            lblPayingEachMonth.Text = "Paying each month: " & MoneyFormat(value, False, 2, False)
        End Set
    End Property

    Private Sub F_Snowball_Schedule_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
