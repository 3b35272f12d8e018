' Stand-in for the Gigasoft ProEssentials Pesgo chart control (a commercial control that no
' registry serves), holding only the members TorriVex sets and reads. It keeps the settings it is
' given and draws the subsets as plain lines or points: X as OADate in date-time mode, the last
' PePlot.RYAxisComparisonSubsets subsets against a right axis, null values left out. Dragging a
' box with the mouse zooms; a right click undoes the zoom. It is not the vendor's control.
Imports System.Drawing
Imports System.Windows.Forms
Imports Gigasoft.ProEssentials.Enums

Namespace Gigasoft.ProEssentials.Enums
    Public Enum SGraphPlottingMethod
        Line
        Point
    End Enum
    Public Enum SGraphPlottingMethodII
        Line
        Point
    End Enum
    Public Enum LineType
        ThinSolid
    End Enum
    Public Enum PointSize
        Medium
        Large
    End Enum
    Public Enum FontSize
        Medium
        Large
    End Enum
    Public Enum CursorMode
        NoCursor
        DataSquare
    End Enum
    Public Enum AllowZooming
        None
        HorzAndVert
    End Enum
    ' Settings the program gives by number only.
    Public Enum CursorPromptStyle
        None
    End Enum
    Public Enum PlotGradientStyle
        None
    End Enum
    Public Enum BevelStyle
        None
    End Enum
    Public Enum SplineBevelStyle
        None
    End Enum
    Public Enum ZoomStyle
        None
    End Enum
    Public Enum QuickStyle
        None
    End Enum
    Public Enum RenderEngine
        None
    End Enum
    Public Enum TimeLabelType
        None
    End Enum
    Public Enum DayLabelType
        None
    End Enum
    Public Enum MonthLabelType
        None
    End Enum
    Public Enum YearLabelType
        None
    End Enum
End Namespace

