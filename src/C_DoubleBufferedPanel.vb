''' <summary>
''' A Panel that paints double-buffered (used for the grey cover laid over a form).
''' </summary>
Public Class C_DoubleBufferedPanel
    Inherits Panel

    Public Sub New()
        MyBase.New()
        Me.DoubleBuffered = True
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
    End Sub

End Class
