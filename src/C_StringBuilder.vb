''' <summary>
''' Builds a text piece by piece (a thin wrapper on System.Text.StringBuilder).
''' </summary>
Public Class C_StringBuilder

    Private moSB As New System.Text.StringBuilder

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Starts with InString already in the text.
    ''' </summary>
    Public Sub New(ByVal InString As String)
        moSB.Append(InString)
    End Sub

    Public Sub AppendString(ByVal Text As String)
        moSB.Append(Text)
    End Sub

    ''' <summary>
    ''' Appends Chars Count times, e.g. AppendChars(vbCrLf, 2) adds two line breaks.
    ''' </summary>
    Public Sub AppendChars(ByVal Chars As String, ByVal Count As Integer)
        For i As Integer = 1 To Count
            moSB.Append(Chars)
        Next
    End Sub

    Public Sub Clear()
        moSB.Length = 0
    End Sub

    Public ReadOnly Property FullText() As String
        Get
            Return moSB.ToString
        End Get
    End Property

End Class
