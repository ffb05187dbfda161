''' <summary>
''' Sorts a string array into descending order in place with a bubble sort that stops once a pass
''' makes no swap. It can move a parallel tag array in step, so each tag stays with its string.
''' IncludeZero False leaves element 0 out of the sort.
''' </summary>
Public Class C_String_Sort_DEC
    Public Sub Sort(ByRef ArrayBeingSorted() As String, Optional ByRef TagArray() As String = Nothing, _
        Optional IncludeZero As Boolean = True)
        Dim StartIdx As Integer = 0
        Dim EndIdx As Integer = ArrayBeingSorted.GetUpperBound(0)
        Dim ArrayLen As Integer

        If IncludeZero = False Then
            StartIdx = 1
        End If
        ' There is nothing to sort with fewer than two elements in range; with IncludeZero False,
        ' an array whose upper bound is 1 also exits here.
        If EndIdx <= StartIdx Then
            Exit Sub
        End If
        Dim bHasTag As Boolean = False

        If TagArray IsNot Nothing Then
            ' Tags move only when the tag array has the same upper bound; otherwise they are left
            ' alone and only the strings are sorted.
            If TagArray.GetUpperBound(0) = EndIdx Then
                bHasTag = True
            End If
        End If
        ArrayLen = EndIdx - StartIdx + 1
        If ArrayLen = 2 Then
            If ArrayBeingSorted(StartIdx) < ArrayBeingSorted(EndIdx) Then
                Call SwitchStrings(ArrayBeingSorted(StartIdx), ArrayBeingSorted(EndIdx))
                If bHasTag Then
                    Call SwitchStrings(TagArray(StartIdx), TagArray(EndIdx))
                End If
            End If
            Exit Sub
        End If
        Dim bSortCompleted As Boolean
        ' Each pass bubbles the smallest remaining value to the end, so the inner range shrinks by
        ' one each time, and a pass with no swap ends the sort.
        For i As Integer = 0 To EndIdx
            bSortCompleted = True
            For j As Integer = StartIdx To EndIdx - 1 - i
                If ArrayBeingSorted(j) < ArrayBeingSorted(j + 1) Then
                    Call SwitchStrings(ArrayBeingSorted(j), ArrayBeingSorted(j + 1))
                    If bHasTag Then
                        Call SwitchStrings(TagArray(j), TagArray(j + 1))
                    End If
                    bSortCompleted = False
                End If
            Next
            If bSortCompleted Then
                Exit For
            End If
        Next

    End Sub

    Private Sub SwitchStrings(ByRef value1 As String, ByRef value2 As String)
        Dim ValueTemp As String = value1

        value1 = value2
        value2 = ValueTemp
    End Sub

End Class
