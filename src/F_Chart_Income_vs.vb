' Shows a chart that compares per-date income totals with per-date outgo or expense totals as two
' column series, and keeps the window's size, position and state in the local INI values. A caller
' calls SetDates to clear the chart and fill the x-axis date labels. It then assigns Income and
' Outgo once per ListView row, sets Title and yCaption, and shows the form. The Shown handler
' restores the window, adds up each row set column by column into one point per date, and builds
' the series, titles, legend and axes. Closing saves the window geometry, and the toolbar
' previews, prints or copies the chart.
Option Strict On
Option Explicit On
Option Infer Off

Public Class F_Chart_Income_vs
    Private moCustomLegend As New DataVisualization.Charting.LegendItem()
    ''' <summary>
    ''' Rows gathered by the Income and Outgo properties. Subitem 0 of each row is skipped when
    ''' totalling, and each later subitem is an amount for one date column.
    ''' </summary>
    Private moIncomeRows As New List(Of ListViewItem)
    Private moOutgoRows As New List(Of ListViewItem)

    Private mtTitle As String = String.Empty
    Private mtYCaption As String = String.Empty
    ''' <summary>
    ''' Date labels for the x axis, filled by SetDates and bound to both series.
    ''' </summary>
    Private xValues As String() = New String() {}
    Private yValues As Decimal() = New Decimal() {}

    Private Sub F_Chart_Income_Vs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The current state is recorded first, and the branches below may overwrite it.
        With M_Common.LocalINIValues
            .ChIvOWindowState = Me.WindowState
            Select Case Me.WindowState
                ' Only the state is written in this branch, so the bounds saved on an earlier
                ' close stay in place.
                Case FormWindowState.Maximized
                    'set window options to maximized.
                    .WriteINI()
                ' The window is restored to normal before its bounds are read, so the saved Top,
                ' Left, Height and Width describe the normal window and the state stored is
                ' Normal.
                Case FormWindowState.Minimized
                    Me.WindowState = FormWindowState.Normal
                    .ChIvOWindowState = FormWindowState.Normal
                    .ChIvOTop = Me.Top
                    .ChIvOLeft = Me.Left
                    .ChIvOHeight = Me.Height
                    .ChIvOWidth = Me.Width
                    .WriteINI()
                Case Else

                    .ChIvOWindowState = FormWindowState.Normal
                    .ChIvOTop = Me.Top
                    .ChIvOLeft = Me.Left
                    .ChIvOHeight = Me.Height
                    .ChIvOWidth = Me.Width

                    .WriteINI()
            End Select
        End With

    End Sub

    Private Sub F_Chart_Income_Vs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Closing this way still raises FormClosing, so the geometry is saved.
            Me.Close()
        End If
    End Sub

    Private Sub F_Chart_Income_Vs_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        With M_Common.LocalINIValues
            ' All four values at -1 mean the bounds were never saved, so the form is centered.
            If .ChIvOTop = -1 AndAlso .ChIvOLeft = -1 AndAlso .ChIvOHeight = -1 AndAlso .ChIvOWidth = -1 Then
                Me.CenterToScreen()
            Else

                Me.Height = .ChIvOHeight
                Me.Width = .ChIvOWidth
                ' A negative Top or Left keeps the saved size but centers the form in the normal
                ' state instead of using that position.
                If .ChIvOTop < 0 OrElse .ChIvOLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .ChIvOTop
                    Me.Left = .ChIvOLeft
                    Me.WindowState = CType(.ChIvOWindowState, FormWindowState)
                End If

            End If


        End With

        ' At least one Outgo row must have been set. There is one slot per amount subitem: a row
        ' with 4 subitems (a label plus 3 amounts) gives upper bound 2, so 3 totals.
        Dim ColumnTotals As Integer() = _
            New Integer(moOutgoRows(0).SubItems.Count - 2) {}
        Dim RowIndex As Integer
        Dim lvwRow As ListViewItem
        Dim lvwIndex As Integer


        For RowIndex = moOutgoRows.Count - 1 To 0 Step -1
            lvwRow = moOutgoRows(RowIndex)
            For lvwIndex = 1 To lvwRow.SubItems.Count - 1
                With lvwRow.SubItems(lvwIndex)
                    ' DecimalFromText parses each amount, and Convert.ToInt32 rounds it to an
                    ' integer with halves going to even (2.5 becomes 2, 3.5 becomes 4) before it
                    ' is added. The rows are visited last to first, which does not change the
                    ' sums.
                    ColumnTotals(lvwIndex - 1) += _
                        Convert.ToInt32(M_Common.DecimalFromText((.Text)))
                End With
            Next
        Next
        Dim LabelText As String
        Dim LegendLabelText As String
        ' The ending of the caption chooses the outgo series name: a caption ending in "Outgo"
        ' gives Outgo, and anything else gives Expenses.
        If mtYCaption.EndsWith("Outgo") Then
            LabelText = "Outgo"
            LegendLabelText = "Outgo"
        Else
            LabelText = "Expenses"
            LegendLabelText = "Expenses"
        End If


        Dim dvSeriesOutgo As New DataVisualization.Charting.Series(LabelText)

        dvSeriesOutgo.IsValueShownAsLabel = False
        dvSeriesOutgo.ChartType = DataVisualization.Charting.SeriesChartType.StackedColumn

        dvSeriesOutgo.BorderWidth = 1
        dvSeriesOutgo.BorderColor = Color.DarkBlue


        ' Each x label is paired with the total at the same position.
        dvSeriesOutgo.Points.DataBindXY(Me.xValues, ColumnTotals)
        ' Each series gets its own StackedGroupName, so the two stacked-column series form
        ' separate stacks and stand side by side for each date.
        dvSeriesOutgo("StackedGroupName") = LegendLabelText

        ' ReDim without Preserve sizes the array from the first Income row and starts every total
        ' at zero. At least one Income row must have been set.
        ReDim ColumnTotals(moIncomeRows(0).SubItems.Count - 2)


        For RowIndex = moIncomeRows.Count - 1 To 0 Step -1
            lvwRow = moIncomeRows(RowIndex)
            For lvwIndex = 1 To lvwRow.SubItems.Count - 1
                With lvwRow.SubItems(lvwIndex)
                    ColumnTotals(lvwIndex - 1) += _
                        Convert.ToInt32(M_Common.DecimalFromText((.Text)))
                End With
            Next
        Next

        LabelText = "Income"
        LegendLabelText = "Income"

        Dim dvSeriesIncome As New DataVisualization.Charting.Series(LabelText)

        dvSeriesIncome.IsValueShownAsLabel = False
        dvSeriesIncome.ChartType = DataVisualization.Charting.SeriesChartType.StackedColumn

        dvSeriesIncome.BorderWidth = 1
        dvSeriesIncome.BorderColor = Color.DarkBlue


        dvSeriesIncome.Points.DataBindXY(Me.xValues, ColumnTotals)
        dvSeriesIncome("StackedGroupName") = LegendLabelText
        With Me.chtIncomevsOutgo
            ' Income goes first and outgo second, and the reversed legend order below lists them
            ' the other way round.
            .Series.Insert(0, dvSeriesIncome)
            .Series.Insert(1, dvSeriesOutgo)
        End With

        Dim lvwTitle As DataVisualization.Charting.Title

        'TitleChartIncomeVsOutgo
        If mtTitle.Length > 0 Then
            lvwTitle = Me.chtIncomevsOutgo.Titles.Add(mtTitle)
            lvwTitle.ForeColor = Color.Black
            lvwTitle.BackColor = Color.Transparent
            lvwTitle.Font = New Font("Helvetica", 14, FontStyle.Regular)
            lvwTitle.BorderColor = Color.Transparent
        End If

        ' The ad text is always added as a further title, after the main title when there is one.
        Dim TheAd As New C_ChartAd
        Me.chtIncomevsOutgo.Titles.Add(TheAd.TheAd)
        TheAd = Nothing
        With Me.chtIncomevsOutgo
            .Legends(0).Enabled = True
            .Legends(0).BackColor = Color.Transparent
            .Legends(0).LegendItemOrder = DataVisualization.Charting.LegendItemOrder.ReversedSeriesOrder
        End With
        Dim lvwStringBuilder As New C_StringBuilder

        '####### Bottom Axis Columns ########
        With Me.chtIncomevsOutgo.ChartAreas(0).AxisX
            .Interval = 1
            .LineColor = Color.Black
            .LineWidth = 1
            .Title = "Column Dates"

            .MajorGrid.LineWidth = 1
        End With

        '####### Left Axis ########
        With Me.chtIncomevsOutgo.ChartAreas(0).AxisY

            .LineColor = Color.Black
            .LineWidth = 1

            ' Builds a two-line axis title: the caption, then "for income expected after "
            ' followed by today's short date.
            With lvwStringBuilder
                .Clear()
                .AppendString(mtYCaption)
                .AppendString(ControlChars.CrLf)
                .AppendString("for income expected after ")
                .AppendString(Now.ToShortDateString())
            End With

            .Title = lvwStringBuilder.FullText
            .MajorGrid.LineWidth = 1
            .MajorGrid.LineColor = Color.Black

        End With

        '####### Chart Area Background ########
        With Me.chtIncomevsOutgo.ChartAreas(0)
            .BackColor = Color.LightGray
            .BackGradientStyle = DataVisualization.Charting.GradientStyle.LeftRight
        End With
    End Sub

    Private Sub tspMenu_Preview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspMenu_Preview.Click
        ' The page setup dialog comes before the preview, and focus returns to the chart
        ' afterwards.
        chtIncomevsOutgo.Printing.PageSetup()
        chtIncomevsOutgo.Printing.PrintPreview()
        chtIncomevsOutgo.Focus()
    End Sub

    Private Sub tspMenu_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        chtIncomevsOutgo.Printing.PageSetup()
        ' Print(True) shows the print dialog before printing.
        chtIncomevsOutgo.Printing.Print(True)
        chtIncomevsOutgo.Focus()
    End Sub

    Private Sub tspMenu_Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        Dim myObject As New C_CopyChart(chtIncomevsOutgo)
    End Sub

    Public Sub SetDates(ByVal Dates As C_Projection_Dates)
        Dim Common As New C_Arrays
        With Me.chtIncomevsOutgo
            ' Clearing the series and titles leaves the chart empty for the Shown handler to fill.
            .Series.Clear()
            .Titles.Clear()
        End With

        Dim Index As Integer
        ' Dates items 1 to UBound-2 become the labels. With a UBound of 10, that is items 1
        ' through 8, giving eight labels.
        For Index = 1 To Dates.UBound - 2
            Common.AddStringToArray(xValues, Dates.Item(Index).ToShortDateString)
        Next
    End Sub

    Public WriteOnly Property Income() As ListViewItem
        Set(ByVal Value As ListViewItem)
            ' Each assignment adds one more row to the totals, and nothing here removes rows.
            moIncomeRows.Add(Value)
        End Set
    End Property

    Public WriteOnly Property Outgo() As ListViewItem
        Set(ByVal Value As ListViewItem)
            moOutgoRows.Add(Value)
        End Set
    End Property
    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            mtTitle = Value
        End Set
    End Property

    ''' <summary>
    ''' Used both for the left axis title and to choose the outgo series name.
    ''' </summary>
    Public WriteOnly Property yCaption() As String
        Set(ByVal Value As String)
            mtYCaption = Value

        End Set
    End Property

End Class
