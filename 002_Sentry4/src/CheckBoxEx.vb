' Imitates a disabled check box without disabling the base control. Setting the shadowing Enabled
' swaps in the configurable disabled colors, turns off AutoCheck and tab stop, and restores the
' colors and tab stop captured on the first set.
Option Strict On
Imports System.Windows.Forms
Imports System.Drawing

Public Class CheckBoxEx : Inherits CheckBox : Implements IDisabled


    Private mblnEnabled As Boolean = True
    Private mclrBackColorDisabled As Color = SystemColors.Control
    Private mclrForeColorDisabled As Color = SystemColors.ControlText

    Public Property BackColorDisabled() As Color Implements IDisabled.BackColorDisabled
        Get
            Return mclrBackColorDisabled
        End Get
        Set(ByVal Value As Color)
            mclrBackColorDisabled = Value
        End Set
    End Property

    Public Property ForeColorDisabled() As Color Implements IDisabled.ForeColorDisabled
        Get
            Return mclrForeColorDisabled
        End Get
        Set(ByVal Value As Color)
            mclrForeColorDisabled = Value
        End Set
    End Property

    ''' <summary>
    ''' Hides the base property, so calls made through a CheckBox or Control reference still reach
    ''' the real Enabled.
    ''' </summary>
    Public Overloads Property Enabled() As Boolean
        Get
            Return mblnEnabled
        End Get
        Set(ByVal Value As Boolean)
            ' Static locals persist per instance between calls.
            Static clrBackColor As Color
            Static clrForeColor As Color
            Static blnTabStop As Boolean

            ' An empty color means nothing has been captured yet, so the enabled look is saved
            ' before any disabled colors are applied.
            If clrBackColor.IsEmpty Then
                clrBackColor = Me.BackColor
                clrForeColor = Me.ForeColor
                blnTabStop = Me.TabStop
            End If

            ' Ignores a nested set made while this one is still running.
            Static blnInit As Boolean
            If blnInit Then Exit Property
            blnInit = True

            mblnEnabled = Value

            If mblnEnabled Then
                Me.BackColor = clrBackColor
                Me.ForeColor = clrForeColor
                AutoCheck = True
                Me.TabStop = blnTabStop
            Else
                Me.BackColor = BackColorDisabled
                Me.ForeColor = ForeColorDisabled
                ' Clicks no longer toggle Checked.
                AutoCheck = False
                Me.TabStop = False
            End If

            ' Repaints so the new colors show.
            Me.Invalidate()

            blnInit = False
        End Set
    End Property

End Class
