''' <summary>
''' Shown modally at start when the splash screen setting is on. It closes itself after two
''' seconds, or at once on a click.
''' </summary>
Public Class F_SplashScreen

    Private Sub F_SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        tmrClose.Start()
    End Sub

    Private Sub CloseSplash(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrClose.Tick, MyBase.Click, lblTitle.Click, lblVersion.Click
        tmrClose.Stop()
        Me.Close()
    End Sub

End Class
