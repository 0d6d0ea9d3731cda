' Stands in for ProgBar.cBlendItems (from the ProgBar control library), which can't be had
' here: the colours and their positions of a gradient bar fill. Kept for the designers; the
' stand-in ProgBarPlus does not draw gradients.
Option Strict Off
Option Explicit On

Imports System.Drawing

Public Class cBlendItems

    Private mColor() As Color = New Color() {}
    Private mPoint() As Single = New Single() {}

    Public Property iColor() As Color()
        Get
            Return mColor
        End Get
        Set(ByVal value As Color())
            mColor = value
        End Set
    End Property

    Public Property iPoint() As Single()
        Get
            Return mPoint
        End Get
        Set(ByVal value As Single())
            mPoint = value
        End Set
    End Property

End Class
