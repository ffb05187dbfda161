''' <summary>
''' The program's link to its licence service. The service keeps this machine's evaluation record
''' and judges activation codes; it answers with the licence state ("evaluation", "expired" or
''' "activated") and the evaluation's expiration date. Its program, "A Real Budget Licence.exe", sits
''' beside this one and is run once a request.
''' </summary>
Public Class C_DNA_Codes

    Private Const mtPRODUCT As String = "A Real Budget"
    Private Const mtSERVICE As String = "A Real Budget Licence.exe"

    Private mtState As String = String.Empty
    Private mtExpires As String = String.Empty
    Private mtCodeResult As String = String.Empty

    ''' <summary>
    ''' The evaluation's expiration date as a short date, or empty when the program is activated or
    ''' the service cannot be reached.
    ''' </summary>
    Public ReadOnly Property ExpirationDate() As String
        Get
            If mtState.Length <= 0 Then Ask("status", String.Empty)
            If mtState = "activated" OrElse mtExpires.Length <= 0 Then Return String.Empty
            Return Date.ParseExact(mtExpires, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture).ToShortDateString
        End Get
    End Property

    Friend ReadOnly Property State() As String
        Get
            Return mtState
        End Get
    End Property

    ''' <summary>
    ''' "accepted" or "refused" after an "activate" request.
    ''' </summary>
    Friend ReadOnly Property CodeResult() As String
        Get
            Return mtCodeResult
        End Get
    End Property

    ''' <summary>
    ''' Sends "status" or "activate" (with the code) to the service. False when the service cannot
    ''' be reached or gives no state.
    ''' </summary>
    Friend Function Ask(ByVal Request As String, ByVal Code As String) As Boolean
        mtState = String.Empty
        mtExpires = String.Empty
        mtCodeResult = String.Empty

        Dim loStart As New ProcessStartInfo
        loStart.FileName = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(C_DNA_Codes).Assembly.Location), mtSERVICE)
        loStart.Arguments = Request & " """ & mtPRODUCT & """ """ & Environment.MachineName & """ """ & Code.Replace("""", "") & """"
        loStart.UseShellExecute = False
        loStart.RedirectStandardOutput = True
        loStart.CreateNoWindow = True

        Dim ltAnswer As String
        Try
            Using loService As Process = Process.Start(loStart)
                ltAnswer = loService.StandardOutput.ReadToEnd
                loService.WaitForExit()
            End Using
        Catch ex As Exception
            Return False
        End Try

        For Each ltLine As String In ltAnswer.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim liEq As Integer = ltLine.IndexOf("="c)
            If liEq > 0 Then
                Select Case ltLine.Substring(0, liEq).Trim
                    Case "state"
                        mtState = ltLine.Substring(liEq + 1).Trim
                    Case "expires"
                        mtExpires = ltLine.Substring(liEq + 1).Trim
                    Case "code"
                        mtCodeResult = ltLine.Substring(liEq + 1).Trim
                End Select
            End If
        Next

        Return mtState.Length > 0
    End Function

End Class
