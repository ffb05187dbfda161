Public Class C_CopyPanel

    ''' <summary>
    ''' Copies the screen pixels inside the panel's client area, including any window covering it.
    ''' The bitmap uses the full panel size, so the strip outside the client area is left unfilled.
    ''' </summary>
    Public Sub New(ByRef thePanel As Panel)
        ' Copy panel to the "Clipboard" (so it can be pasted into a Word document for example). 

        Dim rect As Rectangle = thePanel.RectangleToScreen(thePanel.ClientRectangle)
        Dim bmp As New Bitmap(thePanel.Width, thePanel.Height)

        Using g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(rect.Location, New Point(0, 0), rect.Size)
        End Using

        Clipboard.Clear()
        Clipboard.SetImage(bmp)

        MsgBox("Page copied to clipboard")

    End Sub

End Class
