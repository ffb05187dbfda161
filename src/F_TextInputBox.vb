''' <summary>
''' Modal box that asks for a line of text. The caller sets FormText, Message, DefaultValue and
''' ValueRequired before showing it and reads NewValue (trimmed) after an OK result. With
''' ValueRequired, OK on an empty box shows an error and keeps the box open.
''' </summary>
Public Class F_TextInputBox
    Private mbValueRequired As Boolean = False
    Private mtValue As String = String.Empty

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        txtValue.Text = txtValue.Text.Trim
        If mbValueRequired AndAlso txtValue.TextLength <= 0 Then
            DisplayError("A value is required", "Error", False)
            txtValue.Focus()
            Exit Sub
        End If

        mtValue = txtValue.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#Region "Properties - Public"
    Public WriteOnly Property DefaultValue() As String
        Set(ByVal value As String)
            txtValue.Text = value
        End Set
    End Property

    Public WriteOnly Property FormText() As String
        ' Define text displayed in TitleBar
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    Public WriteOnly Property Message() As String
        Set(ByVal value As String)
            lblMsg.Text = value
        End Set
    End Property

    Public ReadOnly Property NewValue() As String
        Get
            Return mtValue
        End Get
    End Property

    Public WriteOnly Property ValueRequired() As Boolean
        Set(ByVal value As Boolean)
            mbValueRequired = value
        End Set
    End Property
#End Region

End Class
