' Charts net worth over time as columns. SetSubtotals reads every saved balance sheet update, adds
' one bar per non-zero net worth in the order the history returns them, and ends with a "Now" bar.
' AddPoint gives all bars the same money label and red colour when negative. NowValue must be set
' before SetSubtotals, and Title before the form is shown, because Shown reads it.
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Bar chart of the net worth history, one bar per saved update, and a last bar for the net worth
''' now. Updates with a net worth of zero are left out.
''' </summary>
Public Class F_Chart_Net_Worth

    ''' <summary>
    ''' If never set, the "Now" bar plots zero.
    ''' </summary>
    Private mcNowValue As Decimal = 0D
    Private mtTitle As String = String.Empty

    ''' <summary>
    ''' Reads the net worth history file and builds the series; set NowValue first.
    ''' </summary>
    Public Sub SetSubtotals()
        Dim oSeries As New Series("Net Worth")
        oSeries.ChartType = SeriesChartType.Column
        oSeries.IsValueShownAsLabel = True
        oSeries.BorderWidth = 1
        oSeries.BorderColor = Color.DarkBlue
        oSeries.IsVisibleInLegend = False
        Dim oHistory As New C_BalanceSheetUpdates(M_Common.gtApp_NetWorth_History_Path)
        For Each oUpdate As C_BalanceSheetUpdate In oHistory.Items
            ' Only history entries are filtered; the "Now" bar is added even when it is zero.
            If oUpdate.NetWorth <> 0 Then
                AddPoint(oSeries, oUpdate.UpdateDate.ToShortDateString, oUpdate.NetWorth)
            End If
        Next
        ' Always the last bar, after all history dates.
        AddPoint(oSeries, "Now", mcNowValue)
        With chtNetWorth
            ' Clearing first means a repeated call replaces the bars instead of adding a second
            ' series.
            .Series.Clear()
            .Series.Add(oSeries)
            .ChartAreas(0).AxisX.Interval = 1
            .ChartAreas(0).AxisX.Title = "Dates"
            .ChartAreas(0).AxisY.Title = "Net worth"
        End With
    End Sub

    Private Sub AddPoint(ByVal TheSeries As Series, ByVal Label As String, ByVal Value As Decimal)
        ' A text X value makes each bar its own labelled category. AddXY returns the new point's
        ' index, which is used for its label and colour.
        Dim iPoint As Integer = TheSeries.Points.AddXY(Label, Value)
        ' Labels show whole money amounts, with no decimals.
        TheSeries.Points(iPoint).Label = M_Common.MoneyFormat(Value, False, 0, False)
        If Value < 0 Then TheSeries.Points(iPoint).Color = Color.Firebrick
    End Sub

    Public WriteOnly Property NowValue() As Decimal
        Set(ByVal value As Decimal)
            mcNowValue = value
        End Set
    End Property

    Private Sub F_Chart_Net_Worth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_Chart_Net_Worth_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If mtTitle.Length > 0 Then
            With chtNetWorth.Titles.Add(mtTitle)
                .ForeColor = Color.Black
                .BackColor = Color.Transparent
                .Font = New Font("Helvetica", 14, FontStyle.Regular)
                .BorderColor = Color.Transparent
            End With
        End If
        ' The ad title is added after the optional title, so it follows it in the chart's titles.
        chtNetWorth.Titles.Add(New C_ChartAd().TheAd)
        chtNetWorth.Legends(0).BackColor = Color.Transparent
        With chtNetWorth.ChartAreas(0)
            .BackColor = Color.LightGray
            .BackGradientStyle = GradientStyle.LeftRight
        End With
    End Sub

    Private Sub tspMenu_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Preview.Click
        chtNetWorth.Printing.PageSetup()
        chtNetWorth.Printing.PrintPreview()
        chtNetWorth.Focus()
    End Sub

    Private Sub tspMenu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        chtNetWorth.Printing.PageSetup()
        chtNetWorth.Printing.Print(True)
        chtNetWorth.Focus()
    End Sub

    Private Sub tspMenu_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        ' Constructing C_CopyChart is what copies the chart; the variable is not used again.
        Dim tCopy As C_CopyChart = New C_CopyChart(chtNetWorth)
    End Sub

    Public WriteOnly Property Title() As String
        Set(ByVal value As String)
            mtTitle = value
        End Set
    End Property

End Class
