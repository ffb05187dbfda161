Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Bar chart of the spending money set asides in each projection column.
''' </summary>
Public Class F_Chart_Spending_Money

    Private mtTitle As String = String.Empty

    ''' <summary>
    ''' One bar per projection column date (dates 1 to UBound - 2, as the projection's columns). The
    ''' values are the row's cells after its description; row total cells past the dates are left out.
    ''' </summary>
    Public Sub SetSubtotals(ByVal Row As ListViewItem, ByVal Dates As C_Projection_Dates)
        Dim oSeries As New Series("Spending money")
        oSeries.ChartType = SeriesChartType.Column
        oSeries.IsValueShownAsLabel = True
        oSeries.BorderWidth = 1
        oSeries.BorderColor = Color.DarkBlue
        oSeries.IsVisibleInLegend = False
        For iColumn As Integer = 1 To Dates.UBound - 2
            Dim cValue As Decimal = 0D
            If iColumn < Row.SubItems.Count Then
                cValue = M_Common.DecimalFromText(Row.SubItems(iColumn).Text)
            End If
            Dim iPoint As Integer = oSeries.Points.AddXY(Dates.Item(iColumn, False).ToShortDateString, cValue)
            oSeries.Points(iPoint).Label = M_Common.MoneyFormat(cValue, False, 0, False)
            If cValue < 0 Then oSeries.Points(iPoint).Color = Color.Firebrick
        Next
        With chtSpendingMoney
            .Series.Clear()
            .Series.Add(oSeries)
            .ChartAreas(0).AxisX.Interval = 1
            .ChartAreas(0).AxisX.Title = "Column Dates"
            .ChartAreas(0).AxisY.Title = "Set asides"
        End With
    End Sub

    Private Sub F_Chart_Spending_Money_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_Chart_Spending_Money_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If mtTitle.Length > 0 Then
            With chtSpendingMoney.Titles.Add(mtTitle)
                .ForeColor = Color.Black
                .BackColor = Color.Transparent
                .Font = New Font("Helvetica", 14, FontStyle.Regular)
                .BorderColor = Color.Transparent
            End With
        End If
        chtSpendingMoney.Titles.Add(New C_ChartAd().TheAd)
        chtSpendingMoney.Legends(0).BackColor = Color.Transparent
        With chtSpendingMoney.ChartAreas(0)
            .BackColor = Color.LightGray
            .BackGradientStyle = GradientStyle.LeftRight
        End With
    End Sub

    Private Sub tspMenu_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Preview.Click
        chtSpendingMoney.Printing.PageSetup()
        chtSpendingMoney.Printing.PrintPreview()
        chtSpendingMoney.Focus()
    End Sub

    Private Sub tspMenu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        chtSpendingMoney.Printing.PageSetup()
        chtSpendingMoney.Printing.Print(True)
        chtSpendingMoney.Focus()
    End Sub

    Private Sub tspMenu_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        Dim tCopy As C_CopyChart = New C_CopyChart(chtSpendingMoney)
    End Sub

    Public WriteOnly Property Title() As String
        Set(ByVal value As String)
            mtTitle = value
        End Set
    End Property

End Class
