' Holds the per-parameter rules for frmParamEdit and fills that form either with defaults or with
' the unit's current settings. Each parameter has a Show routine that writes the value and its
' units label. It also has Default, Min, Max, Format, Units and String functions chosen by unit
' type, unit mode or both. ShowParamEditForm is the entry point. In the general-edit configuration
' it loads defaults through FillDefaults, hides the calibration readouts with ShowRange(False) and
' runs the form modally. Otherwise it loads live values through FillWithCurrentReadings, shows the
' readouts with ShowRange(True) and leaves the form modeless. The String functions scale a value
' to a whole number and split it into a two-character high/low pair, falling back to two zero
' characters on any error.
Option Strict Off
Option Explicit On
Module mdlParameters
    ' The unit modes under the names this module uses.
    Private Const GE As Short = UnitModeGE
    Private Const GM As Short = UnitModeGM
    Private Const LE As Short = UnitModeLE
    Private Const LM As Short = UnitModeLM
    ''' <summary>
    ''' These are the screen configurations for ShowParamEditForm. Only prmscrnGenEdit is tested
    ''' there, so prmscrnCommEdit and every other value take the current-readings branch.
    ''' </summary>
    Public Const prmscrnGenEdit As Short = 1
    Public Const prmscrnCommEdit As Short = 2

    ''' <summary>
    ''' Configures frmParamEdit for one of two screens and displays it. Both branches first show the
    ''' form modelessly. Only the general-edit branch then converts it into a modal dialog, so only
    ''' that branch blocks the caller until the form closes.
    ''' </summary>
    Function ShowParamEditForm(ByRef ScreenConfig As Short, Optional ByRef DataSet As Object = Nothing) As Boolean

        frmParamEdit.Show()               'Show modeless: user can move focus outside form
        If ScreenConfig = prmscrnGenEdit Then
            ' Defaults are loaded for unit type 1 and the mode from ExtractDefaultMode before any
            ' buttons change. The form therefore opens on a complete set of values, and the user
            ' can then move to another type or mode with the up-down controls enabled next.
            Call FillDefaults(1, ExtractDefaultMode())
            'True Edit mode - remove constraints and fill with defaults
            With frmParamEdit
                .updnUType.Enabled = True
                .updnUMode.Enabled = True
                .ClearFileOpen()
                .cmdOpen.Enabled = True
                .cmdSave.Enabled = True
                .cmdClear.Enabled = True
                .cmdClose.Enabled = True
                ' Write and Refresh stay off on this screen because it starts from defaults, not
                ' from a unit's readings. The other branch turns both on.
                .cmdWrite.Enabled = False
                .cmdRefresh.Enabled = False
                .ClearClearCommPopupFlag()
                ' False hides all fourteen calibration labels and shows lblNA instead, since the
                ' defaults path does not fill those labels.
                Call ShowRange(False)
                ' WinForms refuses ShowDialog on a form that is already visible, and Show was
                ' called at the top. The form must be hidden here first or ShowDialog raises
                ' InvalidOperationException.
                .Visible = False
                .ShowDialog()                       'True modal form
            End With
        Else
            'Other Mode - PE
            With frmParamEdit
                ' This branch sets the comm popup flag, whereas the general-edit branch clears it.
                ' The flag is set again after the fill below.
                .SetClearCommPopupFlag()
                .ClearFileOpen()
                .cmdOpen.Enabled = True
                .cmdSave.Enabled = True
                .cmdClear.Enabled = True
                .cmdClose.Enabled = True
                .cmdWrite.Enabled = True
                .cmdRefresh.Enabled = True
                ' The unit's live settings are loaded first, and then the type and mode up-downs
                ' are locked. On this screen, type and mode therefore reflect only what the unit
                ' reports.
                Call FillWithCurrentReadings()
                .updnUType.Enabled = False
                .updnUMode.Enabled = False
                .SetClearCommPopupFlag()
                ' True reveals the calibration labels that FillWithCurrentReadings has just filled
                ' and hides lblNA.
                Call ShowRange(True)
            End With
            ' The form is already showing from the first call. This call keeps it modeless, so
            ' control returns to the caller while the form stays open.
            frmParamEdit.Show()
        End If

    End Function

    ''' <summary>
    ''' Loads every parameter box with its default for the given type and mode by pairing each
    ''' XxxDefault function with its ShowXxx routine. It then resets the alarm check boxes and the
    ''' delay and dial fields. The up-down values and their text are set first, so the type and mode
    ''' captions match the values written after them.
    ''' </summary>
    Sub FillDefaults(ByRef UType As Short, ByRef UMode As Short)
        With frmParamEdit
            ' Every control write from here up to ClearProcessingFlag happens with the form's
            ' processing flag set. New writes belong inside this bracket.
            Call .SetProcessingFlag()
            .updnUType.Value = UType
            .txtUnitType.Text = GetUnitTypeText(UType)
            .updnUMode.Value = UMode
            .txtUnitMode.Text = GetUnitModeText(UMode)
            ' For example, type 1 in mode GE passes InjRateDefault 1 to bralalixFormat with "0.00"
            ' and sets the units label to lbs/MMCF.
            Call ShowInjRate(UType, UMode, InjRateDefault(UType, UMode))
            Call ShowMaxFlow(UType, UMode, MaxFlowDefault(UType, UMode))
            Call ShowPumpDisp(UType, UMode, PumpDispDefault(UType, UMode))
            Call ShowChemDensity(UType, UMode, ChemDensityDefault(UType, UMode))
            Call ShowFlowNoSig(UType, UMode, FlowNoSigDefault(UType, UMode))
            Call ShowLowFlowSO(UType, UMode, LowFlowSODefault(UType, UMode))
            Call ShowOdorantOutput(UType, UMode, OdorantOutputDefault(UType, UMode))
            ' The default of 0.02 is above ShowTimePerStroke's 0.01 threshold, so it appears as a
            ' number rather than Disabled.
            Call ShowTimePerStroke(UType, UMode, TimePerStrokeDefault(UType, UMode))
            ' MaxTimeStrokeDefault is 0, which ShowMaxTimeStroke displays as Disabled, so a
            ' default form opens with this limit switched off.
            Call ShowMaxTimeStroke(UType, UMode, MaxTimeStrokeDefault(UType, UMode))
            Call ShowTankAlarmHigh(UType, UMode, TankAlarmHighDefault(UType, UMode))
            Call ShowTankAlarmLow(UType, UMode, TankAlarmLowDefault(UType, UMode))
            Call ShowFVDiffHigh(UType, UMode, FVDiffHighDefault(UType, UMode))
            Call ShowFVDiffLow(UType, UMode, FVDiffLowDefault(UType, UMode))
            Call ShowExpTankHigh(UType, UMode, ExpTankHighDefault(UType, UMode))
            Call ShowExpTankLow(UType, UMode, ExpTankLowDefault(UType, UMode))
            ' The defaults enable all five alarms. Each alarm is a Y/N pair of check boxes, and
            ' both halves are written so exactly one of each pair is checked.
            .ckSupplyTankEnY.CheckState = CheckState.Checked
            .ckSupplyTankEnN.CheckState = CheckState.Unchecked
            .ckSignalEnY.CheckState = CheckState.Checked
            .ckSignalEnN.CheckState = CheckState.Unchecked
            .ckVerometerEnY.CheckState = CheckState.Checked
            .ckVerometerEnN.CheckState = CheckState.Unchecked
            .ckPumpEnY.CheckState = CheckState.Checked
            .ckPumpEnN.CheckState = CheckState.Unchecked
            .ckBatteryEnY.CheckState = CheckState.Checked
            .ckBatteryEnN.CheckState = CheckState.Unchecked
            ' The delays start at 0 and remain editable. Only the first dial field is enabled,
            ' which mirrors FillWithCurrentReadings, where the second field opens only once a
            ' first dial string exists.
            .txtContactDelay.Text = "0"
            .txtContactDelay.Enabled = True
            .txtCallOutDelay.Text = "0"
            .txtCallOutDelay.Enabled = True
            .txtDial1.Text = ""
            .txtDial1.Enabled = True
            .txtDial2.Text = ""
            .txtDial2.Enabled = False
            Call .ClearProcessingFlag()
        End With
    End Sub

    ''' <summary>
    ''' Fills the form from the unit's stored settings through the Get accessors. This covers the
    ''' calibration labels that FillDefaults leaves out, the five alarm enables decoded from the
    ''' alarm mask, and the delay and dial fields. Type and mode are read once and passed to every
    ''' Show routine, so decimals, units and Disabled handling follow the unit's actual
    ''' configuration.
    ''' </summary>
    Sub FillWithCurrentReadings()
        'cr crFillWCurrentReadings
        Dim UnitMode, UnitType As Short
        Dim DataString As String
        Dim AlarmMask As Byte
        Dim DS As String
        ' DataString keeps this initial empty value for any unit type other than 1, 2 or 3 when
        ' the verometer format is chosen below.
        DataString = ""
        With frmParamEdit
            ' This opens the same processing-flag bracket as FillDefaults; it is closed after the
            ' With block.
            Call .SetProcessingFlag()
            UnitType = GetUnitType()
            UnitMode = GetUnitMode()
            .updnUType.Value = UnitType
            .txtUnitType.Text = GetUnitTypeText(UnitType)
            .updnUMode.Value = UnitMode
            .txtUnitMode.Text = GetUnitModeText(UnitMode)
            ' Each stored setting passes through the same Show routine FillDefaults uses, so a
            ' stored 0, or a value under a routine's threshold, reads Disabled here as well.
            Call ShowInjRate(UnitType, UnitMode, GetInjRateSet())
            Call ShowMaxFlow(UnitType, UnitMode, GetMaxFloSet())
            Call ShowPumpDisp(UnitType, UnitMode, GetPumpDispSet())
            Call ShowChemDensity(UnitType, UnitMode, GetChemDensitySet())
            Call ShowFlowNoSig(UnitType, UnitMode, GetLossFloSet())
            Call ShowLowFlowSO(UnitType, UnitMode, GetLowFloSet())
            Call ShowOdorantOutput(UnitType, UnitMode, GetOdorLbPSet())
            Call ShowTimePerStroke(UnitType, UnitMode, GetStrokeTime())
            Call ShowMaxTimeStroke(UnitType, UnitMode, GetMaxStrokeTime())
            Call ShowTankAlarmHigh(UnitType, UnitMode, GetTankHiSet())
            Call ShowTankAlarmLow(UnitType, UnitMode, GetTankLoSet())
            Call ShowFVDiffHigh(UnitType, UnitMode, GetFVDiffHiSet())
            Call ShowFVDiffLow(UnitType, UnitMode, GetFVDiffLoSet())
            Call ShowExpTankHigh(UnitType, UnitMode, GetExpTankHiSet())
            Call ShowExpTankLow(UnitType, UnitMode, GetExpTankLoSet())
            ' Calibration values go straight into labels rather than through Show routines. They
            ' are only visible after ShowRange(True).
            .lblAnalogZero.Text = bralalixFormat(GetLinZ, "0.0") & " V"
            .lblAnalogSpan.Text = bralalixFormat(GetLinS, "0.0") & " V"
            .lblPPSSpan.Text = bralalixFormat(GetPPSAdjSet, "0") & " pulse/sec"
            ' The PPM caption and unit depend on mode. GE and GM show a pulse/min span labelled
            ' PPM Span. LE shows PPMV in pulse/Gal. Every other mode, LM included, shows PPMV in
            ' pulse/L.
            If UnitMode = GE Or UnitMode = GM Then
                .lblPPM.Text = "PPM Span"
                .lblPPMSpan.Text = bralalixFormat(GetPPMAdjSet, "0") & " pulse/min"
            Else
                .lblPPM.Text = "PPMV"
                If UnitMode = LE Then
                    .lblPPMSpan.Text = bralalixFormat(GetPPMAdjSet, "0") & " pulse/Gal"
                Else
                    .lblPPMSpan.Text = bralalixFormat(GetPPMAdjSet, "0") & " pulse/L"
                End If
            End If
            ' Verometer decimals fall as the unit type rises: type 1 gets three, type 2 two and
            ' type 3 one.
            Select Case UnitType
                Case 1
                    DataString = "0.000"
                Case 2
                    DataString = "0.00"
                Case 3
                    DataString = "0.0"
            End Select
            .lblVerometer.Text = bralalixFormat(GetVerCalSet, DataString) & " cc"
            .lblExpTankZ.Text = bralalixFormat(GetExpTnkPressZ, "0.0") & " V"
            .lblFillValveZ.Text = bralalixFormat(GetFillValvePressZ, "0.0") & " V"
            ' Each of the low five bits of the mask, when set, turns one alarm off: 1 battery, 2
            ' pump, 4 verometer, 8 signal and 16 supply tank. For example, a mask of 5 checks N
            ' for battery and verometer and Y for pump, signal and supply tank.
            AlarmMask = GetAlarmMask()
            ' With Option Strict Off, the masked value serves directly as the condition, and any
            ' nonzero result counts as True.
            If AlarmMask And 1 Then
                .ckBatteryEnY.CheckState = CheckState.Unchecked
                .ckBatteryEnN.CheckState = CheckState.Checked
            Else
                .ckBatteryEnY.CheckState = CheckState.Checked
                .ckBatteryEnN.CheckState = CheckState.Unchecked
            End If
            If AlarmMask And 2 Then
                .ckPumpEnY.CheckState = CheckState.Unchecked
                .ckPumpEnN.CheckState = CheckState.Checked
            Else
                .ckPumpEnY.CheckState = CheckState.Checked
                .ckPumpEnN.CheckState = CheckState.Unchecked
            End If
            If AlarmMask And 4 Then
                .ckVerometerEnY.CheckState = CheckState.Unchecked
                .ckVerometerEnN.CheckState = CheckState.Checked
            Else
                .ckVerometerEnY.CheckState = CheckState.Checked
                .ckVerometerEnN.CheckState = CheckState.Unchecked
            End If
            If AlarmMask And 8 Then
                .ckSignalEnY.CheckState = CheckState.Unchecked
                .ckSignalEnN.CheckState = CheckState.Checked
            Else
                .ckSignalEnY.CheckState = CheckState.Checked
                .ckSignalEnN.CheckState = CheckState.Unchecked
            End If
            If AlarmMask And 16 Then
                .ckSupplyTankEnY.CheckState = CheckState.Unchecked
                .ckSupplyTankEnN.CheckState = CheckState.Checked
            Else
                .ckSupplyTankEnY.CheckState = CheckState.Checked
                .ckSupplyTankEnN.CheckState = CheckState.Unchecked
            End If

            ' Only when all five N boxes are checked, which happens when mask bits 1 through 16
            ' are all set (as in 31), are the delays shown as Disabled and locked and both dial
            ' fields blanked and locked. If any one alarm is enabled, the Else branch runs.
            If .ckSupplyTankEnN.CheckState = CheckState.Checked And .ckSignalEnN.CheckState = CheckState.Checked And .ckVerometerEnN.CheckState = CheckState.Checked And .ckPumpEnN.CheckState = CheckState.Checked And .ckBatteryEnN.CheckState = CheckState.Checked Then
                .txtCallOutDelay.Text = "Disabled"
                .txtCallOutDelay.Enabled = False
                .txtContactDelay.Text = "Disabled"
                .txtContactDelay.Enabled = False
                .txtDial1.Enabled = False
                .txtDial1.Text = ""
                .txtDial2.Enabled = False
                .txtDial2.Text = ""
            Else
                ' A stored delay above 240 shows as Disabled, but the box stays editable. Values
                ' from 0 to 240 are formatted with "0". The accessor is read once for the test and
                ' again for the text.
                If GetCallOutDelaySet() > 240 Then
                    .txtCallOutDelay.Text = "Disabled"
                Else
                    .txtCallOutDelay.Text = bralalixFormat(GetCallOutDelaySet(), "0")
                End If
                .txtCallOutDelay.Enabled = True
                If GetContactDelaySet() > 240 Then
                    .txtContactDelay.Text = "Disabled"
                Else
                    .txtContactDelay.Text = bralalixFormat(GetContactDelaySet(), "0")
                End If
                .txtContactDelay.Enabled = True

                ' The first dial string decides the dial fields. If it extracts to empty, which
                ' happens for a wrong length, a leading zero character, any &HFF, or no text
                ' before the terminator, the second field is cleared and locked. Otherwise both
                ' fields are filled and enabled.
                DS = GetDialString1()
                If ExtractDialString(DS) = "" Then
                    .txtDial1.Enabled = True
                    .txtDial1.Text = ""
                    .txtDial2.Enabled = False
                    .txtDial2.Text = ""
                Else
                    .txtDial1.Enabled = True
                    ' ExtractDialString is called again here instead of reusing the test result.
                    ' It only reads its argument, so both calls return the same text.
                    .txtDial1.Text = ExtractDialString(DS)
                    .txtDial2.Enabled = True
                    ' The second field is enabled even if its own record fails extraction. In that
                    ' case it shows empty text or the <Unable to Access> marker.
                    .txtDial2.Text = ExtractDialString(GetDialString2())
                End If

            End If

        End With

        ' This runs outside the With block but still after every control write, closing the
        ' bracket opened at the start.
        Call frmParamEdit.ClearProcessingFlag()
    End Sub

    ''' <summary>
    ''' Switches the calibration readouts as one group. YN False hides the fourteen verometer, PPM,
    ''' PPS, analog and pressure-zero labels and shows lblNA, and True does the exact reverse, so
    ''' only one of the two groups is visible at a time. ShowParamEditForm passes False on the
    ''' defaults screen and True on the current-readings screen. A control added to one list needs
    ''' the opposite setting in the other.
    ''' </summary>
    Sub ShowRange(ByRef YN As Boolean)
        'cr crShowRange
        If YN = False Then

            'Nonedit screen : Clean up those things edit mode can set, but nonedit screen CAN'T
            With frmParamEdit
                .Label39.Visible = False        'Verometer
                .lblVerometer.Visible = False
                .lblPPM.Visible = False
                .lblPPMSpan.Visible = False
                .Label41.Visible = False
                .lblPPSSpan.Visible = False
                .Label42.Visible = False        'Analog Span
                .lblAnalogSpan.Visible = False
                .Label43.Visible = False        'Analog Zero
                .lblAnalogZero.Visible = False
                .Label45.Visible = False        'Tank Pressure Zero
                .lblExpTankZ.Visible = False
                .Label46.Visible = False        'Fill Valve Zero
                .lblFillValveZ.Visible = False
                .lblNA.Visible = True
            End With
        Else

            'Edit screen : Show those things NOT shown in nonedit mode
            With frmParamEdit
                .Label39.Visible = True        'Verometer
                .lblVerometer.Visible = True
                .lblPPM.Visible = True
                .lblPPMSpan.Visible = True
                .Label41.Visible = True
                .lblPPSSpan.Visible = True
                .Label42.Visible = True        'Analog Span
                .lblAnalogSpan.Visible = True
                .Label43.Visible = True        'Analog Zero
                .lblAnalogZero.Visible = True
                .Label45.Visible = True        'Tank Pressure Zero
                .lblExpTankZ.Visible = True
                .Label46.Visible = True        'Fill Valve Zero
                .lblFillValveZ.Visible = True
                .lblNA.Visible = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Like every Show routine, this copies V into R and formats R with the matching Format
    ''' function, so the caller's variable is never changed. Injection rate has no Disabled case, so
    ''' 0 is displayed as a number.
    ''' </summary>
    Sub ShowInjRate(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            .txtInjRate.Text = bralalixFormat(R, InjRateFormat(UType, UMode))
            .lblInjRate.Text = InjRateUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' Only the mode selects the default; UType is not read. A mode outside the four returns 0.
    ''' </summary>
    Function InjRateDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crInjRateDefault
        Select Case UMode
            Case GE
                InjRateDefault = 1
            Case GM
                InjRateDefault = 16
            Case LE
                InjRateDefault = 1.5
            Case LM
                InjRateDefault = 18
            Case Else
                InjRateDefault = 0
        End Select
    End Function

    ''' <summary>
    ''' GE and LE share a minimum of 0.01, and GM and LM share 0.1. At InjRateString's scales of 100
    ''' and 10, each minimum encodes as 1.
    ''' </summary>
    Function InjRateMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crInjRateMin
        Select Case UMode
            Case GE, LE
                InjRateMin = 0.01       '0.01 lb/MMCF
            Case GM, LM
                InjRateMin = 0.1
            Case Else
                InjRateMin = 0
        End Select
    End Function

    ''' <summary>
    ''' The upper bounds scale well inside two bytes in InjRateString: GE 9.99 becomes 999, GM 160
    ''' becomes 1600 and LM 120 becomes 1200.
    ''' </summary>
    Function InjRateMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crInjRateMax
        Select Case UMode
            Case GE
                InjRateMax = 9.99
            Case GM
                InjRateMax = 160
            Case LE
                InjRateMax = 9.99
            Case LM
                InjRateMax = 120
            Case Else
                InjRateMax = 0
        End Select
    End Function

    Function InjRateFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crInjRateFormat
        InjRateFormat = "0.00"
    End Function

    ''' <summary>
    ''' The unit label depends on mode only, and "*" is returned for an unrecognised mode.
    ''' </summary>
    Function InjRateUnits(ByRef UType As Short, ByRef UMode As Short) As String
        Select Case UMode
            Case GE
                InjRateUnits = "lbs/MMCF"
            Case GM
                InjRateUnits = "mg/m^3"
            Case LE
                InjRateUnits = "lbs/10K gal"
            Case LM
                InjRateUnits = "mg/liter"
            Case Else
                InjRateUnits = "*"
        End Select
    End Function

    ''' <summary>
    ''' Encodes an injection rate as two characters, high then low, of a scaled whole number. GE and
    ''' LE are stored in hundredths (×100) and GM and LM in tenths (×10). Any other mode scales by 0
    ''' and encodes 0. For example, GE with V 1.5 gives 150.1, which converts to 150 and yields
    ''' Chr(0) &amp; Chr(150).
    ''' </summary>
    Function InjRateString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crInjRateString
        Dim FValue As Single
        Dim IValue As Integer
        ' With On Error Resume Next, execution continues past a failing line. The Err.Number test
        ' at the end then replaces whatever was produced.
        On Error Resume Next
        Err.Clear()
        Select Case UMode
            Case GE, LE
                FValue = 100
            Case GM, LM
                FValue = 10
            Case Else
                FValue = 0
        End Select
        ' Under Option Strict Off this is an implicit CInt, which rounds to the nearest whole
        ' number rather than truncating. The added 0.1 moves the rounding point to .4, so a
        ' product of 149.45 becomes 149.55 and encodes as 150.
        IValue = FValue * V + 0.1
        ' \ is integer division, so the first character carries IValue \ 256 and the second the
        ' remainder. For example, 815 splits into Chr(3) & Chr(47). The pair represents values
        ' exactly only from 0 to 65535.
        InjRateString = Chr(IValue \ 256) & Chr(IValue Mod 256)

        ' Any error raised above, such as an Integer overflow when the scaled value is too large,
        ' replaces the result with two zero characters. That is the same pair a value of 0 encodes
        ' to.
        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            InjRateString = Chr(0) & Chr(0)
        End If

    End Function

    ''' <summary>
    ''' Pump displacement has no Disabled case, and its format depends on the unit type alone.
    ''' </summary>
    Sub ShowPumpDisp(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            .txtPumpDisp.Text = bralalixFormat(R, PumpDispFormat(UType, UMode))
            .lblPumpDisp.Text = PumpDispUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' The default grows tenfold across unit types 1, 2 and 3. Every other type gets 0.
    ''' </summary>
    Function PumpDispDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crPumpDispDefault
        Select Case UType
            Case 1
                PumpDispDefault = 0.1
            Case 2
                PumpDispDefault = 1
            Case 3
                PumpDispDefault = 10
            Case Else
                PumpDispDefault = 0
        End Select
    End Function

    ''' <summary>
    ''' Each minimum is one count at PumpDispString's scale: 0.0001 × 10000, 0.001 × 1000 and 0.01 ×
    ''' 100 all encode as 1.
    ''' </summary>
    Function PumpDispMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crPumpDispMin
        Select Case UType
            Case 1
                PumpDispMin = 0.0001            ' 0.0001 cc
            Case 2
                PumpDispMin = 0.001             ' 0.001 cc
            Case 3
                PumpDispMin = 0.01              ' 0.01 cc
            Case Else
                PumpDispMin = 0
        End Select
    End Function

    ''' <summary>
    ''' Every type's maximum scales to 3200 in PumpDispString: 0.32 × 10000, 3.2 × 1000 and 32 ×
    ''' 100.
    ''' </summary>
    Function PumpDispMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crPumpDispMax
        Select Case UType
            Case 1
                PumpDispMax = 0.32              ' .32 cc
            Case 2
                PumpDispMax = 3.2               '3.2 cc
            Case 3
                PumpDispMax = 32                '32 cc
            Case Else
                PumpDispMax = 0
        End Select
    End Function

    ''' <summary>
    ''' The format covers unit types 1 to 11, while Default, Min, Max and String handle only 1 to 3.
    ''' Types 1, 5 and 8 get four decimals; 2, 4, 6, 9, 10 and 11 get three; 3 and 7 get two. Any
    ''' other type gets an empty format.
    ''' </summary>
    Function PumpDispFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crPumpDispFormat
        Select Case UType
            Case 1, 5, 8
                PumpDispFormat = "0.0000"
            Case 2, 4, 6, 9, 10, 11
                PumpDispFormat = "0.000"
            Case 3, 7
                PumpDispFormat = "0.00"
            Case Else
                PumpDispFormat = ""
        End Select
    End Function

    Function PumpDispUnits(ByRef UType As Short, ByRef UMode As Short) As String
        PumpDispUnits = "cc/Stroke"
    End Function

    ''' <summary>
    ''' Uses the same two-character encoding as InjRateString, scaled by unit type so that type 1
    ''' keeps four decimals, type 2 three and type 3 two; other types encode 0. For example, type 2
    ''' with V 1 gives 1000.1, which becomes 1000 and yields Chr(3) &amp; Chr(232).
    ''' </summary>
    Function PumpDispString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crPumpDispString
        Dim FValue As Single
        Dim IValue As Integer
        On Error Resume Next
        Err.Clear()
        Select Case UType
            Case 1
                FValue = 10000
            Case 2
                FValue = 1000
            Case 3
                FValue = 100
            Case Else
                FValue = 0
        End Select
        IValue = FValue * V + 0.1
        PumpDispString = Chr(IValue \ 256) & Chr(IValue Mod 256)

        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            PumpDispString = Chr(0) & Chr(0)
        End If
    End Function

    Sub ShowChemDensity(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            .txtChemDensity.Text = bralalixFormat(R, ChemDensityFormat(UType, UMode))
            .lblChemDensity.Text = ChemDensityUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' The default depends on mode only: 6.8 for GE, 7.03 for LE, 0.815 for GM and 0.842 for LM,
    ''' with 0 for any other mode.
    ''' </summary>
    Function ChemDensityDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crChemDensityDefault
        Select Case UMode
            Case GE
                ChemDensityDefault = 6.8
            Case GM
                ChemDensityDefault = 0.815
            Case LE
                ChemDensityDefault = 7.03
            Case LM
                ChemDensityDefault = 0.842
            Case Else
                ChemDensityDefault = 0  'error
        End Select
    End Function

    ''' <summary>
    ''' GE and LE range from 4 to 9.99, and GM and LM from 0.45 to 1.2, as set here and in
    ''' ChemDensityMax.
    ''' </summary>
    Function ChemDensityMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crChemDensityMin
        Select Case UMode
            Case GE
                ChemDensityMin = 4
            Case GM
                ChemDensityMin = 0.45
            Case LE
                ChemDensityMin = 4
            Case LM
                ChemDensityMin = 0.45
            Case Else
                ChemDensityMin = 0    'error
        End Select
    End Function

    Function ChemDensityMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crChemDensityMax
        Select Case UMode
            Case GE
                ChemDensityMax = 9.99
            Case GM
                ChemDensityMax = 1.2
            Case LE
                ChemDensityMax = 9.99
            Case LM
                ChemDensityMax = 1.2
            Case Else
                ChemDensityMax = 0    'error
        End Select
    End Function

    ''' <summary>
    ''' GE and LE get two decimals and GM and LM three, matching the ×100 and ×1000 scales in
    ''' ChemDensityString.
    ''' </summary>
    Function ChemDensityFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crChemDensityFormat
        Select Case UMode
            Case GE, LE
                ChemDensityFormat = "0.00"
            Case GM, LM
                ChemDensityFormat = "0.000"
            Case Else
                ChemDensityFormat = "" 'error
        End Select
    End Function

    Function ChemDensityUnits(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crChemDensityUnits
        Select Case UMode
            Case GE, LE
                ChemDensityUnits = "lbs/Gal"
            Case GM, LM
                ChemDensityUnits = "g/cc"
            Case Else
                ChemDensityUnits = "*"
        End Select
    End Function

    ''' <summary>
    ''' The pump capacity unit follows the same grouping as density: Gal/hr for GE and LE, L/hr for
    ''' GM and LM, and "*" otherwise.
    ''' </summary>
    Function PumpCapacityUnits(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crPumpCapUnits
        Select Case UMode
            Case GE, LE
                PumpCapacityUnits = "Gal/hr"
            Case GM, LM
                PumpCapacityUnits = "L/hr"
            Case Else
                PumpCapacityUnits = "*"
        End Select
    End Function

    ''' <summary>
    ''' Scales density by 100 for GE and LE and by 1000 for GM and LM before splitting it. For
    ''' example, the GM default of 0.815 becomes 815, which is Chr(3) &amp; Chr(47). The GE/LE
    ''' maximum of 9.99 becomes 999.
    ''' </summary>
    Function ChemDensityString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crChemDensityString
        Dim FValue As Single
        Dim IValue As Integer
        On Error Resume Next
        Err.Clear()
        Select Case UMode
            Case GE, LE
                FValue = 100
            Case GM, LM
                FValue = 1000
            Case Else
                FValue = 0
        End Select
        IValue = FValue * V + 0.1
        ChemDensityString = Chr(IValue \ 256) & Chr(IValue Mod 256)

        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            ChemDensityString = Chr(0) & Chr(0)
        End If

    End Function

    Sub ShowMaxFlow(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            .txtMaxGasFlow.Text = bralalixFormat(R, MaxFlowFormat(UType, UMode))
            .lblMaxGasFlow.Text = MaxFlowUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' Each mode has one default, and unit type 1 gets one tenth of what every other type gets. For
    ''' example, GE gives 0.2 for type 1 and 2 otherwise, and LM gives 95 and 950.
    ''' </summary>
    Function MaxFlowDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crMaxFlowDefault
        Select Case UMode
            Case GE
                If UType = 1 Then
                    MaxFlowDefault = 0.2
                Else
                    MaxFlowDefault = 2
                End If
            Case GM
                If UType = 1 Then
                    MaxFlowDefault = 1.5
                Else
                    MaxFlowDefault = 15
                End If
            Case LE
                If UType = 1 Then
                    MaxFlowDefault = 25
                Else
                    MaxFlowDefault = 250
                End If
            Case LM
                If UType = 1 Then
                    MaxFlowDefault = 95
                Else
                    MaxFlowDefault = 950
                End If
            Case Else
                MaxFlowDefault = 0
        End Select
    End Function

    ''' <summary>
    ''' Each minimum is one count at MaxFlowString's scale. For example, GE type 1 gives 0.0001 ×
    ''' 10000 = 1, GM at other types gives 0.01 × 100 = 1, and LE or LM type 1 gives 0.1 × 10 = 1.
    ''' </summary>
    Function MaxFlowMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crMaxFlowMin
        Select Case UMode
            Case GE
                If UType = 1 Then
                    MaxFlowMin = 0.0001
                Else
                    MaxFlowMin = 0.001
                End If
            Case GM
                If UType = 1 Then
                    MaxFlowMin = 0.001
                Else
                    MaxFlowMin = 0.01
                End If
            Case LE, LM
                If UType = 1 Then
                    MaxFlowMin = 0.1
                Else
                    MaxFlowMin = 1
                End If
            Case Else
                MaxFlowMin = 0
        End Select
    End Function

    ''' <summary>
    ''' The maximums keep the scaled value inside two bytes. GE type 1 (6.55 × 10000), GE other
    ''' types (65.5 × 1000), GM type 1 (65.5 × 1000) and GM other types (655 × 100) all give 65500.
    ''' LE tops out at 8500 and LM at 16000.
    ''' </summary>
    Function MaxFlowMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crMaxFlowMax
        Select Case UMode
            Case GE
                If UType = 1 Then
                    MaxFlowMax = 6.55
                Else
                    MaxFlowMax = 65.5
                End If
            Case GM
                If UType = 1 Then
                    MaxFlowMax = 65.5
                Else
                    MaxFlowMax = 655
                End If
            Case LE
                If UType = 1 Then
                    MaxFlowMax = 850
                Else
                    MaxFlowMax = 8500
                End If
            Case LM
                If UType = 1 Then
                    MaxFlowMax = 1600
                Else
                    MaxFlowMax = 16000
                End If
            Case Else
                MaxFlowMax = 0
        End Select
    End Function

    ''' <summary>
    ''' The format treats types 5 and 8 like type 1 and gives them one more decimal. MaxFlowDefault,
    ''' Min, Max and String instead test only for type 1 and put types 5 and 8 in the other branch.
    ''' </summary>
    Function MaxFlowFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crMaxFlowFormat
        Select Case UMode
            Case GE
                If UType = 1 Or UType = 5 Or UType = 8 Then
                    MaxFlowFormat = "0.0000"
                Else
                    MaxFlowFormat = "0.000"
                End If
            Case GM
                If UType = 1 Or UType = 5 Or UType = 8 Then
                    MaxFlowFormat = "0.000"
                Else
                    MaxFlowFormat = "0.00"
                End If
            Case LE, LM
                If UType = 1 Or UType = 5 Or UType = 8 Then
                    MaxFlowFormat = "0.0"
                Else
                    MaxFlowFormat = "0"
                End If
            Case Else
                MaxFlowFormat = ""
        End Select
    End Function

    ''' <summary>
    ''' The unit label depends on mode only, and an unrecognised mode gets an empty label.
    ''' </summary>
    Function MaxFlowUnits(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crMaxFlowUnits
        Select Case UMode
            Case GE
                MaxFlowUnits = "MMCF/hr"
            Case GM
                MaxFlowUnits = "m^3/sec"
            Case LE
                MaxFlowUnits = "gal/min"
            Case LM
                MaxFlowUnits = "liters/min"
            Case Else
                MaxFlowUnits = ""
        End Select
    End Function

    ''' <summary>
    ''' Scales by mode and type: GE uses ×10000 for type 1 and ×1000 otherwise, GM ×1000 or ×100,
    ''' and LE and LM ×10 or ×1. An unknown mode encodes 0. For example, LM type 2 with 950 gives
    ''' 950.1, which becomes 950 and yields Chr(3) &amp; Chr(182).
    ''' </summary>
    Function MaxFlowString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crMaxFlowString
        Dim FValue As Single
        Dim IValue As Integer
        On Error Resume Next
        Err.Clear()
        Select Case UMode
            Case GE
                If UType = 1 Then
                    FValue = 10000
                Else
                    FValue = 1000
                End If
            Case GM
                If UType = 1 Then
                    FValue = 1000
                Else
                    FValue = 100
                End If
            Case LE, LM
                If UType = 1 Then
                    FValue = 10
                Else
                    FValue = 1
                End If
            Case Else
                FValue = 0          'error
        End Select
        IValue = FValue * V + 0.1
        MaxFlowString = Chr(IValue \ 256) & Chr(IValue Mod 256)
        If Err.Number Then
            Err.Clear()
            MaxFlowString = Chr(0) & Chr(0)
        End If
    End Function

    ''' <summary>
    ''' Values below 0.1 display as Disabled, so both 0 and 0.05 do. From 0.1 upward the value is
    ''' formatted with one decimal.
    ''' </summary>
    Sub ShowLowFlowSO(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            If R < 0.1 Then
                .txtLowFlowSO.Text = "Disabled"
            Else
                .txtLowFlowSO.Text = bralalixFormat(R, LowFlowSOFormat(UType, UMode))
            End If
            .lblLowFlowSO.Text = LowFlowSOUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' Low-flow shutoff ignores type and mode: its default is 2.0, its range 0 to 99.9, with one
    ''' decimal, shown in %. At LowFlowSOString's ×10 scale the maximum encodes as 999.
    ''' </summary>
    Function LowFlowSODefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crLowFloSODefault
        LowFlowSODefault = 2.0
    End Function

    Function LowFlowSOMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crLowFloSOMin
        LowFlowSOMin = 0
    End Function

    Function LowFlowSOMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crLowFloSOMax
        LowFlowSOMax = 99.9
    End Function

    Function LowFlowSOFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crLowFloSOFmt
        LowFlowSOFormat = "0.0"
    End Function

    Function LowFlowSOUnits(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crLowFloSOUnits
        LowFlowSOUnits = "%"
    End Function

    ''' <summary>
    ''' The ×10 scale keeps one decimal. For example, the default 2.0 gives 20.1, which becomes 20
    ''' and yields Chr(0) &amp; Chr(20).
    ''' </summary>
    Function LowFlowSOString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crLowFloSOString
        Dim FValue As Single
        Dim IValue As Integer

        On Error Resume Next
        Err.Clear()

        FValue = 10

        IValue = FValue * V + 0.1
        LowFlowSOString = Chr(IValue \ 256) & Chr(IValue Mod 256)
        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            LowFlowSOString = Chr(0) & Chr(0)
        End If
    End Function

    ''' <summary>
    ''' This routine always shows a number. Unlike low-flow shutoff, 0 is not turned into Disabled.
    ''' </summary>
    Sub ShowFlowNoSig(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            .txtFlowNoSig.Text = bralalixFormat(R, FlowNoSigFormat(UType, UMode))
            .lblFlowNoSig.Text = FlowNoSigUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' These follow the same fixed rules as low-flow shutoff (0 to 99.9, one decimal, %), except
    ''' that the default is 20.0.
    ''' </summary>
    Function FlowNoSigDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crFlowNoSigDefault
        FlowNoSigDefault = 20.0
    End Function

    Function FlowNoSigMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crFlowNoSigMin
        FlowNoSigMin = 0
    End Function

    Function FlowNoSigMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crFlowNoSigMax
        FlowNoSigMax = 99.9
    End Function

    Function FlowNoSigFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crFlowNoSigFormat
        FlowNoSigFormat = "0.0"
    End Function

    Function FlowNoSigUnits(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crFlowNoSigUnits
        FlowNoSigUnits = "%"
    End Function

    ''' <summary>
    ''' The ×10 scale means the default 20 becomes 200 and encodes as Chr(0) &amp; Chr(200); the
    ''' maximum 99.9 encodes as 999.
    ''' </summary>
    Function FlowNoSigString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crFlowNoSigString
        Dim FValue As Single
        Dim IValue As Integer

        On Error Resume Next
        Err.Clear()

        FValue = 10

        IValue = FValue * V + 0.1
        FlowNoSigString = Chr(IValue \ 256) & Chr(IValue Mod 256)
        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            FlowNoSigString = Chr(0) & Chr(0)
        End If
    End Function

    ''' <summary>
    ''' Only exactly 0 shows as Disabled. Any other value, fractions included, is formatted with no
    ''' decimals.
    ''' </summary>
    Sub ShowMaxTimeStroke(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            If R = 0 Then
                .txtMaxTimeStroke.Text = "Disabled"
            Else
                .txtMaxTimeStroke.Text = bralalixFormat(R, MaxTimeStrokeFormat(UType, UMode))
            End If
            .lblMaxTimeStroke.Text = MaxTimeStrokeUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' The default is 0, which ShowMaxTimeStroke shows as Disabled. The allowed range is 0 to 999
    ''' whole min/stroke for every type and mode.
    ''' </summary>
    Function MaxTimeStrokeDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crMaxTimeStrokeDefault
        MaxTimeStrokeDefault = 0
    End Function

    Function MaxTimeStrokeMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crMaxTimeStrokeMin
        MaxTimeStrokeMin = 0
    End Function

    Function MaxTimeStrokeMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crMaxTimeStrokeMax
        MaxTimeStrokeMax = 999
    End Function

    Function MaxTimeStrokeFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crMaxTimeStrokeFormat
        MaxTimeStrokeFormat = "0"
    End Function

    Function MaxTimeStrokeUnits(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crMaxTimeStrokeUnits
        MaxTimeStrokeUnits = "min/stroke"
    End Function

    ''' <summary>
    ''' There is no scale factor, so the value is rounded to a whole number after 0.1 is added. For
    ''' example, the maximum 999 becomes Chr(3) &amp; Chr(231).
    ''' </summary>
    Function MaxTimeStrokeString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crMaxTimeStrokeString
        Dim IValue As Integer

        On Error Resume Next
        Err.Clear()

        IValue = V + 0.1
        MaxTimeStrokeString = Chr(IValue \ 256) & Chr(IValue Mod 256)
        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            MaxTimeStrokeString = Chr(0) & Chr(0)
        End If
    End Function

    ''' <summary>
    ''' Only exactly 0 shows as Disabled; otherwise the value uses the type's decimals and the
    ''' mode's unit.
    ''' </summary>
    Sub ShowOdorantOutput(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            If R = 0 Then
                .txtOdorLbPP.Text = "Disabled"
            Else
                .txtOdorLbPP.Text = bralalixFormat(R, OdorantOutputFormat(UType, UMode))
            End If
            .lblOdorLbPP.Text = OdorantOutputUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' The default depends on unit type only: 0.001, 0.01 and 0.1 for types 1 to 3. With no Case
    ''' Else, any other type returns the Single default 0, which ShowOdorantOutput shows as
    ''' Disabled.
    ''' </summary>
    Function OdorantOutputDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crOdorantOutputDefault
        Select Case UType
            Case 1
                OdorantOutputDefault = 0.001
            Case 2
                OdorantOutputDefault = 0.01
            Case 3
                OdorantOutputDefault = 0.1
        End Select
    End Function

    Function OdorantOutputMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crOdorantOutputMin
        OdorantOutputMin = 0
    End Function

    ''' <summary>
    ''' The maximums of 0.02, 0.2 and 2 for types 1 to 3 each scale to 200 in OdorantOutputString.
    ''' Other types return 0.
    ''' </summary>
    Function OdorantOutputMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crOdorantOutputMax
        Select Case UType
            Case 1
                OdorantOutputMax = 0.02
            Case 2
                OdorantOutputMax = 0.2
            Case 3
                OdorantOutputMax = 2
        End Select
    End Function

    ''' <summary>
    ''' Types 5 and 6 share type 2's three decimals, and types 4 and 7 share type 3's two. Types
    ''' outside 1 to 7 keep the empty string set first.
    ''' </summary>
    Function OdorantOutputFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crOdorantOutputFormat
        OdorantOutputFormat = ""
        Select Case UType
            Case 1
                OdorantOutputFormat = "0.0000"
            Case 2, 5, 6
                OdorantOutputFormat = "0.000"
            Case 3, 4, 7
                OdorantOutputFormat = "0.00"
        End Select
    End Function

    ''' <summary>
    ''' The unit label follows the mode grouping used elsewhere: lbs for GE and LE, kg for GM and
    ''' LM, and "*" otherwise.
    ''' </summary>
    Function OdorantOutputUnits(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crOdorantOutputUnits
        Select Case UMode
            Case GE, LE
                OdorantOutputUnits = "lbs/pulse"
            Case GM, LM
                OdorantOutputUnits = "kg/pulse"
            Case Else
                OdorantOutputUnits = "*"
        End Select
    End Function

    ''' <summary>
    ''' Scales by type: ×10000, ×1000 and ×100 for types 1, 2 and 3, and 0 otherwise. For example,
    ''' the type 1 default of 0.001 gives 10.1, which becomes 10 and yields Chr(0) &amp; Chr(10).
    ''' </summary>
    Function OdorantOutputString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crOdorantOutputString
        Dim FValue As Single
        Dim IValue As Integer

        On Error Resume Next
        Err.Clear()            'don't use error!
        Select Case UType
            Case 1
                FValue = 10000
            Case 2
                FValue = 1000
            Case 3
                FValue = 100
            Case Else
                FValue = 0
        End Select

        IValue = FValue * V + 0.1
        OdorantOutputString = Chr(IValue \ 256) & Chr(IValue Mod 256)
        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            OdorantOutputString = Chr(0) & Chr(0)
        End If
    End Function

    ''' <summary>
    ''' Values below 0.01, the smallest step the two-decimal format shows, display as Disabled.
    ''' </summary>
    Sub ShowTimePerStroke(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            If R < 0.01F Then
                .txtTimePerStroke.Text = "Disabled"
            Else
                .txtTimePerStroke.Text = bralalixFormat(R, TimePerStrokeFormat(UType, UMode))
            End If
            .lblTimePerStroke.Text = TimePerStrokeUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' Time per stroke uses fixed rules for every type and mode: a default of 0.02, a range of 0 to
    ''' 99.99, two decimals, in min/stroke.
    ''' </summary>
    Function TimePerStrokeDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        TimePerStrokeDefault = 0.02
    End Function

    Function TimePerStrokeMin(ByRef UType As Short, ByRef UMode As Short) As Single
        TimePerStrokeMin = 0
    End Function

    Function TimePerStrokeMax(ByRef UType As Short, ByRef UMode As Short) As Single
        TimePerStrokeMax = 99.99
    End Function

    Function TimePerStrokeFormat(ByRef UType As Short, ByRef UMode As Short) As String
        TimePerStrokeFormat = "0.00"
    End Function

    Function TimePerStrokeUnits(ByRef UType As Short, ByRef UMode As Short) As String
        TimePerStrokeUnits = "min/stroke"
    End Function

    ''' <summary>
    ''' The ×100 scale keeps two decimals. For example, the maximum 99.99 gives 9999.1, which
    ''' becomes 9999 and yields Chr(39) &amp; Chr(15); the default 0.02 encodes as 2.
    ''' </summary>
    Function TimePerStrokeString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crTimePerStrokeString
        Dim FValue As Single
        Dim IValue As Integer

        On Error Resume Next
        Err.Clear()
        FValue = 100
        IValue = FValue * V + 0.1
        TimePerStrokeString = Chr(IValue \ 256) & Chr(IValue Mod 256)
        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            TimePerStrokeString = Chr(0) & Chr(0)
        End If
    End Function

    ''' <summary>
    ''' The high and low tank alarms share TankAlarmFormat and TankAlarmUnits, and each shows
    ''' exactly 0 as Disabled.
    ''' </summary>
    Sub ShowTankAlarmHigh(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            If R = 0 Then
                .txtTankAlarmHigh.Text = "Disabled"
            Else
                .txtTankAlarmHigh.Text = bralalixFormat(R, TankAlarmFormat(UType, UMode))
            End If
            .lblTankAlarmHigh.Text = TankAlarmUnits(UType, UMode)
        End With
    End Sub

    Sub ShowTankAlarmLow(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            If R = 0 Then
                .txtTankAlarmLow.Text = "Disabled"
            Else
                .txtTankAlarmLow.Text = bralalixFormat(R, TankAlarmFormat(UType, UMode))
            End If
            .lblTankAlarmLow.Text = TankAlarmUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' The high tank alarm defaults to 90, within a range of 0 to 100 percent, for every type and
    ''' mode.
    ''' </summary>
    Function TankAlarmHighDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crTankAlarmHighDefault
        TankAlarmHighDefault = 90
    End Function

    Function TankAlarmHighMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crTankAlarmHighMin
        TankAlarmHighMin = 0
    End Function

    Function TankAlarmHighMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crTankAlarmHighMax
        TankAlarmHighMax = 100
    End Function

    ''' <summary>
    ''' The low tank alarm defaults to 10, and its range stops at 25 rather than 100.
    ''' </summary>
    Function TankAlarmLowDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crTankAlarmLowDefault
        TankAlarmLowDefault = 10
    End Function

    Function TankAlarmLowMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crTankAlarmLowMin
        TankAlarmLowMin = 0
    End Function

    Function TankAlarmLowMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crTankAlarmLowMax
        TankAlarmLowMax = 25
    End Function

    ''' <summary>
    ''' Whole-number percent format and unit, identical to what TankAlarmFormat and TankAlarmUnits
    ''' return.
    ''' </summary>
    Function InjRateHighLowFormat(ByRef UType As Short, ByRef UMode As Short) As String
        InjRateHighLowFormat = "0"
    End Function

    Function InjRateHighLowUnits(ByRef UType As Short, ByRef UMode As Short) As String
        InjRateHighLowUnits = "%"
    End Function

    Function TankAlarmFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crTankAlarmFormat
        TankAlarmFormat = "0"
    End Function

    Function TankAlarmUnits(ByRef UType As Short, ByRef UMode As Short) As String
        TankAlarmUnits = "%"
    End Function

    ''' <summary>
    ''' Percent values are whole numbers, so there is no scaling. For example, the default 90
    ''' becomes Chr(0) &amp; Chr(90).
    ''' </summary>
    Function TankAlarmString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crTankAlarmString
        Dim IValue As Integer

        On Error Resume Next
        Err.Clear()

        IValue = V + 0.1
        TankAlarmString = Chr(IValue \ 256) & Chr(IValue Mod 256)
        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            TankAlarmString = Chr(0) & Chr(0)
        End If
    End Function

    ''' <summary>
    ''' ExpTank high and low share ExpTankFormat and ExpTankUnits, and each shows exactly 0 as
    ''' Disabled.
    ''' </summary>
    Sub ShowExpTankHigh(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            If R = 0 Then
                .txtExpTankHigh.Text = "Disabled"
            Else
                .txtExpTankHigh.Text = bralalixFormat(R, ExpTankFormat(UType, UMode))
            End If
            .lblExpTankHigh.Text = ExpTankUnits(UType, UMode)
        End With
    End Sub

    Sub ShowExpTankLow(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            If R = 0 Then
                .txtExpTankLow.Text = "Disabled"
            Else
                .txtExpTankLow.Text = bralalixFormat(R, ExpTankFormat(UType, UMode))
            End If
            .lblExpTankLow.Text = ExpTankUnits(UType, UMode)
        End With
    End Sub


    ''' <summary>
    ''' GE and LE default to 30 Psi and GM and LM to 2 Bar, per ExpTankUnits. With no Case Else, any
    ''' other mode returns 0, which the Show routine turns into Disabled.
    ''' </summary>
    Function ExpTankHighDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crExpTankHighDefault
        Select Case UMode
            Case GE, LE
                ExpTankHighDefault = 30
            Case GM, LM
                ExpTankHighDefault = 2
        End Select
    End Function

    Function ExpTankHighMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crExpTankHighMin
        ExpTankHighMin = 0
    End Function

    ''' <summary>
    ''' The upper limit is 99 Psi for GE and LE and 6.8 Bar for GM and LM. Any other mode returns 0.
    ''' </summary>
    Function ExpTankHighMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crExpTankHighMax
        Select Case UMode
            Case GE, LE
                ExpTankHighMax = 99
            Case GM, LM
                ExpTankHighMax = 6.8
        End Select
    End Function

    ''' <summary>
    ''' The low default is 20 Psi for GE and LE and 1.4 Bar for GM and LM, with 0 for other modes.
    ''' </summary>
    Function ExpTankLowDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crExpTankLowDefault
        Select Case UMode
            Case GE, LE
                ExpTankLowDefault = 20
            Case GM, LM
                ExpTankLowDefault = 1.4
        End Select
    End Function

    Function ExpTankLowMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crExpTankLowMin
        ExpTankLowMin = 0
    End Function

    Function ExpTankLowMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crExpTankLowMax
        Select Case UMode
            Case GE, LE
                ExpTankLowMax = 99
            Case GM, LM
                ExpTankLowMax = 6.8
        End Select
    End Function

    ''' <summary>
    ''' The format starts empty, so a mode outside the four leaves it blank. GE and LE show one
    ''' decimal, and GM and LM two.
    ''' </summary>
    Function ExpTankFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crExpTankFormat
        ExpTankFormat = ""
        Select Case UMode
            Case GE, LE
                ExpTankFormat = "0.0"
            Case GM, LM
                ExpTankFormat = "0.00"
        End Select
    End Function

    Function ExpTankUnits(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crExpTankUnits
        ExpTankUnits = ""
        Select Case UMode
            Case GE, LE
                ExpTankUnits = "Psi"
            Case GM, LM
                ExpTankUnits = "Bar"
        End Select
    End Function

    ''' <summary>
    ''' Psi values are stored in tenths (×10) and Bar values in thousandths (×1000). Other modes
    ''' leave FValue at 0 and encode 0. For example, GE 30 gives 300, which is Chr(1) &amp; Chr(44),
    ''' and GM 2 gives 2000, which is Chr(7) &amp; Chr(208).
    ''' </summary>
    Function ExpTankString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crExpTankString
        Dim FValue As Single
        Dim IValue As Integer

        On Error Resume Next
        Err.Clear()
        Select Case UMode
            Case GE, LE
                FValue = 10
            Case GM, LM
                FValue = 1000
        End Select

        IValue = FValue * V + 0.1
        ExpTankString = Chr(IValue \ 256) & Chr(IValue Mod 256)
        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            ExpTankString = Chr(0) & Chr(0)
        End If
    End Function

    ''' <summary>
    ''' The high and low FVDiff routines share FVDiffFormat and FVDiffUnits, and each shows exactly
    ''' 0 as Disabled.
    ''' </summary>
    Sub ShowFVDiffHigh(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            If R = 0 Then
                .txtFVDiffHigh.Text = "Disabled"
            Else
                .txtFVDiffHigh.Text = bralalixFormat(R, FVDiffFormat(UType, UMode))
            End If
            .lblFVDiffHigh.Text = FVDiffUnits(UType, UMode)
        End With
    End Sub

    Sub ShowFVDiffLow(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single)
        Dim R As Single
        R = V
        With frmParamEdit
            If R = 0 Then
                .txtFVDiffLow.Text = "Disabled"
            Else
                .txtFVDiffLow.Text = bralalixFormat(R, FVDiffFormat(UType, UMode))
            End If
            .lblFVDiffLow.Text = FVDiffUnits(UType, UMode)
        End With
    End Sub

    ''' <summary>
    ''' The high default is 40 Psi for GE and LE and 2.8 Bar for GM and LM. With no Case Else, other
    ''' modes return 0.
    ''' </summary>
    Function FVDiffHighDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crFVDiffHighDefault
        Select Case UMode
            Case GE, LE
                FVDiffHighDefault = 40
            Case GM, LM
                FVDiffHighDefault = 2.8
        End Select
    End Function

    Function FVDiffHighMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crFVDiffHighMin
        FVDiffHighMin = 0
    End Function

    ''' <summary>
    ''' The ceiling is 99 Psi or 6.8 Bar, the same limits ExpTankHighMax uses.
    ''' </summary>
    Function FVDiffHighMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crFVDiffHighMax
        Select Case UMode
            Case GE, LE
                FVDiffHighMax = 99
            Case GM, LM
                FVDiffHighMax = 6.8
        End Select
    End Function

    ''' <summary>
    ''' The low default is 25 Psi for GE and LE and 1.7 Bar for GM and LM, with 0 for other modes.
    ''' </summary>
    Function FVDiffLowDefault(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crFVDiffLowDefault
        Select Case UMode
            Case GE, LE
                FVDiffLowDefault = 25
            Case GM, LM
                FVDiffLowDefault = 1.7
        End Select
    End Function

    Function FVDiffLowMin(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crFVDiffLowMin
        FVDiffLowMin = 0
    End Function

    Function FVDiffLowMax(ByRef UType As Short, ByRef UMode As Short) As Single
        'cr crFVDiffLowMax
        Select Case UMode
            Case GE, LE
                FVDiffLowMax = 99
            Case GM, LM
                FVDiffLowMax = 6.8
        End Select
    End Function

    ''' <summary>
    ''' The format and units follow the same mode grouping as the ExpTank functions, and both start
    ''' empty for unrecognised modes.
    ''' </summary>
    Function FVDiffFormat(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crFVDiffFormat
        FVDiffFormat = ""
        Select Case UMode
            Case GE, LE
                FVDiffFormat = "0.0"
            Case GM, LM
                FVDiffFormat = "0.00"
        End Select
    End Function

    Function FVDiffUnits(ByRef UType As Short, ByRef UMode As Short) As String
        'cr crFVDiffUnits
        FVDiffUnits = ""
        Select Case UMode
            Case GE, LE
                FVDiffUnits = "Psi"
            Case GM, LM
                FVDiffUnits = "Bar"
        End Select
    End Function

    ''' <summary>
    ''' Uses the same scales as ExpTankString: ×10 for GE and LE and ×1000 for GM and LM. For
    ''' example, GE 40 gives 400, which is Chr(1) &amp; Chr(144), and GM 2.8 gives 2800, which is
    ''' Chr(10) &amp; Chr(240).
    ''' </summary>
    Function FVDiffString(ByRef UType As Short, ByRef UMode As Short, ByRef V As Single) As String
        'cr crFVDiffString
        Dim FValue As Single
        Dim IValue As Integer
        On Error Resume Next
        Err.Clear()
        Select Case UMode
            Case GE, LE
                FValue = 10
            Case GM, LM
                FValue = 1000
        End Select
        IValue = FValue * V + 0.1
        FVDiffString = Chr(IValue \ 256) & Chr(IValue Mod 256)
        If Err.Number Then
            Err.Clear()                'Just reset the error, do not use; using default
            FVDiffString = Chr(0) & Chr(0)
        End If
    End Function


    ''' <summary>
    ''' Maps the numeric unit type to its display text. The codes are not listed in numeric order,
    ''' and anything outside 1 to 11 returns an empty string.
    ''' </summary>
    Function GetUnitTypeText(ByRef UType As Short) As String
        'cr crGetUnitTypeText
        Select Case UType
            Case 5
                GetUnitTypeText = "6200"
            Case 1
                GetUnitTypeText = "6300"
            Case 8
                GetUnitTypeText = "6400"
            Case 6
                GetUnitTypeText = "7200"
            Case 2
                GetUnitTypeText = "7300"
            Case 9
                GetUnitTypeText = "7400"
            Case 7
                GetUnitTypeText = "8200"
            Case 3
                GetUnitTypeText = "8300"
            Case 10
                GetUnitTypeText = "8400"
            Case 11
                GetUnitTypeText = "9400"
            Case 4
                GetUnitTypeText = "0000"
            Case Else
                GetUnitTypeText = ""
        End Select
    End Function

    ''' <summary>
    ''' Returns the two-letter mode caption for the four known modes, and empty text for anything
    ''' else.
    ''' </summary>
    Function GetUnitModeText(ByRef UMode As Short) As String
        'cr crGetUnitModeText
        'Used for unit mode only
        Select Case UMode
            Case GE
                GetUnitModeText = "GE"
            Case GM
                GetUnitModeText = "GM"
            Case LE
                GetUnitModeText = "LE"
            Case LM
                GetUnitModeText = "LM"
            Case Else
                GetUnitModeText = ""
        End Select
    End Function

    ''' <summary>
    ''' Returns shorter mode text: G for GE, L for GM and LC for LE. LM, like any other value, falls
    ''' to the empty Case Else.
    ''' </summary>
    Function GetUnitModeTextN400(ByRef UMode As Short) As String

        'Used for unit mode and dialstring mode
        Select Case UMode
            Case GE
                GetUnitModeTextN400 = "G"
            Case GM
                GetUnitModeTextN400 = "L"
            Case LE
                GetUnitModeTextN400 = "LC"
            Case Else
                GetUnitModeTextN400 = ""
        End Select
    End Function

    ''' <summary>
    ''' Pulls the text out of a 32-character dial-string record. The first character must be
    ''' nonzero, no character may be &amp;HFF, and the text runs from the second character up to the
    ''' first Chr(0). For example, Chr(1) &amp; "ABC" &amp; Chr(0) padded to 32 gives i = 5 and
    ''' returns Mid from position 2 for 3 characters, "ABC".
    ''' </summary>
    Function ExtractDialString(ByRef DataString As String) As String
        'cr crExtractDialString
        ExtractDialString = ""
        'Exit if unknown string size
        If Len(DataString) <> 32 Then
            Exit Function
        End If
        'Exit if not configured : no dial string
        If Asc(Left$(DataString, 1)) = 0 Then
            Exit Function
        End If
        'Exit if not configured : no dial string
        If InStr(DataString, Chr(&HFF)) Then
            Exit Function
        End If

        Dim i As Short
        ' The first character was already checked to be nonzero, so a terminator can only be found
        ' at position 2 or later. That keeps the length i - 2 at 0 or more, and a terminator at
        ' position 2 yields empty text.
        i = InStr(DataString, Chr(0))
        If i Then
            ExtractDialString = Mid(DataString, 2, i - 2)
        Else
            ' A valid-length record with no zero terminator returns this marker, which
            ' FillWithCurrentReadings puts into the dial box as is.
            ExtractDialString = "<Unable to Access>"
        End If

    End Function

End Module
