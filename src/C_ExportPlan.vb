' Writes the rows of a ListView to a comma- or tab-delimited text file chosen by the user, then
' stores the chosen file in LocalINIValues for the next export of that kind. The delimiter decides
' both the save-dialog settings and which stored path is read and updated. A header line of column
' captions is written first, followed by one line per item.
Imports System.IO

Public Class C_ExportPlan
    ''' <summary>
    ''' SkipColOne drops column 0 from every line, and AskType lets the user override DelimitChar
    ''' through a dialog.
    ''' </summary>
    Public Sub New(ByVal DelimitChar As String, ByRef SkedLView As ListView, _
                   Optional ByVal AskType As Boolean = False, _
                   Optional ByVal SkipColOne As Boolean = False)
        ' This is always True, so the test below reduces to whether the cell text is numeric.
        Dim bConvertNumbers As Boolean = True
        If AskType Then
            Using tNewFrm As New F_Export_Type
            tNewFrm.ShowDialog()
            ' Any choice other than comma or tab, including closing the dialog, cancels the
            ' export.
            Select Case tNewFrm.ExportType
                Case SpreadsheetType.CommaDelimited
                    DelimitChar = ","
                Case SpreadsheetType.TabDelimited
                    DelimitChar = vbTab
                Case Else
                    Exit Sub
            End Select
            End Using
        End If

        Dim oStr As New C_Folders_And_Files
        Dim tsDestination As String = ""
        ' Any other delimiter skips the save dialog and leaves the destination empty, so creating
        ' the file fails and the error below is shown.
        Select Case DelimitChar
            Case ","
                ' The dialog starts from the last CSV path used; a False result means the user
                ' cancelled.
                If Not oStr.GetNewFile(LocalINIValues.PlanExportCSVPath, _
                                 "Spreadsheet (*.csv)|*.csv", _
                                 "Export Comma Delimited File", tsDestination, 1, "", True, _
                                 True, True) Then Exit Sub
            Case vbTab
                If Not oStr.GetNewFile(LocalINIValues.PlanExportTSVPath, _
                                 "Spreadsheet (*.tsv)|*.tsv", _
                                 "Export Tab Delimited File", tsDestination, 1, "", True, _
                                 True, True) Then Exit Sub
        End Select
        oStr = Nothing
        Dim oStringBuilder As New C_StringBuilder
        Dim sw As StreamWriter
        ' A failure to create the file is reported and ends the export, so the Finally below
        ' always has an open writer.
        Try
            sw = File.CreateText(tsDestination)
        Catch ex As Exception
            With oStringBuilder
                .Clear()
                .AppendString("Unable to open output file ")
                .AppendString(tsDestination)
                .AppendString(vbCrLf)
                .AppendString(vbCrLf)
                .AppendString("Error: ")
                .AppendString(ex.Message)
                DisplayError(.FullText, "Error", False)
            End With
            Exit Sub
        End Try

        Try
        ' Columns run from tiStartCol through the last column, with the delimiter placed only
        ' between fields.
        Dim tiStartCol As Integer = 0
        If SkipColOne Then tiStartCol = 1
        Dim iMaxColCount As Integer = SkedLView.Columns.Count - 1
        With oStringBuilder
            .Clear()
            For i As Integer = tiStartCol To iMaxColCount
                .AppendString(SkedLView.Columns(i).Text)
                If i < iMaxColCount Then .AppendString(DelimitChar)
            Next
        End With

        sw.WriteLine(oStringBuilder.FullText)

        Dim sSrcTVal As String = String.Empty
        For Each Item As ListViewItem In SkedLView.Items
            oStringBuilder.Clear()
            For i As Integer = tiStartCol To iMaxColCount
                sSrcTVal = Item.SubItems(i).Text
                ' The first exported column is copied unchanged, without the numeric cleanup.
                If i <= tiStartCol Then
                    oStringBuilder.AppendString(sSrcTVal)
                Else
                    ' Numeric text has group separators removed so that spreadsheets read it as a
                    ' number; for example, "1,234.50" becomes "1234.50" when the separator is a
                    ' comma.
                    If IsNumeric(sSrcTVal) = bConvertNumbers Then
                        'Yes, the entire listview may not be numeric, but otherwise
                        '  we just end up with more complex logic
                        oStringBuilder.AppendString(sSrcTVal.Replace(gtGroupSeparator, _
                                                                     ""))
                    Else
                        oStringBuilder.AppendString(sSrcTVal)
                    End If
                End If
                If i < iMaxColCount Then oStringBuilder.AppendString(DelimitChar)
            Next
            sw.WriteLine(oStringBuilder.FullText)
        Next

        'Update the ini file
        With LocalINIValues
            ' The path is saved only after every row is written; a write error skips this step but
            ' still closes the file.
            Select Case DelimitChar
                Case ","
                    .PlanExportCSVPath = tsDestination
                Case vbTab
                    .PlanExportTSVPath = tsDestination
            End Select
            .WriteINI()
        End With

        Finally
            ' Runs whether the writing finished or threw, so the file handle is always released.
            sw.Close()
            sw.Dispose()
        End Try
    End Sub
End Class
