''' <summary>
''' Groups string helpers that append, strip, count, filter, split and replace text, plus reversible
''' swaps of quotes, commas and line breaks for control characters. ReplaceString splits with
''' String.Split or SplitMultiple and rejoins the pieces through C_StringBuilder. SplitMultiple
''' grows its result through AddStringToArray, and CountChar relies on the private CharCount. Each
''' Remove/Reinsert pair undoes only its own mapping, so a pair must be used together and with the
''' same arguments.
''' </summary>
Public Class C_Strings
    Private Const strDOUBLE_QUOTES As String = """"
    Private Const strCOMMA As String = ","
    Public Function AddChar(ByVal InString As String, _
        Optional ByVal AppendChar As String = "\") As String

        ' Input that already ends with AppendChar comes back unchanged, so "C:\Data" gains one
        ' backslash and "C:\Data\" gains none.
        If InString.EndsWith(AppendChar) Then
            Return InString
        End If
        Dim StrBuild As C_StringBuilder
        StrBuild = New C_StringBuilder(InString)
        StrBuild.AppendString(AppendChar)
        AddChar = StrBuild.FullText
    End Function
    Public Function CleanNumber(ByVal NumberString As String) As String
        ' The VB string = operator treats Nothing and "" as equal, so either input returns ""
        ' here.
        If NumberString = vbNullString Then
            Return ""
        End If
        If NumberString.Length <= 0 Then
            Return ""
        End If

        ' Only the last dot is kept as the decimal point: "$1,234.5.6" keeps its digits and the
        ' dot at index 8, giving "12345.6". Signs are dropped, so "-3.5" becomes "3.5".
        Dim iDecimalIdx As Integer = NumberString.LastIndexOf(".")
        Dim strTemp As String = ""
        Dim EachChar As String
        For i As Integer = 0 To NumberString.Length - 1
            EachChar = NumberString.Substring(i, 1)
            If EachChar >= "0" AndAlso EachChar <= "9" Then
                'include it
                strTemp &= NumberString.Substring(i, 1)
            Else
                If EachChar = "." AndAlso i = iDecimalIdx Then
                    strTemp &= NumberString.Substring(i, 1)
                Else
                    'bad data or not a statement decimal separator
                End If
            End If
        Next
        Return strTemp
    End Function
    Public Function CleanInteger(ByVal IntegerString As String) As String
        If IntegerString = vbNullString Then
            Return ""
        End If
        If IntegerString.Length <= 0 Then
            Return ""
        End If

        Dim strTemp As String = ""
        Dim EachChar As String
        For i As Integer = 0 To IntegerString.Length - 1
            EachChar = IntegerString.Substring(i, 1)
            ' Anything that is not a digit is dropped, including signs and dots, so "-12.5" gives
            ' "125".
            If EachChar >= "0" AndAlso EachChar <= "9" Then
                'include it
                strTemp &= IntegerString.Substring(i, 1)
            Else
                'bad data or not a statement decimal separator
                'exclude it
            End If
        Next
        Return strTemp
    End Function
    Public Function CountChar(ByVal InString As String, ByVal TargetChar As String, _
        Optional ByVal CaseSensitive As Boolean = False) As Integer
        Dim bIsCaseSensitive As Boolean = True

        CountChar = 0
        ' Without case sensitivity, the upper and lower forms are counted separately and added:
        ' "a" in "Aardvark" gives 1 + 2 = 3. A character whose two forms share a code, such as a
        ' digit, is counted once.
        Select Case CaseSensitive
            Case False
                CountChar += CharCount(InString, TargetChar.ToUpper)
                If Asc(TargetChar.ToLower) <> Asc(TargetChar.ToUpper) Then
                    CountChar += CharCount(InString, TargetChar.ToLower)
                End If
            ' bIsCaseSensitive is True, so this is the case-sensitive branch.
            Case bIsCaseSensitive
                CountChar = CharCount(InString, TargetChar)
        End Select
    End Function
    Public Function RemoveLeadingChar(ByVal InString As String, ByVal LeadingChar As String) As String
        ' An empty LeadingChar must return here, because StartsWith("") is true for any string and
        ' the loop would never end.
        If LeadingChar.Length <= 0 Then
            Return InString
        End If
        ' Removes repeated copies, not just one: "--x" with "-" gives "x", "abab1" with "ab" gives
        ' "1", and a string made only of copies becomes "".
        While InString.Length >= LeadingChar.Length AndAlso _
                InString.StartsWith(LeadingChar)
            If InString.Length = LeadingChar.Length Then
                InString = ""
            Else
                InString = InString.Substring(LeadingChar.Length)
            End If
        End While
        Return InString
    End Function
    Public Function RemoveTrailingChar(ByVal InString As String, _
                                       ByVal TrailingChar As String) As String
        ' An empty TrailingChar returns early for the same reason as in RemoveLeadingChar.
        If TrailingChar.Length <= 0 Then
            Return InString
        End If
        ' Copies are stripped from the end one at a time, so "1.00" with "0" gives "1.".
        While InString.Length >= TrailingChar.Length AndAlso _
                InString.EndsWith(TrailingChar)
            If InString.Length = TrailingChar.Length Then
                InString = ""
            Else
                InString = InString.Substring(0, InString.Length - TrailingChar.Length)
            End If
        End While
        Return InString
    End Function
    Public Function RemoveTrailingCrLf(ByVal InString As String) As String
        ' Strips any run of CR and LF at the end in any mix, so "a" & vbLf & vbCrLf gives "a";
        ' line breaks inside the text stay.
        While InString.Length > 0
            If InString.EndsWith(vbCrLf) Then
                InString = InString.Substring(0, InString.Length - vbCrLf.Length)
            Else
                If InString.EndsWith(vbCr) Then
                    InString = InString.Substring(0, InString.Length - vbCr.ToString.Length)
                Else
                    If InString.EndsWith(vbLf) Then
                        InString = InString.Substring(0, InString.Length - vbLf.ToString.Length)
                    Else
                        Exit While
                    End If
                End If
            End If
        End While
        Return InString
    End Function
    Public Function ReplaceString(ByVal InString As String, _
        Optional ByVal StringToReplace As String = vbNullString, _
        Optional ByVal ReplacementString As String = vbNullString) As String
        Dim strSubString As String = ""
        Dim strReplace As String = ""
        Dim strTemp As String
        Dim StringLen As Integer
        Dim StrArray As String()

        ' An omitted target means vbNewLine, so calling ReplaceString with only the text turns
        ' each line break into the default single space.
        Select Case StringToReplace
            Case vbNullString
                strSubString = vbNewLine
            Case ""
                Return InString
            Case Else
                strSubString = StringToReplace
        End Select
        StringLen = strSubString.Length()
        ' A single character goes through String.Split and longer targets through SplitMultiple
        ' with TrimEnds False; both keep the empty piece before a leading or after a trailing match.
        If StringLen = 1 Then
            StrArray = InString.Split(strSubString)
        Else
            StrArray = SplitMultiple(InString, strSubString, False)
        End If
        ' A single piece means no match was found, so the input comes back unchanged.
        If StrArray.GetUpperBound(0) = 0 Then
            Return InString
        End If
        If InString.Length < strSubString.Length Then
            Return InString
        End If

        strReplace = ""
        Select Case ReplacementString
            Case vbNullString
                strReplace = " "
            Case Else
                strReplace = ReplacementString
        End Select
        strTemp = ""
        Dim obTemp As C_StringBuilder
        obTemp = New C_StringBuilder
        ' Pieces are rejoined with the replacement between them but not after the last one. For
        ' example, "a,b,,c" with "," and ";" splits into a, b, "", c and rebuilds "a;b;;c".
        For iLoop As Integer = 0 To StrArray.GetUpperBound(0)
            With obTemp
                .Clear()
                .AppendString(strTemp)
                .AppendString(StrArray(iLoop))
                If iLoop < StrArray.GetUpperBound(0) Then
                    .AppendString(strReplace)
                End If
                strTemp = .FullText
            End With
        Next
        obTemp = Nothing
        Return strTemp
    End Function
    Public Function ConvertMarkupChar(ByVal InString) As String
        ConvertMarkupChar = ""
        ' Order matters: "&amp;" is decoded first, so "&amp;lt;" ends up as "<".
        ConvertMarkupChar = ReplaceString(InString, "&amp;", "&")
        ConvertMarkupChar = ReplaceString(ConvertMarkupChar, "&lt;", "<")
        ConvertMarkupChar = ReplaceString(ConvertMarkupChar, "&gt;", ">")
        ConvertMarkupChar = ReplaceString(ConvertMarkupChar, "&quot;", "'")
        ConvertMarkupChar = ReplaceString(ConvertMarkupChar, "â?o", "'")
        ConvertMarkupChar = ReplaceString(ConvertMarkupChar, "&apos;", "'")
        ConvertMarkupChar = ReplaceString(ConvertMarkupChar, "â€™", "'")
        ConvertMarkupChar = ReplaceString(ConvertMarkupChar, "â?¦", ":")


    End Function
    Public Function ReinsertSpecialChar(ByVal InString As String, _
        Optional ByVal IncludeCommas As Boolean = True) As String
        Dim strTemp As String

        ' This undoes RemoveSpecialChar only when IncludeCommas matches the earlier call. Any
        ' Chr(14), Chr(12), Chr(15) or Chr(16) already in the original text also comes back as a
        ' quote, comma or line break.
        strTemp = InString.Replace(Chr(14), strDOUBLE_QUOTES)
        If IncludeCommas = True Then
            strTemp = strTemp.Replace(Chr(12), strCOMMA)
        End If
        strTemp = strTemp.Replace(Chr(15), vbCr)
        Return strTemp.Replace(Chr(16), vbLf)
    End Function
    Public Function RemoveSpecialChar(ByVal InString As String, _
        Optional ByVal IncludeCommas As Boolean = True) As String
        Dim strTemp As String
        Const strDOUBLE_QUOTES As String = """"
        Const strCOMMA As String = ","

        ' Double quotes, then commas when IncludeCommas is True, then CR and LF are each swapped
        ' for their own control character, which ReinsertSpecialChar maps back.
        strTemp = InString.Replace(strDOUBLE_QUOTES, Chr(14))
        If IncludeCommas = True Then
            strTemp = strTemp.Replace(strCOMMA, Chr(12))
        End If
        strTemp = strTemp.Replace(vbCr, Chr(15))
        Return strTemp.Replace(vbLf, Chr(16))
    End Function
    Public Sub AddStringToArray(ByRef StringArray() As String, ByVal NewElement As String)
        Try
            ' Grows the array by one and stores the new element last, so an array declared with
            ' upper bound -1 becomes a one-element array. Any failure, such as a Nothing array, is
            ' rethrown as an ApplicationException that carries only the message.
            ReDim Preserve StringArray(StringArray.GetUpperBound(0) + 1)
            StringArray(StringArray.GetUpperBound(0)) = NewElement
        Catch ex As Exception
            Throw New ApplicationException(ex.Message)
        End Try
    End Sub
    Public Function SplitMultiple(ByVal InString As String, ByVal SplitChars As String, _
        Optional ByVal TrimEnds As Boolean = True) As String()
        Dim strOutArray(-1) As String
        Dim IdxArray() As Integer

        ' Nothing or empty input gives an empty array. A Nothing or empty separator, or one longer
        ' than the input, gives the whole input as the only element.
        If InString Is Nothing Then
            Return strOutArray
        End If
        If InString.Length <= 0 Then
            Return strOutArray
        End If
        If SplitChars Is Nothing Then
            Call AddStringToArray(strOutArray, InString)
            Return strOutArray
        End If
        If SplitChars.Length <= 0 Then
            Call AddStringToArray(strOutArray, InString)
            Return strOutArray
        End If
        If InString.Length < SplitChars.Length Then
            Call AddStringToArray(strOutArray, InString)
            Return strOutArray
        End If

        'get all index positions of split comma (for multi-character only)
        Dim iLoop, jLoop As Integer
        jLoop = -1
        ReDim IdxArray(jLoop)
        ' Records each match start from left to right; after a match the loop jumps past it, so
        ' matches never overlap: "|||" with "||" matches only at 0.
        For iLoop = 0 To InString.Length - SplitChars.Length
            If InString.Substring(iLoop, SplitChars.Length) = SplitChars Then
                jLoop += 1
                ReDim Preserve IdxArray(jLoop)
                IdxArray(jLoop) = iLoop
                iLoop += (SplitChars.Length - 1)
            End If
        Next iLoop
        If IdxArray.GetUpperBound(0) < 0 Then 'no index positions found
            Call AddStringToArray(strOutArray, InString)
            Return strOutArray
        End If

        'else split string into array
        'remove leading comma (either alone or as part of string)
        If IdxArray(0) = 0 Then 'remove for clean comparison
            If TrimEnds = False Then
                Call AddStringToArray(strOutArray, "")
            End If
        Else
            Call AddStringToArray(strOutArray, InString.Substring(0, IdxArray(0)))
        End If
        'now generate other string segments
        'but only if string contains more than one element
        Dim iOffset As Integer, iLen As Integer
        iOffset = 0 : iLen = 0
        ' Each middle piece runs from the end of one match to the start of the next, and adjacent
        ' matches give an empty piece whatever TrimEnds says. For example, "a||b||" with "||"
        ' matches at 1 and 4, giving "a" and "b", plus a trailing "" only when TrimEnds is False.
        For iLoop = 1 To IdxArray.GetUpperBound(0)
            iOffset = IdxArray(iLoop - 1) + SplitChars.Length
            iLen = IdxArray(iLoop) - iOffset
            If iLen <= 0 Then
                Call AddStringToArray(strOutArray, "")
            Else
                Call AddStringToArray(strOutArray, InString.Substring(iOffset, iLen))
            End If
        Next iLoop
        'now obtain last string piece (if any)
        If IdxArray(IdxArray.GetUpperBound(0)) + SplitChars.Length = InString.Length Then 'no last piece if the last match ends the string
            If TrimEnds = False Then
                Call AddStringToArray(strOutArray, "")
            End If
        Else
            Call AddStringToArray(strOutArray, _
                        InString.Substring(IdxArray(IdxArray.GetUpperBound(0)) + SplitChars.Length))
        End If

        Return strOutArray
    End Function
    Public Function ReinsertQuotes(ByVal RawString As String) As String
        'Retrieves the string replace back to original
        '  doing the opposite operation of RemoveQuotes
        If RawString.Length = 0 Then 'safe initial case
            Return RawString
        End If
        ' Any Chr(10) or Chr(12) that was in the text before RemoveQuotes, such as a line feed,
        ' also comes out as a quote here. Chr(12) is also the comma marker of RemoveSpecialChar,
        ' so text from one pair must not go through the other pair's reverse.
        RawString = RawString.Replace(Chr(10), Chr(34))
        RawString = RawString.Replace(Chr(12), Chr(39))
        Return RawString
    End Function
    Public Function RemoveQuotes(ByVal RawString As String) As String
        'replace invalid characters in search field to avoid conflicts
        '   double quotes become non-printable character ASCII 10
        '   single quote becomes non-printable character ASCII 12
        If RawString.Length = 0 Then 'safe initial case
            Return RawString
        End If
        RawString = RawString.Replace(Chr(34), Chr(10))
        RawString = RawString.Replace(Chr(39), Chr(12))
        Return RawString
    End Function
    Private Function CharCount(ByVal InString As String, _
        ByVal TargetChar As String) As Integer
        CharCount = 0
        Dim pos As Integer = -1
        While True
            ' Each search starts one past the last hit, so overlapping matches of a longer target
            ' all count: "aa" in "aaa" gives 2.
            pos = InString.IndexOf(TargetChar, pos + 1)
            If pos >= 0 Then
                CharCount += 1
            Else
                Exit While
            End If
        End While
    End Function
End Class
