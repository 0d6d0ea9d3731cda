''' <summary>
''' Holds the last decoded controller record in module fields. FullUpdate refreshes them, and the
''' Get functions return what it stored. Only GetNextStroke, GetStrokeRate and the two pressure zero
''' getters scale on the way out.
''' </summary>
Module mdlController

    'RAM structure of the D484 module
    Public Const ramStrokes = 592           '4 bytes
    Public Const ramPumpAve = 302           '1 byte every 2 sec - average pump period
    Public Const ramVerom = 292             '1 byte every 2 sec - veromitre output
    ''' <summary>
    ''' The value 64 also serves as the standby bit mask in GetControllerStatus.
    ''' </summary>
    Public Const ramAlrmStat = 64           '1 byte - controller status for current parameters
    Public Const ramMMParamsStart = 288     '4 bytes - measured params Verometer, Pump Strokes, Total Odorant
    Public Const ramEEParamsStart = 352     '52 bytes - empirical params
    Public Const ramStrokeTimes = 432       '12 bytes - pump stroke intervals (ms)
    Public Const ramStrokeInterval = 444    '4 bytes - average stroke time, last 3 hour samples
    Public Const ramDisplayBlock = 640      '16 bytes - last displayed params on Sentry
    Public Const ramSysStat = 354           '1 byte
    Public Const ramTankLowLim = 384        '1 byte
    Public Const ramTankHighLim = 394       '1 byte
    Public Const ramAlarmMask = 98          '1 byte

    'Controller state definitions
    Public Const ctrlStopped As Short = &H0
    Public Const ctrlRunning As Short = &H1
    Public Const ctrlStandby As Short = &H2
    Public Const ctrlInhibit As Short = &H4

    'Unit Display Types:
    '   d7..: reserved
    '   d4..d6 Firmware config: 
    '           0 - Running on time (no T/L)
    '           1 - T/L analog, linear
    '           2 - T/L analog, nonlinear
    '           3 - T/L pulse, input pulses/sec
    '           4 - T/L pulse, input pulses/min
    '           5 - T/L pulse, input volts
    '   d2..d3 T/L Process Type: 
    '           0 - Gas flow
    '           1 - Gas mass flow
    '           2 - Liquid flow
    '           3 - Liquid level
    '   d0..d1 Units Mode:
    '           0 - Metric Gas (/1000)
    '           1 - English Gas (/1000)
    '           2 - Metric Liquid (/100)
    '           3 - English Liquid (/100)
    Public Const cfgTime As Short = 0    'Timed Operation
    Public Const cfgAnLin As Short = 1   'Linear Analog input (4...20mA)
    Public Const cfgAnNon As Short = 2   'NonLinear Analog input (4...20mA)
    Public Const cfgPulPPS As Short = 3  'Pulse Input, in pulses/sec
    Public Const cfgPulPPM As Short = 4  'Pulse Input, in pulses/min
    Public Const cfgPulPPMV As Short = 5 'Pulse Input, in pulses/min/V
    Private UnitType As Short


    Public Const UnitTypeNone As Short = 0   'None (for Time based)
    Public Const UnitType6300 As Short = 1   'SMP6300 pump
    Public Const UnitType7300 As Short = 2   'SMP7300 pump
    Public Const UnitType8300 As Short = 3   'SMP8200 pump
    Public Const UnitType0000 As Short = 4   'NM0000 regulator
    Public Const UnitType6200 As Short = 5   'NM6200 pump
    Public Const UnitType7200 As Short = 6   'NM7200 pump
    Public Const UnitType8200 As Short = 7   'NM8200 pump
    Public Const UnitType6400 As Short = 8   'TypeM6400 pump
    Public Const UnitType7400 As Short = 9   'TypeM7400 pump
    Public Const UnitType8400 As Short = 10  'TypeM8400 pump
    Public Const UnitType9400 As Short = 11  'TypeM9400 pump
    ''' <summary>
    ''' The numbering of these constants differs from the two raw bits in position 8; see
    ''' ExtractUnitMode.
    ''' </summary>
    Private UnitMode As Short
    Public Const UnitModeNone As Short = 0
    Public Const UnitModeGE As Short = 1
    Public Const UnitModeGM As Short = 2
    Public Const UnitModeLE As Short = 3
    Public Const UnitModeLM As Short = 4

    'UnitProcess definitions
    Public Const UnitProcess_None As Short = 0 'None (for Time based)
    Public Const UnitProcess_Gas As Short = 1
    Public Const UnitProcess_Liquid As Short = 2
    Public Const UnitProcess_LiquidCont As Short = 3

    'Alarms Verom:
    Public Const alrmVerCB As Byte = &H1
    Public Const alrmVerNF As Byte = &H2
    Public Const alrmVerSF As Byte = &H4
    Public Const alrmVerOF As Byte = &H8
    Public Const alrmVerFR As Byte = &H10
    Public Const alrmVerFV As Byte = &H20
    Public Const alrmVerLK As Byte = &H40
    'Alarms pump
    Public Const alrmPmpUP As Byte = &H20
    Public Const alrmPmpOP As Byte = &H40
    Public Const alrmPmpPF As Byte = &H80
    'Alarms Signal:
    Public Const alrmSigOF As Byte = &H1
    Public Const alrmSigOFN As Byte = &H2
    Public Const alrmSigLS As Byte = &H4
    Public Const alrmSigNF As Byte = &H8
    Public Const alrmSigLF As Byte = &H10

    'Alarms Pending master sync (used in LA)
    Public Const alrmBAT As Byte = &H1
    Public Const alrmPMP As Byte = &H2
    Public Const alrmVER As Byte = &H4
    Public Const alrmSIG As Byte = &H8
    Public Const alrmTNK As Byte = &H10

    'Master Alarms system render (used in LA)
    Public Const alrmTnkHi As Byte = &H80
    Public Const alrmTnkLo As Byte = &H40
    Public Const alrmExpPressHi As Byte = &H20
    Public Const alrmExpPressLo As Byte = &H10
    Public Const alrmExpPressCable As Byte = &H8
    Public Const alrmDiffPressHi As Byte = &H4
    Public Const alrmDiffPressLo As Byte = &H2
    Public Const alrmDiffPressCable As Byte = &H1

    'Alarm masks
    Public Const alrmEnTank As Byte = &H10
    Public Const alrmEnSig As Byte = &H8
    Public Const alrmEnVer As Byte = &H4
    Public Const alrmEnPump As Byte = &H2
    Public Const alrmEnBatt As Byte = &H1

    'Variables that hold master values from RAM:
    Private Strokes As Integer                  'Number of pump strokes over life
    Private TotalOdorant As Double             'Total odorant volume (per pump)
    Private TimeToStroke As Integer            'Time to next stroke (.01 sec)
    Private StrokeRate As Integer              'Ave # of pump strokes per hour
    Private FlowPct As Single                   'Current flow in % of T
    Private TankPct As Single                   'Percent of Tank remaining
    Private VerometerPct As Single              'Current Verom reading
    Private Battery As Single                   'Current Battery voltage
    Private PumpDispCalc As Single              'Current pump displacement, calculated based on daily strokes average
    Private ExpTankPress As Single              'Expansion tank pressure (psi or inHg)
    Private ExpTankPressZ As Integer            'Expansion tank zero pressure (from dip switches)
    Private FillValvePress As Single            'Fill Valve pressure (psi or inHg)
    Private FillValvePressZ As Integer          'Fill Valve zero pressure (from dip switches)
    Private DiffPress As Single                 'Diff Fill Valve+Exp Tank pressures (psi or inWC)
    Private SysTime As Date                      'Current time in controller
    Private SysDate As Date                      'Current date in controller
    Private VolToStroke As Integer              'Current pump volume to next stroke
    Private VolTilStroke As Integer             'Last 24 hour average of strokes over calibration threshhold
    Private BkgrndStat As Byte                  'Current background
    Private AlarmStat As Byte                   'verified master alarm status
    ''' <summary>
    ''' The pending fields are Short so that -1 can mean nothing pending. A status is read as a
    ''' Byte, 0 to 255, so it never matches -1.
    ''' </summary>
    Private AlarmStatPending As Short          'master alarm status awaiting verification
    Private SignalStat As Byte                  'Current signal input status
    Private SignalStatPending As Short         'Signal status signal awaiting verification
    Private PumpStat As Byte                    'verified pump status
    Private PumpStatPending As Short           'pump status awaiting verification
    Private VerStat As Byte                     'verified verom status
    Private VerStatPending As Short            'verom status awaiting verification
    Private PressStat As Byte                   'verified press status
    Private PressStatPending As Short          'press alarm awaiting verification
    Private SysStat As Byte                     'Current system status (configuration)
    Private ConfigStat As Byte                  'Current configuration status
    Private InjRateSet As Single                'Current injection rate setpoint
    Private PumpDispSet As Single               'Current pump displacement setpoint
    Private ChemDensitySet As Single            'Current Chemical weight setpoint
    Private MaxGasFloSet As Single              'Current maximum flow of gas
    Private LowFloSet As Single                 'Current low flow
    Private LossFloSet As Single                'Current flow below
    Private MaxStrokeTimeSet As Short           'Current maximum stroke time setpoint
    Private OdorLbPSet As Single                'Current odorant in lbs per pump cartridge
    Private StrokeTimeSet As Single             'Current measured pump input pulse time
    Private LinZSet As Single                   'Current linear 0% level
    Private LinSSet As Single                   'Current Linear span value
    Private PPSAdjSet As Single                   'Current pulse per sec to PPM/PPS 
    Private PPMAdjSet As Single                   'Current pulse per min to PPM/PPS value
    Private SerNum As Integer                   'Alpha numeric serial nummber
    Private TankLoSet As Short                  'Current Tank low level setpoint
    Private TankHiSet As Short                  'Current Tank high level setpoint
    Private VerCalSet As Single                 'Current Verometer % calibration setpoint
    Private ModbusConfigSet As Integer          'Current modbus config word setpoint
    Private ContactDelay As Short               'Current output contact delay setpoint
    Private CallOutDelay As Short               'Current phone call out delay setpoint
    Private ExpTankLoSet As Single              'Current low expansion tank pressure setpoint 
    Private ExpTankHiSet As Single              'Current high expantion tank pressure setpoint
    Private DiffPressLoSet As Single            'Current low fill valve pressure setpoint 
    Private DiffPressHiSet As Single            'Current high expantion tank pressure setpoint

    Private AlarmMask As Byte                   'Current alarm mask setpoint (also holds dial string enable flags)
    Private DialString1 As String               'Current Dial string #1
    Private DialString2 As String               'Current Dial string #2

    'Extracts all the information from the data strings sent by the D484 module in the card file.
    Public Sub FullUpdate(ByRef Data As String)

        BkgrndStat = ExtractBkgrndStat(Data)
        Dim x As Byte

        'Filter alarms, want to make sure stat is stable between updates for 2 things:
        '   1, Master stat is stable for 2 updates
        '   2, all sub-alarms are seen to be active in 2 subsequent updates
        x = ExtractAlarmStat(Data)
        ' A status change is accepted only when the same new value arrives in two successive
        ' updates. Example: verified 0, then 4 arrives, so pending becomes 4 and 0 is still
        ' reported. If the next update is 4 again, 4 becomes verified. If it is 8 instead, 8
        ' replaces the pending value and nothing is accepted yet. A value equal to the verified
        ' one cancels any pending change. The four blocks below follow the same rule.
        If x = AlarmStat Then
            AlarmStatPending = -1                   'If new = master, there is no discrepancy, the alarms are stable.
        ElseIf x = AlarmStatPending Then            'Detection of pending status. If they match: A) accept, B) reset to stable.
            AlarmStatPending = -1
            AlarmStat = x
        Else
            ' The verified byte starts at 0, so at startup a nonzero status is also reported only
            ' after it has been read twice in a row.
            AlarmStatPending = x                    'Status has changed: A) N+1, record it, and wait until next update (N+2) to verify.
        End If

        'Filter signal errors, see above comments
        x = ExtractSignalStat(Data)
        If x = SignalStat Then
            SignalStatPending = -1                  'No discrepancy
        ElseIf x = SignalStatPending Then           'Pending alarm is verified.
            SignalStatPending = -1
            SignalStat = x
        Else
            SignalStatPending = x
        End If

        'Filter Pump errors, see above comments
        x = ExtractPumpStat(Data)
        If x = PumpStat Then
            PumpStatPending = -1                    'No discrepancy
        ElseIf x = PumpStatPending Then             'Pending alarm is verified.
            PumpStatPending = -1
            PumpStat = x
        Else
            PumpStatPending = x
        End If

        'Filter Verom errors, see above comments
        x = ExtractVerStat(Data)
        If x = VerStat Then
            VerStatPending = -1                     'No discrepancy
        ElseIf x = VerStatPending Then              'Pending alarm is verified.
            VerStatPending = -1
            VerStat = x
        Else
            VerStatPending = x
        End If

        'Filter Press errors, see above comments
        x = ExtractPressStat(Data)
        If x = PressStat Then
            PressStatPending = -1                   'No discrepancy
        ElseIf x = PressStatPending Then            'Pending alarm is verified.
            PressStatPending = -1
            PressStat = x
        Else
            PressStatPending = x
        End If

        SysStat = ExtractSysStat(Data)

        ConfigStat = ExtractConfigStat(Data)

        'These parameters may have the potential to change due to keypad entries
        UnitType = ExtractStatusUnitType(Data)
        UnitMode = ExtractStatusUnitMode(Data)
        InjRateSet = ExtractInjRateSet(Data, UnitMode)
        PumpDispSet = ExtractPumpDispSet(Data, UnitType)
        ChemDensitySet = ExtractChemDensitySet(Data, UnitMode)
        MaxGasFloSet = ExtractMaxGasFlowSet(Data, UnitType, UnitMode)
        LowFloSet = ExtractLowFlowSet(Data)
        LossFloSet = ExtractLossFlowSet(Data)
        MaxStrokeTimeSet = ExtractMaxStrokeSet(Data)
        OdorLbPSet = ExtractOdorLbPSet(Data, UnitType)
        StrokeTimeSet = ExtractStrokeTimeSet(Data)
        LinZSet = ExtractLinZSet(Data)
        LinSSet = ExtractLinSSet(Data)
        PPSAdjSet = ExtractPPSAdjSet(Data)
        PPMAdjSet = ExtractPPMAdjSet(Data)
        SerNum = ExtractSerialNumber(Data)
        TankLoSet = ExtractTankLowSet(Data)
        ExpTankPressZ = ExtractExpTankPressZ(Data)
        FillValvePressZ = ExtractFillValvePressZ(Data)
        VerCalSet = ExtractVerCalSet(Data, UnitType)
        ModbusConfigSet = ExtractModbusConfigSet(Data)
        ContactDelay = ExtractContactDelaySet(Data)
        CallOutDelay = ExtractCallOutDelaySet(Data)
        TankHiSet = ExtractTankHiSet(Data)
        ExpTankHiSet = ExtractExpTankHiSet(Data, UnitMode)
        ExpTankLoSet = ExtractExpTankLoSet(Data, UnitMode)
        DiffPressHiSet = ExtractDiffPressHiSet(Data, UnitMode)
        DiffPressLoSet = ExtractDiffPressLoSet(Data, UnitMode)

        'These parameters are the "master" values. No setpoint is available/required for these. They are set by the control module. 
        Strokes = ExtractStrokesSignalled(Data)
        TotalOdorant = ExtractTotalOdorant(Data, UnitType)
        TimeToStroke = ExtractTimeToStroke(Data)
        StrokeRate = ExtractStrokeRate(Data)
        FlowPct = ExtractFlowPct(Data)
        TankPct = ExtractTankPct(Data)
        VerometerPct = ExtractVerPct(Data)
        Battery = ExtractBattery(Data)
        ExpTankPress = ExtractExpTankPress(Data, UnitMode)
        FillValvePress = ExtractFillValvePress(Data, UnitMode)
        DiffPress = ExtractDiffPress(Data, UnitMode)
        PumpDispCalc = ExtractPumpDispCalc(Data, UnitType)
        SysDate = ExtractSysDate(Data)
        SysTime = ExtractSysTime(Data)
        AlarmMask = ExtractAlarmMask(Data)
        DialString1 = ExtractDialString1(Data)
        DialString2 = ExtractDialString2(Data)
        VolToStroke = ExtractVolToStroke(Data)
        VolTilStroke = ExtractVolTilStroke(Data)

    End Sub

    ''' <summary>
    ''' Every Extract function shares this pattern. Past the end of Data, Mid returns a short or
    ''' empty string, Asc then raises an error, and the trap returns 0. Functions that go through
    ''' ConvStr2Long get 0 from its length check instead.
    ''' </summary>
    Public Function ExtractBkgrndStat(ByRef Data As String) As Byte

        On Error Resume Next
        Err.Clear()

        ExtractBkgrndStat = Asc(Mid(Data, 1, 1))

        If Err.Number Then  'Unable to update background status indicator, back off
            Err.Clear()
            ExtractBkgrndStat = CByte(0)
        End If

    End Function

    'Verified return of Alarm Status from data file
    'If there is a status entry in the file with a mismatch of verification 
    'return the pending value as the reported value
    Public Function ExtractAlarmStat(ByRef Data As String) As Byte

        On Error Resume Next
        Err.Clear()

        ExtractAlarmStat = Asc(Mid(Data, 2, 1))

        If Err.Number Then  'Unable to update alarm status indicator, back off
            Err.Clear()
            ExtractAlarmStat = CByte(0)
        End If

    End Function

    Public Function ExtractSignalStat(ByRef Data As String) As Byte

        On Error Resume Next
        Err.Clear()

        ExtractSignalStat = Asc(Mid(Data, 3, 1))

        If Err.Number Then  'Unable to update signal status byte, back off
            Err.Clear()
            ExtractSignalStat = CByte(0)
        End If

    End Function

    'Verified return of Pump Status from data file
    Public Function ExtractPumpStat(ByRef Data As String) As Byte

        On Error Resume Next
        Err.Clear()

        ExtractPumpStat = Asc(Mid(Data, 4, 1))

        If Err.Number Then  'Unable to update alarm status indicator, back off
            Err.Clear()
            ExtractPumpStat = CByte(0)
        End If

    End Function

    'Verified return of Verometer Status from data file
    Public Function ExtractVerStat(ByRef Data As String) As Byte

        On Error Resume Next
        Err.Clear()

        ExtractVerStat = Asc(Mid(Data, 5, 1))

        If Err.Number Then  'Unable to update alarm status indicator, back off
            Err.Clear()
            ExtractVerStat = CByte(0)
        End If

    End Function

    Public Function ExtractPressStat(ByRef Data As String) As Byte

        On Error Resume Next
        Err.Clear()

        ExtractPressStat = Asc(Mid(Data, 6, 1))

        If Err.Number Then  'Unable to update alarm status indicator, back off
            Err.Clear()
            ExtractPressStat = CByte(0)
        End If

    End Function

    Public Function ExtractVerPct(ByRef Data As String) As Single

        ' Tenths of a percent: raw 725 gives 72.5.
        On Error Resume Next
        Err.Clear()

        ExtractVerPct = CSng(ConvStr2Long(Mid(Data, 81, 2))) * 0.1

        If Err.Number Then  'Unable to update verometer status, back off
            Err.Clear()
            ExtractVerPct = CSng(0)
        End If

    End Function

    Public Function ExtractBattery(ByRef Data As String) As Single

        ' Tenths of a volt: raw 128 gives 12.8.
        On Error Resume Next
        Err.Clear()

        'Battery voltage recored in the file/card is 10 times the actual reading. (i.e. volts displayed x 10)
        ExtractBattery = CSng(ConvStr2Long(Mid(Data, 83, 2))) * 0.1

        If Err.Number Then  'Unable to update battery status, back off
            Err.Clear()
            ExtractBattery = CSng(0)
        End If

    End Function

    Public Function ExtractPumpDispCalc(ByRef Data As String, ByRef UType As Short) As Single

        On Error Resume Next
        Err.Clear()

        'Pump displacement is recognized as a ly/sec or lb/sec.
        'Files have pump displacement entry (1000 x ly/sec) or (100 x lb/sec)
        Dim tmp As Integer

        tmp = ConvStr2Long(Mid(Data, 93, 2))

        If Err.Number Then  'Unable to update pump displacement, back off
            Err.Clear()
            ExtractPumpDispCalc = CSng(0)
            Exit Function
        End If

        ' Raw 150 gives 0.0015 on UnitType6300, 0.015 on UnitType7300 and 0.15 on UnitType8300.
        ' Other types give 0.
        Select Case UType
            Case UnitType6300
                ExtractPumpDispCalc = CSng(0.00001)
            Case UnitType7300
                ExtractPumpDispCalc = CSng(0.0001)
            Case UnitType8300
                ExtractPumpDispCalc = CSng(0.001)
            Case Else
                ExtractPumpDispCalc = CSng(0)
        End Select

        ExtractPumpDispCalc = ExtractPumpDispCalc * tmp

    End Function

    Public Function ExtractFlowPct(ByRef Data As String) As Single

        ' Tenths of a percent: raw 1000 gives 100.0.
        On Error Resume Next
        Err.Clear()

        '% Flow is recored in the file/card as 10 times the displayed value.
        ExtractFlowPct = CSng(ConvStr2Long(Mid(Data, 77, 2))) * 0.1

        If Err.Number Then  'Unable to update % flow, back off
            Err.Clear()
            ExtractFlowPct = CSng(0)
        End If

    End Function

    Public Function ExtractTankPct(ByRef Data As String) As Single

        ' No scaling: raw 65 gives 65.
        On Error Resume Next
        Err.Clear()

        'Tank % level is stored in file/card as displayed value.
        ExtractTankPct = ConvStr2Long(Mid(Data, 79, 2))

        If Err.Number Then  'Unable to update tank % level, back off
            Err.Clear()
            ExtractTankPct = CSng(0)
        End If

    End Function

    Public Function ExtractSysStat(ByRef Data As String) As Byte

        On Error Resume Next
        Err.Clear()

        ExtractSysStat = Asc(Mid(Data, 7, 1))

        If Err.Number Then  'Unable to update system status, back off
            Err.Clear()
            ExtractSysStat = CByte(0)
        End If

    End Function

    Public Function ExtractConfigStat(ByRef Data As String) As Byte

        On Error Resume Next
        Err.Clear()

        ExtractConfigStat = Asc(Mid(Data, 8, 1))

        If Err.Number Then  'Unable to update configration status, back off
            Err.Clear()
            ExtractConfigStat = CByte(0)
        End If

    End Function

    Public Function ExtractInjRateSet(ByRef Data As String, ByRef UMode As Short) As Single

        On Error Resume Next
        Err.Clear()

        'Injection rate setpoint entry in file/card is 100 times the displayed value.
        Dim tmp As Integer
        ' File types 10, 11 and 12 use the D400 layout: two bytes, low byte first, at different
        ' positions. The D484 layout is two bytes, high byte first, read through ConvStr2Long. The
        ' same test recurs in the other setpoint functions.
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            tmp = Asc(Mid(Data, 15, 1)) + 256 * Asc(Mid(Data, 16, 1))
        Else                                                    'D484
            tmp = ConvStr2Long(Mid(Data, 9, 2))                 'InjRate coming from the D400 card file, but the col names are different than the D400 display.
        End If

        If Err.Number Then  'Unable to update injection rate, back off
            Err.Clear()
            ExtractInjRateSet = CSng(0)
            Exit Function
        End If

        'Shift Decimal place 2 from setpoint in lb/hr or ly/hr
        '           Calculate mass pump displacement percent (displayed as flow)
        Select Case UMode
            Case UnitModeGE, UnitModeLE
                ExtractInjRateSet = 0.01
            Case UnitModeLM, UnitModeGM
                ExtractInjRateSet = 0.1
            Case Else
                ExtractInjRateSet = CSng(0)
        End Select

        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ' D400 records always use 0.01, whatever the unit mode. Example: D400 bytes 44 and 1
            ' give 300, shown as 3.00. A D484 raw value of 1234 gives 12.34 in GE or LE and 123.4
            ' in GM or LM.
            ExtractInjRateSet = 0.01
        End If

        ExtractInjRateSet = ExtractInjRateSet * tmp

    End Function

    Public Function ExtractPumpDispSet(ByRef Data As String, ByRef UType As Short) As Single

        On Error Resume Next
        Err.Clear()

        'Pump displacement recognized as a ly/sec or lb/sec. Entries are 1000 x ly/sec or 100 x lb/sec
        Dim tmp As Integer
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            tmp = Asc(Mid(Data, 21, 1)) + 256 * Asc(Mid(Data, 22, 1))
        Else                                                    'D484
            tmp = ConvStr2Long(Mid(Data, 11, 2))
        End If


        If Err.Number Then  'Unable to update pump displacement, back off
            Err.Clear()
            ExtractPumpDispSet = CSng(0)
            Exit Function
        End If

        Select Case UType
            Case UnitType6300, UnitType6200
                ExtractPumpDispSet = 0.0001
            Case UnitType7300, UnitType7200, UnitType6400
                ExtractPumpDispSet = 0.001
            Case UnitType8300, UnitType8200, UnitType7400
                ExtractPumpDispSet = 0.01
            Case Else
                ExtractPumpDispSet = CSng(0)
        End Select

        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ' D400 records always use 0.001. For D484, raw 250 gives 0.025 on UnitType6300, 0.25
            ' on UnitType7300 and 2.5 on UnitType8300. Types outside the three groups give 0.
            ExtractPumpDispSet = 0.001
        End If

        ExtractPumpDispSet = ExtractPumpDispSet * tmp

    End Function

    Public Function ExtractChemDensitySet(ByRef Data As String, ByRef UMode As Short) As Single

        On Error Resume Next
        Err.Clear()

        'Density of chemical recorded in file/card in mass or volume * 100
        Dim tmp As Integer
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            tmp = Asc(Mid(Data, 17, 1)) + 256 * Asc(Mid(Data, 18, 1))
        Else                                                    'D484
            tmp = ConvStr2Long(Mid(Data, 13, 2))
        End If

        If Err.Number Then  'Unable to update chemical density, back off
            Err.Clear()
            ExtractChemDensitySet = CSng(0)
            Exit Function
        End If

        'Modify Decimal place to 2 places to the left of displayed number (and pump calibration percent)
        Select Case UMode
            Case UnitModeGE, UnitModeLE
                ExtractChemDensitySet = 0.01
            Case UnitModeLM, UnitModeGM
                ExtractChemDensitySet = 0.001
            Case Else
                ExtractChemDensitySet = CSng(0)
        End Select


        ' Unlike the injection rate, D400 records keep the unit-mode scale here. Example: raw 85
        ' gives 0.85 in GE or LE and 0.085 in GM or LM.
        ExtractChemDensitySet = ExtractChemDensitySet * tmp

    End Function

    'Exctract the manual mode setpoint (% of cal for lin T/L input, % of pump stroke for time based operation)
    'Note: No distinct declaration of the manual setpoint occurs in the file, this setpoint must be derived from the flow (EU) setting.
    Public Function ExtractManualModeSetpoint(ByRef Data As String) As Single

        ' FullUpdate does not call this. It reads positions 27 and 28 low byte first for every
        ' file type. In D484 records those same two positions hold the value that ExtractPPSAdjSet
        ' reads high byte first. The factor of 1.0 leaves the count unchanged, so bytes 100 and 0
        ' give 100.
        On Error Resume Next
        Err.Clear()

        'Same file byte used for displayed max gas flow in English Mass units or percent flow in time based or linear input.

        Dim tmp As Integer = Asc(Mid(Data, 27, 1)) + 256 * Asc(Mid(Data, 28, 1))


        If Err.Number Then  'Unable to update manual mode setpoint, back off
            Err.Clear()
            ExtractManualModeSetpoint = CSng(0)
            Exit Function
        End If

        ExtractManualModeSetpoint = 1.0
        ExtractManualModeSetpoint = ExtractManualModeSetpoint * tmp

    End Function

    Public Function ExtractMaxGasFlowSet(ByRef Data As String, ByRef UType As Short, ByRef UMode As Short) As Single

        On Error Resume Next
        Err.Clear()

        Dim tmp As Integer
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            tmp = Asc(Mid(Data, 19, 1)) + 256 * Asc(Mid(Data, 20, 1))
        Else                                                    'D484
            tmp = ConvStr2Long(Mid(Data, 15, 2))
        End If

        If Err.Number Then  'Unable to update max flow, back off
            Err.Clear()
            ExtractMaxGasFlowSet = CSng(0)
            Exit Function
        End If

        'Max flow is recorded in file/card in CFM or DCFM
        Select Case UMode
            Case UnitModeGE
                ' The 6300, 6200 and 6400 types use a scale ten times smaller in every mode.
                ' Example: raw 5000 in GE gives 0.5 for UnitType6300 and 5.0 for UnitType7300. In
                ' GM the same raw value gives 500 and 5000.
                If UType = UnitType6300 Or UType = UnitType6200 Or UType = UnitType6400 Then
                    ExtractMaxGasFlowSet = CSng(0.0001)
                Else
                    ExtractMaxGasFlowSet = CSng(0.001)
                End If
            Case UnitModeLE
                If UType = UnitType6300 Or UType = UnitType6200 Or UType = UnitType6400 Then
                    ExtractMaxGasFlowSet = CSng(0.001)
                Else
                    ExtractMaxGasFlowSet = CSng(0.01)
                End If
            Case UnitModeGM, UnitModeLM
                If UType = UnitType6300 Or UType = UnitType6200 Or UType = UnitType6400 Then
                    ExtractMaxGasFlowSet = CSng(0.1)
                Else
                    ExtractMaxGasFlowSet = CSng(1)
                End If
            Case Else
                ExtractMaxGasFlowSet = CSng(0)
        End Select

        ExtractMaxGasFlowSet = ExtractMaxGasFlowSet * tmp

    End Function

    Public Function ExtractLowFlowSet(ByRef Data As String) As Single

        On Error Resume Next
        Err.Clear()

        'Low flow is in displayed %. Stored in file/card in percent x 10
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ExtractLowFlowSet = Asc(Mid(Data, 24, 1))
        Else                                                    'D484
            ' D484 stores tenths, so raw 50 gives 5.0. The D400 branch uses its one byte as
            ' stored.
            ExtractLowFlowSet = CSng(ConvStr2Long(Mid(Data, 17, 2))) * 0.1
        End If

        If Err.Number Then  'Unable to update Low flow, back off
            Err.Clear()
            ExtractLowFlowSet = CSng(0)
        End If

    End Function

    Public Function ExtractLossFlowSet(ByRef Data As String) As Single

        On Error Resume Next
        Err.Clear()

        'Flow loss detection recorded in file/card in percent x 10
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ExtractLossFlowSet = Asc(Mid(Data, 26, 1))
        Else                                                    'D484
            ExtractLossFlowSet = CSng(ConvStr2Long(Mid(Data, 19, 2))) * 0.1
        End If

        If Err.Number Then  'Unable to update Loss Flow, back off
            Err.Clear()
            ExtractLossFlowSet = CSng(0)
        End If

    End Function

    Public Function ExtractMaxStrokeSet(ByRef Data As String) As Short

        On Error Resume Next
        Err.Clear()

        ' Raw values above 32767 do not fit a Short, so the conversion fails and the result is 0.
        ' The same holds for the other two-byte Short setpoints: tank limits, contact delay and
        ' call out delay.
        ExtractMaxStrokeSet = CShort(ConvStr2Long(Mid(Data, 21, 2)))

        If Err.Number Then  'Unable to update Max Stroke Time, back off
            Err.Clear()
            ExtractMaxStrokeSet = CShort(0)
        End If

    End Function

    Public Function ExtractOdorLbPSet(ByRef Data As String, ByRef UType As Short) As Single

        On Error Resume Next
        Err.Clear()

        'Odorant lbs per cartridge recorded in file/card
        Dim tmp As Integer
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ' The D400 branch parses the one character at position 30 as decimal text, not as its
            ' character code. "7" gives 7, while a non-digit raises an error and the result is 0.
            tmp = CInt(Mid(Data, 30, 1))
        Else                                                    'D484
            tmp = ConvStr2Long(Mid(Data, 23, 2))
        End If

        If Err.Number Then  'Unable to update Odorant Lb/Pump, back off
            Err.Clear()
            ExtractOdorLbPSet = CSng(0)
            Exit Function
        End If

        ' The literal cases are UnitType values: 1 is UnitType6300, 2 is UnitType7300, 3 is
        ' UnitType8300, and so on up to 11 for UnitType9400. Example: raw 250 with type 3 gives
        ' 2.50. Type 0 gives 0.
        Select Case UType
            Case 3, 4, 7, 10, 11
                ExtractOdorLbPSet = 0.01
            Case 2, 5, 6, 9
                ExtractOdorLbPSet = 0.001
            Case 1, 8
                ExtractOdorLbPSet = 0.0001
            Case Else
                ExtractOdorLbPSet = CSng(0)
        End Select

        ExtractOdorLbPSet = ExtractOdorLbPSet * tmp

    End Function

    Public Function ExtractStrokeTimeSet(ByRef Data As String) As Single

        On Error Resume Next
        Err.Clear()

        'Stroke time recorded in file/card in sec x 100
        ExtractStrokeTimeSet = CSng(ConvStr2Long(Mid(Data, 25, 2))) * 0.01

        If Err.Number Then  'Unable to update stroke time, back off
            Err.Clear()
            ExtractStrokeTimeSet = CSng(0)
        End If

    End Function

    Public Function ExtractLinZSet(ByRef Data As String, Optional ByRef N200Flag As Object = Nothing) As Single

        ' Any argument other than Nothing, even False, selects the second factor; FullUpdate
        ' passes none. Example: a D484 raw value of 1000 gives 1.66, or about 8.105 with the flag.
        On Error Resume Next
        Err.Clear()

        'Linear 0% level is stored in file/card in uV x 100
        If IsNothing(N200Flag) Then
            If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
                ExtractLinZSet = CSng(Asc(Mid(Data, 89, 1)) + 256 * Asc(Mid(Data, 90, 1))) * CSng(0.00161082)
            Else                                                    'D484
                ExtractLinZSet = CSng(ConvStr2Long(Mid(Data, 47, 2))) * 0.00166
            End If
        Else
            If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
                ExtractLinZSet = CSng(Asc(Mid(Data, 89, 1)) + 256 * Asc(Mid(Data, 90, 1))) * CSng(0.008105468749999999)     'Conversion from the ADC (binary counts) to volts.
            Else                                                    'D484
                ExtractLinZSet = CSng(ConvStr2Long(Mid(Data, 47, 2))) * CSng(0.008105468749999999)
            End If
        End If

        If Err.Number Then  'Unable to update linear zero, back off
            Err.Clear()
            ExtractLinZSet = CSng(0)
        End If

    End Function

    Public Function ExtractLinSSet(ByRef Data As String, Optional ByRef N200Flag As Object = Nothing) As Single

        ' Uses the same flag rule as ExtractLinZSet. D400 reads positions 93 and 94 low byte
        ' first; D484 reads positions 49 and 50 high byte first.
        On Error Resume Next
        Err.Clear()

        'Linear span (FS click value) stored in card/files in uV x 100
        If IsNothing(N200Flag) Then
            If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
                ExtractLinSSet = CSng(Asc(Mid(Data, 93, 1)) + 256 * Asc(Mid(Data, 94, 1))) * 0.00161082
            Else                                                    'D484
                ExtractLinSSet = CSng(ConvStr2Long(Mid(Data, 49, 2))) * CSng(0.00166)
            End If
        Else
            If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
                ExtractLinSSet = CSng(Asc(Mid(Data, 93, 1)) + 256 * Asc(Mid(Data, 94, 1))) * 0.008105468749999999
            Else                                                    'D484
                ExtractLinSSet = CSng(ConvStr2Long(Mid(Data, 49, 2))) * 0.008105468749999999
            End If
        End If

        If Err.Number Then  'Unable to update linear span, back off
            Err.Clear()
            ExtractLinSSet = CSng(0)
        End If

    End Function

    Public Function ExtractPPSAdjSet(ByRef Data As String) As Single

        On Error Resume Next
        Err.Clear()

        'PPS adjust to PPM/PPS (or FS click) value stored in file/card as displayed value
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ExtractPPSAdjSet = Asc(Mid(Data, 105, 1)) + 256 * Asc(Mid(Data, 106, 1))
        Else                                                    'D484
            ExtractPPSAdjSet = ConvStr2Long(Mid(Data, 27, 2))
        End If

        If Err.Number Then  'Unable to update pulse input constant, back off
            Err.Clear()
            ExtractPPSAdjSet = CSng(0)
        End If

    End Function

    Public Function ExtractPPMAdjSet(ByRef Data As String) As Single

        On Error Resume Next
        Err.Clear()

        'PPM adjust to PPM/PPS (or FS click) value stored in file/card as displayed value
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ExtractPPMAdjSet = Asc(Mid(Data, 103, 1)) + 256 * Asc(Mid(Data, 104, 1))
        Else                                                    'D484
            ExtractPPMAdjSet = ConvStr2Long(Mid(Data, 29, 2))
        End If

        If Err.Number Then  'Unable to update pulse input constant, back off
            Err.Clear()
            ExtractPPMAdjSet = CSng(0)
        End If

    End Function

    Public Function ExtractOdorantZeroSet(ByRef Data As String) As Single

        ' The value is read low byte first. Position 97 is the low byte, and position 98, supplied
        ' by ramAlarmMask, is the high byte. Example: bytes 200 and 1 give 456 * 0.00161082, about
        ' 0.7345.
        On Error Resume Next
        Err.Clear()

        'Zero Odorant Tank Pressure stored in file/card in uV x 100
        ExtractOdorantZeroSet = CSng(Asc(Mid(Data, 97, 1)) + 256 * Asc(Mid(Data, ramAlarmMask, 1))) * 0.00161082

        If Err.Number Then  'Unable to update odorant pressure zero, back off
            Err.Clear()
            ExtractOdorantZeroSet = CSng(0)
        End If

    End Function

    Public Function ExtractBulkZeroSet(ByRef Data As String) As Single

        On Error Resume Next
        Err.Clear()

        'Zero Bulk tank pressure recorded in file/card in uV x 100
        ExtractBulkZeroSet = CSng(Asc(Mid(Data, 109, 1)) + 256 * Asc(Mid(Data, 110, 1))) * 0.001668

        If Err.Number Then  'Unable to update bulk pressure zero, back off
            Err.Clear()
            ExtractBulkZeroSet = CSng(0)
        End If

    End Function

    Public Function ExtractBulkSpanSet(ByRef Data As String) As Single

        On Error Resume Next
        Err.Clear()

        'Span Bulk tank pressure recorded in file/card
        ExtractBulkSpanSet = CSng(Asc(Mid(Data, 113, 1)) + 256 * Asc(Mid(Data, 114, 1))) * 0.001668

        If Err.Number Then  'Unable to update odorant pressure span, back off
            Err.Clear()
            ExtractBulkSpanSet = CSng(0)
        End If

    End Function

    Public Function ExtractAlarmOutputDelaySet(ByRef Data As String) As Single

        On Error Resume Next
        Err.Clear()

        'Output Contact Delay recorded in file/card in number of seconds as displayed
        ExtractAlarmOutputDelaySet = Asc(Mid(Data, 44, 1))

        If Err.Number Then  'Unable to update alarm output delay, back off
            Err.Clear()
            ExtractAlarmOutputDelaySet = CSng(0)
        End If

    End Function

    Public Function ExtractSerialNumber(ByRef Data As String) As Integer

        On Error Resume Next
        Err.Clear()

        'Serial Number recorded in the file.
        ExtractSerialNumber = ConvStr2Long(Mid(Data, 31, 2))

        If Err.Number Then  'Unable to update SerNum value, back off and return Nothing
            Err.Clear()
            ExtractSerialNumber = CInt(0)
        End If

    End Function

    Public Function ExtractTankLowSet(ByRef Data As String) As Short

        On Error Resume Next
        Err.Clear()

        'Tank Low setpoint, recorded as % value in file/card
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ExtractTankLowSet = CShort(Asc(Mid(Data, 32, 1)))
        Else                                                    'D484
            ExtractTankLowSet = CShort(ConvStr2Long(Mid(Data, 35, 2)))
        End If

        If Err.Number Then  'Unable to update tank low setpoint, back off
            Err.Clear()
            ExtractTankLowSet = CShort(0)
        End If

    End Function

    Public Function ExtractExpTankPressZ(ByRef Data As String) As Integer

        On Error Resume Next
        Err.Clear()

        'Exp Tank Zero from dip switches
        ExtractExpTankPressZ = ConvStr2Long(Mid(Data, 51, 2))

        If Err.Number Then  'Unable to update Exp Tank Pressure Zere, back off and return Nothing
            Err.Clear()
            ExtractExpTankPressZ = CInt(0)
        End If

    End Function

    'Exp Tank Pressure Conversion from volts/rev/min to psi/ht2o
    Public Function ExtractExpTankPress(ByRef Data As String, ByRef UMode As Short) As Single

        On Error Resume Next
        Err.Clear()

        'Exp Tank Pressure reading
        ExtractExpTankPress = CSng(ConvStr2Long(Mid(Data, 87, 2))) * 0.1

        If Err.Number Then  'Unable to update Exp Tank Pressure, back off and return Nothing
            Err.Clear()
            ExtractExpTankPress = CSng(0)
        End If

        'convert from psi to inHg
        If UMode = UnitModeLE Or UMode = UnitModeLM Then
            ' Raw 153 gives 15.3, or 0.153 in LE or LM modes. After a read error the 0 passes
            ' through this line unchanged.
            ExtractExpTankPress = 0.01 * ExtractExpTankPress
        End If

    End Function

    Public Function ExtractFillValvePressZ(ByRef Data As String) As Integer

        On Error Resume Next
        Err.Clear()

        'Fill Valve Zero from dip switches
        ExtractFillValvePressZ = ConvStr2Long(Mid(Data, 53, 2))

        If Err.Number Then  'Unable to update Fill Valve Pressure Zero, back off and return Nothing
            Err.Clear()
            ExtractFillValvePressZ = CInt(0)
        End If

    End Function

    'Fill Valve Pressure Conversion from volts/rev/min to psi/ht2o
    Public Function ExtractFillValvePress(ByRef Data As String, ByRef UMode As Short) As Single

        On Error Resume Next
        Err.Clear()

        'Fill Valve Pressure reading
        ExtractFillValvePress = CSng(ConvStr2Long(Mid(Data, 89, 2))) * 0.1

        If Err.Number Then  'Unable to update Fill Valve Pressure, back off and return Nothing
            Err.Clear()
            ExtractFillValvePress = CSng(0)
        End If

        'convert from psi to InHg
        If UMode = UnitModeLE Or UMode = UnitModeLM Then
            ExtractFillValvePress = 0.01 * ExtractFillValvePress
        End If

    End Function

    'Differential pressures are recorded as signed two byte into unsigned two byte and stored in file/card 
    '   by placing incoming data directly into file without conversion. Conversion on retrieval from file/card.

    Public Function ExtractDiffPress(ByRef Data As String, ByRef UMode As Short) As Single

        On Error Resume Next
        Err.Clear()

        'Diff Press reading
        ExtractDiffPress = ConvStr2Long(Mid(Data, 91, 2))

        If Err.Number Then  'Unable to update Diff Fill Valve Pressure, back off and return Nothing
            Err.Clear()
            ExtractDiffPress = CSng(0)
            Exit Function
        End If

        'Reform as a negative value
        If ExtractDiffPress > 32767 Then
            ExtractDiffPress = -(65536 - ExtractDiffPress)
        End If

        'in volts to a reading in inWC x 10
        ExtractDiffPress = (0.1 * ExtractDiffPress)

        'convert from psi to InHg
        If UMode = UnitModeLE Or UMode = UnitModeLM Then
            ' After the 0.1 step, LE and LM modes apply a further factor of 0.01. Raw 250 becomes
            ' 25.0, then 0.25.
            ExtractDiffPress = (0.01 * ExtractDiffPress)
        End If

    End Function


    Public Function ExtractVerCalSet(ByRef Data As String, ByRef UType As Short) As Single

        On Error Resume Next
        Err.Clear()

        'Verometer CalValue
        'Pump Cal (%) value stored in card/files in %
        Dim tmp As Integer

        tmp = ConvStr2Long(Mid(Data, 33, 2))

        If Err.Number Then  'Unable to update Pump Cal value, back off and return Nothing
            Err.Clear()
            ExtractVerCalSet = CSng(0)
            Exit Function
        End If

        ' The literal cases are UnitType values: 3 is UnitType8300, 2 is UnitType7300, 4 is
        ' UnitType0000 and 1 is UnitType6300. Example: raw 955 with type 2 gives 9.55. All other
        ' types give 0.
        Select Case UType
            Case 3
                ExtractVerCalSet = CSng(0.1)
            Case 2, 4
                ExtractVerCalSet = CSng(0.01)
            Case 1
                ExtractVerCalSet = CSng(0.001)
            Case Else
                ExtractVerCalSet = CSng(0)
        End Select

        ExtractVerCalSet = ExtractVerCalSet * tmp

    End Function

    Public Function ExtractModbusConfigSet(ByRef Data As String) As Integer

        On Error Resume Next
        Err.Clear()

        'Modbus config word recorded in file/card as 4 digit binary
        ExtractModbusConfigSet = ConvStr2Long(Mid(Data, 55, 2))

        If Err.Number Then  'Unable to update Modbus Config setpoint, back off and return Nothing
            Err.Clear()
            ExtractModbusConfigSet = CInt(0)
        End If

    End Function

    Public Function ExtractContactDelaySet(ByRef Data As String) As Short

        On Error Resume Next
        Err.Clear()

        'Contact delay set value is recorded in the file/card in displayed value (sec)
        ExtractContactDelaySet = CShort(ConvStr2Long(Mid(Data, 57, 2)))

        If Err.Number Then  'Unable to update Contact Delay setpoint, back off and return Nothing
            Err.Clear()
            ExtractContactDelaySet = CShort(0)
        End If

    End Function

    Public Function ExtractCallOutDelaySet(ByRef Data As String) As Short

        On Error Resume Next
        Err.Clear()

        'Phone out delay set pont is recorded in the file in card/file in displayed value (sec)
        ExtractCallOutDelaySet = CShort(ConvStr2Long(Mid(Data, 59, 2)))

        If Err.Number Then  'Unable to update Callout Delay setpoint, back off and return Nothing
            Err.Clear()
            ExtractCallOutDelaySet = CShort(0)
        End If

    End Function

    Public Function ExtractTankHiSet(ByRef Data As String) As Short

        On Error Resume Next
        Err.Clear()

        'Tank level setpoint is recorded in the file/card in % setting.
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ExtractTankHiSet = CShort(Asc(Mid(Data, 34, 1)))
        Else                                                    'D484
            ExtractTankHiSet = CShort(ConvStr2Long(Mid(Data, 37, 2)))
        End If

        If Err.Number Then  'Unable to update tank high setpoint, back off
            Err.Clear()
            ExtractTankHiSet = CShort(0)
        End If

    End Function

    Public Function ExtractInjRateHiSet(ByRef Data As String) As Short

        On Error Resume Next
        Err.Clear()

        'InjRate high alarm setpoint is recorded in the file/card in % setting.
        ExtractInjRateHiSet = CShort(Asc(Mid(Data, 42, 1)))

        If Err.Number Then  'Unable to update injection rate high setpoint, back off
            Err.Clear()
            ExtractInjRateHiSet = CShort(0)
        End If

    End Function

    Public Function ExtractInjRateLowSet(ByRef Data As String) As Short

        On Error Resume Next
        Err.Clear()

        'InjRate low alarm setpoint is recorded in the file/card in % setting.
        ExtractInjRateLowSet = CShort(Asc(Mid(Data, 40, 1)))

        If Err.Number Then  'Unable to update injection rate low setpoint, back off
            Err.Clear()
            ExtractInjRateLowSet = CShort(0)
        End If

    End Function

    'Conversion of expantion tank and fill valve pressure.
    Public Function ExtractExpTankHiSet(ByRef Data As String, ByRef UMode As Short) As Single

        On Error Resume Next
        Err.Clear()

        Dim tmp As Double
        ' Modes other than GE, LE, GM and LM leave tmp at 0, so the result is 0. Example: raw 150
        ' gives 15.0 in GE or LE and 0.15 in GM or LM.
        Select Case UMode
            Case UnitModeGE, UnitModeLE
                tmp = 0.1
            Case UnitModeLM, UnitModeGM
                tmp = 0.001
        End Select

        'Exp Tank Pressure (psi/ht2o) is recorded as 10 x the displayed value.
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ExtractExpTankHiSet = CSng(Asc(Mid(Data, 42, 1)) * tmp)
        Else                                                    'D484
            ExtractExpTankHiSet = CSng(ConvStr2Long(Mid(Data, 41, 2)) * tmp)
        End If

        If Err.Number Then  'Unable to update Exp Tank Pressure, back off and return Nothing
            Err.Clear()
            ExtractExpTankHiSet = CSng(0)
        End If

    End Function

    Public Function ExtractExpTankLoSet(ByRef Data As String, ByRef UMode As Short) As Single

        On Error Resume Next
        Err.Clear()

        Dim tmp As Double
        Select Case UMode
            Case UnitModeGE, UnitModeLE
                tmp = 0.1
            Case UnitModeLM, UnitModeGM
                tmp = 0.001
        End Select

        'Exp Tank Pressure (psi/ht2o) is recorded as 10 x the displayed value.
        ExtractExpTankLoSet = CSng(ConvStr2Long(Mid(Data, 39, 2)) * tmp)

        If Err.Number Then  'Unable to update Exp Tank Pressure, back off and return Nothing
            Err.Clear()
            ExtractExpTankLoSet = CSng(0)
        End If

    End Function

    Public Function ExtractDiffPressHiSet(ByRef Data As String, ByRef UMode As Short) As Single

        On Error Resume Next
        Err.Clear()

        Dim tmp As Double
        ' Uses the same mode scaling as ExtractExpTankHiSet.
        Select Case UMode
            Case UnitModeGE, UnitModeLE
                tmp = 0.1
            Case UnitModeLM, UnitModeGM
                tmp = 0.001
        End Select

        'Fill Valve Pressure (psi/ht2o) is recorded as 10 x the displayed value.
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ExtractDiffPressHiSet = CSng(Asc(Mid(Data, 38, 1)))
        Else                                                    'D484
            ExtractDiffPressHiSet = CSng(ConvStr2Long(Mid(Data, 45, 2)) * tmp)
        End If

        If Err.Number Then  'Unable to update Fill Valve Pressure, back off and return Nothing
            Err.Clear()
            ExtractDiffPressHiSet = CSng(0)
        End If

    End Function

    Public Function ExtractDiffPressLoSet(ByRef Data As String, ByRef UMode As Short) As Single

        On Error Resume Next
        Err.Clear()

        Dim tmp As Double
        Select Case UMode
            Case UnitModeGE, UnitModeLE
                tmp = 0.1
            Case UnitModeLM, UnitModeGM
                tmp = 0.001
        End Select

        'Fill Valve Pressure (psi/ht2o) is recorded as 10 x the displayed value.
        If mdlLogs.curFileType = 10 Or mdlLogs.curFileType = 11 Or mdlLogs.curFileType = 12 Then 'D400
            ExtractDiffPressLoSet = CSng(Asc(Mid(Data, 36, 1)))
        Else                                                    'D484
            ExtractDiffPressLoSet = CSng(ConvStr2Long(Mid(Data, 43, 2)) * tmp)
        End If

        If Err.Number Then  'Unable to update Fill Valve Pressure, back off and return Nothing
            Err.Clear()
            ExtractDiffPressLoSet = CSng(0)
        End If

    End Function

    Public Function ExtractStrokesSignalled(ByRef Data As String) As Integer

        On Error Resume Next
        ' Four BCD bytes at positions 61 to 64, so at most 99999999.
        Err.Clear()

        'Total pump strokes signalled have a BCD entry in the file.
        ExtractStrokesSignalled = ConvBcd2Long(Mid(Data, 61, 4))

        If Err.Number Then  'Unable to update total pump strokes, back off
            Err.Clear()
            ExtractStrokesSignalled = CInt(0)
        End If

    End Function

    Public Function ExtractTotalOdorant(ByRef Data As String, ByRef UType As Short) As Double

        On Error Resume Next
        Dim tmp As Double

        'Total odorant delivery has a BCD entry and is dependent on WBA model.
        Select Case UType
            ' The case values are UnitType6300, UnitType7300 and UnitType8300. Example: BCD bytes
            ' &H00 &H12 &H34 &H56 read as 123456, and with type 2 this gives 123.456.
            Case 1
                tmp = 10000
            Case 2
                tmp = 1000
            Case 3
                tmp = 100
            Case Else
                tmp = 0
        End Select

        Err.Clear()

        ExtractTotalOdorant = ConvBcd2Long(Mid(Data, 65, 4)) / tmp  'Shift decimal place

        If Err.Number Then  'Unable to update odorant pump strokes, back off 
            Err.Clear()
            ExtractTotalOdorant = CDbl(0)
        End If

    End Function

    Public Function ExtractTimeToStroke(ByRef Data As String) As Integer

        On Error Resume Next
        ' Four bytes, high byte first, in hundredths of a second, which GetNextStroke scales by
        ' 0.01. Example: 0, 0, 4, 210 gives 1234, shown as 12.34 s. A first byte of 128 or more
        ' overflows Integer; the error is trapped and the result is 0.
        Err.Clear()

        'Time to next stroke is recorded in the file as 4 bytes, MSB first
        ExtractTimeToStroke = Asc(Mid(Data, 69, 1)) * 16777216 + Asc(Mid(Data, 70, 1)) * 65536 + Asc(Mid(Data, 71, 1)) * 256 + Asc(Mid(Data, 72, 1))

        If Err.Number Then  'Unable to update time to next stroke, back off
            Err.Clear()
            ExtractTimeToStroke = CInt(0)
        End If

    End Function

    Public Function ExtractStrokeRate(ByRef Data As String) As Integer

        On Error Resume Next
        ' Same four-byte layout and overflow rule as ExtractTimeToStroke. GetStrokeRate scales by
        ' 0.01, so 450 reads as 4.5.
        Err.Clear()

        'Rate of pump strokes is recorded in the file as 4 bytes, MSB first
        ExtractStrokeRate = Asc(Mid(Data, 73, 1)) * 16777216 + Asc(Mid(Data, 74, 1)) * 65536 + Asc(Mid(Data, 75, 1)) * 256 + Asc(Mid(Data, 76, 1))

        If Err.Number Then  'Unable to update stroke rate, back off
            Err.Clear()
            ExtractStrokeRate = CInt(0)
        End If

    End Function

    Public Function ExtractVolToStroke(ByRef Data As String) As Integer

        On Error Resume Next
        ' Positions 73 and 74 are also the top half of the stroke rate read from positions 73 to
        ' 76. ExtractVolTilStroke reads 75 and 76. The same bytes therefore feed both the stroke
        ' rate and these two volumes.
        Err.Clear()

        'Volume to next stroke
        ExtractVolToStroke = Asc(Mid(Data, 73, 1)) * 256 + Asc(Mid(Data, 74, 1))

        If Err.Number Then  'Unable to update Volume to stroke, back off
            Err.Clear()
            ExtractVolToStroke = CInt(0)
        End If

    End Function

    'Volume considered to produce pump output 24 Hour average
    Public Function ExtractVolTilStroke(ByRef Data As String) As Integer

        On Error Resume Next
        Err.Clear()

        'Volume til start
        ExtractVolTilStroke = Asc(Mid(Data, 75, 1)) * 256 + Asc(Mid(Data, 76, 1))

        If Err.Number Then  'Unable to update Volum til stroke, back off
            Err.Clear()
            ExtractVolTilStroke = CInt(0)
        End If

    End Function

    'Extract the current controller date.
    Public Function ExtractSysDate(ByRef Data As String) As Date

        ' Only the low 5 bits of position 97 form the month. BCD 12 is &H12, which fits in 5 bits,
        ' so a stored &H87 reads as month 7. The text is built as month/day/value. The day comes
        ' from position 96, and the last field is two BCD bytes starting at position 98, the value
        ' of ramAlarmMask. Str puts a space before each non-negative number, and a non-BCD byte
        ' appears as -1. When the check rejects the text, the date from the previous update is
        ' returned unchanged.
        On Error Resume Next
        Err.Clear()

        'Date is recorded as BCD bytes (month only has 5 bits recorded)
        Dim tmpMonth As String = Chr(Asc(Mid(Data, 97, 1)) And &H1F)

        'If the date is corrupt, keep the last valid date.
        If Not MM_N400.DateFix.IsDate_US(Str(ConvBcd2Long(tmpMonth)) & "/" & Str(ConvBcd2Long(Mid(Data, 96, 1))) & "/" & Str(ConvBcd2Long(Mid(Data, ramAlarmMask, 2)))) Then Return SysDate

        'Conversion of bytes from _Data to a modern date.
        Return MM_N400.DateFix.CDate_US(Str(ConvBcd2Long(tmpMonth)) & "/" & Str(ConvBcd2Long(Mid(Data, 96, 1))) & "/" & Str(ConvBcd2Long(Mid(Data, ramAlarmMask, 2))))

    End Function

    'Extract the current controller time
    Public Function ExtractSysTime(ByRef Data As String) As Date

        On Error Resume Next
        Err.Clear()

        'Time is recorded as BCD bytes... hours, minutes, seconds
        Dim tmptime As String = Str(ConvBcd2Long(Mid(Data, 100, 1))) & ":" & Str(ConvBcd2Long(Mid(Data, 101, 1))) & ":" & Str(ConvBcd2Long(Mid(Data, 102, 1)))
        ' Hours, minutes and seconds come from positions 100, 101 and 102, one BCD byte each. If
        ' the text is rejected, the previous time is kept. The accepted text holds only a time, so
        ' DateTime.Parse places it on the current day's date.
        If Not MM_N400.DateFix.IsDate_US(tmptime) Then Return SysTime

        'Conversion of bytes from _Data to a time.
        Return DateTime.Parse(Str(ConvBcd2Long(Mid(Data, 100, 1))) & ":" & Str(ConvBcd2Long(Mid(Data, 101, 1))) & ":" & Str(ConvBcd2Long(Mid(Data, 102, 1))))

    End Function


    'Extract the current Unit Type
    Public Function ExtractStatusUnitType(ByRef Data As String) As Short

        On Error Resume Next
        Err.Clear()

        'System Status byte
        If (Asc(Mid(Data, 7, 1)) And &H2) <> 0 And Err.Number = 0 Then
            ExtractStatusUnitType = UnitType8300
        Else
            If Err.Number <> 0 Then     'Bit not implemented on older circuit boards
                Err.Clear()
                ExtractStatusUnitType = UnitType7300
            Else
                If (Asc(Mid(Data, 7, 1)) And &H1) <> 0 Then
                    ExtractStatusUnitType = UnitType7300
                Else
                    ExtractStatusUnitType = UnitType6300
                End If
            End If
        End If

    End Function

    'Extract the current UnitMode
    Public Function ExtractStatusUnitMode(ByRef Data As String) As Short

        On Error Resume Next
        Err.Clear()

        Dim tmp As Byte
        Dim tmpUnitMode As Short

        ' The raw codes do not map to the constants in order. 0 gives GE (1), 1 gives LE (3), 2
        ' gives GM (2) and 3 gives LM (4). A read error is treated as code 0, so this always
        ' returns one of those four modes.
        tmp = (Asc(Mid(Data, 8, 1)) And &H3)
        If Err.Number Then
            Err.Clear()
            tmp = 0
        End If
        'System Status byte
        Select Case tmp
            Case 0
                tmpUnitMode = UnitModeGE
            Case 1
                tmpUnitMode = UnitModeLE
            Case 2
                tmpUnitMode = UnitModeGM
            Case 3
                tmpUnitMode = UnitModeLM
        End Select

        Return tmpUnitMode

    End Function

    'Exctract the current AlarmMask status from the file
    Public Function ExtractAlarmMask(ByRef Data As String) As Byte

        On Error Resume Next
        Err.Clear()

        'Update bit values into mask flags
        ExtractAlarmMask = CByte(Asc(Mid(Data, 95, 1)))

        If Err.Number Then  'Unable to update AlarmMask
            Err.Clear()
            ExtractAlarmMask = CByte(0)
        End If

    End Function

    'Extract the dialout targets:
    Public Function ExtractDialString1(ByRef Data As String) As String

        ' Returns all 32 characters as stored, including the NUL terminator and anything after it.
        ' Mid does not fail past the end of Data; it returns whatever characters exist, or an
        ' empty string.
        On Error Resume Next
        Err.Clear()

        'Dial out string is stored as ASCII in the file withh NULL char as terminator
        ExtractDialString1 = Mid(Data, 103, 32)

        If Err.Number Then  'Unable to update dial target 1, back off
            Err.Clear()
            ExtractDialString1 = ""
        End If

    End Function

    Public Function ExtractDialString2(ByRef Data As String) As String

        On Error Resume Next
        Err.Clear()

        'Dial Target 2 is also stored as a zero terminated ASCII string.
        ExtractDialString2 = Mid(Data, 135, 32)

        If Err.Number Then  'Unable to update dial target 2, back off
            Err.Clear()
            ExtractDialString2 = ""
        End If

    End Function

    'Return signal Alarms
    Public Function GetSignalAlarms() As Byte

        Return SignalStat

    End Function

    'Return pump Alarms
    Public Function GetPumpAlarms() As Byte

        Return PumpStat

    End Function

    'Return verom Alarms
    Public Function GetVeromAlarms() As Byte

        Return VerStat

    End Function

    'Return press Alarms
    Public Function GetPressAlarms() As Byte

        Return PressStat

    End Function

    'Return overall control state (Running, Stopped, Standby, or Inhibit)
    Public Function GetControllerStatus() As Short

        ' ramAlrmStat (64, &H40) serves here as the standby bit of the background byte. In
        ' standby, if alrmVerFV is also set in the verified alarm byte, the result is ctrlStandby
        ' + ctrlInhibit = 6. So callers can get 0, 1, 2, 4 or 6. Running needs bit 7 set, with
        ' neither standby nor that alarm bit present.
        If (BkgrndStat And ramAlrmStat) Then
            GetControllerStatus = ctrlStandby
            If AlarmStat And alrmVerFV Then
                GetControllerStatus = GetControllerStatus + ctrlInhibit
            End If
        Else
            If AlarmStat And alrmVerFV Then
                GetControllerStatus = ctrlInhibit
            Else
                If BkgrndStat And &H80 Then
                    GetControllerStatus = ctrlRunning
                Else
                    GetControllerStatus = ctrlStopped
                End If
            End If
        End If

    End Function

    'Returns the number of pump strokes
    Public Function GetStrokes() As Integer

        Return Strokes

    End Function

    'Returns the amount of TotalOdorant Dispensed
    Public Function GetTotalOdorant() As Double

        Return TotalOdorant

    End Function

    'Return the time to the next pump stroke
    Public Function GetNextStroke() As Single

        GetNextStroke = 0.01 * TimeToStroke

    End Function

    'Return the average strokes per hour over the last 3 hours
    Public Function GetStrokeRate() As Single

        GetStrokeRate = 0.01 * StrokeRate

    End Function

    'Volume to Next Stroke
    Public Function GetVolToStroke() As Integer

        Return VolToStroke

    End Function

    'Volume until next Stroke 24-hour average
    Public Function GetVolTilStroke() As Integer

        Return VolTilStroke

    End Function

    'Return the current flow
    Public Function GetFlowPct() As Single

        Return FlowPct

    End Function

    'Return the Tank percent
    Public Function GetTankPct() As Single

        Return TankPct

    End Function

    'Return the verometer filling status
    Public Function GetVerometerFilling() As Boolean

        GetVerometerFilling = False

        ' Bit 3 (&H08) of the background byte marks filling.
        If BkgrndStat And &H8 Then
            GetVerometerFilling = True
        End If

    End Function

    'Return the verometer percent
    Public Function GetVerometerPct() As Single

        Return VerometerPct

    End Function

    'Return the battery voltage
    Public Function GetBattery() As Single

        Return Battery

    End Function

    'Return the pump displacement (based on the average strokes)
    Public Function GetPumpDispCalc() As Single

        Return PumpDispCalc

    End Function

    'Return the Expantion Tank Pressure
    Public Function GetExpTnkPress() As Single

        Return ExpTankPress

    End Function


    'Return the Expantion Tank Pressure Zero
    Public Function GetExpTnkPressZ() As Single

        ' The stored count is scaled by 0.00166, so 1000 gives 1.66. GetFillValvePressZ uses the
        ' same factor.
        Return CSng(ExpTankPressZ * 0.00166)

    End Function

    'Return the Fill Valve Pressure
    Public Function GetFillValvePress() As Single

        Return FillValvePress

    End Function

    'Return the Fill Valve Pressure Zero
    Public Function GetFillValvePressZ() As Single

        Return CSng(FillValvePressZ * 0.00166)

    End Function

    'Return Diff Fill Valve Pressure
    Public Function GetDiffPress() As Single

        Return DiffPress

    End Function

    'Return the current background status byte
    Public Function GetBkgrndStat() As Byte

        Return BkgrndStat

    End Function

    'Return the current system status byte
    Public Function GetSysStat() As Byte

        Return SysStat

    End Function

    'Return the current alarm status byte
    Public Function GetAlarmStat() As Byte

        Return AlarmStat

    End Function

    'Return the current verup signal inputs
    Public Function GetSignalStat() As Byte

        Return SignalStat

    End Function

    'Return the current verom status
    Public Function GetVeromStat() As Byte

        Return VerStat

    End Function

    'Return the configuration status
    Public Function GetConfigStat() As Byte

        Return ConfigStat

    End Function

    'Gets valid config type from system status 
    Public Function GetConfig() As Short

        'Determine the selection of type of configuration
        Dim Filter As Byte = SysStat And &H1C                   'Filter for Config bits
        ' Bits 2 to 4 of SysStat decide the mode. With bit 4 clear the mode is timed, whatever
        ' bits 2 and 3 hold. With bit 4 set, all four remaining values (&H10, &H14, &H18 and &H1C)
        ' are handled, so a value is always returned. &H1C means per minute in gas modes and per
        ' minute per volt in liquid modes.
        If (Filter And &H10) = 0 Then
            GetConfig = cfgTime                                 'Timed Mode
        ElseIf Filter = &H1C Then
            If UnitMode = UnitModeGE Or UnitMode = UnitModeGM Then
                GetConfig = cfgPulPPM                           'Pulse Input PPM
            Else
                GetConfig = cfgPulPPMV                          'Pulse Input PPMV
            End If
        ElseIf Filter = &H18 Then
            GetConfig = cfgPulPPS                               'Pulse Input PPS
        ElseIf Filter = &H14 Then
            GetConfig = cfgAnNon                                'NonLinear Analog input
        ElseIf Filter = &H10 Then
            GetConfig = cfgAnLin                                'Linear Analog input
        End If

    End Function

    Public Function GetInjRateSet() As Single

        Return InjRateSet

    End Function

    'Return the current pump displacement setpoint
    Public Function GetPumpDispSet() As Single

        Return PumpDispSet

    End Function

    'Return the current Chemical density setpoint
    Public Function GetChemDensitySet() As Single

        Return ChemDensitySet

    End Function

    'Return the current Max Gas flow setpoint
    Public Function GetMaxFloSet() As Single

        Return MaxGasFloSet

    End Function

    'Return the current low flow setpoint
    Public Function GetLowFloSet() As Single

        Return LowFloSet

    End Function

    'Return the current loss of flow setting
    Public Function GetLossFloSet() As Single

        Return LossFloSet

    End Function

    'Return the current Max Stroke time setpoint
    Public Function GetMaxStrokeTime() As Short

        Return MaxStrokeTimeSet

    End Function

    'Return the current Odorant pounds per pump setpoint
    Public Function GetOdorLbPSet() As Single

        Return OdorLbPSet

    End Function

    'Return the current stroke time
    Public Function GetStrokeTime() As Single

        Return StrokeTimeSet

    End Function

    'Return the current linear 0% level setpoint
    Public Function GetLinZ() As Single

        Return LinZSet

    End Function

    'Return the current linear span setpoint
    Public Function GetLinS() As Single

        Return LinSSet

    End Function

    'Return the current PPS to PPM/PPS setpoint
    Public Function GetPPSAdjSet() As Single

        Return PPSAdjSet

    End Function

    'Return the current PPM to PPM/PPS setpoint
    Public Function GetPPMAdjSet() As Single

        Return PPMAdjSet

    End Function

    'Return the current SerNum setpoint
    Public Function GetSerNum() As Integer

        Return SerNum

    End Function
    'Return the current Tank Low setpoint
    Public Function GetTankLoSet() As Short

        Return TankLoSet

    End Function

    'Return the current Tank high setpoint
    Public Function GetTankHiSet() As Short

        Return TankHiSet

    End Function

    'Return the current Verometer Cal setpoint
    Public Function GetVerCalSet() As Single

        Return VerCalSet

    End Function

    'Return the current Exp Tank Pressure low setpoint
    Public Function GetExpTankLoSet() As Single

        Return ExpTankLoSet

    End Function

    'Return the current Exp Tank high setpoint
    Public Function GetExpTankHiSet() As Single

        Return ExpTankHiSet

    End Function

    'Return the current Diff Fill Valve Pressure Low setpoint
    Public Function GetFVDiffLoSet() As Single

        Return DiffPressLoSet

    End Function

    'Return the current Diff Fill Valve high setpoint
    Public Function GetFVDiffHiSet() As Single

        Return DiffPressHiSet

    End Function

    'Return the Modbus Configuration setpoint
    Public Function GetModbusConfigSet() As Integer

        Return ModbusConfigSet

    End Function

    'Return the Contact Delay setpoint
    Public Function GetContactDelaySet() As Short

        Return ContactDelay

    End Function

    'Return the callout Delay setpoint
    Public Function GetCallOutDelaySet() As Short

        Return CallOutDelay

    End Function

    'Return the current module presence status
    Public Function GetModulePresent() As Boolean

        GetModulePresent = False

        ' Bit 2 (&H04) of the background byte marks the module as present.
        If (BkgrndStat And &H4) Then
            GetModulePresent = True
        End If

    End Function

    'Return the current system time
    Public Function GetSysTime() As Date

        Return SysTime

    End Function

    'Return the current system date
    Public Function GetSysDate() As Date

        Return SysDate

    End Function

    'Return the current unit type
    Public Function GetUnitType() As Short

        Return UnitType

    End Function

    'Return the current unit Modee
    Public Function GetUnitMode() As Short

        Return UnitMode

    End Function

    'Return the current alarm mask status
    Public Function GetAlarmMask() As Byte

        Return AlarmMask

    End Function

    'Return dial target 1 text
    Public Function GetDialString1() As String

        Return DialString1

    End Function

    'Return dial target 2 text
    Public Function GetDialString2() As String

        Return DialString2

    End Function

    'Convert a BCD string to a long
    Public Function ConvBcd2Long(ByRef DataString As String) As Integer

        ConvBcd2Long = 0

        ' An empty string gives 0, the same as a stored zero.
        If (Len(DataString)) Then   'A zero length string returns zero (0)
            Dim teststring As String
            Dim tmp As Integer = 1
            For index As Int16 = Len(DataString) To 1 Step -1
                ' Each byte holds two BCD digits, and its hex text is read as a decimal number.
                ' Working from the last byte back, the weight grows by 100 per byte, so &H12 &H34
                ' gives 12 * 100 + 34 = 1234. A byte whose hex text is not numeric sets the result
                ' to -1 and discards the digits already summed. Setting index to 1 ends the loop.
                teststring = Hex(Asc(Mid(DataString, index, 1)))
                If IsNumeric(teststring) Then
                    ConvBcd2Long = ConvBcd2Long + (tmp * Val(teststring))
                Else
                    ConvBcd2Long = CInt(-1)
                    index = 1
                End If
                ' tmp reaches 10^8 after four bytes, the most any caller here passes. A fifth byte
                ' would overflow Integer on this multiply.
                tmp = tmp * 100
            Next
        End If

    End Function

    'Convert 2 ascii chars to a number
    Public Function ConvStr2Long(ByRef DataString As String) As Integer

        ConvStr2Long = 0

        'Check for length of string (generally 2 bytes, 0x to 99x)
        If (Len(DataString) <> 2) Then
            ' Any length other than 2 gives 0 without raising an error. This includes a Mid that
            ' ran past the end of Data, so the callers' error checks never see a short read.
            Exit Function
        End If

        ' Two characters are read high byte first. For example, Chr(1) & Chr(44) gives 256 + 44 =
        ' 300. With single-byte characters the range is 0 to 65535.
        ConvStr2Long = CInt(256 * Asc(Left(DataString, 1)) + Asc(Right(DataString, 1)))

    End Function

    'Convert byte to BCD byte
    Public Function ConvByte2BCD(ByRef DataVal As Byte) As Byte

        Dim tmp As Byte
        Dim units As Byte

        tmp = DataVal \ 10
        units = DataVal Mod 10
        ' Valid for 0 to 99: 42 becomes &H42 (66). From 160 up the result exceeds 255, and storing
        ' it in the Byte throws, since this function has no error trap.
        ConvByte2BCD = tmp * 16 + units

    End Function

    'Write a parameter save file to disk
    Public Function SaveParamFile(ByRef Filename As String, ByRef DataString As String) As Boolean


        ' Returns True only when open, write and close all succeed. Every failure is passed to
        ' ShowErrorMessage and leaves False.
        SaveParamFile = False

        On Error Resume Next
        Err.Clear()

        ' Deleting first, with the error cleared, lets a missing file pass. Any earlier content at
        ' this path is removed before the open is tried.
        Kill(Filename)
        Err.Clear()

        Dim fileNr As Short = FreeFile()

        'File open error, back off
        If Err.Number Then
            Dim errnum As Integer = Err.Number
            Dim errdesc As String = Err.Description
            Err.Clear()
            ShowErrorMessage(errnum, errdesc)
            Exit Function
        End If

        'Open selected file, write DataString
        FileOpen(fileNr, Filename, OpenMode.Output)

        'File open error, back off
        If Err.Number Then
            Dim errnum As Integer = Err.Number
            Dim errdesc As String = Err.Description
            Err.Clear()
            FileClose(fileNr)
            Err.Clear()
            ShowErrorMessage(errnum, errdesc)
            Exit Function
        End If

        'Write data to file
        Print(fileNr, DataString)

        'File write error, back off
        If Err.Number Then
            Dim errnum As Integer = Err.Number
            Dim errdesc As String = Err.Description
            Err.Clear()
            FileClose(fileNr)
            Err.Clear()
            ShowErrorMessage(errnum, errdesc)
            Exit Function
        End If

        'File close error, back off
        FileClose(fileNr)
        If Err.Number Then
            Dim errnum As Integer = Err.Number
            Dim errdesc As String = Err.Description
            Err.Clear()
            FileClose(fileNr)
            Err.Clear()
            ShowErrorMessage(errnum, errdesc)
            Exit Function
        End If

        SaveParamFile = True


    End Function

    'Read a parameter save file and return it as string
    Public Function LoadParamFile(ByRef Filename As String) As String

        On Error Resume Next
        Err.Clear()

        ' An open or read error returns an empty string. Each byte read becomes one character
        ' through Chr.
        LoadParamFile = ""

        Dim fileNr As Short = FreeFile()

        'File open error, back off
        If Err.Number Then
            Dim errnum As Integer = Err.Number
            Dim errdesc As String = Err.Description
            Err.Clear()
            ShowErrorMessage(errnum, errdesc)
            Exit Function
        End If

        'Open selected file, read DataString
        Dim DataByte As Byte
        ' Read-only with shared access, so a file that is also open elsewhere can still be read.
        FileOpen(fileNr, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

        'Check File open error
        If Err.Number Then
            Dim errnum As Integer = Err.Number
            Dim errdesc As String = Err.Description
            Err.Clear()
            FileClose(fileNr)
            Err.Clear()
            ShowErrorMessage(errnum, errdesc)
            Exit Function
        End If

        Do

            'Get File data
            FileGet(fileNr, DataByte)

            'Check for get file error
            If Err.Number Then
                LoadParamFile = ""
                Dim errnum As Integer = Err.Number
                Dim errdesc As String = Err.Description
                Err.Clear()
                FileClose(fileNr)
                Err.Clear()
                ShowErrorMessage(errnum, errdesc)
                Exit Function
            End If

            If Not (FileSystem.EOF(fileNr)) Then LoadParamFile = LoadParamFile & Chr(DataByte)

        Loop Until FileSystem.EOF(fileNr)

        'File close error, back off
        FileClose(fileNr)
        If Err.Number Then
            Dim errnum As Integer = Err.Number
            Dim errdesc As String = Err.Description
            Err.Clear()
            FileClose(fileNr)
            Err.Clear()
            ShowErrorMessage(errnum, errdesc)
            Exit Function
        End If


    End Function

    ''' <summary>
    ''' Counts alarm bits in the raw bytes of DataString, not in the verified states kept by
    ''' FullUpdate, so a status seen in only one update is still counted. The counted bits are:
    ''' battery in the alarm byte; OF and LS in the signal byte; UP, OP and PF in the pump byte;
    ''' every verom bit except OF and FR; and all 8 press bits. The total is at most 1 + 2 + 3 + 5 +
    ''' 8 = 19.
    ''' </summary>
    Public Function ExtractAlarmCount(ByRef DataString As String) As Short

        Dim index As Byte
        Dim status As Byte
        Dim count As Short

        count = 0

        'Get alarm status
        status = ExtractAlarmStat(DataString)
        If (status And alrmBAT) Then count = count + 1

        'Get signal status
        status = ExtractSignalStat(DataString)
        ' Example: signal byte &H1F masks to &H05, which adds 2.
        status = status And (alrmSigOF Or alrmSigLS)
        For index = 0 To 7
            If (status And 2 ^ index) Then count = count + 1
        Next

        'Get pump status
        status = ExtractPumpStat(DataString)
        status = status And (alrmPmpUP Or alrmPmpOP Or alrmPmpPF)
        For index = 0 To 7
            If (status And 2 ^ index) Then count = count + 1
        Next

        'Get verom status
        status = ExtractVerStat(DataString)
        status = status And (alrmVerCB Or alrmVerNF Or alrmVerSF Or alrmVerFV Or alrmVerLK)
        For index = 0 To 7
            If (status And 2 ^ index) Then count = count + 1
        Next

        'Get press status
        status = ExtractPressStat(DataString)
        For index = 0 To 7
            If (status And 2 ^ index) Then count = count + 1
        Next

        ExtractAlarmCount = count

    End Function

End Module
