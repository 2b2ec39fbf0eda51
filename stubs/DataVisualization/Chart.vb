Imports System.ComponentModel
Imports System.Linq

''' <summary>
''' STAND-IN for System.Windows.Forms.DataVisualization.Charting, whose Mono build is a shell that
''' throws NotImplementedException. It holds only what FrmDispGraph and FrmDataInfo use: chart
''' areas at their Position (percent of the chart), the plot at InnerPlotPosition and aligned with
''' AlignWithChartArea, each series drawn as a line scaled to its area's X axis and to its Y or Y2
''' axis, the axis limits as labels and the titles' texts; a change of an axis limit redraws the
''' chart. The designer's other settings are kept as plain properties that nothing reads.
''' </summary>
Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Draws a minimal line chart on a WinForms control in place of the library chart. Each area's
    ''' plot rectangle comes from Position, InnerPlotPosition and AlignWithChartArea. Each series is
    ''' scaled between its area's X axis limits and its Y or Y2 limits, and only those limits are
    ''' drawn as labels. Unlike the library, legends, grids, tick marks, markers and title docking
    ''' are kept as settings but never drawn, and ChartType does not change the drawing.
    ''' </summary>
    Public Enum AreaAlignmentStyles
        PlotPosition
    End Enum
    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum
    Public Enum AxisType
        Primary
        Secondary
    End Enum
    Public Enum BreakLineStyle
        Straight
    End Enum
    Public Enum ChartDashStyle
        Solid
    End Enum
    Public Enum ChartValueType
        DateTime
        [Single]
    End Enum
    Public Enum DateTimeIntervalType
        Auto
        Seconds
    End Enum
    Public Enum Docking
        Top
        Left
        Right
    End Enum
    Public Enum IntervalAutoMode
        VariableCount
    End Enum
    Public Enum LegendImageStyle
        Line
    End Enum
    Public Enum ScrollBarButtonStyles
        SmallScroll
    End Enum
    Public Enum SeriesChartType
        Line
        FastLine
    End Enum
    Public Enum StartFromZero
        Yes
    End Enum
    Public Enum TextOrientation
        Horizontal
    End Enum

    ''' <summary>A collection whose elements can also be found by name.</summary>
    Public Class NamedCollection(Of T As ChartNamedElement)
        Inherits ObjectModel.Collection(Of T)

        ''' <summary>The chart that holds these elements.</summary>
        Friend Owner As Chart

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Chart = Owner
            MyBase.InsertItem(index, item)
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                Return Me.First(Function(e) e.Name = name)
            End Get
        End Property
    End Class

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
        Friend Chart As Chart

        ''' <summary>Redraws the chart that holds this element.</summary>
        Friend Sub Redraw()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits NamedCollection(Of Series)

        Public Overloads Function Add(ByVal name As String) As Series
            Dim series As New Series With {.Name = name}
            MyBase.Add(series)
            Return series
        End Function
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single

        ''' <summary>This position, in percent, inside the given rectangle.</summary>
        Friend Function ToRectangle(ByVal bounds As RectangleF) As RectangleF
            Return New RectangleF(bounds.X + bounds.Width * X / 100, bounds.Y + bounds.Height * Y / 100, bounds.Width * Width / 100, bounds.Height * Height / 100)
        End Function
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IntervalType As DateTimeIntervalType
        Public Property LineColor As Color
        Public Property LineWidth As Integer
    End Class

    Public Class TickMark
        Inherits Grid
        Public Property Size As Single
    End Class

    Public Class LabelStyle
        Public Property Format As String = ""
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IntervalType As DateTimeIntervalType
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black
        Public Property IsEndLabelVisible As Boolean
    End Class

    Public Class AxisScaleBreakStyle
        Public Property BreakLineStyle As BreakLineStyle
        Public Property Enabled As Boolean
        Public Property StartFromZero As StartFromZero
    End Class

    Public Class AxisScaleView
        Public Property Zoomable As Boolean
    End Class

    Public Class AxisScrollBar
        Public Property ButtonColor As Color
        Public Property ButtonStyle As ScrollBarButtonStyles
        Public Property Enabled As Boolean
        Public Property Size As Double
    End Class

    Public Class Axis
        Private ReadOnly area As ChartArea
        Private myMinimum As Double = Double.NaN
        Private myMaximum As Double = Double.NaN

        Friend Sub New(ByVal area As ChartArea)
            Me.area = area
        End Sub

        Public Property Minimum As Double
            Get
                Return myMinimum
            End Get
            Set(ByVal value As Double)
                myMinimum = value
                area.Redraw()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return myMaximum
            End Get
            Set(ByVal value As Double)
                myMaximum = value
                area.Redraw()
            End Set
        End Property

        Public Property Enabled As AxisEnabled
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IsMarksNextToAxis As Boolean
        Public Property IsMarginVisible As Boolean
        Public Property IsLabelAutoFit As Boolean
        Public Property LabelAutoFitMaxFontSize As Integer
        Public Property LabelAutoFitMinFontSize As Integer
        Public Property LabelStyle As New LabelStyle
        Public Property LineColor As Color
        Public Property LineWidth As Integer
        Public Property LineDashStyle As ChartDashStyle
        Public Property InterlacedColor As Color
        Public Property MajorGrid As New Grid
        Public Property MinorGrid As New Grid
        Public Property MajorTickMark As New TickMark
        Public Property MinorTickMark As New TickMark
        Public Property MaximumAutoSize As Single
        Public Property ScaleBreakStyle As New AxisScaleBreakStyle
        Public Property ScaleView As New AxisScaleView
        Public Property ScrollBar As New AxisScrollBar
        Public Property TextOrientation As TextOrientation
        Public Property Title As String = ""
        Public Property TitleAlignment As StringAlignment

        ''' <summary>The text of a limit: through LabelStyle.Format, as a date on a date axis.</summary>
        Friend Function Label(ByVal value As Double, ByVal isDate As Boolean) As String
            If isDate Then Return DateTime.FromOADate(value).ToString(LabelStyle.Format)
            Return value.ToString(LabelStyle.Format)
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property AlignWithChartArea As String = ""
        Public Property AlignmentStyle As AreaAlignmentStyles
        Public Property AxisX As New Axis(Me)
        Public Property AxisX2 As New Axis(Me)
        Public Property AxisY As New Axis(Me)
        Public Property AxisY2 As New Axis(Me)
        Public Property BorderColor As Color = Color.Black
        Public Property BorderDashStyle As ChartDashStyle
        Public Property BorderWidth As Integer = 1
        Public Property InnerPlotPosition As New ElementPosition
        Public Property Position As New ElementPosition
    End Class

    Public Class LegendItem
        Inherits ChartNamedElement
        Public Property BorderWidth As Integer
        Public Property Color As Color
        Public Property ImageStyle As LegendImageStyle
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Alignment As StringAlignment
        Public Property AutoFitMinFontSize As Integer
        Public Property CustomItems As New List(Of LegendItem)
        Public Property Docking As Docking
        Public Property IsTextAutoFit As Boolean
        Public Property MaximumAutoSize As Single
        Public Property TextWrapThreshold As Integer
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Alignment As ContentAlignment
        Public Property DockedToChartArea As String = ""
        Public Property Docking As Docking
        Public Property DockingOffset As Integer
        Public Property IsDockedInsideChartArea As Boolean
        Public Property Position As New ElementPosition
        Public Property Text As String = ""
        Public Property TextOrientation As TextOrientation
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()

        Public Sub New(ByVal xValue As Double, ByVal yValue As Double)
            Me.XValue = xValue
            Me.YValues = {yValue}
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property BorderWidth As Integer = 1
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType
        Public Property Color As Color = Color.Black
        Public Property IsVisibleInLegend As Boolean
        Public Property IsXValueIndexed As Boolean
        Public Property Legend As String = ""
        Public Property MarkerSize As Integer
        Public Property Points As New List(Of DataPoint)
        Public Property XAxisType As AxisType
        Public Property XValueMember As String = ""
        Public Property XValueType As ChartValueType
        Public Property YAxisType As AxisType
        Public Property YValueMembers As String = ""
        Public Property YValueType As ChartValueType
    End Class

    Public Class PrintingManager
        Private ReadOnly owner As Chart

        Friend Sub New(ByVal owner As Chart)
            Me.owner = owner
        End Sub

        ''' <summary>Draws the chart into the given rectangle.</summary>
        Public Sub PrintPaint(ByVal graphics As Graphics, ByVal position As Rectangle)
            owner.Draw(graphics, position)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public Property BorderlineColor As Color
        Public Property BorderlineDashStyle As ChartDashStyle
        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)
        Public ReadOnly Property Legends As New NamedCollection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New NamedCollection(Of Title)
        Public Property DataSource As Object
        Public ReadOnly Property Printing As PrintingManager

        Public Sub New()
            Printing = New PrintingManager(Me)
            ChartAreas.Owner = Me
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' Reads the rows of DataSource into each series' points: X from XValueMember (a date as
        ''' an OLE date), Y from YValueMembers. A row with no value gives no point.
        ''' </summary>
        Public Sub DataBind()
            For Each s In Series
                s.Points.Clear()
                ' This DataBind takes only a source whose items are DataRowView, such as a
                ' DataView, and a row with DBNull in either column gives no point. The library's
                ' DataBind also accepts other kinds of source.
                For Each row As DataRowView In DirectCast(DataSource, IEnumerable)
                    Dim x = row(s.XValueMember)
                    Dim y = row(s.YValueMembers)
                    If IsDBNull(x) OrElse IsDBNull(y) Then Continue For
                    Dim xValue = If(TypeOf x Is DateTime, DirectCast(x, DateTime).ToOADate(), Convert.ToDouble(x))
                    s.Points.Add(New DataPoint(xValue, Convert.ToDouble(y)))
                Next
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>Draws the areas, their series and axis limits, and the titles into bounds.</summary>
        Friend Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle)
            Using font As New Font(FontFamily.GenericSansSerif, 8)
                For Each area In ChartAreas
                    Dim plot = PlotRectangle(area, bounds)
                    Using pen As New Pen(area.BorderColor, area.BorderWidth)
                        g.DrawRectangle(pen, plot.X, plot.Y, plot.Width, plot.Height)
                    End Using
                    For Each s In Series.Where(Function(x) x.ChartArea = area.Name)
                        Dim yAxis = If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
                        Dim points = s.Points.Select(Function(p) Scale(p, area.AxisX, yAxis, plot)).ToArray()
                        If points.Length < 2 Then Continue For
                        Dim clip = g.Clip
                        g.SetClip(plot)
                        Using pen As New Pen(s.Color, s.BorderWidth)
                            g.DrawLines(pen, points)
                        End Using
                        g.Clip = clip
                    Next
                    DrawLimits(g, font, area, plot)
                Next
                For Each t In Titles
                    ' Titles are drawn as plain text at the top-left corner of their Position,
                    ' with Docking and Alignment ignored, whereas the library docks them.
                    g.DrawString(t.Text, font, Brushes.Black, t.Position.ToRectangle(bounds).Location)
                Next
            End Using
        End Sub

        ''' <summary>
        ''' The plot of an area: its Position in bounds, InnerPlotPosition inside that unless Auto,
        ''' and the left and width of the plot of the area it aligns with.
        ''' </summary>
        Private Function PlotRectangle(ByVal area As ChartArea, ByVal bounds As RectangleF) As RectangleF
            Dim plot = area.Position.ToRectangle(bounds)
            If Not area.InnerPlotPosition.Auto Then plot = area.InnerPlotPosition.ToRectangle(plot)
            Dim other = ChartAreas.FirstOrDefault(Function(a) a.Name = area.AlignWithChartArea)
            If other IsNot Nothing Then
                Dim aligned = PlotRectangle(other, bounds)
                plot.X = aligned.X
                plot.Width = aligned.Width
            End If
            Return plot
        End Function

        Private Shared Function Scale(ByVal p As DataPoint, ByVal xAxis As Axis, ByVal yAxis As Axis, ByVal plot As RectangleF) As PointF
            ' Unset limits stay NaN here and give NaN coordinates, so a series is drawn only once
            ' both limits of its axes are set. The library instead computes missing limits from
            ' the data.
            Dim x = plot.Left + CSng((p.XValue - xAxis.Minimum) / (xAxis.Maximum - xAxis.Minimum) * plot.Width)
            Dim y = plot.Bottom - CSng((p.YValues(0) - yAxis.Minimum) / (yAxis.Maximum - yAxis.Minimum) * plot.Height)
            Return New PointF(x, y)
        End Function

        Private Sub DrawLimits(ByVal g As Graphics, ByVal font As Font, ByVal area As ChartArea, ByVal plot As RectangleF)
            If area.AxisX.Enabled <> AxisEnabled.False AndAlso Not Double.IsNaN(area.AxisX.Minimum) Then
                ' The X limits are always written as dates through FromOADate, whatever the
                ' series' XValueType. Only the two end values get a label, not each interval as in
                ' the library.
                g.DrawString(area.AxisX.Label(area.AxisX.Minimum, True), font, Brushes.Black, plot.Left, plot.Bottom)
                Dim right = area.AxisX.Label(area.AxisX.Maximum, True)
                g.DrawString(right, font, Brushes.Black, plot.Right - g.MeasureString(right, font).Width, plot.Bottom)
            End If
            For Each axis In {area.AxisY, area.AxisY2}
                If Double.IsNaN(axis.Minimum) OrElse Double.IsNaN(axis.Maximum) Then Continue For
                Dim left = If(axis Is area.AxisY, plot.Left - 40, plot.Right + 2)
                g.DrawString(axis.Label(axis.Maximum, False), font, Brushes.Black, left, plot.Top)
                g.DrawString(axis.Label(axis.Minimum, False), font, Brushes.Black, left, plot.Bottom - font.Height)
            Next
        End Sub

    End Class

End Namespace
