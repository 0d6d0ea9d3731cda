Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Public Module mdlLogs

    '**********************************************************************************
    '*  FillAlarmLogScreen
    '*
    '*  This function will locate and fill the current alarm event to the
    '*  alarm log screen form
    '**********************************************************************************
    Public Function FillAlarmLogScreen(ByRef Filename As String, ByRef FPtr As Integer, ByRef LogEnd As Date) As Boolean
        Dim LogEventString As String
        Dim TSDate As String
        Dim TSDate_DT As Date
        ' The current, previous and next records are all read with the same +2 offset and
        ' 12-character length, so they share one layout. Characters 1 to 7 hold the timestamp and
        ' characters 8 to 11 hold the flags.
        Dim LogEventFlagByte As String
        '25JUL2011
        Dim PrevLogEventString As String
        Dim PrevLogEventFlagByte As String
        ' GetPrevEventPtr returning -1 means no previous record could be located, and the function
        ' returns False.
        Dim PrevLogEventPtr As Integer
        ' This holds the current event's start time as a date after the conversion. It is used
        ' for both the From label and the end-time comparison.
        Dim EventStart As Date
        Dim NextLogEventString As String
        ' GetNextEventPtr returning -1 means no next record could be located, and the function
        ' returns False.
        Dim NextLogEventPtr As Integer

        ' The function returns False unless the whole screen is filled. The caller can use this to
        ' tell whether the form now shows the requested event.
        FillAlarmLogScreen = False
        ' From here on, any runtime error skips the failing statement and carries on. Err is only
        ' inspected after the two timestamp conversions. An error in the flag section does not
        ' stop the function, and it still returns True.
        On Error Resume Next
        ' This drops any error left over from before this call, so the Err.Number checks below
        ' only react to failures raised in this function.
        Err.Clear()

        '--- locate the requested log event data within the current log file
        LogEventString = ExtractText(Filename, FPtr + 2, 12)

        ' An empty read means no record was found at this pointer. The function returns False
        ' before touching the form, so the previous event stays on screen.
        If (LogEventString = "") = True Then Exit Function

        '---- get the current log event date/time 
        TSDate = ExtractTimeStamp(Left(LogEventString, 7))
        ' The converted date is kept as a Date. EventStart is read again for the From label and
        ' for the same-time comparison with the next event.
        EventStart = MM_N400.DateFix.CDate_US(TSDate)
        ' Either a failed conversion or an empty timestamp aborts. Nothing on the form has been
        ' changed yet.
        If ((Err.Number <> 0) Or (TSDate = "")) = True Then
            ' This clears the conversion error so it is not left in Err after the early return.
            Err.Clear()
            Exit Function
        End If


        '---- Get the Par1-2 flag bits
        LogEventFlagByte = Mid(LogEventString, 8, 4)

        '--- locate the previous event record before the current event record
        '25JUL2011
        PrevLogEventPtr = GetPrevEventPtr(Filename, FPtr, LogEventString)
        '25JUL2011
        If (PrevLogEventPtr = -1) = True Then Exit Function
        '25JUL2011
        PrevLogEventString = ExtractText(Filename, PrevLogEventPtr + 2, 12)
        ' Even the first event needs a readable previous record, because its flags are the
        ' baseline for the "*" marks. An unreadable previous record aborts with the form
        ' unchanged.
        If (PrevLogEventString = "") = True Then Exit Function

        ' locate next event
        '----  Get the Par1-2 flag bits
        PrevLogEventFlagByte = Mid(PrevLogEventString, 8, 4)
        '25JUL2011
        NextLogEventPtr = GetNextEventPtr(Filename, FPtr, LogEventString)
        '25JUL2011
        If (NextLogEventPtr = -1) = True Then Exit Function
        '25JUL2011
        NextLogEventString = ExtractText(Filename, NextLogEventPtr + 2, 12)
        ' The next record must be readable even when this is the last event, since GetNextEventPtr
        ' then returns this event's own pointer. An unreadable next record aborts before the form
        ' is touched.
        If (NextLogEventString = "") = True Then Exit Function

        ' When this is not the last event, the next event's start is converted here, so a failed
        ' conversion aborts before the form is touched. TSDate is reused for the next event's
        ' start, and the current start is kept only in EventStart from this point on.
        If (FPtr = NextLogEventPtr) = False Then
            TSDate = ExtractTimeStamp(Left(NextLogEventString, 7))
            TSDate_DT = MM_N400.DateFix.CDate_US(TSDate)
            If ((Err.Number <> 0) Or (TSDate = "")) = True Then
                Err.Clear()
                Exit Function
            End If
        End If

        '********************************************************************
        '*  Set up the form for the next page load
        '********************************************************************
        ' get the object ref. for the form
        With frmAlarmLog
            ' set the current file data pointer
            .AlarmPtr = FPtr

            '21AUG2006 - Added new format
            ' set to the log data string
            .AlarmDataString = LogEventString
            ' set to the log file name
            .FileToUse = Filename
            ' disable the back button if this is the first event in the log file
            '25JUL2011
            If (FPtr = PrevLogEventPtr) = True Then
                ' GetPrevEventPtr returning the same pointer it was given is what marks the first
                ' event in the file. In that case the previous record is the event itself, so
                ' every flag compares equal to itself and no "*" marks appear.
                .cmdBack.Enabled = False
                .cmdBack.BackColor = System.Drawing.Color.DarkGray
            Else
                ' Back is re-enabled on every call that is not the first event, because the form
                ' keeps its button state between calls.
                .cmdBack.Enabled = True
                ' The enabled colour comes from the project resources. The disabled state uses a
                ' fixed dark gray, so both must be set together on each call.
                .cmdBack.BackColor = My.Resources.FgDarkColor
            End If
            ' From is always the current event's own timestamp. Only the To label depends on
            ' whether a next event exists.
            .lblFrom.Text = bralalixFormat(EventStart, "MM/dd/yyyy (HH:mm:ss)")

            '-- Check to see if this is the last event in the log file.
            '   if no, calc the end time for the current event based on the start time of the next event in the log file.
            '   If yes, make the end time the last time that Sentry was transmitting log data (LogEnd)
            '25JUL2011
            If (FPtr = NextLogEventPtr) = True Then
                ' GetNextEventPtr returning the same pointer marks the last event. There is no
                ' next start time, so the end time comes from the LogEnd passed in by the caller.
                .cmdNext.Enabled = False
                .cmdNext.BackColor = System.Drawing.Color.DarkGray
                ' The last event's end time comes from LogEnd, not from any record in the file, so
                ' the caller must pass the time logging stopped.
                .lblTo.Text = bralalixFormat(LogEnd, "MM/dd/yyyy (HH:mm:ss)")
            Else
                ' Next is re-enabled on every call that is not the last event, because the form
                ' keeps its button state between calls.
                .cmdNext.Enabled = True
                .cmdNext.BackColor = My.Resources.FgDarkColor
                ' TSDate_DT already holds the next event's start, converted before the form was
                ' touched.
                ' check and see if both times are the same...
                If (EventStart = TSDate_DT) = False Then
                    ' no, end the current event one second before the next event starts...
                    TSDate_DT = System.DateTime.FromOADate(TSDate_DT.ToOADate - 1.0 / (24.0 * 60 * 60))
                End If

                ' The event ends one second before the next event starts. One second is 1/86400 of
                ' a day in OLE Automation date units. If the next event starts at 10:15:30, the To
                ' label shows 10:15:29. If both events share the same start time, nothing is
                ' subtracted, so To equals From.
                .lblTo.Text = bralalixFormat(TSDate_DT, "MM/dd/yyyy (HH:mm:ss)")
            End If

            '02AUG2006 - Using new alarm flag locations (Par1&2)
            '-------------------------------------------------------------------------------------
            ' Change to reflect the new flag locations...
            ' Par1-1
            If (Asc(Mid(LogEventFlagByte, 3, 1)) And 64) = 0 Then
                ' A clear bit ticks N and a set bit ticks Y, so exactly one box of each pair is
                ' checked. The flag string is characters 8 to 11 of the record, and each condition
                ' is one bit of one character's code. The blocks below are not grouped by
                ' character. Character 1 tests 64, 32, 16 and 2. Characters 2, 3 and 4 each have
                ' all eight bits tested. Go by the character position and mask when adding a
                ' condition, not by the Par labels.
                .ckVeromLeakN.CheckState = CheckState.Checked
                .ckVeromLeakY.CheckState = CheckState.Unchecked
            Else
                .ckVeromLeakY.CheckState = CheckState.Checked
                .ckVeromLeakN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 3, 1)) And 64) = (Asc(Mid(PrevLogEventFlagByte, 3, 1)) And 64)) = False Then
                ' The "*" goes only on the N box text, and only when this bit differs between this
                ' event and the previous one. The Y box text is never touched. Both sides of the
                ' comparison mask the same character and bit, so a new condition must change both
                ' in step.
                .ckVeromLeakN.Text = "*"
            Else
                .ckVeromLeakN.Text = ""
            End If

            ' Par1-2
            If (Asc(Mid(LogEventFlagByte, 3, 1)) And 16) = 0 Then
                .ckFillRateN.CheckState = CheckState.Checked
                .ckFillRateY.CheckState = CheckState.Unchecked
            Else
                .ckFillRateY.CheckState = CheckState.Checked
                .ckFillRateN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 3, 1)) And 16) = (Asc(Mid(PrevLogEventFlagByte, 3, 1)) And 16)) = False Then
                .ckFillRateN.Text = "*"
            Else
                .ckFillRateN.Text = ""
            End If
            ' Par1-3
            If (Asc(Mid(LogEventFlagByte, 3, 1)) And 8) = 0 Then
                .ckOverFillN.CheckState = CheckState.Checked
                .ckOverFillY.CheckState = CheckState.Unchecked
            Else
                .ckOverFillY.CheckState = CheckState.Checked
                .ckOverFillN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 3, 1)) And 8) = (Asc(Mid(PrevLogEventFlagByte, 3, 1)) And 8)) = False Then
                .ckOverFillN.Text = "*"
            Else
                .ckOverFillN.Text = ""
            End If
            ' Par1-4
            If (Asc(Mid(LogEventFlagByte, 3, 1)) And 4) = 0 Then
                .ckSlowFillN.CheckState = CheckState.Checked
                .ckSlowFillY.CheckState = CheckState.Unchecked
            Else
                .ckSlowFillY.CheckState = CheckState.Checked
                .ckSlowFillN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 3, 1)) And 4) = (Asc(Mid(PrevLogEventFlagByte, 3, 1)) And 4)) = False Then
                .ckSlowFillN.Text = "*"
            Else
                .ckSlowFillN.Text = ""
            End If
            ' Par2-5
            If (Asc(Mid(LogEventFlagByte, 3, 1)) And 2) = 0 Then
                .ckNoFillN.CheckState = CheckState.Checked
                .ckNoFillY.CheckState = CheckState.Unchecked
            Else
                .ckNoFillY.CheckState = CheckState.Checked
                .ckNoFillN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 3, 1)) And 2) = (Asc(Mid(PrevLogEventFlagByte, 3, 1)) And 2)) = False Then
                .ckNoFillN.Text = "*"
            Else
                .ckNoFillN.Text = ""
            End If

            ' Par2-6
            If (Asc(Mid(LogEventFlagByte, 3, 1)) And 1) = 0 Then
                .ckCableN.CheckState = CheckState.Checked
                .ckCableY.CheckState = CheckState.Unchecked
            Else
                .ckCableY.CheckState = CheckState.Checked
                .ckCableN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 3, 1)) And 1) = (Asc(Mid(PrevLogEventFlagByte, 3, 1)) And 1)) = False Then
                .ckCableN.Text = "*"
            Else
                .ckCableN.Text = ""
            End If

            ' Par2-7
            If (Asc(Mid(LogEventFlagByte, 3, 1)) And 32) = 0 Then
                .ckFillValveN.CheckState = CheckState.Checked
                .ckFillValveY.CheckState = CheckState.Unchecked
            Else
                .ckFillValveY.CheckState = CheckState.Checked
                .ckFillValveN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 3, 1)) And 32) = (Asc(Mid(PrevLogEventFlagByte, 3, 1)) And 32)) = False Then
                .ckFillValveN.Text = "*"
            Else
                .ckFillValveN.Text = ""
            End If

            ' Par2-9
            If (Asc(Mid(LogEventFlagByte, 4, 1)) And 4) = 0 Then
                .ckDiffHiN.CheckState = CheckState.Checked
                .ckDiffHiY.CheckState = CheckState.Unchecked
            Else
                .ckDiffHiY.CheckState = CheckState.Checked
                .ckDiffHiN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 4, 1)) And 4) = (Asc(Mid(PrevLogEventFlagByte, 4, 1)) And 4)) = False Then
                .ckDiffHiN.Text = "*"
            Else
                .ckDiffHiN.Text = ""
            End If

            ' Par2-10
            If (Asc(Mid(LogEventFlagByte, 4, 1)) And 2) = 0 Then
                .ckDiffLoN.CheckState = CheckState.Checked
                .ckDiffLoY.CheckState = CheckState.Unchecked
            Else
                .ckDiffLoY.CheckState = CheckState.Checked
                .ckDiffLoN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 4, 1)) And 2) = (Asc(Mid(PrevLogEventFlagByte, 4, 1)) And 2)) = False Then
                .ckDiffLoN.Text = "*"
            Else
                .ckDiffLoN.Text = ""
            End If

            ' Par2-11
            If (Asc(Mid(LogEventFlagByte, 4, 1)) And 1) = 0 Then
                .ckDiffCableN.CheckState = CheckState.Checked
                .ckDiffCableY.CheckState = CheckState.Unchecked
            Else
                .ckDiffCableY.CheckState = CheckState.Checked
                .ckDiffCableN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 4, 1)) And 1) = (Asc(Mid(PrevLogEventFlagByte, 4, 1)) And 1)) = False Then
                .ckDiffCableN.Text = "*"
            Else
                .ckDiffCableN.Text = ""
            End If

            ' Par2-12
            If (Asc(Mid(LogEventFlagByte, 4, 1)) And 32) = 0 Then
                .ckExpHiN.CheckState = CheckState.Checked
                .ckExpHiY.CheckState = CheckState.Unchecked
            Else
                .ckExpHiY.CheckState = CheckState.Checked
                .ckExpHiN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 4, 1)) And 32) = (Asc(Mid(PrevLogEventFlagByte, 4, 1)) And 32)) = False Then
                .ckExpHiN.Text = "*"
            Else
                .ckExpHiN.Text = ""
            End If

            ' Par2-13
            If (Asc(Mid(LogEventFlagByte, 4, 1)) And 16) = 0 Then
                .ckExpLoN.CheckState = CheckState.Checked
                .ckExpLoY.CheckState = CheckState.Unchecked
            Else
                .ckExpLoY.CheckState = CheckState.Checked
                .ckExpLoN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 4, 1)) And 16) = (Asc(Mid(PrevLogEventFlagByte, 4, 1)) And 16)) = False Then
                .ckExpLoN.Text = "*"
            Else
                .ckExpLoN.Text = ""
            End If

            ' Par2-14
            If (Asc(Mid(LogEventFlagByte, 4, 1)) And 8) = 0 Then
                .ckExpCableN.CheckState = CheckState.Checked
                .ckExpCableY.CheckState = CheckState.Unchecked
            Else
                .ckExpCableY.CheckState = CheckState.Checked
                .ckExpCableN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 4, 1)) And 8) = (Asc(Mid(PrevLogEventFlagByte, 4, 1)) And 8)) = False Then
                .ckExpCableN.Text = "*"
            Else
                .ckExpCableN.Text = ""
            End If

            ' Par1-9
            If (Asc(Mid(LogEventFlagByte, 2, 1)) And 1) = 0 Then
                .ckOverFlowN.CheckState = CheckState.Checked
                .ckOverFlowY.CheckState = CheckState.Unchecked
            Else
                .ckOverFlowY.CheckState = CheckState.Checked
                .ckOverFlowN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 2, 1)) And 1) = (Asc(Mid(PrevLogEventFlagByte, 2, 1)) And 1)) = False Then
                .ckOverFlowN.Text = "*"
            Else
                .ckOverFlowN.Text = ""
            End If

            ' Par1-10
            If (Asc(Mid(LogEventFlagByte, 2, 1)) And 2) = 0 Then
                .ckOverFlowNAN.CheckState = CheckState.Checked
                .ckOverFlowNAY.CheckState = CheckState.Unchecked
            Else
                .ckOverFlowNAY.CheckState = CheckState.Checked
                .ckOverFlowNAN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 2, 1)) And 2) = (Asc(Mid(PrevLogEventFlagByte, 2, 1)) And 2)) = False Then
                .ckOverFlowNAN.Text = "*"
            Else
                .ckOverFlowNAN.Text = ""
            End If

            ' Par1-12
            If (Asc(Mid(LogEventFlagByte, 2, 1)) And 16) = 0 Then
                .ckLowFlowN.CheckState = CheckState.Checked
                .ckLowFlowY.CheckState = CheckState.Unchecked
            Else
                .ckLowFlowY.CheckState = CheckState.Checked
                .ckLowFlowN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 2, 1)) And 16) = (Asc(Mid(PrevLogEventFlagByte, 2, 1)) And 16)) = False Then
                .ckLowFlowN.Text = "*"
            Else
                .ckLowFlowN.Text = ""
            End If

            ' Par1-15
            If (Asc(Mid(LogEventFlagByte, 2, 1)) And 8) = 0 Then
                .ckNoFlowN.CheckState = CheckState.Checked
                .ckNoFlowY.CheckState = CheckState.Unchecked
            Else
                .ckNoFlowY.CheckState = CheckState.Checked
                .ckNoFlowN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 2, 1)) And 8) = (Asc(Mid(PrevLogEventFlagByte, 2, 1)) And 8)) = False Then
                .ckNoFlowN.Text = "*"
            Else
                .ckNoFlowN.Text = ""
            End If

            ' Par1-14
            If (Asc(Mid(LogEventFlagByte, 2, 1)) And 4) = 0 Then
                .ckLosN.CheckState = CheckState.Checked
                .ckLosY.CheckState = CheckState.Unchecked
            Else
                .ckLosY.CheckState = CheckState.Checked
                .ckLosN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 2, 1)) And 4) = (Asc(Mid(PrevLogEventFlagByte, 2, 1)) And 4)) = False Then
                .ckLosN.Text = "*"
            Else
                .ckLosN.Text = ""
            End If


            ' Par1-17
            If (Asc(Mid(LogEventFlagByte, 2, 1)) And 128) = 0 Then
                .ckPumpFailureN.CheckState = CheckState.Checked
                .ckPumpFailureY.CheckState = CheckState.Unchecked
            Else
                .ckPumpFailureY.CheckState = CheckState.Checked
                .ckPumpFailureN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 2, 1)) And 128) = (Asc(Mid(PrevLogEventFlagByte, 2, 1)) And 128)) = False Then
                .ckPumpFailureN.Text = "*"
            Else
                .ckPumpFailureN.Text = ""
            End If

            ' Par1-15
            If (Asc(Mid(LogEventFlagByte, 2, 1)) And 64) = 0 Then
                .ckOverPumpN.CheckState = CheckState.Checked
                .ckOverPumpY.CheckState = CheckState.Unchecked
            Else
                .ckOverPumpY.CheckState = CheckState.Checked
                .ckOverPumpN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 2, 1)) And 64) = (Asc(Mid(PrevLogEventFlagByte, 2, 1)) And 64)) = False Then
                .ckOverPumpN.Text = "*"
            Else
                .ckOverPumpN.Text = ""
            End If

            ' Par1-19
            If (Asc(Mid(LogEventFlagByte, 2, 1)) And 32) = 0 Then
                .ckUnderPumpN.CheckState = CheckState.Checked
                .ckUnderPumpY.CheckState = CheckState.Unchecked
            Else
                .ckUnderPumpY.CheckState = CheckState.Checked
                .ckUnderPumpN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 2, 1)) And 32) = (Asc(Mid(PrevLogEventFlagByte, 2, 1)) And 32)) = False Then
                .ckUnderPumpN.Text = "*"
            Else
                .ckUnderPumpN.Text = ""
            End If
            ' Par2-24
            If (Asc(Mid(LogEventFlagByte, 1, 1)) And 64) = 0 Then
                .ckStandbyN.CheckState = CheckState.Checked
                .ckStandbyY.CheckState = CheckState.Unchecked
            Else
                .ckStandbyY.CheckState = CheckState.Checked
                .ckStandbyN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 1, 1)) And 64) = (Asc(Mid(PrevLogEventFlagByte, 1, 1)) And 64)) = False Then
                .ckStandbyN.Text = "*"
            Else
                .ckStandbyN.Text = ""
            End If

            ' Par3-1
            If (Asc(Mid(LogEventFlagByte, 3, 1)) And 128) = 0 Then
                .ckRInhibitN.CheckState = CheckState.Checked
                .ckRInhibitY.CheckState = CheckState.Unchecked
            Else
                .ckRInhibitY.CheckState = CheckState.Checked
                .ckRInhibitN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 3, 1)) And 128) = (Asc(Mid(PrevLogEventFlagByte, 3, 1)) And 128)) = False Then
                .ckRInhibitN.Text = "*"
            Else
                .ckRInhibitN.Text = ""
            End If


            ' Par2-21
            If (Asc(Mid(LogEventFlagByte, 1, 1)) And 2) = 0 Then
                .ckInhibitN.CheckState = CheckState.Checked
                .ckInhibitY.CheckState = CheckState.Unchecked
            Else
                .ckInhibitY.CheckState = CheckState.Checked
                .ckInhibitN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 1, 1)) And 2) = (Asc(Mid(PrevLogEventFlagByte, 1, 1)) And 2)) = False Then
                .ckInhibitN.Text = "*"
            Else
                .ckInhibitN.Text = ""
            End If

            ' Par2-22
            If (Asc(Mid(LogEventFlagByte, 1, 1)) And 32) = 0 Then
                .ckAlarmSwitchN.CheckState = CheckState.Checked
                .ckAlarmSwitchY.CheckState = CheckState.Unchecked
            Else
                .ckAlarmSwitchY.CheckState = CheckState.Checked
                .ckAlarmSwitchN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 1, 1)) And 32) = (Asc(Mid(PrevLogEventFlagByte, 1, 1)) And 32)) = False Then
                .ckAlarmSwitchN.Text = "*"
            Else
                .ckAlarmSwitchN.Text = ""
            End If

            ' Par2-23
            If (Asc(Mid(LogEventFlagByte, 1, 1)) And 16) = 0 Then
                .ckBatteryN.CheckState = CheckState.Checked
                .ckBatteryY.CheckState = CheckState.Unchecked
            Else
                .ckBatteryY.CheckState = CheckState.Checked
                .ckBatteryN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 1, 1)) And 16) = (Asc(Mid(PrevLogEventFlagByte, 1, 1)) And 16)) = False Then
                .ckBatteryN.Text = "*"
            Else
                .ckBatteryN.Text = ""
            End If


            ' Par2-8
            If (Asc(Mid(LogEventFlagByte, 4, 1)) And 128) = 0 Then
                .ckTankHiN.CheckState = CheckState.Checked
                .ckTankHiY.CheckState = CheckState.Unchecked
            Else
                .ckTankHiY.CheckState = CheckState.Checked
                .ckTankHiN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 4, 1)) And 128) = (Asc(Mid(PrevLogEventFlagByte, 4, 1)) And 128)) = False Then
                .ckTankHiN.Text = "*"
            Else
                .ckTankHiN.Text = ""
            End If


            ' Par1-18
            If (Asc(Mid(LogEventFlagByte, 4, 1)) And 64) = 0 Then
                .ckTankLoN.CheckState = CheckState.Checked
                .ckTankLoY.CheckState = CheckState.Unchecked
            Else
                .ckTankLoY.CheckState = CheckState.Checked
                .ckTankLoN.CheckState = CheckState.Unchecked
            End If
            ' does this event match the previous event?
            ' yes, make sure the *(cleared) symbol is gone and show it is still current....
            If ((Asc(Mid(LogEventFlagByte, 4, 1)) And 64) = (Asc(Mid(PrevLogEventFlagByte, 4, 1)) And 64)) = False Then
                .ckTankLoN.Text = "*"
            Else
                .ckTankLoN.Text = ""
            End If
        End With
        ' True is reached only after every label and check box has been written. Every earlier
        ' exit returns False.
        FillAlarmLogScreen = True
    End Function

End Module
