' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono build is a shell that
' throws NotImplementedException. It holds only the members that the program's designers and code
' use: a chart keeps its areas, legends and series by name, each series keeps its points, and the
' chart paints every series' points as lines inside its area's axis minimum and maximum.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Minutes
        Seconds
    End Enum

    Public Enum TickMarkStyle
        None
        AcrossAxis
    End Enum

    Public Enum ChartColorPalette
        None
        SemiTransparent
    End Enum

    Public Enum GradientStyle
        None
        TopBottom
    End Enum

    Public Enum SeriesChartType
        Line
        Area
    End Enum

    Public Enum ChartValueType
        Auto
        Time
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dash
        DashDot
        Dot
    End Enum

    Public Enum MarkerStyle
        None
        Circle
    End Enum

    ''' <summary>
    ''' What areas, legends and series share: a name to be found by, and the chart they belong to.
    ''' </summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
        Friend Owner As Chart
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly _owner As Chart

        Friend Sub New(owner As Chart)
            _owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element named '" & name & "'.")
            End Get
        End Property

        ''' <summary>
        ''' Unlike the real collection, which throws ArgumentException for a name already present,
        ''' this adds duplicates, and the name indexer then returns the first match.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' The interval settings that labels, grids and tick marks carry.
    ''' </summary>
    Public Class AxisIntervalSettings
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IntervalType As DateTimeIntervalType
    End Class

    Public Class LabelStyle
        Inherits AxisIntervalSettings
        Public Property Format As String = ""
    End Class

    Public Class Grid
        Inherits AxisIntervalSettings
    End Class

    Public Class TickMark
        Inherits AxisIntervalSettings
        Public Property TickMarkStyle As TickMarkStyle
    End Class

    Public Class AxisScaleView
        Public Property MinSizeType As DateTimeIntervalType
        Public Property SizeType As DateTimeIntervalType
        Public Property Zoomable As Boolean = True
    End Class

    Public Class Axis
        Inherits AxisIntervalSettings
        ''' <summary>NaN leaves the bound to the points.</summary>
        Public Property Maximum As Double = Double.NaN
        Public Property Minimum As Double = Double.NaN
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IsLabelAutoFit As Boolean = True
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property MinorTickMark As New TickMark
        Public ReadOnly Property ScaleView As New AxisScaleView
    End Class

    Public Class ChartArea3DStyle
        Public Property PointDepth As Integer
        Public Property PointGapDepth As Integer
    End Class

    Public Class ChartCursor
        Inherits AxisIntervalSettings
        Public Property AutoScroll As Boolean = True
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
        Public ReadOnly Property CursorX As New ChartCursor
        Public ReadOnly Property CursorY As New ChartCursor
        Public ReadOnly Property InnerPlotPosition As New ElementPosition
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = New Double() {yValue}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly _series As Series

        Friend Sub New(series As Series)
            _series = series
        End Sub

        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Add(New DataPoint(xValue, yValue))
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            If _series.Owner IsNot Nothing Then _series.Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If _series.Owner IsNot Nothing Then _series.Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType
        Public Property XValueType As ChartValueType
        Public Property Color As Color = Color.Empty
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle
        Public Property BackImageTransparentColor As Color
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle
        Public Property ShadowColor As Color
        Public Property IsVisibleInLegend As Boolean = True
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer = 5
        Public Property MarkerColor As Color
        Public Property MarkerBorderColor As Color
        Public Property MarkerBorderWidth As Integer = 1
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public Property Palette As ChartColorPalette
        Public Property BackImageTransparentColor As Color

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' Unlike the real Chart, this paints no axis labels, grid lines, tick marks, legends or
        ''' line markers, and an Area series is stroked as a line, not filled. The style properties
        ''' declared above are stored but not read here.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each area As ChartArea In ChartAreas
                Dim plot As Rectangle = PlotRectangle(area)
                e.Graphics.FillRectangle(Brushes.White, plot)
                e.Graphics.DrawRectangle(Pens.Black, plot)
                For Each s As Series In Series
                    If s.ChartArea = area.Name Then DrawSeries(e.Graphics, area, s, plot)
                Next
            Next
        End Sub

        Private Function PlotRectangle(area As ChartArea) As Rectangle
            Dim p As ElementPosition = area.InnerPlotPosition
            If p.Auto Then Return New Rectangle(8, 8, Math.Max(Width - 17, 1), Math.Max(Height - 17, 1))
            Return New Rectangle(CInt(Width * p.X / 100), CInt(Height * p.Y / 100),
                                 Math.Max(CInt(Width * p.Width / 100) - 1, 1), Math.Max(CInt(Height * p.Height / 100) - 1, 1))
        End Function

        ''' <summary>
        ''' An axis bound that is not set, or set the wrong way round, falls back to the points.
        ''' </summary>
        Private Shared Sub Bounds(axis As Axis, values As IEnumerable(Of Double), ByRef low As Double, ByRef high As Double)
            low = axis.Minimum
            high = axis.Maximum
            ' The real chart takes automatic bounds from every series in the area and rounds them
            ' to interval steps. Here each series is scaled by its own points alone, so two series
            ' in one area can be drawn on different scales.
            If Double.IsNaN(low) Then low = values.DefaultIfEmpty(0).Min()
            If Double.IsNaN(high) Then high = values.DefaultIfEmpty(1).Max()
            If high <= low Then high = low + 1
        End Sub

        Private Sub DrawSeries(g As Graphics, area As ChartArea, s As Series, plot As Rectangle)
            If s.Points.Count = 0 Then Return
            Dim xLow, xHigh, yLow, yHigh As Double
            Bounds(area.AxisX, s.Points.Select(Function(p) p.XValue), xLow, xHigh)
            Bounds(area.AxisY, s.Points.Select(Function(p) p.YValues(0)), yLow, yHigh)
            ' Points past a set bound are pinned to the plot edge, where the real chart clips the
            ' line instead.
            Dim corners As PointF() = s.Points.Select(Function(p) New PointF(
                CSng(plot.Left + (Math.Min(Math.Max(p.XValue, xLow), xHigh) - xLow) / (xHigh - xLow) * plot.Width),
                CSng(plot.Bottom - (Math.Min(Math.Max(p.YValues(0), yLow), yHigh) - yLow) / (yHigh - yLow) * plot.Height))).ToArray()
            ' An area series is drawn in its gradient's second colour, since its first is white.
            Dim lineColor As Color = If(s.ChartType = SeriesChartType.Area AndAlso Not s.BackSecondaryColor.IsEmpty, s.BackSecondaryColor, s.Color)
            If lineColor.IsEmpty Then lineColor = Color.Blue
            Using pen As New Pen(lineColor, Math.Max(s.BorderWidth, 1))
                If s.BorderDashStyle = ChartDashStyle.Dot Then pen.DashStyle = Drawing2D.DashStyle.Dot
                If s.BorderDashStyle = ChartDashStyle.Dash Then pen.DashStyle = Drawing2D.DashStyle.Dash
                If s.BorderDashStyle = ChartDashStyle.DashDot Then pen.DashStyle = Drawing2D.DashStyle.DashDot
                If corners.Length = 1 Then
                    ' A lone point is drawn as a circle of MarkerSize whatever MarkerStyle is,
                    ' where the real chart shows no marker unless a style is set.
                    g.DrawEllipse(pen, corners(0).X - s.MarkerSize / 2.0F, corners(0).Y - s.MarkerSize / 2.0F, s.MarkerSize, s.MarkerSize)
                Else
                    g.DrawLines(pen, corners)
                End If
            End Using
        End Sub
    End Class

End Namespace
