' Builds a fixed credit line once, preceded by three line breaks. Each read of TheAd returns a new
' chart Title with that text, centred and docked at the bottom.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class C_ChartAd

    Private mtTheAd As String = String.Empty

    Public Sub New()
        Dim MySB As New C_StringBuilder
        MySB.AppendString(vbCrLf)
        MySB.AppendString(vbCrLf)
        MySB.AppendString(vbCrLf)
        MySB.AppendString("(")
        MySB.AppendString("Created with ")
        MySB.AppendString("A Real Budget")
        MySB.AppendString(")")
        mtTheAd = MySB.FullText
    End Sub

    Public ReadOnly Property TheAd() As Title
        Get
            Return New Title With {.Text = mtTheAd, .Alignment = ContentAlignment.BottomCenter, .Docking = Docking.Bottom}
        End Get
    End Property

End Class
