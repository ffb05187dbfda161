''' <summary>
''' Sorts an array of Singles into ascending order (bubble sort, as C_Integer_Sort_ASC/DEC), moving the
''' tags of TagArray along with their numbers.
''' </summary>
Public Class C_Single_Sort_ASC
  'Bubble Sort

  Public Sub New()
  End Sub

  Public Sub Sort(ByRef ArrayBeingSorted() As Single,
                  Optional ByRef TagArray() As String = Nothing,
                  Optional ByVal IncludeZero As Boolean = True)
    Dim KeepGoing As Boolean
    Dim StartValue As Integer = 0  'range starts with zero
    Dim LastValue As Integer = ArrayBeingSorted.GetUpperBound(0)
    Dim HasTagArray As Boolean = False

    If IncludeZero = False Then StartValue = 1  'If not including zero, start with 1

    If LastValue <= StartValue Then Return

    If Not TagArray Is Nothing Then
      If TagArray.GetUpperBound(0) = LastValue Then HasTagArray = True
    End If

    If (LastValue - StartValue + 1) = 2 Then  'Only two values
      If ArrayBeingSorted(StartValue) > ArrayBeingSorted(LastValue) Then
        SwitchValues(ArrayBeingSorted(StartValue), ArrayBeingSorted(LastValue))
        If HasTagArray = True Then SwitchStrings(TagArray(StartValue), TagArray(LastValue))
      End If
    Else  'Use a Bubble Sort here
      For intLoop1 As Integer = 0 To LastValue
        KeepGoing = True

        For intLoop2 As Integer = StartValue To LastValue - 1 - intLoop1
          'Reading down, have to shift to the beginning
          If ArrayBeingSorted(intLoop2) > ArrayBeingSorted(intLoop2 + 1) Then
            SwitchValues(ArrayBeingSorted(intLoop2), ArrayBeingSorted(intLoop2 + 1))
            If HasTagArray = True Then SwitchStrings(TagArray(intLoop2), TagArray(intLoop2 + 1))

            KeepGoing = False
          End If
        Next intLoop2

        If KeepGoing = True Then Exit For

      Next intLoop1
    End If
  End Sub

  Private Sub SwitchValues(ByRef value1 As Single, _
                           ByRef value2 As Single)
    Dim TempValue As Single = value1

    value1 = value2
    value2 = TempValue
  End Sub

  Private Sub SwitchStrings(ByRef value1 As String, _
                            ByRef value2 As String)
    Dim TempValue As String = value1

    value1 = value2
    value2 = TempValue
  End Sub
End Class
