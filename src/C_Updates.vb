''' <summary>
''' Starts a separate update program, named after the application and kept in the application data
''' folder, either as an immediate check or as a silent one. Both public calls go through
''' CheckForUpdate, which passes only a mode switch. If the program file is missing, a reinstall
''' message is shown instead.
''' </summary>
Public Class C_Updates
    Private mtAppDataPath As String
    Private mtAppName As String

    Public Sub New(ByVal AppDataPath As String, ByVal AppName As String)
        mtAppDataPath = String.Empty
        mtAppName = String.Empty
        mtAppDataPath = AppDataPath
        mtAppName = AppName
    End Sub
    Public Sub CheckForUpdateNow()
        CheckForUpdate("checknow")
    End Sub
    Public Sub CheckForUpdateSilent()
        CheckForUpdate("silent")
    End Sub
    Private Sub CheckForUpdate(ByVal CheckType As String)
        Dim obString As New C_Strings
        Dim obExecute As New ProcessStartInfo

        ' AddChar ensures a trailing backslash, so the path becomes the folder, then AppName, then
        ' " Update.exe".
        obExecute.FileName = obString.AddChar(mtAppDataPath) & _
            mtAppName & " Update.exe"
        obExecute.Arguments = "/" & CheckType
        obString = Nothing

        If IO.File.Exists(obExecute.FileName) = False Then
            Call ReinstallMsg("Update application not found")
            Exit Sub
        End If
        Dim obProc As Process
        obProc = Process.Start(obExecute)
        ' Start can return Nothing; Dispose releases only this object's handle and leaves the
        ' update program running.
        If obProc IsNot Nothing Then obProc.Dispose()
    End Sub
    Private Sub ReinstallMsg(ByVal ErrMsg As String)
        Dim StrBuild As New C_StringBuilder

        With StrBuild
            .AppendString(ErrMsg)
            .AppendString(vbNewLine)
            .AppendString(vbNewLine)
            .AppendString("To fix, try reinstalling ")
            .AppendString(mtAppName)
        End With
        Call DisplayError(StrBuild.FullText, "Error", False)
    End Sub
End Class
