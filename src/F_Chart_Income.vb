' Draws a stacked-column chart with one series per income row, all sharing one set of date labels
' on the X axis. Callers run SetDates to clear the chart and build the labels, then add rows
' through Income and set Title, before the form is shown. The Shown handler turns the stored rows
' into series and styles the chart. Window placement is restored from LocalINIValues on show and
' written back on closing.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class F_Chart_Income
    Private moCustomLegend As LegendItem = New LegendItem()
    Private moIncomeRows As List(Of ListViewItem) = New List(Of ListViewItem)
    Private mtTitle As String = String.Empty
    ''' <summary>
    ''' X-axis labels built by SetDates; every series binds its values against this same array, so
    ''' it must be filled before Shown runs.
    ''' </summary>
    Private xValues() As String = {}
    Private yValues() As Decimal = {}
    Private ar As C_Arrays = New C_Arrays

    Private Sub F_Chart_Income_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            .ChIncWindowState = Me.WindowState
            ' A maximized window saves only its state and keeps the last saved bounds. Otherwise a
            ' minimized window is first set to Normal so the bounds read next are its normal ones.
            If Me.WindowState <> FormWindowState.Maximized Then
                If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
                .ChIncWindowState = FormWindowState.Normal
                .ChIncTop = Me.Top
                .ChIncLeft = Me.Left
                .ChIncHeight = Me.Height
                .ChIncWidth = Me.Width
            End If
            .WriteINI()
        End With
    End Sub

    Private Sub F_Chart_Outgo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_Chart_Outgo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With LocalINIValues
            ' All four values at -1 mean no placement has been saved yet.
            If .ChIncTop = -1 AndAlso .ChIncLeft = -1 AndAlso .ChIncHeight = -1 AndAlso .ChIncWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .ChIncHeight
                Me.Width = .ChIncWidth
                ' A saved negative top or left keeps the saved size but centers the window in
                ' Normal state.
                If .ChIncTop < 0 OrElse .ChIncLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .ChIncTop
                    Me.Left = .ChIncLeft
                    Me.WindowState = .ChIncWindowState
                End If
            End If
        End With

        Dim tSelRow As String = String.Empty
        Dim tRow As ListViewItem
        Dim iLstVwItmNdx As Integer
        Dim tTmpNum As Decimal
        Dim iSubItemNdx As Integer
        Dim AData() As Integer

        ' Rows are walked from the last one supplied to the first, so series are added, and
        ' listed, in that reverse order.
        For iLstVwItmNdx = moIncomeRows.Count - 1 To 0 Step -1
            tRow = moIncomeRows.Item(iLstVwItmNdx)
            ' Resets AData to an empty array so each row starts its own value list.
            ReDim AData(-1)
            For iSubItemNdx = 0 To tRow.SubItems.Count - 1
                ' The first subitem names the series; every later subitem is one value, parsed as
                ' Decimal and rounded to Integer by CInt, so 2.5 becomes 2 and 3.5 becomes 4.
                If iSubItemNdx = 0 Then
                    tSelRow = tRow.SubItems(iSubItemNdx).Text
                Else
                    tTmpNum = M_Common.DecimalFromText(tRow.SubItems(iSubItemNdx).Text)
                    ar.AddIntegerToArray(AData, CInt(tTmpNum))
                End If
            Next
            With Me.chtIncome
                .Series.Add(New Series(tSelRow))
                .Series(tSelRow).IsValueShownAsLabel = False
                .Series(tSelRow).ChartType = SeriesChartType.StackedColumn
                .Series(tSelRow).BorderWidth = 1
                .Series(tSelRow).BorderColor = Color.DarkBlue
                .Series(tSelRow).Points.DataBindXY(xValues, AData)
            End With
        Next

        If mtTitle.Length > 0 Then
            With chtIncome.Titles.Add(Me.mtTitle)
                .ForeColor = Color.Black
                .BackColor = Color.Transparent
                .Font = New Font("Helvetica", 14, FontStyle.Regular)
                .BorderColor = Color.Transparent
            End With
        End If
        ' The ad text is always added as a title, after the optional caption, so it appears even
        ' when no Title was set.
        Dim tAds As C_ChartAd = New C_ChartAd
        chtIncome.Titles.Add(tAds.TheAd)
        tAds = Nothing
        chtIncome.Legends(0).Enabled = True
        chtIncome.Legends(0).BackColor = Color.Transparent

        Dim tBuild As C_StringBuilder = New C_StringBuilder
        With chtIncome.ChartAreas(0).AxisX
            .Interval = 1
            .LineColor = Color.Black
            .LineWidth = 1
            .Title = "Column Dates"
            .MajorGrid.LineWidth = 1
        End With

        With chtIncome.ChartAreas(0).AxisY
            .LineColor = Color.Black
            .LineWidth = 1
            ' Builds a two-line Y-axis title that ends with today's date in short form.
            With tBuild
                .Clear()
                .AppendString("Net Income")
                .AppendString(vbCrLf)
                .AppendString("expected after ")
                .AppendString(Now.ToShortDateString)
            End With
            .Title = tBuild.FullText
            .MajorGrid.LineWidth = 1
            .MajorGrid.LineColor = Color.Black
        End With

        With chtIncome.ChartAreas(0)
            .BackColor = Color.LightGray
            .BackGradientStyle = GradientStyle.LeftRight
        End With
    End Sub
    Private Sub tspMenu_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Preview.Click
        ' The page setup dialog is shown before the preview, and focus goes back to the chart
        ' afterwards.
        Me.chtIncome.Printing.PageSetup()
        Me.chtIncome.Printing.PrintPreview()
        Me.chtIncome.Focus()
    End Sub

    Private Sub tspMenu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        Me.chtIncome.Printing.PageSetup()
        Me.chtIncome.Printing.Print(True)
        Me.chtIncome.Focus()
    End Sub

    Private Sub tspMenu_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        ' The only action here is constructing C_CopyChart with the chart; the instance is not
        ' kept.
        Dim tCopy As C_CopyChart = New C_CopyChart(Me.chtIncome)
    End Sub
    ''' <summary>
    ''' Removes all series and titles, then appends one label per date from item 1 to UBound - 2.
    ''' Item 0 and the last two items are skipped, so a UBound of 14 gives the 12 labels for items 1
    ''' to 12.
    ''' </summary>
    Public Sub SetDates(ByVal Dates As C_Projection_Dates)
        Dim tmpX As C_Arrays = New C_Arrays
        With Me.chtIncome
            .Series.Clear()
            .Titles.Clear()
            For iCount As Integer = 1 To Dates.UBound - 2
                tmpX.AddStringToArray(xValues, Dates.Item(iCount, False).ToShortDateString)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Each assignment appends one row, and the rows are kept in the order they are given.
    ''' </summary>
    Public WriteOnly Property Income() As ListViewItem
        Set(ByVal value As ListViewItem)
            moIncomeRows.Add(value)
        End Set
    End Property
    Public WriteOnly Property Title() As String
        Set(ByVal value As String)
            mtTitle = value
        End Set
    End Property
End Class
