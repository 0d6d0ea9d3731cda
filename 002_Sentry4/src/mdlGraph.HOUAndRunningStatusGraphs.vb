' Builds and shows two modal ProEssentials line charts from logged device data. The first is an
' hourly odorant usage chart read from event log list entries. The second is a running status
' chart read from diagnostic records. Both routines take a bit mask in which each set bit adds a
' data set, and they hand out subset and axis indices in bit order, so the same counter sequence
' repeats when labels, data, axis labels and the multi-axis layout are filled. Each creates its
' own hidden frmPlot, fills point arrays while growing the point count, trims that count,
' configures each axis, then blocks in ShowDialog and disposes the form.
Partial Module mdlGraph
    ''' <summary>
    ''' Plots injection rate, accumulated flow and odorant injected (mask bits 1, 2 and 4) against
    ''' time, one point per hourly record found in the event log entries; with fewer than two points
    ''' nothing is shown.
    ''' </summary>
    Sub GenerateGraphHOU_4(ByRef gDataSets As Short)
        Dim i, j As Short, k As Integer
        Dim numAxes As Short
        Dim PointCount As Integer

        Dim frmG As New frmPlot
        ' Errors resume at the next statement, so a failing chart call or record read leaves that
        ' value unset and the routine carries on and shows whatever was built.
        On Error Resume Next
        Err.Clear()
        frmG.Hide()

        frmG.psgoGraph.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large
        With frmG.psgoGraph
            .PeString.MainTitle = "Odorant Usage (HOU)"
            ' The result of GetNumAxes becomes the subset count; when it is 1, the single set's
            ' name goes in the subtitle instead of a subset label.
            numAxes = GetNumAxes(gDataSets)
            .PeData.Subsets = numAxes
            ' Points starts at 1 so index 0 can be written; the loop below raises it by one for
            ' each stored point.
            .PeData.Points = 1
            .PeData.UsingYDataii = True
            .PeData.UsingXDataii = True
            .PeData.SubsetByPoint = False
            .PeConfigure.PrepareImages = True

            ' i is the next free subset index and each selected bit takes the next one, so mask 5
            ' puts Injection Rate at subset 0 and Odorant Injected at subset 1.
            i = 0
            If (gDataSets And 1) Then
                If numAxes = 1 Then
                    .PeString.SubTitle = "Injection Rate"
                Else
                    .PeString.SubsetLabels(i) = "Injection Rate"
                End If
                i = i + 1
            End If
            If (gDataSets And 2) Then
                If numAxes = 1 Then
                    .PeString.SubTitle = "Accum. Flow"
                Else
                    .PeString.SubsetLabels(i) = "Accum. Flow"
                End If
                i = i + 1
            End If
            If (gDataSets And 4) Then
                If numAxes = 1 Then
                    .PeString.SubTitle = "Odorant Injected"
                Else
                    .PeString.SubsetLabels(i) = "Odorant Injected"
                End If
            End If
        End With

        '' to save time we'll just take the bare minimal amount of info from the event log list box

        Dim DOU_data As mdlLogs.MM400IR_Details_DOU
        ' One structure is reused for every hour read, so after the loop it still holds the fields
        ' of the last read, including the unit strings used for the axis labels.
        DOU_data = New mdlLogs.MM400IR_Details_DOU
        Dim tagData As String
        Dim bMoreData As Boolean
        ' IRMin starts at the largest Double and IRMax at 0, so the first positive injection rate
        ' read replaces both.
        Dim IRMin As Double = Double.MaxValue, IRMax As Double = 0

        PointCount = 0
        ' Items are walked with a one-based counter and read at j - 1; each item's Tag string is
        ' what gets passed to the detail reader.
        For j = 1 To frmMain.lvEventLog.Items.Count
            tagData = frmMain.lvEventLog.Items(j - 1).Tag
            ' Every tag is probed for hours 0 to 23, but only tags starting with "Z" are read, and
            ' each hour for which GetZEOIRHOUDetails_from_modfile returns True yields one point.
            For k = 0 To 23 ' hours
                bMoreData = False
                If Left(tagData, 1) = "Z" Then
                    If GetZEOIRHOUDetails_from_modfile(tagData, k, DOU_data) Then
                        bMoreData = True
                    End If
                End If

                If Not bMoreData Then
                Else
                    ' The lowest and highest injection rate over all stored points feed the manual
                    ' IR axis range that is set after the loop.
                    If IRMin > DOU_data.ir Then
                        IRMin = DOU_data.ir
                    End If
                    If IRMax < DOU_data.ir Then
                        IRMax = DOU_data.ir
                    End If

                    ' Subset indices are rebuilt in the same bit order as the labels so each value
                    ' lands in its labelled series; all series share the record time, converted to
                    ' an OLE date number, as their X value.
                    i = 0
                    If (gDataSets And 1) Then
                        frmG.psgoGraph.PeData.Xii(i, PointCount) = DOU_data.timestamp.ToOADate
                        frmG.psgoGraph.PeData.Yii(i, PointCount) = DOU_data.ir
                        i = i + 1
                    End If
                    If (gDataSets And 2) Then
                        frmG.psgoGraph.PeData.Xii(i, PointCount) = DOU_data.timestamp.ToOADate
                        frmG.psgoGraph.PeData.Yii(i, PointCount) = DOU_data.totalFlow
                        i = i + 1
                    End If
                    If (gDataSets And 4) Then
                        frmG.psgoGraph.PeData.Xii(i, PointCount) = DOU_data.timestamp.ToOADate
                        frmG.psgoGraph.PeData.Yii(i, PointCount) = DOU_data.odorantInjected
                        i = i + 1
                    End If
                    PointCount = PointCount + 1
                    ' Raising Points by one keeps the next write at index PointCount inside the
                    ' chart's point range, which always leaves one spare point; for example, 3
                    ' stored points end with Points = 4.
                    frmG.psgoGraph.PeData.Points = frmG.psgoGraph.PeData.Points + 1
                End If
            Next k
        Next j

        ' With zero or one point no line can be drawn, so the hidden form is disposed and no
        ' dialog appears.
        If PointCount < 2 Then
            frmG.Dispose()
            Exit Sub
        End If
        ' Trims the spare trailing point so the chart holds exactly the stored points.
        frmG.psgoGraph.PeData.Points = PointCount

        ' The IR range is padded by 20% of its spread, and the spread is floored at 0.5 so a flat
        ' series still gets a visible band. Example: min 2.0 and max 2.2 give a spread of 0.2,
        ' raised to 0.5, so the axis runs from 1.9 to 2.3. Min 0.1 and max 5 give a spread of 4.9,
        ' so the low bound 0.1 - 0.98 is clamped to 0 and the high bound becomes 5.98.
        Dim Overage As Object = IRMax - IRMin
        If Overage < 0.5 Then Overage = 0.5
        ' we'll assume that IR will never go below 0? 
        IRMin = IRMin - (Overage * 0.2) ' give some room 
        IRMax = IRMax + (Overage * 0.2) ' give some room 
        If IRMin < 0 Then IRMin = 0 'don't let it go negative

        ' Axis settings apply to whichever axis WorkingAxis selects. Each block therefore selects
        ' its set's axis, sets the label from the units left in DOU_data, switches to a log scale,
        ' then returns to axis 0 so later settings default to the first axis.
        i = 0
        If (gDataSets And 1) Then
            frmG.psgoGraph.PeGrid.WorkingAxis = i
            frmG.psgoGraph.PeString.YAxisLabel = DOU_data.ir_units
            frmG.psgoGraph.PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Log
            ' Only the injection rate axis gets the manual min and max computed above; the other
            ' axes keep automatic ranges.
            frmG.psgoGraph.PeGrid.Configure.ManualScaleControlY = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax
            frmG.psgoGraph.PeGrid.Configure.ManualMinY = IRMin
            frmG.psgoGraph.PeGrid.Configure.ManualMaxY = IRMax
            frmG.psgoGraph.PeGrid.WorkingAxis = 0
            i = i + 1
        End If
        If (gDataSets And 2) Then
            frmG.psgoGraph.PeGrid.WorkingAxis = i
            frmG.psgoGraph.PeString.YAxisLabel = DOU_data.totalflow_units
            frmG.psgoGraph.PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Log
            frmG.psgoGraph.PeGrid.WorkingAxis = 0
            i = i + 1
        End If
        If (gDataSets And 4) Then
            frmG.psgoGraph.PeGrid.WorkingAxis = i
            frmG.psgoGraph.PeString.YAxisLabel = DOU_data.odorant_units
            frmG.psgoGraph.PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Log
            frmG.psgoGraph.PeGrid.WorkingAxis = 0
            i = i + 1
        End If

        ' MultiAxesSubsets assigns consecutive subsets to stacked axes, one subset each here,
        ' matching the one subset per selected bit; with one axis only the default axis needs its
        ' line style set.
        Select Case numAxes
            Case 1
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large

            Case 2
                'one axis for the IR data on multiaxes left, one on multiaxes right for the flow info
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                ' In the two-axis layout each axis holds one subset, with a thick separator
                ' between them; the second axis gets its own line style through WorkingAxis 1.
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(0) = 1
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(1) = 1
                frmG.psgoGraph.PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick ' 3
                frmG.psgoGraph.PeGrid.WorkingAxis = 1
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.WorkingAxis = 0
            Case 3
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(0) = 1
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(1) = 1
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(2) = 1
                frmG.psgoGraph.PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick ' 3
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                frmG.psgoGraph.PeGrid.WorkingAxis = 1
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis

                frmG.psgoGraph.PeGrid.WorkingAxis = 2
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                frmG.psgoGraph.PeGrid.WorkingAxis = 0
        End Select
        ' ShowDialog blocks until the user closes the chart, and only then is the form disposed.
        frmG.ShowDialog()
        frmG.Dispose()
    End Sub
    ''' <summary>
    ''' Plots three IR values labelled 60s, 15m and 1hr, plus flow signal percent, verometer level
    ''' and odorant temperature (mask bits 1, 2, 4 and 8), for every diagnostic record that can be
    ''' read.
    ''' </summary>
    Sub GenerateGraphRunningStatus(ByRef gDataSets As Short)
        Dim i, j As Short
        Dim numAxes As Short
        Dim PointCount As Integer
        Dim bIR_group As Boolean

        Dim frmG As New frmPlot
        On Error Resume Next
        Err.Clear()
        frmG.Hide()

        frmG.psgoGraph.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large
        With frmG.psgoGraph
            .PeString.MainTitle = "Running Status"
            numAxes = GetNumAxes(gDataSets)
            bIR_group = False
            ' Bit 1 gets three series instead of one, so two subsets are added beyond numAxes; if
            ' GetNumAxes returns 2 for mask 3, there are 4 subsets, with the IR series at 0 to 2
            ' and Flow Rate at 3.
            If (gDataSets And 1) Then
                .PeData.Subsets = numAxes + 2 ' room for the 3 groups in the IR graph
                bIR_group = True
            Else
                .PeData.Subsets = numAxes
            End If
            .PeData.Points = 1
            .PeData.UsingYDataii = True
            .PeData.UsingXDataii = True
            .PeData.SubsetByPoint = False
            .PeConfigure.PrepareImages = True

            ' The IR series are labelled even when numAxes is 1, while any other single set goes
            ' into the subtitle instead.
            i = 0 ' series 0-3 is for pump sig strenghts over time on the same axis
            If bIR_group Then
                .PeString.SubsetLabels(i) = "60s"
                i = i + 1
                .PeString.SubsetLabels(i) = "15m"
                i = i + 1
                .PeString.SubsetLabels(i) = "1hr"
                i = i + 1
            End If
            If (gDataSets And 2) Then
                If numAxes = 1 Then
                    .PeString.SubTitle = "Flow Rate"
                Else
                    .PeString.SubsetLabels(i) = "Flow Rate"
                End If
                i = i + 1
            End If
            If (gDataSets And 4) Then
                If numAxes = 1 Then
                    .PeString.SubTitle = "Verometer Lvl"
                Else
                    .PeString.SubsetLabels(i) = "Verometer Lvl"
                End If
                i = i + 1
            End If
            If (gDataSets And 8) Then
                If numAxes = 1 Then
                    .PeString.SubTitle = "Odorant Temp"
                Else
                    .PeString.SubsetLabels(i) = "Odorant Temp"
                End If
            End If
        End With

        ' Records are requested by index from 0 up to and including the returned count, and any
        ' index for which GetDiagnosticGraphData returns False is skipped without using a point.
        Dim max_count As Integer = GetDiagnosticCount()
        PointCount = 0
        Dim graph_row As mdlLogs.MM400Diagnostic_graph_data

        For i = 0 To max_count
            If Not GetDiagnosticGraphData(i, graph_row) Then
                Continue For
            End If

            ' j follows the same subset order as the labels: the three IR values first when bit 1
            ' is set, then each other selected set; every series uses the record time as an OLE
            ' date X value.
            j = 0 ' series 0-2 is for pump sig strenghts over time
            If bIR_group Then
                frmG.psgoGraph.PeData.Xii(j, PointCount) = graph_row.timestamp.ToOADate
                frmG.psgoGraph.PeData.Yii(j, PointCount) = graph_row.IR_60s
                j = j + 1
                frmG.psgoGraph.PeData.Xii(j, PointCount) = graph_row.timestamp.ToOADate
                frmG.psgoGraph.PeData.Yii(j, PointCount) = graph_row.IR_15m
                j = j + 1
                frmG.psgoGraph.PeData.Xii(j, PointCount) = graph_row.timestamp.ToOADate
                frmG.psgoGraph.PeData.Yii(j, PointCount) = graph_row.IR_1hr
                j = j + 1
            End If
            If (gDataSets And 2) Then
                frmG.psgoGraph.PeData.Xii(j, PointCount) = graph_row.timestamp.ToOADate
                frmG.psgoGraph.PeData.Yii(j, PointCount) = graph_row.flowSigPercent
                j = j + 1
            End If
            If (gDataSets And 4) Then
                frmG.psgoGraph.PeData.Xii(j, PointCount) = graph_row.timestamp.ToOADate
                frmG.psgoGraph.PeData.Yii(j, PointCount) = graph_row.verometerLevel
                j = j + 1
            End If
            If (gDataSets And 8) Then
                frmG.psgoGraph.PeData.Xii(j, PointCount) = graph_row.timestamp.ToOADate
                frmG.psgoGraph.PeData.Yii(j, PointCount) = graph_row.odorant_temperature
                j = j + 1
            End If
            PointCount = PointCount + 1
            ' As in the hourly chart, Points stays one ahead of the stored count so the next row's
            ' index is in range.
            frmG.psgoGraph.PeData.Points = frmG.psgoGraph.PeData.Points + 1
        Next
        ' With no rows, Points keeps its initial 1 and the dialog is still shown, unlike the
        ' hourly chart.
        If PointCount > 0 Then frmG.psgoGraph.PeData.Points = PointCount

        ' Axis labels come from graph_row as left by the last read, and flow and verometer share a
        ' "%" label; here i counts axes, not subsets, so the whole IR group takes a single axis.
        i = 0 ' series 0-2 is for pump sig strenghts over time
        If bIR_group Then
            frmG.psgoGraph.PeGrid.WorkingAxis = i
            frmG.psgoGraph.PeString.YAxisLabel = graph_row.ir_units
            frmG.psgoGraph.PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Log
            frmG.psgoGraph.PeGrid.WorkingAxis = 0
            i = i + 1
        End If
        If (gDataSets And 2) Then
            frmG.psgoGraph.PeGrid.WorkingAxis = i
            frmG.psgoGraph.PeString.YAxisLabel = "%"
            frmG.psgoGraph.PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Log
            frmG.psgoGraph.PeGrid.WorkingAxis = 0
            i = i + 1
        End If
        If (gDataSets And 4) Then
            frmG.psgoGraph.PeGrid.WorkingAxis = i
            frmG.psgoGraph.PeString.YAxisLabel = "%"
            frmG.psgoGraph.PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Log
            frmG.psgoGraph.PeGrid.WorkingAxis = 0
            i = i + 1
        End If
        If (gDataSets And 8) Then
            frmG.psgoGraph.PeGrid.WorkingAxis = i
            frmG.psgoGraph.PeString.YAxisLabel = graph_row.temp_units
            frmG.psgoGraph.PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Log
            frmG.psgoGraph.PeGrid.WorkingAxis = 0
            i = i + 1
        End If

        ' lastGroupSubs is how many subsets sit on the first axis: 3 when the IR group is present,
        ' otherwise 1. It sizes MultiAxesSubsets(0) in the two- and three-axis layouts.
        Dim lastGroupSubs
        lastGroupSubs = 1
        If bIR_group Then lastGroupSubs = 3

        ' Each case sets line plotting and point size for every axis index through WorkingAxis;
        ' when the IR group is present, extra axis indices are configured too.
        Select Case numAxes
            Case 1
                ' all vert axes on left side 
                ' both groups on the same grid
                frmG.psgoGraph.PeGrid.WorkingAxis = 0
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                If bIR_group Then
                    frmG.psgoGraph.PeGrid.WorkingAxis = 1
                    frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                    frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large

                    frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis

                    frmG.psgoGraph.PeGrid.WorkingAxis = 2
                    frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                    frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                End If
            ' Example for mask 3 with two axes: axis 0 holds the three IR subsets and axis 1 holds
            ' Flow Rate, separated by a thin line.
            Case 2
                ' one axis for the IR data on multiaxes left, one on multiaxes right for the flow info
                frmG.psgoGraph.PeGrid.WorkingAxis = 0
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line ' 1 axis on the left, all others on the right
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large

                frmG.psgoGraph.PeGrid.MultiAxesSubsets(0) = lastGroupSubs
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(1) = 1
                frmG.psgoGraph.PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thin ' 1
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis

                frmG.psgoGraph.PeGrid.WorkingAxis = 1
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.WorkingAxis = 0
                If bIR_group Then
                    frmG.psgoGraph.PeGrid.WorkingAxis = 2
                    frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                    frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                    frmG.psgoGraph.PeGrid.WorkingAxis = 3
                    frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                    frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                End If
            ' With three axes the first holds lastGroupSubs subsets and the other two hold one
            ' each, under a medium separator.
            Case 3 ' us 3 for 4 vector tests
                ' both groups on the same grid

                frmG.psgoGraph.PeGrid.WorkingAxis = 0
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large

                frmG.psgoGraph.PeGrid.MultiAxesSubsets(0) = lastGroupSubs
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(1) = 1
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(2) = 1

                frmG.psgoGraph.PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Medium '2

                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                frmG.psgoGraph.PeGrid.WorkingAxis = 1
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                frmG.psgoGraph.PeGrid.WorkingAxis = 2
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                If bIR_group Then
                    frmG.psgoGraph.PeGrid.WorkingAxis = 3
                    frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                    frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                    frmG.psgoGraph.PeGrid.WorkingAxis = 4
                    frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                    frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                End If
                frmG.psgoGraph.PeGrid.WorkingAxis = 0
            ' This layout hard-codes 3 subsets on axis 0, followed by three single-subset axes,
            ' and configures axis indices up to 5.
            Case 4
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large

                frmG.psgoGraph.PeGrid.MultiAxesSubsets(0) = 3 ' use 3 for the 4 vector diags
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(1) = 1
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(2) = 1
                frmG.psgoGraph.PeGrid.MultiAxesSubsets(3) = 1
                frmG.psgoGraph.PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick ' 3
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis
                frmG.psgoGraph.PeGrid.WorkingAxis = 1
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis

                frmG.psgoGraph.PeGrid.WorkingAxis = 2
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis

                frmG.psgoGraph.PeGrid.WorkingAxis = 3
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis

                frmG.psgoGraph.PeGrid.WorkingAxis = 4
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis

                frmG.psgoGraph.PeGrid.WorkingAxis = 5
                frmG.psgoGraph.PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                frmG.psgoGraph.PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                frmG.psgoGraph.PeGrid.Configure.ManualXAxisTicknLine = False ' no tick marks for this axis

                frmG.psgoGraph.PeGrid.WorkingAxis = 0
        End Select
        ' Blocks until the chart is closed, then disposes the form.
        frmG.ShowDialog()
        frmG.Dispose()
    End Sub
End Module
