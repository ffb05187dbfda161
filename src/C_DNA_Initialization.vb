''' <summary>
''' The licence check. New(False) runs at start: an activated program starts normally, an
''' evaluation starts until its expiration date, and after that date (or when the licence service
''' cannot be reached) the start is cancelled unless an activation code is accepted. New(True) is
''' Enter Activation Code. AppCancelled is True whenever no start or activation came of it.
''' </summary>
Public Class C_DNA_Initialization

    Private mbAppCancelled As Boolean = True

    Public Sub New(ByVal EnterActivationCode As Boolean)
        Dim loCodes As New C_DNA_Codes

        If EnterActivationCode Then
            mbAppCancelled = Not Activate(loCodes)
            Exit Sub
        End If

        If Not loCodes.Ask("status", String.Empty) Then
            DisplayError("The licence service cannot be reached, so the program cannot start.", "Licence", False)
            Exit Sub
        End If

        Select Case loCodes.State
            Case "activated"
                geAppMode = M_Enums.AppMode.Activation
                mbAppCancelled = False
            Case "evaluation"
                geAppMode = M_Enums.AppMode.Evaluation
                mbAppCancelled = False
            Case Else
                ' The evaluation has ended: only an accepted activation code lets the program start.
                If MessageBox.Show("The evaluation period ended on " & loCodes.ExpirationDate & "." & vbCrLf & vbCrLf &
                                   "Enter an activation code to continue?", "Evaluation Ended",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                    mbAppCancelled = Not Activate(loCodes)
                End If
        End Select
    End Sub

    Public ReadOnly Property AppCancelled() As Boolean
        Get
            Return mbAppCancelled
        End Get
    End Property

    ''' <summary>
    ''' Asks for an activation code and hands it to the licence service. True only when the service
    ''' accepts it.
    ''' </summary>
    Private Function Activate(ByVal Codes As C_DNA_Codes) As Boolean
        Dim loInput As New F_TextInputBox
        loInput.FormText = "Enter Activation Code"
        loInput.Message = "Enter the activation code"
        loInput.DefaultValue = String.Empty
        loInput.ValueRequired = True
        If loInput.ShowDialog() <> DialogResult.OK Then Return False

        If Not Codes.Ask("activate", loInput.NewValue.Trim) Then
            DisplayError("The licence service cannot be reached. The program was not activated.", "Licence", False)
            Return False
        End If

        If Codes.CodeResult = "accepted" AndAlso Codes.State = "activated" Then
            geAppMode = M_Enums.AppMode.Activation
            MessageBox.Show("The program is activated.", "Activation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        End If

        Dim ltMsg As String = "The activation code was not accepted."
        If Codes.State = "evaluation" Then
            ltMsg &= vbCrLf & vbCrLf & "The program stays in evaluation until " & Codes.ExpirationDate & "."
        End If
        DisplayError(ltMsg, "Activation", False)
        Return False
    End Function

End Class
