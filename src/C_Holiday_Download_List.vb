' Fetches the text list of downloadable holiday files once, in the constructor, and exposes it as
' the Text of a TextBox through HolidayList, with AnError set when the download failed. An
' environment variable can replace the default address, and the hourglass cursor is shown while
' the request runs.
Imports System.Net
Public Class C_Holiday_Download_List

#Region "Variable Declarations"
  Private mbAnError As Boolean = False
  Private moHolidayList As New TextBox
#End Region

#Region "Constructors"
  Public Sub New()
    M_Common.TurnOnHourglass()
    ' This setting is process-wide, so every later connection in the program is also limited to
    ' TLS 1.2.
    Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

    Dim sHoliday_file_list_url As String = "https://www.vendor.example/holiday_files/Holiday_file_list.txt"
    ' The ARB_HOLIDAY_FILES_URL setting (the folder address, ending in "/") replaces the default server.
    If Environment.GetEnvironmentVariable("ARB_HOLIDAY_FILES_URL") IsNot Nothing Then sHoliday_file_list_url = Environment.GetEnvironmentVariable("ARB_HOLIDAY_FILES_URL") & "Holiday_file_list.txt"
    Dim objStreamReader As IO.StreamReader = Nothing
    Dim objWebResponse As WebResponse = Nothing

    Try
      objWebResponse = WebRequest.Create(sHoliday_file_list_url).GetResponse
      objStreamReader = New IO.StreamReader(objWebResponse.GetResponseStream)
      moHolidayList.Text = objStreamReader.ReadToEnd()

    Catch ex As Exception
      M_Common.TurnOnArrow()
      M_Common.DisplayError("Unable to connect to holiday download files" & vbCrLf & vbCrLf &
                            ex.Message,
                            "Error", False)
      ' On failure the list is empty and AnError is True, which is how callers tell a failed
      ' download from an empty list.
      moHolidayList.Text = String.Empty
      mbAnError = True

    Finally
      If objStreamReader IsNot Nothing Then objStreamReader.Dispose()
      If objWebResponse IsNot Nothing Then objWebResponse.Close()

    End Try

    M_Common.TurnOnArrow()

  End Sub

#End Region

#Region "Get Properties"
  ReadOnly Property AnError As Boolean
    Get
      Return mbAnError
    End Get
  End Property

  ReadOnly Property HolidayList As TextBox
    Get
      Return moHolidayList
    End Get
  End Property

#End Region

End Class
