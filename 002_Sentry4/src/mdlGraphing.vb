' Builds and shows modal ProEssentials line charts of logged diagnostic records: one chart for
' tank readings and one for pump readings. Each routine takes a bit mask whose set bits pick the
' series to plot. Every set bit, in ascending bit order, takes the next subset and axis index, so
' the label, data and axis-setup passes must all walk the bits in the same order. Data comes from
' GetDiagnosticCount and GetDiagnosticGraphData and is written into the chart's X/Y arrays.
' Per-axis labels and the multi-axis layout are then applied before the form is shown modally and
' disposed.
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks.Vs
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Module mdlGraph
#Region "Tank Status"
    ''' <summary>
    ''' Bits 1, 2 and 4 of gDataSets select inlet pressure, tank level and odorant temperature. The
    ''' mask is only read here, even though it is passed ByRef. For example, mask 6 plots tank level
    ''' on axis 0 and odorant temperature on axis 1, while mask 7 stacks all three on axes 0 to 2.
    ''' </summary>
    Public Sub GenerateGraphTankStatus(ByRef gDataSets As Short)
        Dim i As Short
        Dim NumDiagnostics As Integer
        Dim NumAxes As Short
        Dim axis As Short
        Dim n As Integer

        Dim frm As New Sentry4.frmPlot
        Dim tmp As mdlLogs.MM400Diagnostic_graph_data

        ' With On Error Resume Next, any failing chart call or data fetch is skipped and the
        ' routine carries on. A bad record or property therefore leaves that setting unchanged
        ' instead of aborting the chart.
        On Error Resume Next
        Err.Clear()
        ' The form stays hidden while the chart is configured and only appears at the modal
        ' ShowDialog call below.
        frm.Hide()
        frm.psgoGraph.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large

        With frm.psgoGraph
            .PeString.MainTitle = "Tank Status"

            'displays subtitles if one axis or legends if 2 axis
            NumAxes = GetNumAxes(gDataSets)

            ' There is one subset per selected series. The point count starts at 1 so that index 0
            ' exists before the first write, and it grows inside the load loop.
            .PeData.Subsets = NumAxes
            .PeData.Points = 1
            ' The Xii/Yii double-precision arrays let each point carry its own X value, here a
            ' timestamp, rather than using evenly spaced points.
            .PeData.UsingYDataii = True
            .PeData.UsingXDataii = True
            .PeData.SubsetByPoint = False

            'make sure context menu is visible
            .PeConfigure.PrepareImages = True

            ' axis is reused as a running subset index. It restarts at 0 before each pass over the
            ' bits, so a given series always lands on the same index in the label, data and
            ' axis-setup passes.
            axis = 0
            If (gDataSets And 1) Then
                ' With a single series the name goes into the subtitle. With several series, each
                ' gets a legend label at its subset index.
                If NumAxes = 1 Then
                    .PeString.SubTitle = "Inlet Pressure"
                Else
                    .PeString.SubsetLabels.Item(axis) = "Inlet Pressure"
                End If
                axis = axis + 1
            End If
            If (gDataSets And 2) Then
                If NumAxes = 1 Then
                    .PeString.SubTitle = "Tank Level"
                Else
                    .PeString.SubsetLabels.Item(axis) = "Tank Level"
                End If
                axis = axis + 1
            End If
            If (gDataSets And 4) Then
                If NumAxes = 1 Then
                    .PeString.SubTitle = "Odorant Temp"
                Else
                    .PeString.SubsetLabels.Item(axis) = "Odorant Temp"
                End If
                axis = axis + 1
            End If

            'Load all the data into the graph
            NumDiagnostics = GetDiagnosticCount()
            n = 0
            ' The loop runs from 0 to the count inclusive. Records for which
            ' GetDiagnosticGraphData returns False are skipped without advancing n, so accepted
            ' points are packed with no gaps.
            For i = 0 To NumDiagnostics
                If Not GetDiagnosticGraphData(i, tmp) Then
                    Continue For
                End If

                axis = 0
                If (gDataSets And 1) Then
                    ' ToOADate turns the timestamp into a double count of days, so X values are
                    ' ordered by record time.
                    .PeData.Xii(axis, n) = tmp.timestamp.ToOADate
                    .PeData.Yii(axis, n) = tmp.inletPressure
                    axis = axis + 1
                End If
                If gDataSets And 2 Then
                    .PeData.Xii(axis, n) = tmp.timestamp.ToOADate
                    .PeData.Yii(axis, n) = tmp.tankLevel
                    axis = axis + 1
                End If
                If (gDataSets And 4) Then
                    .PeData.Xii(axis, n) = tmp.timestamp.ToOADate
                    .PeData.Yii(axis, n) = tmp.odorant_temperature
                    axis = axis + 1
                End If
                n = n + 1
                ' Points grows by one per accepted record, which keeps it one ahead of n so index
                ' n is already allocated before the next write. For example, after three records n
                ' is 3 and Points is 4.
                .PeData.Points = .PeData.Points + 1
            Next i
            ' Trimming to n drops the spare trailing point. When no record was accepted, Points
            ' stays at 1.
            If n > 0 Then .PeData.Points = n

            ' Per-axis settings such as the Y label and scale control apply to the current
            ' WorkingAxis. Each block therefore selects its axis, sets them, then returns to axis
            ' 0.
            axis = 0
            If gDataSets And 1 Then
                .PeGrid.WorkingAxis = axis
                ' Unit labels come from tmp as the last loop iteration left it, so they reflect
                ' the final diagnostic fetched rather than any earlier one.
                .PeString.YAxisLabel = tmp.pressure_units
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axis = axis + 1
            End If
            If (gDataSets And 2) Then
                .PeGrid.WorkingAxis = axis
                .PeString.YAxisLabel = "%"
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axis = axis + 1
            End If
            If (gDataSets And 4) Then
                .PeGrid.WorkingAxis = axis
                .PeString.YAxisLabel = tmp.temp_units
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axis = axis + 1
            End If

            'force all the axes to be the same
            Select Case NumAxes
                ' A single axis only needs line plotting with large points; no multi-axis split is
                ' configured.
                Case 1
                    .PeGrid.WorkingAxis = 0
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                Case 2
                    'coming from 1 axis with a single separator
                    .PeGrid.WorkingAxis = 0
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    ' Assigning one subset to each axis stacks the series in separate bands that
                    ' share the time axis. The separator width grows with the axis count: Thin
                    ' here, Medium for three.
                    .PeGrid.MultiAxesSubsets(0) = 1
                    .PeGrid.MultiAxesSubsets(1) = 1
                    .PeGrid.Option.MultiAxesSeparators = MultiAxesSeparators.Thin

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    ' Plot method and point size are set per working axis, so each axis is
                    ' selected in turn and axis 0 is restored at the end.
                    .PeGrid.WorkingAxis = 1
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.WorkingAxis = 0
                Case 3
                    .PeGrid.WorkingAxis = 0
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.MultiAxesSubsets(0) = 1
                    .PeGrid.MultiAxesSubsets(1) = 1
                    .PeGrid.MultiAxesSubsets(2) = 1
                    .PeGrid.Option.MultiAxesSeparators = MultiAxesSeparators.Medium

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 1
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 2
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 0
            End Select

        End With

        'Plot the data
        frm.ShowDialog()
        ' ShowDialog blocks until the user closes the plot, and the form is then disposed rather
        ' than reused.
        frm.Dispose()
    End Sub
#End Region


#Region "Pump Status"
    ''' <summary>
    ''' Follows the same flow as the tank chart but with four bits: 1 is ACC, 2 is pump capacity, 4
    ''' is pump flow and 8 is verometer level. For example, mask 9 plots ACC on axis 0 and verometer
    ''' level on axis 1.
    ''' </summary>
    Public Sub GenerateGraphPumpStatus(ByRef gDataSets As Short)
        Dim i As Short
        Dim NumDiagnostics As Integer
        Dim NumAxes As Short
        Dim axis As Short
        Dim n As Integer

        Dim frm As New Sentry4.frmPlot
        Dim tmp As mdlLogs.MM400Diagnostic_graph_data

        ' Errors are suppressed here too, so a failed fetch or property set is silently passed
        ' over.
        On Error Resume Next
        Err.Clear()
        frm.Hide()
        frm.psgoGraph.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large

        With frm.psgoGraph
            .PeString.MainTitle = "Pump Status"

            'displays subtitles if one axis or legends if 2 axis
            NumAxes = GetNumAxes(gDataSets)

            .PeData.Subsets = NumAxes
            .PeData.Points = 1
            .PeData.UsingYDataii = True
            .PeData.UsingXDataii = True
            .PeData.SubsetByPoint = False

            'make sure context menu is visible
            .PeConfigure.PrepareImages = True

            axis = 0
            If (gDataSets And 1) Then
                If NumAxes = 1 Then
                    .PeString.SubTitle = "ACC"
                Else
                    .PeString.SubsetLabels.Item(axis) = "ACC"
                End If
                axis = axis + 1
            End If
            If (gDataSets And 2) Then
                If NumAxes = 1 Then
                    .PeString.SubTitle = "Pump Cap"
                Else
                    .PeString.SubsetLabels.Item(axis) = "Pump Cap"
                End If
                axis = axis + 1
            End If
            If (gDataSets And 4) Then
                If NumAxes = 1 Then
                    .PeString.SubTitle = "Pump Flow"
                Else
                    .PeString.SubsetLabels.Item(axis) = "Pump Flow"
                End If
                axis = axis + 1
            End If
            If (gDataSets And 8) Then
                If NumAxes = 1 Then
                    .PeString.SubTitle = "Verometer Lvl"
                Else
                    .PeString.SubsetLabels.Item(axis) = "Verometer Lvl"
                End If
                axis = axis + 1
            End If

            'Load all the data into the graph
            NumDiagnostics = GetDiagnosticCount()
            n = 0
            ' The inclusive upper bound and skipped records behave as in the tank chart: n only
            ' counts records actually written to the arrays.
            For i = 0 To NumDiagnostics
                If Not GetDiagnosticGraphData(i, tmp) Then
                    Continue For
                End If

                axis = 0
                If (gDataSets And 1) Then
                    .PeData.Xii(axis, n) = tmp.timestamp.ToOADate
                    .PeData.Yii(axis, n) = tmp.acc_ma
                    axis = axis + 1
                End If
                If gDataSets And 2 Then
                    .PeData.Xii(axis, n) = tmp.timestamp.ToOADate
                    .PeData.Yii(axis, n) = tmp.PumpCapacity
                    axis = axis + 1
                End If
                If (gDataSets And 4) Then
                    .PeData.Xii(axis, n) = tmp.timestamp.ToOADate
                    .PeData.Yii(axis, n) = tmp.PumpFlow
                    axis = axis + 1
                End If
                If (gDataSets And 8) Then
                    .PeData.Xii(axis, n) = tmp.timestamp.ToOADate
                    .PeData.Yii(axis, n) = tmp.verometerLevel
                    axis = axis + 1
                End If
                n = n + 1
                ' Points stays one ahead of n while loading and is trimmed to n after the loop.
                .PeData.Points = .PeData.Points + 1
            Next i
            If n > 0 Then .PeData.Points = n

            axis = 0
            If gDataSets And 1 Then
                .PeGrid.WorkingAxis = axis
                ' ACC is labelled in ma and both capacity and verometer level in %. Flow uses the
                ' unit string left in tmp by the last fetched record.
                .PeString.YAxisLabel = "ma"
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axis = axis + 1
            End If
            If gDataSets And 2 Then
                .PeGrid.WorkingAxis = axis
                .PeString.YAxisLabel = "%"
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axis = axis + 1
            End If
            If (gDataSets And 4) Then
                .PeGrid.WorkingAxis = axis
                .PeString.YAxisLabel = tmp.pump_units
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axis = axis + 1
            End If
            If gDataSets And 8 Then
                .PeGrid.WorkingAxis = axis
                .PeString.YAxisLabel = "%"
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axis = axis + 1
            End If


            'force all the axes to be the same (4 axes)
            Select Case NumAxes
                ' Each case matches an axis count from one to four. The separator is Thin, Medium
                ' or Thick for two, three or four stacked axes.
                Case 1
                    .PeGrid.WorkingAxis = 0
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                Case 2
                    'coming from 1 axis with a single separator
                    .PeGrid.WorkingAxis = 0
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.MultiAxesSubsets(0) = 1
                    .PeGrid.MultiAxesSubsets(1) = 1
                    .PeGrid.Option.MultiAxesSeparators = MultiAxesSeparators.Thin

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 1
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.WorkingAxis = 0
                Case 3
                    .PeGrid.WorkingAxis = 0
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.MultiAxesSubsets(0) = 1
                    .PeGrid.MultiAxesSubsets(1) = 1
                    .PeGrid.MultiAxesSubsets(2) = 1
                    .PeGrid.Option.MultiAxesSeparators = MultiAxesSeparators.Medium

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 1
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 2
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 0
                Case 4
                    .PeGrid.WorkingAxis = 0
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    ' Four subsets, one per axis, give four stacked bands when every pump series
                    ' is selected.
                    .PeGrid.MultiAxesSubsets(0) = 1
                    .PeGrid.MultiAxesSubsets(1) = 1
                    .PeGrid.MultiAxesSubsets(2) = 1
                    .PeGrid.MultiAxesSubsets(3) = 1
                    .PeGrid.Option.MultiAxesSeparators = MultiAxesSeparators.Thick

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 1
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 2
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 3
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = PointSize.Large

                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 0
            End Select

        End With

        'Plot the data
        frm.ShowDialog()
        ' The modal dialog returns only once closed, after which the form's resources are
        ' released.
        frm.Dispose()
    End Sub

#End Region
End Module
