''' <summary>
''' Checklist of the bills charged to credit cards in the last Pay Bills run. The credit card
''' payments list fills lvwCards before showing it.
''' </summary>
Public Class F_Credit_Card_Charged_Payments

    Private Sub F_Credit_Card_Charged_Payments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
