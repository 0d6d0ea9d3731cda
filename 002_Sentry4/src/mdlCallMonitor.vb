''' <summary>
''' Keeps a call monitoring log on disk and mirrors it in the main form's list view, and fills the
''' poll-data popup from a chosen record. The log holds up to 200 records of exactly 700 bytes each,
''' newest first. AddToMonitorMsgQueue rewrites the log through a temporary file, MonitorLogCount
''' checks its size and resets it when the size is invalid, and ExtractCallInData reads one record
''' by its 1-based index. FillMonitorDataPopup decodes the status block of an OK record into labels,
''' gauges and an alarm list. For alarm call-ins it also saves the 496-character alarm block, unit
''' type, unit mode and pump setpoint in module fields. ExtractRawAlarmData, ExtractAlarmCount and
''' FillAlarmData read those fields, so FillMonitorDataPopup must run before them.
''' </summary>
Module mdlCallMonitor

    ''' <summary>
    ''' Caps the log at 200 records. MonitorLogCount treats a larger file as corrupt and resets it,
    ''' and AddToMonitorMsgQueue drops the oldest record once this count is reached.
    ''' </summary>
    Private Const MonitorLogEntries As Short = 200
    Private MonLogData(MonitorLogEntries) As String

    ''' <summary>
    ''' Holds the 496-character alarm block of the alarm call-in record last shown by
    ''' FillMonitorDataPopup. ExtractRawAlarmData and ExtractAlarmCount return empty or zero unless
    ''' it holds exactly 496 characters.
    ''' </summary>
    Private AlarmLogData As String
    ''' <summary>
    ''' Unit type, unit mode and pump displacement setpoint are captured together with AlarmLogData,
    ''' so FillAlarmData can scale and label alarm snapshots without rereading the originating
    ''' record.
    ''' </summary>
    Private AlarmLogUnitType As Short
    Private AlarmLogUnitMode As Short
    Private AlarmLogPumpDispSet As Single

    ''' <summary>
    ''' Name of the log file, resolved against the application directory. Every record is 700 bytes,
    ''' so the file length must be a multiple of 700.
    ''' </summary>
    Public Const CallInFileName As String = "AlarmLog.log"

    ''' <summary>
    ''' Resets the log: InitCallInLogFile recreates an empty file, then the list view and the
    ''' from/to range labels are blanked. bSuccess becomes True whenever the body completes, because
    ''' InitCallInLogFile swallows its own file errors.
    ''' </summary>
    Public Function ClearMonitorMsgQueue() As Boolean
        Dim bSuccess As Boolean
        bSuccess = False
        InitCallInLogFile()
        frmMain.lvMonitoringLog.Items.Clear()
        frmMain.lblLogFrom.Text = "--/--/---- (--:--)"
        frmMain.lblLogTo.Text = "--/--/---- (--:--)"
        bSuccess = True
        Return bSuccess
    End Function

    ''' <summary>
    ''' Deletes the log file and creates it again with zero length. Every step runs under On Error
    ''' Resume Next, and each error is cleared before the next step. A failing open still attempts a
    ''' close.
    ''' </summary>
    Public Function InitCallInLogFile() As Boolean
        Dim iFile As Short
        Dim callInFileNum As Short

        InitCallInLogFile = False
        On Error Resume Next

        ' Deleting first makes the Output open below start from zero bytes. An error here, such as
        ' the file not existing yet, is cleared so that creation still proceeds.
        Kill(My.Application.Info.DirectoryPath & "\" & CallInFileName)
        Err.Clear()

        callInFileNum = FreeFile()
        If Err.Number <> 0 Then
            Err.Clear()
        Else
            ' Opening in Output mode creates the file, and closing it at once leaves an empty log
            ' of 0 records. MonitorLogCount accepts this because 0 Mod 700 is 0.
            FileOpen(callInFileNum, My.Application.Info.DirectoryPath & "\" & CallInFileName, OpenMode.Output) ' create new file
            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(callInFileNum)
                Err.Clear()
            Else
                FileClose(callInFileNum)
                If Err.Number <> 0 Then
                    Err.Clear()
                Else     ' init call-in log successful
                End If
            End If
        End If

    End Function


    ''' <summary>
    ''' Prepends MessageString to the log as a new 700-byte record. The new record is written to
    ''' calltmp.tmp, the existing records are copied after it, and the temp file then replaces the
    ''' log. The list view gets a new top row and the from/to date labels are recomputed. A file
    ''' error before the swap clears Err and abandons the update, leaving the old log in place.
    ''' </summary>
    Public Sub AddToMonitorMsgQueue(ByRef MessageString As String)
        ' each log entry is padded to 700 characters
        Dim iFile As Short
        Dim iEntries As Short

        Dim i, j, k As Short
        Dim n As Integer ' used for indexing into file during reads
        Dim iFile2 As Short
        Dim bChar As Byte
        Dim lvItem As System.Windows.Forms.ListViewItem
        Dim Dte As String
        Dim NewFormat As Double
        Dim MaxFormat As Double
        Dim MinFormat As Double

        Dim TempString As String

        On Error Resume Next
        Err.Clear()

        ' Removes any temp file left by an earlier interrupted update, so the Output open below
        ' starts empty.
        Kill(My.Application.Info.DirectoryPath & "\" & "calltmp.tmp")
        Err.Clear()

        iFile = FreeFile()
        If Err.Number <> 0 Then
            Err.Clear()
        Else

            FileOpen(iFile, My.Application.Info.DirectoryPath & "\" & "calltmp.tmp", OpenMode.Output) ' create new file

            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(iFile)
                Err.Clear()
            Else

                ' Pads the message with Chr(0) to 700 characters so that every record occupies the
                ' same span, and record n starts at byte (n-1)*700+1. A 120-character message gets
                ' 580 zero characters appended.
                TempString = MessageString
                Do While Len(TempString) < 700
                    TempString = TempString + Chr(0)
                Loop
                ' Print writes the text without appending a line break, so nothing separates this
                ' record from the copied ones that follow.
                Print(iFile, TempString)

                If Err.Number <> 0 Then
                    Err.Clear()
                    FileClose(iFile)
                    Err.Clear()
                Else     ' print successful; append remainder of file
                    ' Counting the existing records also validates the log. If the size is not a
                    ' multiple of 700 or exceeds 200 records, the log is reset and nothing is
                    ' copied.
                    iEntries = MonitorLogCount()
                    If iEntries > 0 Then

                        iFile2 = FreeFile()
                        If Err.Number <> 0 Then
                            Err.Clear()
                            FileClose(iFile2)
                            Err.Clear()
                            FileClose(iFile)
                            Err.Clear()
                            Exit Sub
                        End If
                        FileOpen(iFile2, My.Application.Info.DirectoryPath & "\AlarmLog.log", OpenMode.Binary)
                        If Err.Number <> 0 Then
                            Err.Clear()
                            FileClose(iFile2)
                            Err.Clear()
                            FileClose(iFile)
                            Err.Clear()
                            Exit Sub
                        End If

                        ' When the log is already full, only the first 199 old records are copied.
                        ' With the new record the file stays at 200, and the oldest (last) record
                        ' is dropped. Below the cap all iEntries records are copied.
                        If iEntries = MonitorLogEntries Then
                            j = MonitorLogEntries - 1
                        Else
                            j = iEntries
                        End If

                        For i = 1 To j
                            ' Copies record i byte by byte in binary mode; for i = 2 that is bytes
                            ' 701 to 1400. Each byte is written with Print as a one-character
                            ' string.
                            For n = (i - 1) * 700 + 1 To (i - 1) * 700 + 700 'per iteration, read 700 bytes
                                FileGet(iFile2, bChar, n)
                                If Err.Number <> 0 Then
                                    Err.Clear()
                                    FileClose(iFile2)
                                    Err.Clear()
                                    FileClose(iFile)
                                    Err.Clear()
                                    Exit Sub
                                End If
                                Print(iFile, Chr(bChar))
                                If Err.Number <> 0 Then
                                    Err.Clear()
                                    FileClose(iFile2)
                                    Err.Clear()
                                    FileClose(iFile)
                                    Err.Clear()
                                    Exit Sub
                                End If
                            Next n
                        Next i

                        FileClose(iFile2)
                        If Err.Number <> 0 Then

                            Err.Clear()
                            FileClose(iFile2)
                            Err.Clear()
                            FileClose(iFile)
                            Err.Clear()
                            Exit Sub

                        End If

                    End If

                    ' The temp file must be closed before it can be renamed over the log.
                    FileClose(iFile)
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(iFile)
                        Err.Clear()
                    Else  ' Call-In File update successful
                        Err.Clear()

                        ' The old log is deleted first because Rename raises an error when the
                        ' target name already exists.
                        Kill(My.Application.Info.DirectoryPath & "\" & CallInFileName)
                        Err.Clear()

                        Rename(My.Application.Info.DirectoryPath & "\" & "calltmp.tmp", My.Application.Info.DirectoryPath & "\" & "AlarmLog.log")
                        Err.Clear()

                        ' Mirrors the record dropped from the file. When the log is at 200 records
                        ' and the list also shows 200 rows, the bottom (oldest) row is removed
                        ' before the new row is inserted at the top.
                        If MonitorLogCount() = MonitorLogEntries Then
                            If frmMain.lvMonitoringLog.Items.Count = MonitorLogEntries Then
                                frmMain.lvMonitoringLog.Items.RemoveAt(MonitorLogEntries - 1)
                            End If
                        End If

                        ' The new row is inserted at index 0, so the list stays newest first and
                        ' matches the record order in the file. Characters 3 to 8 of the message
                        ' supply both the date column and the time column.
                        lvItem = frmMain.lvMonitoringLog.Items.Insert(0, "")
                        lvItem.Text = Trim(ExtractMonDate(Mid(MessageString, 3, 6)))                ' date
                        ' SubItems may already hold entries, so each column is set in place when
                        ' present and inserted at its index otherwise. The columns are 0 date, 1
                        ' time, 2 location, 3 task, 4 status and 5 alarm count.
                        If lvItem.SubItems.Count > 1 Then
                            lvItem.SubItems.Item(1).Text = Trim(ExtractMonTime(Mid(MessageString, 3, 6))) ' time
                        Else
                            lvItem.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(ExtractMonTime(Mid(MessageString, 3, 6)))))
                        End If
                        If lvItem.SubItems.Count > 3 Then
                            lvItem.SubItems.Item(3).Text = Trim(ExtractMonTaskText(MessageString))     ' task
                        Else
                            lvItem.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(ExtractMonTaskText(MessageString))))
                        End If
                        If lvItem.SubItems.Count > 4 Then
                            lvItem.SubItems.Item(4).Text = Trim(ExtractMonTaskStatus(MessageString))    ' status
                        Else
                            lvItem.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(ExtractMonTaskStatus(MessageString))))
                        End If

                        ' Messages of 8 characters or fewer carry only the header, and for these
                        ' the location and alarm count show "-". Longer messages supply the
                        ' location from characters 175 to 199 and the alarm count from the 102
                        ' characters starting at character 9.
                        If Len(MessageString) > 8 Then
                            If lvItem.SubItems.Count > 2 Then
                                lvItem.SubItems.Item(2).Text = Trim(ExtractMonLocation(MessageString))    ' location
                            Else
                                lvItem.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(ExtractMonLocation(MessageString))))
                            End If
                            TempString = Mid(MessageString, 9, 102)
                            If lvItem.SubItems.Count > 5 Then
                                lvItem.SubItems.Item(5).Text = bralalixFormat(mdlController.ExtractAlarmCount(TempString), CStr(0))   ' alarms
                            Else
                                lvItem.SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, bralalixFormat(mdlController.ExtractAlarmCount(TempString), CStr(0))))
                            End If
                        Else
                            If lvItem.SubItems.Count > 2 Then
                                lvItem.SubItems.Item(2).Text = "-"    ' no location specified
                            Else
                                lvItem.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "-"))
                            End If
                            If lvItem.SubItems.Count > 5 Then
                                lvItem.SubItems.Item(5).Text = "-"   ' no alarms specified
                            Else
                                lvItem.SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "-"))
                            End If
                        End If
                        lvItem.Selected = True

                        ' Recomputes the shown date range over all rows rather than just the new
                        ' entry, because dropping the oldest row can raise the minimum. The loop
                        ' reads list rows 0 to count-1, so it relies on the list holding at least
                        ' as many rows as the file has records.
                        If MonitorLogCount() = 0 Then
                            frmMain.lblLogFrom.Text = "--/--/---- (--:--)"
                            frmMain.lblLogTo.Text = "--/--/---- (--:--)"
                        Else
                            MinFormat = 0
                            MaxFormat = 0
                            For j = 1 To MonitorLogCount()
                                ' The row's date and time text is formatted through bralalixFormat
                                ' with "MM/dd/yyyy HH:mm" and converted with CDate_US. It then
                                ' becomes an OLE Automation date (a Double), so rows compare
                                ' numerically in time order.
                                NewFormat = MM_N400.DateFix.CDate_US(mdlBRALALIX.bralalixFormat(frmMain.lvMonitoringLog.Items.Item(j - 1).Text & " " & frmMain.lvMonitoringLog.Items.Item(j - 1).SubItems.Item(1).Text, "MM/dd/yyyy HH:mm")).ToOADate()
                                ' The first row seeds both the minimum and the maximum, and later
                                ' rows widen the range. For rows at 09:00, 08:30 and 10:15 on one
                                ' day, the labels become 08:30 and 10:15.
                                If (j = 1) Then
                                    MinFormat = NewFormat
                                    MaxFormat = NewFormat
                                Else
                                    If (NewFormat < MinFormat) Then
                                        MinFormat = NewFormat
                                    End If
                                    If (NewFormat > MaxFormat) Then
                                        MaxFormat = NewFormat
                                    End If
                                End If
                            Next
                            frmMain.lblLogFrom.Text = mdlBRALALIX.bralalixFormat(DateTime.FromOADate(MinFormat), "MM/dd/yyyy (HH:mm)")
                            frmMain.lblLogTo.Text = mdlBRALALIX.bralalixFormat(DateTime.FromOADate(MaxFormat), "MM/dd/yyyy (HH:mm)")
                        End If

                        ' Calls the main form's Resize handler directly after the list has
                        ' changed.
                        frmMain.frmMain_Resize(Nothing, New System.EventArgs)

                    End If
                End If
            End If
        End If

    End Sub

    '*****************************************************************

    '*****************************************************************
    Public Function ExtractMonLocation(ByRef DataString As String) As String
        ' Returns the location field: 25 characters starting at character 175 of a full record. A
        ' shorter string yields fewer characters, or none.
        ExtractMonLocation = Mid(DataString, 175, 25)
        Exit Function

    End Function


    '*****************************************************************

    Public Function ExtractMonTaskText(ByRef DataString As String) As String
        ' Maps the character code of character 1 to display text. Any code other than 1, 2 or 3
        ' shows "<< Undefined >>".
        Select Case Asc(Left(DataString, 1))
            Case 1
                ExtractMonTaskText = "Poll"
                Exit Function
            Case 2
                ExtractMonTaskText = "Download"
                Exit Function
            Case 3
                ExtractMonTaskText = "Alarm Call-In"
                Exit Function
            Case Else
                ExtractMonTaskText = "<< Undefined >>"
                Exit Function
        End Select

    End Function

    '*****************************************************************
    Public Function ExtractMonTaskStatus(ByRef DataString As String) As String

        ' Maps the code of character 2, the task status, to display text. Only code 1 shows "OK",
        ' and FillMonitorDataPopup and LoadMonitoringLogFile treat every other code as a record
        ' without a status block.
        Select Case Asc(Mid(DataString, 2, 1))
            Case 1
                ExtractMonTaskStatus = "OK"
                Exit Function
            Case 2
                ExtractMonTaskStatus = "* Fail *"
                Exit Function
            Case 3
                ExtractMonTaskStatus = "* Abort *"
                Exit Function
            Case 4
                ExtractMonTaskStatus = "* MM Missing *"
                Exit Function
            Case 5
                ExtractMonTaskStatus = "* Invalid Password *"
                Exit Function
            Case Else
                ExtractMonTaskStatus = "<< Undefined >>"
                Exit Function
        End Select

    End Function

    '*****************************************************************
    Public Function GetMonItemStatus(ByRef Idx As Short) As Short

        On Error Resume Next
        Err.Clear()

        ' Idx is zero-based like a list row index, hence Idx + 1 for the 1-based record. The
        ' result is the raw status code in character 2. If the record cannot be read, Mid yields
        ' an empty string, Asc raises, and the error path returns 2, the same code as a failed
        ' task.
        GetMonItemStatus = Asc(Mid(ExtractCallInData(Idx + 1), 2, 1))
        If Err.Number <> 0 Then
            Err.Clear()
            GetMonItemStatus = 2
        End If

        Exit Function

    End Function

    '*****************************************************************
    Public Sub FillMonitorDataPopup(ByRef LogIdx As Short)

        ' Fills frmMonitorPollData from the record behind list row LogIdx (zero-based). The status
        ' block at characters 9 to 174 goes to the Extract* helpers as RawData. For alarm
        ' call-ins, the alarm block is kept in module fields and the index-1 gauge set is filled
        ' or hidden. Finally the two label/value blocks of the summary area are measured and
        ' centred.
        Dim RawData As String
        Dim TempString As String
        Dim ReturnString As String
        Dim UnitType As Short
        Dim UnitMode As Short

        Dim BkgrndStatusByte As Short
        Dim SysStatusByte As Short

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Dim UnitConfig As Short
        Dim BkgrndState As Byte
        Dim SetPoint As Single

        Dim LabelWidth As Integer
        Dim HeadWidth2 As Integer
        Dim ValueWidth2 As Integer
        Dim TotalWidth As Integer


        ReturnString = ""

        ' ExtractCallInData returns "" for an out-of-range index or a failed read, and that case
        ' ends here with a beep.
        TempString = ExtractCallInData(LogIdx + 1)

        If TempString = "" Then Beep() : Exit Sub

        ' A record whose status is not 1 is only used for its 8-character header (task, status,
        ' time), so there is no status block to decode and the popup is not filled.
        If Asc(Mid(TempString, 2, 1)) <> 1 Then
            Beep()
            Exit Sub
        End If


        ' The 166 characters from character 9 end at character 174, just before the 25-character
        ' location field at 175.
        RawData = Mid(TempString, 9, 166)

        With frmMonitorPollData
            ' The alarm-log tab page is removed for every task other than an alarm call-in (code
            ' 3).
            If Asc(Mid(TempString, 1, 1)) <> 3 Then .tabData.TabPages.RemoveByKey("tabPage3")
            .lblLocation.Text = ExtractMonLocation(TempString)
            ' UnitType and UnitMode choose the units, formats and gauge scales used throughout.
            ' Mode 3 uses gallons and other modes litres for stroke volumes, and modes 2 and 4 use
            ' bar in the pressure gauges.
            UnitType = ExtractStatusUnitType(RawData)
            UnitMode = ExtractStatusUnitMode(RawData)

            .lblModel.Text = MakeModelText(UnitType, UnitMode)
            .lblSN.Text = bralalixFormat(ExtractSerialNumber(RawData), "00000")

            BkgrndStatusByte = ExtractBkgrndStat(RawData)
            SysStatusByte = ExtractAlarmStat(RawData)
            ' Derives UnitConfig for MakeSysStatusText from two bytes. Background bit 64 gives 2,
            ' plus 4 when the alarm status has bit &H20. Without bit 64, &H20 alone gives 4;
            ' otherwise background bit 128 gives 1, else 0. Example: background &HC0 with alarm
            ' status &H20 gives 6, since bit 64 takes precedence over bit 128.
            If BkgrndStatusByte And 64 Then
                UnitConfig = 2 '2 = "Manual"
                If SysStatusByte And &H20 Then
                    UnitConfig = UnitConfig + 4 '6 = "Manual * Calibration Required *"
                End If
            Else
                If SysStatusByte And &H20 Then
                    UnitConfig = 4 '4 = "* Calibration Required *"
                Else
                    If BkgrndStatusByte And 128 Then
                        UnitConfig = 1 '1 = "Auto"
                    Else
                        UnitConfig = 0
                    End If
                End If
            End If
            .lblSysStatus.Text = MakeSysStatusText(UnitConfig)

            Dim CalStat As Byte
            CalStat = ExtractSysStat(RawData)
            Dim CompositeState As Short
            ' Keeps bits 2 to 4 of the system status byte. If bit 4 is clear the state is 0.
            ' Otherwise &H1C gives 4 for modes 1 and 2 and 5 for other modes, &H18 gives 3, &H14
            ' gives 2 and &H10 gives 1. The mapped values 0 to 5 never equal a later tested
            ' constant, so each state is remapped at most once. Example: &H3C masks to &H1C, and
            ' mode 3 gives 5.
            CompositeState = CalStat And &H1C
            If (CompositeState And 16) = 0 Then
                CompositeState = 0 ' "cal"
            Else
                If CompositeState = &H1C Then
                    If UnitMode = 1 Or UnitMode = 2 Then
                        CompositeState = 4 ' "vol"
                    Else
                        CompositeState = 5 ' "str"
                    End If
                End If
                If CompositeState = &H18 Then
                    CompositeState = 3 ' "rat2"
                End If
                If CompositeState = &H14 Then
                    CompositeState = 2 ' "vol2"
                End If
                If CompositeState = &H10 Then
                    CompositeState = 1 ' "rat"
                End If
            End If
            .lblSysConfig.Text = mdlDisplay.MakeSysConfigText(CompositeState)

            ' UnitConfig 0 means none of the manual, auto or calibration flags was set, and both
            ' stroke fields then show "n/a".
            If UnitConfig = 0 Then
                .lblNextStroke.Text = "n/a"
                .lblStrokeInterval.Text = "n/a"
            Else
                ' For unit modes 3 and 4, alarm status bit &H40 appends " (Loading)" to the status
                ' text.
                If UnitMode = 3 Or UnitMode = 4 Then
                    If ExtractAlarmStat(RawData) And &H40 Then
                        .lblSysStatus.Text = .lblSysStatus.Text & " (Loading)"
                    End If
                End If

                ' State 5 shows the volume until the next stroke, in gallons for mode 3 and litres
                ' otherwise. Any alarm status bit within &H32 replaces that text with "-Paused-".
                ' Every other state shows the time to stroke, scaled by 0.01.
                If CompositeState = 5 Then
                    i = ExtractVolTilStroke(RawData)
                    If UnitMode = 3 Then
                        ReturnString = " " & "Gal"
                    Else
                        ReturnString = " " & "Ltr"
                    End If
                    .lblNextStroke.Text = bralalixFormat(i, CStr(0)) & ReturnString
                    If ExtractAlarmStat(RawData) And &H32 Then .lblNextStroke.Text = "-Paused-"
                Else
                    .lblNextStroke.Text = MakeTimeToStrokeText(ExtractTimeToStroke(RawData) * 0.01)
                End If

                ' Sets the stroke interval by state. State 0 shows the stroke-time setpoint times
                ' 60 in seconds, so 1.5 gives 90 sec. State 5 shows the volume per stroke. Other
                ' states show the stroke rate times 0.01 in seconds, so 1250 gives 12.5 before
                ' formatting.
                If CompositeState = 0 Then
                    .lblStrokeInterval.Text = bralalixFormat(60 * ExtractStrokeTimeSet(RawData), CStr(0)) & " " & "sec"
                Else
                    If CompositeState = 5 Then
                        i = ExtractVolToStroke(RawData)
                        If UnitMode = 3 Then
                            ReturnString = " " & "Gal"
                        Else
                            ReturnString = " " & "Ltr"
                        End If
                        .lblStrokeInterval.Text = bralalixFormat(i, CStr(0)) & ReturnString
                    Else
                        .lblStrokeInterval.Text = bralalixFormat(0.01 * ExtractStrokeRate(RawData), CStr(0)) & " " & "sec"
                    End If
                End If
            End If

            ' Index 0 of each control array belongs to the current poll snapshot. Index 1 is used
            ' for the alarm snapshot that FillAlarmData draws.
            .lblTotStrokes(0).Text = bralalixFormat(ExtractStrokesSignalled(RawData), CStr(0))
            .lblTotOdorant(0).Text = mdlDisplay.MakeTotalOdorantString(UnitType, UnitMode, ExtractTotalOdorant(RawData, UnitType))
            .lblTime.Text = bralalixFormat(ExtractSysTime(RawData), "HH:mm:ss")
            .lblDate.Text = bralalixFormat(ExtractSysDate(RawData), "MM/dd/yy")

            If (ExtractBkgrndStat(RawData) And &H4) Then .lblMMPresent.Text = "Yes" Else .lblMMPresent.Text = "No"

            ' The alarm list and all gauges for the poll snapshot use index 0 and read from the
            ' same RawData.
            ShowAlarmList(0, RawData)

            'gauge index
            k = 0

            'Flow
            Call ShowFlowGauge(k, ExtractFlowPct(RawData), ExtractAlarmStat(RawData), ExtractSignalStat(RawData))

            'Pump Displacement
            k = 0
            Call ShowPumpDispGauge(k, UnitType, ExtractPumpDispCalc(RawData, UnitType), ExtractPumpDispSet(RawData, UnitType), ExtractAlarmStat(RawData), ExtractPumpStat(RawData))

            'Verometer Status
            k = 0
            Call ShowVerometerGauge(k, ExtractVerPct(RawData), ExtractBkgrndStat(RawData), ExtractAlarmStat(RawData), ExtractVerStat(RawData), ExtractPressStat(RawData))

            'Tank Level
            k = 0
            Call ShowLevelGauge(k, ExtractTankPct(RawData), ExtractAlarmStat(RawData))

            'Experimental
            k = 0
            Call ShowExpPressGauge(k, ExtractExpTankPress(RawData, UnitMode), ExtractPressStat(RawData), UnitMode)

            'Diferential
            k = 0
            Call ShowDiffPressGauge(k, ExtractFillValvePress(RawData, UnitMode), ExtractPressStat(RawData), UnitMode)

            'Battery
            k = 0
            Call ShowBatteryGauge(k, ExtractBattery(RawData), ExtractAlarmStat(RawData))

            .lblPModel.Text = .lblModel.Text
            .lblInjRateSet.Text = bralalixFormat(ExtractInjRateSet(RawData, UnitMode), InjRateFormat(UnitType, UnitMode)) & " " & InjRateUnits(UnitType, UnitMode)
            .lblMaxGasFlow.Text = bralalixFormat(ExtractMaxGasFlowSet(RawData, UnitType, UnitMode), MaxFlowFormat(UnitType, UnitMode)) & " " & MaxFlowUnits(UnitType, UnitMode)
            .lblPumpDispSet.Text = bralalixFormat(ExtractPumpDispSet(RawData, UnitType), PumpDispFormat(UnitType, UnitMode)) & " " & PumpDispUnits(UnitType, UnitMode)
            .lblOdorantDensity.Text = bralalixFormat(ExtractChemDensitySet(RawData, UnitMode), ChemDensityFormat(UnitType, UnitMode)) & " " & ChemDensityUnits(UnitType, UnitMode)
            .lblFlowNoSig.Text = bralalixFormat(ExtractLossFlowSet(RawData), FlowNoSigFormat(UnitType, UnitMode)) & " " & FlowNoSigUnits(UnitType, UnitMode)

            ' Each setpoint below shows "Disabled" at its off value instead of a formatted number.
            ' The low-flow setpoint is off below 0.1, the proportional-time setpoint below 0.01,
            ' and the others at exactly 0.
            SetPoint = ExtractLowFlowSet(RawData)
            If SetPoint < 0.1 Then
                .lblLoFlowSO.Text = "Disabled"
            Else
                .lblLoFlowSO.Text = bralalixFormat(SetPoint, LowFlowSOFormat(UnitType, UnitMode)) & " " & LowFlowSOUnits(UnitType, UnitMode)
            End If

            SetPoint = ExtractOdorLbPSet(RawData, UnitType)
            If SetPoint = 0 Then
                .lblOdorantOutPulse.Text = "Disabled"
            Else
                .lblOdorantOutPulse.Text = bralalixFormat(SetPoint, OdorantOutputFormat(UnitType, UnitMode)) & " " & OdorantOutputUnits(UnitType, UnitMode)
            End If

            SetPoint = ExtractStrokeTimeSet(RawData)
            If SetPoint < 0.01 Then
                .lblPropToTimeRate.Text = "Disabled"
            Else
                .lblPropToTimeRate.Text = bralalixFormat(SetPoint, TimePerStrokeFormat(UnitType, UnitMode)) & " " & TimePerStrokeUnits(UnitType, UnitMode)
            End If

            SetPoint = ExtractMaxStrokeSet(RawData)
            If SetPoint = 0 Then
                .lblMaxStrokeTime.Text = "Disabled"
            Else
                .lblMaxStrokeTime.Text = bralalixFormat(SetPoint, MaxTimeStrokeFormat(UnitType, UnitMode)) & " " & MaxTimeStrokeUnits(UnitType, UnitMode)
            End If

            SetPoint = ExtractTankHiSet(RawData)
            If SetPoint = 0 Then
                .lblOdorTankHi.Text = "Disabled"
            Else
                .lblOdorTankHi.Text = bralalixFormat(SetPoint, TankAlarmFormat(UnitType, UnitMode)) & " " & TankAlarmUnits(UnitType, UnitMode)
            End If

            SetPoint = ExtractTankLowSet(RawData)
            If SetPoint = 0 Then
                .lblOdorTankLo.Text = "Disabled"
            Else
                .lblOdorTankLo.Text = bralalixFormat(SetPoint, TankAlarmFormat(UnitType, UnitMode)) & " " & TankAlarmUnits(UnitType, UnitMode)
            End If

            SetPoint = ExtractDiffPressHiSet(RawData, UnitMode)
            If SetPoint = 0 Then
                .lblFVDiffHi.Text = "Disabled"
            Else
                .lblFVDiffHi.Text = bralalixFormat(SetPoint, FVDiffFormat(UnitType, UnitMode)) & " " & FVDiffUnits(UnitType, UnitMode)
            End If

            SetPoint = ExtractDiffPressLoSet(RawData, UnitMode)
            If SetPoint = 0 Then
                .lblFVDiffLo.Text = "Disabled"
            Else
                .lblFVDiffLo.Text = bralalixFormat(SetPoint, FVDiffFormat(UnitType, UnitMode)) & " " & FVDiffUnits(UnitType, UnitMode)
            End If

            SetPoint = ExtractExpTankHiSet(RawData, UnitMode)
            If SetPoint = 0 Then
                .lblExpTankHi.Text = "Disabled"
            Else
                .lblExpTankHi.Text = bralalixFormat(SetPoint, ExpTankFormat(UnitType, UnitMode)) & " " & ExpTankUnits(UnitType, UnitMode)
            End If

            SetPoint = ExtractExpTankLoSet(RawData, UnitMode)
            If SetPoint = 0 Then
                .lblExpTankLo.Text = "Disabled"
            Else
                .lblExpTankLo.Text = bralalixFormat(SetPoint, ExpTankFormat(UnitType, UnitMode)) & " " & ExpTankUnits(UnitType, UnitMode)
            End If

            .lblAnalogZero.Text = bralalixFormat(ExtractLinZSet(RawData, Nothing), "0.0") & " " & "V"
            .lblAnalogSpan.Text = bralalixFormat(ExtractLinSSet(RawData, Nothing), "0.0") & " " & "V"
            .lblPPSSpan.Text = bralalixFormat(ExtractPPSAdjSet(RawData), CStr(0)) & " " & "pulse/sec"

            ' Unit types 1 and 2 show a PPM span in pulses per minute. Other types relabel the
            ' field as PPMV, in pulses per gallon for type 3 and per litre otherwise.
            If UnitType = 1 Or UnitType = 2 Then
                .lblPPM.Text = "PPM Span:"
                .lblPPMSpan.Text = bralalixFormat(ExtractPPMAdjSet(RawData), CStr(0)) & " " & "pulse/min"
            Else
                .lblPPM.Text = "PPMV:"
                If UnitType = 3 Then
                    .lblPPMSpan.Text = bralalixFormat(ExtractPPMAdjSet(RawData), CStr(0)) & " " & "pulse/Gal"
                Else
                    .lblPPMSpan.Text = bralalixFormat(ExtractPPMAdjSet(RawData), CStr(0)) & " " & "pulse/L"
                End If
            End If

            ' The number of decimal places in the verometer calibration volume depends on unit
            ' type: three for type 1, two for type 2 and one for type 3.
            Select Case UnitType
                Case 1
                    ReturnString = "0.000"
                Case 2
                    ReturnString = "0.00"
                Case 3
                    ReturnString = "0.0"
            End Select
            .lblVerCal.Text = bralalixFormat(ExtractVerCalSet(RawData, UnitType), ReturnString) & " cc"

            ' Raw zero readings are scaled by 0.00166 to volts; a raw 1500 gives 2.49, shown as
            ' 2.5 V.
            .lblExpZero.Text = bralalixFormat(ExtractExpTankPressZ(RawData) * 0.00166, "0.0") & " " & "V"
            .lblFVZero.Text = bralalixFormat(ExtractFillValvePressZ(RawData) * 0.00166, "0.0") & " " & "V"

            ' Each of the low five bits of the alarm mask ticks the "No" box of one alarm when
            ' set: battery &H1, pump &H2, verometer &H4, signal &H8, tank &H10. A clear bit ticks
            ' "Yes".
            BkgrndState = ExtractAlarmMask(RawData)
            If BkgrndState And &H1 Then
                .ckBatteryEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                .ckBatteryEnY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If BkgrndState And &H2 Then
                .ckPumpEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                .ckPumpEnY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If BkgrndState And &H4 Then
                .ckVerEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckVerEnN.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                .ckVerEnY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckVerEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If BkgrndState And &H8 Then
                .ckSigEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckSigEnN.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                .ckSigEnY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckSigEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If BkgrndState And &H10 Then
                .ckTankEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckTankEnN.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                .ckTankEnY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckTankEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            ' With all five "No" boxes ticked, both delays show "Disabled" and both dial strings
            ' are blanked. Otherwise the second dial string is shown only when the first is
            ' non-empty.
            If .ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Checked And .ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Checked And .ckSigEnN.CheckState = System.Windows.Forms.CheckState.Checked And .ckTankEnN.CheckState = System.Windows.Forms.CheckState.Checked And .ckVerEnN.CheckState = System.Windows.Forms.CheckState.Checked Then
                .lblCallOutDelay.Text = "Disabled"
                .lblContactDelay.Text = "Disabled"
                .lblDial1.Text = ""
                .lblDial2.Text = ""
            Else
                .lblCallOutDelay.Text = bralalixFormat(ExtractCallOutDelaySet(RawData), CStr(0)) & " " & "min."
                .lblContactDelay.Text = bralalixFormat(ExtractContactDelaySet(RawData), CStr(0)) & " " & "min."
                .lblDial1.Text = ExtractDialString(ExtractDialString1(RawData))
                If .lblDial1.Text = "" Then
                    .lblDial2.Text = ""
                Else
                    .lblDial2.Text = ExtractDialString(ExtractDialString2(RawData))
                End If
            End If

            ' Alarm Log data only for Alarm Call-In
            If (Asc(Mid(TempString, 1, 1)) = 3) Then
                ' A 671-character record keeps its alarm block in the last 496 characters (176 to
                ' 671). A full 700-character record has it at characters 200 to 695, after the
                ' location field.
                If (Len(TempString) = 671) Then
                    AlarmLogData = Right(TempString, 496)
                Else
                    AlarmLogData = Mid(TempString, 200, 496)
                End If

                ' These fields outlive this call, so the public FillAlarmData can redraw any alarm
                ' snapshot with the same unit settings without the record.
                AlarmLogPumpDispSet = ExtractPumpDispSet(RawData, UnitType)
                AlarmLogUnitType = UnitType
                AlarmLogUnitMode = UnitMode

                ' ExtractAlarmCount returns zero both for an empty log and for a block that is not
                ' 496 characters. Either way the alarm data is marked as corrupted, and the whole
                ' index-1 gauge set and alarm list are hidden.
                If ExtractAlarmCount() = 0 Then
                    .lblDataCorrupted.Visible = True

                    .lblAlarmCtH.Visible = False
                    .txtAlarmCt.Visible = False
                    .updnAlarmCt.Visible = False

                    .lblTotH.Visible = False
                    .lblAlarmTot.Visible = False

                    .lblTimeStamp.Visible = False
                    .lblTimeStampH.Visible = False


                    .lblTotStrokes(1).Visible = False
                    .lblTotStrokesH(1).Visible = False
                    .lblTotOdorant(1).Visible = False
                    .lblTotOdorantH(1).Visible = False

                    Dim GIdx As Short
                    GIdx = 1


                    'Flow

                    .lblFlow(GIdx).Visible = False
                    .lblFlowH(GIdx).Visible = False
                    .prgFlow(GIdx).Visible = False

                    .lblFlowMin(GIdx).Visible = False
                    .lnFlowMin(GIdx).Visible = False

                    .lblFlowMid(GIdx).Visible = False
                    .lnFlowMid(GIdx).Visible = False

                    .lblFlowTop(GIdx).Visible = False
                    .lnFlowTop(GIdx).Visible = False

                    .lblFlowMax(GIdx).Visible = False
                    .lnFlowMax(GIdx).Visible = False

                    'Pump Displacement

                    .lblPumpDisp(GIdx).Visible = False
                    .lblPumpDispH(GIdx).Visible = False
                    .prgPumpDisp(GIdx).Visible = False

                    .lblPumpDispMin(GIdx).Visible = False
                    .lnPumpDispMin(GIdx).Visible = False

                    .lblPumpDispLow2(GIdx).Visible = False
                    .lnPumpDispLow2(GIdx).Visible = False

                    .lblPumpDispLow(GIdx).Visible = False
                    .lnPumpDispLow(GIdx).Visible = False

                    .lblPumpDispNom(GIdx).Visible = False
                    .lnPumpDispNom(GIdx).Visible = False

                    .lblPumpDispHigh(GIdx).Visible = False
                    .lnPumpDispHigh(GIdx).Visible = False

                    'Verometer

                    .lblVerLevel(GIdx).Visible = False
                    .lblVerLevelH(GIdx).Visible = False
                    .prgVer(GIdx).Visible = False

                    .lblVerMin(GIdx).Visible = False
                    .lnVerMin(GIdx).Visible = False

                    .lblVerMid(GIdx).Visible = False
                    .lnVerMid(GIdx).Visible = False

                    .lblVerTop(GIdx).Visible = False
                    .lnVerTop(GIdx).Visible = False

                    .lblVerMax(GIdx).Visible = False
                    .lnVerMax(GIdx).Visible = False

                    'Tank Level

                    .lblBulkLevel(GIdx).Visible = False
                    .lblBulkLevelH(GIdx).Visible = False
                    .prgTank(GIdx).Visible = False

                    .lblTankMin(GIdx).Visible = False
                    .lnTankMin(GIdx).Visible = False

                    .lblTankMid(GIdx).Visible = False
                    .lnTankMid(GIdx).Visible = False

                    .lblTankMax(GIdx).Visible = False
                    .lnTankMax(GIdx).Visible = False

                    'Experimental

                    .lblExpTank(GIdx).Visible = False
                    .lblExpTankH(GIdx).Visible = False
                    .prgTankPress(GIdx).Visible = False

                    .lblTankPressMin(GIdx).Visible = False
                    .lnTankPressMin(GIdx).Visible = False

                    .lblTankPressMid(GIdx).Visible = False
                    .lnTankPressMid(GIdx).Visible = False

                    .lblTankPressMid2(GIdx).Visible = False
                    .lnTankPressMid2(GIdx).Visible = False

                    .lblTankPressMax(GIdx).Visible = False
                    .lnTankPressMax(GIdx).Visible = False

                    'Differential

                    .lblFVDiff(GIdx).Visible = False
                    .lblFVDiffH(GIdx).Visible = False
                    .prgFVDiff(GIdx).Visible = False

                    .lblFVDiffMin(GIdx).Visible = False
                    .lnFVDiffMin(GIdx).Visible = False

                    .lblFVDiffMid(GIdx).Visible = False
                    .lnFVDiffMid(GIdx).Visible = False

                    .lblFVDiffMid2(GIdx).Visible = False
                    .lnFVDiffMid2(GIdx).Visible = False

                    .lblFVDiffMax(GIdx).Visible = False
                    .lnFVDiffMax(GIdx).Visible = False

                    'Battery

                    .lblBattV(GIdx).Visible = False
                    .lblBattVH(GIdx).Visible = False
                    .prgBatt(GIdx).Visible = False

                    .lblBattMin(GIdx).Visible = False
                    .lnBattMin(GIdx).Visible = False

                    .lblBattMid(GIdx).Visible = False
                    .lnBattMid(GIdx).Visible = False

                    .lblBattNom(GIdx).Visible = False
                    .lnBattNom(GIdx).Visible = False

                    .lblBattMax(GIdx).Visible = False
                    .lblBattMax(GIdx).Visible = False
                    .Label20(GIdx).Visible = False

                    'Alarms

                    .lbAlarms(GIdx).Visible = False
                Else
                    .lblDataCorrupted.Visible = False

                    ' The newest alarm sits at index count-1. If even that record cannot be
                    ' extracted, the block is treated as corrupted and the snapshot totals are
                    ' emptied.
                    i = ExtractAlarmCount() - 1
                    If ExtractRawAlarmData(i) = "" Then
                        .lblDataCorrupted.Visible = True
                        .lblAlarmCtH.Visible = False
                        .txtAlarmCt.Visible = False
                        .updnAlarmCt.Visible = False
                        .lblTotH.Visible = False
                        .lblAlarmTot.Visible = False
                        .lblTimeStamp.Visible = False
                        .lblTimeStampH.Visible = False
                        .lblTotStrokes(1).Text = ""
                        .lblTotOdorant(1).Text = ""
                    Else
                        .SetBusyFlag()
                        ' The up/down control spans the zero-based alarm indices and starts on the
                        ' newest alarm, which FillAlarmData then draws.
                        .updnAlarmCt.Minimum = 0
                        .updnAlarmCt.Maximum = ExtractAlarmCount() - 1
                        .updnAlarmCt.Value = .updnAlarmCt.Maximum
                        i = .updnAlarmCt.Value
                        Call FillAlarmData(i)
                        .ClearBusyFlag()
                    End If
                End If
            End If
        End With

        ' Layout works in twips. j and k collect the widest header label and the widest value
        ' label of the left block, and HeadWidth2 and ValueWidth2 do the same for the right block.
        j = 0
        k = 0
        HeadWidth2 = 0
        ValueWidth2 = 0

        With frmMonitorPollData
            LabelWidth = PixelsToTwipsX(.lblLocationH.Width)
            If LabelWidth > j Then j = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblModelH.Width)
            If LabelWidth > j Then j = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblSNH.Width)
            If LabelWidth > j Then j = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblSysStatusH.Width)
            If LabelWidth > j Then j = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblSysConfigH.Width)
            If LabelWidth > j Then j = LabelWidth

            LabelWidth = PixelsToTwipsX(.lblLocation.Width)
            If LabelWidth > k Then k = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblModel.Width)
            If LabelWidth > k Then k = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblSN.Width)
            If LabelWidth > k Then k = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblSysStatus.Width)
            If LabelWidth > k Then k = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblSysConfig.Width)
            If LabelWidth > k Then k = LabelWidth

            LabelWidth = PixelsToTwipsX(.lblNextStrokeH.Width)
            If LabelWidth > HeadWidth2 Then HeadWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblStrokeIntervalH.Width)
            If LabelWidth > HeadWidth2 Then HeadWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblTotStrokesH(0).Width)
            If LabelWidth > HeadWidth2 Then HeadWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblTotOdorantH(0).Width)
            If LabelWidth > HeadWidth2 Then HeadWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblTimeH.Width)
            If LabelWidth > HeadWidth2 Then HeadWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblDateH.Width)
            If LabelWidth > HeadWidth2 Then HeadWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblMMPresentH.Width)
            If LabelWidth > HeadWidth2 Then HeadWidth2 = LabelWidth

            LabelWidth = PixelsToTwipsX(.lblNextStroke.Width)
            If LabelWidth > ValueWidth2 Then ValueWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblStrokeInterval.Width)
            If LabelWidth > ValueWidth2 Then ValueWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblTotStrokes(0).Width)
            If LabelWidth > ValueWidth2 Then ValueWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblTotOdorant(0).Width)
            If LabelWidth > ValueWidth2 Then ValueWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblTime.Width)
            If LabelWidth > ValueWidth2 Then ValueWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblDate.Width)
            If LabelWidth > ValueWidth2 Then ValueWidth2 = LabelWidth
            LabelWidth = PixelsToTwipsX(.lblMMPresent.Width)
            If LabelWidth > ValueWidth2 Then ValueWidth2 = LabelWidth

            ' The total width is both blocks plus a 30-twip gap between header and value and a
            ' 240-twip gap between the blocks. The left offset i centres this within frame 1 and
            ' is clamped to 0 when the content is wider. Example: a 6000-twip frame and a
            ' 5000-twip total give i = 500.
            TotalWidth = j + 30 + k + 240 + HeadWidth2 + 30 + ValueWidth2
            i = (PixelsToTwipsX(.fraPollData(1).Width) - TotalWidth) / 2
            If i < 0 Then i = 0

            ' Headers are right-aligned to the column edge i + j. In a 900-twip column, a 600-twip
            ' header starts 300 twips further right than a 900-twip one.
            .lblLocationH.Left = TwipsToPixelsX(i + j - PixelsToTwipsX(.lblLocationH.Width))
            .lblModelH.Left = TwipsToPixelsX(i + j - PixelsToTwipsX(.lblModelH.Width))
            .lblSNH.Left = TwipsToPixelsX(i + j - PixelsToTwipsX(.lblSNH.Width))
            .lblSysStatusH.Left = TwipsToPixelsX(i + j - PixelsToTwipsX(.lblSysStatusH.Width))
            .lblSysConfigH.Left = TwipsToPixelsX(i + j - PixelsToTwipsX(.lblSysConfigH.Width))

            ' Value labels start 30 twips after the header column, and the right block starts 240
            ' twips after the widest value.
            i = i + j + 30
            .lblLocation.Left = TwipsToPixelsX(i)
            .lblModel.Left = TwipsToPixelsX(i)
            .lblSN.Left = TwipsToPixelsX(i)
            .lblSysStatus.Left = TwipsToPixelsX(i)
            .lblSysConfig.Left = TwipsToPixelsX(i)

            i = i + k + 240

            .lblNextStrokeH.Left = TwipsToPixelsX(i + HeadWidth2 - PixelsToTwipsX(.lblNextStrokeH.Width))
            .lblStrokeIntervalH.Left = TwipsToPixelsX(i + HeadWidth2 - PixelsToTwipsX(.lblStrokeIntervalH.Width))
            .lblTotStrokesH(0).Left = TwipsToPixelsX(i + HeadWidth2 - PixelsToTwipsX(.lblTotStrokesH(0).Width))
            .lblTotOdorantH(0).Left = TwipsToPixelsX(i + HeadWidth2 - PixelsToTwipsX(.lblTotOdorantH(0).Width))
            .lblTimeH.Left = TwipsToPixelsX(i + HeadWidth2 - PixelsToTwipsX(.lblTimeH.Width))
            .lblDateH.Left = TwipsToPixelsX(i + HeadWidth2 - PixelsToTwipsX(.lblDateH.Width))
            .lblMMPresentH.Left = TwipsToPixelsX(i + HeadWidth2 - PixelsToTwipsX(.lblMMPresentH.Width))

            i = i + HeadWidth2 + 30
            .lblNextStroke.Left = TwipsToPixelsX(i)
            .lblStrokeInterval.Left = TwipsToPixelsX(i)
            .lblTotStrokes(0).Left = TwipsToPixelsX(i)
            .lblTotOdorant(0).Left = TwipsToPixelsX(i)
            .lblTime.Left = TwipsToPixelsX(i)
            .lblDate.Left = TwipsToPixelsX(i)
            .lblMMPresent.Left = TwipsToPixelsX(i)
        End With

    End Sub


    ' Alarm type definitions
    Private Sub ShowAlarmList(ByRef GIdx As Short, ByRef DataString As String)

        Dim i As Short
        Dim BkgrndStatusByte As Byte
        Dim SigStatusByte As Byte
        Dim PumpStatusByte As Byte
        Dim VerStatusByte As Byte
        Dim TNKStatusByte As Byte

        ' Fills list box GIdx with one line per set status bit, reading five bytes from
        ' DataString. Lines appear in the order tested: pressure-status bits first, then
        ' alarm-status bit 1, then verometer, pump and signal bits. BkgrndStatusByte holds the
        ' alarm status byte here.
        BkgrndStatusByte = ExtractAlarmStat(DataString)
        SigStatusByte = ExtractSignalStat(DataString)
        PumpStatusByte = ExtractPumpStat(DataString)
        VerStatusByte = ExtractVerStat(DataString)
        TNKStatusByte = ExtractPressStat(DataString)

        With frmMonitorPollData
            ' Refresh listbox
            .lbAlarms(GIdx).Items.Clear()

            ' add new items to list
            ' Tank ALARM Modes
            ' * Tank High (upper)
            If TNKStatusByte And &H80 Then .lbAlarms(GIdx).Items.Add("Tnk - Tank High")
            ' * Tank Low (lower)
            If TNKStatusByte And &H40 Then .lbAlarms(GIdx).Items.Add("Tnk - Tank Low")

            ' Verometer ALARM Modes
            ' * Double Fault - at expansion tank pressure                           verFault
            If TNKStatusByte And &H20 Then .lbAlarms(GIdx).Items.Add("Vmtr - XTank High")
            ' * Double Fault - at expansion tank pressure                           verFault
            If TNKStatusByte And &H10 Then .lbAlarms(GIdx).Items.Add("Vmtr - XTank Low")
            '* Double Fault - cable or other                                       verFault
            If TNKStatusByte And 8 Then .lbAlarms(GIdx).Items.Add("Vmtr - XTank Cable")
            ' * Double Fault - high external tank pressure                      prssHi
            If TNKStatusByte And &H4 Then .lbAlarms(GIdx).Items.Add("Vmtr - Odorant Inlet High")
            ' * Double Fault - low external tank pressure                           prssLo
            If TNKStatusByte And 2 Then .lbAlarms(GIdx).Items.Add("Vmtr - Odorant Inlet Low")
            ' * Double Fault - cable fault                                                verCable
            If TNKStatusByte And 1 Then .lbAlarms(GIdx).Items.Add("Vmtr - Odorant Inlet Cable")


            ' Verometer status bits
            ' * Low Battery
            If BkgrndStatusByte And 1 Then .lbAlarms(GIdx).Items.Add("Bat - Low Battery")
            ' * Verometer Cable Fault
            If VerStatusByte And 1 Then .lbAlarms(GIdx).Items.Add("Vmtr - Vmtr Cable") ' (vCable)
            ' * No Fill (no flow)                                                               (vNoFill)
            If VerStatusByte And 2 Then .lbAlarms(GIdx).Items.Add("Vmtr - No Fill")
            ' * Slow Fill                                                                (vSlowFill)
            If VerStatusByte And 4 Then .lbAlarms(GIdx).Items.Add("Vmtr - Slow Fill")
            ' * Over-fill                                                                        (vOverfill)
            If VerStatusByte And 8 Then .lbAlarms(GIdx).Items.Add("Vmtr - Over Fill (non-alrm)")
            ' * Fill Rate (non-alarm)                                             (vRate)
            If VerStatusByte And 16 Then .lbAlarms(GIdx).Items.Add("Vmtr - Fill Rate (non-alrm)")
            ' * Fill Valve Failure                                                     (vFillFault)
            If VerStatusByte And 32 Then .lbAlarms(GIdx).Items.Add("Vmtr - Fill Valve Fail")
            ' * Leakage                                                                        (vLeakage)
            If VerStatusByte And 64 Then .lbAlarms(GIdx).Items.Add("Vmtr - Leakage")


            ' Pump status bits
            ' * pump disp low - under pump
            If PumpStatusByte And &H20 Then .lbAlarms(GIdx).Items.Add("Pmp - Under Pump")
            ' * pump disp high - over pump
            If PumpStatusByte And &H40 Then .lbAlarms(GIdx).Items.Add("Pmp - Over Pump")
            '* Pump Failure
            If PumpStatusByte And &H80 Then .lbAlarms(GIdx).Items.Add("Pmp - Pump Failure")

            ' Signal status bits
            '* Over Flow
            If SigStatusByte And 1 Then .lbAlarms(GIdx).Items.Add("Sig - Over Flow >125%")
            '* Over Flow - 110% (non-alarm)
            If SigStatusByte And 2 Then .lbAlarms(GIdx).Items.Add("Sig - Over Flow >110% (non-alrm)")
            '* No Signal
            If SigStatusByte And &H4 Then .lbAlarms(GIdx).Items.Add("Sig - Loss of Signal") ' Loss of Signal
            '* No Flow Signal - non-alarm status
            If SigStatusByte And 8 Then .lbAlarms(GIdx).Items.Add("Sig - No Flow (non-alrm)")
            '* Low Flow Shut Off - non-alarm
            If SigStatusByte And &H10 Then .lbAlarms(GIdx).Items.Add("Sig - Low Flow Shut Off (non-alrm)")

        End With

    End Sub

    '*****************************************************************
    Private Sub ShowFlowGauge(ByRef GIdx As Short, ByRef RawFlowPct As Single, ByRef AlmST As Byte, ByRef SigST As Byte)

        Dim i As Integer

        With frmMonitorPollData
            .lblFlow(GIdx).Text = bralalixFormat(RawFlowPct, "0.0") & "%"

            ' The bar works in tenths of a percent: 57.36% gives Int(573.6 + 0.5) = 574, which is
            ' then clamped to 0..Max.
            i = Int(RawFlowPct * 10 + 0.5)

            If i > .prgFlow(GIdx).Max Then i = .prgFlow(GIdx).Max
            If i < 0 Then i = 0

            ' The normal blue bar needs alarm bit 8 and signal bits 2, 8 and 16 all clear.
            ' Otherwise the bar is raised to at least 1% of Max so that it stays visible, and with
            ' Max 1000 that floor is 10. It turns red when alarm bit 8 is set and lime for the
            ' signal-only conditions.
            If (AlmST And 8) = 0 And (SigST And 2) = 0 And (SigST And 8) = 0 And (SigST And 16) = 0 Then
                .prgFlow(GIdx).Value = i
                .prgFlow(GIdx).BarColorSolid = System.Drawing.Color.Blue
            Else
                If i < 0.01 * .prgFlow(GIdx).Max Then i = 0.01 * .prgFlow(GIdx).Max
                .prgFlow(GIdx).Value = i
                If AlmST And 8 Then
                    .prgFlow(GIdx).BarColorSolid = System.Drawing.Color.Red
                Else
                    .prgFlow(GIdx).BarColorSolid = System.Drawing.Color.Lime
                End If
            End If
        End With

    End Sub

    '*****************************************************************

    '*****************************************************************
    Private Sub ShowPumpDispGauge(ByRef GIdx As Short, ByRef UType As Short, ByRef Calc As Single, ByRef SetPD As Single, ByRef AlmST As Byte, ByRef PmpST As Byte)

        Dim PDFormat As String = ""
        Dim i As Integer
        Dim Mx As Single
        Dim dW As Single

        Select Case UType
            Case 1
                PDFormat = "0.0000"
            Case 2
                PDFormat = "0.000"
            Case 3
                PDFormat = "0.00"
        End Select

        With frmMonitorPollData

            ' Pump status bit &H4 decides whether the calculated displacement or the
            ' asterisk-marked setpoint is shown. Decimal places follow unit type: four for type 1,
            ' three for type 2 and two for type 3.
            If PmpST And &H4 Then ' ck pump enable - if disabled; display asterisk next to setpoint i.e.  * r.rr cc
                .lblPumpDisp(GIdx).Text = bralalixFormat(Calc, PDFormat) & " " & "cc"
            Else
                .lblPumpDisp(GIdx).Text = "*" & " " & bralalixFormat(SetPD, PDFormat) & " " & "cc"
            End If

            .lblPumpDispNom(GIdx).Text = bralalixFormat(SetPD, PDFormat)

            'Max gauge limit = 30% above nominal = 1.3
            Mx = SetPD * 1.3
            ' The bar spans 0 to 1300 for 0 to 130% of the setpoint, so i = Calc / SetPD * 1000.
            ' Example: a setpoint of 0.5 with a calculated 0.45 gives dW 0.0005 and i = 900. A
            ' zero setpoint gives dW 0, and the bar falls back to 13.
            dW = Mx / 1300
            If dW Then i = Int(Calc / dW + 0.5) Else i = 13
            If i > 1300 Then i = 1300
            If i < 0 Then i = 0

            ' Alarm bit 2 turns the bar red, with a floor of 1% of Max. Otherwise the bar is blue.
            If (AlmST And 2) = 0 Then
                .prgPumpDisp(GIdx).Value = i
                .prgPumpDisp(GIdx).BarColorSolid = System.Drawing.Color.Blue
            Else
                If i < 0.01 * .prgPumpDisp(GIdx).Max Then i = 0.01 * .prgPumpDisp(GIdx).Max
                .prgPumpDisp(GIdx).Value = i
                .prgPumpDisp(GIdx).BarColorSolid = System.Drawing.Color.Red
            End If
        End With

    End Sub

    '*****************************************************************
    Private Sub ShowVerometerGauge(ByRef GIdx As Short, ByRef RawVerPct As Single, ByRef BkST As Byte, ByRef AlmST As Byte, ByRef VerST As Byte, ByRef PressST As Byte)

        ' Verometer (Fin and Ann) levels
        ' bits 0 to 3 are reserved for each Verometer Power up mode
        ' bits : 0 - Low battery, 1 - No Sensor; 2 - Sensor Failure
        ' bits : 4 - Initiate Power Down, 5 - Check Sensor return
        ' bits : 6 - Initiate fill, 7 - Measuring level
        ' bits 7 to 15 are reserved for Verometer Level Percentage

        Dim i As Integer
        Dim j As Single

        With frmMonitorPollData

            ' Negative levels are shown and drawn as 0. Background bit 8 replaces the text with "*
            ' Fill *". The bar scale is tenths of a percent, as for flow.
            j = RawVerPct
            If j < 0 Then j = 0

            If BkST And 8 Then
                .lblVerLevel(GIdx).Text = "* Fill *"
            Else
                .lblVerLevel(GIdx).Text = bralalixFormat(j, "0.0") & "%"
            End If

            i = Int(j * 10 + 0.5)

            If i > .prgVer(GIdx).Max Then i = .prgVer(GIdx).Max
            If i < 0 Then i = 0

            ' The bar is blue when alarm bit 4, verometer bits 8 and 16 and background bit 8 are
            ' all clear. It also stays blue, even with alarm bit 4 set, when the pressure status
            ' is non-zero, the verometer status is zero and background bit 8 is clear. Otherwise a
            ' 1% floor applies, with red for alarm bit 4 and lime for the rest.
            If (AlmST And 4) = 0 And (VerST And 8) = 0 And (VerST And 16) = 0 And (BkST And 8) = 0 Then
                .prgVer(GIdx).Value = i
                .prgVer(GIdx).BarColorSolid = System.Drawing.Color.Blue
            Else
                If (PressST <> 0) And (VerST = 0) And ((BkST And 8) = 0) Then
                    .prgVer(GIdx).Value = i
                    .prgVer(GIdx).BarColorSolid = System.Drawing.Color.Blue
                Else
                    If i < 0.01 * .prgVer(GIdx).Max Then i = 0.01 * .prgVer(GIdx).Max
                    .prgVer(GIdx).Value = i
                    If AlmST And 4 Then
                        .prgVer(GIdx).BarColorSolid = System.Drawing.Color.Red
                    Else
                        .prgVer(GIdx).BarColorSolid = System.Drawing.Color.Lime
                    End If
                End If
            End If
        End With

    End Sub

    '*****************************************************************

    '*****************************************************************
    Private Sub ShowLevelGauge(ByRef GIdx As Short, ByRef RawTankPct As Single, ByRef AlmST As Byte)

        Dim i As Integer

        With frmMonitorPollData
            .lblBulkLevel(GIdx).Text = bralalixFormat(RawTankPct, "0.0") & "%"

            ' Tank level is shown in tenths of a percent, so 42.04% gives 420. Alarm bit 16 makes
            ' the bar red, with a 1% floor.
            i = Int(RawTankPct * 10 + 0.5)

            If i > .prgTank(GIdx).Max Then i = .prgTank(GIdx).Max
            If i < 0 Then i = 0

            If (AlmST And 16) = 0 Then
                .prgTank(GIdx).Value = i
                .prgTank(GIdx).BarColorSolid = System.Drawing.Color.Blue
            Else
                If i < 0.01 * .prgTank(GIdx).Max Then i = 0.01 * .prgTank(GIdx).Max
                .prgTank(GIdx).Value = i
                .prgTank(GIdx).BarColorSolid = System.Drawing.Color.Red
            End If
        End With

    End Sub

    '*****************************************************************

    '*****************************************************************
    Private Sub ShowExpPressGauge(ByRef GIdx As Short, ByRef RawExpPress As Single, ByRef PressST As Byte, ByRef UMode As Short)

        Dim i As Integer

        With frmMonitorPollData
            ' Modes 1 and 3 show psig in tenths on a 750 scale (75.0 psig) with ticks at 25, 50
            ' and 75. Modes 2 and 4 show bar in thousandths on a 5100 scale, so 1.234 bar gives i
            ' = 1234. For any other mode, i stays 0 and Max keeps its previous value.
            Select Case UMode
                Case 1, 3
                    .lblExpTank(GIdx).Text = bralalixFormat(RawExpPress, "0.0") & " " & "psig"
                    i = Int(RawExpPress * 10 + 0.5)
                    .prgTankPress(GIdx).Max = 750
                    .lblTankPressMid(GIdx).Text = CStr(25)
                    .lblTankPressMid2(GIdx).Text = CStr(50)
                    .lblTankPressMax(GIdx).Text = CStr(75)
                Case 2, 4
                    .lblExpTank(GIdx).Text = bralalixFormat(RawExpPress, "0.000") & " " & "Bar"
                    i = Int(RawExpPress * 1000 + 0.5)
                    .prgTankPress(GIdx).Max = 5100
                    .lblTankPressMid(GIdx).Text = "1.7"
                    .lblTankPressMid2(GIdx).Text = "3.4"
                    .lblTankPressMax(GIdx).Text = "5.1"
            End Select
            If i > .prgTankPress(GIdx).Max Then i = .prgTankPress(GIdx).Max
            If i < 0 Then i = 0

            ' Pressure status bits 32, 16 and 8, which ShowAlarmList reports as XTank High, Low
            ' and Cable, turn this bar red.
            If ((PressST And 32) = 0) And ((PressST And 16) = 0) And ((PressST And 8) = 0) Then
                .prgTankPress(GIdx).Value = i
                .prgTankPress(GIdx).BarColorSolid = System.Drawing.Color.Blue
            Else
                If i < 0.01 * .prgTankPress(GIdx).Max Then i = 0.01 * .prgTankPress(GIdx).Max
                .prgTankPress(GIdx).Value = i
                .prgTankPress(GIdx).BarColorSolid = System.Drawing.Color.Red
            End If

        End With

    End Sub

    '*****************************************************************

    '*****************************************************************
    Private Sub ShowDiffPressGauge(ByRef GIdx As Short, ByRef RawDiffPress As Single, ByRef PressST As Byte, ByRef UMode As Short)

        Dim i As Integer

        With frmMonitorPollData
            ' Uses the same scaling as the expansion-tank gauge: psig in tenths for modes 1 and 3,
            ' and bar in thousandths for modes 2 and 4.
            Select Case UMode
                Case 1, 3
                    .lblFVDiff(GIdx).Text = bralalixFormat(RawDiffPress, "0.0") & " " & "psig"
                    i = Int(RawDiffPress * 10 + 0.5)
                    .prgFVDiff(GIdx).Max = 750
                    .lblFVDiffMid(GIdx).Text = CStr(25)
                    .lblFVDiffMid2(GIdx).Text = CStr(50)
                    .lblFVDiffMax(GIdx).Text = CStr(75)
                Case 2, 4
                    .lblFVDiff(GIdx).Text = bralalixFormat(RawDiffPress, "0.000") & " " & "Bar"
                    i = Int(RawDiffPress * 1000 + 0.5)
                    .prgFVDiff(GIdx).Max = 5100
                    .lblFVDiffMid(GIdx).Text = "1.7"
                    .lblFVDiffMid2(GIdx).Text = "3.4"
                    .lblFVDiffMax(GIdx).Text = "5.1"
            End Select
            If i < 0 Then i = 0
            If i > .prgFVDiff(GIdx).Max Then i = .prgFVDiff(GIdx).Max

            ' Pressure status bits 4, 2 and 1, which ShowAlarmList reports as the odorant inlet
            ' conditions, turn this bar red.
            If ((PressST And 4) = 0) And ((PressST And 2) = 0) And ((PressST And 1) = 0) Then
                .prgFVDiff(GIdx).Value = i
                .prgFVDiff(GIdx).BarColorSolid = System.Drawing.Color.Blue
            Else
                If i < 0.01 * .prgFVDiff(GIdx).Max Then i = 0.01 * .prgFVDiff(GIdx).Max
                .prgFVDiff(GIdx).Value = i
                .prgFVDiff(GIdx).BarColorSolid = System.Drawing.Color.Red
            End If

        End With

    End Sub

    '*****************************************************************

    '*****************************************************************
    Private Sub ShowBatteryGauge(ByRef GIdx As Short, ByRef RawBattV As Single, ByRef AlmST As Byte)

        Dim i As Integer

        With frmMonitorPollData
            .lblBattV(GIdx).Text = bralalixFormat(RawBattV, "0.0") & "V"

            ' Volts are shown in tenths, so 12.6 V gives 126, clamped to 0..Max. Alarm bit 1 turns
            ' the bar red, with a 1% floor.
            i = Int(RawBattV * 10 + 0.5)

            If i < 0 Then i = 0
            If i > .prgBatt(GIdx).Max Then i = .prgBatt(GIdx).Max

            If (AlmST And 1) = 0 Then
                .prgBatt(GIdx).Value = i
                .prgBatt(GIdx).BarColorSolid = System.Drawing.Color.Blue
            Else
                If i < 0.01 * .prgBatt(GIdx).Max Then i = 0.01 * .prgBatt(GIdx).Max
                .prgBatt(GIdx).Value = i
                .prgBatt(GIdx).BarColorSolid = System.Drawing.Color.Red
            End If
        End With

    End Sub


    ''' <summary>
    ''' Returns the 48-character record for zero-based alarm number AlmIdx from AlarmLogData. It
    ''' returns "" when the block is not 496 characters or the stored index is outside 0..10. The
    ''' block is a 16-character header followed by ten 48-character slots (16 + 10 × 48 = 496).
    ''' </summary>
    Public Function ExtractRawAlarmData(ByRef AlmIdx As Short) As String

        Dim AlarmIndex As Short
        Dim TempString As String

        ExtractRawAlarmData = ""
        If Len(AlarmLogData) <> 496 Then Exit Function

        '"Highest Index"
        AlarmIndex = 256 * Asc(Mid(AlarmLogData, 2, 1)) + Asc(Mid(AlarmLogData, 3, 1))
        If AlarmIndex < 0 Or AlarmIndex > 10 Then Exit Function

        ' With the high bit of character 1 set, the slots are used as a ring and AlmIdx counts
        ' from the oldest. With a highest index of 3, AlmIdx 9 maps to slot 2, and AlmIdx 0 maps
        ' to 3 - 10 = -7, wrapped to slot 3. Without that bit, AlmIdx is the slot number itself.
        If (Asc(Left(AlarmLogData, 1)) And (&H80)) Then
            AlarmIndex = AlarmIndex - (10 - AlmIdx)
        Else
            AlarmIndex = AlmIdx
        End If

        If AlarmIndex < 0 Then AlarmIndex = AlarmIndex + 10

        ' Slot n begins at character 16 + n × 48 + 1, so slot 0 covers characters 17 to 64.
        ExtractRawAlarmData = Mid(AlarmLogData, (16 + (AlarmIndex * 48) + 1), 48)

    End Function

    '*****************************************************************
    Public Function ExtractAlarmCount() As Short

        Dim TempString As String

        ' The count is 10 when the ring has wrapped (high bit of character 1), otherwise the
        ' big-endian value of characters 2 and 3. It is 0 when AlarmLogData is not 496 characters.
        ' This function is distinct from mdlController.ExtractAlarmCount, which fills the list
        ' column.
        ExtractAlarmCount = 0
        If Len(AlarmLogData) <> 496 Then Exit Function

        On Error Resume Next
        If (Asc(Left(AlarmLogData, 1))) And (&H80) Then
            ExtractAlarmCount = 10
        Else
            ExtractAlarmCount = 256 * Asc(Mid(AlarmLogData, 2, 1)) + Asc(Mid(AlarmLogData, 3, 1))
            If Err.Number <> 0 Then
                Err.Clear()
                ExtractAlarmCount = 0
            End If
        End If

        Exit Function

    End Function

    '*****************************************************************
    Public Sub FillAlarmData(ByRef AlarmIdx As Short)

        Dim RawData As String
        Dim TempString As String
        Dim i As Short
        Dim AlarmEnabled As Boolean

        ' Draws alarm snapshot AlarmIdx into the index-1 controls, and changes nothing when the
        ' record cannot be extracted. It also sets the up/down value, the 1-based number shown and
        ' the total count.
        RawData = ExtractRawAlarmData(AlarmIdx)
        If RawData = "" Then Exit Sub

        With frmMonitorPollData
            .updnAlarmCt.Value = AlarmIdx
            .txtAlarmCt.Text = bralalixFormat(AlarmIdx + 1, CStr(0))
            .lblAlarmTot.Text = bralalixFormat(ExtractAlarmCount(), "")
            ' The first 7 characters of an alarm record hold its timestamp.
            .lblTimeStamp.Text = ExtractTimeStamp(Left(RawData, 7))
            ' Rebuilds a status-block-shaped string from the 48-character record, so the poll's
            ' Extract* helpers and gauge routines can read it. Record characters 9–14 become
            ' positions 1–6, 17–24 become 61–68, and 25–42 become 77–94. Every other position up
            ' to 146 holds Chr(0).
            TempString = Mid(RawData, 9, 6)
            For i = 7 To 60
                TempString = TempString & Chr(0)
            Next i
            TempString = TempString & Mid(RawData, 17, 8)
            For i = 65 To 72
                TempString = TempString & Chr(0)
            Next i
            TempString = TempString & Mid(RawData, 25, 18)
            For i = 91 To 142
                TempString = TempString & Chr(0)
            Next i

            .lblTotStrokes(1).Text = bralalixFormat(ExtractStrokesSignalled(TempString), CStr(0))
            .lblTotOdorant(1).Text = mdlDisplay.MakeTotalOdorantString(AlarmLogUnitType, AlarmLogUnitMode, ExtractTotalOdorant(TempString, AlarmLogUnitType))

            ' Summary
            Dim GIdx As Short
            GIdx = 1
            ShowAlarmList(GIdx, TempString)

            'Flow
            GIdx = 1
            Call ShowFlowGauge(GIdx, ExtractFlowPct(TempString), ExtractAlarmStat(TempString), ExtractSignalStat(TempString))

            'Pump Displacement
            GIdx = 1
            ' Uses the setpoint saved from the enclosing record in AlarmLogPumpDispSet, with unit
            ' type and mode taken from the same saved fields.
            Call ShowPumpDispGauge(GIdx, AlarmLogUnitType, ExtractPumpDispCalc(TempString, AlarmLogUnitType), AlarmLogPumpDispSet, ExtractAlarmStat(TempString), ExtractPumpStat(TempString))

            'Verometer Status
            GIdx = 1
            Call ShowVerometerGauge(GIdx, ExtractVerPct(TempString), ExtractBkgrndStat(TempString), ExtractAlarmStat(TempString), ExtractVerStat(TempString), ExtractPressStat(TempString))

            'Tank Level
            GIdx = 1
            Call ShowLevelGauge(GIdx, ExtractTankPct(TempString), ExtractAlarmStat(TempString))

            'Experimental
            GIdx = 1
            Call ShowExpPressGauge(GIdx, ExtractExpTankPress(TempString, AlarmLogUnitMode), ExtractPressStat(TempString), AlarmLogUnitMode)

            'Diferential
            GIdx = 1
            Call ShowDiffPressGauge(GIdx, ExtractFillValvePress(TempString, AlarmLogUnitMode), ExtractPressStat(TempString), AlarmLogUnitMode)

            'Battery
            GIdx = 1
            Call ShowBatteryGauge(GIdx, ExtractBattery(TempString), ExtractAlarmStat(TempString))

        End With
    End Sub


    ''' <summary>
    ''' Rebuilds the list view from the log file. Every record is first read to check that it can be
    ''' extracted, and a single failure resets the log, shows a message and leaves the list empty.
    ''' The rows are then built and the date range labels set, in the same way AddToMonitorMsgQueue
    ''' handles one record.
    ''' </summary>
    Public Function LoadMonitoringLogFile() As Boolean

        Dim iFileLength As Integer
        Dim RawData As String
        Dim ExtendData As String

        Dim bAlarmData As Boolean

        Dim lvItem As System.Windows.Forms.ListViewItem = Nothing
        Dim NewFormat As Double
        Dim MaxFormat As Double
        Dim MinFormat As Double
        Dim iIdx As Short
        Dim i, j, k As Short

        LoadMonitoringLogFile = False
        On Error Resume Next

        ' A FileLen error means the log cannot be found or read. It is then recreated empty, and
        ' the empty list counts as a successful load.
        iFileLength = FileLen(My.Application.Info.DirectoryPath & "\" & CallInFileName)
        If Err.Number <> 0 Then
            Err.Clear()
            ClearMonitorMsgQueue()
            LoadMonitoringLogFile = True
            Exit Function
        End If

        ' iFileLength is reused for the record count. MonitorLogCount resets an invalid file and
        ' reports 0, which skips all rows.
        iFileLength = MonitorLogCount()

        frmMain.lvMonitoringLog.Items.Clear()
        frmMain.lblLogFrom.Text = "--/--/---- (--:--)"
        frmMain.lblLogTo.Text = "--/--/---- (--:--)"

        If iFileLength > 0 Then
            ' check integrity of input data before doing file update
            For i = 1 To iFileLength
                RawData = ExtractCallInData(i)
                If RawData = "" Then
                    ClearMonitorMsgQueue()
                    MsgBox("An error was detected in the Call Monitoring file.  The file has been reset.", vbOKOnly)
                    Exit Function
                End If
            Next i

            ' read back in reverse order
            For i = iFileLength To 1 Step -1
                ' Records are read last to first, and each is inserted at index 0, so the list
                ' ends up in file order with record 1 (newest) at the top. With 3 records, record
                ' 3 goes in first, then 2 and 1 above it.
                RawData = ExtractCallInData(i)
                ' Records with a status other than 1 are cut to their 8-character header. The
                ' length check below then gives them "-" for location and alarms, as
                ' AddToMonitorMsgQueue does for short messages.
                If Asc(Mid(RawData, 2, 1)) <> 1 Then
                    RawData = Left(RawData, 8)
                End If

                lvItem = frmMain.lvMonitoringLog.Items.Insert(0, "")
                lvItem.Text = Trim(ExtractMonDate(Mid(RawData, 3, 6)))                ' date
                If lvItem.SubItems.Count > 1 Then
                    lvItem.SubItems.Item(1).Text = Trim(ExtractMonTime(Mid(RawData, 3, 6))) ' time
                Else
                    lvItem.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(ExtractMonTime(Mid(RawData, 3, 6)))))
                End If

                ' A blank entry at index 2 keeps the task and status columns at indices 3 and 4.
                ' It is overwritten below with the location or "-".
                If Not (lvItem.SubItems.Count > 2) Then
                    lvItem.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, " "))
                End If

                If lvItem.SubItems.Count > 3 Then
                    lvItem.SubItems.Item(3).Text = Trim(ExtractMonTaskText(RawData))     ' task
                Else
                    lvItem.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(ExtractMonTaskText(RawData))))
                End If
                If lvItem.SubItems.Count > 4 Then
                    lvItem.SubItems.Item(4).Text = Trim(ExtractMonTaskStatus(RawData))    ' status
                Else
                    lvItem.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(ExtractMonTaskStatus(RawData))))
                End If

                If Len(RawData) > 8 Then
                    If lvItem.SubItems.Count > 2 Then
                        lvItem.SubItems.Item(2).Text = Trim(ExtractMonLocation(RawData))    ' location
                    Else
                        lvItem.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(ExtractMonLocation(RawData))))
                    End If
                    ' Here the alarm count reads 98 characters starting at character 9.
                    ExtendData = Mid(RawData, 9, 98)
                    If lvItem.SubItems.Count > 5 Then
                        lvItem.SubItems.Item(5).Text = bralalixFormat(mdlController.ExtractAlarmCount(ExtendData), CStr(0))   ' alarms
                    Else
                        lvItem.SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, bralalixFormat(mdlController.ExtractAlarmCount(ExtendData), CStr(0))))
                    End If
                Else
                    If lvItem.SubItems.Count > 2 Then
                        lvItem.SubItems.Item(2).Text = "-"    ' no location specified
                    Else
                        lvItem.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "-"))
                    End If
                    If lvItem.SubItems.Count > 5 Then
                        lvItem.SubItems.Item(5).Text = "-"   ' no alarms specified
                    Else
                        lvItem.SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "-"))
                    End If
                End If
            Next i

            ' lvItem is the last row inserted, which is now the top row.
            lvItem.Selected = True

            ' display the range of the log entries
            For j = 1 To iFileLength
                ' Uses the same date-range scan as AddToMonitorMsgQueue, over rows 0 to count-1.
                NewFormat = MM_N400.DateFix.CDate_US(mdlBRALALIX.bralalixFormat(frmMain.lvMonitoringLog.Items.Item(j - 1).Text & " " & frmMain.lvMonitoringLog.Items.Item(j - 1).SubItems.Item(1).Text, "MM/dd/yyyy HH:mm")).ToOADate()
                If (j = 1) Then
                    MinFormat = NewFormat
                    MaxFormat = NewFormat
                Else
                    If (NewFormat < MinFormat) Then
                        MinFormat = NewFormat
                    End If
                    If (NewFormat > MaxFormat) Then
                        MaxFormat = NewFormat
                    End If
                End If
            Next
            frmMain.lblLogFrom.Text = mdlBRALALIX.bralalixFormat(DateTime.FromOADate(MinFormat), "MM/dd/yyyy (HH:mm)")
            frmMain.lblLogTo.Text = mdlBRALALIX.bralalixFormat(DateTime.FromOADate(MaxFormat), "MM/dd/yyyy (HH:mm)")
        End If

        frmMain.frmMain_Resize(Nothing, New System.EventArgs)


    End Function

    '*****************************************************************

    Private Function MonitorLogCount() As Short

        ' Returns the number of 700-byte records in the log. The file is reset through
        ' ClearMonitorMsgQueue when it cannot be measured, its length is not a multiple of 700, or
        ' it holds more than 200 records, so each call may change the file and the list view.
        ' Example: 3500 bytes give 5, while 3600 bytes reset the log and give 0.
        On Error Resume Next

        Dim iLength As Integer
        iLength = 0
        iLength = FileLen(My.Application.Info.DirectoryPath & "\" & CallInFileName)
        If Err.Number <> 0 Then
            ClearMonitorMsgQueue()
            Err.Clear()
            iLength = 0
        End If

        If iLength Mod 700 <> 0 Then
            ClearMonitorMsgQueue()
            iLength = 0
        End If
        ' The remainder is 0 at this point, so the division is exact.
        iLength = iLength / 700
        ' A file of 141400 bytes would give 202 records, beyond the cap, and also resets the log.
        If iLength > MonitorLogEntries Then
            ClearMonitorMsgQueue()
            iLength = 0
        End If

        MonitorLogCount = iLength

    End Function

    '*****************************************************************
    Private Function ExtractCallInData(ByRef Idx As Short) As String
        'If success, the string returned will have 700 chars.

        ' Line of a call-in log
        ' -----------------------
        ' Char  1      Task                                       0 - Unused; 1 - Poll; 2 - Download; 3 - Call-In Alarm
        ' Char  2      Task Status                          1 - Success; 2 - Fail; 3 - Aborted; 4 - No MM; 5 - Invalid Password
        ' Char  3 to 8 Time Of Entry

        ExtractCallInData = ""

        On Error Resume Next
        ' Idx is 1-based, and -1 or a value above the current record count returns "". Record Idx
        ' covers bytes (Idx-1)*700+1 to Idx*700, so record 3 is bytes 1401 to 2100, read one byte
        ' at a time in binary mode.
        If Idx = -1 Or Idx > MonitorLogCount() Then
            Exit Function
        End If

        Dim iFile As Short
        Dim bChar As Byte

        iFile = FreeFile()
        If Err.Number <> 0 Then
            Err.Clear()
            Exit Function
        Else
            FileOpen(iFile, My.Application.Info.DirectoryPath & "\" & CallInFileName, OpenMode.Binary)

            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(iFile)
                Err.Clear()
            Else
                Dim i As Integer
                Dim TempString As String

                TempString = ""
                'seek to position equal to the passed object
                For i = ((Idx - 1) * 700 + 1) To (((Idx - 1) * 700) + 700) 'per iteration, read 700 bytes
                    FileGet(iFile, bChar, i)
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(iFile)
                        Err.Clear()
                        Exit Function
                    End If
                    TempString = TempString & Chr(bChar)
                Next i

                FileClose(iFile)

                If Err.Number <> 0 Then
                    Err.Clear()
                    FileClose(iFile)
                    Err.Clear()
                Else
                    ' Only a complete 700-character read is returned. Any open, read or close
                    ' error leaves the result as "".
                    If Len(TempString) = 700 Then ExtractCallInData = TempString
                End If
            End If
        End If
        Exit Function
    End Function

End Module
