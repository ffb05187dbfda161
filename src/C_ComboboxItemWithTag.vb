''' <summary>
''' Holds two freely settable strings for one combo box entry, a display text and a tag, so an item
''' can carry a value apart from its label.
''' </summary>
Public Class C_ComboboxItemWithTag

    Private _DisplayText As String
    Private _ItemTag As String

    Public Property DisplayText() As String
        Get
            Return _DisplayText
        End Get
        Set(ByVal value As String)
            _DisplayText = value
        End Set
    End Property

    Public Property ItemTag() As String
        Get
            Return _ItemTag
        End Get
        Set(ByVal value As String)
            _ItemTag = value
        End Set
    End Property

End Class
