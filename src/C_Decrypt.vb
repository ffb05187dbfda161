''' <summary>
''' Recovers plain text from input held either as one string of fixed 28-character chunks or as an
''' array with one chunk per element. The property setters and constructors keep _meInputType
''' pointing at whichever input was set last. PlainText dispatches on that type to the matching
''' DecryptedString overload, and each overload concatenates the results of DecryptChunk.
''' </summary>
Public Class C_Decrypt

    Private Enum InputType
        None
        AsArray
        AsString
    End Enum

    Private _mtEncryptedArray() As String
    Private _mtEncryptedString As String
    Private _meInputType As InputType

    Public Sub New()

        EncryptedArray = Nothing
        EncryptedString = ""
        _meInputType = InputType.None

    End Sub

    Public Sub New(ByVal EncryptedString As String)

        EncryptedArray = Nothing
        Me.EncryptedString = EncryptedString
        ' The type is set again to AsString because an empty argument would leave it None; an
        ' empty string then decrypts to empty text.
        _meInputType = InputType.AsString

    End Sub

    Public Sub New(ByVal EncryptedArray() As String)

        Me.EncryptedArray = EncryptedArray
        EncryptedString = ""
        ' This is needed because assigning the empty EncryptedString just above switched the type
        ' to None.
        _meInputType = InputType.AsArray

    End Sub

    Public Property EncryptedArray() As String()
        Get
            Return _mtEncryptedArray
        End Get
        Set(ByVal Value() As String)
            If Value Is Nothing Then
                ' Nothing becomes a zero-length array, so GetUpperBound still works and the array
                ' overload loops zero times.
                ReDim _mtEncryptedArray(-1)
                _meInputType = InputType.None
            Else
                _mtEncryptedArray = Value
                _meInputType = InputType.AsArray
            End If
        End Set
    End Property

    Public Property EncryptedString() As String
        Get
            Return _mtEncryptedString
        End Get
        Set(ByVal Value As String)
            If Value = Nothing OrElse _
                Value.Length <= 0 Then
                _mtEncryptedString = ""
                _meInputType = InputType.None
            Else
                _mtEncryptedString = Value
                _meInputType = InputType.AsString
            End If
        End Set
    End Property

    ReadOnly Property PlainText() As String
        Get
            Dim strDecrypted As String = ""
            ' When the type is None, neither case runs and the result is an empty string.
            Select Case _meInputType
                Case InputType.AsArray
                    strDecrypted = DecryptedString(_mtEncryptedArray)
                Case InputType.AsString
                    strDecrypted = DecryptedString(_mtEncryptedString)
            End Select
            Return strDecrypted
        End Get

    End Property

    'Returns decrypted version of string passed in as an array
    Private Function DecryptedString(ByVal OldString() As String) As String

        Dim strNewString As String
        strNewString = ""
        For ictr As Integer = 0 To OldString.GetUpperBound(0)
            strNewString += DecryptChunk(OldString(ictr))
        Next
        Return strNewString

    End Function

    'Returns decrypted version of string passed in as a string
    Private Function DecryptedString(ByVal OldString As String) As String

        Dim strNewString As String
        Dim i As Integer
        strNewString = ""
        ' The string must hold a whole number of 28-character chunks, because a shorter tail makes
        ' Substring throw.
        For i = 0 To OldString.Length - 1 Step 28
            strNewString += DecryptChunk(OldString.Substring(i, 28))
        Next
        Return strNewString

    End Function

    'Passed section of string is translated back to original characters by reversing the encryption process
    'This is the actual string decryption takes place
    Private Function DecryptChunk(ByVal OldString As String) As String

        Dim strNewString As String
        Dim x As Integer
        Dim j As Integer

        strNewString = ""
        ' The leading character's code, less 33, sets how many characters the chunk yields, and a
        ' result of zero or less yields nothing.
        For x = 1 To Asc(OldString.Substring(0, 1)) - 33
            ' Each output position maps to a fixed 1-based offset inside the chunk, read from the
            ' back toward the front; the Select covers positions 1 through 12.
            Select Case x
                Case 1
                    j = 25
                Case 2
                    j = 24
                Case 3
                    j = 22
                Case 4
                    j = 19
                Case 5
                    j = 18
                Case 6
                    j = 16
                Case 7
                    j = 13
                Case 8
                    j = 12
                Case 9
                    j = 10
                Case 10
                    j = 7
                Case 11
                    j = 6
                Case 12
                    j = 4
            End Select
            strNewString = strNewString & Chr(159 - Asc(OldString.Substring(j - 1, 1)))
        Next
        Return strNewString

    End Function

End Class
