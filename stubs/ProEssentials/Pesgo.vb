' Stand-in for the third-party chart component Gigasoft.ProEssentials, whose scientific graph
' control Pesgo shows the history-file charts of Sentry4 (frmPlot, filled by mdlGraph*.vb and
' mdlGraphing.vb). The component cannot be had here. This plain stand-in declares only the
' members those callers use, keeps what they set, and in OnPaint draws each subset's points
' (X against Y) as a line scaled to the data range, with the main title, subtitle, subset labels
' and axis titles. It does no zooming, no annotations, no printing and no exporting.
Option Strict Off
Option Explicit On

Imports Gigasoft.ProEssentials.Enums

Namespace Gigasoft.ProEssentials

    Public Class Pesgo
        Inherits Control

        Private ReadOnly m_PeData As PeData
        Private ReadOnly m_PeGrid As PeGrid
        Private ReadOnly m_PePlot As PePlot
        Private ReadOnly m_PeString As PeString
        Private ReadOnly m_PeConfigure As PeConfigure
        Private ReadOnly m_PeAnnotation As PeAnnotation
        Private ReadOnly m_PeFont As PeFont
        Private ReadOnly m_PeUserInterface As PeUserInterface

        Public Sub New()
            MyBase.New()
            m_PeData = New PeData
            m_PeGrid = New PeGrid
            m_PePlot = New PePlot
            m_PeString = New PeString(m_PeGrid)
            m_PeConfigure = New PeConfigure
            m_PeAnnotation = New PeAnnotation
            m_PeFont = New PeFont
            m_PeUserInterface = New PeUserInterface
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property PeData() As PeData
            Get
                Return m_PeData
            End Get
        End Property

        Public ReadOnly Property PeGrid() As PeGrid
            Get
                Return m_PeGrid
            End Get
        End Property

        Public ReadOnly Property PePlot() As PePlot
            Get
                Return m_PePlot
            End Get
        End Property

        Public ReadOnly Property PeString() As PeString
            Get
                Return m_PeString
            End Get
        End Property

        Public ReadOnly Property PeConfigure() As PeConfigure
            Get
                Return m_PeConfigure
            End Get
        End Property

        Public ReadOnly Property PeAnnotation() As PeAnnotation
            Get
                Return m_PeAnnotation
            End Get
        End Property

        Public ReadOnly Property PeFont() As PeFont
            Get
                Return m_PeFont
            End Get
        End Property

        Public ReadOnly Property PeUserInterface() As PeUserInterface
            Get
                Return m_PeUserInterface
            End Get
        End Property

        ' Line colours for subsets 0, 1, 2, … (repeated past the end).
        Private Shared ReadOnly SubsetPalette() As Color = {Color.Blue, Color.Red, Color.Green, Color.DarkOrange, Color.Magenta, Color.Teal, Color.Brown, Color.Black}

        ' Draws the titles at the top, the X title at the bottom and one band per axis between
        ' them (axes as PeGrid.MultiAxesSubsets groups the subsets, else one axis for all), each
        ' with its Y title on the left and its subsets as lines. X is scaled to the range of all
        ' points, Y to the range of the points on that axis. Points never set, and Y values
        ' equal to PeData.NullDataValue, are left out.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            If ClientSize.Width < 40 OrElse ClientSize.Height < 40 Then Exit Sub

            Dim subsets As Integer = Math.Max(m_PeData.Subsets, 0)
            Dim points As Integer = Math.Max(m_PeData.Points, 0)

            ' Which axis each subset is drawn on.
            Dim numAxes As Integer = m_PeGrid.MultiAxesCount
            Dim subsetAxis(Math.Max(subsets - 1, 0)) As Integer
            If numAxes > 0 Then
                Dim s As Integer = 0
                For a As Integer = 0 To numAxes - 1
                    For k As Integer = 1 To m_PeGrid.MultiAxesSubsets(a)
                        If s < subsets Then subsetAxis(s) = a
                        s = s + 1
                    Next k
                Next a
                For s2 As Integer = Math.Max(s, 0) To subsets - 1
                    subsetAxis(s2) = numAxes - 1
                Next s2
            Else
                numAxes = 1
            End If

            ' The points of each subset, and the X range and each axis' Y range.
            Dim xs(Math.Max(subsets - 1, 0)) As List(Of Double)
            Dim ys(Math.Max(subsets - 1, 0)) As List(Of Double)
            Dim xMin As Double = Double.MaxValue, xMax As Double = Double.MinValue
            Dim yMin(numAxes - 1) As Double, yMax(numAxes - 1) As Double
            For a As Integer = 0 To numAxes - 1
                yMin(a) = Double.MaxValue
                yMax(a) = Double.MinValue
            Next a
            For s As Integer = 0 To subsets - 1
                xs(s) = New List(Of Double)
                ys(s) = New List(Of Double)
                For p As Integer = 0 To points - 1
                    Dim xv, yv As Double
                    If Not m_PeData.TryGetPoint(s, p, xv, yv) Then Continue For
                    If yv = m_PeData.NullDataValue OrElse Double.IsNaN(xv) OrElse Double.IsNaN(yv) Then Continue For
                    xs(s).Add(xv)
                    ys(s).Add(yv)
                    xMin = Math.Min(xMin, xv)
                    xMax = Math.Max(xMax, xv)
                    yMin(subsetAxis(s)) = Math.Min(yMin(subsetAxis(s)), yv)
                    yMax(subsetAxis(s)) = Math.Max(yMax(subsetAxis(s)), yv)
                Next p
            Next s
            WidenRange(xMin, xMax)
            For a As Integer = 0 To numAxes - 1
                WidenRange(yMin(a), yMax(a))
            Next a

            Using titleFont As New Font(Font.FontFamily, Font.Size * 1.25F, FontStyle.Bold), textBrush As New SolidBrush(ForeColor), framePen As New Pen(ForeColor)
                Dim lineHeight As Single = Font.GetHeight(g)
                Dim top As Single = 4
                top = DrawCentred(g, m_PeString.MainTitle, titleFont, textBrush, top)
                top = DrawCentred(g, m_PeString.SubTitle, Font, textBrush, top)

                ' The subset labels, each in its subset's colour, on one line.
                Dim labelsWidth As Single = 0
                For s As Integer = 0 To subsets - 1
                    If m_PeString.SubsetLabels(s) <> "" Then labelsWidth = labelsWidth + g.MeasureString(m_PeString.SubsetLabels(s), Font).Width + lineHeight
                Next s
                If labelsWidth > 0 Then
                    Dim x As Single = Math.Max((ClientSize.Width - labelsWidth) / 2, 0)
                    For s As Integer = 0 To subsets - 1
                        If m_PeString.SubsetLabels(s) = "" Then Continue For
                        Using b As New SolidBrush(SubsetColour(s))
                            g.DrawString(m_PeString.SubsetLabels(s), Font, b, x, top)
                        End Using
                        x = x + g.MeasureString(m_PeString.SubsetLabels(s), Font).Width + lineHeight
                    Next s
                    top = top + lineHeight
                End If

                Dim bottom As Single = ClientSize.Height - 4
                If m_PeString.XAxisLabel <> "" Then
                    bottom = bottom - lineHeight
                    DrawCentred(g, m_PeString.XAxisLabel, Font, textBrush, bottom)
                End If

                Dim plot As New RectangleF(lineHeight + 12, top + 6, ClientSize.Width - lineHeight - 24, bottom - top - 12)
                If plot.Width < 10 OrElse plot.Height < 10 * numAxes Then Exit Sub
                Dim bandHeight As Single = plot.Height / numAxes

                For a As Integer = 0 To numAxes - 1
                    Dim band As New RectangleF(plot.Left, plot.Top + a * bandHeight, plot.Width, bandHeight)
                    ' Each band gets only this one-pixel frame. This stub draws no grid lines,
                    ' tick marks or scale numbers, while ProEssentials labels its axes with scale
                    ' values. It also ignores PeGrid.Option.MultiAxesSeparators, which in
                    ' ProEssentials sets how thick the separators between stacked axes are drawn.
                    g.DrawRectangle(framePen, band.Left, band.Top, band.Width, band.Height)

                    ' The axis title, turned to read upwards, left of the band.
                    Dim yTitle As String = m_PeString.AxisLabel(a)
                    If yTitle <> "" Then
                        Dim state As Drawing2D.GraphicsState = g.Save()
                        g.TranslateTransform(4, band.Top + band.Height / 2)
                        g.RotateTransform(-90)
                        Using sf As New StringFormat
                            sf.Alignment = StringAlignment.Center
                            g.DrawString(yTitle, Font, textBrush, 0, 0, sf)
                        End Using
                        g.Restore(state)
                    End If

                    For s As Integer = 0 To subsets - 1
                        If subsetAxis(s) <> a OrElse xs(s).Count = 0 Then Continue For
                        Dim pts(xs(s).Count - 1) As PointF
                        For i As Integer = 0 To xs(s).Count - 1
                            ' Y is mapped linearly onto the data range of its axis. That holds
                            ' even when PeGrid.Configure asks for a Log YAxisScaleControl, or for
                            ' ManualScaleControlY MinMax with ManualMinY and ManualMaxY.
                            ' ProEssentials honours both settings, giving a logarithmic axis or a
                            ' fixed Y range, but this stub reads neither.
                            pts(i) = New PointF(CSng(band.Left + 3 + (xs(s)(i) - xMin) / (xMax - xMin) * (band.Width - 6)), CSng(band.Bottom - 3 - (ys(s)(i) - yMin(a)) / (yMax(a) - yMin(a)) * (band.Height - 6)))
                        Next i
                        Using pen As New Pen(SubsetColour(s), 2)
                            If pts.Length = 1 Then
                                g.DrawEllipse(pen, pts(0).X - 2, pts(0).Y - 2, 4, 4)
                            Else
                                g.DrawLines(pen, pts)
                            End If
                        End Using
                    Next s
                Next a
            End Using
        End Sub

        Private Shared Function SubsetColour(ByVal subset As Integer) As Color
            Return SubsetPalette(subset Mod SubsetPalette.Length)
        End Function

        ' An empty range becomes 0 to 1; a single value v becomes v − 1 to v + 1.
        Private Shared Sub WidenRange(ByRef low As Double, ByRef high As Double)
            If low > high Then
                low = 0
                high = 1
            ElseIf low = high Then
                low = low - 1
                high = high + 1
            End If
        End Sub

        ' Draws text centred across the control at y and returns the y below it.
        Private Function DrawCentred(ByVal g As Graphics, ByVal text As String, ByVal textFont As Font, ByVal brush As Brush, ByVal y As Single) As Single
            If text = "" Then Return y
            Using sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                g.DrawString(text, textFont, brush, New RectangleF(0, y, ClientSize.Width, textFont.GetHeight(g) * 2), sf)
            End Using
            Return y + textFont.GetHeight(g)
        End Function
    End Class

    ' The data: Subsets × Points values. X and Xii are the same X value kept as Single or
    ' Double (likewise Y and Yii), so a point reads back whichever of the two was set last.
    Public Class PeData
        Private ReadOnly m_X As New Dictionary(Of Long, Double)
        Private ReadOnly m_Y As New Dictionary(Of Long, Double)
        Private m_Subsets As Integer
        Private m_Points As Integer
        Private m_UsingXDataii As Boolean
        Private m_UsingYDataii As Boolean
        Private m_SubsetByPoint As Boolean
        Private m_DateTimeMode As Boolean
        Private m_NullDataValue As Double

        Friend Shared Function PointKey(ByVal subset As Integer, ByVal point As Integer) As Long
            Return (CLng(subset) << 32) Or (CLng(point) And &HFFFFFFFFL)
        End Function

        Friend Function TryGetPoint(ByVal subset As Integer, ByVal point As Integer, ByRef xValue As Double, ByRef yValue As Double) As Boolean
            Dim key As Long = PointKey(subset, point)
            Return m_X.TryGetValue(key, xValue) AndAlso m_Y.TryGetValue(key, yValue)
        End Function

        Private Shared Function GetValue(ByVal values As Dictionary(Of Long, Double), ByVal subset As Integer, ByVal point As Integer) As Double
            Dim v As Double
            If values.TryGetValue(PointKey(subset, point), v) Then Return v
            Return 0
        End Function

        Public Property X(ByVal subset As Integer, ByVal point As Integer) As Single
            Get
                Return CSng(GetValue(m_X, subset, point))
            End Get
            Set(ByVal value As Single)
                m_X(PointKey(subset, point)) = value
            End Set
        End Property

        Public Property Y(ByVal subset As Integer, ByVal point As Integer) As Single
            Get
                Return CSng(GetValue(m_Y, subset, point))
            End Get
            Set(ByVal value As Single)
                m_Y(PointKey(subset, point)) = value
            End Set
        End Property

        Public Property Xii(ByVal subset As Integer, ByVal point As Integer) As Double
            Get
                Return GetValue(m_X, subset, point)
            End Get
            Set(ByVal value As Double)
                m_X(PointKey(subset, point)) = value
            End Set
        End Property

        Public Property Yii(ByVal subset As Integer, ByVal point As Integer) As Double
            Get
                Return GetValue(m_Y, subset, point)
            End Get
            Set(ByVal value As Double)
                m_Y(PointKey(subset, point)) = value
            End Set
        End Property

        Public Property Subsets() As Integer
            Get
                Return m_Subsets
            End Get
            Set(ByVal value As Integer)
                m_Subsets = value
            End Set
        End Property

        Public Property Points() As Integer
            Get
                Return m_Points
            End Get
            Set(ByVal value As Integer)
                m_Points = value
            End Set
        End Property

        Public Property UsingXDataii() As Boolean
            Get
                Return m_UsingXDataii
            End Get
            Set(ByVal value As Boolean)
                m_UsingXDataii = value
            End Set
        End Property

        Public Property UsingYDataii() As Boolean
            Get
                Return m_UsingYDataii
            End Get
            Set(ByVal value As Boolean)
                m_UsingYDataii = value
            End Set
        End Property

        Public Property SubsetByPoint() As Boolean
            Get
                Return m_SubsetByPoint
            End Get
            Set(ByVal value As Boolean)
                m_SubsetByPoint = value
            End Set
        End Property

        Public Property DateTimeMode() As Boolean
            Get
                Return m_DateTimeMode
            End Get
            Set(ByVal value As Boolean)
                m_DateTimeMode = value
            End Set
        End Property

        ' Y values equal to this are missing data and are not drawn.
        Public Property NullDataValue() As Double
            Get
                Return m_NullDataValue
            End Get
            Set(ByVal value As Double)
                m_NullDataValue = value
            End Set
        End Property
    End Class

    ' Axis settings. WorkingAxis picks the axis that PeString.YAxisLabel names; MultiAxesSubsets(n)
    ' is the number of subsets on axis n (axes stacked from the top).
    Public Class PeGrid
        Private ReadOnly m_MultiAxesSubsets As New Dictionary(Of Integer, Integer)
        Private ReadOnly m_Configure As New PeGridConfigure
        Private ReadOnly m_Option As New PeGridOption
        Private m_WorkingAxis As Integer

        Public Property WorkingAxis() As Integer
            Get
                Return m_WorkingAxis
            End Get
            Set(ByVal value As Integer)
                m_WorkingAxis = value
            End Set
        End Property

        Public Property MultiAxesSubsets(ByVal axis As Integer) As Integer
            Get
                Dim n As Integer
                If m_MultiAxesSubsets.TryGetValue(axis, n) Then Return n
                Return 0
            End Get
            Set(ByVal value As Integer)
                m_MultiAxesSubsets(axis) = value
            End Set
        End Property

        Friend ReadOnly Property MultiAxesCount() As Integer
            Get
                Dim n As Integer = 0
                While m_MultiAxesSubsets.ContainsKey(n)
                    n = n + 1
                End While
                Return n
            End Get
        End Property

        Public ReadOnly Property Configure() As PeGridConfigure
            Get
                Return m_Configure
            End Get
        End Property

        Public ReadOnly Property [Option]() As PeGridOption
            Get
                Return m_Option
            End Get
        End Property
    End Class

    Public Class PeGridConfigure
        Private m_YAxisScaleControl As ScaleControl
        Private m_ManualScaleControlY As ManualScaleControl
        Private m_ManualMinY As Double
        Private m_ManualMaxY As Double
        Private m_ManualXAxisTicknLine As Boolean

        Public Property YAxisScaleControl() As ScaleControl
            Get
                Return m_YAxisScaleControl
            End Get
            Set(ByVal value As ScaleControl)
                m_YAxisScaleControl = value
            End Set
        End Property

        Public Property ManualScaleControlY() As ManualScaleControl
            Get
                Return m_ManualScaleControlY
            End Get
            Set(ByVal value As ManualScaleControl)
                m_ManualScaleControlY = value
            End Set
        End Property

        Public Property ManualMinY() As Double
            Get
                Return m_ManualMinY
            End Get
            Set(ByVal value As Double)
                m_ManualMinY = value
            End Set
        End Property

        Public Property ManualMaxY() As Double
            Get
                Return m_ManualMaxY
            End Get
            Set(ByVal value As Double)
                m_ManualMaxY = value
            End Set
        End Property

        Public Property ManualXAxisTicknLine() As Boolean
            Get
                Return m_ManualXAxisTicknLine
            End Get
            Set(ByVal value As Boolean)
                m_ManualXAxisTicknLine = value
            End Set
        End Property
    End Class

    Public Class PeGridOption
        Private m_MultiAxesSeparators As MultiAxesSeparators

        Public Property MultiAxesSeparators() As MultiAxesSeparators
            Get
                Return m_MultiAxesSeparators
            End Get
            Set(ByVal value As MultiAxesSeparators)
                m_MultiAxesSeparators = value
            End Set
        End Property
    End Class

    Public Class PePlot
        Private m_Method As SGraphPlottingMethod
        Private m_PointSize As PointSize
        Private m_DataShadows As DataShadows

        Public Property Method() As SGraphPlottingMethod
            Get
                Return m_Method
            End Get
            Set(ByVal value As SGraphPlottingMethod)
                m_Method = value
            End Set
        End Property

        Public Property PointSize() As PointSize
            Get
                Return m_PointSize
            End Get
            Set(ByVal value As PointSize)
                m_PointSize = value
            End Set
        End Property

        Public Property DataShadows() As DataShadows
            Get
                Return m_DataShadows
            End Get
            Set(ByVal value As DataShadows)
                m_DataShadows = value
            End Set
        End Property
    End Class

    ' Titles. YAxisLabel belongs to the axis PeGrid.WorkingAxis names when it is set or read.
    Public Class PeString
        Private ReadOnly m_Grid As PeGrid
        Private ReadOnly m_YAxisLabels As New Dictionary(Of Integer, String)
        Private ReadOnly m_SubsetLabels As New PeStringList
        Private m_MainTitle As String = ""
        Private m_SubTitle As String = ""
        Private m_XAxisLabel As String = ""

        Friend Sub New(ByVal grid As PeGrid)
            m_Grid = grid
        End Sub

        Public Property MainTitle() As String
            Get
                Return m_MainTitle
            End Get
            Set(ByVal value As String)
                m_MainTitle = value
            End Set
        End Property

        Public Property SubTitle() As String
            Get
                Return m_SubTitle
            End Get
            Set(ByVal value As String)
                m_SubTitle = value
            End Set
        End Property

        Public Property XAxisLabel() As String
            Get
                Return m_XAxisLabel
            End Get
            Set(ByVal value As String)
                m_XAxisLabel = value
            End Set
        End Property

        Public Property YAxisLabel() As String
            Get
                Return AxisLabel(m_Grid.WorkingAxis)
            End Get
            Set(ByVal value As String)
                m_YAxisLabels(m_Grid.WorkingAxis) = value
            End Set
        End Property

        Friend ReadOnly Property AxisLabel(ByVal axis As Integer) As String
            Get
                Dim s As String = Nothing
                If m_YAxisLabels.TryGetValue(axis, s) Then Return s
                Return ""
            End Get
        End Property

        Public ReadOnly Property SubsetLabels() As PeStringList
            Get
                Return m_SubsetLabels
            End Get
        End Property
    End Class

    ' An indexed list of strings, written as SubsetLabels(i) or SubsetLabels.Item(i).
    Public Class PeStringList
        Private ReadOnly m_Items As New Dictionary(Of Integer, String)

        Default Public Property Item(ByVal index As Integer) As String
            Get
                Dim s As String = Nothing
                If m_Items.TryGetValue(index, s) Then Return s
                Return ""
            End Get
            Set(ByVal value As String)
                m_Items(index) = value
            End Set
        End Property
    End Class

    Public Class PeConfigure
        Private m_PrepareImages As Boolean

        Public Property PrepareImages() As Boolean
            Get
                Return m_PrepareImages
            End Get
            Set(ByVal value As Boolean)
                m_PrepareImages = value
            End Set
        End Property
    End Class

    ' Annotations are kept but not drawn.
    Public Class PeAnnotation
        Private ReadOnly m_Line As New PeAnnotationLine
        Private m_Show As Boolean

        Public ReadOnly Property Line() As PeAnnotationLine
            Get
                Return m_Line
            End Get
        End Property

        Public Property Show() As Boolean
            Get
                Return m_Show
            End Get
            Set(ByVal value As Boolean)
                m_Show = value
            End Set
        End Property
    End Class

    ' Horizontal annotation lines, each at a Y value on an axis, with a text and a colour.
    Public Class PeAnnotationLine
        Private ReadOnly m_YAxis As New Dictionary(Of Integer, Double)
        Private ReadOnly m_YAxisAxis As New Dictionary(Of Integer, Integer)
        Private ReadOnly m_YAxisText As New Dictionary(Of Integer, String)
        Private ReadOnly m_YAxisColor As New Dictionary(Of Integer, Color)

        Public Property YAxis(ByVal index As Integer) As Double
            Get
                Dim v As Double
                If m_YAxis.TryGetValue(index, v) Then Return v
                Return 0
            End Get
            Set(ByVal value As Double)
                m_YAxis(index) = value
            End Set
        End Property

        Public Property YAxisAxis(ByVal index As Integer) As Integer
            Get
                Dim v As Integer
                If m_YAxisAxis.TryGetValue(index, v) Then Return v
                Return 0
            End Get
            Set(ByVal value As Integer)
                m_YAxisAxis(index) = value
            End Set
        End Property

        Public Property YAxisText(ByVal index As Integer) As String
            Get
                Dim v As String = Nothing
                If m_YAxisText.TryGetValue(index, v) Then Return v
                Return ""
            End Get
            Set(ByVal value As String)
                m_YAxisText(index) = value
            End Set
        End Property

        Public Property YAxisColor(ByVal index As Integer) As Color
            Get
                Dim v As Color
                If m_YAxisColor.TryGetValue(index, v) Then Return v
                Return Color.Empty
            End Get
            Set(ByVal value As Color)
                m_YAxisColor(index) = value
            End Set
        End Property
    End Class

    Public Class PeFont
        Private m_FontSize As FontSize

        ''' <summary>
        ''' This stub only keeps the setting. OnPaint sizes all text from the control's Font, with
        ''' the main title at 1.25 times that size. ProEssentials scales its chart text by this
        ''' setting.
        ''' </summary>
        Public Property FontSize() As FontSize
            Get
                Return m_FontSize
            End Get
            Set(ByVal value As FontSize)
                m_FontSize = value
            End Set
        End Property
    End Class

    Public Class PeUserInterface
        Private ReadOnly m_Allow As New PeAllow
        Private ReadOnly m_Scrollbar As New PeScrollbar

        Public ReadOnly Property Allow() As PeAllow
            Get
                Return m_Allow
            End Get
        End Property

        Public ReadOnly Property Scrollbar() As PeScrollbar
            Get
                Return m_Scrollbar
            End Get
        End Property
    End Class

    Public Class PeAllow
        Private m_Zooming As AllowZooming

        Public Property Zooming() As AllowZooming
            Get
                Return m_Zooming
            End Get
            Set(ByVal value As AllowZooming)
                m_Zooming = value
            End Set
        End Property
    End Class

    Public Class PeScrollbar
        Private m_ScrollingHorzZoom As Boolean

        Public Property ScrollingHorzZoom() As Boolean
            Get
                Return m_ScrollingHorzZoom
            End Get
            Set(ByVal value As Boolean)
                m_ScrollingHorzZoom = value
            End Set
        End Property
    End Class

End Namespace
