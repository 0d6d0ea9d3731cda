' Loads one parameter record from a unit log file and shows it on frmParamLog, marking each
' setting that differs from the record before it. FillParamLogScreen reads the unit type and mode
' from the file, then the record at FPtr and its neighbours found through GetPrevParmPtr and
' GetNextParmPtr. Settings are decoded by the Extract helpers from a padded copy of the record,
' formatted with per-type format and unit helpers, and written to the form's labels and check
' boxes. The neighbouring records decide the change markers, the Back and Next button state and
' the end of the time span shown.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Globalization.CultureInfo
Imports MM_N400
Partial Public Module mdlLogs


    ''' <summary>
    ''' Returns True only when it reaches the last line; every early exit leaves the result False.
    ''' FPtr is the record's offset, and its data is read from FPtr + 2. LogEnd is shown as the end
    ''' time only when there is no next record.
    ''' </summary>
    Function FillParamLogScreen(ByRef Filename As String, ByRef FPtr As Integer, ByRef LogEnd As Date) _
        As Boolean
        Dim ParmRecordString As String = ""
        Dim pserial As String
        Dim pDate As Date
        Dim pData As String
        Dim PrevPtr As Integer
        Dim PrevData As String
        Dim NextPtr As Integer
        Dim NextData As String
        Dim NDate As Date
        Dim FlowUnits As String = ""
        Dim units As Single
        Dim i As Integer
        Dim utype, umode As Short
        Dim tstring As String
        Dim config As Byte
        Dim amask As Byte
        Dim bpos As Short

        ' Set first so that any Exit Function below reports failure.
        FillParamLogScreen = False

        ' From here on a runtime error does not stop the function; execution goes on with the next
        ' statement. Err is checked explicitly only after the two timestamp conversions.
        On Error Resume Next
        Err.Clear()

        ' A type or mode of 0 ends the function before the form is touched, because the format and
        ' unit helpers below are chosen by these two values.
        utype = ExtractUnitType(Filename, 5)
        If utype = 0 Then
            Exit Function
        End If

        umode = ExtractUnitMode(Filename, 5)
        If umode = 0 Then
            Exit Function
        End If

        ' An empty read means no record at this pointer, so nothing is shown.
        pData = ExtractText(Filename, FPtr + 2, 128)
        If pData = "" Then
            Exit Function
        End If

        ' The first 7 characters of the record hold its timestamp. A failed conversion or an empty
        ' timestamp string aborts before any control is changed.
        tstring = Left(pData, 7)
        tstring = ExtractTimeStamp(tstring)
        pDate = DateFix.CDate_US(tstring)

        If Err.Number <> 0 Or (tstring = "") Then
            Err.Clear()
            Exit Function
        End If

        ' The Extract helpers read from zdata, not from the raw record. Eight leading nulls shift
        ' the 52 setting characters so that record character 11 lands at zdata position 9 and
        ' record character 62 at position 60. The 34 trailing nulls bring the total to 94
        ' characters, so the single character appended next sits at position 95.
        Dim zdata As String = ""
        For i = 1 To 8
            zdata = zdata & vbNullChar
        Next
        zdata = zdata & Mid(pData, 11, 52)
        For i = 1 To 34
            zdata = zdata & vbNullChar
        Next
        zdata = zdata & Mid(pData, 9, 1) ' Get the modes

        ' First, retrieve the previous and next pointers from the log data record
        PrevPtr = GetPrevParmPtr(Filename, FPtr, pData)
        If PrevPtr = -1 Then
            Exit Function
        End If

        ' The previous record is read only for comparison. Each field below is wrapped in "* ...
        ' *" when its bytes differ from the same bytes here.
        PrevData = ExtractText(Filename, PrevPtr + 2, 128)
        If PrevData = "" Then
            Exit Function
        End If

        ' The next record is used only for its timestamp, which ends the "To" span. A missing
        ' pointer or empty record aborts the whole display.
        NextPtr = GetNextParmPtr(Filename, FPtr, pData)
        If NextPtr = -1 Then
            Exit Function
        End If

        NextData = ExtractText(Filename, NextPtr + 2, 128)
        If NextData = "" Then
            Exit Function
        End If

        ' Pointer, ParmDataString and FileToUse are stored on the form before any label is filled,
        ' so they hold the current record's values even if a later step exits early.
        With frmParamLog
            .Pointer = FPtr

            .ParmDataString = pData
            .FileToUse = Filename

            pserial = mdlParameters.GetUnitTypeText(utype)

            pserial = pserial & mdlParameters.GetUnitModeText(umode)
            .lblModel.Text = Trim(pserial)

            ' Character 8 of the record is the configuration byte. It is decoded to text, and the
            ' text is marked when the byte differs from the previous record.
            config = CByte(Asc(Mid(pData, 8, 1)))

            pserial = ExtractConfigText(config)
            If Mid(pData, 8, 1) <> Mid(PrevData, 8, 1) Then
                pserial = "* " & pserial & " *"
            End If
            .lblConfig.Text = pserial

            ' When the previous pointer equals the current one, Back is disabled and greyed. In
            ' that case PrevData is this same record, so no change markers appear.
            If FPtr = PrevPtr Then
                .cmdBack.Enabled = False
                .cmdBack.BackColor = Drawing.Color.DarkGray
            Else
                .cmdBack.Enabled = True
                .cmdBack.BackColor = Sentry4.Resources.FgDarkColor
            End If

            .lblFrom.Text = bralalixFormat(pDate, "MM/dd/yyyy (HH:mm:ss)")

            ' When the next pointer equals the current one, the span ends at LogEnd. Otherwise it
            ' ends at the next record's timestamp.
            If FPtr = NextPtr Then
                .cmdNext.Enabled = False
                .cmdNext.BackColor = Drawing.Color.DarkGray

                .lblTo.Text = bralalixFormat(LogEnd, "MM/dd/yyyy (HH:mm:ss)")
            Else
                .cmdNext.Enabled = True
                .cmdNext.BackColor = Sentry4.Resources.FgDarkColor

                ' An error here exits after the model, configuration, Back button and From labels
                ' have already been updated.
                tstring = Left(NextData, 7)
                tstring = ExtractTimeStamp(tstring)
                NDate = DateFix.CDate_US(tstring)

                If Err.Number <> 0 Or (tstring = "") Then
                    Err.Clear()
                    Exit Function
                End If

                ' OADate values count days, so subtracting this small fraction makes the "To" time
                ' fall just before the next record's timestamp rather than on it.
                NDate = Date.FromOADate(NDate.ToOADate() - 0.000011574074074074073)

                .lblTo.Text = bralalixFormat(NDate, "MM/dd/yyyy (HH:mm:ss)")
            End If

            ' Now, fill out the fields
            pserial = bralalixFormat(ExtractInjRateSet(zdata, umode), InjRateFormat(utype, umode)) & " " & InjRateUnits(utype, umode)

            ' Each field compares the two raw record characters it comes from, at the same offsets
            ' in pData and PrevData. For example, the injection rate uses record characters 11–12;
            ' if only character 12 changed, the label still gets the markers.
            If (Mid(pData, 11, 2) <> Mid(PrevData, 11, 2)) Then
                pserial = "* " & pserial & " *"
            End If

            .lblInjRate.Text = pserial

            pserial = bralalixFormat(ExtractMaxGasFlowSet(zdata, utype, umode), MaxFlowFormat(utype, umode)) & " " & MaxFlowUnits(utype, umode)

            If (Mid(pData, 17, 2) <> Mid(PrevData, 17, 2)) Then
                pserial = "* " & pserial & " *"
            End If

            .lblMaxGasFlow.Text = pserial

            pserial = bralalixFormat(ExtractPumpDispSet(zdata, utype), PumpDispFormat(utype, umode)) & " " & PumpDispUnits(utype, umode)

            If (Mid(pData, 13, 2) <> Mid(PrevData, 13, 2)) Then
                pserial = "* " & pserial & " *"
            End If

            .lblPumpDisplacement.Text = pserial

            pserial = bralalixFormat(ExtractChemDensitySet(zdata, umode), ChemDensityFormat(utype, umode)) & " " & ChemDensityUnits(utype, umode)

            If (Mid(pData, 15, 2) <> Mid(PrevData, 15, 2)) Then
                pserial = "* " & pserial & " *"
            End If

            .lblOdorantDensity.Text = pserial

            pserial = bralalixFormat(ExtractLossFlowSet(zdata), FlowNoSigFormat(utype, umode)) & " " & FlowNoSigUnits(utype, umode)

            If (Mid(pData, 21, 2) <> Mid(PrevData, 21, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblFlowNoSignal.Text = pserial

            ' Low-flow shutoff values below 0.1 show "Disabled" instead of a number. Several
            ' fields below use 0 or another threshold the same way, and the change marker is still
            ' applied to the "Disabled" text.
            units = ExtractLowFlowSet(zdata)
            If units < 0.1 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(units, LowFlowSOFormat(utype, umode)) & " " & LowFlowSOUnits(utype, umode)
            End If

            If (Mid(pData, 19, 2) <> Mid(PrevData, 19, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblLowFlowSO.Text = pserial

            units = ExtractOdorLbPSet(zdata, utype)
            If units = 0 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(units, OdorantOutputFormat(utype, umode)) & " " & OdorantOutputUnits(utype, umode)
            End If
            If (Mid(pData, 25, 2) <> Mid(PrevData, 25, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblOutPulse.Text = pserial

            ' Stroke times under 0.01 count as disabled, a lower threshold than the 0.1 used for
            ' low flow above.
            units = ExtractStrokeTimeSet(zdata)
            If units < 0.01 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(units, TimePerStrokeFormat(utype, umode)) & " " & TimePerStrokeUnits(utype, umode)
            End If
            If (Mid(pData, 27, 2) <> Mid(PrevData, 27, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblTimeperStroke.Text = pserial

            units = ExtractMaxStrokeSet(zdata)
            If units = 0 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(units, MaxTimeStrokeFormat(utype, umode)) & " " & MaxTimeStrokeUnits(utype, umode)
            End If
            If (Mid(pData, 23, 2) <> Mid(PrevData, 23, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblMaxStrokeTime.Text = pserial

            units = ExtractTankHiSet(zdata)
            If units = 0 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(units, TankAlarmFormat(utype, umode)) & " " & TankAlarmUnits(utype, umode)
            End If
            If (Mid(pData, 39, 2) <> Mid(PrevData, 39, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblTankLevelHigh.Text = pserial


            units = ExtractTankLowSet(zdata)
            If units = 0 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(units, TankAlarmFormat(utype, umode)) & " " & TankAlarmUnits(utype, umode)
            End If
            If (Mid(pData, 37, 2) <> Mid(PrevData, 37, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblTankLevelLow.Text = pserial

            units = ExtractDiffPressHiSet(zdata, umode)
            If units = 0 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(units, FVDiffFormat(utype, umode)) & " " & FVDiffUnits(utype, umode)
            End If
            If (Mid(pData, 47, 2) <> Mid(PrevData, 47, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblFVDiffHigh.Text = pserial

            units = ExtractDiffPressLoSet(zdata, umode)
            If units = 0 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(units, FVDiffFormat(utype, umode)) & " " & FVDiffUnits(utype, umode)
            End If
            If (Mid(pData, 45, 2) <> Mid(PrevData, 45, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblFVDiffLow.Text = pserial

            units = ExtractExpTankHiSet(zdata, umode)
            If units = 0 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(units, ExpTankFormat(utype, umode)) & " " & ExpTankUnits(utype, umode)
            End If
            If (Mid(pData, 43, 2) <> Mid(PrevData, 43, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblExpTankHigh.Text = pserial

            units = ExtractExpTankLoSet(zdata, umode)
            If units = 0 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(units, ExpTankFormat(utype, umode)) & " " & ExpTankUnits(utype, umode)
            End If
            If (Mid(pData, 41, 2) <> Mid(PrevData, 41, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblExpTankLow.Text = pserial

            ' Analog zero and span are always shown with one decimal and a volt suffix, whatever
            ' the unit type or mode.
            pserial = bralalixFormat(ExtractLinZSet(zdata, Nothing), "0.0") & " V"

            If (Mid(pData, 49, 2) <> Mid(PrevData, 49, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblAnalogZero.Text = pserial

            pserial = bralalixFormat(ExtractLinSSet(zdata, Nothing), "0.0") & " V"

            If (Mid(pData, 51, 2) <> Mid(PrevData, 51, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblAnalogSpan.Text = pserial

            ' The pulse-per-second span always uses whole numbers. Its change check uses record
            ' characters 29–30.
            pserial = bralalixFormat(ExtractPPSAdjSet(zdata), "0") & " pulse/sec"

            If (Mid(pData, 29, 2) <> Mid(PrevData, 29, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblPPSSpan.Text = pserial


            ' Modes 1 and 2 show the value as a PPM span in pulses per minute. Other modes relabel
            ' the row "PPMV:" and show pulses per gallon for mode 3 and pulses per litre
            ' otherwise. Both branches mark changes from record characters 31–32.
            If (umode = 1) Or (umode = 2) Then
                pserial = bralalixFormat(ExtractPPMAdjSet(zdata), "0") & " pulse/min"

                If (Mid(pData, 31, 2) <> Mid(PrevData, 31, 2)) Then
                    pserial = "* " & pserial & " *"
                End If
                .lblPPMSpan.Text = pserial
                .lblPPM.Text = "PPM Span:"
            Else
                pserial = bralalixFormat(ExtractPPMAdjSet(zdata), "0")
                If umode = 3 Then
                    pserial = pserial & " pulse/Gal"
                Else
                    pserial = pserial & " pulse/L"
                End If

                If (Mid(pData, 31, 2) <> Mid(PrevData, 31, 2)) Then
                    pserial = "* " & pserial & " *"
                End If
                .lblPPMSpan.Text = pserial
                .lblPPM.Text = "PPMV:"
            End If

            ' The verometer decimal places depend only on unit type. For example, type 2 formats
            ' 1.5 as "1.50 cc". Types other than 1–3 keep the empty format string set at
            ' declaration.
            Select Case utype
                Case 1 : FlowUnits = "0.000"
                Case 2 : FlowUnits = "0.00"
                Case 3 : FlowUnits = "0.0"
            End Select

            pserial = bralalixFormat(ExtractVerCalSet(zdata, utype), FlowUnits) & " cc"

            If (Mid(pData, 35, 2) <> Mid(PrevData, 35, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblVerometer.Text = pserial

            ' Both pressure zero values are multiplied by 0.00166 before being shown as volts with
            ' one decimal.
            pserial = bralalixFormat(ExtractExpTankPressZ(zdata) * 0.00166, "0.0") & " V"

            If (Mid(pData, 53, 2) <> Mid(PrevData, 53, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblExpTankZ.Text = pserial

            pserial = bralalixFormat(ExtractFillValvePressZ(zdata) * 0.00166, "0.0") & " V"
            If (Mid(pData, 55, 2) <> Mid(PrevData, 55, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblFillValveZ.Text = pserial

            ' A set bit in the alarm mask means the alarm is off, so the "N" box is checked and
            ' the "Y" box is cleared. The change star goes on whichever box is checked, and it is
            ' decided by comparing the same bit of record character 9 in this and the previous
            ' record. For example, a mode byte of 3 against a previous byte of 1 puts a star only
            ' on the pump row.
            amask = ExtractAlarmMask(zdata)
            If (amask And 1) Then
                .ckBatteryEnY.CheckState = CheckState.Unchecked
                .ckBatteryEnY.Text = ""
                .ckBatteryEnN.CheckState = CheckState.Checked

                If ((Asc(Mid(pData, 9, 1)) And 1) <> (Asc(Mid(PrevData, 9, 1)) And 1)) Then
                    .ckBatteryEnN.Text = "*"
                Else
                    .ckBatteryEnN.Text = ""
                End If

            Else
                .ckBatteryEnY.CheckState = CheckState.Checked

                If ((Asc(Mid(pData, 9, 1)) And 1) <> (Asc(Mid(PrevData, 9, 1)) And 1)) Then
                    .ckBatteryEnY.Text = "*"
                Else
                    .ckBatteryEnY.Text = ""
                End If


                .ckBatteryEnN.CheckState = CheckState.Unchecked
                .ckBatteryEnN.Text = ""
            End If

            ' Bit 2 controls the pump alarm row, with the same check-box and star handling as the
            ' battery row.
            If (amask And 2) Then
                .ckPumpEnY.CheckState = CheckState.Unchecked
                .ckPumpEnY.Text = ""
                .ckPumpEnN.CheckState = CheckState.Checked

                If ((Asc(Mid(pData, 9, 1)) And 2) <> (Asc(Mid(PrevData, 9, 1)) And 2)) Then
                    .ckPumpEnN.Text = "*"
                Else
                    .ckPumpEnN.Text = ""
                End If

            Else
                .ckPumpEnY.CheckState = CheckState.Checked

                If ((Asc(Mid(pData, 9, 1)) And 2) <> (Asc(Mid(PrevData, 9, 1)) And 2)) Then
                    .ckPumpEnY.Text = "*"
                Else
                    .ckPumpEnY.Text = ""
                End If

                .ckPumpEnN.CheckState = CheckState.Unchecked
                .ckPumpEnN.Text = ""
            End If

            ' Bit 4 controls the verometer alarm row.
            If (amask And 4) Then
                .ckVerometerEnY.CheckState = CheckState.Unchecked
                .ckVerometerEnY.Text = ""
                .ckVerometerEnN.CheckState = CheckState.Checked

                If ((Asc(Mid(pData, 9, 1)) And 4) <> (Asc(Mid(PrevData, 9, 1)) And 4)) Then
                    .ckVerometerEnN.Text = "*"
                Else
                    .ckVerometerEnN.Text = ""
                End If

            Else
                .ckVerometerEnY.CheckState = CheckState.Checked

                If ((Asc(Mid(pData, 9, 1)) And 4) <> (Asc(Mid(PrevData, 9, 1)) And 4)) Then
                    .ckVerometerEnY.Text = "*"
                Else
                    .ckVerometerEnY.Text = ""
                End If

                .ckVerometerEnN.CheckState = CheckState.Unchecked
                .ckVerometerEnN.Text = ""
            End If

            ' Bit 8 controls the signal alarm row.
            If (amask And 8) Then
                .ckSignalEnY.CheckState = CheckState.Unchecked
                .ckSignalEnY.Text = ""
                .ckSignalEnN.CheckState = CheckState.Checked

                If ((Asc(Mid(pData, 9, 1)) And 8) <> (Asc(Mid(PrevData, 9, 1)) And 8)) Then
                    .ckSignalEnN.Text = "*"
                Else
                    .ckSignalEnN.Text = ""
                End If
            Else
                .ckSignalEnY.CheckState = CheckState.Checked

                If ((Asc(Mid(pData, 9, 1)) And 8) <> (Asc(Mid(PrevData, 9, 1)) And 8)) Then
                    .ckSignalEnY.Text = "*"
                Else
                    .ckSignalEnY.Text = ""
                End If

                .ckSignalEnN.CheckState = CheckState.Unchecked
                .ckSignalEnN.Text = ""
            End If

            ' Bit 16 controls the supply-tank alarm row. Higher bits of the mask are not shown.
            If (amask And 16) Then
                .ckSupplyTankEnY.CheckState = CheckState.Unchecked
                .ckSupplyTankEnY.Text = ""
                .ckSupplyTankEnN.CheckState = CheckState.Checked

                If ((Asc(Mid(pData, 9, 1)) And 16) <> (Asc(Mid(PrevData, 9, 1)) And 16)) Then
                    .ckSupplyTankEnN.Text = "*"
                Else
                    .ckSupplyTankEnN.Text = ""
                End If

            Else
                .ckSupplyTankEnY.CheckState = CheckState.Checked

                If ((Asc(Mid(pData, 9, 1)) And 16) <> (Asc(Mid(PrevData, 9, 1)) And 16)) Then
                    .ckSupplyTankEnY.Text = "*"
                Else
                    .ckSupplyTankEnY.Text = ""
                End If

                .ckSupplyTankEnN.CheckState = CheckState.Unchecked
                .ckSupplyTankEnN.Text = ""
            End If

            ' Delays above 240 show "Disabled". Values from 0 to 240 are shown as whole minutes,
            ' so 240 shows "240 min." while 241 shows "Disabled".
            bpos = ExtractContactDelaySet(zdata)

            If bpos > 240 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(bpos, "0") & " min."
            End If

            If (Mid(pData, 59, 2) <> Mid(PrevData, 59, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblContactDly.Text = pserial

            ' The call-out delay uses the same 240 cutoff, and its change check uses record
            ' characters 61–62.
            bpos = ExtractCallOutDelaySet(zdata)

            If bpos > 240 Then
                pserial = "Disabled"
            Else
                pserial = bralalixFormat(bpos, "0") & " min."
            End If

            If (Mid(pData, 61, 2) <> Mid(PrevData, 61, 2)) Then
                pserial = "* " & pserial & " *"
            End If
            .lblCallOutDly.Text = pserial

            ' The two dial strings are read straight from pData at characters 66 and 98, 30
            ' characters each, outside the range copied into zdata. A string containing character
            ' 255 is shown blank. Its change star goes in a separate label and compares the
            ' untrimmed 30-character slices.
            pserial = Trim(Mid(pData, 66, 30))
            If InStr(pserial, Chr(255)) Then
                pserial = ""
            End If
            .lblDial1.Text = pserial

            If Mid(pData, 66, 30) <> Mid(PrevData, 66, 30) Then
                .lblDial1Ch.Text = "*"
            Else
                .lblDial1Ch.Text = ""
            End If

            pserial = Trim(Mid(pData, 98, 30))
            If InStr(pserial, Chr(255)) Then
                pserial = ""
            End If
            .lblDial2.Text = pserial

            If Mid(pData, 98, 30) <> Mid(PrevData, 98, 30) Then
                .lblDial2Ch.Text = "*"
            Else
                .lblDial2Ch.Text = ""
            End If

        End With

        ' Reached only when every earlier step avoided an Exit Function.
        FillParamLogScreen = True

    End Function


End Module
