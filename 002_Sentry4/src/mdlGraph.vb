' Builds and shows modal ProEssentials line charts of injection rate, accumulated flow and odorant
' injected, read from event-log entries whose tag starts with "Z". The two procedures differ only
' in their main title and in the detail reader they call for each entry. The gDataSets bit mask
' picks the series, and each set bit takes the next subset index in the fixed order rate, flow,
' odorant. That order is reused for labels, data and axis setup, so all three passes must stay in
' step. Each call builds its own frmPlot, shows it modally and disposes it, or disposes it unshown
' when fewer than two entries qualify.
Option Strict Off
Option Explicit On

Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums
Partial Module mdlGraph        ' various items relating to grpahing
    Public Const grphOdorantDOU As Short = 0
    Public Const grphOdorantHOU As Short = 1
    Public Const grphRunning As Short = 2
    Public Const grphTank As Short = 3
    Public Const grphPump As Short = 4
    Public Const grphVer As Short = 5

    ''' <summary>
    ''' Each flag is a distinct power of two, so flags combine with Or into one gDataSets mask and
    ''' are tested with And; under Option Strict Off a nonzero And result counts as True.
    ''' </summary>
    Public Const gdataSet1 As Short = 1
    Public Const gdataSet2 As Short = 2
    Public Const gdataSet3 As Short = 4
    Public Const gdataSet4 As Short = 8

    ''' <summary>
    ''' Charts the LOU details; gDataSets is only read here, so changes made through ByRef never
    ''' happen.
    ''' </summary>
    Public Sub GenerateGraphLOU_4(ByRef gDataSets As Short)    ' default graph of ir (4x)
        ' procedure to create ir graph
        Dim axIndex As Short        ' set of data represented... 0=ir, 1=flow, 2=odorant
        Dim zeoTotalN As Short      ' total number of ZEO items
        Dim ptCount As Integer      ' actual # of points
        Dim numAxes As Short        ' actual # of axes

        Dim GraphForm As New frmPlot
        ' From here on any failing statement, such as a detail read or a chart property set, is
        ' skipped and execution continues with the next line.
        On Error Resume Next

        Err.Clear()

        ' The form stays hidden while the chart is configured and is only shown by ShowDialog at
        ' the end.
        GraphForm.Hide()
        GraphForm.psgoGraph.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large
        ' Setup Main Titles

        With GraphForm.psgoGraph
            .PeString.MainTitle = "Odorant Usage (LOU)"

            ' One subset per selected series, so Subsets also bounds the first index of Xii and
            ' Yii.
            numAxes = GetNumAxes(gDataSets)
            .PeData.Subsets = numAxes   ' one data address for each subtype - 0=IR, 1=Odorant
            ' Points starts at 1 and grows by one after each accepted entry, so a write at index
            ' ptCount always lands while Points equals ptCount plus 1.
            .PeData.Points = 1          ' assume 1 point of data per address

            .PeData.UsingYDataii = True
            .PeData.UsingXDataii = True
            .PeData.SubsetByPoint = False
            .PeConfigure.PrepareImages = True

            axIndex = 0
            ' With a single series its name goes to the subtitle instead of a subset label; with
            ' several, each name goes to the subset index its series will use below.
            If (gDataSets And gdataSet1) Then
                If (numAxes = 1) Then
                    .PeString.SubTitle = "Injection Rate"
                Else
                    .PeString.SubsetLabels(axIndex) = "Injection Rate"
                End If
                axIndex = axIndex + 1
            End If
            If (gDataSets And gdataSet2) Then
                If (numAxes = 1) Then
                    .PeString.SubTitle = "Accum. Flow"
                Else
                    .PeString.SubsetLabels(axIndex) = "Accum. Flow"
                End If
                axIndex = axIndex + 1
            End If
            If (gDataSets And gdataSet3) Then
                If (numAxes = 1) Then
                    .PeString.SubTitle = "Odorant Injected"
                Else
                    .PeString.SubsetLabels(axIndex) = "Odorant Injected"
                End If
            End If

            'Description:  Collect the data
            Dim DataInfo As MM400IR_Details_DOU = Nothing
            Dim tempTag As String
            Dim retVal As Boolean
            ' Starting at Double.MaxValue makes the first accepted rate become the minimum;
            ' starting the maximum at 0 means it never drops below zero.
            Dim yUnits As Double = Double.MaxValue
            Dim yUnitsMax As Double = 0
            ptCount = 0
            For zeoTotalN = 1 To frmMain.lvEventLog.Items.Count
                ' Items are zero-based, hence the minus one on the one-based loop counter.
                tempTag = CStr(frmMain.lvEventLog.Items.Item(zeoTotalN - 1).Tag)
                retVal = False
                ' Only tags starting with "Z" are parsed; all other entries, and entries whose
                ' detail read returns False, are skipped without adding a point.
                If Left(tempTag, 1) = "Z" Then
                    If GetZEOIRLouDetails_from_modfile(tempTag, DataInfo) Then retVal = True
                End If
                If Not retVal Then GoTo Nextzeo        ' not used for this particular situation
                ' record min and max of the rate so that the y values can be scaled
                If yUnits > DataInfo.ir Then yUnits = DataInfo.ir
                If yUnitsMax < DataInfo.ir Then yUnitsMax = DataInfo.ir

                'Setup Sample Data
                axIndex = 0
                If (gDataSets And gdataSet1) Then      ' rate
                    ' Every selected series gets the same X value, the entry time as an OLE
                    ' Automation date, so all subsets share one time axis.
                    .PeData.Xii(axIndex, ptCount) = DataInfo.timestamp.ToOADate
                    .PeData.Yii(axIndex, ptCount) = DataInfo.ir
                    axIndex = axIndex + 1
                End If
                If (gDataSets And gdataSet2) Then      ' accum flow
                    .PeData.Xii(axIndex, ptCount) = DataInfo.timestamp.ToOADate
                    .PeData.Yii(axIndex, ptCount) = DataInfo.totalFlow
                    axIndex = axIndex + 1
                End If
                If (gDataSets And gdataSet3) Then      ' odorant
                    .PeData.Xii(axIndex, ptCount) = DataInfo.timestamp.ToOADate
                    .PeData.Yii(axIndex, ptCount) = DataInfo.odorantInjected
                    axIndex = axIndex + 1
                End If
                ptCount = ptCount + 1
                ' Keeps one spare slot ahead of the next write; the extra slot is trimmed once the
                ' loop ends.
                .PeData.Points += 1
