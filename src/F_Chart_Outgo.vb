' Draws a pie of the projection's outgo totals. SetSubtotals offers six totals in a fixed order to
' AddSlice, which adds only those above zero. Each slice's label is its amount or its percent of
' Available, depending on ChartType. ChartType must be set before SetSubtotals, and Title before
' the form is shown. Shown adds the title, the ad and the background styling.
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Pie chart of the row totals of the projection's outgo groups, and of the net cash flow when it
''' is passed. ChartType chooses whether the slices show amounts or their percent of the total
''' available.
''' </summary>
Public Class F_Chart_Outgo

    ''' <summary>
    ''' Amounts are the default label when ChartType is not set.
    ''' </summary>
    Private meChartType As M_Enums.ChartValues = M_Enums.ChartValues.Numbers
    Private mtTitle As String = String.Empty

    ''' <summary>
    ''' Builds one slice per total above zero; set ChartType first.
    ''' </summary>
    Public Sub SetSubtotals(ByVal Available As Decimal, ByVal SpendingMoney As Decimal, ByVal Bills As Decimal, ByVal CreditCards As Decimal, ByVal SinkingFunds As Decimal, ByVal Savings As Decimal, ByVal NetCashFlow As Decimal)
        ' Available is never a slice itself; it only serves as the base for percent labels.
        Dim oSeries As New Series("Outgo")
        oSeries.ChartType = SeriesChartType.Pie
        oSeries.IsValueShownAsLabel = True
        AddSlice(oSeries, M_Common.gtSpendingMoneyName, SpendingMoney, Available)
        AddSlice(oSeries, "Bills", Bills, Available)
        AddSlice(oSeries, "Credit cards", CreditCards, Available)
        AddSlice(oSeries, "Sinking funds", SinkingFunds, Available)
        AddSlice(oSeries, "Savings", Savings, Available)
        ' Net cash flow gets a slice only when it is above zero.
        AddSlice(oSeries, "Net cash flow", NetCashFlow, Available)
        ' Clearing first means a repeated call replaces the pie.
        chtOutgo.Series.Clear()
        chtOutgo.Series.Add(oSeries)
    End Sub

    Private Sub AddSlice(ByVal TheSeries As Series, ByVal Name As String, ByVal Value As Decimal, ByVal Available As Decimal)
        ' A zero or negative total adds no point at all, so it appears neither in the pie nor in
        ' the legend.
        If Value <= 0 Then Exit Sub
        Dim iPoint As Integer = TheSeries.Points.AddXY(Name, Value)
        With TheSeries.Points(iPoint)
            .LegendText = Name
            Select Case meChartType
                Case M_Enums.ChartValues.Percent
                    ' Percents are taken of Available, not of the slices' sum. With Available at
                    ' 2000 and Bills at 500, the Bills label comes from 500 against 2000, so the
                    ' labels need not add up to 100.
                    .Label = M_Common.PercentValue(Value, Available, 1) & "%"
                Case Else
                    ' Any other chart type shows whole money amounts.
                    .Label = M_Common.MoneyFormat(Value, False, 0, False)
            End Select
        End With
    End Sub

    Public WriteOnly Property ChartType() As M_Enums.ChartValues
        Set(ByVal value As M_Enums.ChartValues)
            meChartType = value
        End Set
    End Property

    Private Sub F_Chart_Outgo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_Chart_Outgo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If mtTitle.Length > 0 Then
            With chtOutgo.Titles.Add(mtTitle)
                .ForeColor = Color.Black
                .BackColor = Color.Transparent
                .Font = New Font("Helvetica", 14, FontStyle.Regular)
                .BorderColor = Color.Transparent
            End With
        End If
        chtOutgo.Titles.Add(New C_ChartAd().TheAd)
        chtOutgo.Legends(0).BackColor = Color.Transparent
        With chtOutgo.ChartAreas(0)
            .BackColor = Color.LightGray
            .BackGradientStyle = GradientStyle.LeftRight
        End With
    End Sub

    Private Sub tspMenu_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Preview.Click
        chtOutgo.Printing.PageSetup()
        chtOutgo.Printing.PrintPreview()
        chtOutgo.Focus()
    End Sub

    Private Sub tspMenu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        chtOutgo.Printing.PageSetup()
        chtOutgo.Printing.Print(True)
        chtOutgo.Focus()
    End Sub

    Private Sub tspMenu_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        Dim tCopy As C_CopyChart = New C_CopyChart(chtOutgo)
    End Sub

    Public WriteOnly Property Title() As String
        Set(ByVal value As String)
            mtTitle = value
        End Set
    End Property

End Class
