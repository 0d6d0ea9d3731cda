' Stands in for the corner radii object behind ProgBar.ProgBarPlus.Corners (from the ProgBar
' control library), which can't be had here. Kept for the designers; the stand-in
' ProgBarPlus draws square corners.
Option Strict Off
Option Explicit On

Public Class cCorners

    Private mAll As Short
    Private mLowerLeft As Short
    Private mLowerRight As Short
    Private mUpperLeft As Short
    Private mUpperRight As Short

    Public Property All() As Short
        Get
            Return mAll
        End Get
        Set(ByVal value As Short)
            mAll = value
        End Set
    End Property

    Public Property LowerLeft() As Short
        Get
            Return mLowerLeft
        End Get
        Set(ByVal value As Short)
            mLowerLeft = value
        End Set
    End Property

    Public Property LowerRight() As Short
        Get
            Return mLowerRight
        End Get
        Set(ByVal value As Short)
            mLowerRight = value
        End Set
    End Property

    Public Property UpperLeft() As Short
        Get
            Return mUpperLeft
        End Get
        Set(ByVal value As Short)
            mUpperLeft = value
        End Set
    End Property

    Public Property UpperRight() As Short
        Get
            Return mUpperRight
        End Get
        Set(ByVal value As Short)
            mUpperRight = value
        End Set
    End Property

End Class