Nextzeo:
            Next zeoTotalN
            ' Fewer than two accepted entries cannot draw a line, so the form is disposed without
            ' ever being shown.
            If ptCount < 2 Then GraphForm.Dispose() : Exit Sub      ' nothing to plot
            ' Drops the spare trailing slot so the point count matches the entries written.
            .PeData.Points = ptCount

            ' adjust the minunits and maxUnits
            Dim diffUnits
            diffUnits = yUnitsMax - yUnits
            ' The spread is at least 0.5 and 20% of it is added on each side; for a rate range of
            ' 2.0 to 3.0 the axis runs 1.8 to 3.2, and for a flat 1.0 it runs 0.9 to 1.1.
            If diffUnits < 0.5 Then diffUnits = 0.5
            yUnits = yUnits - (diffUnits * 0.2)
            yUnitsMax = yUnitsMax + (diffUnits * 0.2)
            ' The lower bound is clamped at zero; a range of 0.05 to 0.3 widens to a spread of
            ' 0.5, giving -0.05, clamped to 0, up to 0.4.
            If yUnits < 0 Then yUnits = 0
            'Setup Axis Labels

            axIndex = 0
            If (gDataSets And gdataSet1) Then      ' rate
                ' WorkingAxis picks the axis that the following axis settings apply to, and it is
                ' set back to 0 each time so later settings start from the first axis.
                .PeGrid.WorkingAxis = axIndex
                ' Units come from the DataInfo left by the last pass of the loop, so all entries
                ' are assumed to share one unit.
                .PeString.YAxisLabel = DataInfo.ir_units ' "L/min"
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                ' Only the rate axis uses the fixed min and max worked out above; the flow and
                ' odorant axes scale themselves.
                .PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
                .PeGrid.Configure.ManualMinY = yUnits
                .PeGrid.Configure.ManualMaxY = yUnitsMax
                .PeGrid.WorkingAxis = 0
                axIndex = axIndex + 1
            End If
            If (gDataSets And gdataSet2) Then      ' accum flow
                ' axIndex counts only the selected series, so flow takes axis 0 when rate is not
                ' selected.
                .PeGrid.WorkingAxis = axIndex
                .PeString.YAxisLabel = DataInfo.totalflow_units
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axIndex = axIndex + 1
            End If
            If (gDataSets And gdataSet3) Then      ' odorant
                .PeGrid.WorkingAxis = axIndex
                .PeString.YAxisLabel = DataInfo.odorant_units
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axIndex = axIndex + 1
            End If

            'Plot GRAPH

            Select Case numAxes
                Case 1
                    ' A single series uses the default single axis, so no multi-axis setup is
                    ' needed.
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                Case 2
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    ' One subset per axis stacks each series on its own Y axis, divided by thick
                    ' separators.
                    .PeGrid.MultiAxesSubsets(0) = 1
                    .PeGrid.MultiAxesSubsets(1) = 1
                    .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                    ' Line method and point size are repeated with WorkingAxis on each extra axis
                    ' so every stacked axis draws the same style.
                    .PeGrid.WorkingAxis = 1
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    .PeGrid.WorkingAxis = 0
                Case 3
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    .PeGrid.MultiAxesSubsets(0) = 1
                    .PeGrid.MultiAxesSubsets(1) = 1
                    .PeGrid.MultiAxesSubsets(2) = 1
                    .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                    ' The same flag is set on every axis of the three-axis layout.
                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 1
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 2
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 0
            End Select
        End With
        ' ShowDialog blocks until the user closes the chart, after which the form is released.
        GraphForm.ShowDialog()
        GraphForm.Dispose()
    End Sub
    ''' <summary>
    ''' Same steps as GenerateGraphLOU_4, differing only in the main title and the detail reader
    ''' called for each entry.
    ''' </summary>
    Public Sub GenerateGraphDOU_4(ByRef gDataSets As Short)    ' default graph of ir (4x)
        ' procedure to create odorant usage graph
        Dim axIndex As Short        ' set of data represented... 0=ir, 1=flow, 2=odorant
        Dim zeoTotalN As Short      ' total number of ZEO items
        Dim ptCount As Integer      ' actual # of points
        Dim numAxes As Short        ' actual # of axes

        Dim GraphForm As New frmPlot
        On Error Resume Next

        Err.Clear()

        GraphForm.Hide()
        GraphForm.psgoGraph.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large
        ' Setup Main Titles

        With GraphForm.psgoGraph
            .PeString.MainTitle = "Odorant Usage (DOU)"

            numAxes = GetNumAxes(gDataSets)
            .PeData.Subsets = numAxes   ' one data address for each subtype - 0=IR, 1=Odorant
            ' Starts one point ahead, as in the LOU chart, so each write at index ptCount stays
            ' within Points.
            .PeData.Points = 1          ' assume 1 point of data per address

            .PeData.UsingYDataii = True
            .PeData.UsingXDataii = True
            .PeData.SubsetByPoint = False
            .PeConfigure.PrepareImages = True

            axIndex = 0
            ' Subset labels follow the same bit order as the data and axis passes, so adding a
            ' series means adding it at the same place in all three.
            If (gDataSets And gdataSet1) Then
                If (numAxes = 1) Then
                    .PeString.SubTitle = "Injection Rate"
                Else
                    .PeString.SubsetLabels(axIndex) = "Injection Rate"
                End If
                axIndex = axIndex + 1
            End If
            If (gDataSets And gdataSet2) Then
                If (numAxes = 1) Then
                    .PeString.SubTitle = "Accum. Flow"
                Else
                    .PeString.SubsetLabels(axIndex) = "Accum. Flow"
                End If
                axIndex = axIndex + 1
            End If
            If (gDataSets And gdataSet3) Then
                If (numAxes = 1) Then
                    .PeString.SubTitle = "Odorant Injected"
                Else
                    .PeString.SubsetLabels(axIndex) = "Odorant Injected"
                End If
            End If

            'Description:  Collect the data
            Dim DataInfo As MM400IR_Details_DOU = Nothing
            Dim tempTag As String
            Dim retVal As Boolean
            ' Opposite extremes so the first accepted rate sets the minimum and only positive
            ' rates raise the maximum.
            Dim yUnits As Double = Double.MaxValue
            Dim yUnitsMax As Double = 0
            ptCount = 0
            For zeoTotalN = 1 To frmMain.lvEventLog.Items.Count
                tempTag = CStr(frmMain.lvEventLog.Items.Item(zeoTotalN - 1).Tag)
                retVal = False
                If Left(tempTag, 1) = "Z" Then
                    ' This reader fills DataInfo for the DOU chart; a False return leaves the
                    ' entry out of the chart.
                    If GetZEOIRDetails_from_modfile(tempTag, DataInfo) Then retVal = True
                End If
                If Not retVal Then GoTo Nextzeo        ' not used for this particular situation
                ' record min and max of the rate so that the y values can be scaled
                If yUnits > DataInfo.ir Then yUnits = DataInfo.ir
                If yUnitsMax < DataInfo.ir Then yUnitsMax = DataInfo.ir

                'Setup Sample Data
                axIndex = 0
                If (gDataSets And gdataSet1) Then      ' rate
                    ' X is the entry time as an OLE Automation date and is repeated for each
                    ' selected subset at the same point index.
                    .PeData.Xii(axIndex, ptCount) = DataInfo.timestamp.ToOADate
                    .PeData.Yii(axIndex, ptCount) = DataInfo.ir
                    axIndex = axIndex + 1
                End If
                If (gDataSets And gdataSet2) Then      ' accum flow
                    .PeData.Xii(axIndex, ptCount) = DataInfo.timestamp.ToOADate
                    .PeData.Yii(axIndex, ptCount) = DataInfo.totalFlow
                    axIndex = axIndex + 1
                End If
                If (gDataSets And gdataSet3) Then      ' odorant
                    .PeData.Xii(axIndex, ptCount) = DataInfo.timestamp.ToOADate
                    .PeData.Yii(axIndex, ptCount) = DataInfo.odorantInjected
                    axIndex = axIndex + 1
                End If
                ptCount = ptCount + 1
                .PeData.Points += 1
