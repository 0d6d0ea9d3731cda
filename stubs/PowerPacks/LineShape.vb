' Stands in for Microsoft.VisualBasic.PowerPacks.LineShape (Visual Basic Power Packs), which
' can't be had here: a straight line from (X1, Y1) to (X2, Y2) in its container's
' coordinates, drawn one pixel wide in BorderColor. Only the members the Sentry4 code uses.
Option Strict Off
Option Explicit On

Imports System.Drawing

Namespace Microsoft.VisualBasic.PowerPacks

    Public Class LineShape
        Inherits Shape

        Private mX1 As Integer
        Private mY1 As Integer
        Private mX2 As Integer
        Private mY2 As Integer

        Public Property X1() As Integer
            Get
                Return mX1
            End Get
            Set(ByVal value As Integer)
                If mX1 <> value Then
                    mX1 = value
                    Changed()
                End If
            End Set
        End Property

        Public Property Y1() As Integer
            Get
                Return mY1
            End Get
            Set(ByVal value As Integer)
                If mY1 <> value Then
                    mY1 = value
                    Changed()
                End If
            End Set
        End Property

        Public Property X2() As Integer
            Get
                Return mX2
            End Get
            Set(ByVal value As Integer)
                If mX2 <> value Then
                    mX2 = value
                    Changed()
                End If
            End Set
        End Property

        Public Property Y2() As Integer
            Get
                Return mY2
            End Get
            Set(ByVal value As Integer)
                If mY2 <> value Then
                    mY2 = value
                    Changed()
                End If
            End Set
        End Property

        Friend Overrides Sub DrawShape(ByVal g As Graphics)
            Using p As New Pen(BorderColor, 1)
                g.DrawLine(p, mX1, mY1, mX2, mY2)
            End Using
        End Sub

    End Class

End Namespace
