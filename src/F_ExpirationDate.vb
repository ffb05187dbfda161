''' <summary>
''' Tells the evaluation's expiration date (txtExpireDate, set by the caller). Buy returns OK, on
''' which the caller opens the buy page; Close returns Cancel.
''' </summary>
Public Class F_ExpirationDate

    Private Sub F_ExpirationDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
