' Stands in for ProgBar.cFocalPoints (from the ProgBar control library), which can't be had
' here: the centre and focus scales of a radial bar fill. Kept for the designers; the
' stand-in ProgBarPlus does not draw radial fills.
Option Strict Off
Option Explicit On

Imports System.Drawing

Public Class cFocalPoints

    Private mCenterPoint As PointF
    Private mFocusScales As PointF

    Public Property CenterPoint() As PointF
        Get
            Return mCenterPoint
        End Get
        Set(ByVal value As PointF)
            mCenterPoint = value
        End Set
    End Property

    Public Property FocusScales() As PointF
        Get
            Return mFocusScales
        End Get
        Set(ByVal value As PointF)
            mFocusScales = value
        End Set
    End Property

End Class
