' Stands in for ProgBar.ProgBarPlus (from the ProgBar control library), which can't be had
' here: a bar gauge that fills the share of Value between Min and Max in BarColorSolid,
' from the left (Horizontal) or from the bottom (Vertical), inside a border BorderWidth
' pixels wide in ForeColor. The other style properties the designers set are kept, not
' drawn. Only the members the Sentry4 code uses.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class ProgBarPlus
    Inherits Control

    Public Enum eBarStyle
        Solid
        Color
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Private mMin As Integer = 0
    Private mMax As Integer = 100
    Private mValue As Integer = 0
    Private mOrientation As eOrientation = eOrientation.Horizontal
    Private mBarColorSolid As Color = Color.Blue
    Private mBorderWidth As Short = 1

    ' Kept, not drawn.
    Private mBarColorSolidB As Color = Color.White
    Private mBarColorBlend As New cBlendItems
    Private mBarLengthValue As Short
    Private mBarPadding As Padding
    Private mBarStyleFill As eBarStyle = eBarStyle.Solid
    Private mBarStyleLinear As LinearGradientMode = LinearGradientMode.Horizontal
    Private mBarStyleTexture As Image
    Private mBorderStyle As BorderStyle = BorderStyle.None
    Private ReadOnly mCorners As New cCorners
    Private mCylonInterval As Short
    Private mCylonMove As Single
    Private mFocalPoints As New cFocalPoints
    Private mShapeTextFont As Font
    Private mTextFormat As String = ""

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

    Public Property Min() As Integer
        Get
            Return mMin
        End Get
        Set(ByVal value As Integer)
            If mMin <> value Then
                mMin = value
                Invalidate()
            End If
        End Set
    End Property

    Public Property Max() As Integer
        Get
            Return mMax
        End Get
        Set(ByVal value As Integer)
            If mMax <> value Then
                mMax = value
                Invalidate()
            End If
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return mValue
        End Get
        Set(ByVal value As Integer)
            If mValue <> value Then
                mValue = value
                Invalidate()
            End If
        End Set
    End Property

    Public Property Orientation() As eOrientation
        Get
            Return mOrientation
        End Get
        Set(ByVal value As eOrientation)
            If mOrientation <> value Then
                mOrientation = value
                Invalidate()
            End If
        End Set
    End Property

    Public Property BarColorSolid() As Color
        Get
            Return mBarColorSolid
        End Get
        Set(ByVal value As Color)
            If Not mBarColorSolid.Equals(value) Then
                mBarColorSolid = value
                Invalidate()
            End If
        End Set
    End Property

    Public Property BorderWidth() As Short
        Get
            Return mBorderWidth
        End Get
        Set(ByVal value As Short)
            If mBorderWidth <> value Then
                mBorderWidth = value
                Invalidate()
            End If
        End Set
    End Property

    Public Property BarColorSolidB() As Color
        Get
            Return mBarColorSolidB
        End Get
        Set(ByVal value As Color)
            mBarColorSolidB = value
        End Set
    End Property

    Public Property BarColorBlend() As cBlendItems
        Get
            Return mBarColorBlend
        End Get
        Set(ByVal value As cBlendItems)
            mBarColorBlend = value
        End Set
    End Property

    Public Property BarLengthValue() As Short
        Get
            Return mBarLengthValue
        End Get
        Set(ByVal value As Short)
            mBarLengthValue = value
        End Set
    End Property

    Public Property BarPadding() As Padding
        Get
            Return mBarPadding
        End Get
        Set(ByVal value As Padding)
            mBarPadding = value
        End Set
    End Property

    Public Property BarStyleFill() As eBarStyle
        Get
            Return mBarStyleFill
        End Get
        Set(ByVal value As eBarStyle)
            mBarStyleFill = value
        End Set
    End Property

    Public Property BarStyleLinear() As LinearGradientMode
        Get
            Return mBarStyleLinear
        End Get
        Set(ByVal value As LinearGradientMode)
            mBarStyleLinear = value
        End Set
    End Property

    Public Property BarStyleTexture() As Image
        Get
            Return mBarStyleTexture
        End Get
        Set(ByVal value As Image)
            mBarStyleTexture = value
        End Set
    End Property

    Public Property BorderStyle() As BorderStyle
        Get
            Return mBorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            mBorderStyle = value
        End Set
    End Property

    Public ReadOnly Property Corners() As cCorners
        Get
            Return mCorners
        End Get
    End Property

    Public Property CylonInterval() As Short
        Get
            Return mCylonInterval
        End Get
        Set(ByVal value As Short)
            mCylonInterval = value
        End Set
    End Property

    Public Property CylonMove() As Single
        Get
            Return mCylonMove
        End Get
        Set(ByVal value As Single)
            mCylonMove = value
        End Set
    End Property

    Public Property FocalPoints() As cFocalPoints
        Get
            Return mFocalPoints
        End Get
        Set(ByVal value As cFocalPoints)
            mFocalPoints = value
        End Set
    End Property

    Public Property ShapeTextFont() As Font
        Get
            Return mShapeTextFont
        End Get
        Set(ByVal value As Font)
            mShapeTextFont = value
        End Set
    End Property

    Public Property TextFormat() As String
        Get
            Return mTextFormat
        End Get
        Set(ByVal value As String)
            mTextFormat = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim w As Integer = mBorderWidth
        If w < 0 Then w = 0
        Dim inner As New Rectangle(w, w, ClientSize.Width - 2 * w, ClientSize.Height - 2 * w)

        ' Share of the range that is filled, held to 0..1.
        Dim share As Double = 0
        If mMax > mMin Then share = (mValue - mMin) / (mMax - mMin)
        If share < 0 Then share = 0
        If share > 1 Then share = 1

        If inner.Width > 0 AndAlso inner.Height > 0 Then
            Dim bar As Rectangle
            If mOrientation = eOrientation.Vertical Then
                Dim h As Integer = CInt(Math.Round(inner.Height * share))
                bar = New Rectangle(inner.Left, inner.Bottom - h, inner.Width, h)
            Else
                bar = New Rectangle(inner.Left, inner.Top, CInt(Math.Round(inner.Width * share)), inner.Height)
            End If
            If bar.Width > 0 AndAlso bar.Height > 0 Then
                Using b As New SolidBrush(mBarColorSolid)
                    g.FillRectangle(b, bar)
                End Using
            End If
        End If

        If w > 0 Then
            Using b As New SolidBrush(ForeColor)
                g.FillRectangle(b, 0, 0, ClientSize.Width, w)
                g.FillRectangle(b, 0, ClientSize.Height - w, ClientSize.Width, w)
                g.FillRectangle(b, 0, 0, w, ClientSize.Height)
                g.FillRectangle(b, ClientSize.Width - w, 0, w, ClientSize.Height)
            End Using
        End If

        MyBase.OnPaint(e)
    End Sub

End Class
