' Paints a chart onto a white bitmap of its own size through the chart's print painter, places the
' image on the clipboard, and confirms with a message box.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class C_CopyChart

    Public Sub New(ByRef TheChart As Chart)
        Clipboard.Clear()
        Dim bmp As New Bitmap(TheChart.Width, TheChart.Height)

        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)

        TheChart.Printing.PrintPaint(g, New Rectangle(Point.Empty, TheChart.Size))
        g.Dispose()

        Clipboard.SetImage(bmp)
        MsgBox("Chart copied to clipboard")
    End Sub

End Class
