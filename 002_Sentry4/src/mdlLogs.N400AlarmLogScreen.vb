' Shows one N400 alarm log record on frmAlarmLogN400. The record is read at a file position, its
' timestamp and 26-character alarm block are decoded, and the neighbouring records set the
' navigation buttons and the time range. Individual alarm bits are then spread over pairs of Y/N
' checkboxes, and a "*" marks each flag that changed since the previous record. All reading goes
' through MMLogsReader.ExtractText. GetPrevEventPtr and GetNextEventPtr supply the neighbouring
' record positions, and the caller supplies the position and the log's end time.
Imports System.IO
Imports System.Drawing.Printing
Imports MM_N400

Partial Public Module mdlLogs
    ''' <summary>
    ''' Returns True only when the whole screen was filled. Every early exit returns False,
    ''' sometimes after the buttons and time labels have already been updated. Filename, FPtr and
    ''' LogEnd are passed ByRef but are only read here.
    ''' </summary>
    Function FillAlarmLogN400Screen(ByRef Filename As String, ByRef FPtr As Integer, ByRef LogEnd As Date) As Boolean
        ' Starts as False so that each Exit Function below reports failure without setting the
        ' result again.
        FillAlarmLogN400Screen = False
        Dim TextIn As String
        Dim TimeStamp As String
        Dim TimeText As String
        Dim EventTime As Date
        Dim Alarm As String
        Dim PrevEventPtr As Integer
        Dim PrevEventText As String
        Dim PrevEventCoil As String
        Dim NextEventPtr As Integer
        Dim NextEventCoil As String
        Dim NextEventTime As Date

        ' From here on a runtime error does not stop the function; execution continues with the
        ' next statement. Err.Number is checked only right after the two timestamp conversions,
        ' which is why Err is cleared first.
        On Error Resume Next
        Err.Clear()

        ' Reads 32 characters starting two past FPtr. The code below treats the first 6 as the
        ' packed timestamp and the remaining 26 as the alarm block (6 + 26 = 32).
        TextIn = MMLogsReader.ExtractText(Filename, FPtr + 2, 32)
        'First make sure we are not at the end of the file 
        If TextIn = "" Then
            ' An empty read means the position is past the end of the log, so the form is left
            ' untouched.
            Exit Function
        End If
        TimeStamp = Left(TextIn, 6)
        ' ExtractTimeStampN400 turns the 6-character stamp into date text; an empty result is
        ' treated as a failure at the check below.
        TimeText = ExtractTimeStampN400(TimeStamp)
        ' EventTime is kept as a Date and compared directly with the next entry's time.
        EventTime = DateFix.CDate_US(TimeText)
        ' A nonzero Err.Number here means the date conversion raised an error. It is cleared so
        ' that the later check after the next event's conversion does not see a stale error.
        If Err.Number <> 0 Or TimeText = "" Then Err.Clear() : Exit Function
        ' The alarm block is characters 7 to 32 of the record, so Mid(Alarm, n, 1) is record
        ' character n + 6. All flag tests below index into this block.
        Alarm = Mid(TextIn, 7, 26)
        ' A result of -1 means the previous record could not be located. A result equal to FPtr is
        ' treated below as "no earlier record".
        PrevEventPtr = GetPrevEventPtr(Filename, FPtr, TextIn)
        If PrevEventPtr = -1 Then Exit Function
        PrevEventText = MMLogsReader.ExtractText(Filename, PrevEventPtr + 2, 32)
        If PrevEventText = "" Then Exit Function
        ' The previous record is cut to the same 26-character slice as Alarm, so each
        ' Mid(PrevEventCoil, n, 1) lines up byte for byte with Mid(Alarm, n, 1) for the change
        ' markers.
        PrevEventCoil = Mid(PrevEventText, 7, 26)

        ' The same conventions apply as for the previous pointer: -1 fails, and FPtr itself means
        ' this is the last record.
        NextEventPtr = GetNextEventPtr(Filename, FPtr, TextIn)
        If NextEventPtr = -1 Then Exit Function

        ' Unlike PrevEventCoil, this keeps the whole 32-character record, because its first 6
        ' characters are parsed as the next event's timestamp further down.
        NextEventCoil = MMLogsReader.ExtractText(Filename, NextEventPtr + 2, 32)
        If NextEventCoil = "" Then Exit Function

        With frmAlarmLogN400
            ' The previous pointer equals FPtr only at the first record, so Back is disabled and
            ' greyed; otherwise it gets the normal foreground colour.
            If FPtr = PrevEventPtr Then
                .cmdBack.Enabled = False
                .cmdBack.BackColor = Color.DarkGray
            Else
                .cmdBack.Enabled = True
                .cmdBack.BackColor = Resources.FgDarkColor
            End If
            ' lblFrom always shows the current record's own time.
            .lblFrom.Text = bralalixFormat(EventTime, "MM/dd/yyyy (HH:mm:ss)")
            ' At the last record there is no next timestamp, so the range ends at the LogEnd value
            ' supplied by the caller.
            If FPtr = NextEventPtr Then
                .cmdNext.Enabled = False
                .cmdNext.BackColor = Color.DarkGray
                .lblTo.Text = bralalixFormat(LogEnd, "MM/dd/yyyy (HH:mm:ss)")
            Else
                .cmdNext.Enabled = True
                .cmdNext.BackColor = Resources.FgDarkColor
                ' Parses the next record's timestamp the same way as the current one, from its
                ' first 6 characters.
                TimeStamp = Left(NextEventCoil, 6)
                TimeText = ExtractTimeStampN400(TimeStamp)
                NextEventTime = DateFix.CDate_US(TimeText)
                ' Failing here leaves the buttons and lblFrom already updated but none of the
                ' checkboxes, and the function returns False.
                If Err.Number <> 0 Or TimeText = "" Then Err.Clear() : Exit Function
                ' The shown range ends one second before the next record. For example, a next
                ' record at 10:15:30 gives lblTo 10:15:29. When both records carry the same time,
                ' no second is subtracted, so lblTo is never earlier than lblFrom.
                If EventTime <> NextEventTime Then
                    ' 1/24/60/60 of a day is one second in OLE Automation date units, so the
                    ' subtraction is done on the double value and converted back.
                    NextEventTime = DateTime.FromOADate(NextEventTime.ToOADate() - 1 / 24 / 60 / 60) ' back up one second
                End If
                .lblTo.Text = bralalixFormat(NextEventTime, "MM/dd/yyyy (HH:mm:ss)")


            End If

            ' Every flag follows this pattern: a clear bit checks the N box and a set bit checks
            ' the Y box, so exactly one box of each pair is checked. For example, if Alarm
            ' character 6 is &H21, bit &H20 is set (leak Y), &H1 is set (LOS Y) and &H8 is clear
            ' (overfill N).
            If (Asc(Mid(Alarm, 6, 1)) And &H20) = 0 Then
                .ckVeromLeakN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckVeromLeakY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckVeromLeakY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckVeromLeakN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            ' The "*" goes on the N box's text when this bit differs from the same bit of the
            ' previous record. At the first record PrevEventPtr equals FPtr, so both strings hold
            ' the same bytes and no "*" appears anywhere.
            If ((Asc(Mid(Alarm, 6, 1)) And &H20) = (Asc(Mid(PrevEventCoil, 6, 1)) And &H20)) = False Then
                .ckVeromLeakN.Text = "*"
            Else
                .ckVeromLeakN.Text = ""
            End If

            ' Same character 6 as above, tested with mask &H1. Character 6 carries seven flags in
            ' total, each on its own bit: &H20, &H1, &H8, &H4, &H2, &H10 and &H40.
            If (Asc(Mid(Alarm, 6, 1)) And &H1) = 0 Then
                .ckVeromLOSN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckVeromLOSY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckVeromLOSY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckVeromLOSN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            ' The change marker compares only the masked bit, so changes in other bits of the same
            ' character do not mark this flag.
            If ((Asc(Mid(Alarm, 6, 1)) And &H1) = (Asc(Mid(PrevEventCoil, 6, 1)) And &H1)) = False Then
                .ckVeromLOSN.Text = "*"
            Else
                .ckVeromLOSN.Text = ""
            End If

            If (Asc(Mid(Alarm, 6, 1)) And &H8) = 0 Then
                .ckOverFillN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckOverFillY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckOverFillY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckOverFillN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 6, 1)) And &H8) = (Asc(Mid(PrevEventCoil, 6, 1)) And &H8)) = False Then
                .ckOverFillN.Text = "*"
            Else
                .ckOverFillN.Text = ""
            End If

            If (Asc(Mid(Alarm, 6, 1)) And &H4) = 0 Then
                .ckSlowFillN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckSlowFillY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckSlowFillY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckSlowFillN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If ((Asc(Mid(Alarm, 6, 1)) And &H4) = (Asc(Mid(PrevEventCoil, 6, 1)) And &H4)) = False Then
                .ckSlowFillN.Text = "*"
            Else
                .ckSlowFillN.Text = ""
            End If

            If (Asc(Mid(Alarm, 6, 1)) And &H2) = 0 Then
                .ckNoFillN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckNoFillY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckNoFillY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckNoFillN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If ((Asc(Mid(Alarm, 6, 1)) And &H2) = (Asc(Mid(PrevEventCoil, 6, 1)) And &H2)) = False Then
                .ckNoFillN.Text = "*"
            Else
                .ckNoFillN.Text = ""
            End If

            If (Asc(Mid(Alarm, 6, 1)) And &H10) = 0 Then
                .ckTempSensorLosN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckTempSensorLosY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckTempSensorLosY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckTempSensorLosN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 6, 1)) And &H10) = (Asc(Mid(PrevEventCoil, 6, 1)) And &H10)) = False Then
                .ckTempSensorLosN.Text = "*"
            Else
                .ckTempSensorLosN.Text = ""
            End If

            If (Asc(Mid(Alarm, 6, 1)) And &H40) = 0 Then
                .ckXferPumpLeakN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckXferPumpLeakY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckXferPumpLeakY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckXferPumpLeakN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If ((Asc(Mid(Alarm, 6, 1)) And &H40) = (Asc(Mid(PrevEventCoil, 6, 1)) And &H40)) = False Then
                .ckXferPumpLeakN.Text = "*"
            Else
                .ckXferPumpLeakN.Text = ""
            End If

            ' Alarm character 7 carries two flags, tested with &H2 and &H1.
            If (Asc(Mid(Alarm, 7, 1)) And &H2) = 0 Then
                .ckDiffHiN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckDiffHiY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckDiffHiY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckDiffHiN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            ' As elsewhere, only the N box's text carries the change marker; the Y box's text is
            ' never changed here.
            If ((Asc(Mid(Alarm, 7, 1)) And &H2) = (Asc(Mid(PrevEventCoil, 7, 1)) And &H2)) = False Then
                .ckDiffHiN.Text = "*"
            Else
                .ckDiffHiN.Text = ""
            End If

            If (Asc(Mid(Alarm, 7, 1)) And &H1) = 0 Then
                .ckDiffLoN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckDiffLoY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckDiffLoY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckDiffLoN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 7, 1)) And &H1) = (Asc(Mid(PrevEventCoil, 7, 1)) And &H1)) = False Then
                .ckDiffLoN.Text = "*"
            Else
                .ckDiffLoN.Text = ""
            End If

            ' Alarm character 8 carries two more flags, again tested with &H2 and &H1.
            If (Asc(Mid(Alarm, 8, 1)) And &H2) = 0 Then
                .ckInjRateHighN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckInjRateHighY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckInjRateHighY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckInjRateHighN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 8, 1)) And &H2) = (Asc(Mid(PrevEventCoil, 8, 1)) And &H2)) = False Then
                .ckInjRateHighN.Text = "*"
            Else
                .ckInjRateHighN.Text = ""
            End If
            If (Asc(Mid(Alarm, 8, 1)) And &H1) = 0 Then
                .ckInjRateLowN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckInjRateLowY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckInjRateLowY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckInjRateLowN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 8, 1)) And &H1) = (Asc(Mid(PrevEventCoil, 8, 1)) And &H1)) = False Then
                .ckInjRateLowN.Text = "*"
            Else
                .ckInjRateLowN.Text = ""
            End If

            'All N400 settings - New Alarms
            If (Asc(Mid(Alarm, 4, 1)) And &H20) = 0 Then
                ' This group reads characters 4, 5, 11, 12 and 3 of the alarm block, using the
                ' same clear-means-N, set-means-Y convention.
                .ckOverFlowN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckOverFlowY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckOverFlowY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckOverFlowN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            ' This is the same change test as above, applied to bit &H20 of character 4.
            If ((Asc(Mid(Alarm, 4, 1)) And &H20) = (Asc(Mid(PrevEventCoil, 4, 1)) And &H20)) = False Then
                .ckOverFlowN.Text = "*"
            Else
                .ckOverFlowN.Text = ""
            End If
            If (Asc(Mid(Alarm, 4, 1)) And &H2) = 0 Then
                .ckFlowNoSignalN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckFlowNoSignalY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckFlowNoSignalY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckFlowNoSignalN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 4, 1)) And &H2) = (Asc(Mid(PrevEventCoil, 4, 1)) And &H2)) = False Then
                .ckFlowNoSignalN.Text = "*"
            Else
                .ckFlowNoSignalN.Text = ""
            End If
            If (Asc(Mid(Alarm, 4, 1)) And &H4) = 0 Then
                .ckSignalLosN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckSignalLosY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckSignalLosY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckSignalLosN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 4, 1)) And &H4) = (Asc(Mid(PrevEventCoil, 4, 1)) And &H4)) = False Then
                .ckSignalLosN.Text = "*"
            Else
                .ckSignalLosN.Text = ""
            End If
            ' Character 5 carries two flags here, tested with &H8 and &H10.
            If (Asc(Mid(Alarm, 5, 1)) And &H8) = 0 Then
                .ckACCCablePumpN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckACCCablePumpY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckACCCablePumpY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckACCCablePumpN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 5, 1)) And &H8) = (Asc(Mid(PrevEventCoil, 5, 1)) And &H8)) = False Then
                .ckACCCablePumpN.Text = "*"
            Else
                .ckACCCablePumpN.Text = ""
            End If
            If (Asc(Mid(Alarm, 5, 1)) And &H10) = 0 Then
                .ckDiaphragmFailureN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckDiaphragmFailureY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckDiaphragmFailureY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckDiaphragmFailureN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 5, 1)) And &H10) = (Asc(Mid(PrevEventCoil, 5, 1)) And &H10)) = False Then
                .ckDiaphragmFailureN.Text = "*"
            Else
                .ckDiaphragmFailureN.Text = ""
            End If
            ' Character 11 is tested with &H40 here, with &H2 below and again with &H4 further
            ' down, so three flags share it.
            If (Asc(Mid(Alarm, 11, 1)) And &H40) = 0 Then
                .ckRInhibitN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckRInhibitY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckRInhibitY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckRInhibitN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 11, 1)) And &H40) = (Asc(Mid(PrevEventCoil, 11, 1)) And &H40)) = False Then
                .ckRInhibitN.Text = "*"
            Else
                .ckRInhibitN.Text = ""
            End If
            If (Asc(Mid(Alarm, 11, 1)) And &H2) = 0 Then
                .ckAlarmSwitchN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckAlarmSwitchY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckAlarmSwitchY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckAlarmSwitchN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 11, 1)) And &H2) = (Asc(Mid(PrevEventCoil, 11, 1)) And &H2)) = False Then
                .ckAlarmSwitchN.Text = "*"
            Else
                .ckAlarmSwitchN.Text = ""
            End If
            ' Character 12 holds two flags, on bits &H1 and &H2.
            If (Asc(Mid(Alarm, 12, 1)) And &H1) = 0 Then
                .ckFailedOverN.CheckState = System.Windows.Forms.CheckState.Checked
                .ckFailedOverY.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                .ckFailedOverY.CheckState = System.Windows.Forms.CheckState.Checked
                .ckFailedOverN.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 12, 1)) And &H1) = (Asc(Mid(PrevEventCoil, 12, 1)) And &H1)) = False Then
                .ckFailedOverN.Text = "*"
            Else
                .ckFailedOverN.Text = ""
            End If
            If (Asc(Mid(Alarm, 12, 1)) And &H2) = 0 Then
                ' CheckState without the namespace prefix refers to the same System.Windows.Forms
                ' enumeration used in the earlier blocks.
                .ckTookOverN.CheckState = CheckState.Checked
                .ckTookOverY.CheckState = CheckState.Unchecked
            Else
                .ckTookOverY.CheckState = CheckState.Checked
                .ckTookOverN.CheckState = CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 12, 1)) And &H2) = (Asc(Mid(PrevEventCoil, 12, 1)) And &H2)) = False Then
                .ckTookOverN.Text = "*"
            Else
                .ckTookOverN.Text = ""
            End If

            ' This is the third flag taken from character 11, on bit &H4, placed after the
            ' character 12 flags.
            If (Asc(Mid(Alarm, 11, 1)) And &H4) = 0 Then
                .ckLowFlowShutoffN.CheckState = CheckState.Checked
                .ckLowFlowShutoffY.CheckState = CheckState.Unchecked
            Else
                .ckLowFlowShutoffY.CheckState = CheckState.Checked
                .ckLowFlowShutoffN.CheckState = CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 11, 1)) And &H4) = (Asc(Mid(PrevEventCoil, 11, 1)) And &H4)) = False Then
                .ckLowFlowShutoffN.Text = "*"
            Else
                .ckLowFlowShutoffN.Text = ""
            End If

            ' Character 3 is tested only on bit &H2; no other bit of it is shown on this screen.
            If (Asc(Mid(Alarm, 3, 1)) And &H2) = 0 Then
                .ckISTBCableN.CheckState = CheckState.Checked
                .ckISTBCableY.CheckState = CheckState.Unchecked
            Else
                .ckISTBCableY.CheckState = CheckState.Checked
                .ckISTBCableN.CheckState = CheckState.Unchecked
            End If
            If ((Asc(Mid(Alarm, 3, 1)) And &H2) = (Asc(Mid(PrevEventCoil, 3, 1)) And &H2)) = False Then
                .ckISTBCableN.Text = "*"
            Else
                .ckISTBCableN.Text = ""
            End If

        End With
        ' This is reached only after every checkbox has been set, so True means the screen was
        ' fully filled.
        FillAlarmLogN400Screen = True
    End Function
End Module
