Public Class C_Decimal_Sort_DEC
    ''' <summary>Sorts specified array of decimal numbers into descending order. Also sorts array of strings into the same order to keep tags with the numbers.</summary>
    ''' <param name="ArrayBeingSorted">(individual values from array of decimal values, ByRef, required) Decimal array being sorted</param>
    ''' <param name="TagArray">(individual values from array of strings, ByRef, optional) Array of strings used as tags attached to corresponding numbers in the decimal array.</param>
    ''' <param name="IncludeZero">(boolean, optional) Tells if numeric value of "zero" should be included in sort. Default is True.</param>
    Public Sub Sort(ByRef ArrayBeingSorted() As Decimal, _
                    Optional ByRef TagArray() As String = Nothing, _
                    Optional IncludeZero As Boolean = True)

        Dim intStartingPoint As Integer = 0
        Dim intEndingPoint As Integer = ArrayBeingSorted.GetUpperBound(0)

        If IncludeZero = False Then
            intStartingPoint = 1
        End If

        If intEndingPoint <= intStartingPoint Then
            'there's only one item in the array so get the heck out of here
            Exit Sub
        End If

        Dim blnRearrangeTags As Boolean = False
        If Not TagArray Is Nothing AndAlso TagArray.GetUpperBound(0) = intEndingPoint Then
            blnRearrangeTags = True
        End If

        If (intEndingPoint - intStartingPoint + 1) = 2 Then
            If ArrayBeingSorted(intStartingPoint) < ArrayBeingSorted(intEndingPoint) Then
                SwitchValues(ArrayBeingSorted(intStartingPoint), ArrayBeingSorted(intEndingPoint))
                If blnRearrangeTags Then
                    SwitchStrings(TagArray(intStartingPoint), TagArray(intEndingPoint))
                    Exit Sub
                End If
            End If
        Else
            For intOuterindex As Integer = 0 To intEndingPoint
                Dim blnDoneSorting As Boolean = True
                For intInnerIndex As Integer = intStartingPoint To ((intEndingPoint - 1) - intOuterindex)
                    If ArrayBeingSorted(intInnerIndex) < ArrayBeingSorted(intInnerIndex + 1) Then
                        SwitchValues(ArrayBeingSorted(intInnerIndex), ArrayBeingSorted(intInnerIndex + 1))
                        If blnRearrangeTags Then
                            SwitchStrings(TagArray(intInnerIndex), TagArray(intInnerIndex + 1))
                        End If
                        blnDoneSorting = False
                    End If
                Next
                If blnDoneSorting Then
                    Exit For
                End If
            Next
        End If

    End Sub

    ' Private subfunctions used in sorting routine
    Private Sub SwitchValues(ByRef value1 As Decimal, _
                             ByRef value2 As Decimal)

        Dim decValue As Decimal = value1
        value1 = value2
        value2 = decValue

    End Sub

    Private Sub SwitchStrings(ByRef value1 As String, _
                            ByRef value2 As String)

        Dim strValue As String = value1
        value1 = value2
        value2 = strValue

    End Sub

End Class
