''' <summary>
''' Renders a ListView as plain text lines in a ListBox with its columns lined up. ConvertListview
''' runs on every read of Listbox and of its aliases. It measures each column, optionally writes a
''' header line and an underline, then writes one line per item. When enabled, group header lines
''' appear between groups. The ListView is held as a reference, so each conversion uses its current
''' contents.
''' </summary>
Public Class C_ConvertListviewToListbox

    Private mbIncludeGroups As Boolean
    Private miColSpacing As Integer
    Private miColWidths As Integer() = {}
    Private mlFontSize As Single
    Private moListbox As New ListBox
    Private moListview As ListView

    Public Sub New(ByRef LView As ListView, Optional ByVal ColumnSpacing As Integer = 2, Optional ByVal FontSize As Single = 8.0, Optional ByVal IncludeGroups As Boolean = True)
        mbIncludeGroups = IncludeGroups
        moListview = LView
        miColSpacing = ColumnSpacing
        mlFontSize = FontSize
    End Sub

    Public WriteOnly Property FontSize() As Single
        Set(ByVal Value As Single)
            mlFontSize = Value
        End Set
    End Property

    ''' <summary>
    ''' Each read runs the conversion again, so changes made to the ListView since the last read are
    ''' picked up.
    ''' </summary>
    Public ReadOnly Property Listbox(Optional ByVal SkipHeaders As Boolean = False) As ListBox
        Get
            ConvertListview(SkipHeaders)
            Return moListbox
        End Get
    End Property

    ''' <summary>
    ''' The names the callers use for Listbox.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal SkipHeaders As Boolean) As ListBox
        Get
            Return Listbox(SkipHeaders)
        End Get
    End Property
    Public Function Convert(ByVal SkipHeaders As Boolean) As ListBox
        Return Listbox(SkipHeaders)
    End Function
    Public Function GetListBox(ByVal SkipHeaders As Boolean) As ListBox
        Return Listbox(SkipHeaders)
    End Function
    Public Function GetPages(ByVal SkipHeaders As Boolean) As ListBox
        Return Listbox(SkipHeaders)
    End Function
    Public Function LoadBox(ByVal SkipHeaders As Boolean) As ListBox
        Return Listbox(SkipHeaders)
    End Function
    Public Function Value(ByVal SkipHeaders As Boolean) As ListBox
        Return Listbox(SkipHeaders)
    End Function

#Region "Convert Listview"
    Private Sub ConvertListview(ByVal SkipHeaders As Boolean)

        ' A monospaced font is needed because columns are aligned by padding with spaces.
        moListbox.Font = New Font("Courier New", mlFontSize)

        ' Set the column widths
        Dim MaxCol As Integer = moListview.Columns.Count - 1
        ' The array gets one slot per column plus one spare.
        ReDim miColWidths(MaxCol + 1)

        ' Each width starts at its header text length.
        For ThisCol As Integer = 0 To MaxCol
            miColWidths(ThisCol) = moListview.Columns(ThisCol).Text.Length
        Next 'ThisCol

        Dim tmpCol As Integer
        Dim tmpString As String = String.Empty
        Dim tmpLength As Integer
        For Each TheItem As ListViewItem In moListview.Items
            tmpCol = -1
            For Each Subitem As ListViewItem.ListViewSubItem In TheItem.SubItems
                tmpCol += 1
                tmpString = Subitem.Text.Trim
                ' This dash text is ignored when measuring, so it never widens a column.
                If tmpString <> "---------------------" Then
                    tmpLength = tmpString.Length
                    ' Cells can only widen a column. A column with an empty header takes the
                    ' length of its longest cell. A column whose header and cells are all empty
                    ' keeps width 0 and is left out of every output line.
                    If miColWidths(tmpCol) > 0 Then
                        If tmpLength > miColWidths(tmpCol) Then
                            miColWidths(tmpCol) = tmpLength
                        End If
                    ElseIf tmpLength >= 0 Then
                        miColWidths(tmpCol) = tmpLength
                    End If 'headers > 0
                End If 'tmpString
            Next 'Ea Subitem
        Next 'Ea ListViewItem

        Dim MyAligner As New C_AlignText
        Dim tmpText As String = String.Empty
        'Set the headers
        If Not SkipHeaders Then
            Dim TmpLine2 As String = String.Empty
            Dim tmpHyphen As String = String.Empty

            For ThisCol As Integer = 0 To MaxCol
                If miColWidths(ThisCol) > 0 Then
                    MyAligner.Text = moListview.Columns(ThisCol).Text
                    MyAligner.Width = miColWidths(ThisCol)
                    MyAligner.TextAlign = moListview.Columns(ThisCol).TextAlign
                    tmpText &= MyAligner.AlignedText

                    ' The first column's underline is spaces instead of hyphens when its header
                    ' text is blank.
                    If ThisCol = 0 Then
                        If tmpText.Trim.Length <= 0 Then
                            tmpHyphen = " "
                        Else
                            tmpHyphen = "-"
                        End If
                    Else
                        tmpHyphen = "-"
                    End If

                    TmpLine2 &= New String(CChar(tmpHyphen), miColWidths(ThisCol))
                    If ThisCol <> MaxCol Then
                        tmpText &= New String(" "c, miColSpacing)
                        TmpLine2 &= New String(" "c, miColSpacing)
                    End If
                End If 'headers > 0
            Next
            ' The header and underline pair is written only if some header text is non-blank.
            If tmpText.Trim.Length > 0 Then
                moListbox.Items.Add(tmpText)
                moListbox.Items.Add(TmpLine2)
            End If

        End If

        'Add each listview line
        Dim FirstColText As String = String.Empty
        Dim tmpGroup As ListViewGroup = Nothing

        For Each ThisItem As ListViewItem In moListview.Items
            If mbIncludeGroups AndAlso ThisItem.Group IsNot Nothing Then
                ' A group header line is written whenever the header text differs from that of the
                ' previous grouped item. Ungrouped items in between do not repeat it, and two
                ' adjacent groups with the same header share one line.
                If tmpGroup Is Nothing OrElse ThisItem.Group.Header <> tmpGroup.Header Then
                    moListbox.Items.Add(ThisItem.Group.Header)
                    tmpGroup = ThisItem.Group
                End If
            End If

            tmpCol = -1
            tmpText = String.Empty
            For Each Subitem As ListViewItem.ListViewSubItem In ThisItem.SubItems
                tmpCol += 1
                tmpString = Subitem.Text.Trim

                ' A checked item shows X in the first column in place of its text.
                If tmpCol = 0 Then
                    If ThisItem.Checked Then
                        FirstColText = "X"
                    Else
                        FirstColText = tmpString
                    End If
                Else
                    FirstColText = tmpString
                End If

                ' Blank cells are filled with spaces to the column width, and each kept column is
                ' followed by the column spacing.
                If miColWidths(tmpCol) > 0 Then
                    If FirstColText.Trim.Length <= 0 Then
                        tmpText &= New String(" "c, miColWidths(tmpCol))
                    Else
                        With MyAligner
                            .Text = FirstColText
                            .Width = miColWidths(tmpCol)
                            .TextAlign = moListview.Columns(tmpCol).TextAlign
                            tmpText &= .AlignedText
                        End With
                    End If

                    tmpText &= New String(" "c, miColSpacing)

                End If 'headers > 0
            Next 'subitm
            ' The last character of the padding is cut. For example, widths 3 and 5 with spacing 2
            ' build 3+2+5+2 = 12 characters, and 11 are added.
            moListbox.Items.Add(tmpText.Substring(0, tmpText.Length - 1))
        Next 'mnitm
    End Sub

#End Region

End Class
