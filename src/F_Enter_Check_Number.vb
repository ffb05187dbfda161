''' <summary>
''' Asks for the number and memo of a check being written. With CheckNbrRequired (the default) OK
''' needs a check number.
''' </summary>
Public Class F_Enter_Check_Number

    Private mbCheckNbrRequired As Boolean = True

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If mbCheckNbrRequired AndAlso txtCheckNumber.Text.Trim.Length <= 0 Then
            DisplayError("Enter the check number", "Error", False)
            txtCheckNumber.Focus()
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public WriteOnly Property CheckNbrRequired() As Boolean
        Set(ByVal value As Boolean)
            mbCheckNbrRequired = value
        End Set
    End Property

End Class