Nextzeo:
            Next zeoTotalN
            ' Fewer than two points means no line to draw, so nothing is shown.
            If ptCount < 2 Then GraphForm.Dispose() : Exit Sub      ' nothing to plot
            .PeData.Points = ptCount

            ' adjust the minunits and maxUnits
            Dim diffUnits
            diffUnits = yUnitsMax - yUnits
            ' The 0.5 floor keeps a flat rate run from giving an axis of zero height.
            If diffUnits < 0.5 Then diffUnits = 0.5
            yUnits = yUnits - (diffUnits * 0.2)
            yUnitsMax = yUnitsMax + (diffUnits * 0.2)
            ' Clamped so the widened lower margin never pushes the rate axis below zero.
            If yUnits < 0 Then yUnits = 0
            'Setup Axis Labels

            axIndex = 0
            If (gDataSets And gdataSet1) Then      ' rate
                .PeGrid.WorkingAxis = axIndex
                .PeString.YAxisLabel = DataInfo.ir_units ' "L/min"
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                ' Manual min and max are set only on the rate axis; other axes keep automatic
                ' scaling.
                .PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
                .PeGrid.Configure.ManualMinY = yUnits
                .PeGrid.Configure.ManualMaxY = yUnitsMax
                .PeGrid.WorkingAxis = 0
                axIndex = axIndex + 1
            End If
            If (gDataSets And gdataSet2) Then      ' accum flow
                .PeGrid.WorkingAxis = axIndex
                ' Unit labels are taken from the last DataInfo filled by the loop.
                .PeString.YAxisLabel = DataInfo.totalflow_units
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axIndex = axIndex + 1
            End If
            If (gDataSets And gdataSet3) Then      ' odorant
                .PeGrid.WorkingAxis = axIndex
                .PeString.YAxisLabel = DataInfo.odorant_units
                .PeGrid.Configure.YAxisScaleControl = ScaleControl.Normal
                .PeGrid.WorkingAxis = 0
                axIndex = axIndex + 1
            End If

            'Plot GRAPH

            Select Case numAxes
                Case 1
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                Case 2
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    ' One subset on each axis gives two stacked Y axes that share the time axis.
                    .PeGrid.MultiAxesSubsets(0) = 1
                    .PeGrid.MultiAxesSubsets(1) = 1
                    .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                    .PeGrid.WorkingAxis = 1
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    .PeGrid.WorkingAxis = 0
                Case 3
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    .PeGrid.MultiAxesSubsets(0) = 1
                    .PeGrid.MultiAxesSubsets(1) = 1
                    .PeGrid.MultiAxesSubsets(2) = 1
                    .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                    ' The same flag is set on each of the three axes in turn.
                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 1
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 2
                    .PePlot.Method = SGraphPlottingMethod.Line
                    .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                    .PeGrid.Configure.ManualXAxisTicknLine = False
                    .PeGrid.WorkingAxis = 0
            End Select
        End With
        ' Modal display; the form is disposed once the user closes it.
        GraphForm.ShowDialog()
        GraphForm.Dispose()
    End Sub
End Module
