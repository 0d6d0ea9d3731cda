' Fills a frmParamLogN400 window with one parameter entry from the displayed audit trail and marks
' each setting that differs from the nearest earlier parameter entry. Populate_Parm_Details_Form
' looks up the selected entry, then scans Displayed_Audit_Trail outward for the closest
' LogFileItem_Parm on each side. Those neighbour indexes drive the form's Back and Next buttons
' and the end of the "From/To" time range. Raw integer fields are scaled and formatted according
' to the unit system, process type and model, and a value is wrapped in asterisks when it differs
' from the previous entry. Any lookup failure or unrecognised enum value makes the method return
' False, possibly after part of the form has been filled.
#Region "Imports"
Imports System.Text
Imports System.Math

#End Region

Partial Public Module mdlLogs


    Private Partial Class ModFileData

        ''' <summary>
        ''' Returns True only when every field was written; False means the entry at Ref could not
        ''' be read, a neighbour could not be read, or one of the Select Case blocks met a value it
        ''' does not handle. Ref is an index into Displayed_Audit_Trail, and the Back_Idx and
        ''' Next_Idx values this method stores on the form are indexes of the same kind.
        ''' </summary>
        Private Function Populate_Parm_Details_Form(ByRef T As frmParamLogN400, ByRef Ref As Integer) As Boolean

            ' LI is the entry being shown; every value below is read from it through the With
            ' block, except Model_Type, Process_Type and the firmware strings.
            Dim LI As LogFileItem_Parm
            ' A single builder is cleared and reused for each field, so each block must call Clear
            ' before it starts appending.
            Dim SB As New Text.StringBuilder

            ' Any exception from the lookup, such as an index outside the list, returns False
            ' before the form has been touched.
            Try
                LI = Displayed_Audit_Trail.Item(Ref)
            Catch ex As Exception
                ' No layout suspension has happened yet, so returning here leaves the form exactly
                ' as it was.
                Return False
            End Try

            'Retreive the Next and Previous LogFileItem_Parm Items, if they exist
            Dim TempLI_Previous As LogFileItem_Parm = Nothing
            Dim TempLI_Next As LogFileItem_Parm = Nothing
            ' -1 means no neighbour has been found yet. It also ends each scan loop as soon as a
            ' match is set, and it is the value stored on the form when no neighbour exists.
            Dim Idx_Previous As Integer = -1
            Dim Idx_Next As Integer = -1
            ' Walks backward from the entry just before Ref. Example: with Ref = 5, where item 4
            ' is some other log item type and item 3 is a parameter entry, the loop checks 4, then
            ' 3, sets Idx_Previous = 3 and stops. If no parameter entry exists before Ref, both
            ' previous values stay at their defaults.
            Dim I As Integer = Ref - 1
            Do While I >= 0 And Idx_Previous = -1
                ' The runtime type must be exactly LogFileItem_Parm, so a subclass or any other
                ' kind of audit-trail entry is skipped over.
                If Displayed_Audit_Trail.Item(I).GetType Is GetType(LogFileItem_Parm) Then
                    Idx_Previous = I
                    ' The assignment converts the list item to the typed variable. An exception
                    ' here returns False, and the layout has not been suspended yet.
                    Try
                        TempLI_Previous = Displayed_Audit_Trail.Item(I)
                    Catch ex As Exception
                        Return False
                    End Try
                End If
                I -= 1
            Loop
            ' Walks forward from the entry just after Ref in the same way, stopping at the first
            ' parameter entry or at the end of the list.
            I = Ref + 1
            Do While I < Displayed_Audit_Trail.Count And Idx_Next = -1
                If Displayed_Audit_Trail.Item(I).GetType Is GetType(LogFileItem_Parm) Then
                    Idx_Next = I
                    Try
                        TempLI_Next = Displayed_Audit_Trail.Item(I)
                    Catch ex As Exception
                        Return False
                    End Try
                End If
                I += 1
            Loop

            ' Layout stays suspended while dozens of labels and check boxes change, so the form
            ' does not re-lay itself out after every assignment.
            T.SuspendLayout()
            ' The Finally block resumes layout on every exit after this point, including the many
            ' early Return False statements inside the With block.
            Try

            'Set Time Stamp Labels as appropriate
            T.lblFrom.Text = LI.TimeStamp.ToString("MM/dd/yyyy (HH:mm:ss)")
            ' The "To" time is the moment the next parameter entry took over, so the range shows
            ' how long these settings were in effect. The custom format's "/" and ":" are
            ' culture-sensitive date separators in .NET.
            If TempLI_Next IsNot Nothing Then
                T.lblTo.Text = TempLI_Next.TimeStamp.ToString("MM/dd/yyyy (HH:mm:ss)")
            Else
                ' With no later parameter entry, the range is closed with the end date of the
                ' displayed log's summary instead.
                T.lblTo.Text = Displayed_Audit_Trail_Log_Summary.GetSummary.EndDate.ToString("MM/dd/yyyy (HH:mm:ss)")
            End If
            'Set Next and Back Buttons as enabled or disabled, and set their reference indexes appropriately
            If TempLI_Previous IsNot Nothing Then
                ' The form's Back button is enabled only when an earlier parameter entry exists.
                ' The form keeps that entry's list index in Back_Idx.
                T.cmdBack.Enabled = True
                T.Back_Idx = Idx_Previous
            Else
                T.cmdBack.Enabled = False
                T.Back_Idx = -1
            End If
            ' The same rule applies to Next: the button is enabled only when a later parameter
            ' entry exists, and its index goes into Next_Idx. Otherwise Next_Idx is -1.
            If TempLI_Next IsNot Nothing Then
                T.cmdNext.Enabled = True
                T.Next_Idx = Idx_Next
            Else
                T.cmdNext.Enabled = False
                T.Next_Idx = -1
            End If

            'Populate Parameter Data in the frmParamLogN400.
            '   Displayed items are compared for change between the selected LogFileItem & the immediately previous LogFileItem (if it exists).
            '   If a change if found, an asterisk (*) is appended to the lable text
            '   This will alert the Operator to changes from the previous audit trail item

            With LI

                'MODEL
                SB.Clear()
                ' Model_Type has no leading dot, so inside the With block it resolves from the
                ' enclosing scope and not from LI. The same is true of Process_Type. Later
                ' model-dependent scaling relies on this check, because only the four listed
                ' models get past it.
                Select Case Model_Type
                    Case Z400ModelType.None
                        ' Returning here happens after the time stamps and navigation buttons have
                        ' already been set, so those keep their new values.
                        Return False
                    Case Z400ModelType.Z6400
                        SB.Append("6400")
                    Case Z400ModelType.Z7400
                        SB.Append("7400")
                    Case Z400ModelType.Z8400
                        SB.Append("8400")
                    Case Z400ModelType.Z9400
                        SB.Append("9400")
                    Case Else
                        Return False
                End Select
                T.lblModel.Text = SB.ToString

                'CONFIGURATION
                SB.Clear()
                ' Only Gas and Liquid pass this check. The later Process_Type Select Case blocks
                ' repeat the same Case Else return.
                Select Case Process_Type
                    Case Z400ProcessType.None
                        Return False
                    Case Z400ProcessType.Gas
                        SB.Append("Gas")
                    Case Z400ProcessType.Liquid
                        SB.Append("Liquid")
                    Case Else
                        Return False
                End Select
                T.lblConfig.Text = SB.ToString

                'NJEX UNITS SWITCH
                SB.Clear()
                ' HasChanged is declared once and reset before each field. It stays False when
                ' there is no previous entry, so the first parameter entry in the trail never
                ' shows any asterisks.
                Dim HasChanged As Boolean = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.OperatingUnits = .OperatingUnits Then
                        HasChanged = True
                    End If
                End If
                ' A changed text value is wrapped as "* value *". The leading marker goes in
                ' before the value and the trailing marker after it, which is why the comparison
                ' runs before the value is appended.
                If HasChanged Then SB.Append("* ")

                ' Any OperatingUnits value other than English or Metric returns False. Every
                ' unit-dependent branch below tests only for English and treats anything else as
                ' Metric.
                Select Case .OperatingUnits
                    Case LogFileItem_Parm.Units_Of_Measure.English
                        SB.Append("English")
                    Case LogFileItem_Parm.Units_Of_Measure.Metric
                        SB.Append("Metric")
                    Case Else
                        Return False
                End Select
                If HasChanged Then SB.Append(" *")
                T.lblNjexUnit.Text = SB.ToString


                'LOAD CYCLE MODE
                SB.Clear()
                ' Load cycle mode applies only to Liquid. For Gas the caption Label33 and the
                ' value label are disabled and the value reads "n/a", and no change check is made.
                Select Case Process_Type
                    Case Z400ProcessType.Gas
                        T.Label33.Enabled = False
                        T.lblLoadCycleMode.Enabled = False
                        SB.Append("n/a")
                    Case Z400ProcessType.Liquid
                        T.Label33.Enabled = True
                        T.lblLoadCycleMode.Enabled = True
                        HasChanged = False
                        If TempLI_Previous IsNot Nothing Then
                            ' The empty Then branch means HasChanged is set only when the previous
                            ' and current Enabled flags differ.
                            If TempLI_Previous.Liquid_Mode_Settings.Enabled = .Liquid_Mode_Settings.Enabled Then Else HasChanged = True
                        End If
                        If HasChanged Then SB.Append("* ")
                        ' A True Liquid_Mode_Settings.Enabled is shown as "Flow Detect" and False
                        ' as "Load Switch".
                        If .Liquid_Mode_Settings.Enabled Then
                            SB.Append("Flow Detect")
                        Else
                            SB.Append("Load Switch")
                        End If
                        If HasChanged Then SB.Append(" *")
                    Case Else
                        Return False
                End Select
                T.lblLoadCycleMode.Text = SB.ToString

                'POWER LOSS CONFIG
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Power_Loss_Cfg = .Power_Loss_Cfg Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")

                ' Only Idle and Resume_Operation are recognised. Any other stored value aborts the
                ' whole form fill with False.
                Select Case .Power_Loss_Cfg
                    Case LogFileItem_Parm.PowerLoss_Cfg.Idle
                        SB.Append("Idle")
                    Case LogFileItem_Parm.PowerLoss_Cfg.Resume_Operation
                        SB.Append("Resume")
                    Case Else
                        Return False
                End Select
                If HasChanged Then SB.Append(" *")
                T.lblPowerLoss.Text = SB.ToString

                'NJEX REDUNDANCY
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Redundancy_Configuration = .Redundancy_Configuration Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")

                ' The three redundancy roles map to fixed captions. An unknown role returns False
                ' with the fields above already filled.
                Select Case .Redundancy_Configuration
                    Case LogFileItem_Parm.Redundancy_Cfg.Default_NBS
                        SB.Append("Default (NBS Output)")
                    Case LogFileItem_Parm.Redundancy_Cfg.Prime
                        SB.Append("Primary System")
                    Case LogFileItem_Parm.Redundancy_Cfg.Backup
                        SB.Append("Backup System")
                    Case Else
                        Return False
                End Select
                If HasChanged Then SB.Append(" *")
                T.lblNjexRedundancy.Text = SB.ToString

                'CONTROLLER FIRMWARE REVISION
                T.lblControllerFW.Text = FirmwareRev_Controller

                'ISTB FIRMWARE REVISION
                T.lblISTBFW.Text = FirmwareRev_ISTB

                'NJEX MODE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Operating_Mode = .Operating_Mode Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")

                ' The operating mode label shows either proportional-to-flow or
                ' proportional-to-time operation. Any other stored value returns False.
                Select Case .Operating_Mode
                    Case LogFileItem_Parm.Operating_Mode_Cfg.Proportional_to_Flow
                        SB.Append("Proportional-to-Flow")
                    Case LogFileItem_Parm.Operating_Mode_Cfg.Proportional_to_Time
                        SB.Append("Proportional-to-Time")
                    Case Else
                        Return False
                End Select
                If HasChanged Then SB.Append(" *")
                T.lblNjexMode.Text = SB.ToString

                'INJECTION RATE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Injection_Rate = .Injection_Rate Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' The stored rate is in hundredths in every unit combination. The unit text
                ' depends on both process type and unit system.
                Select Case Process_Type
                    Case Z400ProcessType.Gas
                        If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                            ' Integer divided by 100 with "/" yields a Double. Example: a stored
                            ' 125 shows as "1.25 Lb/MMCF", and in Metric Liquid the same value
                            ' shows as "1.25 mg/L".
                            SB.Append((.Injection_Rate / 100).ToString("0.00 Lb/MMCF"))
                        Else
                            SB.Append((.Injection_Rate / 100).ToString("0.00 mg/m^3"))
                        End If
                    Case Z400ProcessType.Liquid
                        If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                            SB.Append((.Injection_Rate / 100).ToString("0.00 Lb/10k Gal"))
                        Else
                            SB.Append((.Injection_Rate / 100).ToString("0.00 mg/L"))
                        End If
                    Case Else
                        Return False
                End Select
                If HasChanged Then SB.Append(" *")
                T.lblInjRate.Text = SB.ToString

                'MANUAL FLOW RATE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Prop_to_Time_Setpoint = .Prop_to_Time_Setpoint Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' The manual (proportional-to-time) setpoint is also stored in hundredths.
                ' Example: 1550 shows as "15.50 Lb/hr" in English or "15.50 kg/hr" in Metric.
                If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                    SB.Append((.Prop_to_Time_Setpoint / 100).ToString("0.00 Lb/hr"))
                Else
                    SB.Append((.Prop_to_Time_Setpoint / 100).ToString("0.00 kg/hr"))
                End If
                If HasChanged Then SB.Append(" *")
                T.lblManualModeSetpoint.Text = SB.ToString

                'PUMP CAPACITY
                SB.Clear()
                ' On this tab the capacity is flagged when any of four calibration fields changed:
                ' the calibrated flag, the backpressure, or either capacity. Later the pump
                ' calibration tab flags its capacity only on the two capacity fields, so the two
                ' labels can disagree about the asterisk.
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Pump_Calibration.IsCalibrated = .Pump_Calibration.IsCalibrated Then
                        HasChanged = True
                    End If
                    If Not TempLI_Previous.Pump_Calibration.Backpressure = .Pump_Calibration.Backpressure Then
                        HasChanged = True
                    End If
                    ' Both the English and Metric capacities are compared, whichever unit is
                    ' shown, so a change in the hidden unit still marks the visible value.
                    If Not TempLI_Previous.Pump_Calibration.Pump_Capacity_English = .Pump_Calibration.Pump_Capacity_English Then
                        HasChanged = True
                    End If
                    If Not TempLI_Previous.Pump_Calibration.Pump_Capacity_Metric = .Pump_Calibration.Pump_Capacity_Metric Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                    ' The capacity is stored in thousandths. Example: 2500 shows as "2.500
                    ' Gal/hr", and a Metric 9464 shows as "9.464 L/hr".
                    SB.Append((.Pump_Calibration.Pump_Capacity_English / 1000).ToString("0.000 Gal/hr"))
                Else
                    SB.Append((.Pump_Calibration.Pump_Capacity_Metric / 1000).ToString("0.000 L/hr"))
                End If
                If HasChanged Then SB.Append(" *")
                T.lblPumpDisplacement.Text = SB.ToString

                'MAX GAS FLOW
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Max_Gas_Flow = .Max_Gas_Flow Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' The same Max_Gas_Flow field is scaled by process type, unit system and model.
                ' For Liquid it is shown as a liquid flow per minute.
                Select Case Process_Type
                    Case Z400ProcessType.Gas
                        If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                            ' The Z6400 keeps one more decimal place than the other models.
                            ' Example: in English Gas, a stored 12345 shows as "12.3450 MMCF/hr"
                            ' on a Z6400 (÷1000) but as "123.450 MMCF/hr" on any other model
                            ' (÷100).
                            If Model_Type = Z400ModelType.Z6400 Then
                                SB.Append((.Max_Gas_Flow / 1000).ToString("0.0000 MMCF/hr"))
                            Else
                                SB.Append((.Max_Gas_Flow / 100).ToString("0.000 MMCF/hr"))
                            End If
                        Else
                            ' In Metric Gas the Z6400 divides by 100 and the others by 10.
                            ' Example: a stored 250 gives "2.500 m^3/sec" or "25.00 m^3/sec".
                            If Model_Type = Z400ModelType.Z6400 Then
                                SB.Append((.Max_Gas_Flow / 100).ToString("0.000 m^3/sec"))
                            Else
                                SB.Append((.Max_Gas_Flow / 10).ToString("0.00 m^3/sec"))
                            End If
                        End If
                    Case Z400ProcessType.Liquid
                        If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                            If Model_Type = Z400ModelType.Z6400 Then
                                ' For Liquid the Z6400 value is in tenths, so 455 shows as "45.5
                                ' Gal/min". Other models show the raw whole number, so 455 shows
                                ' as "455 Gal/min".
                                SB.Append((.Max_Gas_Flow / 10).ToString("0.0 Gal/min"))
                            Else
                                SB.Append((.Max_Gas_Flow).ToString("0 Gal/min"))
                            End If
                        Else
                            If Model_Type = Z400ModelType.Z6400 Then
                                SB.Append((.Max_Gas_Flow / 10).ToString("0.0 L/min"))
                            Else
                                SB.Append((.Max_Gas_Flow).ToString("0 L/min"))
                            End If
                        End If
                    Case Else
                        Return False
                End Select
                If HasChanged Then SB.Append(" *")
                T.lblMaxGasFlow.Text = SB.ToString

                'Typical Flow (Liquid Mode)
                SB.Clear()
                ' Typical flow applies only to Liquid. It is the mirror image of the
                ' flow-no-signal and low-flow blocks below, which apply only to Gas.
                Select Case Process_Type
                    Case Z400ProcessType.Gas
                        T.Label38.Enabled = False
                        T.lblTypicalFlowPCT.Enabled = False
                        SB.Append("n/a")
                    Case Z400ProcessType.Liquid
                        T.Label38.Enabled = True
                        T.lblTypicalFlowPCT.Enabled = True
                        HasChanged = False
                        If TempLI_Previous IsNot Nothing Then
                            If Not TempLI_Previous.Liquid_Mode_Settings.SetPoint = .Liquid_Mode_Settings.SetPoint Then
                                HasChanged = True
                            End If
                        End If
                        If HasChanged Then SB.Append("* ")
                        ' The percent sign is added outside the format string on purpose. In a
                        ' .NET numeric format, "%" multiplies the value by 100. The "0 " format
                        ' rounds to a whole number and leaves a space, so 45 becomes "45 %".
                        SB.Append(.Liquid_Mode_Settings.SetPoint.ToString("0 ") & "%")
                        If HasChanged Then SB.Append(" *")
                    Case Else
                        Return False
                End Select
                T.lblTypicalFlowPCT.Text = SB.ToString

                'ODORANT DENSITY
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Odorant_Density = .Odorant_Density Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' English density is in hundredths and Metric in thousandths. Example: 650 shows
                ' as "6.50 Lb/Gal"; a Metric 780 shows as "0.780 g/cc".
                If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                    SB.Append((.Odorant_Density / 100).ToString("0.00 Lb/Gal"))
                Else
                    SB.Append((.Odorant_Density / 1000).ToString("0.000 g/cc"))
                End If
                If HasChanged Then SB.Append(" *")
                T.lblOdorantDensity.Text = SB.ToString

                'FLOW NO SIGNAL INJECTION RATE (M/V)
                SB.Clear()
                ' Flow-no-signal settings apply only to Gas. For Liquid, Label7 and the value
                ' label are disabled and the value reads "n/a".
                Select Case Process_Type
                    Case Z400ProcessType.Gas
                        T.Label7.Enabled = True
                        T.lblFlowNoSignal.Enabled = True
                        HasChanged = False
                        If TempLI_Previous IsNot Nothing Then
                            If Not TempLI_Previous.Flow_No_Signal.SetPoint = .Flow_No_Signal.SetPoint Then
                                HasChanged = True
                            End If
                        End If
                        If HasChanged Then SB.Append("* ")
                        SB.Append(.Flow_No_Signal.SetPoint.ToString("0 ") & "%")
                        If HasChanged Then SB.Append(" *")
                    Case Z400ProcessType.Liquid
                        T.Label7.Enabled = False
                        T.lblFlowNoSignal.Enabled = False
                        SB.Append("n/a")
                    Case Else
                        Return False
                End Select
                T.lblFlowNoSignal.Text = SB.ToString
                SB.Clear()
                ' The enable check box is handled by a second Select Case after the setpoint label
                ' has been written. HasChanged is reset here so the setpoint's change state does
                ' not carry over to the check box.
                Select Case Process_Type
                    Case Z400ProcessType.Gas
                        HasChanged = False
                        If TempLI_Previous IsNot Nothing Then
                            If Not TempLI_Previous.Flow_No_Signal.Enabled = .Flow_No_Signal.Enabled Then
                                HasChanged = True
                            End If
                        End If
                        ' A check box has no value text to wrap, so its own Text is used as the
                        ' change marker: a bare "*" when the flag differs from the previous entry,
                        ' and empty otherwise.
                        If HasChanged Then SB.Append("*")
                        T.ckFlowNoSignalEnY.Checked = .Flow_No_Signal.Enabled
                        T.ckFlowNoSignalEnY.Text = SB.ToString
                    Case Z400ProcessType.Liquid
                        ' For Liquid the box is cleared and unmarked, so a state left over from a
                        ' previously shown Gas entry does not remain.
                        T.ckFlowNoSignalEnY.Checked = False
                        T.ckFlowNoSignalEnY.Text = ""
                    Case Else
                        Return False
                End Select


                'LOW FLOW SHTDN
                SB.Clear()
                ' Low-flow shutdown follows the same Gas-only pattern: a setpoint label with "%"
                ' and an enable check box, disabled and blank for Liquid.
                Select Case Process_Type
                    Case Z400ProcessType.Gas
                        T.Label8.Enabled = True
                        T.lblLowFlowSO.Enabled = True
                        HasChanged = False
                        If TempLI_Previous IsNot Nothing Then
                            If Not TempLI_Previous.Low_Flow_Shutoff.SetPoint = .Low_Flow_Shutoff.SetPoint Then
                                HasChanged = True
                            End If
                        End If
                        If HasChanged Then SB.Append("* ")
                        SB.Append(.Low_Flow_Shutoff.SetPoint.ToString("0 ") & "%")
                        If HasChanged Then SB.Append(" *")
                    Case Z400ProcessType.Liquid
                        T.Label8.Enabled = False
                        T.lblLowFlowSO.Enabled = False
                        SB.Append("n/a")
                    Case Else
                        Return False
                End Select
                T.lblLowFlowSO.Text = SB.ToString
                SB.Clear()
                Select Case Process_Type
                    Case Z400ProcessType.Gas
                        HasChanged = False
                        If TempLI_Previous IsNot Nothing Then
                            If Not TempLI_Previous.Low_Flow_Shutoff.Enabled = .Low_Flow_Shutoff.Enabled Then
                                HasChanged = True
                            End If
                        End If
                        If HasChanged Then SB.Append("*")
                        T.ckLowFlowShutoffEnY.Checked = .Low_Flow_Shutoff.Enabled
                        T.ckLowFlowShutoffEnY.Text = SB.ToString
                    Case Z400ProcessType.Liquid
                        T.ckLowFlowShutoffEnY.Checked = False
                        T.ckLowFlowShutoffEnY.Text = ""
                    Case Else
                        Return False
                End Select

                'ODORANT OUTPUT PULSE SETPOINT
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Odorant_Output_Pulse.SetPoint = .Odorant_Output_Pulse.SetPoint Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                    ' The output pulse scale depends on the model. The MODEL check near the top
                    ' has already returned False for any other model, so one of these cases
                    ' matches.
                    Select Case Model_Type
                        Case Z400ModelType.Z6400
                            ' Example: a stored 125 shows as "0.0125 Lb/pulse" on a Z6400
                            ' (÷10000), "0.125 Lb/pulse" on a Z7400 (÷1000) and "1.25 Lb/pulse" on
                            ' a Z8400 or Z9400 (÷100).
                            SB.Append((.Odorant_Output_Pulse.SetPoint / 10000).ToString("0.0000 Lb/pulse"))
                        Case Z400ModelType.Z7400
                            SB.Append((.Odorant_Output_Pulse.SetPoint / 1000).ToString("0.000 Lb/pulse"))
                        Case Z400ModelType.Z8400, Z400ModelType.Z9400
                            SB.Append((.Odorant_Output_Pulse.SetPoint / 100).ToString("0.00 Lb/pulse"))
                    End Select
                Else
                    ' The Metric branch uses the same divisors, so only the unit text changes
                    ' between English and Metric.
                    Select Case Model_Type
                        Case Z400ModelType.Z6400
                            SB.Append((.Odorant_Output_Pulse.SetPoint / 10000).ToString("0.0000 kg/pulse"))
                        Case Z400ModelType.Z7400
                            SB.Append((.Odorant_Output_Pulse.SetPoint / 1000).ToString("0.000 kg/pulse"))
                        Case Z400ModelType.Z8400, Z400ModelType.Z9400
                            SB.Append((.Odorant_Output_Pulse.SetPoint / 100).ToString("0.00 kg/pulse"))
                    End Select
                End If
                If HasChanged Then SB.Append(" *")
                T.lblOutPulse.Text = SB.ToString
                'ODORANT OUTPUT PULSE ENABLE STATUS
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Odorant_Output_Pulse.Enabled = .Odorant_Output_Pulse.Enabled Then
                        HasChanged = True
                    End If
                End If
                ' Unlike the Gas-only boxes above, the output pulse enable box is filled for both
                ' process types.
                If HasChanged Then SB.Append("*")
                T.ckOdorantOutputPulseEnY.Checked = .Odorant_Output_Pulse.Enabled
                T.ckOdorantOutputPulseEnY.Text = SB.ToString


                'ALARM CONFIGURATION TAB

                'LOW INJECTION RATE ALARM
                SB.Clear()
                'Set Point
                HasChanged = False
                ' Each alarm below is shown as a pair: a setpoint label, wrapped with "* " and "
                ' *" when it changed, and an enable check box whose Text is "*" when the flag
                ' changed. Each half is compared separately, so a changed setpoint does not mark
                ' the check box.
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_InJectionRate_Lo.SetPoint = .Alarm_Config_InJectionRate_Lo.SetPoint Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' The injection-rate and tank-level alarm setpoints are whole percentages, with
                ' "%" added outside the format for the reason given for typical flow.
                SB.Append(.Alarm_Config_InJectionRate_Lo.SetPoint.ToString("0 ") & "%")
                If HasChanged Then SB.Append(" *")
                T.lblInjRateLow.Text = SB.ToString
                'Enabled
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_InJectionRate_Lo.Alarm_Enabled = .Alarm_Config_InJectionRate_Lo.Alarm_Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckInjectionRateLowEnY.Checked = .Alarm_Config_InJectionRate_Lo.Alarm_Enabled
                T.ckInjectionRateLowEnY.Text = SB.ToString

                'HIGH INJECTION RATE ALARM
                SB.Clear()
                'Set Point
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_InJectionRate_Hi.SetPoint = .Alarm_Config_InJectionRate_Hi.SetPoint Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                SB.Append(.Alarm_Config_InJectionRate_Hi.SetPoint.ToString("0 ") & "%")
                If HasChanged Then SB.Append(" *")
                T.lblInjRateHigh.Text = SB.ToString
                'Enabled
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_InJectionRate_Hi.Alarm_Enabled = .Alarm_Config_InJectionRate_Hi.Alarm_Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckInjectionRateHighEnY.Checked = .Alarm_Config_InJectionRate_Hi.Alarm_Enabled
                T.ckInjectionRateHighEnY.Text = SB.ToString

                'LOW TANK LEVEL ALARM
                SB.Clear()
                'Set Point
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_Tank_Lo.SetPoint = .Alarm_Config_Tank_Lo.SetPoint Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                SB.Append(.Alarm_Config_Tank_Lo.SetPoint.ToString("0 ") & "%")
                If HasChanged Then SB.Append(" *")
                T.lblTankLevelLow.Text = SB.ToString
                'Enabled
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_Tank_Lo.Alarm_Enabled = .Alarm_Config_Tank_Lo.Alarm_Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckTankLowEnY.Checked = .Alarm_Config_Tank_Lo.Alarm_Enabled
                T.ckTankLowEnY.Text = SB.ToString

                'HIGH TANK LEVEL ALARM
                SB.Clear()
                'Set Point
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_Tank_Hi.SetPoint = .Alarm_Config_Tank_Hi.SetPoint Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                SB.Append(.Alarm_Config_Tank_Hi.SetPoint.ToString("0 ") & "%")
                If HasChanged Then SB.Append(" *")
                T.lblTankLevelHigh.Text = SB.ToString
                'Enabled
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_Tank_Hi.Alarm_Enabled = .Alarm_Config_Tank_Hi.Alarm_Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckTankHighEnY.Checked = .Alarm_Config_Tank_Hi.Alarm_Enabled
                T.ckTankHighEnY.Text = SB.ToString

                'LOW F-V Differential PRESSURE ALARM
                SB.Clear()
                'Set Point
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_InletPress_Lo.SetPoint = .Alarm_Config_InletPress_Lo.SetPoint Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' English shows the raw pressure setpoint as whole Psi. Metric divides by 10, so a
                ' stored 25 shows as "2.5 Bar".
                If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                    SB.Append(.Alarm_Config_InletPress_Lo.SetPoint.ToString("0 Psi"))
                Else
                    SB.Append((.Alarm_Config_InletPress_Lo.SetPoint / 10).ToString("0.0 Bar"))
                End If
                If HasChanged Then SB.Append(" *")
                T.lblFVDiffLow.Text = SB.ToString
                'Enabled
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_InletPress_Lo.Alarm_Enabled = .Alarm_Config_InletPress_Lo.Alarm_Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckInletPressLowEnY.Checked = .Alarm_Config_InletPress_Lo.Alarm_Enabled
                T.ckInletPressLowEnY.Text = SB.ToString

                'HIGH F-V Differential PRESSURE ALARM
                SB.Clear()
                'Set Point
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_InletPress_Hi.SetPoint = .Alarm_Config_InletPress_Hi.SetPoint Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                    SB.Append(.Alarm_Config_InletPress_Hi.SetPoint.ToString("0 Psi"))
                Else
                    SB.Append((.Alarm_Config_InletPress_Hi.SetPoint / 10).ToString("0.0 Bar"))
                End If
                If HasChanged Then SB.Append(" *")
                T.lblFVDiffHigh.Text = SB.ToString
                'Enabled
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_InletPress_Hi.Alarm_Enabled = .Alarm_Config_InletPress_Hi.Alarm_Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckInletPressHighEnY.Checked = .Alarm_Config_InletPress_Hi.Alarm_Enabled
                T.ckInletPressHighEnY.Text = SB.ToString

                'ALARM OUTPUT DELAY
                SB.Clear()
                'Set Point
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_Alarm_Output_Delay.SetPoint = .Alarm_Config_Alarm_Output_Delay.SetPoint Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' The output delay is shown as a whole number of minutes, for example "5 Min".
                SB.Append(.Alarm_Config_Alarm_Output_Delay.SetPoint.ToString("0 Min"))
                If HasChanged Then SB.Append(" *")
                T.lblOutputDly.Text = SB.ToString
                'Enabled
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_Alarm_Output_Delay.Enabled = .Alarm_Config_Alarm_Output_Delay.Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckAlarmOutputDelayEnY.Checked = .Alarm_Config_Alarm_Output_Delay.Enabled
                T.ckAlarmOutputDelayEnY.Text = SB.ToString

                'SIGNAL ALARM ENABLE
                SB.Clear()
                ' The signal, verometer, pump and controller alarm groups have only an enable flag
                ' and no setpoint, so each gets just a check box and its "*" marker.
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_Signal_Alarms.Alarms_Enabled = .Alarm_Config_Signal_Alarms.Alarms_Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckSignalEnY.Checked = .Alarm_Config_Signal_Alarms.Alarms_Enabled
                T.ckSignalEnY.Text = SB.ToString

                'VEROMETER ALARM ENABLE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_Verometer_Alarms.Alarms_Enabled = .Alarm_Config_Verometer_Alarms.Alarms_Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckVerometerEnY.Checked = .Alarm_Config_Verometer_Alarms.Alarms_Enabled
                T.ckVerometerEnY.Text = SB.ToString

                'PUMP ALARM ENABLE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_Pump_Alarms.Alarms_Enabled = .Alarm_Config_Pump_Alarms.Alarms_Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckPumpEnY.Checked = .Alarm_Config_Pump_Alarms.Alarms_Enabled
                T.ckPumpEnY.Text = SB.ToString

                'CONTROLLER ALARM ENABLE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Alarm_Config_Controller_Alarms.Alarms_Enabled = .Alarm_Config_Controller_Alarms.Alarms_Enabled Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckControllerEnY.Checked = .Alarm_Config_Controller_Alarms.Alarms_Enabled
                T.ckControllerEnY.Text = SB.ToString

                'PUMP CALIBRATION TAB

                'CALIBRATED PUMP CAPACITY
                SB.Clear()
                ' The pump calibration tab compares only the two capacity fields. The calibrated
                ' flag and the backpressure get their own markers below.
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Pump_Calibration.Pump_Capacity_English = .Pump_Calibration.Pump_Capacity_English Then
                        HasChanged = True
                    End If
                    If Not TempLI_Previous.Pump_Calibration.Pump_Capacity_Metric = .Pump_Calibration.Pump_Capacity_Metric Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                    SB.Append((.Pump_Calibration.Pump_Capacity_English / 1000).ToString("0.000 Gal/hr"))
                Else
                    SB.Append((.Pump_Calibration.Pump_Capacity_Metric / 1000).ToString("0.000 L/hr"))
                End If
                If HasChanged Then SB.Append(" *")
                T.lblCalPumpCapacity.Text = SB.ToString

                'PUMP CALIBRATED STATUS
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Pump_Calibration.IsCalibrated = .Pump_Calibration.IsCalibrated Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckPumpCalEnY.Checked = .Pump_Calibration.IsCalibrated
                T.ckPumpCalEnY.Text = SB.ToString

                'CALIBRATION BACKPRESSURE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Pump_Calibration.Backpressure = .Pump_Calibration.Backpressure Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' Backpressure uses the same Psi or tenths-of-Bar display as the pressure alarms.
                ' Example: a Metric 69 shows as "6.9 Bar".
                If .OperatingUnits = LogFileItem_Parm.Units_Of_Measure.English Then
                    SB.Append(.Pump_Calibration.Backpressure.ToString("0 Psi"))
                Else
                    SB.Append((.Pump_Calibration.Backpressure / 10).ToString("0.0 Bar"))
                End If
                If HasChanged Then SB.Append(" *")
                T.lblCalBackpressure.Text = SB.ToString

                'SIGNAL INPUT

                'FLOW SIGNAL TYPE
                SB.Clear()
                HasChanged = False
                ' The flow signal type counts as changed when the main type differs. When both
                ' entries are Pulse, it also counts as changed when the PPM/PPS choice differs. If
                ' either entry is Analog, its stored digital subtype is ignored.
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Flow_Signal_Type = .Flow_Signal_Type Then
                        HasChanged = True
                    End If
                    If TempLI_Previous.Flow_Signal_Type = LogFileItem_Parm.Flow_Signal_Cfg.Pulse And .Flow_Signal_Type = LogFileItem_Parm.Flow_Signal_Cfg.Pulse Then
                        If Not TempLI_Previous.Digital_Flow_Signal_Type = .Digital_Flow_Signal_Type Then
                            HasChanged = True
                        End If
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                Select Case .Flow_Signal_Type
                    Case LogFileItem_Parm.Flow_Signal_Cfg.Analog
                        SB.Append("Analog")
                    Case LogFileItem_Parm.Flow_Signal_Cfg.Pulse
                        ' A Pulse signal is labelled with its digital subtype. Any subtype other
                        ' than PPM or PPS returns False, even though the main type was valid.
                        Select Case .Digital_Flow_Signal_Type
                            Case LogFileItem_Parm.Digital_Signal_Cfg.PPM
                                SB.Append("Pulse - PPM")
                            Case LogFileItem_Parm.Digital_Signal_Cfg.PPS
                                SB.Append("Pulse - PPS")
                            Case Else
                                Return False
                        End Select
                    Case Else
                        Return False
                End Select
                If HasChanged Then SB.Append(" *")
                T.lblFlowSignalType.Text = SB.ToString

                'FLOW SIGNAL ZERO CALIBRATED VALUE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Flow_Signal_Cal_Zero.CalValue = .Flow_Signal_Cal_Zero.CalValue Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' The stored calibration value is multiplied by Circuit_Gain_Std to give volts.
                ' The change check still compares the raw stored values, not the scaled ones.
                SB.Append((.Flow_Signal_Cal_Zero.CalValue * Circuit_Gain_Std).ToString("0.00 V"))
                If HasChanged Then SB.Append(" *")
                T.lblFlowSignalZero.Text = SB.ToString
                'FLOW SIGNAL ZERO CALIBRATION STATUS
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Flow_Signal_Cal_Zero.IsCalibrated = .Flow_Signal_Cal_Zero.IsCalibrated Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckSignalZeroEnY.Checked = .Flow_Signal_Cal_Zero.IsCalibrated
                T.ckSignalZeroEnY.Text = SB.ToString

                'FLOW SIGNAL SPAN CALIBRATED VALUE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Flow_Signal_Cal_Span.CalValue = .Flow_Signal_Cal_Span.CalValue Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                SB.Append((.Flow_Signal_Cal_Span.CalValue * Circuit_Gain_Std).ToString("0.00 V"))
                If HasChanged Then SB.Append(" *")
                T.lblFlowSignalSpan.Text = SB.ToString
                'FLOW SIGNAL SPAN CALIBRATION STATUS
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Flow_Signal_Cal_Span.IsCalibrated = .Flow_Signal_Cal_Span.IsCalibrated Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckSignalSpanEnY.Checked = .Flow_Signal_Cal_Span.IsCalibrated
                T.ckSignalSpanEnY.Text = SB.ToString

                'PULSE INPUT SPAN (PPS)
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Pulse_Input_PPS_Span = .Pulse_Input_PPS_Span Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' Both PPS and PPM spans are always shown as whole pulse counts, whatever flow
                ' signal type is selected.
                SB.Append(.Pulse_Input_PPS_Span.ToString("0 Pulses"))
                If HasChanged Then SB.Append(" *")
                T.lblPPSSpan.Text = SB.ToString

                'PULSE INPUT SPAN (PPM)
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Pulse_Input_PPM_Span = .Pulse_Input_PPM_Span Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                SB.Append(.Pulse_Input_PPM_Span.ToString("0 Pulses"))
                If HasChanged Then SB.Append(" *")
                T.lblPPMSpan.Text = SB.ToString

                'BULK SUPPLY PRESSURE
                SB.Clear()
                'Signal Type 
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Bulk_Tank_Signal_Type = .Bulk_Tank_Signal_Type Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' Only an analog 4–20 mA input and the gauge input are recognised. Any other bulk
                ' tank signal type returns False.
                Select Case .Bulk_Tank_Signal_Type
                    Case LogFileItem_Parm.Bulk_Tank_Signal_Cfg.AN_420mA
                        SB.Append("Analog")
                    Case LogFileItem_Parm.Bulk_Tank_Signal_Cfg.Rochester
                        SB.Append("SYNEVAN Gauge")
                    Case Else
                        Return False
                End Select
                If HasChanged Then SB.Append(" *")
                T.lblBulkTankSignal.Text = SB.ToString

                'BULK ZERO CALIBRATED VALUE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Bulk_Tank_Cal_Zero.CalValue = .Bulk_Tank_Cal_Zero.CalValue Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' Bulk tank calibration values use Circuit_Gain_Tank_Input and are shown in
                ' milliamps, unlike the flow signal values, which use the standard gain and volts.
                SB.Append((.Bulk_Tank_Cal_Zero.CalValue * Circuit_Gain_Tank_Input).ToString("0.00 mA"))
                If HasChanged Then SB.Append(" *")
                T.lblBulkZero.Text = SB.ToString
                'BULK ZERO CALIBRATION STATUS
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Bulk_Tank_Cal_Zero.IsCalibrated = .Bulk_Tank_Cal_Zero.IsCalibrated Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckBulkZeroEnY.Checked = .Bulk_Tank_Cal_Zero.IsCalibrated
                T.ckBulkZeroEnY.Text = SB.ToString

                'BULK SPAN CALIBRATED VALUE
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Bulk_Tank_Cal_Span.CalValue = .Bulk_Tank_Cal_Span.CalValue Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                SB.Append((.Bulk_Tank_Cal_Span.CalValue * Circuit_Gain_Tank_Input).ToString("0.00 mA"))
                If HasChanged Then SB.Append(" *")
                T.lblBulkSpan.Text = SB.ToString
                'BULK SPAN CALIBRATION STATUS
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Bulk_Tank_Cal_Span.IsCalibrated = .Bulk_Tank_Cal_Span.IsCalibrated Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckBulkSpanEnY.Checked = .Bulk_Tank_Cal_Span.IsCalibrated
                T.ckBulkSpanEnY.Text = SB.ToString

                'FILL VALVE Z
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Odorant_Inlet_Pressure_Cal_Zero.CalValue = .Odorant_Inlet_Pressure_Cal_Zero.CalValue Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("* ")
                ' The inlet pressure zero uses the same standard gain as the flow signal but is
                ' shown to three decimal places instead of two.
                SB.Append((.Odorant_Inlet_Pressure_Cal_Zero.CalValue * Circuit_Gain_Std).ToString("0.000 V"))
                If HasChanged Then SB.Append(" *")
                T.lblFillValveZ.Text = SB.ToString
                'FILL VALVE Z STATUS
                SB.Clear()
                HasChanged = False
                If TempLI_Previous IsNot Nothing Then
                    If Not TempLI_Previous.Odorant_Inlet_Pressure_Cal_Zero.IsCalibrated = .Odorant_Inlet_Pressure_Cal_Zero.IsCalibrated Then
                        HasChanged = True
                    End If
                End If
                If HasChanged Then SB.Append("*")
                T.ckInletZeroEnY.Checked = .Odorant_Inlet_Pressure_Cal_Zero.IsCalibrated
                T.ckInletZeroEnY.Text = SB.ToString

            End With

            ' Update repaints the form's invalidated areas right away, so the new values show
            ' before control returns to the caller.
            T.Update()

            ' True is reached only when every block above found a recognised value.
            Return True
            Finally
                ' Runs on every exit after SuspendLayout, including the Return False paths and any
                ' exception, so the form never stays with its layout suspended.
                T.ResumeLayout()
            End Try

        End Function


    End Class


End Module
