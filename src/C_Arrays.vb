''' <summary>
''' Grows an array by one element and fills the new last slot, so an array declared (-1) gets its
''' first item at index 0. Strings go through C_Strings.AddStringToArray; the Integer and Decimal
''' forms work the same way.
''' </summary>
Public Class C_Arrays

    Public Sub AddStringToArray(ByRef StringArray() As String, ByVal NewElement As String)
        Call (New C_Strings).AddStringToArray(StringArray, NewElement)
    End Sub

    Public Sub AddIntegerToArray(ByRef IntegerArray() As Integer, ByVal NewElement As Integer)
        ReDim Preserve IntegerArray(IntegerArray.GetUpperBound(0) + 1)
        IntegerArray(IntegerArray.GetUpperBound(0)) = NewElement
    End Sub

    Public Sub AddDecimalToArray(ByRef DecimalArray() As Decimal, ByVal NewElement As Decimal)
        ReDim Preserve DecimalArray(DecimalArray.GetUpperBound(0) + 1)
        DecimalArray(DecimalArray.GetUpperBound(0)) = NewElement
    End Sub

End Class
