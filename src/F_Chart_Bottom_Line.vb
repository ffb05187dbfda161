' Draws one projection row as a column chart. SetSubtotals turns the row's cells into bars, each
' labelled by its column date and shown red when negative. Shown then adds the optional title, the
' ad title and the background styling. A title has to be set before the form is shown, because it
' is only read in Shown. Print, preview and copy all act on the finished chart. Subclasses reuse
' everything through the protected constructor, changing only the form text, series name and value
' axis title.
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Bar chart of the net cash flow row of the projection, one bar per column.
''' </summary>
Public Class F_Chart_Bottom_Line

    ''' <summary>
    ''' Left empty, no title is added.
    ''' </summary>
    Private mtTitle As String = String.Empty
    ''' <summary>
    ''' Defaults for the net cash flow chart; the protected constructor replaces them.
    ''' </summary>
    Private mtSeriesName As String = "Net cash flow"
    Private mtValuesTitle As String = "Net cash flow"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The same bar chart of another row of the projection (F_Chart_Spending_Money,
    ''' F_Chart_Chg_In_Cushion_Balance), under its own names.
    ''' </summary>
    Protected Sub New(ByVal FormText As String, ByVal SeriesName As String, ByVal ValuesTitle As String)
        ' Chaining to New runs InitializeComponent first, so the form text set next is not
        ' overwritten by the designer values.
        Me.New()
        Me.Text = FormText
        mtSeriesName = SeriesName
        mtValuesTitle = ValuesTitle
    End Sub

    ''' <summary>
    ''' One bar per projection column date (dates 1 to UBound - 2, as the projection's columns). The
    ''' values are the row's cells after its description; row total cells past the dates are left out.
    ''' </summary>
    Public Sub SetSubtotals(ByVal Row As ListViewItem, ByVal Dates As C_Projection_Dates)
        Dim oSeries As New Series(mtSeriesName)
        oSeries.ChartType = SeriesChartType.Column
        oSeries.IsValueShownAsLabel = True
        oSeries.BorderWidth = 1
        oSeries.BorderColor = Color.DarkBlue
        oSeries.IsVisibleInLegend = False
        ' For example, with Dates.UBound at 8, columns 1 to 6 become bars, and sub-item 1 is
        ' plotted under date 1.
        For iColumn As Integer = 1 To Dates.UBound - 2
            Dim cValue As Decimal = 0D
            ' A row with fewer cells than dates plots the missing columns as zero.
            If iColumn < Row.SubItems.Count Then
                cValue = M_Common.DecimalFromText(Row.SubItems(iColumn).Text)
            End If
            Dim iPoint As Integer = oSeries.Points.AddXY(Dates.Item(iColumn, False).ToShortDateString, cValue)
            ' Bar labels show whole money amounts with no decimals.
            oSeries.Points(iPoint).Label = M_Common.MoneyFormat(cValue, False, 0, False)
            If cValue < 0 Then oSeries.Points(iPoint).Color = Color.Firebrick
        Next
        With chtBottomLine
            ' Clearing first means a repeated call replaces the bars instead of adding a second
            ' series.
            .Series.Clear()
            .Series.Add(oSeries)
            ' An interval of 1 labels every date on the axis.
            .ChartAreas(0).AxisX.Interval = 1
            .ChartAreas(0).AxisX.Title = "Column Dates"
            .ChartAreas(0).AxisY.Title = mtValuesTitle
        End With
    End Sub

    Private Sub F_Chart_Bottom_Line_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_Chart_Bottom_Line_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If mtTitle.Length > 0 Then
            With chtBottomLine.Titles.Add(mtTitle)
                .ForeColor = Color.Black
                .BackColor = Color.Transparent
                .Font = New Font("Helvetica", 14, FontStyle.Regular)
                .BorderColor = Color.Transparent
            End With
        End If
        chtBottomLine.Titles.Add(New C_ChartAd().TheAd)
        chtBottomLine.Legends(0).BackColor = Color.Transparent
        With chtBottomLine.ChartAreas(0)
            .BackColor = Color.LightGray
            .BackGradientStyle = GradientStyle.LeftRight
        End With
    End Sub

    Private Sub tspMenu_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Preview.Click
        chtBottomLine.Printing.PageSetup()
        chtBottomLine.Printing.PrintPreview()
        chtBottomLine.Focus()
    End Sub

    Private Sub tspMenu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Print.Click
        chtBottomLine.Printing.PageSetup()
        chtBottomLine.Printing.Print(True)
        chtBottomLine.Focus()
    End Sub

    Private Sub tspMenu_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenu_Copy.Click
        ' Constructing C_CopyChart is what copies the chart; the variable is not used again.
        Dim tCopy As C_CopyChart = New C_CopyChart(chtBottomLine)
    End Sub

    Public WriteOnly Property Title() As String
        Set(ByVal value As String)
            mtTitle = value
        End Set
    End Property

End Class
