' Shows one 48-character parameter record from an N200 log on frmParamLog, with the time span in
' which those settings applied. The unit type and mode are read first. The record at FPtr is then
' decoded field by field, and its neighbours, found by GetPrevN200ParamPtr and
' GetNextN200ParamPtr, give the change markers and the end of the span. Each setting is passed to
' its Extract helper in a padded buffer. Its text is formatted with Ext and UMode, then starred
' when its raw bytes differ from the previous record. The function returns False only at its
' explicit checks, and True once it reaches the end.
Option Strict Off
Option Explicit On
Imports MM_N400.DateFix
Partial Public Module mdlLogs

    ''' <summary>
    ''' FPtr selects the record and is read from FPtr + 1; the neighbour pointers are read the same
    ''' way. LogEnd is used only as the To time when this record is the last one. None of the ByRef
    ''' arguments is assigned here.
    ''' </summary>
    Public Function FillN200ParamLogScreen(ByRef Filename As String, _
                                     ByRef FPtr As Integer, _
                                     ByRef LogEnd As Date) As Boolean

        Dim Ext As Short
        Dim UMode As Short
        Dim TmpStr As String
        Dim TmpTime As Date
        Dim PParam As String
        Dim Record As String
        ' PrevPtr and NextPtr are compared with FPtr below; equality is what disables Back or
        ' Next.
        Dim PrevPtr As Integer
        Dim NextPtr As Integer
        ' PrevParam and NextParam hold the raw 48 characters of the neighbouring records.
        ' PrevParam is used only for byte comparisons and NextParam only for its timestamp.
        Dim PrevParam As String
        Dim NextParam As String
        Dim NextTime As Date
        ' BitMap holds byte 7 of the record, whose low five bits are the enable flags tested near
        ' the end.
        Dim BitMap As Short
        Dim TmpSng As Single


        'Start with failure
        FillN200ParamLogScreen = False

        ' Errors are trapped, so a failing call falls through to the next statement. The explicit
        ' checks below are the only places where the function stops early.
        On Error Resume Next
        ' Clearing first means the Err.Number tests after the date conversions see errors from
        ' this function, not leftovers from a caller.
        Err.Clear()
        ' A zero unit type or mode stops the function before any record is read, because the
        ' format, unit and extract helpers further down are keyed on Ext and UMode.
        Ext = ExtractUnitType(Filename, 4)
        If Ext = 0 Then Exit Function
        UMode = ExtractUnitMode(Filename, 4)
        If UMode = 0 Then Exit Function

        'Get Current Record
        Record = ExtractText(Filename, FPtr + 1, 48)
        ' An empty string from ExtractText is the failure signal here and for both neighbour
        ' reads.
        If Record = "" Then Exit Function

        'Extract time of record
        TmpStr = Left(Record, 2)
        ' The inserted character depends on byte 3 decoded as BCD. If it decodes to 95 (above 78)
        ' Chr(25) is inserted, and if it decodes to 12 a space is inserted.
        If ConvBcd2Long(Mid(Record, 3, 1)) > 78 Then
            TmpStr = TmpStr & CStr(Chr(25))
        Else
            TmpStr = TmpStr & " "
        End If
        TmpStr = TmpStr & Mid(Record, 3, 3) & Mid(Record, 8, 1)
        TmpStr = ExtractTimeStamp(TmpStr)
        ' With errors trapped, a timestamp that CDate_US cannot parse shows up as a nonzero
        ' Err.Number rather than an exception. An empty result from ExtractTimeStamp is treated
        ' the same way.
        TmpTime = CDate_US(TmpStr)
        If Err.Number <> 0 Or TmpStr = "" Then
            Err.Clear()
            Exit Function
        End If

        'Move Previous Record
        PrevPtr = GetPrevN200ParamPtr(Filename, FPtr, Record, UMode)
        If PrevPtr = -1 Then Exit Function
        ' When PrevPtr equals FPtr, the same 48 characters are read again, so PrevParam matches
        ' Record and no field below gets a change marker.
        PrevParam = ExtractText(Filename, PrevPtr + 1, 48)
        If PrevParam = "" Then Exit Function

        'move next record
        NextPtr = GetNextN200ParamPtr(Filename, FPtr, Record, UMode)
        If NextPtr = -1 Then Exit Function
        ' NextParam is read even when NextPtr equals FPtr; its timestamp is only decoded when the
        ' pointers differ.
        NextParam = ExtractText(Filename, NextPtr + 1, 48)
        If NextParam = "" Then Exit Function


        'Copy data from file to param form
        With frmParamLog
            ' The form is filled where it stands: hidden before its caller shows it, or shown
            ' when Back, Next, Home or End refill it. An exit at the next-record time check
            ' returns False with earlier labels already updated.
            .Pointer = FPtr

            'Copy entire Record into form
            .ParmDataString = Record

            'Keep Filename for scrolling data
            .FileToUse = Filename

            'keep unit mode so we do not have to extract it with every ptr move
            .UModeToUse = UMode

            'Get model name
            TmpStr = GetUnitTypeText(Ext) & GetUnitModeText(UMode)
            ' Trim strips leading and trailing spaces from the joined type and mode texts.
            .lblModel.Text = Trim(TmpStr)

            'Extract configuration 2 byte
            TmpStr = ExtractConfigText2(Asc(Mid(Record, 6, 1)))
            ' The marking rule used for every setting below is this: if the field's raw bytes
            ' differ from the same bytes in the previous record, the text becomes "* text *",
            ' flagging a setting changed at this record.
            If Mid(Record, 6, 1) <> Mid(PrevParam, 6, 1) Then TmpStr = "* " & TmpStr & " *"
            .lblConfig.Text = TmpStr

            'Get start time of record
            If FPtr = PrevPtr Then
                .cmdBack.Enabled = False
                .cmdBack.BackColor = Color.DarkGray
            Else
                .cmdBack.Enabled = True
                .cmdBack.BackColor = FgDarkColor
            End If
            ' The From time is this record's own decoded timestamp.
            .lblFrom.Text = bralalixFormat(TmpTime, "MM/dd/yyyy (HH:mm:ss)")
            ' On the last record there is no later timestamp, so the span ends at the caller's
            ' LogEnd.
            If FPtr = NextPtr Then
                .cmdNext.Enabled = False
                .cmdNext.BackColor = Color.DarkGray
                .lblTo.Text = bralalixFormat(LogEnd, "MM/dd/yyyy (HH:mm:ss)")
            Else
                .cmdNext.Enabled = True
                .cmdNext.BackColor = FgDarkColor

                'Extract time of next record
                TmpStr = Left(NextParam, 2)
                If ConvBcd2Long(Mid(NextParam, 3, 1)) > 78 Then
                    TmpStr = TmpStr & CStr(Chr(25))
                Else
                    TmpStr = TmpStr & " "
                End If
                TmpStr = TmpStr & Mid(NextParam, 3, 3) & Mid(NextParam, 8, 1)
                TmpStr = ExtractTimeStamp(TmpStr)
                NextTime = CDate_US(TmpStr)
                If Err.Number <> 0 Or TmpStr = "" Then
                    Err.Clear()
                    Exit Function
                End If
                ' One second (1/86400 of a day in OLE Automation date terms) is subtracted so the
                ' span ends just before the next record. A next record at 14:30:00 gives a To time
                ' of 14:29:59.
                NextTime = System.DateTime.FromOADate(NextTime.ToOADate - 1 / 86400)
                .lblTo.Text = bralalixFormat(NextTime, "MM/dd/yyyy (HH:mm:ss)")
            End If


            'Extract injection rate setting
            PParam = ""
            While Len(PParam) < 8
                PParam = PParam & Chr(0)  'increased from 7 to allow for 200 carrier
            End While
            PParam = PParam & Mid(Record, 9, 2)
            ' The number format and unit text both come from Ext and UMode, so the same raw bytes
            ' can display differently per unit.
            TmpStr = bralalixFormat(ExtractInjRateSet(PParam, UMode), InjRateFormat(Ext, UMode)) & " " & InjRateUnits(Ext, UMode)
            If Mid(Record, 9, 2) <> Mid(PrevParam, 9, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblInjRate.Text = TmpStr


            'Extract Max Gas Flow setting
            PParam = ""
            ' 14 nulls put record bytes 15-16 at positions 15-16.
            While Len(PParam) < 14  'this was between 12 & 14.  16 pos.
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 15, 2)
            TmpStr = bralalixFormat(ExtractMaxGasFlowSet(PParam, Ext, UMode), MaxFlowFormat(Ext, UMode)) & " " & MaxFlowUnits(Ext, UMode)
            If Mid(Record, 15, 2) <> Mid(PrevParam, 15, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblMaxGasFlow.Text = TmpStr


            'Extract pump disp setting
            PParam = ""
            ' 10 nulls put record bytes 11-12 at positions 11-12.
            While Len(PParam) < 10 'this was between 8 & 10
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 11, 2)
            TmpStr = bralalixFormat(ExtractPumpDispSet(PParam, Ext), PumpDispFormat(Ext, UMode)) & " " & PumpDispUnits(Ext, UMode)
            If Mid(Record, 11, 2) <> Mid(PrevParam, 11, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblPumpDisplacement.Text = TmpStr

            'Extract chemical density disp setting
            PParam = ""
            ' 12 nulls put record bytes 13-14 at positions 13-14.
            While Len(PParam) < 12  '10 before, 22 total
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 13, 2)
            TmpStr = bralalixFormat(ExtractChemDensitySet(PParam, UMode), ChemDensityFormat(Ext, UMode)) & " " & ChemDensityUnits(Ext, UMode)
            If Mid(Record, 13, 2) <> Mid(PrevParam, 13, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblOdorantDensity.Text = TmpStr


            'Extract Loss of flow  setting
            PParam = ""
            ' 18 nulls put record bytes 19-20 at positions 19-20.
            While Len(PParam) < 18 '16 before, 28 total
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 19, 2)
            TmpStr = bralalixFormat(ExtractLossFlowSet(PParam), FlowNoSigFormat(Ext, UMode)) & " " & FlowNoSigUnits(Ext, UMode)
            If Mid(Record, 19, 2) <> Mid(PrevParam, 19, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblFlowNoSignal.Text = TmpStr


            'Extract low flow shut off setting
            PParam = ""
            ' 16 nulls put record bytes 17-18 at positions 17-18.
            While Len(PParam) < 16
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 17, 2)
            TmpSng = ExtractLowFlowSet(PParam)
            ' Values below 0.1 display as Disabled. The change check still compares raw bytes, so
            ' a switch to or from Disabled is starred.
            If TmpSng < 0.1 Then
                TmpStr = "Disabled"
            Else
                TmpStr = bralalixFormat(TmpSng, LowFlowSOFormat(Ext, UMode)) & " " & LowFlowSOUnits(Ext, UMode)
            End If
            If Mid(Record, 17, 2) <> Mid(PrevParam, 17, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblLowFlowSO.Text = TmpStr


            'Extract ppm per pulse setting
            PParam = ""
            ' 22 nulls put record bytes 23-24 at positions 23-24; only an exact zero reads as
            ' Disabled.
            While Len(PParam) < 22
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 23, 2)
            TmpSng = ExtractOdorLbPSet(PParam, Ext)
            If TmpSng = 0 Then
                TmpStr = "Disabled"
            Else
                TmpStr = bralalixFormat(TmpSng, OdorantOutputFormat(Ext, UMode)) & " " & OdorantOutputUnits(Ext, UMode)
            End If
            If Mid(Record, 23, 2) <> Mid(PrevParam, 23, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblOutPulse.Text = TmpStr


            'Extract time per stroke setting
            PParam = ""
            ' 24 nulls put record bytes 25-26 at positions 25-26; values below 0.01 read as
            ' Disabled.
            While Len(PParam) < 24
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 25, 2)
            TmpSng = ExtractStrokeTimeSet(PParam)
            If TmpSng < 0.01 Then
                TmpStr = "Disabled"
            Else
                TmpStr = bralalixFormat(TmpSng, TimePerStrokeFormat(Ext, UMode)) & " " & TimePerStrokeUnits(Ext, UMode)
            End If
            If Mid(Record, 25, 2) <> Mid(PrevParam, 25, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblTimeperStroke.Text = TmpStr


            'Extract max time per stroke setting
            PParam = ""
            ' 20 nulls put record bytes 21-22 at positions 21-22; zero reads as Disabled.
            While Len(PParam) < 20
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 21, 2)
            TmpSng = ExtractMaxStrokeSet(PParam)
            If TmpSng = 0 Then
                TmpStr = "Disabled"
            Else
                TmpStr = bralalixFormat(TmpSng, MaxTimeStrokeFormat(Ext, UMode)) & " " & MaxTimeStrokeUnits(Ext, UMode)
            End If
            If Mid(Record, 21, 2) <> Mid(PrevParam, 21, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblMaxStrokeTime.Text = TmpStr

            'Extract High Tank Level setting
            .Label25.Enabled = False
            .lblTankLevelHigh.Text = "N/A"
            .lblTankLevelHigh.Enabled = False

            'Extract Low Tank Level setting
            PParam = ""
            ' 34 nulls place record bytes 37-38 at positions 35-36, so the helper's position
            ' differs from where the field sits in this record. The analog and pulse fields below
            ' are shifted the same way.
            While Len(PParam) < 34
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 37, 2)
            TmpSng = ExtractTankLowSet(PParam)
            If TmpSng = 0 Then
                TmpStr = "Disabled"
            Else
                TmpStr = bralalixFormat(TmpSng, TankAlarmFormat(Ext, UMode)) & " " & TankAlarmUnits(Ext, UMode)
            End If
            If Mid(Record, 37, 2) <> Mid(PrevParam, 37, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblTankLevelLow.Text = TmpStr
            'Code below used for diff in differential pressure setting and Exp tank diff setting
            .Label26.Enabled = False
            .lblFVDiffHigh.Text = "N/A"
            .lblFVDiffHigh.Enabled = False
            .Label27.Enabled = False
            .lblFVDiffLow.Text = "N/A"
            .lblFVDiffLow.Enabled = False
            .Label35.Enabled = False
            .lblExpTankHigh.Text = "N/A"
            .lblExpTankHigh.Enabled = False
            .Label37.Enabled = False
            .lblExpTankLow.Text = "N/A"
            .lblExpTankLow.Enabled = False

            'Extract Analog Zero Range
            PParam = ""
            ' 46 nulls place record bytes 27-28 at positions 47-48. The result is shown to one
            ' decimal in volts.
            While Len(PParam) < 46
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 27, 2)
            TmpStr = bralalixFormat(ExtractLinZSet(PParam, 1), "0.0") & " V"
            If Mid(Record, 27, 2) <> Mid(PrevParam, 27, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblAnalogZero.Text = TmpStr

            'Extract Analog Span Range
            PParam = ""
            ' 48 nulls place record bytes 29-30 at positions 49-50.
            While Len(PParam) < 48
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 29, 2)
            TmpStr = bralalixFormat(ExtractLinSSet(PParam, 1), "0.0") & " V"
            If Mid(Record, 29, 2) <> Mid(PrevParam, 29, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblAnalogSpan.Text = TmpStr

            'Extract Pulses per second Span Range
            PParam = ""
            ' 26 nulls place record bytes 31-32 at positions 27-28. The value is shown with no
            ' decimals.
            While Len(PParam) < 26
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 31, 2)
            TmpStr = bralalixFormat(ExtractPPSAdjSet(PParam), "0") & " pulse/sec" '"0. PPS (.0 already added)
            If Mid(Record, 31, 2) <> Mid(PrevParam, 31, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblPPSSpan.Text = TmpStr

            'Extract Pulses per minute Span Range
            PParam = ""
            ' 28 nulls place record bytes 33-34 at positions 29-30.
            While Len(PParam) < 28
                PParam = PParam & Chr(0)
            End While
            PParam = PParam & Mid(Record, 33, 2)
            TmpStr = bralalixFormat(ExtractPPMAdjSet(PParam), "0") & " pulse/min" '0. PPS (.0 already added)
            If Mid(Record, 33, 2) <> Mid(PrevParam, 33, 2) Then TmpStr = "* " & TmpStr & " *"
            .lblPPMSpan.Text = TmpStr

            'extract verometer settings
            TmpStr = bralalixFormat(ConvStr2Long(Mid(Record, 41, 2)), "0000") & _
                     "-" & bralalixFormat(ConvStr2Long(Mid(Record, 43, 2)), "0000") & _
                     "-" & bralalixFormat(ConvStr2Long(Mid(Record, 45, 2)), "0000")
            If Mid(Record, 41, 6) <> Mid(PrevParam, 41, 6) Then TmpStr = "* " & TmpStr & " *"
            .lblVerometer.Text = TmpStr


            'Extract Exp tank Zero Range
            .Label45.Enabled = False
            .lblExpTankZ.Text = "N/A"
            .lblExpTankZ.Enabled = False

            'Extract Fill valve Zero Range
            .Label46.Enabled = False
            .lblFillValveZ.Text = "N/A"
            .lblFillValveZ.Enabled = False

            'Extract Enable status ONLY replace all *
            'extract bit mapped value
            BitMap = CShort(Asc(Mid(Record, 7, 1)))
            ' With Option Strict Off, the masked Short converts to Boolean, so any nonzero result
            ' counts as set.
            If BitMap And 1 Then
                .ckBatteryEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckBatteryEnY.Text = ""
                .ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Checked
                ' Only this flag's bit is compared with the previous record. When it differs, the
                ' checked box gets "*" as its text and the unchecked box is blanked, and the other
                ' four flags follow the same rule.
                If (Asc(Mid(Record, 7, 1)) And 1) = (Asc(Mid(PrevParam, 7, 1)) And 1) Then
                    .ckBatteryEnN.Text = ""
                Else
                    .ckBatteryEnN.Text = "*"
                End If
            Else
                .ckBatteryEnY.CheckState = System.Windows.Forms.CheckState.Checked
                If (Asc(Mid(Record, 7, 1)) And 1) = (Asc(Mid(PrevParam, 7, 1)) And 1) Then
                    .ckBatteryEnY.Text = ""
                Else
                    .ckBatteryEnY.Text = "*"
                End If
                .ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckBatteryEnN.Text = ""
            End If
            'Extract Pump Enable state
            If BitMap And 2 Then
                .ckPumpEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckPumpEnY.Text = ""
                .ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Checked
                If (Asc(Mid(Record, 7, 1)) And 2) = (Asc(Mid(PrevParam, 7, 1)) And 2) Then
                    .ckPumpEnN.Text = ""
                Else
                    .ckPumpEnN.Text = "*"
                End If
            Else
                .ckPumpEnY.CheckState = System.Windows.Forms.CheckState.Checked
                If (Asc(Mid(Record, 7, 1)) And 2) = (Asc(Mid(PrevParam, 7, 1)) And 2) Then
                    .ckPumpEnY.Text = ""
                Else
                    .ckPumpEnY.Text = "*"
                End If
                .ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckPumpEnN.Text = ""
            End If
            'Extract Verometer Monitor state
            If BitMap And 4 Then
                .ckVerometerEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckVerometerEnY.Text = ""
                .ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Checked
                If (Asc(Mid(Record, 7, 1)) And 4) = (Asc(Mid(PrevParam, 7, 1)) And 4) Then
                    .ckVerometerEnN.Text = ""
                Else
                    .ckVerometerEnN.Text = "*"
                End If
            Else
                .ckVerometerEnY.CheckState = System.Windows.Forms.CheckState.Checked
                If (Asc(Mid(Record, 7, 1)) And 4) = (Asc(Mid(PrevParam, 7, 1)) And 4) Then
                    .ckVerometerEnY.Text = ""
                Else
                    .ckVerometerEnY.Text = "*"
                End If
                .ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckVerometerEnN.Text = ""
            End If
            'Extract Signal Input state
            If BitMap And 8 Then
                .ckSignalEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckSignalEnY.Text = ""
                .ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Checked
                If (Asc(Mid(Record, 7, 1)) And 8) = (Asc(Mid(PrevParam, 7, 1)) And 8) Then
                    .ckSignalEnN.Text = ""
                Else
                    .ckSignalEnN.Text = "*"
                End If
            Else
                .ckSignalEnY.CheckState = System.Windows.Forms.CheckState.Checked
                If (Asc(Mid(Record, 7, 1)) And 8) = (Asc(Mid(PrevParam, 7, 1)) And 8) Then
                    .ckSignalEnY.Text = ""
                Else
                    .ckSignalEnY.Text = "*"
                End If
                .ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckSignalEnN.Text = ""
            End If
            'Extract Supply Tank Check state
            If BitMap And 16 Then
                .ckSupplyTankEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckSupplyTankEnY.Text = ""
                .ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Checked
                If (Asc(Mid(Record, 7, 1)) And 16) = (Asc(Mid(PrevParam, 7, 1)) And 16) Then
                    .ckSupplyTankEnN.Text = ""
                Else
                    .ckSupplyTankEnN.Text = "*"
                End If
            Else
                .ckSupplyTankEnY.CheckState = System.Windows.Forms.CheckState.Checked
                If (Asc(Mid(Record, 7, 1)) And 16) = (Asc(Mid(PrevParam, 7, 1)) And 16) Then
                    .ckSupplyTankEnY.Text = ""
                Else
                    .ckSupplyTankEnY.Text = "*"
                End If
                .ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
                .ckSupplyTankEnN.Text = ""
            End If

            'Extract Max Contact Closure Time
            .Label28.Enabled = False
            .lblContactDly.Enabled = False
            .lblContactDly.Text = "N/A"

            'Extract Callout Delay
            .Label29.Enabled = False
            .lblCallOutDly.Enabled = False
            .lblCallOutDly.Text = "N/A"


            'Extract Phone number 1
            .lblDial1H.Enabled = False
            .lblDial1.Enabled = False
            .lblDial1Ch.Text = ""  'mobile has a mode here Alphanumeric/BCD while org uses only number.  I changed the name to lblDial1Ch by adding ch so code is different
            'extract Phone number 2
            .lblDial2H.Enabled = False
            .lblDial2.Enabled = False
            .lblDial2Ch.Text = ""  'mobile has a mode here Alphanumeric/BCD while org uses only number.  I changed the name to lblDial1Ch by adding ch so code is different

            ' Save is disabled, so the screen only displays logged settings.
            .cmdSave.Enabled = False
        End With

        'Show success
        FillN200ParamLogScreen = True
    End Function

End Module
