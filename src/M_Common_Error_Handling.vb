Public Class C_GreyOutForm

  Public Sub New()
  End Sub

  Public Sub New(ByRef TheForm As Form)
    GreyTheForm(TheForm)
  End Sub

  Public Sub GreyIt(ByRef TheForm As Form)
    GreyTheForm(TheForm)
  End Sub

  Private Sub GreyTheForm(ByRef TheForm As Form)
    If TheForm.WindowState = FormWindowState.Minimized Then
      TheForm.WindowState = FormWindowState.Normal
      Application.DoEvents()
    End If

    Dim rect As Rectangle = TheForm.RectangleToScreen(TheForm.ClientRectangle)
    ' Only the part on the screen can be copied from it.
    rect.Intersect(Screen.FromControl(TheForm).Bounds)
    'Create new bitmap that contains screenshot
    Dim bitmap As Bitmap = New Bitmap(rect.Width, rect.Height)

    'Draw screenshot to bitmap
    Using g As Graphics = Graphics.FromImage(bitmap)
      g.CopyFromScreen(rect.Location,
                       New Point(0, 0),
                       rect.Size)

      Using bgBrush As SolidBrush = New SolidBrush(Color.FromArgb(128, Color.Gray))
        g.FillRectangle(bgBrush, TheForm.ClientRectangle)
      End Using
    End Using

    'Create a new panel control & assign bitmap to its background
    Dim GreyPanel As New C_DoubleBufferedPanel

    With GreyPanel
      .Name = "grey_panel_name"
      .Size = rect.Size
      .Location = New Point(0, 0)
      .BackgroundImage = bitmap
      TheForm.Controls.Add(GreyPanel)
      .BringToFront()

    End With

    'Make this the LAST control created on the parent form

  End Sub


End Class

Public Class C_Help

#Region "Variable Declarations"
  Private mtUserGuidePath As String = String.Empty
#End Region

#Region "Constructors"
  Public Sub New()
    'Parameterless Constructor
  End Sub

  Public Sub New(ByVal UserGuidePath As String)
    'Constructor that sets the local variable
    mtUserGuidePath = UserGuidePath
  End Sub

#End Region

#Region "Main Sub Procedures"
  Public Sub ShowHelpPopup(ByRef HControl As Control,
                           ByVal HText As String,
                           ByVal HPoint As Point)
    'Show popup help

    Help.ShowPopup(HControl, HText, HPoint)

  End Sub

  Public Sub ShowHelpTopic(ByVal TopicName As String)
    'Show help topic

    'Does the user guide exist?
    If System.IO.File.Exists(mtUserGuidePath) Then
      Help.ShowHelp(moF_MDIMain, mtUserGuidePath, HelpNavigator.Topic, (TopicName & ".htm"))
    Else
      M_Common.DisplayError("User Guide not found", "Error", False)
    End If

  End Sub

#End Region

End Class
