' Stand-in for the third-party chart component Gigasoft.ProEssentials, whose scientific graph
' control Pesgo shows the history-file charts of Sentry4 (frmPlot, filled by mdlGraph*.vb and
' mdlGraphing.vb). The component cannot be had here. This plain stand-in declares only the
' members those callers use, keeps what they set, and in OnPaint draws each subset's points
' (X against Y) as a line scaled to the data range, with the main title, subtitle and axis
' titles. It does no zooming, no annotations, no printing and no exporting.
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

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
        End Sub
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
