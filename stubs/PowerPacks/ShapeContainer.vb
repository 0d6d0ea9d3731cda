' Stands in for Microsoft.VisualBasic.PowerPacks.ShapeContainer and its ShapeCollection
' (Visual Basic Power Packs), which can't be had here: a control with a transparent
' background that draws the visible shapes in its Shapes collection. Only the members the
' Sentry4 code uses.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits Control

        Private ReadOnly mShapes As ShapeCollection

        Public Sub New()
            mShapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
        End Sub

        Public ReadOnly Property Shapes() As ShapeCollection
            Get
                Return mShapes
            End Get
        End Property

        ''' <summary>
        ''' This stub only paints the visible shapes; unlike Power Packs, where the container also
        ''' passes mouse input on to the shape under the pointer, the shapes here get no mouse
        ''' events.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In mShapes.Items
                If s.Visible Then s.DrawShape(e.Graphics)
            Next
        End Sub

    End Class

    Public Class ShapeCollection

        Private ReadOnly mOwner As ShapeContainer
        Friend ReadOnly Items As New List(Of Shape)

        Friend Sub New(ByVal owner As ShapeContainer)
            mOwner = owner
        End Sub

        Public Sub Add(ByVal value As Shape)
            If value Is Nothing OrElse Items.Contains(value) Then Exit Sub
            If value.Parent IsNot Nothing Then value.Parent.Shapes.Remove(value)
            Items.Add(value)
            value.SetParent(mOwner)
            mOwner.Invalidate()
        End Sub

        Public Sub AddRange(ByVal shapes() As Shape)
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Public Sub Remove(ByVal value As Shape)
            If Items.Remove(value) Then
                value.SetParent(Nothing)
                mOwner.Invalidate()
            End If
        End Sub

    End Class

End Namespace
