Option Strict On
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' A GroupBox whose border is painted in BorderColor; an empty BorderColor leaves the usual
''' GroupBox look.
''' </summary>
Public Class colorGroupBox : Inherits GroupBox

    Private mclrBorderColor As Color = Color.Empty

    Public Property BorderColor() As Color
        Get
            Return mclrBorderColor
        End Get
        Set(ByVal Value As Color)
            mclrBorderColor = Value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If mclrBorderColor.IsEmpty Then
            MyBase.OnPaint(e)
            Exit Sub
        End If

        ' The border runs through the middle of the caption line and breaks for the caption.
        Dim TextSize As Size = TextRenderer.MeasureText(e.Graphics, Me.Text, Me.Font)
        Dim Top As Integer = TextSize.Height \ 2
        Dim TextLeft As Integer = 6
        Using BorderPen As New Pen(mclrBorderColor)
            e.Graphics.DrawRectangle(BorderPen, 0, Top, Me.Width - 1, Me.Height - Top - 1)
        End Using
        If Me.Text <> "" Then
            Using BackBrush As New SolidBrush(Me.BackColor)
                e.Graphics.FillRectangle(BackBrush, TextLeft, 0, TextSize.Width, TextSize.Height)
            End Using
            TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, New Point(TextLeft, 0), Me.ForeColor)
        End If
    End Sub

End Class
