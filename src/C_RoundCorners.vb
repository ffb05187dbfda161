''' <summary>
''' Rounds the corners of a form or control by giving it a rounded-rectangle Region.
''' </summary>
Public Class C_RoundCorners

    Public Sub RoundCornersForm(ByVal TheForm As Form, ByVal Radius As Integer)
        TheForm.Region = RoundedRegion(TheForm.Width, TheForm.Height, Radius)
    End Sub

    Public Sub RoundCornersControl(ByVal TheControl As Control, ByVal Radius As Integer)
        TheControl.Region = RoundedRegion(TheControl.Width, TheControl.Height, Radius)
    End Sub

    ''' <summary>
    ''' Radius is the corner radius in pixels.
    ''' </summary>
    Private Function RoundedRegion(ByVal Width As Integer, ByVal Height As Integer, ByVal Radius As Integer) As Region
        Dim liDiameter As Integer = Radius * 2
        Dim loPath As New Drawing2D.GraphicsPath
        loPath.AddArc(0, 0, liDiameter, liDiameter, 180, 90)
        loPath.AddArc(Width - liDiameter, 0, liDiameter, liDiameter, 270, 90)
        loPath.AddArc(Width - liDiameter, Height - liDiameter, liDiameter, liDiameter, 0, 90)
        loPath.AddArc(0, Height - liDiameter, liDiameter, liDiameter, 90, 90)
        loPath.CloseFigure()
        Return New Region(loPath)
    End Function

End Class
