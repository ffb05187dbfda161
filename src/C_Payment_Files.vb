''' <summary>
''' The payments files of the open budget space (one per bills-paid period, named by the period's
''' date), in date order.
''' </summary>
Public Class C_Payment_Files

    Private moFileDates As New List(Of Date)
    Private moFilePaths As New List(Of String)
    Private moFileSortDates As New List(Of String)

    Public Sub New()

        If Not IO.Directory.Exists(gtApp_Data_Folder) Then Exit Sub

        Dim oDateMethods As New C_DateMethods
        Dim oPaths As New List(Of String)(IO.Directory.GetFiles(gtApp_Data_Folder, PaymentsFilePrefix() & "*" & strXML_EXTENSION))
        oPaths.Sort(StringComparer.OrdinalIgnoreCase)

        For Each tPath As String In oPaths
            Dim tSortDate As String = IO.Path.GetFileNameWithoutExtension(tPath).Substring(PaymentsFilePrefix.Length)
            If tSortDate.Length = 8 AndAlso IsNumeric(tSortDate) Then
                moFilePaths.Add(tPath)
                moFileSortDates.Add(tSortDate)
                moFileDates.Add(oDateMethods.BuildDate(tSortDate))
            End If
        Next

    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moFilePaths.Count
        End Get
    End Property

    Public ReadOnly Property FileDates() As List(Of Date)
        Get
            Return moFileDates
        End Get
    End Property

    Public ReadOnly Property FilePaths() As List(Of String)
        Get
            Return moFilePaths
        End Get
    End Property

    Public ReadOnly Property FileSortDates() As List(Of String)
        Get
            Return moFileSortDates
        End Get
    End Property

    ''' <summary>
    ''' For each file, the projection column date its payments were listed for, read from the file;
    ''' empty for a file without payments.
    ''' </summary>
    Public ReadOnly Property ProjColumnDates() As List(Of String)
        Get
            Dim oDates As New List(Of String)
            For Each tPath As String In moFilePaths
                Dim oPayments As New C_Payments(tPath)
                If oPayments.Count > 0 Then
                    oDates.Add(oPayments.Item(0).ProjectionDateSortDate)
                Else
                    oDates.Add(String.Empty)
                End If
            Next
            Return oDates
        End Get
    End Property

End Class
