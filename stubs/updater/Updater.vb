' STAND-IN for the program's separate updater, "A Real Budget Update.exe", which the program starts
' from "Check for update" with /checknow and once a day at start with /silent (C_Updates). No update
' server can be had here: the stand-in compares the version of ARealBudget.exe beside it with the
' version number held by the update source named in AREALBUDGET_UPDATE_SOURCE (a file or a URL) and
' tells the result; /silent tells it only when a newer version exists. It downloads and installs
' nothing. The build compiles it into the program's output folder (target BuildStandIns in
' src/ARealBudget.vbproj, which also does the licence stand-in).
Imports System
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Module M_Updater

    Function Main(ByVal Args() As String) As Integer
        Dim lbSilent As Boolean = Array.Exists(Args, Function(a As String) a.ToLower = "/silent")
        ' The program may start the updater by a path with "\" in it, which is no separator on Linux.
        Dim ltDir As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar))
        Dim ltExe As String = Path.Combine(ltDir, "ARealBudget.exe")
        Dim ltSource As String = Environment.GetEnvironmentVariable("AREALBUDGET_UPDATE_SOURCE")
        Dim lbNewer As Boolean = False
        Dim ltMsg As String
        Dim loInstalled As Version = Nothing

        Try
            loInstalled = AssemblyName.GetAssemblyName(ltExe).Version
        Catch ex As Exception
        End Try

        If loInstalled Is Nothing Then
            ltMsg = "A Real Budget was not found beside the updater (" & ltExe & ")."
        ElseIf String.IsNullOrEmpty(ltSource) Then
            ltMsg = "No update source is set (AREALBUDGET_UPDATE_SOURCE)." & Environment.NewLine &
                    "The installed version is " & loInstalled.ToString & "."
        Else
            Try
                Dim ltLatest As String
                If File.Exists(ltSource) Then
                    ltLatest = File.ReadAllText(ltSource)
                Else
                    Using loClient As New Net.WebClient
                        ltLatest = loClient.DownloadString(ltSource)
                    End Using
                End If
                Dim loLatest As New Version(ltLatest.Trim)
                If loLatest > loInstalled Then
                    lbNewer = True
                    ltMsg = "A Real Budget " & loLatest.ToString & " is available." & Environment.NewLine &
                            "The installed version is " & loInstalled.ToString & "."
                Else
                    ltMsg = "A Real Budget " & loInstalled.ToString & " is up to date."
                End If
            Catch ex As Exception
                ltMsg = "The update source could not be read: " & ex.Message
            End Try
        End If

        Console.WriteLine(ltMsg)
        If Not lbSilent OrElse lbNewer Then
            MessageBox.Show(ltMsg, "A Real Budget Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return 0
    End Function

End Module
