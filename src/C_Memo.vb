''' <summary>
''' One remembered memo (or description) text offered for auto-fill. C_Memos keeps the list.
''' </summary>
Public Class C_Memo

    Private mtMemo As String = String.Empty

    Public Property Memo() As String
        Get
            Return mtMemo
        End Get
        Set(ByVal value As String)
            mtMemo = value
        End Set
    End Property

End Class
