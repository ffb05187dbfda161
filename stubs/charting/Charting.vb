' STAND-IN for System.Windows.Forms.DataVisualization (the Chart control). Mono's copy of that
' assembly is an empty shell: adding a ChartArea, Legend or Series throws NotImplementedException
' and nothing is drawn, so every chart form failed as it opened. This assembly (ARealBudget.Charting)
' keeps the same namespace and gives the program's charts only the members they call, drawing them
' with GDI+: column, stacked column (side-by-side stack groups) and pie series, titles, a legend,
' axes with titles and grid lines, value labels, and printing (page setup, preview, print) through
' System.Drawing.Printing. The build compiles it before the program (target BuildCharting in
' src/ARealBudget.vbproj) and the program references it instead of the framework assembly.
Option Strict On
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column = 10
        StackedColumn = 11
        Pie = 17
    End Enum

    Public Enum GradientStyle
        None = 0
        LeftRight = 1
        TopBottom = 2
        DiagonalLeft = 5
    End Enum

    Public Enum ChartColorPalette
        None = 0
        SeaGreen = 12
    End Enum

    Public Enum BorderSkinStyle
        None = 0
        Raised = 3
    End Enum

    Public Enum LegendItemOrder
        Auto = 0
        SameAsSeriesOrder = 1
        ReversedSeriesOrder = 2
    End Enum

    Public Enum Docking
        Top = 0
        Right = 1
        Bottom = 2
        Left = 3
    End Enum

    ''' <summary>
    ''' A collection of chart elements that asks its chart to repaint when it changes, and finds an
    ''' element by its name.
    ''' </summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Friend Owner As Chart

        Friend Sub New(ByVal TheOwner As Chart)
            Owner = TheOwner
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal Name As String) As T
            Get
                For Each oItem As T In Me
                    If oItem.Name = Name Then Return oItem
                Next
                Throw New ArgumentException("No chart element named " & Name)
            End Get
        End Property

        ''' <summary>
        ''' An element added with an empty or repeated name keeps that name here, whereas the
        ''' library gives an unnamed element a unique name and rejects a name already in the
        ''' collection.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal Index As Integer, ByVal Item As T)
            Item.Owner = Owner
            MyBase.InsertItem(Index, Item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(ByVal Index As Integer, ByVal Item As T)
            Item.Owner = Owner
            MyBase.SetItem(Index, Item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal Index As Integer)
            MyBase.RemoveItem(Index)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

    End Class

    Public MustInherit Class ChartNamedElement
        Private mtName As String = String.Empty
        Friend Owner As Chart

        Public Property Name() As String
            Get
                Return mtName
            End Get
            Set(ByVal Value As String)
                mtName = Value
            End Set
        End Property
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
        Friend Sub New(ByVal TheOwner As Chart)
            MyBase.New(TheOwner)
        End Sub
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
        Friend Sub New(ByVal TheOwner As Chart)
            MyBase.New(TheOwner)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)
        Friend Sub New(ByVal TheOwner As Chart)
            MyBase.New(TheOwner)
        End Sub
    End Class

    Public Class TitleCollection
        Inherits ChartNamedElementCollection(Of Title)
        Friend Sub New(ByVal TheOwner As Chart)
            MyBase.New(TheOwner)
        End Sub

        Public Overloads Function Add(ByVal Text As String) As Title
            Dim oTitle As New Title(Text)
            Add(oTitle)
            Return oTitle
        End Function
    End Class

    Public Class Grid
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
    End Class

    Public Class Axis
        Public Property Interval As Double = 0
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property Title As String = String.Empty
        Public ReadOnly Property MajorGrid As New Grid
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement

        Public Sub New()
        End Sub

        Public Sub New(ByVal Name As String)
            Me.Name = Name
        End Sub

        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public Property BackColor As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle = GradientStyle.None
    End Class

    Public Class Legend
        Inherits ChartNamedElement

        Public Sub New()
        End Sub

        Public Sub New(ByVal Name As String)
            Me.Name = Name
        End Sub

        Public Property BackColor As Color = Color.Empty
        Public Property Enabled As Boolean = True
        Public Property LegendItemOrder As LegendItemOrder = LegendItemOrder.Auto
    End Class

    Public Class LegendItem
        Public Property Name As String = String.Empty
        Public Property Color As Color = Color.Empty
    End Class

    Public Class Title
        Inherits ChartNamedElement

        Public Sub New()
        End Sub

        Public Sub New(ByVal Text As String)
            Me.Text = Text
        End Sub

        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property BackColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property Docking As Docking = Docking.Top
        Public Property Font As Font = New Font(FontFamily.GenericSansSerif, 8.0!)
        Public Property ForeColor As Color = Color.Black
        Public Property Text As String = String.Empty
    End Class

    Public Class BorderSkin
        Public Property BackColor As Color = Color.Gray
        Public Property SkinStyle As BorderSkinStyle = BorderSkinStyle.None
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = String.Empty
        Public Property Color As Color = Color.Empty
        Public Property Label As String = String.Empty
        Public Property LegendText As String = String.Empty
        Public Property XValue As Double = 0
        Public Property YValues As Double() = New Double() {0}
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private moSeries As Series

        Friend Sub New(ByVal TheSeries As Series)
            moSeries = TheSeries
        End Sub

        ''' <summary>
        ''' Adds a point with X as its label (text) or value (number) and returns its index.
        ''' </summary>
        Public Function AddXY(ByVal XValue As Object, ByVal ParamArray YValue As Object()) As Integer
            Dim oPoint As New DataPoint
            SetX(oPoint, XValue, Count)
            oPoint.YValues = Array.ConvertAll(YValue, Function(y As Object) Convert.ToDouble(y))
            Add(oPoint)
            Return Count - 1
        End Function

        ''' <summary>
        ''' Replaces the points with one per X value, paired by position with the first Y values.
        ''' </summary>
        Public Sub DataBindXY(ByVal XValue As IEnumerable, ByVal ParamArray YValues As IEnumerable())
            ' Only the first Y sequence is read, and later ones are ignored; the library gives
            ' each point one Y value from every sequence. An X without a matching Y keeps the
            ' default Y of 0.
            Clear()
            Dim oYs As New List(Of Double)
            For Each oY As Object In YValues(0)
                oYs.Add(Convert.ToDouble(oY))
            Next
            Dim iIndex As Integer = 0
            For Each oX As Object In XValue
                Dim oPoint As New DataPoint
                SetX(oPoint, oX, iIndex)
                If iIndex < oYs.Count Then oPoint.YValues = New Double() {oYs(iIndex)}
                Add(oPoint)
                iIndex += 1
            Next
        End Sub

        Private Sub SetX(ByVal Point As DataPoint, ByVal XValue As Object, ByVal Index As Integer)
            ' A date becomes a text label here, with the point's position (1, 2, 3...) as its X.
            ' The library stores a date X as its OLE Automation number. A numeric X also gets its
            ' own text as an axis label here, while the library leaves the axis label empty.
            If TypeOf XValue Is String OrElse TypeOf XValue Is Date Then
                Point.AxisLabel = XValue.ToString
                Point.XValue = Index + 1
            Else
                Point.XValue = Convert.ToDouble(XValue)
                Point.AxisLabel = Point.XValue.ToString
            End If
        End Sub

        Protected Overrides Sub InsertItem(ByVal Index As Integer, ByVal Item As DataPoint)
            MyBase.InsertItem(Index, Item)
            moSeries.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            moSeries.Changed()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement

        Private moCustom As New Dictionary(Of String, String)
        Private moPoints As DataPointCollection

        Public Sub New()
            moPoints = New DataPointCollection(Me)
        End Sub

        Public Sub New(ByVal Name As String)
            Me.New()
            Me.Name = Name
        End Sub

        ''' <summary>
        ''' Custom properties by name, e.g. "StackedGroupName".
        ''' </summary>
        Default Public Property Item(ByVal PropertyName As String) As String
            Get
                Dim tValue As String = String.Empty
                moCustom.TryGetValue(PropertyName, tValue)
                Return tValue
            End Get
            Set(ByVal Value As String)
                moCustom(PropertyName) = Value
            End Set
        End Property

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Public Property BorderColor As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property ChartArea As String = String.Empty
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property Color As Color = Color.Empty
        Public Property IsValueShownAsLabel As Boolean = False
        Public Property IsVisibleInLegend As Boolean = True
        Public Property Legend As String = String.Empty

        Public ReadOnly Property Points() As DataPointCollection
            Get
                Return moPoints
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Paints, previews and prints a chart on a page, scaled to the page's margins.
    ''' </summary>
    Public Class PrintingManager

        Private moChart As Chart
        Private WithEvents moDocument As New PrintDocument

        Friend Sub New(ByVal TheChart As Chart)
            moChart = TheChart
        End Sub

        Public Sub PageSetup()
            Using oDialog As New PageSetupDialog
                oDialog.Document = moDocument
                oDialog.ShowDialog()
            End Using
        End Sub

        Public Sub PrintPreview()
            Using oDialog As New PrintPreviewDialog
                oDialog.Document = moDocument
                oDialog.ShowDialog()
            End Using
        End Sub

        Public Sub Print(ByVal ShowPrintDialog As Boolean)
            If ShowPrintDialog Then
                Using oDialog As New PrintDialog
                    oDialog.Document = moDocument
                    oDialog.UseEXDialog = True
                    If oDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
                End Using
            End If
            ' A preview leaves the document drawing previews under Mono, so printing sets it back.
            moDocument.PrintController = New StandardPrintController
            moDocument.Print()
        End Sub

        Public Sub PrintPaint(ByVal Graphics As Graphics, ByVal Position As Rectangle)
            moChart.PaintChart(Graphics, Position)
        End Sub

        Private Sub moDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles moDocument.PrintPage
            Dim oMargins As Rectangle = e.MarginBounds
            Dim sFontScale As Single = 1.0!
            If Not moDocument.PrintController.IsPreview Then
                ' On paper drawn in points, as Mono places printed text in points whatever the
                ' page unit, and prints letters 100/72 as large.
                e.Graphics.PageUnit = GraphicsUnit.Point
                oMargins = New Rectangle(CInt(oMargins.X * 0.72), CInt(oMargins.Y * 0.72), CInt(oMargins.Width * 0.72), CInt(oMargins.Height * 0.72))
                sFontScale = 0.72!
            End If
            Dim dScale As Double = Math.Min(oMargins.Width / Math.Max(1, moChart.Width), oMargins.Height / Math.Max(1, moChart.Height))
            Dim oSize As New Size(CInt(moChart.Width * dScale), CInt(moChart.Height * dScale))
            moChart.PaintChart(e.Graphics, New Rectangle(oMargins.Location, oSize), sFontScale)
            e.HasMorePages = False
        End Sub
    End Class

    ''' <summary>
    ''' The chart control: titles, a legend and one chart area holding the series.
    ''' </summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Series colors always come from this one list, whatever the Palette property holds. The
        ''' library picks colors from the palette that is set.
        ''' </summary>
        Private Shared ReadOnly maSeaGreen As Color() = {Color.SeaGreen, Color.MediumAquamarine, Color.SteelBlue, Color.DarkCyan, Color.CadetBlue, Color.MediumSeaGreen, Color.MediumTurquoise, Color.LightSteelBlue, Color.DarkSeaGreen, Color.SkyBlue}

        Public Sub New()
            ChartAreas = New ChartAreaCollection(Me)
            Legends = New LegendCollection(Me)
            Series = New SeriesCollection(Me)
            Titles = New TitleCollection(Me)
            Printing = New PrintingManager(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Legends As LegendCollection
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Titles As TitleCollection
        Public ReadOnly Property Printing As PrintingManager
        ''' <summary>
        ''' BorderSkin is stored but never painted here, while the library draws the frame that
        ''' SkinStyle selects.
        ''' </summary>
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public Property BackGradientStyle As GradientStyle = GradientStyle.None
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BorderlineColor As Color = Color.Empty
        Public Property BorderlineWidth As Integer = 1
        Public Property Palette As ChartColorPalette = ChartColorPalette.SeaGreen

        ''' <summary>
        ''' BeginInit does nothing in this stub.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' The forms set titles and axes in their Shown handlers, so the chart repaints once those
        ''' have run.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Dim oForm As Form = FindForm()
            If oForm IsNot Nothing Then
                AddHandler oForm.Shown, Sub() BeginInvoke(New MethodInvoker(AddressOf Invalidate))
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            PaintChart(e.Graphics, ClientRectangle)
        End Sub

        Friend Function SeriesColor(ByVal Index As Integer) As Color
            Return maSeaGreen(Index Mod maSeaGreen.Length)
        End Function

        ''' <summary>
        ''' Letters are drawn at this share of their size: printing on Mono makes them 100/72 as
        ''' large.
        ''' </summary>
        Private msFontScale As Single = 1.0!

        Private Sub DrawText(ByVal g As Graphics, ByVal Text As String, ByVal TheFont As Font, ByVal TheBrush As Brush, ByVal X As Single, ByVal Y As Single)
            Using oFont As New Font(TheFont.FontFamily, TheFont.Size * msFontScale, TheFont.Style)
                g.DrawString(Text, oFont, TheBrush, X, Y)
            End Using
        End Sub

        Private Sub DrawText(ByVal g As Graphics, ByVal Text As String, ByVal TheFont As Font, ByVal TheBrush As Brush, ByVal Box As RectangleF, Optional ByVal Format As StringFormat = Nothing)
            Using oFont As New Font(TheFont.FontFamily, TheFont.Size * msFontScale, TheFont.Style)
                g.DrawString(Text, oFont, TheBrush, Box, Format)
            End Using
        End Sub

        Friend Sub PaintChart(ByVal g As Graphics, ByVal Bounds As Rectangle, Optional ByVal FontScale As Single = 1.0!)
            msFontScale = FontScale
            If Bounds.Width <= 2 OrElse Bounds.Height <= 2 Then Exit Sub
            g.SmoothingMode = SmoothingMode.AntiAlias
            FillBack(g, Bounds, BackColor, BackSecondaryColor, BackGradientStyle)

            Dim oRest As Rectangle = Rectangle.Inflate(Bounds, -8, -8)
            For Each oTitle As Title In Titles
                oRest = DrawTitle(g, oTitle, oRest)
            Next

            Dim oItems As List(Of KeyValuePair(Of String, Color)) = LegendEntries()
            If Legends.Count > 0 AndAlso Legends(0).Enabled AndAlso oItems.Count > 0 Then
                oRest = DrawLegend(g, Legends(0), oItems, oRest)
            End If

            ' Only the first chart area and the first legend are drawn, and each series' ChartArea
            ' and Legend names are ignored. The library draws every area and legend. If any series
            ' is a pie, only the first pie series is drawn, and all column series are left out.
            Dim oArea As ChartArea = If(ChartAreas.Count > 0, ChartAreas(0), New ChartArea)
            Dim oPie As Series = Nothing
            For Each oSeries As Series In Series
                If oSeries.ChartType = SeriesChartType.Pie Then oPie = oSeries : Exit For
            Next
            If oPie IsNot Nothing Then
                DrawPie(g, oPie, oRest)
            Else
                DrawColumns(g, oArea, oRest)
            End If

            If BorderlineColor <> Color.Empty AndAlso BorderlineColor <> Color.Transparent AndAlso BorderlineWidth > 0 Then
                Using oPen As New Pen(BorderlineColor, BorderlineWidth)
                    g.DrawRectangle(oPen, Bounds.X, Bounds.Y, Bounds.Width - 1, Bounds.Height - 1)
                End Using
            End If
        End Sub

        Private Shared Sub FillBack(ByVal g As Graphics, ByVal Area As Rectangle, ByVal First As Color, ByVal Second As Color, ByVal Style As GradientStyle)
            If First = Color.Empty OrElse First = Color.Transparent Then Exit Sub
            If Style = GradientStyle.None OrElse Second = Color.Empty Then
                Using oBrush As New SolidBrush(First)
                    g.FillRectangle(oBrush, Area)
                End Using
                Exit Sub
            End If
            Dim eMode As LinearGradientMode = LinearGradientMode.Horizontal
            Select Case Style
                Case GradientStyle.TopBottom
                    eMode = LinearGradientMode.Vertical
                Case GradientStyle.DiagonalLeft
                    eMode = LinearGradientMode.ForwardDiagonal
            End Select
            Using oBrush As New LinearGradientBrush(Area, First, Second, eMode)
                g.FillRectangle(oBrush, Area)
            End Using
        End Sub

        ''' <summary>
        ''' Draws a title docked at the top or bottom of Area and returns what is left of Area.
        ''' </summary>
        Private Function DrawTitle(ByVal g As Graphics, ByVal TheTitle As Title, ByVal Area As Rectangle) As Rectangle
            If String.IsNullOrEmpty(TheTitle.Text) Then Return Area
            Dim oSize As SizeF = g.MeasureString(TheTitle.Text, TheTitle.Font, Area.Width)
            Dim iHeight As Integer = CInt(Math.Ceiling(oSize.Height)) + 2
            Dim oBox As Rectangle
            ' Alignment, BackColor and BorderColor are not used here, and Left or Right docking is
            ' handled as Top. The library honors all of these.
            If TheTitle.Docking = Docking.Bottom Then
                oBox = New Rectangle(Area.Left, Area.Bottom - iHeight, Area.Width, iHeight)
                Area.Height -= iHeight
            Else
                oBox = New Rectangle(Area.Left, Area.Top, Area.Width, iHeight)
                Area.Y += iHeight
                Area.Height -= iHeight
            End If
            Using oBrush As New SolidBrush(TheTitle.ForeColor), oFormat As New StringFormat
                oFormat.Alignment = StringAlignment.Center
                oFormat.LineAlignment = StringAlignment.Far
                DrawText(g, TheTitle.Text, TheTitle.Font, oBrush, oBox, oFormat)
            End Using
            Return Area
        End Function

        Private Function LegendEntries() As List(Of KeyValuePair(Of String, Color))
            Dim oItems As New List(Of KeyValuePair(Of String, Color))
            Dim iIndex As Integer = 0
            For Each oSeries As Series In Series
                If oSeries.ChartType = SeriesChartType.Pie Then
                    For i As Integer = 0 To oSeries.Points.Count - 1
                        Dim oPoint As DataPoint = oSeries.Points(i)
                        ' An empty LegendText falls back to the axis label. For a numeric X, that
                        ' label is the number's text, as set in SetX.
                        Dim tText As String = If(oPoint.LegendText.Length > 0, oPoint.LegendText, oPoint.AxisLabel)
                        oItems.Add(New KeyValuePair(Of String, Color)(tText, PointColor(oSeries, oPoint, i)))
                    Next
                    Return oItems
                End If
                If oSeries.IsVisibleInLegend Then
                    oItems.Add(New KeyValuePair(Of String, Color)(oSeries.Name, SeriesFill(oSeries, iIndex)))
                End If
                iIndex += 1
            Next
            If Legends.Count > 0 AndAlso Legends(0).LegendItemOrder = LegendItemOrder.ReversedSeriesOrder Then oItems.Reverse()
            Return oItems
        End Function

        Private Function SeriesFill(ByVal TheSeries As Series, ByVal Index As Integer) As Color
            If TheSeries.Color <> Color.Empty Then Return TheSeries.Color
            Return SeriesColor(Index)
        End Function

        Private Function PointColor(ByVal TheSeries As Series, ByVal Point As DataPoint, ByVal Index As Integer) As Color
            If Point.Color <> Color.Empty Then Return Point.Color
            If TheSeries.ChartType = SeriesChartType.Pie Then Return SeriesColor(Index)
            Return SeriesFill(TheSeries, Series.IndexOf(TheSeries))
        End Function

        Private Function DrawLegend(ByVal g As Graphics, ByVal TheLegend As Legend, ByVal Items As List(Of KeyValuePair(Of String, Color)), ByVal Area As Rectangle) As Rectangle
            ' Legend and axis text use the control's Font. The legend is always placed at the
            ' right, regardless of any docking.
            Dim oFont As Font = Font
            Dim sLine As Single = oFont.GetHeight(g) + 4
            Dim sWidth As Single = 0
            For Each oItem As KeyValuePair(Of String, Color) In Items
                sWidth = Math.Max(sWidth, g.MeasureString(oItem.Key, oFont).Width)
            Next
            Dim iWidth As Integer = Math.Min(CInt(sWidth) + 30, Area.Width \ 3)
            Dim oBox As New Rectangle(Area.Right - iWidth, Area.Top + 10, iWidth, CInt(sLine * Items.Count) + 8)
            FillBack(g, oBox, TheLegend.BackColor, Color.Empty, GradientStyle.None)
            Dim sY As Single = oBox.Top + 4
            For Each oItem As KeyValuePair(Of String, Color) In Items
                Using oBrush As New SolidBrush(oItem.Value)
                    g.FillRectangle(oBrush, oBox.Left + 4, sY + 2, 14, sLine - 8)
                End Using
                DrawText(g, oItem.Key, oFont, Brushes.Black, New RectangleF(oBox.Left + 22, sY, iWidth - 24, sLine))
                sY += sLine
            Next
            Area.Width -= iWidth + 6
            Return Area
        End Function

        Private Sub DrawPie(ByVal g As Graphics, ByVal TheSeries As Series, ByVal Area As Rectangle)
            Dim dTotal As Double = 0
            For Each oPoint As DataPoint In TheSeries.Points
                If oPoint.YValues(0) > 0 Then dTotal += oPoint.YValues(0)
            Next
            If dTotal <= 0 Then Exit Sub
            Dim iSide As Integer = CInt(Math.Min(Area.Width, Area.Height) * 0.85)
            Dim oCircle As New Rectangle(Area.Left + (Area.Width - iSide) \ 2, Area.Top + (Area.Height - iSide) \ 2, iSide, iSide)
            Dim sStart As Single = -90
            For i As Integer = 0 To TheSeries.Points.Count - 1
                Dim oPoint As DataPoint = TheSeries.Points(i)
                If oPoint.YValues(0) <= 0 Then Continue For
                Dim sSweep As Single = CSng(oPoint.YValues(0) / dTotal * 360)
                Using oBrush As New SolidBrush(PointColor(TheSeries, oPoint, i))
                    g.FillPie(oBrush, oCircle, sStart, sSweep)
                End Using
                g.DrawPie(Pens.White, oCircle, sStart, sSweep)
                Dim tLabel As String = PointLabel(TheSeries, oPoint)
                If tLabel.Length > 0 Then
                    Dim dAngle As Double = (sStart + sSweep / 2) * Math.PI / 180
                    Dim sRadius As Single = iSide * 0.33!
                    Dim oCenter As New PointF(CSng(oCircle.Left + iSide / 2 + Math.Cos(dAngle) * sRadius), CSng(oCircle.Top + iSide / 2 + Math.Sin(dAngle) * sRadius))
                    Dim oSize As SizeF = g.MeasureString(tLabel, Font)
                    DrawText(g, tLabel, Font, Brushes.Black, oCenter.X - oSize.Width / 2, oCenter.Y - oSize.Height / 2)
                End If
                sStart += sSweep
            Next
        End Sub

        Private Shared Function PointLabel(ByVal TheSeries As Series, ByVal Point As DataPoint) As String
            If Point.Label.Length > 0 Then Return Point.Label
            ' Values shown as labels are rounded to whole numbers with group separators here, so
            ' 1234.5 shows as "1,235". The library shows the value in its default format.
            If TheSeries.IsValueShownAsLabel Then Return Point.YValues(0).ToString("N0")
            Return String.Empty
        End Function

        ''' <summary>
        ''' Column and stacked column series over one category axis. Each column series and each
        ''' stack group (the "StackedGroupName" of stacked series) gets its own bar in a category.
        ''' </summary>
        Private Sub DrawColumns(ByVal g As Graphics, ByVal TheArea As ChartArea, ByVal Area As Rectangle)
            Dim oLabels As New List(Of String)
            Dim oGroups As New List(Of String)
            Dim oGroupOf As New Dictionary(Of Series, Integer)
            For Each oSeries As Series In Series
                For i As Integer = oLabels.Count To oSeries.Points.Count - 1
                    oLabels.Add(oSeries.Points(i).AxisLabel)
                Next
                Dim tGroup As String = If(oSeries.ChartType = SeriesChartType.StackedColumn, "S:" & oSeries("StackedGroupName"), "C:" & oSeries.Name & Series.IndexOf(oSeries).ToString)
                If Not oGroups.Contains(tGroup) Then oGroups.Add(tGroup)
                oGroupOf(oSeries) = oGroups.IndexOf(tGroup)
            Next
            Dim iCount As Integer = oLabels.Count
            If iCount = 0 OrElse oGroups.Count = 0 Then Exit Sub

            ' Stacked tops and bottoms of each bar, to find the value range.
            Dim dMax As Double = 0, dMin As Double = 0
            Dim dUp(oGroups.Count - 1, iCount - 1) As Double
            Dim dDown(oGroups.Count - 1, iCount - 1) As Double
            For Each oSeries As Series In Series
                For i As Integer = 0 To oSeries.Points.Count - 1
                    Dim dValue As Double = oSeries.Points(i).YValues(0)
                    If dValue >= 0 Then dUp(oGroupOf(oSeries), i) += dValue Else dDown(oGroupOf(oSeries), i) += dValue
                    dMax = Math.Max(dMax, dUp(oGroupOf(oSeries), i))
                    dMin = Math.Min(dMin, dDown(oGroupOf(oSeries), i))
                Next
            Next
            Dim dStep As Double = If(TheArea.AxisY.Interval > 0, TheArea.AxisY.Interval, NiceStep((dMax - dMin) / 5))
            dMax = Math.Ceiling(dMax / dStep) * dStep
            dMin = Math.Floor(dMin / dStep) * dStep
            If dMax = dMin Then dMax = dMin + dStep

            Dim oFont As Font = Font
            Dim sText As Single = oFont.GetHeight(g)
            Dim sYLabels As Single = Math.Max(g.MeasureString(dMax.ToString("N0"), oFont).Width, g.MeasureString(dMin.ToString("N0"), oFont).Width)
            Dim iLeft As Integer = Area.Left + CInt(sYLabels) + 8 + If(TheArea.AxisY.Title.Length > 0, CInt(sText * 3), 0)
            Dim iBottom As Integer = Area.Bottom - CInt(sText) - 8 - If(TheArea.AxisX.Title.Length > 0, CInt(sText * 2), 0)
            Dim oPlot As Rectangle = Rectangle.FromLTRB(iLeft, Area.Top + CInt(sText), Area.Right - 8, iBottom)
            If oPlot.Width <= 10 OrElse oPlot.Height <= 10 Then Exit Sub
            FillBack(g, oPlot, TheArea.BackColor, Color.White, TheArea.BackGradientStyle)

            Dim fY As Func(Of Double, Single) = Function(v As Double) CSng(oPlot.Bottom - (v - dMin) / (dMax - dMin) * oPlot.Height)
            ' Only AxisY.MajorGrid is drawn, as horizontal lines. No vertical grid is drawn for
            ' the X axis, though the library draws one by default.
            Using oGrid As New Pen(TheArea.AxisY.MajorGrid.LineColor, TheArea.AxisY.MajorGrid.LineWidth), oFormat As New StringFormat
                oFormat.Alignment = StringAlignment.Far
                oFormat.LineAlignment = StringAlignment.Center
                Dim dTick As Double = dMin
                Do While dTick <= dMax + dStep / 1000
                    Dim sY As Single = fY(dTick)
                    g.DrawLine(oGrid, oPlot.Left, sY, oPlot.Right, sY)
                    DrawText(g, dTick.ToString("N0"), oFont, Brushes.Black, New RectangleF(Area.Left, sY - sText, iLeft - Area.Left - 4, sText * 2), oFormat)
                    dTick += dStep
                Loop
            End Using

            ' Points are placed by their index, not their XValue. Categories come from the axis
            ' labels of the longest series, so a shorter series fills only the first categories.
            Dim sCategory As Single = CSng(oPlot.Width / iCount)
            Dim sBar As Single = sCategory * 0.8! / oGroups.Count
            Dim dBase(oGroups.Count - 1, iCount - 1) As Double
            Dim dNegBase(oGroups.Count - 1, iCount - 1) As Double
            For Each oSeries As Series In Series
                Dim iGroup As Integer = oGroupOf(oSeries)
                For i As Integer = 0 To oSeries.Points.Count - 1
                    Dim oPoint As DataPoint = oSeries.Points(i)
                    Dim dValue As Double = oPoint.YValues(0)
                    Dim dFrom As Double = If(dValue >= 0, dBase(iGroup, i), dNegBase(iGroup, i))
                    Dim dTo As Double = dFrom + dValue
                    If dValue >= 0 Then dBase(iGroup, i) = dTo Else dNegBase(iGroup, i) = dTo
                    Dim sX As Single = oPlot.Left + sCategory * i + sCategory * 0.1! + sBar * iGroup
                    Dim sBarTop As Single = Math.Min(fY(dFrom), fY(dTo))
                    Dim sHeight As Single = Math.Abs(fY(dFrom) - fY(dTo))
                    Using oBrush As New SolidBrush(PointColor(oSeries, oPoint, i))
                        g.FillRectangle(oBrush, sX, sBarTop, sBar, sHeight)
                    End Using
                    If oSeries.BorderColor <> Color.Empty AndAlso oSeries.BorderWidth > 0 AndAlso sHeight > 0 Then
                        Using oPen As New Pen(oSeries.BorderColor, oSeries.BorderWidth)
                            g.DrawRectangle(oPen, sX, sBarTop, sBar, sHeight)
                        End Using
                    End If
                    Dim tLabel As String = PointLabel(oSeries, oPoint)
                    If tLabel.Length > 0 Then
                        Dim oSize As SizeF = g.MeasureString(tLabel, oFont)
                        Dim sLabelY As Single = If(dValue >= 0, sBarTop - oSize.Height, sBarTop + sHeight)
                        DrawText(g, tLabel, oFont, Brushes.Black, sX + (sBar - oSize.Width) / 2, sLabelY)
                    End If
                Next
            Next

            Using oXPen As New Pen(TheArea.AxisX.LineColor, Math.Max(1, TheArea.AxisX.LineWidth)), oYPen As New Pen(TheArea.AxisY.LineColor, Math.Max(1, TheArea.AxisY.LineWidth))
                g.DrawLine(oXPen, oPlot.Left, fY(0), oPlot.Right, fY(0))
                g.DrawLine(oYPen, oPlot.Left, oPlot.Top, oPlot.Left, oPlot.Bottom)
            End Using
            Using oCenter As New StringFormat
                oCenter.Alignment = StringAlignment.Center
                ' With many categories only every n-th label is written, so they do not overlap.
                Dim sLabelWidth As Single = 0
                For Each tLabel As String In oLabels
                    sLabelWidth = Math.Max(sLabelWidth, g.MeasureString(tLabel, oFont).Width)
                Next
                Dim iEvery As Integer = Math.Max(1, CInt(Math.Ceiling((sLabelWidth + 4) / Math.Max(1, sCategory))))
                For i As Integer = 0 To iCount - 1 Step iEvery
                    DrawText(g, oLabels(i), oFont, Brushes.Black, New RectangleF(oPlot.Left + sCategory * i - sCategory * (iEvery - 1) / 2, oPlot.Bottom + 2, sCategory * iEvery, sText + 2), oCenter)
                Next
                If TheArea.AxisX.Title.Length > 0 Then
                    DrawText(g, TheArea.AxisX.Title, oFont, Brushes.Black, New RectangleF(oPlot.Left, oPlot.Bottom + sText + 8, oPlot.Width, sText * 2), oCenter)
                End If
                If TheArea.AxisY.Title.Length > 0 Then
                    Dim oState As GraphicsState = g.Save()
                    g.TranslateTransform(Area.Left, oPlot.Top + oPlot.Height / 2.0!)
                    g.RotateTransform(-90)
                    DrawText(g, TheArea.AxisY.Title, oFont, Brushes.Black, New RectangleF(-oPlot.Height / 2.0!, 0, oPlot.Height, sText * 3), oCenter)
                    g.Restore(oState)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' A round step of 1, 2 or 5 times a power of ten, at least Rough.
        ''' </summary>
        Private Shared Function NiceStep(ByVal Rough As Double) As Double
            If Rough <= 0 Then Return 1
            Dim dPower As Double = Math.Pow(10, Math.Floor(Math.Log10(Rough)))
            For Each dFactor As Double In New Double() {1, 2, 5, 10}
                If dFactor * dPower >= Rough Then Return dFactor * dPower
            Next
            Return 10 * dPower
        End Function

    End Class

End Namespace
