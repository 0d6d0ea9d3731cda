' Decodes one hourly odorant log record from a log file and loads it into the frmHOU screen: a
' 24-row list of hourly amounts with injection rates and time spans, plus labels for total odorant
' and the average, lowest and highest injection rates. The unit type and mode, read from the same
' file, choose the byte resolutions, display formats and rate formulas used throughout. The
' function returns True only after every field has decoded. An early exit leaves False, possibly
' after the list was already cleared or partly filled.
Option Strict Off
Option Explicit On

Imports MM_N400

Partial Public Module mdlLogs

    ''' <summary>
    ''' Reads 136 characters starting one past FPtr. Filename and FPtr are only read here, even
    ''' though they are passed ByRef.
    ''' </summary>
    Public Function FillN200HOUScreen(ByRef Filename As String, ByRef FPtr As Integer) As Boolean
        Dim Tmp As String
        Dim CurrUnit As Short
        Dim CurrMode As Short
        Dim LoLimit As Double
        Dim HiLimit As Double
        Dim TimeStamp As Date
        Dim TmpTimeStamp As Date
        Dim RmtText As String
        Dim Data As Double
        Dim FlowRate As Double
        Dim IRUnits As Double
        Dim LoResolution As Double
        Dim HiResolution As Double
        Dim Item As System.Windows.Forms.ListViewItem
        Dim LoInjRate As Double
        Dim HiInjRate As Double
        Dim TotalFlow As Double
        Dim AirVolume As Double
        Dim InjVolume As Double
        Dim InjCount As Short
        Dim CurrHour As Short

        FillN200HOUScreen = False
        ' With Resume Next active, failures never throw. Risky steps are followed by an Err.Number
        ' check that exits with the False result already set.
        On Error Resume Next
        Err.Clear()

        '*************************************************
        'Get Hourly Log Report
        '*************************************************
        'Extract the Hourly Log Phrase based on the Filename and the Card Data Pointer
        CurrHour = ExtractCHour(Filename, 4)
        ' A value of -1 means the hour could not be extracted from the file, so no timestamp can
        ' be built.
        If CurrHour = -1 Then Exit Function
        RmtText = ExtractText(Filename, FPtr + 1, 136)
        '"Left(RmtText,2)" corresponds to "AP" in command "APnnn", which is an "Acknowledgement for a Hourly Running Total (R2)".
        'The instrument clause is "<nn><AP><date><abc>i<cr>". [nn,a,b,c,  denotes respectively network ID, Hour flag, Half-hour flag, Count registered in the hour]
        If RmtText = "" Then Exit Function

        ' Builds the input ExtractTimeStamp expects: the first two record characters, then Chr(25)
        ' or a space depending on whether the third character's BCD value exceeds 78, then the
        ' third character, then the hour as a BCD byte, then two null padding characters.
        Tmp = Left(RmtText, 2)
        If ConvBcd2Long(Mid(RmtText, 3, 1)) > 78 Then
            Tmp = Tmp & Chr(25)
        Else
            Tmp = Tmp & " "
        End If
        Tmp = Tmp & Mid(RmtText, 3, 1) & Chr(ConvByte2BCD(CByte(CurrHour))) & vbNullChar & vbNullChar
        Tmp = ExtractTimeStamp(Tmp)
        TimeStamp = DateFix.CDate_US(Tmp)
        If Err().Number <> 0 Or Tmp = "" Then
            Err().Clear()
            Exit Function
        End If

        ' Subtracting 1 from the OLE date moves back exactly one day, so the 24 rows cover the day
        ' that ends at the record timestamp.
        TmpTimeStamp = System.DateTime.FromOADate(TimeStamp.ToOADate - 1)

        'get the unit type
        CurrUnit = ExtractUnitType(Filename, 4)
        'make sure we got a valid value from the log file
        If CurrUnit = 0 Then Exit Function
        'get the unit mode
        CurrMode = ExtractUnitMode(Filename, 4)
        'make sure we got a valid value from the log file
        If CurrMode = 0 Then Exit Function

        'Extract the Low Inj Rate Limit in string
        Tmp = ExtractLoLimit(Filename, 4)
        If Tmp = "" Then Exit Function
        'Convert the string to floating point
        LoLimit = Val(Tmp)
        If Err().Number <> 0 Then
            Err().Clear()
            Exit Function
        End If
        'Extract the High Inj Rate Limit in string
        Tmp = ExtractHiLimit(Filename, 4)
        If Tmp = "" Then Exit Function
        'Convert the string to floating point
        HiLimit = Val(Tmp)
        If Err().Number <> 0 Then
            Err().Clear()
            Exit Function
        End If

        ' Unit types other than 4 to 7 leave both resolutions at zero, so every decoded amount and
        ' flow comes out as 0.
        Select Case CurrUnit
            Case 4, 7
                LoResolution = 0.001
                If CurrMode = 2 Then
                    HiResolution = 0.01
                Else
                    HiResolution = 0.001
                End If
            Case 5
                LoResolution = 0.00001
                HiResolution = 0.00001
            Case 6
                LoResolution = 0.0001
                HiResolution = 0.0001
        End Select

        'Total Odorant Size
        TotalFlow = CInt(Asc(Mid(RmtText, 10, 1))) * LoResolution + CInt(Asc(Mid(RmtText, 9, 1))) * LoResolution * 256 + CInt(Asc(Mid(RmtText, 8, 1))) * (LoResolution * 256 * 256)
        AirVolume = CInt(Asc(Mid(RmtText, 13, 1))) * LoResolution + CInt(Asc(Mid(RmtText, 12, 1))) * LoResolution * 256 + CInt(Asc(Mid(RmtText, 11, 1))) * (LoResolution * 256 * 256)
        ' Injected volume is scaled by HiResolution, while total flow and air volume use
        ' LoResolution.
        InjVolume = CInt(Asc(Mid(RmtText, 16, 1))) * HiResolution + CInt(Asc(Mid(RmtText, 15, 1))) * HiResolution * 256 + CInt(Asc(Mid(RmtText, 14, 1))) * (HiResolution * 256 * 256)

        '*************************************************
        'Prepare to inject the value of LV into the list
        '*************************************************
        LoInjRate = -1
        HiInjRate = -1
        InjCount = 0
        frmHOU.lvHOU.Items.Clear()
        ' Each hour takes five bytes from character 17: high and low bytes of the amount, a flag
        ' byte, then high and low bytes of the flow. The 24 records of 5 bytes each end exactly at
        ' character 136, the length that was read.
        Do Until InjCount >= 24
            ' Flag bit &H2 supplies a 17th bit to the amount. For example, with the bit set, bytes
            ' 1 and 2 at 0.001 give 65.536 + 0.258 = 65.794.
            If (Asc(Mid(RmtText, 17 + InjCount * 5 + 2, 1)) And &H2) Then 'first check for the overflow from the lower byte
                Data = 65536 * LoResolution
            Else
                Data = 0
            End If

            Data = Data + CInt(Asc(Mid(RmtText, 17 + InjCount * 5 + 1, 1))) * LoResolution + CInt(Asc(Mid(RmtText, 17 + InjCount * 5, 1))) * LoResolution * 256
            If Err().Number <> 0 Then
                Err().Clear()
                Exit Function
            End If

            ' Flag bit &H1 does the same for the flow, scaled by HiResolution.
            If (Asc(Mid(RmtText, 17 + InjCount * 5 + 2, 1)) And &H1) Then 'first check for the overflow from the lower byte
                FlowRate = 65536 * HiResolution
            Else
                FlowRate = 0
            End If

            FlowRate = FlowRate + CInt(Asc(Mid(RmtText, 17 + InjCount * 5 + 4, 1))) * HiResolution + CInt(Asc(Mid(RmtText, 17 + InjCount * 5 + 3, 1))) * HiResolution * 256

            If Err().Number <> 0 Then
                Err().Clear()
                Exit Function
            End If

            Item = frmHOU.lvHOU.Items.Add("")
            Tmp = "HOU - " & bralalixFormat(Data, GetOUFormat(CurrUnit, CurrMode)) & " " & GetOUUnits(CurrUnit, CurrMode)
            ' A rate is computed only for a positive flow, which avoids division by zero. Later
            ' uses of IRUnits also require a positive flow, so a stale value from an earlier hour
            ' is never shown.
            If FlowRate > 0 Then
                If CurrMode = 2 Then
                    IRUnits = Data * 277.77777777777777 / FlowRate
                Else
                    IRUnits = Data / FlowRate
                End If

                If Err().Number <> 0 Then
                    Err().Clear()
                    Exit Function
                End If

                Tmp = Tmp & " @ " & bralalixFormat(IRUnits, "0.000") & " " & bralalixFormat(InjRateUnits(CurrUnit, CurrMode), "")
                ' Bit &H80 marks a forced hour. Such an hour is listed but kept out of the low and
                ' high rates, which use -1 to mean no value yet.
                If (Asc(Mid(RmtText, 17 + InjCount * 5 + 2, 1)) And &H80) = 0 Then 'Not Forced?
                    If LoInjRate = -1 Or LoInjRate > IRUnits Then LoInjRate = IRUnits
                    If HiInjRate = -1 Or HiInjRate < IRUnits Then HiInjRate = IRUnits
                End If
            End If

            'Is it a forced event, with an injection rate stored for the hour
            If (Asc(Mid(RmtText, 17 + InjCount * 5 + 2, 1)) And &H80) <> 0 And FlowRate > 0 Then
                Tmp = Tmp & " *" 'then mark it as such
            End If

            If FlowRate > 0 Then
                ' The limit checks apply to forced hours too.
                If IRUnits < LoLimit Then
                    Tmp = Tmp & " <Low Injection Rate>"
                End If
                If IRUnits > HiLimit Then
                    Tmp = Tmp & " <High Injection Rate>"
                End If
            End If

            Item.Text = Tmp

            ' Each row spans one hour, ending one second before the next hour. For example, a
            ' record stamped 10:00 gives a first row of 10:00 - 10:59 on the previous day and a
            ' last row of 09:00 - 09:59 on the stamp's day.
            Tmp = bralalixFormat(TmpTimeStamp, "HH:mm") & " - "
            TmpTimeStamp = System.DateTime.FromOADate(TmpTimeStamp.ToOADate + (1 / 24))
            Tmp = Tmp & bralalixFormat(System.DateTime.FromOADate(TmpTimeStamp.ToOADate - 1 / (24 * 60 * 60)), "HH:mm (MM/dd)")

            ' An item fresh from Items.Add holds only its text subitem, so the insert path adds
            ' the time column.
            If Item.SubItems.Count > 1 Then
                Item.SubItems(1).Text = Tmp
            Else
                Item.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Tmp))
            End If
            InjCount = InjCount + 1
        Loop

        ' A zero total is shown as dashes instead of a formatted zero.
        If TotalFlow = 0 Then
            frmHOU.lblTotOdorant.Text = "-----"
        Else
            frmHOU.lblTotOdorant.Text = bralalixFormat(TotalFlow, GetOUFormat(CurrUnit, CurrMode)) & " " & GetOUUnits(CurrUnit, CurrMode)
        End If

        ' The average divides whole-record air volume by injected volume rather than averaging the
        ' hourly rates. Modes outside 1 to 4 leave the label's previous text in place.
        If InjVolume > 0 Then

            If CurrMode = 1 Then
                frmHOU.lblAvgInjRate.Text = bralalixFormat(AirVolume / InjVolume, "0.000") & " " & InjRateUnits(CurrUnit, CurrMode)
            End If
            If CurrMode = 2 Then
                frmHOU.lblAvgInjRate.Text = bralalixFormat(AirVolume * 277.77777777777777 / InjVolume, "0.000") & " " & InjRateUnits(CurrUnit, CurrMode)
            End If

            If CurrMode = 3 Then
                frmHOU.lblAvgInjRate.Text = bralalixFormat(AirVolume / (InjVolume * 0.0001), "0.000") & " " & InjRateUnits(CurrUnit, CurrMode)
            End If
            If CurrMode = 4 Then
                frmHOU.lblAvgInjRate.Text = bralalixFormat(AirVolume * 1000 / (InjVolume * 0.001), "0.000") & " " & InjRateUnits(CurrUnit, CurrMode)
            End If

        Else
            frmHOU.lblAvgInjRate.Text = "-----"
        End If

        ' A value still at -1 means no unforced hour had a positive flow.
        If LoInjRate = -1 Then
            frmHOU.lblLoInjRate.Text = "-----"
        Else
            frmHOU.lblLoInjRate.Text = bralalixFormat(LoInjRate, "0.000") & " " & InjRateUnits(CurrUnit, CurrMode)
        End If

        If HiInjRate = -1 Then
            frmHOU.lblHiInjRate.Text = "-----"
        Else
            frmHOU.lblHiInjRate.Text = bralalixFormat(HiInjRate, "0.000") & " " & InjRateUnits(CurrUnit, CurrMode)
        End If

        FillN200HOUScreen = True

    End Function

End Module
