Imports System.Drawing.Printing

''' <summary>
''' What F_Print_Window prints: lines of text under a header, with a footer and page number on
''' each page. PrintPage draws one page and says whether more follow; ResetPages starts again at
''' the first line.
''' </summary>
Public Class C_Print_Source

    Private mbCenterHeaderText As Boolean = False
    Private miNextLine As Integer = 0
    Private miPageNumber As Integer = 0
    Private moLines As C_PrintString_List
    Private mtFooterText As String = String.Empty
    Private mtHeaderText As String = String.Empty

    Public Sub New(ByVal Lines As C_PrintString_List)
        moLines = Lines
    End Sub

    Public Sub New(ByVal Lines As ListBox)
        moLines = Lines
    End Sub

    Public Sub New(ByVal Text As TextBox)
        moLines = New C_PrintString_List
        moLines.AddRange(Text.Lines)
        moLines.Font = Text.Font
    End Sub

    Public Sub ResetPages()
        miNextLine = 0
        miPageNumber = 0
    End Sub

    ''' <summary>
    ''' Draws the header, as many lines as fit inside the margins and the footer. HasMorePages is
    ''' set while lines remain; the next call goes on from there.
    ''' </summary>
    Public Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        Dim oGraphics As Graphics = e.Graphics
        Dim oBounds As RectangleF = e.MarginBounds
        Dim sFontScale As Single = 1.0!
        Dim oDocument As PrintDocument = TryCast(sender, PrintDocument)
        If oDocument Is Nothing OrElse Not oDocument.PrintController.IsPreview Then
            ' On paper the page is drawn in points, the margins converted from hundredths of an
            ' inch: Mono places printed text in points whatever the page unit, and prints its
            ' letters 100/72 as large, so they are asked for that much smaller.
            oGraphics.PageUnit = GraphicsUnit.Point
            oBounds = New RectangleF(oBounds.X * 0.72!, oBounds.Y * 0.72!, oBounds.Width * 0.72!, oBounds.Height * 0.72!)
            sFontScale = 0.72!
        End If
        ' Lines wider than the margins print smaller, so no column runs off the page. Rule lines
        ' (no letter or digit) are longer than the columns they underline, so they are left out
        ' of the measure. It is taken in points from a bitmap's pixels at ten times the size, as
        ' Mono's printer measures at its own printing scale and small sizes round to whole pixels.
        Dim tWidest As String = moLines.Select(Function(x) x.TrimEnd).Where(Function(x) x.Any(AddressOf Char.IsLetterOrDigit)).OrderByDescending(Function(x) x.Length).FirstOrDefault
        Dim sFit As Single = 1.0!
        If tWidest IsNot Nothing Then
            Using oBitmap As New Bitmap(1, 1), oMeasure As Graphics = Graphics.FromImage(oBitmap), oLarge As New Font(moLines.Font.FontFamily, moLines.Font.Size * 10, moLines.Font.Style)
                sFit = Math.Min(1.0!, e.MarginBounds.Width * 0.72! / Math.Max(1.0!, oMeasure.MeasureString(tWidest, oLarge).Width * 7.2! / oMeasure.DpiX))
            End Using
        End If
        Dim oFont As Font = New Font(moLines.Font.FontFamily, moLines.Font.Size * sFontScale * sFit, moLines.Font.Style)
        Dim sLineHeight As Single = moLines.Font.GetHeight(oGraphics) * sFit
        Dim sY As Single = oBounds.Top
        Dim oCenter As New StringFormat With {.Alignment = StringAlignment.Center}
        Dim oRight As New StringFormat With {.Alignment = StringAlignment.Far}

        miPageNumber += 1

        Using oHeaderFont As New Font(moLines.Font.FontFamily, moLines.Font.Size + 2, FontStyle.Bold),
              oDrawHeaderFont As New Font(moLines.Font.FontFamily, (moLines.Font.Size + 2) * sFontScale, FontStyle.Bold)
            For Each tHeaderLine As String In mtHeaderText.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                If mbCenterHeaderText Then
                    oGraphics.DrawString(tHeaderLine, oDrawHeaderFont, Brushes.Black, New RectangleF(oBounds.Left, sY, oBounds.Width, sLineHeight * 2), oCenter)
                Else
                    oGraphics.DrawString(tHeaderLine, oDrawHeaderFont, Brushes.Black, oBounds.Left, sY)
                End If
                sY += oHeaderFont.GetHeight(oGraphics)
            Next
        End Using
        sY += sLineHeight

        Dim sBottom As Single = oBounds.Bottom - (sLineHeight * 2)
        Do While miNextLine < moLines.Count AndAlso sY + sLineHeight <= sBottom
            oGraphics.DrawString(moLines(miNextLine), oFont, Brushes.Black, oBounds.Left, sY)
            sY += sLineHeight
            miNextLine += 1
        Loop

        Dim sFooterTop As Single = oBounds.Bottom - sLineHeight
        oGraphics.DrawString(mtFooterText, oFont, Brushes.Black, oBounds.Left, sFooterTop)
        oGraphics.DrawString("Page " & miPageNumber.ToString, oFont, Brushes.Black, New RectangleF(oBounds.Left, sFooterTop, oBounds.Width, sLineHeight), oRight)

        e.HasMorePages = miNextLine < moLines.Count
        If Not e.HasMorePages Then
            ' The preview and the printer each run through the pages from the first.
            ResetPages()
        End If

    End Sub

    Public Property CenterHeaderText() As Boolean
        Get
            Return mbCenterHeaderText
        End Get
        Set(ByVal Value As Boolean)
            mbCenterHeaderText = Value
        End Set
    End Property

    Public Property FooterText() As String
        Get
            Return mtFooterText
        End Get
        Set(ByVal Value As String)
            mtFooterText = Value
        End Set
    End Property

    Public Property HeaderText() As String
        Get
            Return mtHeaderText
        End Get
        Set(ByVal Value As String)
            mtHeaderText = Value
        End Set
    End Property

    Public ReadOnly Property Lines() As C_PrintString_List
        Get
            Return moLines
        End Get
    End Property

End Class
