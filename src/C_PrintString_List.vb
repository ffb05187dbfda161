''' <summary>
''' The text lines of a printout and the font they print in. A ListBox of lines, as
''' C_ConvertListviewToListbox makes, converts to one.
''' </summary>
Public Class C_PrintString_List
    Inherits List(Of String)

    Private moFont As Font = New Font("Courier New", 8.0!)

    Public Shared Widening Operator CType(ByVal Lines As ListBox) As C_PrintString_List
        Dim oList As New C_PrintString_List
        For Each oLine As Object In Lines.Items
            oList.Add(CStr(oLine))
        Next
        oList.Font = Lines.Font
        Return oList
    End Operator

    Public Property Font() As Font
        Get
            Return moFont
        End Get
        Set(ByVal Value As Font)
            moFont = Value
        End Set
    End Property

End Class
