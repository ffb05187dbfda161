''' <summary>
''' Pads Text with spaces to Width characters, on the side that TextAlign asks for, so that
''' monospace columns line up: "ab" with Width 5 is "ab   " (Left), "   ab" (Right) or " ab  "
''' (Center).
''' </summary>
Public Class C_AlignText

    Private mtText As String = String.Empty
    Private miWidth As Integer = 0
    Private meTextAlign As HorizontalAlignment = HorizontalAlignment.Left

    Public Property Text() As String
        Get
            Return mtText
        End Get
        Set(ByVal value As String)
            mtText = value
        End Set
    End Property

    Public Property Width() As Integer
        Get
            Return miWidth
        End Get
        Set(ByVal value As Integer)
            miWidth = value
        End Set
    End Property

    Public Property TextAlign() As HorizontalAlignment
        Get
            Return meTextAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            meTextAlign = value
        End Set
    End Property

    Public ReadOnly Property AlignedText() As String
        Get
            Select Case meTextAlign
                Case HorizontalAlignment.Right
                    Return mtText.PadLeft(miWidth)
                Case HorizontalAlignment.Center
                    Dim liLeft As Integer = Math.Max(0, (miWidth - mtText.Length) \ 2)
                    Return (New String(" "c, liLeft) & mtText).PadRight(miWidth)
                Case Else
                    Return mtText.PadRight(miWidth)
            End Select
        End Get
    End Property

End Class
