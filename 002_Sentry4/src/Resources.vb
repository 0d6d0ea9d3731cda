Option Strict On
Option Explicit On

' FgDarkColor as the modules reach it without My: Resources.FgDarkColor, Sentry4.Resources.FgDarkColor
' and the bare name all read the one resource.
Friend Module Resources
    Friend ReadOnly Property FgDarkColor() As System.Drawing.Color
        Get
            Return My.Resources.FgDarkColor
        End Get
    End Property
End Module
