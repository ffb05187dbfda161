Option Explicit On
Option Strict On

Public Class F_About
    Private tt As New ToolTip

#Region " Form Events "
    Private Sub F_About_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Close the form with Escape key.
        'This keydown code is necessary because I have the KeyPreview property set to True

        If e.KeyCode = Keys.Escape Then
            ' Keeps Escape from reaching the focused control. KeyPreview lets the form see the key
            ' first.
            e.SuppressKeyPress = True
            Me.Close()
        End If

    End Sub

    Private Sub F_About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim coRoundCorners As New C_RoundCorners
        ' The form has no control box, so its shape and the close picture are set here.
        coRoundCorners.RoundCornersForm(Me, 20)

        With My.Application.Info
            lblProduct.Text = .Title & " (" & .Version.ToString & ")"
            lblCopyright.Text = .Copyright & " All rights reserved."
        End With

        lnkTechSupport.Text = "techsupport@welsatia.com"

    End Sub

    Private Sub F_About_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'If the User Guide is being used then we need to make sure the background form has been updated.
        Me.Refresh()

    End Sub

    Private Sub lnkTechSupport_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTechSupport.LinkClicked
        'Call to email function

        Dim coEmail As New C_Send_Email("techsupport@welsatia.com")
    End Sub

    Private Sub lnkWebSite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebSite.LinkClicked
        M_Common.OpenWebsite("https://www.welsatia.com")

    End Sub

    Private Sub picCompanyLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        M_Common.OpenWebsite("https://www.welsatia.com")

    End Sub

    Private Sub picCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCancel.Click
        ' Acts as the close button, since ControlBox is False.
        Me.Close()

    End Sub

#End Region

End Class
