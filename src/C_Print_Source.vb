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
        Dim oBounds As Rectangle = e.MarginBounds
        Dim oFont As Font = moLines.Font
        Dim sLineHeight As Single = oFont.GetHeight(oGraphics)
        Dim sY As Single = oBounds.Top
        Dim oCenter As New StringFormat With {.Alignment = StringAlignment.Center}
        Dim oRight As New StringFormat With {.Alignment = StringAlignment.Far}

        miPageNumber += 1

        Using oHeaderFont As New Font(oFont.FontFamily, oFont.Size + 2, FontStyle.Bold)
            For Each tHeaderLine As String In mtHeaderText.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                If mbCenterHeaderText Then
                    oGraphics.DrawString(tHeaderLine, oHeaderFont, Brushes.Black, New RectangleF(oBounds.Left, sY, oBounds.Width, sLineHeight * 2), oCenter)
                Else
                    oGraphics.DrawString(tHeaderLine, oHeaderFont, Brushes.Black, oBounds.Left, sY)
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
