''' <summary>
''' A ListView that paints double-buffered, so it does not flicker while its items are refilled.
''' </summary>
Public Class C_FlashFreeListview
    Inherits ListView

    Public Sub New()
        MyBase.New()
        Me.DoubleBuffered = True
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
    End Sub

End Class
