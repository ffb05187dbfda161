''' <summary>
''' Wraps the Windows Forms file, folder and save dialogs, plain path and file-name string handling,
''' and saving or loading objects as XML, binary or SOAP files. The dialog methods return True only
''' when the user presses OK, and they hand the chosen path back through a ByRef argument. The path
''' helpers split on a separator character, backslash by default, instead of calling System.IO.Path.
''' GetNewFolder combines RemoveLeadingChar, RemoveTrailingChar and ValidName to check typed folder
''' names. The XML and ArrayList readers report problems through an optional ByRef message and hand
''' back a blank or empty object instead of throwing, so the message text is how callers detect
''' failure.
''' </summary>
Public Class C_Folders_And_Files
  ''' <summary>
  ''' Default separator for the string-splitting path helpers, which treat a forward slash as an
  ''' ordinary character unless "/" is passed as PathCharacter.
  ''' </summary>
  Private Const strBACKSLASH As String = "\"
  Private Const strDOT As String = "."

  ''' <summary>
  ''' FilePath is both input and output: its incoming value becomes the dialog's starting folder,
  ''' and on return it holds the full chosen file name, or an empty string if the user cancels.
  ''' </summary>
  Public Function BrowseForFile(ByVal DefaultExt As String, _
                                ByVal Filter As String, _
                                ByVal FileCaptionName As String, _
                                ByRef FilePath As String) As Boolean

    Dim Result As Boolean = False
    Dim FileDialogBox As New OpenFileDialog

    With FileDialogBox
      .AddExtension = False
      ' The dialog itself refuses names of files or folders that do not exist, so a True result
      ' names a file that existed when the dialog closed.
      .CheckFileExists = True
      .CheckPathExists = True
      .DefaultExt = DefaultExt
      .Filter = Filter
      .FilterIndex = 0
      .Multiselect = False
      ' Puts the process's current directory back after the dialog closes, so relative paths used
      ' elsewhere are not redirected to the browsed folder.
      .RestoreDirectory = True
      .ShowHelp = False
      .ShowReadOnly = False
      .InitialDirectory = FilePath
      .Title = "Browse For " & FileCaptionName & " File"
    End With

    If FileDialogBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
      FilePath = FileDialogBox.FileName
      Result = True
    Else
      FilePath = ""
      Result = False
    End If

    Return Result

  End Function

  ''' <summary>
  ''' Returns True and puts the chosen folder in SelectedPath only on OK; on cancel SelectedPath
  ''' becomes an empty string. An empty StartPath leaves the dialog's own starting folder in place.
  ''' </summary>
  Public Function BrowseForFolder(ByVal StartPath As String, _
                                  ByVal FolderCaption As String, _
                                  ByRef SelectedPath As String, _
                                  Optional ByVal ShowNewFolderButton As Boolean = False, _
                                  Optional ByVal UseCaptionOnly As Boolean = False) As Boolean
    Const blnOK As Boolean = True

    Dim Result As Boolean = False
    Dim FolderDialogBox As New FolderBrowserDialog
    Dim Caption As String = ""

    With FolderDialogBox
      .ShowNewFolderButton = ShowNewFolderButton

      If StartPath.Length > 0 Then .SelectedPath = StartPath

      ' With UseCaptionOnly the caller's text is shown as is; otherwise it is wrapped, so a
      ' FolderCaption of "exports" gives "Select or add a folder for exports" when the new-folder
      ' button is shown and "Select a folder for exports" when it is not.
      Select Case UseCaptionOnly
        Case blnOK
          .Description = FolderCaption

        Case Else
          Select Case ShowNewFolderButton
            Case blnOK
              Caption = "Select or add"

            Case Else
              Caption = "Select"

          End Select

          .Description = Caption & " a folder for " & FolderCaption
      End Select

    End With

    If FolderDialogBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
      SelectedPath = FolderDialogBox.SelectedPath
      Result = True
    Else
      SelectedPath = ""
      Result = False
    End If

    Return Result

  End Function

  ''' <summary>
  ''' Replaces every character the platform forbids in file names with ReplacementChar, running one
  ''' Replace pass per forbidden character, so "a:b?c" with "_" becomes "a_b_c"; an empty
  ''' ReplacementChar deletes them instead.
  ''' </summary>
  Public Function CleanseName(ByVal NameToTest As String, _
                              ByVal ReplacementChar As String) As String

    ' In VB an empty string compares equal to Nothing, so the first test already catches both
    ' cases and either input returns an empty string.
    If NameToTest = Nothing OrElse NameToTest.Length <= 0 Then Return ""

    Dim InvalidChars() As Char = System.IO.Path.GetInvalidFileNameChars

    For intCount As Integer = 0 To InvalidChars.GetUpperBound(0)
      NameToTest = NameToTest.Replace(InvalidChars(intCount), ReplacementChar)
    Next

    Return NameToTest

  End Function

  ''' <summary>
  ''' Cuts at the last dot anywhere in the string, so "report.v2.txt" gives "report.v2" and a name
  ''' with no dot comes back unchanged. A name whose only dot is its first character, such as
  ''' ".config", gives an empty string. No separator is checked, so dots in folder names count too.
  ''' </summary>
  Public Function FilenameSansExtension(ByVal Filename As String) As String
    Dim Result As String = Filename

    If Filename.Length > 0 Then
      Dim Index As Integer = Filename.LastIndexOf(strDOT)

      If Index <> -1 Then
        If Index = 0 Then
          Result = ""
        Else
          Result = Filename.Substring(0, Index)
        End If
      End If

    End If

    Return Result

  End Function

  ''' <summary>
  ''' Shows a save dialog. On OK, NewFilepath receives the chosen name and True is returned; on
  ''' cancel, NewFilepath keeps whatever the caller passed in. With OverwritePrompt set, the dialog
  ''' asks for confirmation before an existing file can be chosen.
  ''' </summary>
  Public Function GetNewFile(ByVal DefaultFilename As String, _
                             ByVal FileFilter As String, _
                             ByVal DialogBoxTitle As String, _
                             ByRef NewFilepath As String, _
                             Optional ByVal FilterIndex As Integer = 1, _
                             Optional ByVal InitialDirectory As String = "", _
                             Optional ByVal RestoreDirectory As Boolean = True, _
                             Optional ByVal OverwritePrompt As Boolean = True, _
                             Optional ByVal AddExtension As Boolean = True) As Boolean

    Dim Result As Boolean = False
    Dim dlg As New SaveFileDialog

    dlg.FileName = DefaultFilename
    dlg.Filter = FileFilter
    dlg.FilterIndex = FilterIndex
    dlg.RestoreDirectory = RestoreDirectory
    dlg.InitialDirectory = InitialDirectory
    dlg.OverwritePrompt = OverwritePrompt
    dlg.AddExtension = AddExtension
    dlg.Title = DialogBoxTitle

    If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
      NewFilepath = dlg.FileName
      Result = True
    End If

    Return Result

  End Function

  ''' <summary>
  ''' Prompts with InputBox until the user enters a valid relative folder name or path, or submits
  ''' nothing. Cancelling returns an empty string because InputBox returns one. The result is the
  ''' typed text with outer backslashes stripped; it is not joined to CurrentPath, which only
  ''' appears in the prompt.
  ''' </summary>
  Public Function GetNewFolder(ByVal CurrentPath As String, _
                               ByVal InputBoxTitle As String) As String

    Dim NewFolderName As String = ""
    Dim Complete As Boolean = False
    Dim SubfolderNames() As String
    Dim AllNamesValid As Boolean

    'Get name for new folder
    'Can be a simple name or a full path
    Do Until Complete

      Dim Builder As New C_StringBuilder

      With Builder
        .AppendString("Enter a valid folder name or path to add to the current path")
        .AppendString(vbCrLf)
        .AppendString(vbCrLf)
        .AppendString("Current Path:")
        .AppendString(vbCrLf)
        .AppendString(AddChar(CurrentPath, strBACKSLASH))
      End With

      ' The previous entry is passed as the default, so after a rejected name the user edits it
      ' instead of retyping it.
      NewFolderName = InputBox(Builder.FullText, InputBoxTitle, NewFolderName)

      If NewFolderName.Length <= 0 Then Exit Do

      'Remove all leading and trailing backslashes
      NewFolderName = RemoveLeadingChar(NewFolderName, strBACKSLASH)
      ' Stripping first means "\Reports\Archive\" becomes "Reports\Archive" and splits into two
      ' names, instead of yielding blank first and last segments that would be rejected below.
      NewFolderName = RemoveTrailingChar(NewFolderName, strBACKSLASH)

      'Break the new folderpath into subfolder names
      SubfolderNames = NewFolderName.Split(CChar(strBACKSLASH))

      AllNamesValid = True

      For intLoop As Integer = 0 To SubfolderNames.GetUpperBound(0)
        'Test for validity of name
        If SubfolderNames(intLoop).Trim.Length <= 0 Then
          DisplayError("Folder names may not be blank", "Error")
          AllNamesValid = False
          Exit For
        ElseIf Not ValidName(SubfolderNames(intLoop), True, "A folder name", "Name Error") Then
          AllNamesValid = False
          Exit For
        End If

      Next intLoop


      If AllNamesValid = True Then Complete = True

    Loop

    Return NewFolderName

  End Function

  ''' <summary>
  ''' Returns the zero-based index of the first occurrence of StringToLocate in BaseString, or -1.
  ''' Because VB treats an empty string as equal to Nothing, empty arguments also give -1. For a
  ''' case-insensitive search both strings are lowered first, so "abcABC" and "CA" give 2.
  ''' </summary>
  Public Function IndexOfMultiple(ByVal BaseString As String, _
                                  ByVal StringToLocate As String, _
                                  Optional ByVal CaseSensitive As Boolean = True) As Integer

    Dim Location As Integer = -1

    If BaseString <> Nothing AndAlso StringToLocate <> Nothing Then
      Dim TestString As String = BaseString
      Dim TestCommand As String = StringToLocate

      If Not CaseSensitive Then
        TestString = TestString.ToLower
        TestCommand = TestCommand.ToLower
      End If

      Dim iStringLength As Integer = TestString.Length
      Dim iCommandLength As Integer = TestCommand.Length

      If iStringLength >= iCommandLength Then
        'Compare substrings in BaseString with StringToLocate
        'Till we find a match or are thru the BaseString
        If iCommandLength > 0 Then
          ' Contains rules out a miss up front; when it succeeds, the scan compares each window of
          ' the target's length from the left, so the first match wins.
          If TestString.Contains(TestCommand) Then
            For intCount As Integer = 0 To (iStringLength - iCommandLength)
              If TestString.Substring(intCount, iCommandLength) = TestCommand Then
                Location = intCount
                Exit For
              End If
            Next intCount
          End If
        End If
      End If
    End If

    Return Location

  End Function

  ''' <summary>
  ''' Copies an image file onto the clipboard, passing True so the data stays there after the
  ''' application exits. Returns False, with the exception text in ErrorMsg, if loading or copying
  ''' fails.
  ''' </summary>
  Public Function PlaceGraphicOnClipboard(ByVal GraphicPath As String, _
                                          Optional ByRef ErrorMsg As String = "") As Boolean
    'Create an instance of the clipboard, set clipboard to image

    If GraphicPath.ToLower.EndsWith(".bmp") Then
      Try
        Using bmp As New Bitmap(GraphicPath)
          Clipboard.SetDataObject(bmp, True)
        End Using
        Return True

      Catch ex As Exception
        ErrorMsg = ex.Message
        Return False

      End Try
    Else
      Try
        Dim oPic As PictureBox = New PictureBox
        oPic.ImageLocation = GraphicPath
        oPic.Load()
        Using bmp As New Bitmap(oPic.Image)
          Clipboard.SetDataObject(bmp, True)
        End Using
        oPic.Dispose()
        Return True
      Catch ex As Exception
        ErrorMsg = ex.Message
        Return False
      End Try

    End If

  End Function

  ''' <summary>
  ''' Deserializes an object of XML_Type from the file through LoadXML. On a missing file or any
  ''' failure it returns a new blank instance from Activator.CreateInstance, which needs a public
  ''' parameterless constructor, and sets ErrMsg. An object is returned in every case, so callers
  ''' tell success from failure only by ErrMsg being empty.
  ''' </summary>
  Public Function ReadXML(ByVal FilePath As String, _
                          ByVal XML_Type As Type, _
                          Optional ByRef ErrMsg As String = "") As Object
    ErrMsg = ""

    If System.IO.File.Exists(FilePath) Then
      Try
        Dim fs As New System.IO.FileStream(FilePath, System.IO.FileMode.Open)
        Dim Msg As String = ""
        ' LoadXML catches its own errors, so a parse failure arrives here as text in Msg and a
        ' blank object rather than as an exception.
        Dim anObject As Object = LoadXML(fs, XML_Type, Msg)
        fs.Close()
        ErrMsg = Msg

        Return anObject

      Catch ex As Exception
        ErrMsg = ex.Message
        Return Activator.CreateInstance(XML_Type)  'Send blank version

      End Try
    Else
      ErrMsg = "File does not exist"
      Return Activator.CreateInstance(XML_Type)  'Send blank version
    End If

  End Function

  ''' <summary>
  ''' Serializes XML_Object as ObjType into the file, creating it or truncating an existing one.
  ''' Returns False on any failure. The message names the file and is shown in a box when ShowError
  ''' is True; otherwise it is returned through ErrorMsg.
  ''' </summary>
  Public Function WriteXML(ByVal FilePath As String, _
                           ByVal XML_Object As Object, _
                           ByVal ObjType As Type, _
                           Optional ByVal ShowError As Boolean = True, _
                           Optional ByRef ErrorMsg As String = "") As Boolean

    Dim Result As Boolean = True
    Const blnSHOWERROR As Boolean = True

    Try
      Using fs As New System.IO.FileStream(FilePath, System.IO.FileMode.Create)
        Dim xs As New System.Xml.Serialization.XmlSerializer(ObjType)
        xs.Serialize(fs, XML_Object)
        fs.Close()
      End Using

    Catch ex As Exception
      Dim Builder As New C_StringBuilder

      With Builder
        .AppendString("Unable to write file ")
        .AppendString(FilenameFromPath(FilePath))
        .AppendString(vbCrLf)
        .AppendString(vbCrLf)
        .AppendString(ex.Message)
      End With

      Select Case ShowError
        Case blnSHOWERROR
          DisplayError(Builder.FullText, "Error")

        Case Else
          ErrorMsg = Builder.FullText

      End Select

      Builder = Nothing
      Result = False

    End Try

    Return Result

  End Function

  ' The deserializers read only an ArrayList of strings, numbers and dates. Any other type named
  ' in the file is refused, as building whatever type a file names can be made to run code.
  Private Class C_ArrayList_Binder
    Inherits System.Runtime.Serialization.SerializationBinder

    ' Object() is the ArrayList's own item array.
    Private Shared ReadOnly AllowedTypes() As Type = {GetType(ArrayList), GetType(Object()), GetType(String), _
      GetType(Boolean), GetType(Char), GetType(Byte), GetType(SByte), GetType(Short), GetType(UShort), _
      GetType(Integer), GetType(UInteger), GetType(Long), GetType(ULong), GetType(Single), GetType(Double), _
      GetType(Decimal), GetType(Date)}

    ''' <summary>
    ''' Matches on the full type name alone and ignores the assembly name. A refused type throws
    ''' SerializationException, which the deserializers below catch and turn into their error
    ''' message.
    ''' </summary>
    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
      For Each Allowed As Type In AllowedTypes
        If Allowed.FullName = typeName Then Return Allowed
      Next
      Throw New System.Runtime.Serialization.SerializationException("Type " & typeName & " is not allowed in this file")
    End Function
  End Class

  ''' <summary>
  ''' Writes the object with BinaryFormatter, replacing any existing file. No binder is set on this
  ''' side, because the type limit is enforced only when reading back: the list must hold only the
  ''' types C_ArrayList_Binder allows, or BinaryDeserializeArraylist will refuse the file. ErrorMsg
  ''' is cleared first and holds the exception text on failure.
  ''' </summary>
  Public Sub BinarySerializeArraylist(ByVal Path As String, _
                                    ByVal ArrayList As Object, _
                                    Optional ByRef ErrorMsg As String = "")

    ErrorMsg = ""

    Try
      Using fs As New System.IO.FileStream(Path, IO.FileMode.Create)
        Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.File))
        formatter.Serialize(fs, ArrayList)
        fs.Dispose()
      End Using

    Catch ex As Exception
      ErrorMsg = ex.Message

    End Try

  End Sub

  ''' <summary>
  ''' Reads back a file written by BinarySerializeArraylist, passing every type through
  ''' C_ArrayList_Binder. On a missing file, a refused type or any other error, it returns the empty
  ''' ArrayList created up front, with the reason in ErrorMsg.
  ''' </summary>
  Public Function BinaryDeserializeArraylist(ByVal Path As String, _
                                  Optional ByRef ErrorMsg As String = "") As ArrayList

    ErrorMsg = ""
    Dim AList As New ArrayList
    Dim AppPathPlusFilename As String = Path

    If IO.File.Exists(AppPathPlusFilename) Then
      Try
        Using fs As New IO.FileStream(AppPathPlusFilename, IO.FileMode.Open)
          Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, New System.Runtime.Serialization.StreamingContext(Runtime.Serialization.StreamingContextStates.File)) With {.Binder = New C_ArrayList_Binder}
          AList = CType(formatter.Deserialize(fs), ArrayList)
          fs.Dispose()
        End Using

      Catch ex As Exception
        ErrorMsg = ex.Message

      End Try
    Else
      ErrorMsg = "File " & AppPathPlusFilename & " not found"
    End If

    Return AList

  End Function

  ''' <summary>
  ''' SOAP counterpart of BinarySerializeArraylist: it overwrites the file the same way, reports
  ''' errors the same way, and is bound by the same limit on what SoapDeserializeArraylist will
  ''' later accept.
  ''' </summary>
  Public Sub SoapSerializeArraylist(ByVal Path As String, _
                                    ByVal ArrayList As Object, _
                                    Optional ByRef ErrMsg As String = "")
    ErrMsg = ""

    Try
      Using fs As New System.IO.FileStream(Path, IO.FileMode.Create)
        Dim formatter As New System.Runtime.Serialization.Formatters.Soap.SoapFormatter
        formatter.Serialize(fs, ArrayList)
        fs.Dispose()
      End Using

    Catch ex As Exception
      ErrMsg = ex.Message

    End Try

  End Sub

  ''' <summary>
  ''' Unlike the binary reader, this one returns Nothing rather than an empty list when the file is
  ''' missing or reading fails, so callers must check ErrMsg or test for Nothing before use.
  ''' </summary>
  Public Function SoapDeserializeArraylist(ByVal Path As String, _
                                           Optional ByRef ErrMsg As String = "") As ArrayList

    ErrMsg = ""
    Dim AList As ArrayList = Nothing

    If IO.File.Exists(Path) Then
      Try
        Using fs As New System.IO.FileStream(Path, IO.FileMode.Open)
          Dim formatter As New System.Runtime.Serialization.Formatters.Soap.SoapFormatter With {.Binder = New C_ArrayList_Binder}
          AList = CType(formatter.Deserialize(fs), ArrayList)
          fs.Dispose()
        End Using

      Catch ex As Exception
        ErrMsg = ex.Message

      End Try
    Else
      ErrMsg = "File " & Path & " not found"
    End If

    Return AList

  End Function

  ''' <summary>
  ''' Lists the subfolders of TopFolder under any name, either direct children only or the whole
  ''' tree. Any failure, such as a missing folder or denied access, is rethrown as an
  ''' ApplicationException that carries only the original message.
  ''' </summary>
  Public Function AllSubfolders(ByVal TopFolder As String, _
                                ByVal IncludeAllSubdirectories As Boolean) As IO.DirectoryInfo()
    Const blnTRUE As Boolean = True
    Dim Result() As System.IO.DirectoryInfo
    Dim Options As System.IO.SearchOption = New IO.SearchOption

    Select Case IncludeAllSubdirectories
      Case blnTRUE
        Options = IO.SearchOption.AllDirectories

      Case Else
        Options = IO.SearchOption.TopDirectoryOnly

    End Select

    Try
      Dim DirectoryName As New System.IO.DirectoryInfo(TopFolder)
      Result = DirectoryName.GetDirectories("*", Options)

    Catch ex As Exception
      Throw New ApplicationException(ex.Message)

    End Try

    Return Result

  End Function

  ''' <summary>
  ''' Returns a dot plus the text after the last dot, or "" when there is no dot: "report.v2.txt"
  ''' gives ".txt", "archive." gives "." and ".config" gives ".config". The whole string is
  ''' searched, so it expects a file name rather than a path whose folders contain dots.
  ''' </summary>
  Public Function FilenameExtension(ByVal Filename As String) As String

    'Find period & extension that follows it
    Dim Breaks() As String = Filename.Split(CChar("."))
    Dim Extension As New C_StringBuilder

    If Breaks.GetUpperBound(0) > 0 Then
      With Extension
        .AppendString(strDOT)
        .AppendString(Breaks(Breaks.GetUpperBound(0)))
      End With

      Return Extension.FullText
    End If

    Return ""

  End Function

  ''' <summary>
  ''' Takes the part after the last backslash and, when RemoveExt is set, cuts FilenameExtension's
  ''' result off the end, so "C:\Data\report.v2.txt" gives "report.v2". A path ending in a backslash
  ''' gives an empty string.
  ''' </summary>
  Public Function FilenameFromPath(ByVal FilePath As String, _
                                   Optional ByVal RemoveExt As Boolean = False) As String
    'Get filename from filePath
    'Extension may be removed if RemoveExt is true

    Dim Result As String = GetFilenameFromPath(FilePath, strBACKSLASH)
    Dim Ext As String

    If RemoveExt Then
      Ext = FilenameExtension(Result)
      If Ext.Length > 0 Then
        Result = Result.Substring(0, Result.Length - Ext.Length)
      End If
    End If

    Return Result

  End Function

  ''' <summary>
  ''' Overload for paths that use another separator, such as "/"; this overload never removes the
  ''' extension.
  ''' </summary>
  Public Function FilenameFromPath(ByVal FilePath As String, _
                                   ByVal PathCharacter As String) As String
    'Get filename from filepath

    Return GetFilenameFromPath(FilePath, PathCharacter)

  End Function

  ''' <summary>
  ''' Drops the last separator and everything after it: "C:\Data\file.txt" (16 characters, last part
  ''' 8) keeps the first 16 - 9 = 7 characters, "C:\Data". Input with no separator, or ending in
  ''' one, comes back unchanged, so "C:\Data\" keeps its trailing separator.
  ''' </summary>
  Public Function FolderFromPath(ByVal FilePath As String, _
                                 Optional ByVal PathCharacter As String = strBACKSLASH) As String
    'Get folder from filePath

    If FilePath = Nothing Then
      Return ""
    ElseIf FilePath.Length <= 0 Then
      Return ""
    End If

    Dim Breaks() As String = FilePath.Split(CChar(PathCharacter))
    Dim CutoffIndex As Integer = Breaks.GetUpperBound(0)

    If CutoffIndex = 0 Then
      Return FilePath
    Else
      Dim RemovalLength As Integer = Breaks(Breaks.GetUpperBound(0)).Length

      If RemovalLength = 0 Then
        Return FilePath
      Else
        Return FilePath.Substring(0, FilePath.Length - (RemovalLength + 1))

      End If
    End If

  End Function

  ''' <summary>
  ''' Checks one name segment for emptiness and for the nine characters listed in InvalidChars, and
  ''' the first bad character stops the scan. On failure it can show MsgPrefix joined to the reason,
  ''' such as "A folder name cannot contain \/:*?"&lt;&gt;|", under the title ErrTitle.
  ''' </summary>
  Public Function ValidName(ByVal Filename As String, _
                            Optional ByVal ShowMsg As Boolean = True, _
                            Optional ByVal MsgPrefix As String = "A file name", _
                            Optional ByVal ErrTitle As String = "Name Error") As Boolean

    Const InvalidChars As String = "\/:*?""<>|"

    Dim Result As Boolean = True
    Dim ErrorMsg As String = ""

    If Filename.Length <= 0 Then
      ErrorMsg = " is required"
      Result = False
    Else
      For intLoop As Integer = 0 To Filename.Length - 1
        Select Case Filename.Substring(intLoop, 1)
          Case strBACKSLASH, "/", _
                ":", _
                "*", _
                "?", _
                """", _
                "<", _
                ">", _
                "|"

            ErrorMsg = " cannot contain " & InvalidChars
            Result = False
            Exit For
        End Select
      Next
    End If

    If Result = False Then
      If ShowMsg Then
        Dim Msg As New C_StringBuilder

        Msg.AppendString(MsgPrefix)
        Msg.AppendString(ErrorMsg)
        DisplayError(Msg.FullText, ErrTitle)
        Msg = Nothing
      End If
    End If

    Return Result

  End Function

#Region "Support Subs & Functions"
  ''' <summary>
  ''' Appends AppendChar only when the string does not already end with it, so "C:\Data" and
  ''' "C:\Data\" both give "C:\Data\".
  ''' </summary>
  Friend Function AddChar(ByVal InString As String, _
                          Optional ByVal AppendChar As String = strBACKSLASH) As String
    'Add character to end of string if not already there

    If InString.EndsWith(AppendChar) Then
      Return InString
    Else
      Dim SB As New C_StringBuilder(InString)

      SB.AppendString(AppendChar)
      Return SB.FullText

    End If

  End Function

  ''' <summary>
  ''' Shows a modal box with an OK button and an error icon; the calling code waits until it is
  ''' closed.
  ''' </summary>
  Friend Sub DisplayError(ByVal ErrMsg As String, _
                          Optional ByVal ErrTitle As String = "Error")
    System.Windows.Forms.MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
  End Sub

  ''' <summary>
  ''' Returns the text after the last separator. An empty path, or one ending in a separator, gives
  ''' ""; a path with no separator at all is returned whole.
  ''' </summary>
  Friend Function GetFilenameFromPath(ByVal FilePath As String, _
                                     ByVal PathCharacter As String) As String
    'Get filename from filepath

    If FilePath = Nothing Then
      Return ""
    ElseIf FilePath.Length <= 0 Then
      Return ""
    End If

    Dim strBreaks() As String = FilePath.Split(CChar(PathCharacter))
    Dim intCutoffIndex As Integer = strBreaks.GetUpperBound(0)

    If intCutoffIndex > 0 Then
      Dim intNameLength As Integer = strBreaks(intCutoffIndex).Length

      If intNameLength = 0 Then
        Return ""
      Else
        Return strBreaks(strBreaks.GetUpperBound(0))

      End If
    Else
      Return FilePath
    End If

  End Function

  ''' <summary>
  ''' Deserializes from the stream through an XmlReader that prohibits DTDs and resolves no external
  ''' resources, so a document carrying a DOCTYPE raises an error instead of being expanded. Errors
  ''' are caught and returned as a blank instance plus a message, the same shape ReadXML passes on.
  ''' </summary>
  Private Function LoadXML(ByVal stream As System.IO.Stream, _
                           ByVal XML_type As Type, _
                           ByRef errMsg As String) As Object
    'Load settings from passed file
    errMsg = ""

    Try
      Dim oSerializer As New System.Xml.Serialization.XmlSerializer(XML_type)
      Dim ReaderSettings As New System.Xml.XmlReaderSettings
      ReaderSettings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
      ReaderSettings.XmlResolver = Nothing
      Return (oSerializer.Deserialize(System.Xml.XmlReader.Create(stream, ReaderSettings)))
    Catch ex As Exception
      errMsg = ex.Message
      Return Activator.CreateInstance(XML_type)    'Send blank version
    End Try
  End Function

  ''' <summary>
  ''' Strips every repeated copy of LeadingChar from the start, so "\\a\b" with "\" gives "a\b". The
  ''' empty-string guard matters: StartsWith("") is always True and Substring(0) changes nothing, so
  ''' the loop would never end.
  ''' </summary>
  Friend Function RemoveLeadingChar(ByVal InString As String, _
                                    ByVal LeadingChar As String) As String

    If LeadingChar.Length <= 0 Then Return InString

    Do While InString.Length >= LeadingChar.Length
      If InString.StartsWith(LeadingChar) Then
        If InString.Length = LeadingChar.Length Then
          InString = ""
        Else
          InString = InString.Substring(LeadingChar.Length)
        End If
      Else
        Exit Do
      End If
    Loop

    Return InString

  End Function

  ''' <summary>
  ''' Mirror of RemoveLeadingChar for the end of the string, with the same reason for the empty
  ''' guard; "a\b\\" with "\" gives "a\b".
  ''' </summary>
  Friend Function RemoveTrailingChar(ByVal InString As String, _
                                     ByVal TrailingChar As String) As String

    If TrailingChar.Length <= 0 Then Return InString

    Do While InString.Length >= TrailingChar.Length

      If InString.EndsWith(TrailingChar) Then
        If InString.Length = TrailingChar.Length Then
          InString = ""
        Else
          InString = InString.Substring(0, InString.Length - TrailingChar.Length)
        End If
      Else
        Exit Do
      End If

    Loop

    Return InString

  End Function

#End Region

End Class
