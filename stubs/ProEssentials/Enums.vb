' Stand-in for the enumerations of the third-party chart component Gigasoft.ProEssentials
' (namespace Gigasoft.ProEssentials.Enums), which cannot be had here. Only the members that
' the graph code of Sentry4 (mdlGraph*.vb, mdlGraphing.vb, frmPlot.vb) sets are declared; the
' values are this stand-in's own, except MultiAxesSeparators, whose values the callers' comments
' give (Thin 1, Medium 2, Thick 3).
Option Strict Off
Option Explicit On

Namespace Gigasoft.ProEssentials.Enums

    Public Enum FontSize
        Large = 0
    End Enum

    Public Enum ScaleControl
        Normal = 0
        Log = 1
    End Enum

    Public Enum ManualScaleControl
        MinMax = 3
    End Enum

    ' The callers also set the value 10 through CType; the stand-in draws every method as a line.
    Public Enum SGraphPlottingMethod
        Line = 0
    End Enum

    Public Enum PointSize
        Large = 1
    End Enum

    Public Enum MultiAxesSeparators
        Thin = 1
        Medium = 2
        Thick = 3
    End Enum

    Public Enum AllowZooming
        HorzAndVert = 3
    End Enum

    Public Enum DataShadows
        None = 0
    End Enum

End Namespace
