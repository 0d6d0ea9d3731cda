Imports Gigasoft.ProEssentials.Enums
Friend Class frmPlot

    ''' <summary>
    ''' Configures the graph once on load: line plot with no shadows, zooming on both axes, and
    ''' horizontal scrolling while zoomed.
    ''' </summary>
    Private Sub frmPlot_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        With psgoGraph
            .PeConfigure.PrepareImages = True
            .PeString.SubTitle = ""
            .PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
            .PeData.UsingXDataii = True
            .PeData.DateTimeMode = True
            .PePlot.Method = SGraphPlottingMethod.Line
            .PePlot.DataShadows = DataShadows.None
            .PeData.SubsetByPoint = False
            .PeUserInterface.Scrollbar.ScrollingHorzZoom = True
            ' Points holding exactly -9999.9 are treated as empty by the chart, so data loaded
            ' into it must mark gaps with this same value.
            .PeData.NullDataValue = -9999.9 '## 1.01 9.18.04
            .PeString.XAxisLabel = "Time/Date"
            .Font = FontChangeSize(.Font, 8)
        End With
    End Sub

    ''' <summary>
    ''' Keeps a 120-twip left and top margin and trims 360 twips of width and 600 of height, so a
    ''' 6000-twip-wide form gives a 5640-twip graph.
    ''' </summary>
    Private Sub frmPlot_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        If PixelsToTwipsX(Width) - 360 > 0 Then
            psgoGraph.Left = TwipsToPixelsX(120)
            psgoGraph.Width = TwipsToPixelsX(PixelsToTwipsX(Width) - 360)
        Else
            psgoGraph.Left = 0
            psgoGraph.Width = 0
        End If
        If PixelsToTwipsY(Height) - 600 > 0 Then
            psgoGraph.Top = TwipsToPixelsY(120)
            psgoGraph.Height = TwipsToPixelsY(PixelsToTwipsY(Height) - 600)
        Else
            psgoGraph.Top = 0
            psgoGraph.Height = 0
        End If
    End Sub
End Class
