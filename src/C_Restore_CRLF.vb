''' <summary>
''' Gives back saved text with its line breaks as CR+LF, as a multiline TextBox needs them (the
''' XML file reads line breaks back as LF alone). TBox holds the restored text; NewText restores
''' another text in the same box.
''' </summary>
Public Class C_Restore_CRLF

    Private moTBox As New TextBox

    Public Sub New(ByVal Text As String)
        NewText = Text
    End Sub

    Public WriteOnly Property NewText() As String
        Set(ByVal value As String)
            moTBox.Multiline = True
            moTBox.Text = value.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbLf, vbCrLf)
        End Set
    End Property

    Public ReadOnly Property TBox() As TextBox
        Get
            Return moTBox
        End Get
    End Property

End Class
