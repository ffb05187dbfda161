''' <summary>
''' Edits the check number, description and memo of a transaction register entry. The caller seeds
''' the three properties and reads them back after OK.
''' </summary>
Public Class F_Transaction_Edit

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtDescription.Text.Trim.Length <= 0 Then
            DisplayError("Enter a description", "Error", False)
            txtDescription.Focus()
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Property CheckNumber() As String
        Get
            Return txtCheckNumber.Text.Trim
        End Get
        Set(ByVal value As String)
            txtCheckNumber.Text = value
        End Set
    End Property
    Public Property Description() As String
        Get
            Return txtDescription.Text.Trim
        End Get
        Set(ByVal value As String)
            txtDescription.Text = value
        End Set
    End Property
    Public Property Memo() As String
        Get
            Return txtMemo.Text.Trim
        End Get
        Set(ByVal value As String)
            txtMemo.Text = value
        End Set
    End Property

End Class