Namespace Gigasoft.ProEssentials

    Public Class Pesgo
        Inherits Control

        Public ReadOnly PeData As PeDataOptions
        Public ReadOnly PePlot As New PePlotOptions
        Public ReadOnly PeString As New PeStringOptions
        Public ReadOnly PeFont As New PeFontOptions
        Public ReadOnly PeFunction As PeFunctionOptions
        Public ReadOnly PeGrid As PeGridOptions
        Public ReadOnly PeLegend As New ShowOption
        Public ReadOnly PeColor As New PeColorOptions
        Public ReadOnly PeConfigure As New PeConfigureOptions
        Public ReadOnly PeUserInterface As New PeUserInterfaceOptions
        Private DragStart As Point?

        Public Sub New()
            PeData = New PeDataOptions(Me)
            PeFunction = New PeFunctionOptions(Me)
            PeGrid = New PeGridOptions(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Private Function PlotArea() As Rectangle
            Return New Rectangle(70, 50, Math.Max(Width - 140, 1), Math.Max(Height - 100, 1))
        End Function

        Private Function OnRightAxis(ByVal Subset As Integer) As Boolean
            Return Subset >= PeData.Subsets - PePlot.RYAxisComparisonSubsets
        End Function

        Private Function IsNull(ByVal Subset As Integer, ByVal Point As Integer) As Boolean
            Return PeData.Y(Subset, Point) = PeData.NullDataValue OrElse PeData.Xii(Subset, Point) = PeData.NullDataValueX
        End Function

        ''' <summary>Lowest and highest of the X (or Y) values of the subsets chosen, Nothing when they hold none.</summary>
        Private Function Extent(ByVal OfX As Boolean, ByVal Chosen As Func(Of Integer, Boolean)) As Double()
            Dim Range() As Double = Nothing
            For s As Integer = 0 To PeData.Subsets - 1
                If Not Chosen(s) Then Continue For
                For p As Integer = 0 To PeData.Points - 1
                    If IsNull(s, p) Then Continue For
                    Dim v As Double = If(OfX, PeData.Xii(s, p), PeData.Y(s, p))
                    If Range Is Nothing Then Range = {v, v}
                    Range = {Math.Min(Range(0), v), Math.Max(Range(1), v)}
                Next p
            Next s
            If Range IsNot Nothing AndAlso Range(0) = Range(1) Then Range = {Range(0) - 1, Range(1) + 1}
            Return Range
        End Function

        Private Function XRange() As Double()
            If PeGrid.Zoom.Mode Then Return {PeGrid.Zoom.MinX, PeGrid.Zoom.MaxX}
            Return Extent(True, Function(s) True)
        End Function

        ''' <summary>The range of the left (or right) axis; a zoom sets the left one.</summary>
        Friend Function YRange(ByVal Right As Boolean) As Double()
            Dim Range() As Double = Extent(False, Function(s) OnRightAxis(s) = Right)
            If PeGrid.Zoom.Mode AndAlso Not Right AndAlso Range IsNot Nothing Then Return {PeGrid.Zoom.MinY, PeGrid.Zoom.MaxY}
            Return Range
        End Function

        Private Function AxisText(ByVal v As Double, ByVal OfX As Boolean) As String
            If OfX AndAlso PeData.DateTimeMode Then Return Date.FromOADate(v).ToString("yyyy-MM-dd HH:mm")
            Return v.ToString("G5")
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim Plot As Rectangle = PlotArea()
            Dim Centre As New StringFormat With {.Alignment = StringAlignment.Center}
            Dim Far As New StringFormat With {.Alignment = StringAlignment.Far}
            Dim XR() As Double = XRange()

            g.Clear(PeColor.Desk)
            g.FillRectangle(New SolidBrush(PeColor.GraphBackground), Plot)
            g.DrawRectangle(Pens.Black, Plot)
            g.DrawString(PeString.MainTitle, New Font(Font, FontStyle.Bold), Brushes.Black, Width \ 2, 5, Centre)
            g.DrawString(PeString.SubTitle, Font, Brushes.Black, Width \ 2, 25, Centre)
            g.DrawString(PeString.XAxisLabel, Font, Brushes.Black, Width \ 2, Plot.Bottom + 22, Centre)
            g.DrawString(PeString.YAxisLabel, Font, New SolidBrush(PeColor.YAxis), 5, 35)
            g.DrawString(PeString.RYAxisLabel, Font, New SolidBrush(PeColor.RYAxis), Width - 5, 35, Far)
            If XR Is Nothing Then Return
            g.DrawString(AxisText(XR(0), True), Font, Brushes.Black, Plot.Left, Plot.Bottom + 4)
            g.DrawString(AxisText(XR(1), True), Font, Brushes.Black, Plot.Right, Plot.Bottom + 4, Far)
            For Each Right As Boolean In {False, True}
                Dim YR() As Double = YRange(Right)
                If YR Is Nothing Then Continue For
                Dim Brush As New SolidBrush(If(Right, PeColor.RYAxis, PeColor.YAxis))
                g.DrawString(AxisText(YR(1), False), Font, Brush, If(Right, Plot.Right + 3, Plot.Left - 3), Plot.Top, If(Right, New StringFormat, Far))
                g.DrawString(AxisText(YR(0), False), Font, Brush, If(Right, Plot.Right + 3, Plot.Left - 3), Plot.Bottom - 12, If(Right, New StringFormat, Far))
                g.SetClip(Plot)
                For s As Integer = 0 To PeData.Subsets - 1
                    If OnRightAxis(s) <> Right Then Continue For
                    Dim AsLines As Boolean = If(Right, PePlot.MethodII = SGraphPlottingMethodII.Line, PePlot.Method = SGraphPlottingMethod.Line)
                    Dim Pen As New Pen(PePlot.SubsetColors(s))
                    Dim Run As New List(Of PointF)
                    For p As Integer = 0 To PeData.Points
                        ' A null value ends a run of joined points.
                        If p = PeData.Points OrElse IsNull(s, p) Then
                            If AsLines AndAlso Run.Count > 1 Then g.DrawLines(Pen, Run.ToArray())
                            Run.Clear()
                            Continue For
                        End If
                        Dim Pixel As New PointF(CSng(Plot.Left + (PeData.Xii(s, p) - XR(0)) / (XR(1) - XR(0)) * Plot.Width), _
                                                CSng(Plot.Bottom - (PeData.Y(s, p) - YR(0)) / (YR(1) - YR(0)) * Plot.Height))
                        Run.Add(Pixel)
                        If Not AsLines Then g.FillRectangle(New SolidBrush(Pen.Color), Pixel.X - 2, Pixel.Y - 2, 5, 5)
                    Next p
                Next s
                g.ResetClip()
            Next Right
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Right Then
                PeFunction.UndoZoom()
            Else
                DragStart = e.Location
            End If
        End Sub

        ''' <summary>The box dragged becomes the zoomed X range and left Y range.</summary>
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim XR() As Double = XRange()
            Dim YR() As Double = YRange(False)
            Dim Plot As Rectangle = PlotArea()
            If DragStart.HasValue AndAlso PeUserInterface.Allow.Zooming <> AllowZooming.None AndAlso XR IsNot Nothing AndAlso YR IsNot Nothing _
               AndAlso Math.Abs(e.X - DragStart.Value.X) > 3 AndAlso Math.Abs(e.Y - DragStart.Value.Y) > 3 Then
                Dim X() As Double = {DragStart.Value.X, e.X}.Select(Function(px) XR(0) + (px - Plot.Left) / Plot.Width * (XR(1) - XR(0))).ToArray()
                Dim Y() As Double = {DragStart.Value.Y, e.Y}.Select(Function(py) YR(0) + (Plot.Bottom - py) / Plot.Height * (YR(1) - YR(0))).ToArray()
                PeGrid.Zoom.MinX = X.Min
                PeGrid.Zoom.MaxX = X.Max
                PeGrid.Zoom.MinY = Y.Min
                PeGrid.Zoom.MaxY = Y.Max
                PeGrid.Zoom.Mode = True
            End If
            DragStart = Nothing
        End Sub
    End Class

    ''' <summary>Values by subset and point; setting Subsets or Points keeps the values that still fit.</summary>
    Public Class PeDataOptions
        Private ReadOnly Chart As Pesgo
        Private XValues(0, -1) As Double
        Private YValues(0, -1) As Double
        Public DateTimeMode As Boolean
        ''' <summary>
        ''' This flag is never read: drawing, extents and null checks always use the Xii values. In
        ''' ProEssentials, it chooses the double-precision Xii array over the ordinary X values.
        ''' </summary>
        Public UsingXDataii As Boolean
        Public NullDataValue As Double
        Public NullDataValueX As Double

        Friend Sub New(ByVal c As Pesgo)
            Chart = c
        End Sub

        Public Property Subsets As Integer
            Get
                Return XValues.GetLength(0)
            End Get
            Set(ByVal value As Integer)
                Resize(value, Points)
            End Set
        End Property

        Public Property Points As Integer
            Get
                Return XValues.GetLength(1)
            End Get
            Set(ByVal value As Integer)
                Resize(Subsets, value)
            End Set
        End Property

        Private Sub Resize(ByVal NewSubsets As Integer, ByVal NewPoints As Integer)
            Dim NewX(NewSubsets - 1, NewPoints - 1) As Double
            Dim NewY(NewSubsets - 1, NewPoints - 1) As Double
            For s As Integer = 0 To Math.Min(NewSubsets, Subsets) - 1
                For p As Integer = 0 To Math.Min(NewPoints, Points) - 1
                    NewX(s, p) = XValues(s, p)
                    NewY(s, p) = YValues(s, p)
                Next p
            Next s
            XValues = NewX
            YValues = NewY
            Chart.Invalidate()
        End Sub

        Public Property Xii(ByVal Subset As Integer, ByVal Point As Integer) As Double
            Get
                Return XValues(Subset, Point)
            End Get
            Set(ByVal value As Double)
                XValues(Subset, Point) = value
                Chart.Invalidate()
            End Set
        End Property

        Public Property Y(ByVal Subset As Integer, ByVal Point As Integer) As Double
            Get
                Return YValues(Subset, Point)
            End Get
            Set(ByVal value As Double)
                YValues(Subset, Point) = value
                Chart.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>A value per subset, with a default for subsets given none.</summary>
    Public Class PerSubset(Of T)
        Private ReadOnly Values As New Dictionary(Of Integer, T)
        Private ReadOnly DefaultValue As T

        Friend Sub New(ByVal d As T)
            DefaultValue = d
        End Sub

        Default Public Property Item(ByVal Subset As Integer) As T
            Get
                Return If(Values.ContainsKey(Subset), Values(Subset), DefaultValue)
            End Get
            Set(ByVal value As T)
                Values(Subset) = value
            End Set
        End Property
    End Class

    Public Class PePlotOptions
        Public Method As SGraphPlottingMethod
        Public MethodII As SGraphPlottingMethodII
        Public RYAxisComparisonSubsets As Integer
        Public PointSize As PointSize
        Public MarkDataPoints As Boolean
        Public ReadOnly SubsetLineTypes As New PerSubset(Of LineType)(LineType.ThinSolid)
        Public ReadOnly SubsetColors As New PerSubset(Of Color)(Color.Black)
        Public ReadOnly [Option] As New PlotOption
        Public ReadOnly ZoomWindow As New ShowOption
    End Class

    Public Class PlotOption
        Public NullDataGaps As Boolean
        Public BarGlassEffect As Boolean
        Public AreaGradientStyle As PlotGradientStyle
        Public AreaBevelStyle As BevelStyle
        Public SplineGradientStyle As PlotGradientStyle
        Public SplineBevelStyle As SplineBevelStyle
        Public GradientBars As Integer
        Public LineShadows As Boolean
    End Class

    Public Class ShowOption
        Public Show As Boolean
    End Class

    Public Class PeStringOptions
        Public MainTitle As String = ""
        Public SubTitle As String = ""
        Public XAxisLabel As String = ""
        Public YAxisLabel As String = ""
        Public RYAxisLabel As String = ""
        Public ReadOnly SubsetLabels As New PerSubset(Of String)("")
    End Class

    Public Class PeFontOptions
        Public FontSize As FontSize
        Public ReadOnly MainTitle As New FontOption
        Public ReadOnly SubTitle As New FontOption
        Public ReadOnly Label As New FontOption
    End Class

    Public Class FontOption
        Public Bold As Boolean
        Public Font As String
    End Class

    Public Class PeFunctionOptions
        Private ReadOnly Chart As Pesgo

        Friend Sub New(ByVal c As Pesgo)
            Chart = c
        End Sub

        ''' <summary>Shows the whole data again; the zoom box is kept for a later Zoom.Mode.</summary>
        Public Sub UndoZoom()
            Chart.PeGrid.Zoom.Mode = False
        End Sub
    End Class

    Public Class PeGridOptions
        Public ReadOnly Zoom As ZoomOption
        Public ReadOnly Configure As GridConfigure
        Public ReadOnly [Option] As New GridOption

        Friend Sub New(ByVal c As Pesgo)
            Zoom = New ZoomOption(c)
            Configure = New GridConfigure(c)
        End Sub
    End Class

    Public Class ZoomOption
        Private ReadOnly Chart As Pesgo
        Private Zoomed As Boolean
        Public MinX As Double
        Public MaxX As Double
        Public MinY As Double
        Public MaxY As Double

        Friend Sub New(ByVal c As Pesgo)
            Chart = c
        End Sub

        ''' <summary>True shows the MinX..MaxX, MinY..MaxY box.</summary>
        Public Property Mode As Boolean
            Get
                Return Zoomed
            End Get
            Set(ByVal value As Boolean)
                Zoomed = value
                Chart.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>The left axis's limits as the chart scales them.</summary>
    Public Class GridConfigure
        Private ReadOnly Chart As Pesgo

        Friend Sub New(ByVal c As Pesgo)
            Chart = c
        End Sub

        ''' <summary>
        ''' Reading this gives the left axis's computed lower limit, or 0 when no left-axis subset
        ''' holds a value that is not null; nothing can set it. In ProEssentials, ManualMinY is a
        ''' value the program sets to fix the Y scale manually.
        ''' </summary>
        Public ReadOnly Property ManualMinY As Double
            Get
                Dim Range() As Double = Chart.YRange(False)
                Return If(Range Is Nothing, 0, Range(0))
            End Get
        End Property

        ''' <summary>
        ''' Like ManualMinY, this is read-only and computed here, giving the left axis's upper limit
        ''' or 0, while ProEssentials lets the program set it for manual scaling.
        ''' </summary>
        Public ReadOnly Property ManualMaxY As Double
            Get
                Dim Range() As Double = Chart.YRange(False)
                Return If(Range Is Nothing, 0, Range(1))
            End Get
        End Property
    End Class

    Public Class GridOption
        Public YAxisVertGridNumbers As Boolean
        Public TimeLabelType As TimeLabelType
        Public DayLabelType As DayLabelType
        Public MonthLabelType As MonthLabelType
        Public YearLabelType As YearLabelType
    End Class

    Public Class PeColorOptions
        Public YAxis As Color = Color.Black
        Public RYAxis As Color = Color.Black
        Public GraphBackground As Color = Color.White
        Public Desk As Color = Color.White
        Public BitmapGradientMode As Boolean
        Public QuickStyle As QuickStyle
    End Class

    Public Class PeConfigureOptions
        Public PrepareImages As Boolean
        Public CacheBmp As Boolean
        Public RenderEngine As RenderEngine
        Public AntiAliasGraphics As Boolean
        Public AntiAliasText As Boolean
    End Class

    Public Class PeUserInterfaceOptions
        Public ReadOnly Allow As New AllowOption
        Public ReadOnly Cursor As New CursorOption
        Public ReadOnly HotSpot As New HotSpotOption
        Public ReadOnly Scrollbar As New ScrollbarOption
    End Class

    Public Class AllowOption
        Public MultiAxesSizing As Boolean
        Public Zooming As AllowZooming
        Public ZoomStyle As ZoomStyle
        Public FocalRect As Boolean
    End Class

    Public Class CursorOption
        Public Mode As CursorMode
        Public PromptTracking As Boolean
        Public PromptStyle As CursorPromptStyle
        Public MouseCursorControl As Boolean
    End Class

    Public Class HotSpotOption
        Public Data As Boolean
    End Class

    Public Class ScrollbarOption
        Public MouseDraggingX As Boolean
        Public MouseDraggingY As Boolean
        Public ScrollingHorzZoom As Boolean
        Public ScrollingVertZoom As Boolean
    End Class
End Namespace
