' Runs when the main form closes: it switches to the projection panel, then runs an exit backup,
' and cancels the close only if the user cancelled that backup. Otherwise it stores the window
' state and bounds in the INI settings, optionally subtotals every group, and saves control
' properties.
Imports VB = Microsoft.VisualBasic

Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

    Private Sub F_MDIMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim oForm As Form

        If moCurrentPanel <> ShownMainPanel.Projection Then
            moCurrentPanel = ShownMainPanel.Projection
            ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
            ' Processes pending messages so the panel switch is drawn before the backup runs.
            Application.DoEvents()
        End If

        'backup everything
        If Not DoABackup("Exit") Then
            ' A failed backup alone does not stop closing; only a user cancellation does.
            If mbUserCancelled Then
                e.Cancel = True
                oForm = Me
                Dim oClearForm As New C_ClearForm(oForm)
                Exit Sub
            End If
        End If

        'Save the form positioning information
        With LocalINIValues
            .MeWindowstate = WindowState
            ' When maximized, only the state is saved, so earlier normal bounds are kept; a
            ' minimized form is restored first so the normal bounds are read.
            If Not WindowState = FormWindowState.Maximized Then
                If WindowState = System.Windows.Forms.FormWindowState.Minimized Then WindowState = System.Windows.Forms.FormWindowState.Normal
                .MeWindowstate = System.Windows.Forms.FormWindowState.Normal
                .MeTop = Me.Top
                .MeLeft = Me.Left
                .MeHeight = Me.Height
                .MeWidth = Me.Width
            End If
            .WriteINI()
        End With

        'Subtotal everything
        If M_Common.LocalINIValues.SubtotalAllOnExit Then
            ' Subtotaling runs only when some group still lacks a subtotal.
            If Not AllGroupsSubtotaled() Then
                SetSubtotal(Subtotal.CheckAll, True)
            End If
        End If

        'save the control properties
        SaveControlProperties()

    End Sub

End Class
