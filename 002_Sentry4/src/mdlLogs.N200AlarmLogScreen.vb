' Decodes one N200 alarm log record into the alarm log form: it reads the record at FPtr, builds
' the period it covers, and sets each alarm checkbox pair from the record's status bits. Its own
' time gives the From label. The next event's time, less one second, gives the To label, or LogEnd
' if there is no next event. Each status bit is also compared with the previous event's bit, and
' an asterisk marks any bit that changed. Unit mode and unit type, read from the file, decide
' which rows are live or disabled. Two private helpers turn a configuration byte into descriptive
' text, and the first one depends on the shared curFileType.
Option Strict Off
Option Explicit On
Imports MM_N400.DateFix
Partial Public Module mdlLogs
    'system wide variables

    Public Function FillN200AlarmLogScreen(ByRef Filename As String, ByRef FPtr As Integer, ByRef LogEnd As Date) As Boolean
        ' AlarmDataString starts as the 8 raw record characters. Once the time is decoded it is
        ' cut down to the three status characters that every checkbox test below reads as
        ' positions 1 to 3.
        Dim AlarmDataString As String
        ' Holds this record's own time as text, converted from the Date by the Option Strict Off
        ' assignment, not the previous event's time. It feeds the From label and the equal-time
        ' check for the To label.
        Dim PrevDataString As String
        Dim PrevAlarmPtr As Integer
        Dim PrevAlarmDataString As String
        Dim NextAlarmPtr As Integer
        Dim NextAlarmDataString As String
        Dim NextTime As Date
        Dim tmpDataString As String
        Dim tmpUnitType As Short
        Dim UModeToUse As Short
        Dim vChar As String

        FillN200AlarmLogScreen = False
        ' With Resume Next, a failing helper never throws. Err.Number is checked only after the
        ' two date conversions; every other failure has to show up as an empty string, a zero mode
        ' or type, or a -1 pointer, which the code tests.
        On Error Resume Next
        Err.Clear()

        ' An empty read returns False before the form is touched.
        AlarmDataString = ExtractText(Filename, (FPtr + 1), 8)
        If AlarmDataString = "" Then Exit Function

        'extract time/date string
        'adjust time stamp to 24hr
        tmpDataString = Chr(Asc(Left(AlarmDataString, 1)) And 63) & Mid(AlarmDataString, 2, 1)
        ' The string passed to ExtractTimeStamp is: the low six bits of byte 1 (for example &HC5
        ' And 63 = &H05), byte 2, a marker, bytes 3 to 5, and Chr(0). The marker is Chr(25) when
        ' byte 3 read as BCD is above &H4E, otherwise a space.
        vChar = Mid(AlarmDataString, 3, 1)
        If ConvBcd2Long(vChar) > &H4E Then
            tmpDataString = tmpDataString & Chr(25)
        Else
            tmpDataString = tmpDataString & " "
        End If
        tmpDataString = tmpDataString & Mid(AlarmDataString, 3, 3) & Chr(0)
        tmpDataString = ExtractTimeStamp(tmpDataString)

        PrevDataString = CDate_US(tmpDataString)

        ' A timestamp that fails to parse leaves the result False with the form untouched.
        ' Clearing Err keeps the error from being seen by the later checks or by the caller.
        If Err.Number <> 0 Or tmpDataString = "" Then
            Err.Clear()
        Else
            ' Status string: byte 6 keeps only its top two bits, and bytes 7 and 8 are copied
            ' whole. For example, byte 6 = &HD3 becomes &HC0, so both first-character flags (&H80
            ' standby, &H40 alarm switch) test as set.
            AlarmDataString = Chr(Asc(Mid(AlarmDataString, 6, 1)) And &HC0) & Mid(AlarmDataString, 7, 2)

            ' A False test compares against 0, so a mode or unit type of 0 ends the call with
            ' False. Mode 1 or 2 enables the slow fill, overflow NA, low flow and no flow rows
            ' further down.
            UModeToUse = ExtractUnitMode(Filename, 4)
            If UModeToUse = False Then Exit Function
            tmpUnitType = ExtractUnitType(Filename, 4)
            If tmpUnitType = False Then Exit Function

            '                     that is same pointer if does not exist
            PrevAlarmPtr = GetPrevN200EventPtr(Filename, FPtr, AlarmDataString, UModeToUse)
            ' -1 means the previous-event lookup failed, so the call returns False with the form
            ' untouched.
            If PrevAlarmPtr = (-1) Then Exit Function
            PrevAlarmDataString = ExtractText(Filename, (PrevAlarmPtr + 1), 8)
            If PrevAlarmDataString = "" Then Exit Function

            ' The previous record is reduced the same way, so its status bits sit at the same
            ' positions for the change comparisons.
            PrevAlarmDataString = Chr(Asc(Mid(PrevAlarmDataString, 6, 1)) And &HC0) & Mid(PrevAlarmDataString, 7, 2)

            NextAlarmPtr = GetNextN200EventPtr(Filename, FPtr, AlarmDataString, UModeToUse)
            If NextAlarmPtr = (-1) Then Exit Function

            ' The next record is read only for its time; its status bits are never shown.
            NextAlarmDataString = ExtractText(Filename, (NextAlarmPtr + 1), 8)
            If NextAlarmDataString = "" Then Exit Function

            'Extract whole band pattern
            With frmAlarmLog
                ' The form is filled where it stands (Back, Next, Home and End refill it while it
                ' is shown); showing it on a True result is left to the caller. Any exit after this
                ' point returns False with the form only partly updated.
                ' need to store global varialbes again, may need to equate to temp variables
                .AlarmPtr = FPtr
                ' The form keeps the reduced 3-character status string, not the raw record,
                ' together with the pointer, file and mode.
                .AlarmDataString = AlarmDataString
                .FileToUse = Filename
                .UModeToUse = UModeToUse
                ' When the previous lookup returns FPtr itself, this is the first event: Back is
                ' disabled. Because every comparison below is then made against the same bits, no
                ' asterisk appears.
                If FPtr = PrevAlarmPtr Then
                    .cmdBack.Enabled = False
                    .cmdBack.BackColor = Color.DarkGray
                Else
                    .cmdBack.Enabled = True
                    .cmdBack.BackColor = Resources.FgDarkColor
                End If
                .lblFrom.Text = bralalixFormat(PrevDataString, "MM/dd/yyyy (HH:mm)")
                'begin: code added 05 Mar 2003
                If FPtr = NextAlarmPtr Then
                    .cmdNext.Enabled = False
                    .cmdNext.BackColor = Color.DarkGray
                    .lblTo.Text = bralalixFormat(LogEnd, "MM/dd/yyyy (HH:mm)")
                Else
                    .cmdNext.Enabled = True
                    .cmdNext.BackColor = Resources.FgDarkColor
                    'extract time/date string
                    'adjust time stamp to 24hr
                    tmpDataString = Chr(Asc(Left(NextAlarmDataString, 1)) And &H3F) & Mid(NextAlarmDataString, 2, 1)
                    vChar = Mid(NextAlarmDataString, 3, 1)
                    ' The next record's time is decoded with the same layout and marker rule as
                    ' this record's time.
                    If ConvBcd2Long(vChar) > &H4E Then
                        tmpDataString = tmpDataString & Chr(25)
                    Else
                        tmpDataString = tmpDataString & " "
                    End If
                    tmpDataString = tmpDataString & Mid(NextAlarmDataString, 3, 3) & Chr(0)
                    tmpDataString = ExtractTimeStamp(tmpDataString)
                    NextTime = CDate_US(tmpDataString)
                    ' A bad next timestamp returns False after the pointer, buttons and From label
                    ' have already been written.
                    If Err.Number <> 0 Or tmpDataString = "" Then
                        Err.Clear()
                        Exit Function
                    ElseIf CDate_US(PrevDataString) <> NextTime Then
                        NextTime = Date.FromOADate(NextTime.ToOADate() - 1 / 86400)
                    End If
                    .lblTo.Text = bralalixFormat(NextTime, "MM/dd/yyyy (HH:mm)")
                End If
                'end: code added 05 Mar 2003
                'update checkboxes on alarm screens.
                If (tmpUnitType = 4) And ((UModeToUse = 1) Or (UModeToUse = 2)) Then
                    .Label29.Enabled = False
                    .ckVeromLeakN.Enabled = False
                    .ckVeromLeakY.Enabled = False
                Else
                    ' Every pair follows the same pattern: a clear bit checks the N box and a set
                    ' bit checks the Y box, so exactly one box of a live pair is checked.
                    If (Asc(Mid(AlarmDataString, 3, 1)) And &H8) = 0 Then
                        .ckVeromLeakN.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckVeromLeakY.CheckState = System.Windows.Forms.CheckState.Unchecked
                    Else
                        .ckVeromLeakY.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckVeromLeakN.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    ' The change marker is the N box's Text: an asterisk when this bit differs
                    ' from the previous event's bit, empty when it matches.
                    If (Asc(Mid(AlarmDataString, 3, 1)) And &H8) = (Asc(Mid(PrevAlarmDataString, 3, 1)) And &H8) Then
                        .ckVeromLeakN.Text = ""
                    Else
                        .ckVeromLeakN.Text = "*"
                    End If
                End If

                .Label7.Text = "Fill Rate"
                ' Fill Rate reads bit &H10 of the third status character for every unit type and
                ' mode.
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H10) = 0 Then
                    .ckFillRateN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckFillRateY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckFillRateY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckFillRateN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H10) = (Asc(Mid(PrevAlarmDataString, 3, 1)) And &H10) Then
                    .ckFillRateN.Text = ""
                Else
                    .ckFillRateN.Text = "*"
                End If

                .Label8.Text = "Over Fill"
                ' This is the second use of bit &H8 from the third character, and it applies only
                ' under the same type-4, mode 1 or 2 condition that disabled the leak row.
                If (tmpUnitType = 4) And ((UModeToUse = 1) Or (UModeToUse = 2)) Then
                    If (Asc(Mid(AlarmDataString, 3, 1)) And &H8) = 0 Then
                        .ckOverFillN.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckOverFillY.CheckState = System.Windows.Forms.CheckState.Unchecked
                    Else
                        .ckOverFillY.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckOverFillN.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If (Asc(Mid(AlarmDataString, 3, 1)) And &H8) = (Asc(Mid(PrevAlarmDataString, 3, 1)) And &H8) Then
                        .ckOverFillN.Text = ""
                    Else
                        .ckOverFillN.Text = "*"
                    End If
                Else
                    .Label8.Enabled = False
                    .ckOverFillN.Enabled = False
                    .ckOverFillY.Enabled = False
                End If
                If (UModeToUse = 1) Or (UModeToUse = 2) Then
                    ' Slow Fill is bit &H4 of the third character and is live only in modes 1 and
                    ' 2.
                    If (Asc(Mid(AlarmDataString, 3, 1)) And &H4) = 0 Then
                        .ckSlowFillN.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckSlowFillY.CheckState = System.Windows.Forms.CheckState.Unchecked
                    Else
                        .ckSlowFillY.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckSlowFillN.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If (Asc(Mid(AlarmDataString, 3, 1)) And &H4) = (Asc(Mid(PrevAlarmDataString, 3, 1)) And &H4) Then
                        .ckSlowFillN.Text = ""
                    Else
                        .ckSlowFillN.Text = "*"
                    End If
                Else
                    .Label9.Enabled = False
                    .ckSlowFillN.Enabled = False
                    .ckSlowFillY.Enabled = False
                End If
                ' No Fill (&H2), Cable (&H1) and Fill Valve (&H20) come from the third character
                ' and are shown for every mode.
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H2) = 0 Then
                    .ckNoFillN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckNoFillY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckNoFillY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckNoFillN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H2) = (Asc(Mid(PrevAlarmDataString, 3, 1)) And &H2) Then
                    .ckNoFillN.Text = ""
                Else
                    .ckNoFillN.Text = "*"
                End If
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H1) = 0 Then
                    .ckCableN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckCableY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckCableY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckCableN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H1) = (Asc(Mid(PrevAlarmDataString, 3, 1)) And &H1) Then
                    .ckCableN.Text = ""
                Else
                    .ckCableN.Text = "*"
                End If

                If (Asc(Mid(AlarmDataString, 3, 1)) And &H20) = 0 Then
                    .ckFillValveN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckFillValveY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckFillValveY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckFillValveN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H20) = (Asc(Mid(PrevAlarmDataString, 3, 1)) And &H20) Then
                    .ckFillValveN.Text = ""
                Else
                    .ckFillValveN.Text = "*"
                End If

                ' These differential and expansion rows are always disabled here and are never set
                ' from the N200 record.
                .Label33.Enabled = False
                .Label34.Enabled = False
                .ckDiffHiN.Enabled = False
                .ckDiffHiY.Enabled = False
                .Label35.Enabled = False
                .ckDiffLoN.Enabled = False
                .ckDiffLoY.Enabled = False
                .Label36.Enabled = False
                .ckDiffCableN.Enabled = False
                .ckDiffCableY.Enabled = False
                .Label37.Enabled = False
                .Label38.Enabled = False
                .ckExpHiN.Enabled = False
                .ckExpHiY.Enabled = False
                .Label39.Enabled = False
                .ckExpLoN.Enabled = False
                .ckExpLoY.Enabled = False
                .Label40.Enabled = False
                .ckExpCableN.Enabled = False
                .ckExpCableY.Enabled = False

                ' From here on, the bits come from the second status character (byte 7): &H1
                ' overflow, &H2 overflow NA, &H10 low flow, &H8 no flow, &H4 Los, &H80 pump
                ' failure, &H40 over pump and &H20 under pump.
                If (Asc(Mid(AlarmDataString, 2, 1)) And &H1) = 0 Then
                    .ckOverFlowN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckOverFlowY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckOverFlowY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckOverFlowN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 2, 1)) And &H1) = (Asc(Mid(PrevAlarmDataString, 2, 1)) And &H1) Then
                    .ckOverFlowN.Text = ""
                Else
                    .ckOverFlowN.Text = "*"
                End If
                If (UModeToUse = 1) Or (UModeToUse = 2) Then
                    ' Overflow NA, Low Flow and No Flow share the mode 1 or 2 condition; in any
                    ' other mode their rows are disabled instead of set.
                    If (Asc(Mid(AlarmDataString, 2, 1)) And &H2) = 0 Then
                        .ckOverFlowNAN.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckOverFlowNAY.CheckState = System.Windows.Forms.CheckState.Unchecked
                    Else
                        .ckOverFlowNAY.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckOverFlowNAN.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If (Asc(Mid(AlarmDataString, 2, 1)) And &H2) = (Asc(Mid(PrevAlarmDataString, 2, 1)) And &H2) Then
                        .ckOverFlowNAN.Text = ""
                    Else
                        .ckOverFlowNAN.Text = "*"
                    End If
                Else
                    .Label13.Enabled = False
                    .ckOverFlowNAN.Enabled = False
                    .ckOverFlowNAY.Enabled = False
                End If
                If (UModeToUse = 1) Or (UModeToUse = 2) Then
                    If (Asc(Mid(AlarmDataString, 2, 1)) And &H10) = 0 Then
                        .ckLowFlowN.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckLowFlowY.CheckState = System.Windows.Forms.CheckState.Unchecked
                    Else
                        .ckLowFlowY.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckLowFlowN.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If (Asc(Mid(AlarmDataString, 2, 1)) And &H10) = (Asc(Mid(PrevAlarmDataString, 2, 1)) And &H10) Then
                        .ckLowFlowN.Text = ""
                    Else
                        .ckLowFlowN.Text = "*"
                    End If
                Else
                    .Label14.Enabled = False
                    .ckLowFlowN.Enabled = False
                    .ckLowFlowY.Enabled = False
                End If
                If (UModeToUse = 1) Or (UModeToUse = 2) Then
                    If (Asc(Mid(AlarmDataString, 2, 1)) And &H8) = 0 Then
                        .ckNoFlowN.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckNoFlowY.CheckState = System.Windows.Forms.CheckState.Unchecked
                    Else
                        .ckNoFlowY.CheckState = System.Windows.Forms.CheckState.Checked
                        .ckNoFlowN.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    If (Asc(Mid(AlarmDataString, 2, 1)) And &H8) = (Asc(Mid(PrevAlarmDataString, 2, 1)) And &H8) Then
                        .ckNoFlowN.Text = ""
                    Else
                        .ckNoFlowN.Text = "*"
                    End If
                Else
                    .Label16.Enabled = False
                    .ckNoFlowN.Enabled = False
                    .ckNoFlowY.Enabled = False
                End If
                ' Los and the three pump rows below are shown whatever the mode.
                If (Asc(Mid(AlarmDataString, 2, 1)) And &H4) = 0 Then
                    .ckLosN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckLosY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckLosY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckLosN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 2, 1)) And &H4) = (Asc(Mid(PrevAlarmDataString, 2, 1)) And &H4) Then
                    .ckLosN.Text = ""
                Else
                    .ckLosN.Text = "*"
                End If

                If (Asc(Mid(AlarmDataString, 2, 1)) And &H80) = 0 Then
                    .ckPumpFailureN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckPumpFailureY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckPumpFailureY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckPumpFailureN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 2, 1)) And &H80) = (Asc(Mid(PrevAlarmDataString, 2, 1)) And &H80) Then
                    .ckPumpFailureN.Text = ""
                Else
                    .ckPumpFailureN.Text = "*"
                End If
                If (Asc(Mid(AlarmDataString, 2, 1)) And &H40) = 0 Then
                    .ckOverPumpN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckOverPumpY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckOverPumpY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckOverPumpN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 2, 1)) And &H40) = (Asc(Mid(PrevAlarmDataString, 2, 1)) And &H40) Then
                    .ckOverPumpN.Text = ""
                Else
                    .ckOverPumpN.Text = "*"
                End If
                If (Asc(Mid(AlarmDataString, 2, 1)) And &H20) = 0 Then
                    .ckUnderPumpN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckUnderPumpY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckUnderPumpY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckUnderPumpN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 2, 1)) And &H20) = (Asc(Mid(PrevAlarmDataString, 2, 1)) And &H20) Then
                    .ckUnderPumpN.Text = ""
                Else
                    .ckUnderPumpN.Text = "*"
                End If

                ' After the &HC0 mask, the first status character can hold only this &H80 flag and
                ' the &H40 alarm switch flag tested next.
                If (Asc(Mid(AlarmDataString, 1, 1)) And &H80) = 0 Then
                    .ckStandbyN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckStandbyY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckStandbyY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckStandbyN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 1, 1)) And &H80) = (Asc(Mid(PrevAlarmDataString, 1, 1)) And &H80) Then
                    .ckStandbyN.Text = ""
                Else
                    .ckStandbyN.Text = "*"
                End If

                ' Both inhibit rows are always disabled for this record type.
                .Label46.Enabled = False
                .ckRInhibitN.Enabled = False
                .ckRInhibitY.Enabled = False
                .Label45.Enabled = False
                .ckInhibitN.Enabled = False
                .ckInhibitY.Enabled = False
                If (Asc(Mid(AlarmDataString, 1, 1)) And &H40) = 0 Then
                    .ckAlarmSwitchN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckAlarmSwitchY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckAlarmSwitchY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckAlarmSwitchN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 1, 1)) And &H40) = (Asc(Mid(PrevAlarmDataString, 1, 1)) And &H40) Then
                    .ckAlarmSwitchN.Text = ""
                Else
                    .ckAlarmSwitchN.Text = "*"
                End If
                ' Battery reads bit &H80 of the third status character.
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H80) = 0 Then
                    .ckBatteryN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckBatteryY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckBatteryY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckBatteryN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H80) = (Asc(Mid(PrevAlarmDataString, 3, 1)) And &H80) Then
                    .ckBatteryN.Text = ""
                Else
                    .ckBatteryN.Text = "*"
                End If

                ' The row label is rewritten to the Low text, and bit &H40 drives the ckTankHi
                ' pair under it. The second row, labelled High, uses the ckTankLo boxes and is
                ' always disabled.
                .Label30.Text = "Odorant Tank Level...Low"
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H40) = 0 Then
                    .ckTankHiN.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckTankHiY.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    .ckTankHiY.CheckState = System.Windows.Forms.CheckState.Checked
                    .ckTankHiN.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                If (Asc(Mid(AlarmDataString, 3, 1)) And &H40) = (Asc(Mid(PrevAlarmDataString, 3, 1)) And &H40) Then
                    .ckTankHiN.Text = ""
                Else
                    .ckTankHiN.Text = "*"
                End If
                .Label31.Text = "...High"
                .Label31.Enabled = False
                .ckTankLoN.Enabled = False
                .ckTankLoY.Enabled = False
            End With
            ' True is returned only after every row has been written; the caller decides on that
            ' result whether to show the form.
            FillN200AlarmLogScreen = True
        End If
    End Function

    ''' <summary>
    ''' Turns a configuration byte into text. For the current file type 10 it only tells zero from
    ''' non-zero; otherwise the low five bits select a description, and bit &amp;H20 adds a demo
    ''' tag.
    ''' </summary>
    Private Function ExtractConfigText(ByRef CfgBits As Byte) As String
        'This function to extract the configuration string from the input byte.
        'For N-400 only.
        If curFileType = 10 Then
            ' This branch returns before the &H20 check below, so file type 10 never gets the demo
            ' tag.
            If CfgBits = 0 Then
                ExtractConfigText = " (Analog)"
            Else
                ExtractConfigText = " (Pulse)"
            End If
            Exit Function
        End If
        'The following is used for systems with older types of controllers.
        Select Case (CfgBits And &H1F)
            ' Only the exact values listed give a description; any other low-five-bit value, such
            ' as 12, gives "N/A".
            Case 16
                ExtractConfigText = "Prop-to-Time"
            Case 8
                ExtractConfigText = "Analog (Linear)"
            Case 9
                ExtractConfigText = "Analog (Nonlinear)"
            Case 4
                ExtractConfigText = "Prop-to-Flow; Pulse (PPS)"
            Case 5
                ExtractConfigText = "Prop-to-Flow; Pulse (PPM)"
            Case 2
                ExtractConfigText = "Prop-to-Flow; Pulse (PPMV)"
            Case Else
                ExtractConfigText = "N/A"
        End Select
        ' &H20 lies outside the five bits used above. A non-zero And result counts as True under
        ' Option Strict Off. For example, &H28 has low five bits of 8 and bit &H20 set, giving
        ' "Analog (Linear) <<DEMO>>".
        If CfgBits And &H20 Then ExtractConfigText = ExtractConfigText & " <<DEMO>>"
    End Function

    ''' <summary>
    ''' Builds the text bit by bit, not from a lookup table: &amp;H10 chooses time or flow, &amp;H8
    ''' chooses analog or pulse, &amp;H4 chooses the subtype, and &amp;H40 and &amp;H20 add tags.
    ''' </summary>
    Private Function ExtractConfigText2(ByRef CfgBits As Byte) As String
        'This function to extract the configuration string from the input byte.
        'The following is used for systems with older types of controllers.
        ExtractConfigText2 = ""
        ' With &H10 clear, the result is Prop-to-Time and the analog, pulse and subtype bits are
        ' ignored.
        If (CfgBits And &H10) = &H0 Then
            ExtractConfigText2 = "Prop-to-Time"
            If CfgBits And &H40 Then ExtractConfigText2 = ExtractConfigText2 & " <<DEMO>>"
            ' The tech tag from bit &H20 is added only in the Prop-to-Time branch.
            If CfgBits And &H20 Then ExtractConfigText2 = ExtractConfigText2 & " <<TECH>>"
        Else
            ExtractConfigText2 = "Prop-to-Flow; "
            ' In the flow branch, bit &H4 means Linear or Nonlinear under Analog, and PPS or PPM
            ' under Pulse.
            If (CfgBits And &H8) = &H0 Then
                ExtractConfigText2 = ExtractConfigText2 & "Analog "
                If (CfgBits And &H4) = &H0 Then
                    ExtractConfigText2 = ExtractConfigText2 & "(Linear)"
                Else
                    ExtractConfigText2 = ExtractConfigText2 & "(Nonlinear)"
                End If
            Else
                ExtractConfigText2 = ExtractConfigText2 & "Pulse "
                If (CfgBits And &H4) = &H0 Then
                    ExtractConfigText2 = ExtractConfigText2 & "(PPS)"
                Else
                    ExtractConfigText2 = ExtractConfigText2 & "(PPM)"
                End If
            End If
            ' For example, &H5C has &H10, &H8, &H4 and &H40 set, giving "Prop-to-Flow; Pulse (PPM)
            ' <<DEMO>>".
            If CfgBits And &H40 Then ExtractConfigText2 = ExtractConfigText2 & " <<DEMO>>"
        End If
    End Function

End Module
