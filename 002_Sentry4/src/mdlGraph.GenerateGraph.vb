' Builds a ProEssentials chart from the loaded data file and shows it in a new frmPlot, with GType
' choosing the chart. Types 0 and 1 plot odorant usage from the records whose addresses are stored
' in the Tags of frmMain.lvEventLog's items; types 2 to 5 plot running, tank, pump or verometer
' status from a ring of 16-byte records described by a header in the file. The shared state read
' here is curFileType, curFilename, curTempFilename and curDOULen. Each branch reads unit type and
' mode through header helpers, decodes each record's bytes with Asc and Mid into one point per
' record or entry, then labels axes and sets plotting methods. Errors are caught by On Error
' Resume Next and Err.Number checks; every failure closes the file, restores the cursor and exits
' before the form is shown.
Imports MM_N400

Partial Module mdlGraph

    ''' <summary>
    ''' GType 0 and 1 chart odorant usage, 2 running status, 3 tank status, 4 pump performance and 5
    ''' verometer performance; any other value matches no case and shows a form with only its font
    ''' set. gDataSets is a bit mask of the series to plot: bits 1, 2 and 4 in cases 0 and 1, and
    ''' bits 1, 2, 4 and 8 in the others. Both parameters are ByRef, but the body only reads them.
    ''' </summary>
    Public Sub GenerateGraph(ByRef GType As Short, ByRef gDataSets As Short)
        Dim InjRate, FlowAmt As Double
        Dim AFType As Short
        ' Factor1 scales the odorant counts and Factor2 the flow counts decoded from log records.
        ' Both stay 0 when AFType matches none of the cases below, and then every decoded amount
        ' is 0.
        Dim Factor1, Factor2 As Double
        ' Inc and NumEvents tell how a "D" record splits into interval entries for GType 1; both
        ' come from curDOULen. In cases 2 to 5, NumEvents is reused for the record index read from
        ' the buffer header.
        Dim Inc As Short
        Dim CurAddr As Integer
        Dim NumEvents As Short
        Dim NumEvents2 As Integer
        Dim NumAxes As Short
        Dim CHours As Double
        Dim PCount As Integer
        Dim tempstring, DataRateStr, tempTS, LoInjStr, HiInjStr As String
        Dim LoInj, HiInj As Double
        ' DSchanged is the index of the next ring record to read in cases 2 to 5; it wraps to 0
        ' when it reaches the ring length held in NumEvents2.
        Dim DSchanged As Short
        Dim tempsng As Single
        Dim ItemCnt, AFMode, ECount As Short
        Dim LogFilename As String
        Dim OdorantAmt As Double
        Dim VL1 As Double
        ' IsNew records whether the current record or entry stored at least one value, which
        ' decides whether PCount and Points move on. In cases 2 to 5 the same flag ends the search
        ' for the buffer start. BufFull is set from bit &H80 of the header's first byte.
        Dim IsNew, BufFull As Boolean
        Dim TempStamp As DateTime
        ' LoData and HiData keep the lowest and highest stored injection rate. Only index 0 is
        ' ever written or read, because the rate series, when chosen, is always subset 0.
        Dim LoData(3), HiData(3) As Double

        ' AFile is the running subset index as each record's series are filled. In cases 2 to 5 it
        ' is also the step counter of the buffer-start search. FileNum is the handle from FreeFile
        ' for the binary reads.
        Dim AFile, FileNum As Short
        ' A new frmPlot instance is configured while hidden and shown modally only at the very
        ' end. Each early Exit Sub leaves without showing it.
        Dim PlotForm As New frmPlot

        ' Both strings are reused as timestamp text. tempTS holds the raw or parsed record stamp;
        ' in cases 2 to 5, DataRateStr holds the parsed stamp being compared or plotted.
        DataRateStr = ""
        tempTS = ""

        ' Under On Error Resume Next, a runtime error such as a failed FileOpen, or Asc on an
        ' empty Mid result, continues at the next statement and leaves its code in Err. The
        ' Err.Number checks below are the only place such failures are caught. Clearing Err here
        ' makes those checks report only errors raised after this point.
        On Error Resume Next
        Err.Clear()

        ' The form stays off screen while its chart is set up; nothing is drawn until ShowDialog.
        PlotForm.Hide()

        ' The font size is set before the cases branch, so it applies to every chart type.
        PlotForm.psgoGraph.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Large

        Select Case GType

            ' GType 0 plots one point per record at the record's own timestamp. GType 1 splits
            ' each record into its interval entries and plots one point per entry, at times
            ' computed back from the record's stamp.
            Case 0, 1
                ' For file types 1, 2 and 10 the log data come from curTempFilename; every other
                ' type uses curFilename. The same LogFilename goes to every header helper and is
                ' the file opened for the records.
                If (curFileType = 2) Or (curFileType = 1) Or (curFileType = 10) Then
                    LogFilename = curTempFilename
                Else
                    LogFilename = curFilename
                End If

                ' An empty event list ends the call with no message and no form, since the list
                ' items' Tags are the only source of record addresses.
                If frmMain.lvEventLog.Items.Count = 0 Then Exit Sub

                ' The window caption is the same for both odorant views; the chart's main title
                ' below tells them apart.
                PlotForm.Text = "Odorant Usage"
                ' The section number passed to ExtractUnitType, ExtractUnitMode, ExtractLoLimit
                ' and ExtractHiLimit follows one mapping. It is 5 for file types 2, 5 and 8, 11
                ' for 10, 11 and 12, and 4 for every other type. Changing it in only one place
                ' would read type, mode and limits from different sections.
                If (curFileType = 2) Or (curFileType = 5) Or (curFileType = 8) Then
                    AFType = ExtractUnitType(LogFilename, 5)
                ElseIf (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    AFType = ExtractUnitType(LogFilename, 11)
                Else
                    AFType = ExtractUnitType(LogFilename, 4)
                End If
                ' A unit type of 0, like a mode of 0 below, ends the call silently. AFType and
                ' AFMode drive the scale factors, titles, rate formulas and axis labels that
                ' follow.
                If AFType = 0 Then Exit Sub
                If (curFileType = 2) Or (curFileType = 5) Or (curFileType = 8) Then
                    AFMode = ExtractUnitMode(LogFilename, 5)
                ElseIf (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    AFMode = ExtractUnitMode(LogFilename, 11)
                Else
                    AFMode = ExtractUnitMode(LogFilename, 4)
                End If
                If AFMode = 0 Then Exit Sub

                ' Only these file types take Inc and NumEvents from curDOULen. For other types
                ' both stay 0, so the GType 1 loop over a "D" record's entries runs from 0 to -1
                ' and stores nothing.
                If (curFileType = 2) Or (curFileType = 5) Or (curFileType = 8) Or (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    ' Each accepted length satisfies curDOULen - 2 = 19 + 9 × NumEvents, the
                    ' number of bytes read for a "D" record. For example, 237 gives 235 = 19 + 216
                    ' for 24 entries. Inc selects a step of 1, 2, 4 or 6 hours below, so every
                    ' length covers 24 hours: 24 × 1, 12 × 2, 6 × 4 and 4 × 6. Any other length
                    ' ends the call silently.
                    Select Case curDOULen
                        Case 237
                            Inc = 1
                            NumEvents = 24
                        Case 129
                            Inc = 2
                            NumEvents = 12
                        Case 75
                            Inc = 3
                            NumEvents = 6
                        Case 57
                            Inc = 4
                            NumEvents = 4
                        Case Else
                            Exit Sub
                    End Select
                End If

                ' Factor1 depends only on the unit type group: 0.00001, 0.0001 or 0.001. For types
                ' 1/8, 2/9 and 3/10/11, Factor2 equals Factor1 in mode 1, is 10 times it in mode 2
                ' and 1000 times it in modes 3 and 4. Types 5 and 6 use Factor1 for both. Types 4
                ' and 7 use 0.01 in mode 2 and 0.001 otherwise. Example: type 2 in mode 3 gives
                ' Factor1 0.0001 and Factor2 0.1. In those first groups, a mode outside 1 to 4
                ' leaves Factor2 at 0.
                Select Case AFType
                    Case 1, 5, 8
                        Factor1 = 0.00001
                        If (AFType = 1) Or (AFType = 8) Then
                            If AFMode = 1 Then Factor2 = 0.00001
                            If AFMode = 2 Then Factor2 = 0.0001
                            If (AFMode = 3) Or (AFMode = 4) Then Factor2 = 0.01
                        Else
                            Factor2 = 0.00001
                        End If
                    Case 2, 6, 9
                        Factor1 = 0.0001
                        If (AFType = 2) Or (AFType = 9) Then
                            If AFMode = 1 Then Factor2 = 0.0001
                            If AFMode = 2 Then Factor2 = 0.001
                            If (AFMode = 3) Or (AFMode = 4) Then Factor2 = 0.1
                        Else
                            Factor2 = 0.0001
                        End If
                    Case 3, 4, 7, 10, 11
                        Factor1 = 0.001
                        If (AFType = 3) Or (AFType = 10) Or (AFType = 11) Then
                            If AFMode = 1 Then Factor2 = 0.001
                            If AFMode = 2 Then Factor2 = 0.01
                            If (AFMode = 3) Or (AFMode = 4) Then Factor2 = 1.0
                        Else
                            If AFMode = 2 Then Factor2 = 0.01 Else Factor2 = 0.001
                        End If
                End Select

                If (curFileType = 2) Or (curFileType = 5) Or (curFileType = 8) Then
                    LoInjStr = ExtractLoLimit(LogFilename, 5)
                ElseIf (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    LoInjStr = ExtractLoLimit(LogFilename, 11)
                Else
                    LoInjStr = ExtractLoLimit(LogFilename, 4)
                End If

                ' An empty or non-numeric low limit ends the call silently, and only then does Val
                ' convert the text. LoInj and HiInj are later drawn as red annotation lines and
                ' widen the rate axis range.
                If LoInjStr = "" Then Exit Sub
                If Not IsNumeric(LoInjStr) Then Exit Sub
                LoInj = Val(LoInjStr)

                If (curFileType = 2) Or (curFileType = 5) Or (curFileType = 8) Then
                    HiInjStr = ExtractHiLimit(LogFilename, 5)
                ElseIf (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    HiInjStr = ExtractHiLimit(LogFilename, 11)
                Else
                    HiInjStr = ExtractHiLimit(LogFilename, 4)
                End If

                ' The high limit is checked the same way, so both limits must be readable before
                ' any record is opened.
                If HiInjStr = "" Then Exit Sub
                If Not IsNumeric(HiInjStr) Then Exit Sub
                ' HiInj is used only when the rate series is chosen, but a missing high limit
                ' stops every odorant chart.
                HiInj = Val(HiInjStr)

                With PlotForm.psgoGraph

                    ' Modes 1 and 2 title the chart DOU for GType 0 and HOU for GType 1; modes 3
                    ' and 4 use LOU whatever GType is.
                    If (AFMode = 1) Or (AFMode = 2) Then
                        If GType = 0 Then
                            .PeString.MainTitle = "Odorant Usage (DOU)"
                        Else
                            .PeString.MainTitle = "Odorant Usage (HOU)"
                        End If
                    Else
                        .PeString.MainTitle = "Odorant Usage (LOU)"
                    End If

                    ' GetNumAxes turns the bit mask into the subset count. The code below gives
                    ' each chosen series the next subset index in bit order, so the indices
                    ' written fit only when that count equals the number of set bits among 1, 2
                    ' and 4.
                    NumAxes = GetNumAxes(gDataSets)

                    ' In modes 1 and 2 each point takes its X value from Xii, which holds OLE
                    ' Automation dates. Modes 3 and 4 turn that off, and the "L" and "l" branches
                    ' write PeData.X with a running load-cycle number instead.
                    .PeData.UsingXDataii = True

                    If (AFMode = 3) Or (AFMode = 4) Then .PeData.UsingXDataii = False

                    ' Subsets must be set before any value is written, since values are addressed
                    ' by subset index and point index.
                    .PeData.Subsets = NumAxes
                    ' Points starts at 0 and is raised one slot at a time as records are decoded,
                    ' rather than being sized from the list count.
                    .PeData.Points = 0
                    .PeData.UsingYDataii = True
                    .PeData.SubsetByPoint = False
                    ' Images are prepared by the chart itself once it is shown; the remaining
                    ' setup only sets data and properties.
                    .PeConfigure.PrepareImages = True

                    AFile = 0

                    ' With one series chosen, its name becomes the subtitle; with several, each
                    ' name labels the next subset. The order rate, flow, odorant must match the
                    ' order in which every branch below stores values.
                    If gDataSets And 1 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Injection Rate" Else .PeString.SubsetLabels(AFile) = "Injection Rate"
                        AFile = AFile + 1
                    End If

                    If gDataSets And 2 Then
                        ' AFile here only counts the labels; it is reset to 0 before any record is
                        ' stored.
                        If (NumAxes = 1) Then .PeString.SubTitle = "Accum. Flow" Else .PeString.SubsetLabels(AFile) = "Accum. Flow"
                        AFile = AFile + 1
                    End If

                    If gDataSets And 4 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Odorant Injected" Else .PeString.SubsetLabels(AFile) = "Odorant Injected"
                    End If

                    ' PCount is the index of the next point to write. IsNew starts True so that
                    ' the first record reaching a GType 0 Points increment opens the first slot.
                    PCount = 0
                    IsNew = True

                    ' Open event log file
                    FileNum = FreeFile()
                    ' The file is opened read-only in binary mode, and Shared lets other handles
                    ' open it at the same time. Under On Error Resume Next a failure only shows in
                    ' Err.Number, which is tested next.
                    FileOpen(FileNum, LogFilename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                    If (Err.Number <> 0) Then
                        Err.Clear()
                        FileClose(FileNum)
                        Err.Clear()
                        MsgBox("Unable to Generate Graph - Error reading data.")
                        Exit Sub
                    End If

                    ' fix cursor
                    Cursor.Current = Cursors.WaitCursor

                    ' The list is walked in display order. Each Tag's first letter selects the
                    ' record layout ("D", "d", "L" or "l") and the rest is the record's file
                    ' offset, parsed by Val. Items with any other first letter are skipped, and
                    ' points are stored in list order without sorting by time.
                    For ItemCnt = 1 To frmMain.lvEventLog.Items.Count
                        If Left(frmMain.lvEventLog.Items(ItemCnt - 1).Tag, 1) = "D" Then

                            CurAddr = Val(Mid(frmMain.lvEventLog.Items(ItemCnt - 1).Tag, 2))

                            ' A "D" record is read starting two bytes past the tagged offset,
                            ' curDOULen - 2 bytes long. An empty result counts as a read error and
                            ' ends the call after closing the file.
                            tempstring = ExtractText2(FileNum, CurAddr + 2, curDOULen - 2)

                            If tempstring = "" Then
                                Err.Clear()
                                FileClose(FileNum)
                                Err.Clear()
                                Cursor.Current = Cursors.Default
                                MsgBox("Unable to Generate Graph - Error reading data.")
                                Exit Sub
                            End If

                            If GType = 0 Then
                                ' Points grows only when the previous record stored something, or
                                ' when this is the first record. A record that stores nothing
                                ' therefore leaves its slot and an unchanged PCount for the next
                                ' record to fill.
                                If IsNew Then .PeData.Points = .PeData.Points + 1
                                ' The first seven bytes are the raw timestamp. An empty string
                                ' back from ExtractTimeStamp means the stamp could not be read,
                                ' and that stops the whole graph.
                                tempTS = ExtractTimeStamp(Left(tempstring, 7))
                                ' check for bogus time stamp
                                If tempTS = "" Then
                                    Err.Clear()
                                    FileClose(FileNum)
                                    Err.Clear()
                                    Cursor.Current = Cursors.Default
                                    MsgBox("Unable to Generate Graph - Illegal Timestamp found")
                                    Exit Sub
                                End If
                                ' CHours holds the record time as an OLE Automation date, whole
                                ' days plus a fraction for the time of day. It is the X value of
                                ' every series at this point.
                                CHours = DateFix.CDate_US(tempTS).ToOADate

                                AFile = 0
                                ' Three 32-bit unsigned big-endian fields. Flow is at bytes 8 to
                                ' 11, scaled by Factor2. Odorant is at bytes 12 to 15 (VL1) and 16
                                ' to 19 (OdorantAmt), scaled by Factor1. Example: bytes 00 00 01
                                ' F4 are 500, and with Factor2 0.001 that gives 0.5.
                                FlowAmt = (Asc(Mid(tempstring, 11, 1)) * Factor2) + (Asc(Mid(tempstring, 10, 1)) * Factor2 * 256.0) + (Asc(Mid(tempstring, 9, 1)) * (Factor2 * 256.0 * 256.0)) + (Asc(Mid(tempstring, 8, 1)) * (Factor2 * 256.0 * 256.0 * 256.0))
                                OdorantAmt = Asc(Mid(tempstring, 19, 1)) * Factor1 + (Asc(Mid(tempstring, 18, 1)) * Factor1 * 256.0) + (Asc(Mid(tempstring, 17, 1)) * (Factor1 * 256.0 * 256.0)) + (Asc(Mid(tempstring, 16, 1)) * (Factor1 * 256.0 * 256.0 * 256.0))
                                VL1 = (Asc(Mid(tempstring, 15, 1)) * Factor1) + (Asc(Mid(tempstring, 14, 1)) * Factor1 * 256.0) + (Asc(Mid(tempstring, 13, 1)) * (Factor1 * 256.0 * 256.0)) + (Asc(Mid(tempstring, 12, 1)) * (Factor1 * 256.0 * 256.0 * 256.0))

                                ' IsNew is cleared after decoding and set by each series that
                                ' stores a value; it decides below whether PCount moves on.
                                IsNew = False

                                ' odorant injection rate
                                If (gDataSets And 1) Then
                                    ' A zero flow skips the rate, which divides by FlowAmt. When
                                    ' the rate series is chosen, the flow and odorant series below
                                    ' are then skipped too, so no partial point is stored.
                                    If FlowAmt > 0 Then
                                        ' File types 10, 11 and 12 turn the odorant-to-flow ratio
                                        ' into display units with one multiplier per mode.
                                        ' Example: OdorantAmt 2 over FlowAmt 4 in mode 1 gives
                                        ' 0.5 × 2.20462262 ≈ 1.102.
                                        If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                                            If AFMode = 1 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 2.20462262
                                            ElseIf AFMode = 2 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 35.31466672
                                            ElseIf AFMode = 3 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 0.00294715
                                            Else
                                                InjRate = (OdorantAmt / FlowAmt) * 0.03531467
                                            End If
                                        Else
                                            ' Other file types apply 277.777…, which is 1000 /
                                            ' 3.6, only in mode 2. Example: OdorantAmt 0.9 and
                                            ' FlowAmt 1000 give 0.25.
                                            If AFMode = 2 Then
                                                InjRate = (OdorantAmt * 277.77777777777777) / FlowAmt
                                            Else
                                                InjRate = OdorantAmt / FlowAmt
                                            End If
                                        End If

                                        ' Values go to subset AFile at point PCount. AFile is 0
                                        ' here because the rate, when chosen, is always the first
                                        ' subset.
                                        .PeData.Xii(AFile, PCount) = CHours
                                        .PeData.Yii(AFile, PCount) = InjRate

                                        ' The first stored point seeds the minimum and maximum,
                                        ' and later points only widen them. The final range sets
                                        ' the rate axis limits after the loop.
                                        If PCount = 0 Then
                                            LoData(AFile) = InjRate
                                            HiData(AFile) = InjRate
                                        Else
                                            If InjRate < LoData(AFile) Then LoData(AFile) = InjRate
                                            If InjRate > HiData(AFile) Then HiData(AFile) = InjRate
                                        End If

                                        AFile = AFile + 1
                                        ' AFile moves to the next subset so that flow, when
                                        ' chosen, lands on index 1.
                                        IsNew = True
                                    End If
                                End If   ' injection rate

                                If (gDataSets And 2) Then ' accum. flow
                                    ' Flow is stored when the rate is not chosen, or when it is
                                    ' chosen and FlowAmt is positive, so all series at one point
                                    ' come from the same record. Example: with gDataSets 3 and
                                    ' FlowAmt 0, nothing is stored and PCount stays put.
                                    If ((gDataSets And 1) = 0) Or ((FlowAmt > 0) And (gDataSets And 1)) Then
                                        .PeData.Xii(AFile, PCount) = CHours
                                        .PeData.Yii(AFile, PCount) = FlowAmt

                                        AFile = AFile + 1
                                        ' Setting IsNew here lets a flow-only chart advance PCount
                                        ' even when FlowAmt is 0.
                                        IsNew = True
                                    End If
                                End If

                                If (gDataSets And 4) Then
                                    If ((gDataSets And 1) = 0) Or ((FlowAmt > 0) And (gDataSets And 1)) Then
                                        .PeData.Xii(AFile, PCount) = CHours
                                        ' The odorant series plots VL1, while the rate above is
                                        ' computed from OdorantAmt.
                                        .PeData.Yii(AFile, PCount) = VL1
                                        AFile = AFile + 1
                                        IsNew = True
                                    End If
                                End If

                                ' PCount advances once per record that stored at least one value,
                                ' so every subset shares the same point indices.
                                If IsNew Then PCount = PCount + 1
                            End If

                            ' In GType 1 a "D" record yields up to NumEvents points. CHours serves
                            ' only as the reference time for the first entry.
                            If GType = 1 Then
                                tempTS = ExtractTimeStamp(Left(tempstring, 7))
                                ' check for bogus time stamp
                                If tempTS = "" Then
                                    Err.Clear()
                                    FileClose(FileNum)
                                    Err.Clear()
                                    Cursor.Current = Cursors.Default
                                    MsgBox("Unable to Generate Graph - Illegal Timestamp found")
                                    Exit Sub
                                End If
                                CHours = DateFix.CDate_US(tempTS).ToOADate
                                ' TempStamp starts one day before the record time, and each entry
                                ' adds its step before it is stored, so the last entry lands on
                                ' the record time. Example with Inc 2: twelve 2-hour steps run
                                ' from 22 hours before the record time up to the record time
                                ' itself.
                                TempStamp = Date.FromOADate(CHours - 1.0#)

                                ' Entry ECount occupies nine bytes starting at byte 20 + 9 ×
                                ' ECount. Flow is in bytes +0 to +3 and VL1 in bytes +4 to +7,
                                ' both big-endian and scaled like the record-level fields; byte +8
                                ' is not read. Example: entry 2 starts at byte 38, so VL1 is bytes
                                ' 42 to 45.
                                For ECount = 0 To NumEvents - 1
                                    VL1 = Asc(Mid(tempstring, 20 + (ECount * 9) + 7, 1)) * Factor1 + (Asc(Mid(tempstring, 20 + (ECount * 9) + 6, 1)) * Factor1 * 256.0) + (Asc(Mid(tempstring, 20 + (ECount * 9) + 5, 1)) * (Factor1 * 256.0 * 256.0)) + (Asc(Mid(tempstring, 20 + (ECount * 9) + 4, 1)) * (Factor1 * 256.0 * 256.0 * 256.0))

                                    ' Asc raises an error on an empty Mid result, which happens
                                    ' when the record is shorter than the entry count needs. On
                                    ' Error Resume Next leaves that error in Err, and the graph
                                    ' ends here without a message.
                                    If Err.Number <> 0 Then
                                        Err.Clear()
                                        FileClose(FileNum)
                                        Err.Clear()
                                        Cursor.Current = Cursors.Default
                                        ' fix cursor
                                        Exit Sub
                                    End If

                                    ' Flow is decoded after VL1 but from the first four bytes of
                                    ' the entry.
                                    FlowAmt = Asc(Mid(tempstring, 20 + (ECount * 9) + 3, 1)) * Factor2 + (Asc(Mid(tempstring, 20 + (ECount * 9) + 2, 1)) * Factor2 * 256.0) + (Asc(Mid(tempstring, 20 + (ECount * 9) + 1, 1)) * (Factor2 * 256.0 * 256.0)) + (Asc(Mid(tempstring, 20 + (ECount * 9), 1)) * (Factor2 * 256.0 * 256.0 * 256.0))

                                    If Err.Number <> 0 Then
                                        Err.Clear()
                                        FileClose(FileNum)
                                        Err.Clear()
                                        Cursor.Current = Cursors.Default
                                        ' fix cursor
                                        Exit Sub
                                    End If

                                    ' The rate here uses the entry's VL1 as numerator, where GType
                                    ' 0 uses the record's OdorantAmt. A zero flow gives 0, which
                                    ' is never stored because the series test FlowAmt again.
                                    If FlowAmt > 0 Then
                                        If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                                            If AFMode = 1 Then
                                                InjRate = (VL1 / FlowAmt) * 2.20462262
                                            ElseIf AFMode = 2 Then
                                                InjRate = (VL1 / FlowAmt) * 35.31466672
                                            ElseIf AFMode = 3 Then
                                                InjRate = (VL1 / FlowAmt) * 0.00294715
                                            Else
                                                InjRate = (VL1 / FlowAmt) * 0.03531467
                                            End If
                                        Else
                                            If AFMode = 2 Then
                                                InjRate = (VL1 * 277.77777777777777) / FlowAmt
                                            Else
                                                InjRate = VL1 / FlowAmt
                                            End If
                                        End If
                                    Else
                                        InjRate = 0
                                    End If


                                    If Err.Number <> 0 Then
                                        Err.Clear()
                                        FileClose(FileNum)
                                        Err.Clear()
                                        Cursor.Current = Cursors.Default
                                        ' fix cursor
                                        Exit Sub
                                    End If

                                    ' Inc values 1 to 4 add 1, 2, 4 or 6 hours, written as
                                    ' fractions of a day because TempStamp moves through OA date
                                    ' values.
                                    Select Case Inc
                                        Case 1
                                            TempStamp = Date.FromOADate(TempStamp.ToOADate + 1.0# / 24.0#)
                                        Case 2
                                            TempStamp = Date.FromOADate(TempStamp.ToOADate + 2.0# / 24.0#)
                                        Case 3
                                            TempStamp = Date.FromOADate(TempStamp.ToOADate + 4.0# / 24.0#)
                                        Case 4
                                            TempStamp = Date.FromOADate(TempStamp.ToOADate + 6.0# / 24.0#)
                                    End Select

                                    ' IsNew is reset per entry, so each entry decides on its own
                                    ' whether it takes a point slot.
                                    IsNew = False

                                    AFile = 0
                                    ' new method for estimating injection rate
                                    If (gDataSets And 1) Then
                                        ' The rate point is stored only for a positive flow; the
                                        ' entry's computed time, not CHours, is its X value.
                                        If (FlowAmt > 0) Then
                                            .PeData.Xii(AFile, PCount) = TempStamp.ToOADate
                                            .PeData.Yii(AFile, PCount) = InjRate
                                            If PCount = 0 Then
                                                LoData(AFile) = InjRate
                                                HiData(AFile) = InjRate
                                            Else
                                                If InjRate < LoData(AFile) Then LoData(AFile) = InjRate
                                                If InjRate > HiData(AFile) Then HiData(AFile) = InjRate
                                            End If
                                            ' Points grows when the first series of an entry is
                                            ' stored, while IsNew is still False, unlike GType 0,
                                            ' which adds the slot before decoding. An entry that
                                            ' stores anything adds exactly one slot, and an entry
                                            ' that stores nothing adds none.
                                            If Not (IsNew) Then .PeData.Points = .PeData.Points + 1
                                            IsNew = True
                                            AFile = AFile + 1
                                        End If
                                    End If

                                    ' The flow test is the same combined rule as in the per-record
                                    ' path, keeping the series of one entry together.
                                    If (gDataSets And 2) Then ' accum. flow
                                        If ((gDataSets And 1) = 0) Or ((FlowAmt > 0) And (gDataSets And 1)) Then
                                            .PeData.Xii(AFile, PCount) = TempStamp.ToOADate
                                            .PeData.Yii(AFile, PCount) = FlowAmt
                                            If Not (IsNew) Then .PeData.Points = .PeData.Points + 1
                                            IsNew = True
                                            AFile = AFile + 1
                                        End If
                                    End If

                                    If (gDataSets And 4) Then
                                        If ((gDataSets And 1) = 0) Or ((FlowAmt > 0) And (gDataSets And 1)) Then
                                            .PeData.Xii(AFile, PCount) = TempStamp.ToOADate
                                            .PeData.Yii(AFile, PCount) = VL1
                                            If Not (IsNew) Then .PeData.Points = .PeData.Points + 1
                                            IsNew = True
                                            AFile = AFile + 1
                                        End If
                                    End If

                                    ' PCount follows the slot count: it advances exactly when this
                                    ' entry raised Points.
                                    If IsNew Then PCount = PCount + 1
                                Next ECount

                            End If  'tlogtype=1
                        End If

                        ' A "d" record is read starting one byte past the tagged offset, with a
                        ' fixed length of 136 bytes.
                        If Left(frmMain.lvEventLog.Items(ItemCnt - 1).Tag, 1) = "d" Then
                            CurAddr = Val(Mid(frmMain.lvEventLog.Items(ItemCnt - 1).Tag, 2))

                            ' The 136-byte length covers the header fields and the 24 five-byte
                            ' hourly entries read below.
                            tempstring = ExtractText2(FileNum, CurAddr + 1, 136)

                            If tempstring = "" Then
                                Err.Clear()
                                FileClose(FileNum)
                                Err.Clear()
                                Cursor.Current = Cursors.Default
                                MsgBox("Unable to Generate Graph - Error reading data.")
                                Exit Sub
                            End If

                            If GType = 0 Then
                                If IsNew Then .PeData.Points = .PeData.Points + 1
                                ' A seven-character stamp for ExtractTimeStamp is built from
                                ' record bytes: bytes 1 and 2, then Chr(25) or Chr(32) depending
                                ' on whether byte 3 read as BCD exceeds 78, then byte 3, then byte
                                ' 5 with its top two bits cleared by And 63, then two null
                                ' characters. Byte 4 is not used.
                                tempTS = Left(tempstring, 2)
                                If ConvBcd2Long(Mid(tempstring, 3, 1)) > 78 Then tempTS = tempTS & Chr(25) Else tempTS = tempTS & Chr(32)
                                tempTS = tempTS & Mid(tempstring, 3, 1) & Chr(Asc(Mid(tempstring, 5, 1)) And 63) & vbNullChar & vbNullChar
                                tempTS = ExtractTimeStamp(tempTS)
                                ' check for bogus time stamp
                                If tempTS = "" Then
                                    Err.Clear()
                                    FileClose(FileNum)
                                    Err.Clear()
                                    Cursor.Current = Cursors.Default
                                    MsgBox("Unable to Generate Graph - Illegal Timestamp found")
                                    Exit Sub
                                End If
                                ' As in the "D" branch, the OA date from the rebuilt stamp is the
                                ' X value of every series of this record.
                                CHours = DateFix.CDate_US(tempTS).ToOADate

                                AFile = 0

                                ' Daily totals are 24-bit big-endian. Flow is at bytes 14 to 16
                                ' (Factor2). OdorantAmt is at 11 to 13 and VL1 at 8 to 10 (both
                                ' Factor1). Example: bytes 00 01 00 are 256.
                                FlowAmt = (Asc(Mid(tempstring, 16, 1)) * Factor2) + (Asc(Mid(tempstring, 15, 1)) * Factor2 * 256.0) + (Asc(Mid(tempstring, 14, 1)) * (Factor2 * 256.0 * 256.0))
                                OdorantAmt = Asc(Mid(tempstring, 13, 1)) * Factor1 + (Asc(Mid(tempstring, 12, 1)) * Factor1 * 256.0) + (Asc(Mid(tempstring, 11, 1)) * (Factor1 * 256.0 * 256.0))
                                VL1 = (Asc(Mid(tempstring, 10, 1)) * Factor1) + (Asc(Mid(tempstring, 9, 1)) * Factor1 * 256.0) + (Asc(Mid(tempstring, 8, 1)) * (Factor1 * 256.0 * 256.0))

                                IsNew = False
                                ' odorant injection rate
                                If (gDataSets And 1) Then
                                    ' The same rate formulas as the "D" records apply, using the
                                    ' 24-bit OdorantAmt and FlowAmt.
                                    If FlowAmt > 0 Then
                                        If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                                            If AFMode = 1 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 2.20462262
                                            ElseIf AFMode = 2 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 35.31466672
                                            ElseIf AFMode = 3 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 0.00294715
                                            Else
                                                InjRate = (OdorantAmt / FlowAmt) * 0.03531467
                                            End If
                                        Else
                                            If AFMode = 2 Then
                                                InjRate = (OdorantAmt * 277.77777777777777) / FlowAmt
                                            Else
                                                InjRate = OdorantAmt / FlowAmt
                                            End If
                                        End If

                                        ' The stored rate widens LoData(0) and HiData(0) exactly
                                        ' as in the other branches, so mixed record types share
                                        ' one axis range.
                                        .PeData.Xii(AFile, PCount) = CHours
                                        .PeData.Yii(AFile, PCount) = InjRate
                                        If PCount = 0 Then
                                            LoData(AFile) = InjRate
                                            HiData(AFile) = InjRate
                                        Else
                                            If InjRate < LoData(AFile) Then LoData(AFile) = InjRate
                                            If InjRate > HiData(AFile) Then HiData(AFile) = InjRate
                                        End If
                                        AFile = AFile + 1
                                        IsNew = True
                                    End If
                                End If

                                If (gDataSets And 2) Then ' accum. flow
                                    ' The combined flow rule matches the other record types, so
                                    ' records of different letters can be mixed in one chart.
                                    If ((gDataSets And 1) = 0) Or ((FlowAmt > 0) And (gDataSets And 1)) Then
                                        .PeData.Xii(AFile, PCount) = CHours
                                        .PeData.Yii(AFile, PCount) = FlowAmt
                                        AFile = AFile + 1
                                        IsNew = True
                                    End If
                                End If

                                If (gDataSets And 4) Then
                                    If ((gDataSets And 1) = 0) Or ((FlowAmt > 0) And (gDataSets And 1)) Then

                                        .PeData.Xii(AFile, PCount) = CHours
                                        .PeData.Yii(AFile, PCount) = VL1
                                        AFile = AFile + 1
                                        IsNew = True
                                    End If
                                End If

                                ' A "d" record in GType 0 adds one point, or none when nothing was
                                ' stored.
                                If IsNew Then PCount = PCount + 1
                            End If  'tlogtype=0

                            If GType = 1 Then

                                tempTS = Left(tempstring, 2)
                                If ConvBcd2Long(Mid(tempstring, 3, 1)) > 78 Then tempTS = tempTS & Chr(25) Else tempTS = tempTS & Chr(32)
                                tempTS = tempTS & Mid(tempstring, 3, 1) & Chr(Asc(Mid(tempstring, 5, 1)) And 63) & vbNullChar & vbNullChar
                                tempTS = ExtractTimeStamp(tempTS)
                                ' check for bogus time stamp
                                If tempTS = "" Then
                                    Err.Clear()
                                    FileClose(FileNum)
                                    Err.Clear()
                                    Cursor.Current = Cursors.Default
                                    MsgBox("Unable to Generate Graph - Illegal Timestamp found")
                                    Exit Sub
                                End If
                                CHours = DateFix.CDate_US(tempTS).ToOADate
                                TempStamp = Date.FromOADate(CHours - 1.0#)

                                ' The 24 hourly entries are five bytes each from byte 17. Bytes +0
                                ' and +1 hold the low 16 bits of VL1 (high byte first) and bytes
                                ' +3 and +4 the low 16 bits of flow. Byte +2 carries a 17th bit
                                ' for each, &H2 for VL1 and &H1 for flow. The last entry ends at
                                ' byte 136, the read length. Example: flag byte 02 with VL1 bytes
                                ' 00 10 gives (65536 + 16) × Factor1.
                                For ECount = 0 To 23
                                    If (Asc(Mid(tempstring, 17 + (ECount * 5) + 2, 1)) And &H2) Then
                                        VL1 = &H10000L * Factor1
                                    Else
                                        VL1 = 0
                                    End If
                                    ' The flag bit, when set, contributes 65536 counts before the
                                    ' two data bytes are added.
                                    VL1 = VL1 + Asc(Mid(tempstring, 17 + (ECount * 5) + 1, 1)) * Factor1 + Asc(Mid(tempstring, 17 + (5 * ECount), 1)) * Factor1 * 256.0

                                    If Err.Number <> 0 Then
                                        Err.Clear()
                                        FileClose(FileNum)
                                        Err.Clear()
                                        Cursor.Current = Cursors.Default
                                        ' fix cursor
                                        Exit Sub
                                    End If

                                    ' Flow's 17th bit is bit &H1 of the same flag byte that
                                    ' carries VL1's bit.
                                    If (Asc(Mid(tempstring, 17 + (ECount * 5) + 2, 1)) And &H1) Then
                                        FlowAmt = &H10000L * Factor2
                                    Else
                                        FlowAmt = 0
                                    End If
                                    FlowAmt = FlowAmt + Asc(Mid(tempstring, 17 + (ECount * 5) + 4, 1)) * Factor2 + Asc(Mid(tempstring, 17 + (ECount * 5) + 3, 1)) * Factor2 * 256.0

                                    If Err.Number <> 0 Then
                                        Err.Clear()
                                        FileClose(FileNum)
                                        Err.Clear()
                                        Cursor.Current = Cursors.Default
                                        ' fix cursor
                                        Exit Sub
                                    End If

                                    ' A zero flow gives a rate of 0 that is never stored, because
                                    ' the series check FlowAmt again.
                                    If FlowAmt > 0 Then
                                        If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                                            If AFMode = 1 Then
                                                InjRate = (VL1 / FlowAmt) * 2.20462262
                                            ElseIf AFMode = 2 Then
                                                InjRate = (VL1 / FlowAmt) * 35.31466672
                                            ElseIf AFMode = 3 Then
                                                InjRate = (VL1 / FlowAmt) * 0.00294715
                                            Else
                                                InjRate = (VL1 / FlowAmt) * 0.03531467
                                            End If
                                        Else
                                            If AFMode = 2 Then
                                                InjRate = (VL1 * 277.77777777777777) / FlowAmt
                                            Else
                                                InjRate = VL1 / FlowAmt
                                            End If
                                        End If
                                    Else
                                        InjRate = 0
                                    End If

                                    If Err.Number <> 0 Then
                                        Err.Clear()
                                        FileClose(FileNum)
                                        Err.Clear()
                                        Cursor.Current = Cursors.Default
                                        ' fix cursor
                                        Exit Sub
                                    End If

                                    ' One hour is added per entry, starting from one day before
                                    ' the stamp, so the 24th entry falls on the stamp's time.
                                    TempStamp = Date.FromOADate(TempStamp.ToOADate + 1.0# / 24.0#)
                                    IsNew = False

                                    AFile = 0
                                    ' new method for estimating injection rate
                                    If (gDataSets And 1) Then
                                        If (FlowAmt > 0) Then
                                            ' The X value is the entry's own time, so the 24
                                            ' points of one record spread across the day before
                                            ' its stamp.
                                            .PeData.Xii(AFile, PCount) = TempStamp.ToOADate
                                            .PeData.Yii(AFile, PCount) = InjRate
                                            If PCount = 0 Then
                                                LoData(AFile) = InjRate
                                                HiData(AFile) = InjRate
                                            Else
                                                If InjRate < LoData(AFile) Then LoData(AFile) = InjRate
                                                If InjRate > HiData(AFile) Then HiData(AFile) = InjRate
                                            End If
                                            If Not (IsNew) Then .PeData.Points = .PeData.Points + 1
                                            IsNew = True
                                            AFile = AFile + 1
                                        End If
                                    End If

                                    If (gDataSets And 2) Then ' accum. flow
                                        If ((gDataSets And 1) = 0) Or ((FlowAmt > 0) And (gDataSets And 1)) Then
                                            .PeData.Xii(AFile, PCount) = TempStamp.ToOADate
                                            .PeData.Yii(AFile, PCount) = FlowAmt
                                            If Not (IsNew) Then .PeData.Points = .PeData.Points + 1
                                            IsNew = True
                                            AFile = AFile + 1
                                        End If
                                    End If

                                    If (gDataSets And 4) Then
                                        If ((gDataSets And 1) = 0) Or ((FlowAmt > 0) And (gDataSets And 1)) Then
                                            .PeData.Xii(AFile, PCount) = TempStamp.ToOADate
                                            .PeData.Yii(AFile, PCount) = VL1
                                            If Not (IsNew) Then .PeData.Points = .PeData.Points + 1
                                            IsNew = True
                                            AFile = AFile + 1
                                        End If
                                    End If

                                    ' PCount advances once per entry that stored something,
                                    ' keeping it in step with Points.
                                    If IsNew Then PCount = PCount + 1
                                Next ECount
                            End If  'tlogtype=1
                        End If

                        ' An "L" record is 16 bytes read from two bytes past the tagged offset.
                        If Left(frmMain.lvEventLog.Items(ItemCnt - 1).Tag, 1) = "L" Then

                            CurAddr = Val(Mid(frmMain.lvEventLog.Items(ItemCnt - 1).Tag, 2))

                            ' The 16 bytes hold the stamp, a flow field at bytes 9 to 12 and an
                            ' odorant field at bytes 13 to 16.
                            tempstring = ExtractText2(FileNum, CurAddr + 2, 16)

                            If tempstring = "" Then
                                Err.Clear()
                                FileClose(FileNum)
                                Err.Clear()
                                Cursor.Current = Cursors.Default
                                MsgBox("Unable to Generate Graph - Error reading data.")
                                Exit Sub
                            End If

                            ' Only records with bit &H40 set in the first byte are plotted. Others
                            ' are skipped without touching Points or PCount.
                            If Asc(Left(tempstring, 1)) And &H40 Then
                                If IsNew Then .PeData.Points = .PeData.Points + 1
                                tempTS = ExtractTimeStamp(Left(tempstring, 7))
                                ' check for bogus time stamp
                                If tempTS = "" Then
                                    Err.Clear()
                                    FileClose(FileNum)
                                    Err.Clear()
                                    Cursor.Current = Cursors.Default
                                    MsgBox("Unable to Generate Graph - Illegal Timestamp found")
                                    Exit Sub
                                End If

                                CHours = DateFix.CDate_US(tempTS).ToOADate

                                AFile = 0

                                ' Flow is at bytes 9 to 12 (Factor2) and OdorantAmt at 13 to 16
                                ' (Factor1), both 32-bit big-endian. Here OdorantAmt is both the
                                ' rate numerator and the odorant series value.
                                FlowAmt = (Asc(Mid(tempstring, 12, 1)) * Factor2) + (Asc(Mid(tempstring, 11, 1)) * Factor2 * 256.0) + (Asc(Mid(tempstring, 10, 1)) * (Factor2 * 256.0 * 256.0)) + (Asc(Mid(tempstring, 9, 1)) * (Factor2 * 256.0 * 256.0 * 256.0))
                                OdorantAmt = (Asc(Mid(tempstring, 16, 1)) * Factor1) + (Asc(Mid(tempstring, 15, 1)) * Factor1 * 256.0) + (Asc(Mid(tempstring, 14, 1)) * (Factor1 * 256.0 * 256.0)) + (Asc(Mid(tempstring, 13, 1)) * (Factor1 * 256.0 * 256.0 * 256.0))

                                IsNew = False
                                ' odorant injection rate
                                If (gDataSets And 1) Then
                                    ' When FlowAmt is 0 nothing is stored for this record, since
                                    ' the flow and odorant tests below also need a positive flow
                                    ' whenever the rate is chosen.
                                    If FlowAmt > 0 Then
                                        If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                                            If AFMode = 1 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 2.20462262
                                            ElseIf AFMode = 2 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 35.31466672
                                            ElseIf AFMode = 3 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 0.00294715
                                            Else
                                                InjRate = (OdorantAmt / FlowAmt) * 0.03531467
                                            End If
                                        Else
                                            ' Mode 3 works out to OdorantAmt × 10 000 /
                                            ' FlowAmt, and mode 4 to OdorantAmt × 1 000 000 /
                                            ' FlowAmt. Example for mode 4: OdorantAmt 0.002 and
                                            ' FlowAmt 4 give 500.
                                            If AFMode = 3 Then InjRate = OdorantAmt / (FlowAmt * 0.0001)
                                            If AFMode = 4 Then InjRate = (OdorantAmt * 1000.0#) / (FlowAmt * 0.001)
                                        End If

                                        ' X is PCount + 1, so load cycles are numbered from 1 in
                                        ' the order their points are stored, not by time.
                                        .PeData.X(AFile, PCount) = PCount + 1
                                        .PeData.Yii(AFile, PCount) = InjRate
                                        If PCount = 0 Then
                                            LoData(AFile) = InjRate
                                            HiData(AFile) = InjRate
                                        Else
                                            If InjRate < LoData(AFile) Then LoData(AFile) = InjRate
                                            If InjRate > HiData(AFile) Then HiData(AFile) = InjRate
                                        End If
                                        AFile = AFile + 1
                                        IsNew = True
                                    End If
                                End If

                                If (gDataSets And 2) Then ' accum. flow
                                    ' This condition acts like the one in the "D" and "d"
                                    ' branches: with bit 1 clear it is true, and with bit 1 set it
                                    ' reduces to FlowAmt > 0.
                                    If ((gDataSets And 1) = 0) Or (FlowAmt > 0) Then
                                        .PeData.X(AFile, PCount) = PCount + 1
                                        .PeData.Yii(AFile, PCount) = FlowAmt
                                        AFile = AFile + 1
                                        IsNew = True
                                    End If
                                End If

                                If (gDataSets And 4) Then
                                    If ((gDataSets And 1) = 0) Or (FlowAmt > 0) Then
                                        .PeData.X(AFile, PCount) = PCount + 1
                                        ' Here the odorant series plots OdorantAmt, the same value
                                        ' used as the rate numerator.
                                        .PeData.Yii(AFile, PCount) = OdorantAmt
                                        AFile = AFile + 1
                                        IsNew = True
                                    End If
                                End If

                                ' One cycle number per stored record: PCount advances only when a
                                ' series was stored.
                                If IsNew Then PCount = PCount + 1
                            End If
                        End If

                        ' An "l" record is 16 bytes read from one byte past the tagged offset,
                        ' plotted only when bit &H40 of its first byte is set.
                        If Left(frmMain.lvEventLog.Items(ItemCnt - 1).Tag, 1) = "l" Then

                            CurAddr = Val(Mid(frmMain.lvEventLog.Items(ItemCnt - 1).Tag, 2))

                            ' The same &H40 gate as "L" records applies, but the stamp and amounts
                            ' sit in a different layout.
                            tempstring = ExtractText2(FileNum, CurAddr + 1, 16)

                            If tempstring = "" Then
                                Err.Clear()
                                FileClose(FileNum)
                                Err.Clear()
                                Cursor.Current = Cursors.Default
                                MsgBox("Unable to Generate Graph - Error reading data.")
                                Exit Sub
                            End If

                            If Asc(Left(tempstring, 1)) And &H40 Then
                                If IsNew Then .PeData.Points = .PeData.Points + 1
                                ' The stamp for ExtractTimeStamp is rebuilt as seven characters:
                                ' byte 1 with its top two bits cleared by &H3F, byte 2, then
                                ' Chr(25) or Chr(32) depending on whether byte 3 read as BCD
                                ' exceeds 78, then bytes 3 to 6.
                                tempTS = Chr(Asc(Left(tempstring, 1)) And &H3F) & Mid(tempstring, 2, 1)
                                If ConvBcd2Long(Mid(tempstring, 3, 1)) > 78 Then tempTS = tempTS & Chr(25) Else tempTS = tempTS & Chr(32)
                                tempTS = tempTS & Mid(tempstring, 3, 4)
                                tempTS = ExtractTimeStamp(tempTS)
                                ' check for bogus time stamp
                                If tempTS = "" Then
                                    Err.Clear()
                                    FileClose(FileNum)
                                    Err.Clear()
                                    Cursor.Current = Cursors.Default
                                    MsgBox("Unable to Generate Graph - Illegal Timestamp found")
                                    Exit Sub
                                End If
                                CHours = DateFix.CDate_US(tempTS).ToOADate

                                AFile = 0

                                ' For unit type 4 the odorant amount has 17 bits: bit &H80 of byte
                                ' 1 adds 65536 counts to bytes 8 and 9, and byte 7 is ignored.
                                ' Other types read a 24-bit value from bytes 7 to 9. Example: type
                                ' 4 with the flag set and bytes 8 and 9 of 00 05 gives 65541 ×
                                ' Factor1.
                                If AFType = 4 Then
                                    If Asc(Left(tempstring, 1)) And &H80 Then
                                        OdorantAmt = &H10000L * Factor1
                                    Else
                                        OdorantAmt = 0
                                    End If
                                    OdorantAmt = OdorantAmt + (Asc(Mid(tempstring, 8, 1)) * Factor1 * 256.0) + (Asc(Mid(tempstring, 9, 1)) * Factor1)
                                Else
                                    OdorantAmt = (Asc(Mid(tempstring, 7, 1)) * (Factor1 * 256.0 * 256.0)) + (Asc(Mid(tempstring, 8, 1)) * Factor1 * 256.0) + (Asc(Mid(tempstring, 9, 1)) * Factor1)
                                End If
                                ' Flow is a 24-bit big-endian value in bytes 10 to 12, scaled by
                                ' Factor2.
                                FlowAmt = (Asc(Mid(tempstring, 10, 1)) * (Factor2 * 256.0 * 256.0)) + (Asc(Mid(tempstring, 11, 1)) * Factor2 * 256.0) + (Asc(Mid(tempstring, 12, 1)) * Factor2)

                                IsNew = False
                                ' odorant injection rate
                                If (gDataSets And 1) Then
                                    ' The rate is formed only for a positive flow; the formula
                                    ' branches match those of the "L" records.
                                    If FlowAmt > 0 Then
                                        If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                                            If AFMode = 1 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 2.20462262
                                            ElseIf AFMode = 2 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 35.31466672
                                            ElseIf AFMode = 3 Then
                                                InjRate = (OdorantAmt / FlowAmt) * 0.00294715
                                            Else
                                                InjRate = (OdorantAmt / FlowAmt) * 0.03531467
                                            End If
                                        Else
                                            If AFMode = 3 Then InjRate = OdorantAmt / (FlowAmt * 0.0001)
                                            If AFMode = 4 Then InjRate = (OdorantAmt * 1000.0#) / (FlowAmt * 0.001)
                                        End If

                                        ' The X value is again the running cycle number PCount +
                                        ' 1.
                                        .PeData.X(AFile, PCount) = PCount + 1
                                        .PeData.Yii(AFile, PCount) = InjRate
                                        If PCount = 0 Then
                                            LoData(AFile) = InjRate
                                            HiData(AFile) = InjRate
                                        Else
                                            If InjRate < LoData(AFile) Then LoData(AFile) = InjRate
                                            If InjRate > HiData(AFile) Then HiData(AFile) = InjRate
                                        End If
                                        AFile = AFile + 1
                                        IsNew = True
                                    End If
                                End If

                                If (gDataSets And 2) Then ' accum. flow
                                    If ((gDataSets And 1) = 0) Or (FlowAmt > 0) Then
                                        .PeData.X(AFile, PCount) = PCount + 1
                                        .PeData.Yii(AFile, PCount) = FlowAmt
                                        AFile = AFile + 1
                                        IsNew = True
                                    End If
                                End If

                                If (gDataSets And 4) Then
                                    If ((gDataSets And 1) = 0) Or (FlowAmt > 0) Then
                                        .PeData.X(AFile, PCount) = PCount + 1
                                        .PeData.Yii(AFile, PCount) = OdorantAmt
                                        AFile = AFile + 1
                                        IsNew = True
                                    End If
                                End If

                                ' PCount advances once per stored record.
                                If IsNew Then PCount = PCount + 1
                            End If

                        End If
                    Next ItemCnt

                    ' fix cursor
                    Cursor.Current = Cursors.Default

                    ' The file is closed once after the list is processed; each early exit above
                    ' closes it itself.
                    Err.Clear()
                    FileClose(FileNum)
                    Err.Clear()

                    ' Fewer than two stored points shows a message and ends the call without
                    ' showing the form.
                    If PCount < 2 Then
                        MsgBox("Unable to Generate Graph - Insufficient data to plot")
                        Exit Sub
                    End If

                    AFile = 0
                    ' For the rate axis, red annotation lines at the low and high limits are
                    ' placed on subset 0, and the Y scale is set manually so both lines and all
                    ' rate points stay visible.
                    If gDataSets And 1 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = InjRateUnits(AFType, AFMode)
                        ' Modes 3 and 4 label the X axis as load cycles, to match the cycle
                        ' numbers written for those modes.
                        If (AFMode = 3) Or (AFMode = 4) Then .PeString.XAxisLabel = "Load Cycle"
                        .PeAnnotation.Line.YAxisAxis(0) = AFile
                        .PeAnnotation.Line.YAxis(0) = LoInj
                        .PeAnnotation.Line.YAxisText(0) = "Low Inj. Rate" ' display this text next to the annotation line
                        .PeAnnotation.Line.YAxisColor(0) = Color.Red      ' use red for the annotation line
                        .PeAnnotation.Line.YAxisAxis(1) = AFile
                        .PeAnnotation.Line.YAxis(1) = HiInj
                        .PeAnnotation.Line.YAxisText(1) = "High Inj. Rate" ' display this text next to the annotation line
                        .PeAnnotation.Line.YAxisColor(1) = Color.Red      ' use red for the annotation line
                        ' Annotations are enabled only when the rate series exists, since the
                        ' limit lines belong to its axis.
                        .PeAnnotation.Show = True
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.Configure.ManualScaleControlY = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax
                        ' check for negative flow
                        If LoInj < LoData(AFile) Then
                            If Int(LoInj) < 0.0# Then .PeGrid.Configure.ManualMinY = 0.0# Else .PeGrid.Configure.ManualMinY = Int(LoInj)
                        Else
                            If Int(LoData(AFile)) < 0.0# Then .PeGrid.Configure.ManualMinY = 0.0# Else .PeGrid.Configure.ManualMinY = Int(LoData(AFile))
                        End If
                        If HiInj > HiData(AFile) Then .PeGrid.Configure.ManualMaxY = Int(HiInj + 1.0#) Else .PeGrid.Configure.ManualMaxY = Int(HiData(AFile) + 1.0#)
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    ' The flow axis label follows the mode; a mode outside 1 to 4 sets no label.
                    If gDataSets And 2 Then
                        .PeGrid.WorkingAxis = AFile
                        If AFMode = 1 Then .PeString.YAxisLabel = "MMCF"
                        If AFMode = 2 Then .PeString.YAxisLabel = "m^3"
                        If AFMode = 3 Then .PeString.YAxisLabel = "Gal"
                        If AFMode = 4 Then .PeString.YAxisLabel = "Liter(s)"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    If gDataSets And 4 Then
                        .PeGrid.WorkingAxis = AFile
                        ' GetOUUnits supplies the odorant axis label from the same type and mode.
                        .PeString.YAxisLabel = GetOUUnits(AFType, AFMode)
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    ' Each axis gets its plotting method and point size by switching WorkingAxis
                    ' and then back to 0. Modes 3 and 4 use the enum value 10 cast directly; the
                    ' others use Line.
                    Select Case NumAxes
                        Case 1
                            If (AFMode = 3) Or (AFMode = 4) Then
                                .PePlot.Method = CType(10, Gigasoft.ProEssentials.Enums.SGraphPlottingMethod)
                            Else
                                .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            End If
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                        Case 2
                            If (AFMode = 3) Or (AFMode = 4) Then
                                .PePlot.Method = CType(10, Gigasoft.ProEssentials.Enums.SGraphPlottingMethod)
                            Else
                                .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            End If
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            ' A MultiAxesSubsets value of 1 for each axis puts every subset on its
                            ' own axis, separated by thick lines.
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            If (AFMode = 3) Or (AFMode = 4) Then
                                .PePlot.Method = CType(10, Gigasoft.ProEssentials.Enums.SGraphPlottingMethod)
                            Else
                                .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            End If
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                        Case 3
                            If (AFMode = 3) Or (AFMode = 4) Then
                                .PePlot.Method = CType(10, Gigasoft.ProEssentials.Enums.SGraphPlottingMethod)
                            Else
                                .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            End If
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.MultiAxesSubsets(2) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            ' With three axes, ManualXAxisTicknLine is turned off on each axis in
                            ' turn.
                            .PeGrid.Configure.ManualXAxisTicknLine = False
                            .PeGrid.WorkingAxis = 1
                            If (AFMode = 3) Or (AFMode = 4) Then
                                .PePlot.Method = CType(10, Gigasoft.ProEssentials.Enums.SGraphPlottingMethod)
                            Else
                                .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            End If
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.Configure.ManualXAxisTicknLine = False
                            .PeGrid.WorkingAxis = 2
                            If (AFMode = 3) Or (AFMode = 4) Then
                                .PePlot.Method = CType(10, Gigasoft.ProEssentials.Enums.SGraphPlottingMethod)
                            Else
                                .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            End If
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.Configure.ManualXAxisTicknLine = False
                            .PeGrid.WorkingAxis = 0
                    End Select

                End With
                If PCount = 0 Then Exit Sub

            ' Cases 2 to 5 share one layout. A 16-byte header at a fixed file position describes a
            ' ring of 16-byte records; the oldest record is located, and the ring is read in order
            ' with one point per record. Only the header position, titles, field decoding and
            ' labels differ between them.
            Case 2
                PlotForm.Text = "Running Status"
                ' render graphic

                If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    ' Running Status reads only the unit type, from section 10 for file types 10
                    ' to 12 and section 2 otherwise; here it only scales pump displacement.
                    AFType = ExtractUnitType(curFilename, 10)
                Else
                    AFType = ExtractUnitType(curFilename, 2)
                End If

                ' locate new start if buffer full
                tempstring = ExtractText(curFilename, 241, 16)

                ' The header is read by file name through ExtractText, before any handle is
                ' opened; an empty result is treated as a read failure.
                If tempstring = "" Then
                    MsgBox("Unable to Generate Graph - Error reading data.")
                    Exit Sub
                End If

                ' Bit &H80 of header byte 1 flags a full buffer. Bytes 2-3 go to NumEvents and
                ' bytes 7-8 to NumEvents2, both big-endian. Bytes 5-6 times 4 give CurAddr, the
                ' base offset of the records. Example: bytes 5-6 of 01 00 give CurAddr 1024, so
                ' record k starts at byte 1024 + 16 × k + 1.
                If (Asc(Left(tempstring, 1)) And &H80) Then BufFull = True Else BufFull = False
                NumEvents = (Asc(Mid(tempstring, 2, 1)) * 256) + Asc(Mid(tempstring, 3, 1))
                NumEvents2 = (Asc(Mid(tempstring, 7, 1)) * 256) + Asc(Mid(tempstring, 8, 1))
                CurAddr = (Asc(Mid(tempstring, 5, 1)) * 256) + Asc(Mid(tempstring, 6, 1))
                CurAddr = 4 * CurAddr

                IsNew = False
                ' AFile starts at 1 when NumEvents is 0, so the first comparison reads records 0
                ' and 1 instead of index -1.
                If NumEvents = 0 Then AFile = 1 Else AFile = 0
                ' The search runs when the buffer is full or NumEvents is not 0. It compares the
                ' stamps of records NumEvents + AFile - 1 and NumEvents + AFile, advancing AFile
                ' while the second is not earlier. Example: NumEvents 5 with record 6 older than
                ' record 5 stops at AFile 1, and NumEvents becomes 6.
                If (BufFull Or (NumEvents <> 0)) Then
                    Do
                        ' Because this ends the loop once NumEvents + AFile reaches NumEvents2 -
                        ' 1, the highest record compared is NumEvents2 - 2, which fits the
                        ' NumEvents2 - 1 ring length used below.
                        If (NumEvents + AFile + 1) = NumEvents2 Then IsNew = True
                        ' verify passed
                        If IsNew = False Then
                            ' Search reads go through ExtractText by path, one 16-byte record at a
                            ' time, and the offsets are not wrapped around the ring.
                            tempstring = ExtractText(curFilename, (CurAddr + (16 * (NumEvents + AFile - 1)) + 1), 16)
                            If tempstring = "" Then
                                MsgBox("Unable to Generate Graph - Data Block Empty")
                                Exit Sub
                            End If
                            tempTS = Left(tempstring, 7)
                            DataRateStr = ExtractTimeStamp(tempTS)
                            ' An unreadable stamp ends the search at the current position instead
                            ' of failing the graph.
                            If DataRateStr = "" Then IsNew = True
                        End If

                        If IsNew = False Then
                            tempstring = ExtractText(curFilename, (CurAddr + (16 * (NumEvents + AFile)) + 1), 16)
                            If tempstring = "" Then
                                MsgBox("Unable to Generate Graph - Data Block Empty")
                                Exit Sub
                            End If
                            tempTS = Left(tempstring, 7)
                            tempTS = ExtractTimeStamp(tempTS)
                            If tempTS = "" Then IsNew = True
                        End If

                        If IsNew = False Then
                            ' Stamps are compared as OA dates, and equal stamps count as in order,
                            ' so the search continues past them.
                            If DateFix.CDate_US(tempTS).ToOADate >= DateFix.CDate_US(DataRateStr).ToOADate Then
                                AFile = AFile + 1
                                ' The search moves at most 32 records past the header's index.
                                If AFile = 32 Then IsNew = True
                            Else
                                IsNew = True
                            End If
                        End If
                    Loop Until (IsNew = True)

                    ' NumEvents now indexes the first record that breaks time order, or the point
                    ' where the search stopped. For a full buffer, plotting starts there.
                    NumEvents = NumEvents + AFile

                End If

                ' A buffer that is not full needs at least two records; a full one is plotted
                ' whatever the count.
                If (Not (BufFull)) And (NumEvents < 2) Then
                    MsgBox("Unable to Generate Graph - Insufficient data to plot")
                    Exit Sub
                End If

                tempstring = ExtractText(curFilename, 241, 16)

                ' A full buffer takes its record count from header bytes 7-8; otherwise the count
                ' is the NumEvents found by the search.
                If Not (BufFull) Then NumEvents2 = NumEvents Else NumEvents2 = (Asc(Mid(tempstring, 7, 1)) * 256) + Asc(Mid(tempstring, 8, 1))

                With PlotForm.psgoGraph
                    .PeString.MainTitle = "Running Status"

                    ' The same subset rule as the odorant charts applies, now over bits 1, 2, 4
                    ' and 8.
                    NumAxes = GetNumAxes(gDataSets)
                    .PeData.Subsets = NumAxes
                    .PeData.Points = 0
                    .PeData.SubsetByPoint = False
                    .PeData.UsingXDataii = True
                    .PeConfigure.PrepareImages = True

                    AFile = 0

                    ' The label order battery, temperature, flow rate, pump displacement must
                    ' match the order in which each record's values are stored.
                    If gDataSets And 1 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Battery" Else .PeString.SubsetLabels(AFile) = "Battery"
                        AFile = AFile + 1
                    End If
                    If gDataSets And 2 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Temperature" Else .PeString.SubsetLabels(AFile) = "Temperature"
                        AFile = AFile + 1
                    End If
                    If gDataSets And 4 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Flow Rate" Else .PeString.SubsetLabels(AFile) = "Flow Rate"
                        AFile = AFile + 1
                    End If
                    If gDataSets And 8 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Pump Disp." Else .PeString.SubsetLabels(AFile) = "Pump Disp."
                    End If

                    FileNum = FreeFile()

                    ' The file is opened only after the header checks pass, so the earlier exits
                    ' have no handle to close.
                    FileOpen(FileNum, curFilename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

                    ' File open error show msg and exit
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(FileNum)
                        Err.Clear()
                        MsgBox("Unable to Generate Graph - Error reading data.")
                        Exit Sub
                    End If

                    PCount = 0

                    ' Reading starts at record 0 for a buffer that is not full, and at NumEvents
                    ' for a full one. A full buffer then uses NumEvents2 - 1 records, and a start
                    ' equal to that length wraps to 0. Example: full, header value 100 and
                    ' NumEvents 40 read records 40 to 98 and then 0 to 39, 99 points.
                    If Not (BufFull) Then
                        DSchanged = 0
                    Else
                        DSchanged = NumEvents
                    End If

                    If BufFull Then NumEvents2 = NumEvents2 - 1
                    If (DSchanged = NumEvents2) Then DSchanged = 0

                    ' fix cursor
                    Cursor.Current = Cursors.WaitCursor

                    ' Each pass adds one point slot and reads one record. The Do ... Loop Until
                    ' runs at least once and stops when PCount reaches NumEvents2.
                    Do
                        .PeData.Points = .PeData.Points + 1

                        ' Record DSchanged starts 16 × DSchanged bytes past CurAddr, plus 1 for
                        ' the one-based read position.
                        tempstring = ExtractText2(FileNum, CurAddr + (16 * DSchanged) + 1, 16)
                        If tempstring = "" Then
                            Err.Clear()
                            FileClose(FileNum)
                            Err.Clear()
                            Cursor.Current = Cursors.Default
                            ' fix cursor
                            MsgBox("Unable to Generate Graph - Data Block Empty")
                            Exit Sub
                        End If

                        tempTS = Left(tempstring, 7)
                        DataRateStr = ExtractTimeStamp(tempTS)

                        ' check for bogus time stamp
                        If DataRateStr = "" Then
                            Err.Clear()
                            FileClose(FileNum)
                            Err.Clear()
                            Cursor.Current = Cursors.Default
                            ' fix cursor
                            MsgBox("Unable to Generate Graph - Illegal Timestamp found")
                            Exit Sub
                        End If

                        ' Every series of this record shares this OA date as its X value.
                        CHours = DateFix.CDate_US(DataRateStr).ToOADate
                        AFile = 0

                        If (gDataSets And 1) Then
                            ' Battery is bytes 9-10 in tenths: 00 7B is 123, plotted as 12.3 with
                            ' the Volts label. Y values go to PeData.Y, while X values go to Xii.
                            tempsng = ((Asc(Mid(tempstring, 9, 1)) * 256) + Asc(Mid(tempstring, 10, 1))) / 10.0#
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If (gDataSets And 2) Then
                            ' Temperature is bytes 11-12. Any value above 255 has 65536 taken off,
                            ' so FF F6 (65526) plots as -10.
                            tempsng = (Asc(Mid(tempstring, 11, 1)) * 256) + Asc(Mid(tempstring, 12, 1))
                            If tempsng > 255 Then tempsng = tempsng - 65536.0#
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If (gDataSets And 4) Then
                            ' Bytes 13-14 are in tenths and are labeled Pct (%) on their axis.
                            tempsng = ((Asc(Mid(tempstring, 13, 1)) * 256) + Asc(Mid(tempstring, 14, 1))) / 10.0#
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If (gDataSets And 8) Then
                            ' Pump displacement is bytes 15-16, divided by 100000, 10000 or 1000
                            ' according to the unit type group. Types outside those groups plot
                            ' the raw count.
                            tempsng = ((Asc(Mid(tempstring, 15, 1)) * 256) + Asc(Mid(tempstring, 16, 1)))
                            If (AFType = 1) Or (AFType = 8) Then tempsng = tempsng / 100000.0#
                            If (AFType = 2) Or (AFType = 9) Then tempsng = tempsng / 10000.0#
                            If (AFType = 3) Or (AFType = 10) Or (AFType = 11) Then tempsng = tempsng / 1000.0#
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        ' Advancing and wrapping lets a full buffer continue from record 0 after
                        ' its last slot.
                        DSchanged = DSchanged + 1
                        If (DSchanged = NumEvents2) Then DSchanged = 0
                        ' PCount rises once per record, so every record adds exactly one point to
                        ' every chosen series.
                        PCount = PCount + 1
                    Loop Until PCount = NumEvents2

                    Err.Clear()
                    FileClose(FileNum)
                    Err.Clear()

                    ' fix cursor
                    Cursor.Current = Cursors.Default

                    ' Axis labels are applied in the same bit order as the series, so each axis
                    ' index matches its subset.
                    AFile = 0
                    If gDataSets And 1 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = "Volts"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If
                    If gDataSets And 2 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = "Celsius"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If
                    If gDataSets And 4 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = "Pct (%)"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If
                    If gDataSets And 8 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = "cc/Stroke"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    ' Up to four axes are set up; a NumAxes outside 1 to 4 gets no plotting method
                    ' set here.
                    Select Case NumAxes
                        Case 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                        Case 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                        Case 3
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.MultiAxesSubsets(2) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                        Case 4
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.MultiAxesSubsets(2) = 1
                            .PeGrid.MultiAxesSubsets(3) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 3
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                    End Select

                End With

            ' Tank Status reads its header from byte 193. Unlike Running Status it also needs the
            ' unit mode, and a mode of 0 ends the call silently.
            Case 3
                PlotForm.Text = "Tank Status"

                If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    AFType = ExtractUnitType(curFilename, 10)
                Else
                    AFType = ExtractUnitType(curFilename, 2)
                End If

                If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    AFMode = ExtractUnitMode(curFilename, 10)
                Else
                    AFMode = ExtractUnitMode(curFilename, 2)
                End If
                If AFMode = 0 Then Exit Sub

                ' locate new start if buffer full
                tempstring = ExtractText(curFilename, 193, 16)

                ' The header fields, start search and ring walk follow the same rules as Running
                ' Status, applied to this buffer.
                If tempstring = "" Then
                    MsgBox("Unable to Generate Graph - Error reading data.")
                    Exit Sub
                End If

                If (Asc(Left(tempstring, 1)) And &H80) Then BufFull = True Else BufFull = False
                NumEvents = (Asc(Mid(tempstring, 2, 1)) * 256) + Asc(Mid(tempstring, 3, 1))
                NumEvents2 = (Asc(Mid(tempstring, 7, 1)) * 256) + Asc(Mid(tempstring, 8, 1))
                CurAddr = (Asc(Mid(tempstring, 5, 1)) * 256) + Asc(Mid(tempstring, 6, 1))
                CurAddr = 4 * CurAddr

                IsNew = False
                If NumEvents = 0 Then AFile = 1 Else AFile = 0
                If (BufFull Or (NumEvents <> 0)) Then
                    Do
                        If (NumEvents + AFile + 1) = NumEvents2 Then IsNew = True
                        ' verify passed
                        If IsNew = False Then
                            tempstring = ExtractText(curFilename, (CurAddr + (16 * (NumEvents + AFile - 1)) + 1), 16)
                            If tempstring = "" Then
                                MsgBox("Unable to Generate Graph - Data Block Empty")
                                Exit Sub
                            End If
                            tempTS = Left(tempstring, 7)
                            DataRateStr = ExtractTimeStamp(tempTS)
                            If DataRateStr = "" Then IsNew = True
                        End If

                        If IsNew = False Then
                            tempstring = ExtractText(curFilename, (CurAddr + (16 * (NumEvents + AFile)) + 1), 16)
                            If tempstring = "" Then
                                MsgBox("Unable to Generate Graph - Data Block Empty")
                                Exit Sub
                            End If
                            tempTS = Left(tempstring, 7)
                            tempTS = ExtractTimeStamp(tempTS)
                            If tempTS = "" Then IsNew = True
                        End If

                        If IsNew = False Then
                            If DateFix.CDate_US(tempTS).ToOADate >= DateFix.CDate_US(DataRateStr).ToOADate Then
                                AFile = AFile + 1
                                If AFile = 32 Then IsNew = True
                            Else
                                IsNew = True
                            End If
                        End If
                    Loop Until (IsNew = True)

                    NumEvents = NumEvents + AFile

                End If

                If (Not (BufFull)) And (NumEvents < 2) Then
                    MsgBox("Unable to Generate Graph - Insufficient data to plot")
                    Exit Sub
                End If

                tempstring = ExtractText(curFilename, 193, 16)

                ' As before, a full buffer uses header bytes 7-8 and one that is not full uses the
                ' searched count.
                If Not (BufFull) Then NumEvents2 = NumEvents Else NumEvents2 = (Asc(Mid(tempstring, 7, 1)) * 256) + Asc(Mid(tempstring, 8, 1))

                With PlotForm.psgoGraph
                    .PeString.MainTitle = "Tank Status"

                    NumAxes = GetNumAxes(gDataSets)
                    .PeData.Subsets = NumAxes
                    .PeData.Points = 0
                    .PeData.SubsetByPoint = False
                    .PeData.UsingXDataii = True
                    .PeConfigure.PrepareImages = True

                    AFile = 0

                    If gDataSets And 1 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Exp. Tank Press." Else .PeString.SubsetLabels(AFile) = "Exp. Tank Press."
                        AFile = AFile + 1
                    End If
                    If gDataSets And 2 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Temperature" Else .PeString.SubsetLabels(AFile) = "Temperature"
                        AFile = AFile + 1
                    End If
                    If gDataSets And 4 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Odorant Inlet Press." Else .PeString.SubsetLabels(AFile) = "Odorant Inlet Press."
                        AFile = AFile + 1
                    End If
                    If gDataSets And 8 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Bulk Tank Level" Else .PeString.SubsetLabels(AFile) = "Bulk Tank Level"
                    End If

                    FileNum = FreeFile()

                    FileOpen(FileNum, curFilename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

                    ' File open error show msg and exit
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(FileNum)
                        Err.Clear()
                        MsgBox("Unable to Generate Graph - Error reading data.")
                        Exit Sub
                    End If

                    PCount = 0

                    If Not (BufFull) Then
                        DSchanged = 0
                    Else
                        DSchanged = NumEvents
                    End If

                    If BufFull Then NumEvents2 = NumEvents2 - 1
                    If (DSchanged = NumEvents2) Then DSchanged = 0

                    ' fix cursor
                    Cursor.Current = Cursors.WaitCursor

                    Do
                        .PeData.Points = .PeData.Points + 1

                        tempstring = ExtractText2(FileNum, CurAddr + (16 * DSchanged) + 1, 16)
                        If tempstring = "" Then
                            Err.Clear()
                            FileClose(FileNum)
                            Err.Clear()
                            Cursor.Current = Cursors.Default
                            ' fix cursor
                            MsgBox("Unable to Generate Graph - Data Block Empty")
                            Exit Sub
                        End If

                        tempTS = Left(tempstring, 7)
                        DataRateStr = ExtractTimeStamp(tempTS)

                        ' check for bogus time stamp
                        If DataRateStr = "" Then
                            Err.Clear()
                            FileClose(FileNum)
                            Err.Clear()
                            Cursor.Current = Cursors.Default
                            ' fix cursor
                            MsgBox("Unable to Generate Graph - Illegal Timestamp found")
                            Exit Sub
                        End If

                        CHours = DateFix.CDate_US(DataRateStr).ToOADate
                        AFile = 0

                        If (gDataSets And 1) Then
                            ' Pressures are in tenths, and modes 2 and 4 divide by a further 100:
                            ' raw 1234 plots as 123.4, or as 1.234 in those modes.
                            tempsng = ((Asc(Mid(tempstring, 9, 1)) * 256) + Asc(Mid(tempstring, 10, 1))) / 10.0#
                            If (AFMode = 2) Or (AFMode = 4) Then tempsng = tempsng / 100.0#   ' if v.2 we lost a digit of the pressure
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If (gDataSets And 2) Then
                            tempsng = (Asc(Mid(tempstring, 11, 1)) * 256) + Asc(Mid(tempstring, 12, 1))
                            ' Temperature uses the same above-255 rule as Running Status.
                            If tempsng > 255 Then tempsng = tempsng - 65536.0#
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If (gDataSets And 4) Then
                            ' Odorant inlet pressure, bytes 13-14, is scaled like the expansion
                            ' tank pressure.
                            tempsng = ((Asc(Mid(tempstring, 13, 1)) * 256) + Asc(Mid(tempstring, 14, 1))) / 10.0#
                            If (AFMode = 2) Or (AFMode = 4) Then tempsng = tempsng / 100.0#   ' if v.2 we lost a digit of the pressure
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If (gDataSets And 8) Then
                            ' Bulk tank level is bytes 15-16 with no scaling, labeled Pct (%).
                            tempsng = (Asc(Mid(tempstring, 15, 1)) * 256) + Asc(Mid(tempstring, 16, 1))
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        DSchanged = DSchanged + 1
                        If (DSchanged = NumEvents2) Then DSchanged = 0
                        PCount = PCount + 1
                    Loop Until PCount = NumEvents2

                    Err.Clear()
                    FileClose(FileNum)
                    Err.Clear()

                    ' fix cursor
                    Cursor.Current = Cursors.Default

                    AFile = 0
                    If gDataSets And 1 Then
                        .PeGrid.WorkingAxis = AFile
                        ' ExpTankUnits supplies the label for both pressure axes of this chart.
                        .PeString.YAxisLabel = ExpTankUnits(AFType, AFMode)
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If
                    If gDataSets And 2 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = "Celsius"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If
                    If gDataSets And 4 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = ExpTankUnits(AFType, AFMode)
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If
                    If gDataSets And 8 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = "Pct (%)"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    Select Case NumAxes
                        Case 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                        Case 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                        Case 3
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.MultiAxesSubsets(2) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                        Case 4
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.MultiAxesSubsets(2) = 1
                            .PeGrid.MultiAxesSubsets(3) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 3
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                    End Select

                End With


            ' Pump Performance reads its header from byte 209. Its series are expansion tank
            ' pressure, temperature, pump displacement and verometer level.
            Case 4
                PlotForm.Text = "Pump Performance"
                ' render graphic

                If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    AFType = ExtractUnitType(curFilename, 10)
                Else
                    AFType = ExtractUnitType(curFilename, 2)
                End If

                If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    AFMode = ExtractUnitMode(curFilename, 10)
                Else
                    AFMode = ExtractUnitMode(curFilename, 2)
                End If
                If AFMode = 0 Then Exit Sub

                ' locate new start if buffer full
                tempstring = ExtractText(curFilename, 209, 16)

                If tempstring = "" Then
                    frmPlot.Close()
                    MsgBox("Unable to Generate Graph - Error reading data.")
                    Exit Sub
                End If

                ' The header and start search follow the Running Status rules for this buffer.
                If (Asc(Left(tempstring, 1)) And &H80) Then BufFull = True Else BufFull = False
                NumEvents = (Asc(Mid(tempstring, 2, 1)) * 256) + Asc(Mid(tempstring, 3, 1))
                NumEvents2 = (Asc(Mid(tempstring, 7, 1)) * 256) + Asc(Mid(tempstring, 8, 1))
                CurAddr = (Asc(Mid(tempstring, 5, 1)) * 256) + Asc(Mid(tempstring, 6, 1))
                CurAddr = 4 * CurAddr

                IsNew = False
                If NumEvents = 0 Then AFile = 1 Else AFile = 0
                If (BufFull Or (NumEvents <> 0)) Then
                    Do
                        If (NumEvents + AFile + 1) = NumEvents2 Then IsNew = True
                        ' verify passed
                        If IsNew = False Then
                            tempstring = ExtractText(curFilename, (CurAddr + (16 * (NumEvents + AFile - 1)) + 1), 16)
                            If tempstring = "" Then
                                MsgBox("Unable to Generate Graph - Data Block Empty")
                                Exit Sub
                            End If
                            tempTS = Left(tempstring, 7)
                            DataRateStr = ExtractTimeStamp(tempTS)
                            If DataRateStr = "" Then IsNew = True
                        End If

                        If IsNew = False Then
                            tempstring = ExtractText(curFilename, (CurAddr + (16 * (NumEvents + AFile)) + 1), 16)
                            If tempstring = "" Then
                                MsgBox("Unable to Generate Graph - Data Block Empty")
                                Exit Sub
                            End If
                            tempTS = Left(tempstring, 7)
                            tempTS = ExtractTimeStamp(tempTS)
                            If tempTS = "" Then IsNew = True
                        End If

                        If IsNew = False Then
                            If DateFix.CDate_US(tempTS).ToOADate >= DateFix.CDate_US(DataRateStr).ToOADate Then
                                AFile = AFile + 1
                                If AFile = 32 Then IsNew = True
                            Else
                                IsNew = True
                            End If
                        End If
                    Loop Until (IsNew = True)

                    NumEvents = NumEvents + AFile

                End If

                If (Not (BufFull)) And (NumEvents < 2) Then
                    MsgBox("Unable to Generate Graph - Insufficient data to plot")
                    Exit Sub
                End If

                tempstring = ExtractText(curFilename, 209, 16)

                If Not (BufFull) Then NumEvents2 = NumEvents Else NumEvents2 = (Asc(Mid(tempstring, 7, 1)) * 256) + Asc(Mid(tempstring, 8, 1))

                With PlotForm.psgoGraph
                    .PeString.MainTitle = "Pump Performance"

                    NumAxes = GetNumAxes(gDataSets)
                    .PeData.Subsets = NumAxes
                    .PeData.Points = 0
                    .PeData.UsingXDataii = True
                    .PeData.SubsetByPoint = False
                    .PeConfigure.PrepareImages = True

                    AFile = 0

                    If gDataSets And 1 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Exp. Tank Press." Else .PeString.SubsetLabels(AFile) = "Exp. Tank Press."
                        AFile = AFile + 1
                    End If
                    If gDataSets And 2 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Temperature" Else .PeString.SubsetLabels(AFile) = "Temperature"
                        AFile = AFile + 1
                    End If
                    If gDataSets And 4 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Pump Disp" Else .PeString.SubsetLabels(AFile) = "Pump Disp"
                        AFile = AFile + 1
                    End If
                    If gDataSets And 8 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Verometer Level" Else .PeString.SubsetLabels(AFile) = "Verometer Level"
                    End If

                    FileNum = FreeFile()

                    FileOpen(FileNum, curFilename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

                    ' File open error show msg and exit
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(FileNum)
                        Err.Clear()
                        MsgBox("Unable to Generate Graph - Error reading data.")
                        Exit Sub
                    End If

                    PCount = 0

                    If Not (BufFull) Then
                        DSchanged = 0
                    Else
                        DSchanged = NumEvents
                    End If

                    If BufFull Then NumEvents2 = NumEvents2 - 1
                    If (DSchanged = NumEvents2) Then DSchanged = 0

                    ' fix cursor
                    Cursor.Current = Cursors.WaitCursor

                    Do
                        .PeData.Points = .PeData.Points + 1

                        tempstring = ExtractText2(FileNum, CurAddr + (16 * DSchanged) + 1, 16)
                        If tempstring = "" Then
                            Err.Clear()
                            FileClose(FileNum)
                            Err.Clear()
                            Cursor.Current = Cursors.Default
                            ' fix cursor
                            MsgBox("Unable to Generate Graph - Data Block Empty")
                            Exit Sub
                        End If

                        tempTS = Left(tempstring, 7)
                        DataRateStr = ExtractTimeStamp(tempTS)

                        ' check for bogus time stamp
                        If DataRateStr = "" Then
                            Err.Clear()
                            FileClose(FileNum)
                            Err.Clear()
                            Cursor.Current = Cursors.Default
                            ' fix cursor
                            MsgBox("Unable to Generate Graph - Illegal Timestamp found")
                            Exit Sub
                        End If

                        CHours = DateFix.CDate_US(DataRateStr).ToOADate
                        AFile = 0

                        If (gDataSets And 1) Then
                            tempsng = ((Asc(Mid(tempstring, 9, 1)) * 256) + Asc(Mid(tempstring, 10, 1))) / 10.0#
                            ' Pressure in tenths, divided by a further 100 in modes 2 and 4.
                            If (AFMode = 2) Or (AFMode = 4) Then tempsng = tempsng / 100.0#   ' if v.2 we lost a digit of the pressure
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If (gDataSets And 2) Then
                            tempsng = (Asc(Mid(tempstring, 11, 1)) * 256) + Asc(Mid(tempstring, 12, 1))
                            If tempsng > 255 Then tempsng = tempsng - 65536.0#
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If (gDataSets And 4) Then
                            ' Pump displacement here is bytes 13-14, scaled by unit type group as
                            ' in Running Status.
                            tempsng = (Asc(Mid(tempstring, 13, 1)) * 256) + Asc(Mid(tempstring, 14, 1))
                            If (AFType = 1) Or (AFType = 8) Then tempsng = tempsng / 100000.0#
                            If (AFType = 2) Or (AFType = 9) Then tempsng = tempsng / 10000.0#
                            If (AFType = 3) Or (AFType = 10) Or (AFType = 11) Then tempsng = tempsng / 1000.0#
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If (gDataSets And 8) Then
                            ' Verometer level is bytes 15-16 in tenths, labeled Pct (%).
                            tempsng = ((Asc(Mid(tempstring, 15, 1)) * 256) + Asc(Mid(tempstring, 16, 1))) / 10.0#
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        DSchanged = DSchanged + 1
                        If (DSchanged = NumEvents2) Then DSchanged = 0
                        PCount = PCount + 1
                    Loop Until PCount = NumEvents2

                    Err.Clear()
                    FileClose(FileNum)
                    Err.Clear()

                    ' fix cursor
                    Cursor.Current = Cursors.Default

                    AFile = 0

                    If gDataSets And 1 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = ExpTankUnits(AFType, AFMode)
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    If gDataSets And 2 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = "Celsius"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    If gDataSets And 4 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = "cc/Stroke"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    If gDataSets And 8 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = "Pct (%)"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    Select Case NumAxes
                        Case 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                        Case 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                        Case 3
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.MultiAxesSubsets(2) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                        Case 4
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.MultiAxesSubsets(2) = 1
                            .PeGrid.MultiAxesSubsets(3) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 3
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                    End Select

                End With

            ' Verometer Performance reads its header from byte 225 and follows the same header,
            ' search and ring rules as the other status charts.
            Case 5 'verometer
                PlotForm.Text = "Verometer Performance"
                ' render graphic

                If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    AFType = ExtractUnitType(curFilename, 10)
                Else
                    AFType = ExtractUnitType(curFilename, 2)
                End If

                If (curFileType = 10) Or (curFileType = 11) Or (curFileType = 12) Then
                    AFMode = ExtractUnitMode(curFilename, 10)
                Else
                    AFMode = ExtractUnitMode(curFilename, 2)
                End If
                If AFMode = 0 Then Exit Sub

                ' locate new start if buffer full
                tempstring = ExtractText(curFilename, 225, 16)

                If tempstring = "" Then
                    MsgBox("Unable to Generate Graph - Error reading data.")
                    Exit Sub
                End If

                If (Asc(Left(tempstring, 1)) And &H80) Then BufFull = True Else BufFull = False
                NumEvents = (Asc(Mid(tempstring, 2, 1)) * 256) + Asc(Mid(tempstring, 3, 1))
                NumEvents2 = (Asc(Mid(tempstring, 7, 1)) * 256) + Asc(Mid(tempstring, 8, 1))
                CurAddr = (Asc(Mid(tempstring, 5, 1)) * 256) + Asc(Mid(tempstring, 6, 1))
                CurAddr = 4 * CurAddr

                IsNew = False
                If NumEvents = 0 Then AFile = 1 Else AFile = 0
                If (BufFull Or (NumEvents <> 0)) Then
                    Do
                        If (NumEvents + AFile + 1) = NumEvents2 Then IsNew = True
                        ' verify passed
                        If IsNew = False Then
                            tempstring = ExtractText(curFilename, (CurAddr + (16 * (NumEvents + AFile - 1)) + 1), 16)
                            If tempstring = "" Then
                                MsgBox("Unable to Generate Graph - Data Block Empty")
                                Exit Sub
                            End If
                            tempTS = Left(tempstring, 7)
                            DataRateStr = ExtractTimeStamp(tempTS)
                            If DataRateStr = "" Then IsNew = True
                        End If

                        If IsNew = False Then
                            tempstring = ExtractText(curFilename, (CurAddr + (16 * (NumEvents + AFile)) + 1), 16)
                            If tempstring = "" Then
                                MsgBox("Unable to Generate Graph - Data Block Empty")
                                Exit Sub
                            End If
                            tempTS = Left(tempstring, 7)
                            tempTS = ExtractTimeStamp(tempTS)
                            If tempTS = "" Then IsNew = True
                        End If

                        If IsNew = False Then
                            If DateFix.CDate_US(tempTS).ToOADate >= DateFix.CDate_US(DataRateStr).ToOADate Then
                                AFile = AFile + 1
                                If AFile = 32 Then IsNew = True
                            Else
                                IsNew = True
                            End If
                        End If
                    Loop Until (IsNew = True)

                    NumEvents = NumEvents + AFile

                End If

                If (Not (BufFull)) And (NumEvents < 2) Then
                    MsgBox("Unable to Generate Graph - Insufficient data to plot")
                    Exit Sub
                End If

                tempstring = ExtractText(curFilename, 225, 16)

                ' A full buffer again takes its count from header bytes 7-8.
                If Not (BufFull) Then NumEvents2 = NumEvents Else NumEvents2 = (Asc(Mid(tempstring, 7, 1)) * 256) + Asc(Mid(tempstring, 8, 1))

                With PlotForm.psgoGraph
                    .PeString.MainTitle = "Verometer Performance"

                    NumAxes = GetNumAxes(gDataSets)
                    .PeData.Subsets = NumAxes
                    .PeData.Points = 0
                    .PeData.UsingXDataii = True
                    .PeData.SubsetByPoint = False
                    .PeConfigure.PrepareImages = True

                    AFile = 0

                    If gDataSets And 1 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Differential Press." Else .PeString.SubsetLabels(AFile) = "Differential Press."
                        AFile = AFile + 1
                    End If

                    If gDataSets And 2 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Exp. Tank Press." Else .PeString.SubsetLabels(AFile) = "Exp. Tank Press."
                        AFile = AFile + 1
                    End If

                    If gDataSets And 4 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Odorant Inlet Press." Else .PeString.SubsetLabels(AFile) = "Odorant Inlet Press."
                        AFile = AFile + 1
                    End If

                    If gDataSets And 8 Then
                        If (NumAxes = 1) Then .PeString.SubTitle = "Verometer Level" Else .PeString.SubsetLabels(AFile) = "Verometer Level"
                    End If

                    FileNum = FreeFile()

                    FileOpen(FileNum, curFilename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

                    ' File open error show msg and exit
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(FileNum)
                        Err.Clear()
                        MsgBox("Unable to Generate Graph - Error reading data.")
                        Exit Sub
                    End If

                    PCount = 0

                    If Not (BufFull) Then
                        DSchanged = 0
                    Else
                        DSchanged = NumEvents
                    End If

                    If BufFull Then NumEvents2 = NumEvents2 - 1
                    If (DSchanged = NumEvents2) Then DSchanged = 0

                    ' fix cursor
                    Cursor.Current = Cursors.WaitCursor

                    Do
                        .PeData.Points = .PeData.Points + 1

                        tempstring = ExtractText2(FileNum, CurAddr + (16 * DSchanged) + 1, 16)
                        If tempstring = "" Then
                            Err.Clear()
                            FileClose(FileNum)
                            Err.Clear()
                            Cursor.Current = Cursors.Default
                            ' fix cursor
                            MsgBox("Unable to Generate Graph - Data Block Empty")
                            Exit Sub
                        End If

                        tempTS = Left(tempstring, 7)
                        DataRateStr = ExtractTimeStamp(tempTS)

                        ' check for bogus time stamp
                        If DataRateStr = "" Then
                            Err.Clear()
                            FileClose(FileNum)
                            Err.Clear()
                            Cursor.Current = Cursors.Default
                            ' fix cursor
                            MsgBox("Unable to Generate Graph - Illegal Timestamp found")
                            Exit Sub
                        End If

                        CHours = DateFix.CDate_US(DataRateStr).ToOADate
                        AFile = 0

                        If (gDataSets And 1) Then
                            ' Differential pressure is a signed 16-bit value: anything above 32767
                            ' has 65536 taken off before the tenths and mode scaling, so FF 9C
                            ' (65436) gives -100 and then -10.0. The temperature fields in the
                            ' other charts use a threshold of 255 instead.
                            tempsng = (Asc(Mid(tempstring, 9, 1)) * 256) + Asc(Mid(tempstring, 10, 1))
                            If tempsng > 32767 Then tempsng = tempsng - 65536.0#
                            tempsng = tempsng / 10.0#
                            If (AFMode = 2) Or (AFMode = 4) Then tempsng = tempsng / 100.0#   ' if v.2 we lost a digit of the pressure
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If gDataSets And 2 Then
                            ' Expansion tank pressure, bytes 11-12, is in tenths and divided by a
                            ' further 100 in modes 2 and 4.
                            tempsng = ((Asc(Mid(tempstring, 11, 1)) * 256) + Asc(Mid(tempstring, 12, 1))) / 10.0#
                            If (AFMode = 2) Or (AFMode = 4) Then tempsng = tempsng / 100.0#   ' if v.2 we lost a digit of the pressure
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If gDataSets And 4 Then
                            tempsng = ((Asc(Mid(tempstring, 13, 1)) * 256) + Asc(Mid(tempstring, 14, 1))) / 10.0#
                            ' Odorant inlet pressure, bytes 13-14, uses the same scaling.
                            If (AFMode = 2) Or (AFMode = 4) Then tempsng = tempsng / 100.0#  ' if v.2 we lost a digit of the pressure
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        If gDataSets And 8 Then
                            ' Verometer level is bytes 15-16 in tenths.
                            tempsng = ((Asc(Mid(tempstring, 15, 1)) * 256) + Asc(Mid(tempstring, 16, 1))) / 10.0#
                            .PeData.Xii(AFile, PCount) = CHours
                            .PeData.Y(AFile, PCount) = tempsng
                            AFile = AFile + 1
                        End If

                        DSchanged = DSchanged + 1
                        If (DSchanged = NumEvents2) Then DSchanged = 0
                        PCount = PCount + 1
                    Loop Until PCount = NumEvents2

                    Err.Clear()
                    FileClose(FileNum)
                    Err.Clear()

                    ' fix cursor
                    Cursor.Current = Cursors.Default

                    AFile = 0

                    If gDataSets And 1 Then
                        .PeGrid.WorkingAxis = AFile
                        ' All three pressure axes take their label from ExpTankUnits.
                        .PeString.YAxisLabel = ExpTankUnits(AFType, AFMode)
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    If gDataSets And 2 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = ExpTankUnits(AFType, AFMode)
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    If gDataSets And 4 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = ExpTankUnits(AFType, AFMode)
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    If gDataSets And 8 Then
                        .PeGrid.WorkingAxis = AFile
                        .PeString.YAxisLabel = "Pct (%)"
                        .PeGrid.Configure.YAxisScaleControl = Gigasoft.ProEssentials.Enums.ScaleControl.Normal
                        .PeGrid.WorkingAxis = 0
                        AFile = AFile + 1
                    End If

                    Select Case NumAxes
                        Case 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                        Case 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                        Case 3
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.MultiAxesSubsets(2) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                        Case 4
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.MultiAxesSubsets(0) = 1
                            .PeGrid.MultiAxesSubsets(1) = 1
                            .PeGrid.MultiAxesSubsets(2) = 1
                            .PeGrid.MultiAxesSubsets(3) = 1
                            .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.Thick
                            .PeGrid.WorkingAxis = 1
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 2
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 3
                            .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                            .PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large
                            .PeGrid.WorkingAxis = 0
                    End Select

                End With


        End Select

        ' This is reached only when no branch exited early. ShowDialog blocks until the form
        ' closes, and Dispose then releases it.
        PlotForm.ShowDialog()
        PlotForm.Dispose()

    End Sub

End Module
