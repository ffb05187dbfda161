Public Class C_CopyForm

    Private Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, _
            ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, _
            ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, _
            ByVal dwRop As Integer) As Boolean

    ''' <summary>
    ''' GDI raster operation that copies source pixels unchanged.
    ''' </summary>
    Private Const SRCCOPY As Integer = 13369376

    ''' <summary>
    ''' Copies the client area's on-screen pixels. Anything covering the form, or any part that is
    ''' off screen, is captured as shown on screen.
    ''' </summary>
    Public Sub New(ByRef theForm As Form, Optional ByVal borderWidth As Integer = 0)
        ' Copy form to the "Clipboard" (so it can be pasted into a Word document for example). 

        ' Create a graphics surface.
        Dim g As System.Drawing.Graphics = theForm.CreateGraphics

        ' Create an image from the surface.
        Dim img As New Bitmap _
            (theForm.ClientSize.Width, theForm.ClientSize.Height, g)

        ' Copy the form to the image.
        Dim g1 As Graphics = Graphics.FromImage(img)
        ' Both device contexts are held only for the BitBlt and released before either Graphics is
        ' used again.
        Dim imgGraphics As IntPtr = g1.GetHdc
        Dim formGraphics As IntPtr = g.GetHdc
        BitBlt(imgGraphics, 0, 0, theForm.ClientSize.Width, _
        theForm.ClientSize.Height, formGraphics, 0, 0, SRCCOPY)
        g.ReleaseHdc(formGraphics)
        g1.ReleaseHdc(imgGraphics)
        g1.Dispose()
        g.Dispose()

        ' Place the image on the clipboard.
        ' (You can alternatively draw the form to a Bitmap, add the bitmap to 
        ' a Microsoft Word clipboard, and then cycle through a process of 
        ' pasting/formatting. This technique usually won't allow formatting 
        ' like a border to be reproduced.) 
        Clipboard.Clear()
        ' The image grows by borderWidth on each side. The pen is twice as wide and centred on the
        ' bitmap edge, so exactly borderWidth pixels show. For example, 3 on a 200x100 client
        ' gives a 206x106 image with a 3-pixel black frame.
        If borderWidth > 0 Then
            Dim OurPen As New Pen(Brushes.Black, borderWidth * 2)
            Dim newSize As New Size(img.Width + (borderWidth * 2), img.Height + (borderWidth * 2))
            Dim newImg As New Bitmap(newSize.Width, newSize.Height)
            Dim g3 As Graphics = Graphics.FromImage(newImg)
            g3.DrawImage(img, New Point(borderWidth, borderWidth))
            g3.DrawRectangle(OurPen, 0, 0, newSize.Width, newSize.Height)
            g3.Dispose()
            OurPen.Dispose()
            img.Dispose()
            Clipboard.SetImage(newImg)
        Else
            Clipboard.SetImage(img)
        End If

        MsgBox("Form copied to clipboard")

    End Sub

End Class
