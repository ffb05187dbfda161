''' <summary>
''' Removes the first control named grey_panel_name from a form's top-level controls by disposing
''' it, with layout suspended during the search.
''' </summary>
Public Class C_ClearForm

    Public Sub New()

    End Sub

    Public Sub New(ByRef TheForm As Form)
        ClearForm(TheForm)
    End Sub

    Public Sub ClearIt(ByRef TheForm As Form)
        ClearForm(TheForm)
    End Sub

    Private Sub ClearForm(ByRef TheForm As Form)
        Dim MDIMain As Form = M_Common.moF_MDIMain

        TheForm.SuspendLayout()

        For Each TheControl As Control In TheForm.Controls
            If TheControl.Name = "grey_panel_name" Then
                TheControl.SendToBack()
                ' Disposing takes the control out of TheForm.Controls, so the enumeration must
                ' stop right after.
                TheControl.Dispose()
                Exit For
            End If
        Next


        TheForm.ResumeLayout()
    End Sub

End Class
