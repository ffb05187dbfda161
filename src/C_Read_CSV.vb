''' <summary>
''' Reads a comma-separated file (quoted fields may hold commas) into Rows, one array of field
''' texts a line, with the Microsoft.VisualBasic TextFieldParser.
''' </summary>
Public Class C_Read_CSV

    Private moRows As New List(Of String())

    Public Sub New(ByVal FilePath As String)
        Using loParser As New FileIO.TextFieldParser(FilePath)
            loParser.TextFieldType = FileIO.FieldType.Delimited
            loParser.SetDelimiters(",")
            loParser.HasFieldsEnclosedInQuotes = True
            Do While Not loParser.EndOfData
                moRows.Add(loParser.ReadFields())
            Loop
        End Using
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moRows.Count
        End Get
    End Property

    Public ReadOnly Property Rows() As List(Of String())
        Get
            Return moRows
        End Get
    End Property

End Class
