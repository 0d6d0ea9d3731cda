' Stands in for Microsoft.VisualBasic.PowerPacks.Shape (Visual Basic Power Packs), which
' can't be had here: the base of the shapes a ShapeContainer holds, with only the members
' the Sentry4 code uses.
Option Strict Off
Option Explicit On

Imports System.Drawing

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape

        Private mName As String = ""
        Private mVisible As Boolean = True
        Private mEnabled As Boolean = True
        Private mBorderColor As Color = SystemColors.WindowText
        Private mParent As ShapeContainer

        Public Property Name() As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                mName = value
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                If mVisible <> value Then
                    mVisible = value
                    Changed()
                End If
            End Set
        End Property

        Public Property Enabled() As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return mBorderColor
            End Get
            Set(ByVal value As Color)
                If Not mBorderColor.Equals(value) Then
                    mBorderColor = value
                    Changed()
                End If
            End Set
        End Property

        ''' <summary>The container that draws this shape; setting it moves the shape there.</summary>
        Public Property Parent() As ShapeContainer
            Get
                Return mParent
            End Get
            Set(ByVal value As ShapeContainer)
                If mParent Is value Then Exit Property
                If mParent IsNot Nothing Then mParent.Shapes.Remove(Me)
                If value IsNot Nothing Then value.Shapes.Add(Me)
            End Set
        End Property

        Friend Sub SetParent(ByVal value As ShapeContainer)
            mParent = value
        End Sub

        ''' <summary>Repaints the container after a property that shows has changed.</summary>
        Protected Sub Changed()
            If mParent IsNot Nothing Then mParent.Invalidate()
        End Sub

        Friend MustOverride Sub DrawShape(ByVal g As Graphics)

    End Class

End Namespace
