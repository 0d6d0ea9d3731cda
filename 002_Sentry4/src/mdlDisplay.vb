' Drives the main form's three views (event log, controller communication and monitoring log). It
' records which view is current, resets each view's labels and buttons, and lays out the controls
' from the available window size. It also paints live controller readings onto vertical bar gauges
' and an alarm list. A caller picks a view with SetCurrentScreen and shows it with
' ShowCurrentScreen. InitializeCommScreen has to run before ResizeCommScreen, because in this
' module only it sets the pressure limits that the gauge layout divides by. DisplayRealTimeData is
' the repeated update path: it reads controller state through the Get* functions and hands each
' value to a Show* routine, which formats the text and scales the value onto its bar's integer
' range, while the Alarms array is shared by InitializeCommScreen, ShowAlarms and InAlarmArray.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module mdlDisplay
    ''' <summary>
    ''' Screen identifiers accepted by SetCurrentScreen and tested by ShowCurrentScreen; any other
    ''' value is rejected by the former and ignored by the latter.
    ''' </summary>
    Public Const ScrnLogView As Short = 1
    Public Const ScrnCommView As Short = 2
    Public Const ScrnMonitoringView As Short = 3
    ''' <summary>
    ''' Holds the selected view. It starts at 0, which matches none of the Scrn constants, so
    ''' ShowCurrentScreen changes nothing until SetCurrentScreen has succeeded once.
    ''' </summary>
    Private CurrentScreen As Short
    'Screen sizing parameters
    Public Const TickWidth As Short = 50
    ''' <summary>
    ''' Tick geometry shared by every Draw*Gauge routine, in the PixelsToTwips units those routines
    ''' calculate in. Each tick line runs from Ofst to Ofst + 50, and its label starts 22 further
    ''' right.
    ''' </summary>
    Public Const TickOfst As Short = 22
    'Gauge limit values
    Public Const limitFlow As Short = 125
    ''' <summary>
    ''' Top of the verometer scale in percent. Its text becomes the highest tick label, and the bar
    ''' range is ten times it (InitializeCommScreen sets Max 1120), so readings up to 112.0% fit.
    ''' limitFlow works the same way with a bar Max of 1250.
    ''' </summary>
    Public Const limitVerometer As Short = 112
    ''' <summary>
    ''' The tank bar uses 1000 directly, which matches 100 × 10 tenths of a percent.
    ''' </summary>
    Public Const limitTankLevel As Short = 100
    ''' <summary>
    ''' These two are set at run time, not declared Const, and in this module they are assigned only
    ''' in InitializeCommScreen. DrawTankPressGauge and DrawDiffPressGauge divide by them to place
    ''' their 25 and 50 ticks, so they must hold a nonzero value before ResizeCommScreen draws the
    ''' gauges.
    ''' </summary>
    Public limitTankPress As Single '75 PSIG
    Public limitDiffPress As Single '75 PSIG
    ''' <summary>
    ''' Only limitPressE is assigned to the two limits here. Metric gauges get their 5100 bar range
    ''' inside ShowTankPressure and ShowDiffPressure instead.
    ''' </summary>
    Public Const limitPressE As Single = 75 'English
    Public Const limitPressM As Single = 5.1 'Metric
    ''' <summary>
    ''' Matches the battery bar range: InitBattery sets Max 200, which is 20.0 V counted in tenths.
    ''' </summary>
    Public Const limitBattery As Short = 20
    'Alarm list
    Private Const NumAlarms As Short = 50
    ''' <summary>
    ''' Declared with upper bound NumAlarms, so it has 51 slots (0 to 50). ShowAlarms fills slots
    ''' from 0 with the texts of the alarm bits that are set and blanks the rest. At most 24
    ''' distinct bits are tested there, so the index never passes the bound.
    ''' </summary>
    Private Alarms(NumAlarms) As String
    'Alarm text
    Public Const VerCBText As String = "Vmtr - Vmtr Cable"
    Public Const VerNFText As String = "Vmtr - No Fill"
    Public Const VerSFText As String = "Vmtr - Slow Fill"
    Public Const VerOFText As String = "Vmtr - Over Fill (non-alrm)"
    Public Const VerFRText As String = "Vmtr - Fill Rate (non-alrm)"
    Public Const VerFVText As String = "Vmtr - Fill Valve Fail"
    Public Const VerLKText As String = "Vmtr - Leakage"

    Public Const PmpUPText As String = "Pmp - Under Pump"
    Public Const PmpOPText As String = "Pmp - Over Pump"
    Public Const PmpPFText As String = "Pmp - Pump Failure"

    ''' <summary>
    ''' Signal texts map to AlmSig bits 0 to 4 in ShowAlarms. Bits 1, 3 and 4, the non-alarm ones,
    ''' also turn the flow bar lime in ShowFlow.
    ''' </summary>
    Public Const SigOFText As String = "Sig - Over Flow >125%"
    Public Const SigOFNText As String = "Sig - Over Flow >110% (non-alrm)"
    Public Const SigLSText As String = "Sig - Loss of Signal"
    Public Const SigNFText As String = "Sig - No Flow (non-alrm)"
    Public Const SigLFText As String = "Sig - Low Flow Shut Off (non-alrm)"

    ''' <summary>
    ''' Pressure texts map to AlmPress bits 7 down to 0, in the order declared. Expansion-tank bits
    ''' 5 to 3 and inlet bits 2 to 0 also drive the red state of the two pressure gauges.
    ''' </summary>
    Public Const PressTnkLoText As String = "Tnk - Tank Low"
    Public Const PressTnkHiText As String = "Tnk - Tank High"
    Public Const PressExpHiText As String = "Vmtr - XTank High"
    Public Const PressExpLoText As String = "Vmtr - XTank Low"
    Public Const PressExpCableText As String = "Vmtr - XTank Cable"
    Public Const PressDiffHiText As String = "Vmtr - Odorant Inlet High"
    Public Const PressDiffLoText As String = "Vmtr - Odorant Inlet Low"
    Public Const PressDiffCableText As String = "Vmtr - Odorant Inlet Cable"

    ''' <summary>
    ''' Comes from bit 0 of the general alarm byte, the same bit ShowBattery uses to turn its bar
    ''' red.
    ''' </summary>
    Public Const AlmBATText As String = "Bat - Low Battery"
    Private Const opInit As Short = 1
    Private Const opNorm As Short = 2

    ''' <summary>
    ''' Accepts only the three Scrn constants; any other value returns False and leaves the current
    ''' view as it was. It only records the choice, so ShowCurrentScreen must still be called to
    ''' change which frame is visible.
    ''' </summary>
    Public Function SetCurrentScreen(ByRef i As Short) As Boolean
        If i <> ScrnLogView And i <> ScrnCommView And i <> ScrnMonitoringView Then
            Return False
        Else
            CurrentScreen = i
            Return True
        End If
    End Function
    Public Function GetCurrentScreen() As Short
        Return CurrentScreen
    End Function
    ''' <summary>
    ''' Makes exactly one of the three view frames visible, matching CurrentScreen. An unrecognised
    ''' value, including the initial 0, leaves visibility untouched.
    ''' </summary>
    Public Sub ShowCurrentScreen()
        Select Case CurrentScreen
            Case ScrnLogView
                With frmMain
                    .fraEventLogView.Visible = True
                    .fraMonitoringView.Visible = False
                    .fraCommView.Visible = False
                End With
            Case ScrnMonitoringView
                With frmMain
                    .fraEventLogView.Visible = False
                    .fraMonitoringView.Visible = True
                    .fraCommView.Visible = False
                End With
            Case ScrnCommView
                With frmMain
                    .fraEventLogView.Visible = False
                    .fraMonitoringView.Visible = False
                    .fraCommView.Visible = True
                End With
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Resets the event log view to its empty state. Labels auto-size so that ResizeLogScreen can
    ''' place them by their measured widths, values go back to placeholders, the list is emptied,
    ''' and the toolbar is set for a disconnected state.
    ''' </summary>
    Public Sub InitializeLogScreen()

        With frmMain
            .lblEventStart.BorderStyle = Windows.Forms.BorderStyle.None
            .lblEventStart.AutoSize = True
            .lblEventStartH.AutoSize = True

            .lblEventEnd.BorderStyle = Windows.Forms.BorderStyle.None
            .lblEventEnd.AutoSize = True
            .lblEventEndH.AutoSize = True

            .lblAlarmCt.BorderStyle = Windows.Forms.BorderStyle.None
            .lblAlarmCt.AutoSize = True
            .lblAlarmCtH.AutoSize = True

            .lblAvgInjRate.BorderStyle = Windows.Forms.BorderStyle.None
            .lblAvgInjRate.AutoSize = True
            .lblAvgInjRateH.AutoSize = True

            .lblLowInjRate.BorderStyle = Windows.Forms.BorderStyle.None
            .lblLowInjRate.AutoSize = True
            .lblLowInjRateH.AutoSize = True

            .lblHiInjRate.BorderStyle = Windows.Forms.BorderStyle.None
            .lblHiInjRate.AutoSize = True
            .lblHiInjRateH.AutoSize = True

            .lblTotalOdorant.BorderStyle = Windows.Forms.BorderStyle.None
            .lblTotalOdorant.AutoSize = True
            .lblTotalOdorantH.AutoSize = True

            .lblLocation.BorderStyle = Windows.Forms.BorderStyle.None
            .lblLocation.AutoSize = True
            .lblLocationH.AutoSize = True

            .lblSerNum.BorderStyle = Windows.Forms.BorderStyle.None
            .lblSerNum.AutoSize = True
            .lblSerNumH.AutoSize = True

            .lblLogStart.BorderStyle = Windows.Forms.BorderStyle.None
            .lblLogStart.AutoSize = True
            .lblLogStartH.AutoSize = True

            .lblLogEnd.BorderStyle = Windows.Forms.BorderStyle.None
            .lblLogEnd.AutoSize = True
            .lblLogEndH.AutoSize = True

            ' Placeholders are set after AutoSize is turned on, so label widths now reflect these
            ' strings. A later ResizeLogScreen lays out from these widths until real data replaces
            ' them.
            .lblAlarmCt.Text = "0"
            .lblEventEnd.Text = "--/--/---- (--:--)"
            .lblEventStart.Text = "--/--/---- (--:--)"
            .lblTotalOdorant.Text = "n/a"
            .lblAvgInjRate.Text = "n/a"
            .lblLowInjRate.Text = "n/a"
            .lblHiInjRate.Text = "n/a"
            .lblLocation.Text = "n/a"
            .lblSerNum.Text = "n/a"
            .lblLogStart.Text = "n/a"
            .lblLogEnd.Text = "n/a"

            .lvEventLog.Items.Clear()
            ' Only the first column heading is set here. ResizeLogScreen later sizes columns 0 to
            ' 2 by index, so the list view must have at least three columns.
            .lvEventLog.Columns(0).Text = "Event"

            'Menu

            .tbMain.Items(2).Enabled = False 'Communication disconnect
            ' Toolbar buttons are addressed by position, and the trailing comments are the only
            ' link to which button each index means. Inserting or reordering toolbar items changes
            ' which buttons these lines switch.
            .tbMain.Items(6).Enabled = False 'Modify Calibration
            .tbMain.Items(7).Enabled = False 'Modify parameter
            .tbMain.Items(8).Enabled = False 'Load parameter set
            .tbMain.Items(9).Enabled = False 'Save parameter set
            .tbMain.Items(10).Enabled = False 'Erase parameter set
            .tbMain.Items(5).Enabled = True 'Start Log settings
            .tbMain.Items(11).Enabled = True 'Help
            .tbMain.Items(4).Enabled = True 'Import Data

            ' All four menu entries are made visible here; nothing in this routine hides them.
            .mnuViewCommunications.Visible = True
            .mnuViewRemoteMonitor.Visible = True
            .mnuSetupParameterFiles.Visible = True
            .mnuSetupCommunication.Visible = True

        End With
    End Sub
    ''' <summary>
    ''' Puts the communication view into its disconnected state. It clears every Alarms slot, resets
    ''' status text and placeholders, sets each gauge's range and scale labels, and leaves Connect
    ''' as the only enabled command. It also assigns limitTankPress and limitDiffPress, which the
    ''' pressure gauge drawing in ResizeCommScreen divides by, so it has to run before that layout.
    ''' </summary>
    Public Sub InitializeCommScreen()
        Dim Cnt As Short
        ' Runs through NumAlarms inclusive, so all 51 slots are blanked. ShowAlarms only blanks
        ' slots 0 to 49 on each call.
        For Cnt = 0 To NumAlarms
            Alarms(Cnt) = ""
        Next Cnt

        With frmMain
            .mnuSetup.Enabled = True

            'Menu
            .tbMain.Items(11).Enabled = True 'Help


            .lblSysStatusH.AutoSize = True
            .lblSysStatus.AutoSize = True
            .lblSysStatus.BorderStyle = Windows.Forms.BorderStyle.None

            .lblSysConfigH.AutoSize = True
            .lblSysConfig.AutoSize = True
            .lblSysConfig.BorderStyle = Windows.Forms.BorderStyle.None

            .lblSysLocationH.AutoSize = True
            .lblSysLocation.AutoSize = True
            .lblSysLocation.BorderStyle = Windows.Forms.BorderStyle.None

            .lblConnectionH.AutoSize = True
            .lblConnection.AutoSize = True
            .lblConnection.BorderStyle = Windows.Forms.BorderStyle.None

            .lblUnitNameH.AutoSize = True
            .lblUnitName.AutoSize = True
            .lblUnitName.BorderStyle = Windows.Forms.BorderStyle.None

            .lblSysModelH.AutoSize = True
            .lblSysModel.AutoSize = True
            .lblSysModel.BorderStyle = Windows.Forms.BorderStyle.None

            .lblSysSerNumH.AutoSize = True
            .lblSysSerNum.AutoSize = True
            .lblSysSerNum.BorderStyle = Windows.Forms.BorderStyle.None

            .lblSysTimeH.AutoSize = True
            .lblSysTime.AutoSize = True
            .lblSysTime.BorderStyle = Windows.Forms.BorderStyle.None

            .lblSysDateH.AutoSize = True
            .lblSysDate.AutoSize = True
            .lblSysDate.BorderStyle = Windows.Forms.BorderStyle.None

            .lblModulePresentH.AutoSize = True
            .lblModulePresent.AutoSize = True
            .lblModulePresent.BorderStyle = Windows.Forms.BorderStyle.None

            .lblRemoteInhibitH.AutoSize = True
            .lblRemoteInhibit.AutoSize = True
            .lblRemoteInhibit.BorderStyle = Windows.Forms.BorderStyle.None

            .lblAlarmsH.AutoSize = True

            .lblTankH.AutoSize = True
            .lblTankVal.AutoSize = True

            .lblFlowH.AutoSize = True
            .lblFlowVal.AutoSize = True

            .lblVerometerH.AutoSize = True
            .lblVerometerVal.AutoSize = True

            .lblTankPressH.AutoSize = True
            .lblTankPressVal.AutoSize = True

            .lblPressDiffH.AutoSize = True
            .lblPressDiffVal.AutoSize = True

            .lblBatteryH.AutoSize = True
            .lblBatteryVal.AutoSize = True


            .lblTimeToStrokeH.AutoSize = True
            .lblTimeToStroke.AutoSize = True
            .lblTimeToStroke.BorderStyle = Windows.Forms.BorderStyle.None

            .lblStrokeRateH.AutoSize = True
            .lblStrokeRate.AutoSize = True
            .lblStrokeRate.BorderStyle = Windows.Forms.BorderStyle.None

            .lblSysStrokeCountH.AutoSize = True
            .lblSysStrokeCount.AutoSize = True
            .lblSysStrokeCount.BorderStyle = Windows.Forms.BorderStyle.None

            .lblTotOdorantInjH.AutoSize = True
            .lblTotOdorantInj.AutoSize = True
            .lblTotOdorantInj.BorderStyle = Windows.Forms.BorderStyle.None

            'Initialize label values
            .lblSysStatus.Text = "No Connection"
            ' Status colour returns to the normal text colour here. ShowSysStatus later switches
            ' it to yellow for the standby and remote-inhibit codes.
            .lblSysStatus.ForeColor = Drawing.SystemColors.ControlText
            .lblSysConfig.Text = "n/a"
            .lblConnection.Text = "n/a"
            .lblUnitName.Text = "n/a"
            .lblSysLocation.Text = "n/a"
            .lblSysModel.Text = "n/a"
            .lblSysSerNum.Text = "n/a"
            .lblSysTime.Text = "n/a"
            .lblSysDate.Text = "n/a"
            .lblModulePresent.Text = "n/a"
            .lblRemoteInhibit.Text = "n/a"

            ' The alarm list starts empty. ShowAlarms then adds and removes entries to keep it in
            ' step with the controller bits.
            .lbAlarms.Items.Clear()
            .lblTimeToStroke.Text = "n/a"
            .lblStrokeRate.Text = "n/a"
            .lblSysStrokeCount.Text = "n/a"
            .lblTotOdorantInj.Text = "n/a"

            ' Each of these placeholders is overwritten by the blank " " text set in its gauge
            ' block below, or by InitBattery for the battery. What shows until the first reading
            ' is therefore the blank text.
            .lblTankVal.Text = "xxx %"
            .lblBatteryVal.Text = "xx.x V"
            .lblVerometerVal.Text = "xx %"
            .lblTankPressVal.Text = "xx psi"
            .lblPressDiffVal.Text = "xx psi"

            'Flow Gauge
            .lblFlowH.Text = "Flow" & vbLf & " "
            .lblFlowH.AutoSize = True
            .lblFlowVal.Text = " "
            .lblFlowVal.AutoSize = True
            ' Value is reset to Min before Max changes, so the bar starts empty whatever range it
            ' had before.
            .cprgFlow.Value = .cprgFlow.Min
            ' Bar ranges are kept in tenths of the displayed unit: Max 1250 covers 125%.
            ' ShowFlow's Int(Level * 10 + 0.5) maps 100% to 1000, which is 0.2 of the bar height
            ' below the top, where DrawFlowGauge puts the "100" tick.
            .cprgFlow.Max = 1250
            .lblFlowMin.Text = "0"
            .lblFlowMid.Text = "50"
            .lblFlowTop.Text = "100"
            ' The top label is built from limitFlow, but the 1250 range above is a literal. The
            ' two must be changed together to stay consistent.
            .lblFlowMax.Text = bralalixFormat(CType(limitFlow, Object), "0")

            'Pump Displacement Gauge
            .lblPumpDisplacementH.Text = "Pump" & vbLf & "Displacement"
            .lblPumpDisplacementH.AutoSize = True
            .lblPumpDisplacementVal.Text = " "
            .lblPumpDisplacementVal.AutoSize = True
            .cprgPumpDisp.Value = .cprgPumpDisp.Min
            ' Range 1300 stands for 130% of the set displacement. ShowPumpDisplacement scales each
            ' reading so that the setting lands at 1000, and DrawPumpDisplacementGauge places the
            ' fixed -80%, -30%, Nom and +30% labels at the matching fractions of this range.
            .cprgPumpDisp.Max = 1300
            .lblPumpDispMin.Text = "0"
            .lblPumpDispLow2.Text = "-80%"
            .lblPumpDispLow.Text = "-30%"
            ' Nom is a placeholder; ShowPumpDisplacement replaces it with the formatted set
            ' displacement on every update.
            .lblPumpDispNom.Text = "Nom"
            .lblPumpDispHigh.Text = "+30%"

            'Verometer Gauge (was Fill Rate Gauge)
            .lblVerometerH.Text = "Verometer" & vbLf & "Level"
            .lblVerometerH.AutoSize = True
            .lblVerometerVal.Text = " "
            .lblVerometerVal.AutoSize = True
            .cprgVerometer.Value = .cprgVerometer.Min
            ' 1120 is limitVerometer × 10. Readings are in tenths of a percent, so 112.0% fills
            ' the bar.
            .cprgVerometer.Max = 1120
            .lblVerometerMin.Text = "0"
            .lblVerometerMid.Text = "50"
            .lblVerometerTop.Text = "100"
            .lblVerometerMax.Text = bralalixFormat(CType(limitVerometer, Object), "0")

            'Storage Tank Gage
            .lblTankH.Text = "Bulk Storage" & vbLf & "Level"
            .lblTankH.AutoSize = True
            .lblTankVal.Text = " "
            .lblTankVal.AutoSize = True
            .cprgTank.Value = .cprgTank.Min
            ' The tank bar covers 0 to 100.0% in tenths with no headroom above, so ShowTankLevel
            ' clamps anything above 100% to the top.
            .cprgTank.Max = 1000
            .lblTankMin.Text = "0"
            .lblTankMid.Text = "50"
            .lblTankMax.Text = "100"

            'Tank Pressure Gauge
            .lblTankPressH.Text = "Expansion" & vbLf & "Tank"
            .lblTankPressH.AutoSize = True
            .lblTankPressVal.Text = " "
            .lblTankPressVal.AutoSize = True
            .cprgTankPress.Value = .cprgTankPress.Min

            ' Both pressure limits start in English units. ShowTankPressure and ShowDiffPressure
            ' switch Max and the labels for metric on each reading but never change these limits,
            ' so tick positions stay those computed for 75. They still fit metric because 25/75
            ' equals 1.7/5.1.
            limitTankPress = limitPressE
            ' Max = 75 × 10 = 750, the same English range the update routines set.
            .cprgTankPress.Max = limitTankPress * 10
            .lblTankPressMin.Text = "0"
            .lblTankPressMid.Text = "25"
            .lblTankPressMid2.Text = "50"
            .lblTankPressMax.Text = "75"

            'Pressure Differential Gauge
            .lblPressDiffH.Text = "Odorant" & Chr(13) & "Inlet"
            .lblPressDiffH.AutoSize = True
            .lblPressDiffVal.Text = " "
            .lblPressDiffVal.AutoSize = True
            .cprgDiffPress.Value = .cprgDiffPress.Min

            limitDiffPress = limitPressE '75 PSIG
            .cprgDiffPress.Max = limitDiffPress * 10
            .lblDiffPressMin.Text = "0"
            .lblDiffPressMid.Text = "25"
            .lblDiffPressMid2.Text = "50"
            .lblDiffPressMax.Text = "75"

            'Buttons
            .cmdConnect.Enabled = True
            ' Initial button set, with Connect as the only enabled command. The paired buttons
            ' (Connect/Disconnect, Start/Stop pump, Standby/Exit standby, Fill/Stop fill) share
            ' one Left position in ResizeCommScreen, so Visible decides which button of each pair
            ' the user sees.
            .cmdConnect.Visible = True
            .cmdDisconnect.Enabled = False
            .cmdDisconnect.Visible = False
            .cmdStandby.Enabled = False
            .cmdStandby.Visible = True
            .cmdExitStandby.Enabled = False
            .cmdExitStandby.Visible = False
            .cmdStartPump.Enabled = False
            .cmdStartPump.Visible = True
            .cmdStopPump.Enabled = False
            .cmdStopPump.Visible = False
            .cmdReset.Enabled = False
            .cmdFill.Enabled = False
            .cmdFill.Visible = True
            .cmdStopFill.Visible = False
            .cmdStopFill.Enabled = False
            .cmdModule.Enabled = False
            .cmdDetails.Enabled = False
            .cmdSwitch.Visible = True
            .cmdSwitch.Enabled = False
        End With
        ' The battery gauge reset lives in its own routine and runs after the With block; it sets
        ' the battery bar Max to 200.
        InitBattery()
    End Sub

    ''' <summary>
    ''' Resets the monitoring view's date labels and empties its list before LoadMonitoringLogFile
    ''' fills it again. Clearing first means a reload does not append to stale rows.
    ''' </summary>
    Public Sub InitializeMonitoringScreen()

        With frmMain
            .lblLogFromH.AutoSize = True
            .lblLogFrom.AutoSize = True
            .lblLogFrom.BorderStyle = Windows.Forms.BorderStyle.None
            .lblLogFrom.Text = "--/--/---- (--:--)"
            .lblLogToH.AutoSize = True
            .lblLogTo.AutoSize = True
            .lblLogTo.BorderStyle = Windows.Forms.BorderStyle.None
            .lblLogTo.Text = "--/--/---- (--:--)"
            .lvMonitoringLog.Items.Clear()

        End With

        LoadMonitoringLogFile()
    End Sub
    ''' <summary>
    ''' The battery bar counts tenths of a volt: Max 200 is 20.0 V. DrawBatteryGauge places the 10
    ''' and 15 labels half and a quarter of the way down the bar, which is 100 and 150 units from
    ''' the bottom.
    ''' </summary>
    Public Sub InitBattery()
        With frmMain
            .lblBatteryH.Text = "Battery" & vbLf & " "
            .lblBatteryH.AutoSize = True
            .lblBatteryVal.Text = " "
            .lblBatteryVal.AutoSize = True
            .cprgBattery.Value = .cprgBattery.Min
            .cprgBattery.Max = 200
            .lblBatteryMin.Text = "0"
            .lblBatteryMid.Text = "10"
            .lblBatteryNom.Text = "15"
            .lblBatteryMax.Text = "20"

        End With

    End Sub

    ''' <summary>
    ''' Draws a 3-wide black line directly on frmMain with a fresh Graphics object, then disposes
    ''' the pen and the Graphics at once. Drawing done this way is not kept by the form, so after a
    ''' repaint over that area the line shows again only if it is drawn again.
    ''' </summary>
    Public Sub DrawLineFloat(ByRef x1 As Single, ByRef y1 As Single, ByRef x2 As Single, ByRef y2 As Single)
        Dim LinePen As New Pen(Color.Black, 3)
        Dim GfxPanel As Graphics = frmMain.CreateGraphics()
        GfxPanel.DrawLine(LinePen, x1, y1, x2, y2)
        LinePen.Dispose()
        GfxPanel.Dispose()
    End Sub

    ''' <summary>
    ''' Puts the trimmed model code from MakeModelText into the model label and always returns True.
    ''' </summary>
    Public Function ShowModel(ByRef UType As Short, ByRef UMode As Short) As Boolean
        frmMain.lblSysModel.Text = VB.Trim(MakeModelText(UType, UMode))
        Return True
    End Function
    ''' <summary>
    ''' Builds the model code from a four-character base chosen by UType and a two-letter suffix
    ''' chosen by UMode; an unknown value gives asterisks in its part. Example: UType 2 with UMode 3
    ''' gives "7300" &amp; "LE" = "7300LE", while UType 9 with UMode 0 gives "******".
    ''' </summary>
    Public Function MakeModelText(ByRef UType As Short, ByRef UMode As Short) As String
        Select Case UType
            Case 4
                MakeModelText = "0000"
            Case 1
                MakeModelText = "6300"
            Case 2
                MakeModelText = "7300"
            Case 3
                MakeModelText = "8300"
            Case Else
                MakeModelText = "****"
        End Select
        Select Case UMode
            Case 1
                MakeModelText = MakeModelText & "GE"
            Case 2
                MakeModelText = MakeModelText & "GM"
            Case 3
                MakeModelText = MakeModelText & "LE"
            Case 4
                MakeModelText = MakeModelText & "LM"
            Case Else
                MakeModelText = MakeModelText & "**"
        End Select
    End Function

    ''' <summary>
    ''' The two separate tests cover both Boolean values, so the label is rewritten on every call.
    ''' </summary>
    Public Function ShowModuleStatus(ByRef Stat As Boolean) As Boolean
        If Stat = False Then frmMain.lblModulePresent.Text = "No"
        If Stat = True Then frmMain.lblModulePresent.Text = "Yes"
        Return True
    End Function

    Public Function ShowRemoteInhibitStatus(ByRef Stat As Boolean) As Boolean
        If Stat = False Then frmMain.lblRemoteInhibit.Text = "No"
        If Stat = True Then frmMain.lblRemoteInhibit.Text = "Yes"
        Return True
    End Function
    ''' <summary>
    ''' Writes the time to the next stroke, then overrides it with -Paused- when bit 2 (value 4) of
    ''' SysStat is set. In DisplayRealTimeData that bit is set only in the standby/inhibit branch,
    ''' for example for the remote inhibit codes 4 and 6.
    ''' </summary>
    Public Function ShowTimeToStroke(ByRef Tm As Integer, ByRef SysStat As Short) As Boolean
        frmMain.lblTimeToStroke.Text = MakeTimeToStrokeText(Tm)
        If (SysStat And (2 ^ 2)) Then
            frmMain.lblTimeToStroke.Text = "-Paused-"
        End If
        Return True
    End Function
    ''' <summary>
    ''' Zero means the stroke is due now and shows *STROKE*. Any other value, negatives included,
    ''' goes through bralalixFormat with pattern "0" and gets a " sec" suffix.
    ''' </summary>
    Public Function MakeTimeToStrokeText(ByRef Tm As Integer) As String
        If Tm = 0 Then
            MakeTimeToStrokeText = "*STROKE*"
        Else
            MakeTimeToStrokeText = bralalixFormat(CType(Tm, Object), "0") & " sec"
        End If
    End Function
    Public Function ShowStrokeRate(ByRef Tm As Integer) As Boolean
        frmMain.lblStrokeRate.Text = bralalixFormat(CType(Tm, Object), "0") & " sec"
        Return True
    End Function
    ''' <summary>
    ''' Used for configuration 5, where MakeSysConfigText renames the heading above lblTimeToStroke
    ''' to "Accum. Flow:". The volume gets a gallons suffix for unit mode 3 and a litres suffix for
    ''' every other mode.
    ''' </summary>
    Public Function ShowVolTilStroke(ByRef V As Integer, ByRef UMode As Short) As Boolean
        Dim uV As String
        If UMode = 3 Then
            uV = " Gal."
        Else
            uV = " Ltr."
        End If
        frmMain.lblTimeToStroke.Text = bralalixFormat(CType(V, Object), "0") & uV
    End Function
    ''' <summary>
    ''' Counterpart for lblStrokeRate, whose heading becomes "Flow Reqd. for Stroke:" under
    ''' configuration 5. The same unit rule applies: mode 3 gives Gal. and all other modes give Ltr.
    ''' </summary>
    Public Function ShowVolToStroke(ByRef V As Integer, ByRef UMode As Short) As Boolean
        Dim uV As String
        If UMode = 3 Then
            uV = " Gal."
        Else
            uV = " Ltr."
        End If
        frmMain.lblStrokeRate.Text = bralalixFormat(CType(V, Object), "0") & uV
    End Function
    Public Function ShowStrokeCount(ByRef Count As Integer) As Boolean
        frmMain.lblSysStrokeCount.Text = bralalixFormat(CType(Count, Object), "0")
        Return True
    End Function
    Public Function ShowSerialNumber(ByRef SerNum As Integer) As Boolean
        frmMain.lblSysSerNum.Text = bralalixFormat(CType(SerNum, Object), "00000")
        Return True
    End Function
    ''' <summary>
    ''' Text comes from MakeSysStatusText. The colour is reset for codes 0 and 1 and turned yellow
    ''' for 2, 4 and 6. Any other value, for example 3, gets empty text and keeps whatever colour
    ''' the label already had.
    ''' </summary>
    Public Function ShowSysStatus(ByRef Stat As Short) As Boolean
        frmMain.lblSysStatus.Text = MakeSysStatusText(Stat)
        Select Case Stat
            Case 0, 1 'Stopped, Running
                frmMain.lblSysStatus.ForeColor = Drawing.SystemColors.ControlText
            Case 2, 4, 6 'Standby, Remote inhibit (2 or 4 or 6)
                frmMain.lblSysStatus.ForeColor = System.Drawing.Color.Yellow
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Maps exact codes only: 0 is Stopped, 1 Running, 2 Standby, and 4 or 6 Remote Inhibit. Other
    ''' combinations such as 3 or 5 return the empty string assigned at the start.
    ''' </summary>
    Public Function MakeSysStatusText(ByRef Stat As Short) As String
        MakeSysStatusText = ""
        Select Case Stat
            Case 0
                MakeSysStatusText = "Stopped"
            Case 1
                MakeSysStatusText = "Running"
            Case 2
                MakeSysStatusText = "Standby"
            Case 4, 6
                MakeSysStatusText = "Remote Inhibit"
        End Select
    End Function
    Public Function ShowSysTimeDate(ByRef Time1 As Date, ByRef Date1 As Date) As Boolean
        frmMain.lblSysTime.Text = bralalixFormat(CType(Time1, Object), "HH:mm:ss")
        frmMain.lblSysDate.Text = bralalixFormat(CType(Date1, Object), "MM/dd/yy")
        Return True
    End Function
    Public Function ShowTotalOdorant(ByRef UType As Short, ByRef UMode As Short, ByRef TotalOdorant As Single) As Boolean
        frmMain.lblTotOdorantInj.Text = MakeTotalOdorantString(UType, UMode, TotalOdorant)
        Return True
    End Function
    ''' <summary>
    ''' The number pattern depends on the unit type: "0.000" for types 1 and 2 and "0.00" for type
    ''' 3, while type 4 or any other value leaves Precis empty. The unit follows the mode: 1 or 3
    ''' give Lbs, 2 or 4 give kg, and unknown modes fall back to Lbs.
    ''' </summary>
    Public Function MakeTotalOdorantString(ByRef UType As Short, ByRef UMode As Short, ByRef TotalOdorant As Single) As String
        Dim Precis As String = "", uV As String
        Select Case UType 'Unit Type: 1, 2 ,or 3 => Proportional by volume; 4 => Proportional by time
            Case 1
                Precis = "0.000" '6300
            Case 2
                Precis = "0.000" '7300
            Case 3
                Precis = "0.00" '8300
        End Select
        Select Case UMode
            Case 1, 3 'English mode (lbs)
                uV = " Lbs"
            Case 2, 4 'Metric mode (Kg)
                uV = " kg"
            Case Else
                uV = " Lbs"
        End Select
        MakeTotalOdorantString = bralalixFormat(CType(TotalOdorant, Object), Precis) & uV
    End Function
    ''' <summary>
    ''' Shows pump displacement as text and as a bar whose full range is 130% of the set
    ''' displacement. When pump alarm bit 2 (stall) is set, the measured value is shown; otherwise
    ''' the setting is shown with a leading asterisk. The Nom tick label always follows the setting.
    ''' </summary>
    Public Sub ShowPumpDisplacement(ByRef Measured As Single, ByRef Setting As Single, ByRef Alarm As Byte, ByRef PumpAlarm As Byte, ByRef UType As Short)
        Dim i As Short
        Dim M As Single, m2 As Single
        Dim Precis As String = ""
        ' Errors are trapped so that a zero or extreme setting cannot stop the update. The check
        ' after the scaling step exits before the bar is touched.
        On Error Resume Next
        Err.Clear()
        ' UType picks the number pattern here with one more decimal place than
        ' MakeTotalOdorantString uses; an unknown type leaves Precis empty.
        Select Case UType
            Case 1
                Precis = "0.0000"
            Case 2
                Precis = "0.000"
            Case 3
                Precis = "0.00"
        End Select

        If (PumpAlarm And (2 ^ 2)) Then 'Pump stall occurred
            frmMain.lblPumpDisplacementVal.Text = bralalixFormat(CType(Measured, Object), Precis) & " cc"
        Else 'Controller is operating at the set pump displacement
            frmMain.lblPumpDisplacementVal.Text = "* " & bralalixFormat(CType(Setting, Object), Precis) & " cc"
        End If
        frmMain.lblPumpDispNom.Text = bralalixFormat(CType(Setting, Object), Precis)
        ' M is 130% of the setting and m2 is the value of one of the 1300 bar units. Example: a
        ' setting of 0.5 gives M 0.65 and m2 0.0005. A measured 0.5 then becomes Int(1000 + 0.5) =
        ' 1000 (Nom), 0.35 becomes 700 (-30%) and 0.1 becomes 200 (-80%), matching the tick
        ' fractions in DrawPumpDisplacementGauge.
        M = Setting * 1.3
        m2 = M / 1300
        ' With a zero setting m2 is 0, the Single division gives a non-finite value, and its
        ' conversion to Short fails. The same happens for results above 32767. Either way Err is
        ' set and the next line exits with the bar unchanged.
        i = Int(Measured / m2 + 0.5)
        If Err.Number <> 0 Then Err.Clear() : Exit Sub
        ' Clamps against the literal 1300 rather than reading Max, so it must change together with
        ' InitializeCommScreen's 1300.
        If i > 1300 Then i = 1300
        If i < 0 Then i = 0
        ' Bit 1 (value 2) of the general alarm byte selects the loss-of-signal display.
        If (Alarm And (2 ^ 1)) = False Then 'Normal operation, no loss of signal
            If frmMain.cprgPumpDisp.Value <> i Then frmMain.cprgPumpDisp.Value = i
            ' The test compares with Color.Blue but assigns Resources.FgDarkColor, so the
            ' assignment runs on every call unless that colour equals Blue.
            If Not frmMain.cprgPumpDisp.BarColorSolid.Equals(Color.Blue) Then frmMain.cprgPumpDisp.BarColorSolid = Resources.FgDarkColor
        Else 'Loss of signal
            ' During loss of signal the bar keeps at least 1% of its range (13 of 1300), so a red
            ' sliver stays visible even at zero.
            If i < 0.01 * frmMain.cprgPumpDisp.Max Then i = 0.01 * frmMain.cprgPumpDisp.Max
            If frmMain.cprgPumpDisp.Value <> i Then frmMain.cprgPumpDisp.Value = i
            If Not frmMain.cprgPumpDisp.BarColorSolid.Equals(Color.Red) Then frmMain.cprgPumpDisp.BarColorSolid = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' Shows the verometer level in percent, or "* Fill *" while background status bit 3 (value 8)
    ''' reports filling. It also colours the bar: dark for normal, red for general alarm bit 2, and
    ''' lime for the non-alarm verometer states or filling.
    ''' </summary>
    Public Sub ShowVerometer(ByRef Level As Single, ByRef Alarm As Byte, ByRef BkStat As Byte, _
                                  ByRef VerStat As Byte, ByRef PressStat As Byte)
        'Normal operation
        Dim i As Short
        ' Negative levels are raised to zero. Level is ByRef, so a variable passed by the caller
        ' changes too. There is no error trap here, so a level large enough to overflow Short at
        ' the scaling step raises an error to the caller.
        If Level < 0 Then Level = 0
        If BkStat And (2 ^ 3) Then 'Filling
            frmMain.lblVerometerVal.Text = "* Fill *"
        Else
            frmMain.lblVerometerVal.Text = bralalixFormat(CType(Level, Object), "0.0") & "%"
        End If
        ' Tenths of a percent: 50.0% gives 500. On the 1120 range that sits 0.5536 of the height
        ' below the top, the fraction DrawVerometerGauge uses for the 50 tick.
        i = Int(Level * 10 + 0.5)
        If i > frmMain.cprgVerometer.Max Then i = frmMain.cprgVerometer.Max
        If i < 0 Then i = 0
        ' The normal display needs all four clear: general alarm bit 2, verometer bits 3 and 4
        ' (the over-fill and fill-rate non-alarm texts), and the filling bit.
        If (((Alarm And (2 ^ 2)) = False) And ((VerStat And (2 ^ 3)) = False) And ((VerStat And (2 ^ 4)) = False) _
            And ((BkStat And (2 ^ 3)) = False)) Then
            If frmMain.cprgVerometer.Value <> i Then frmMain.cprgVerometer.Value = i
            If Not frmMain.cprgVerometer.BarColorSolid.Equals(Color.Blue) Then frmMain.cprgVerometer.BarColorSolid = Resources.FgDarkColor
        ElseIf ((PressStat <> 0) And (VerStat = 0) And ((BkStat And (2 ^ 3)) = False)) Then
            If frmMain.cprgVerometer.Value <> i Then frmMain.cprgVerometer.Value = i
            If Not frmMain.cprgVerometer.BarColorSolid.Equals(Color.Blue) Then frmMain.cprgVerometer.BarColorSolid = Resources.FgDarkColor
        Else
            ' In the fault or filling display the bar keeps at least 1% of its range. That is
            ' 11.2, stored in the Short as 11, so the coloured sliver remains visible.
            If i < 0.01 * frmMain.cprgVerometer.Max Then i = 0.01 * frmMain.cprgVerometer.Max
            If frmMain.cprgVerometer.Value <> i Then frmMain.cprgVerometer.Value = i
            ' Red only for the general alarm bit. The remaining cases, over-fill, fill rate or
            ' filling without that alarm, show lime.
            If (Alarm And (2 ^ 2)) Then
                If Not frmMain.cprgVerometer.BarColorSolid.Equals(Color.Red) Then frmMain.cprgVerometer.BarColorSolid = Color.Red
            Else
                If Not frmMain.cprgVerometer.BarColorSolid.Equals(Color.Lime) Then frmMain.cprgVerometer.BarColorSolid = Color.Lime
            End If
        End If
    End Sub
    ''' <summary>
    ''' Tank level is shown in tenths of a percent on a 1000 range. General alarm bit 4 (value 16)
    ''' means loss of signal and turns the bar red with a floor of 10, which is 1% of 1000.
    ''' </summary>
    Public Sub ShowTankLevel(ByRef Level As Single, ByRef Alarm As Byte)
        'Normal operation
        Dim i As Short
        ' Errors are trapped without any later check. If the scaling overflows Short, i keeps its
        ' starting 0, and the bar goes to the bottom, or to the 1% floor on loss of signal.
        On Error Resume Next
        frmMain.lblTankVal.Text = bralalixFormat(Level, "0.0") & "%"
        i = Int(Level * 10 + 0.5)
        If i > frmMain.cprgTank.Max Then i = frmMain.cprgTank.Max
        If i < 0 Then i = 0
        If (Alarm And (2 ^ 4)) = False Then 'No loss of signal
            If frmMain.cprgTank.Value <> i Then frmMain.cprgTank.Value = i
            If Not frmMain.cprgTank.BarColorSolid.Equals(Color.Blue) Then frmMain.cprgTank.BarColorSolid = Resources.FgDarkColor
        Else 'Loss of signal
            If i < 0.01 * frmMain.cprgTank.Max Then i = 0.01 * frmMain.cprgTank.Max
            If frmMain.cprgTank.Value <> i Then frmMain.cprgTank.Value = i
            If Not frmMain.cprgTank.BarColorSolid.Equals(Color.Red) Then frmMain.cprgTank.BarColorSolid = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' Flow is shown in tenths of a percent on a 1250 range (0 to 125%); for example, 87.34% gives
    ''' Int(873.4 + 0.5) = 873. The bar is red for general alarm bit 3, lime for signal bits 1, 3 or
    ''' 4 without that alarm, and dark otherwise.
    ''' </summary>
    Public Sub ShowFlow(ByRef Level As Single, ByRef Alarm As Byte, ByRef SigNonAlarm As Byte)
        Dim i As Integer
        On Error Resume Next
        Err.Clear()
        frmMain.lblFlowVal.Text = bralalixFormat(Level, "0.0") & "%"
        i = Int(Level * 10 + 0.5)
        ' A failed scaling is treated as zero flow instead of skipping the bar update. i is an
        ' Integer here, so only values beyond its range fail.
        If Err.Number <> 0 Then i = 0 : Err.Clear()
        If i > frmMain.cprgFlow.Max Then i = frmMain.cprgFlow.Max
        If i < 0 Then i = 0

        ' &H8 is the same bit as the 2 ^ 3 tested below. SigNonAlarm values 2, 8 and 16 are the
        ' over-flow 110%, no-flow and low-flow shut-off bits that ShowAlarms labels as non-alarm.
        If (((Alarm And &H8) = False) And ((SigNonAlarm And 2) = False) And ((SigNonAlarm And 8) = False) _
    And ((SigNonAlarm And 16) = False)) Then
            If frmMain.cprgFlow.Value <> i Then frmMain.cprgFlow.Value = i
            If Not frmMain.cprgFlow.BarColorSolid.Equals(System.Drawing.Color.Blue) Then frmMain.cprgFlow.BarColorSolid = Resources.FgDarkColor
        Else
            ' The 1% floor of 1250 is 12.5. Assigning it to the Integer rounds half to even and
            ' stores 12.
            If i < 0.01 * frmMain.cprgFlow.Max Then i = 0.01 * frmMain.cprgFlow.Max
            If frmMain.cprgFlow.Value <> i Then frmMain.cprgFlow.Value = i
            If (Alarm And (2 ^ 3)) Then
                If Not frmMain.cprgFlow.BarColorSolid.Equals(System.Drawing.Color.Red) Then frmMain.cprgFlow.BarColorSolid = System.Drawing.Color.Red
            Else
                If Not frmMain.cprgFlow.BarColorSolid.Equals(System.Drawing.Color.Lime) Then frmMain.cprgFlow.BarColorSolid = System.Drawing.Color.Lime
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows expansion tank pressure and re-scales its gauge on every call from the unit mode.
    ''' Modes 1 and 3 use psig in tenths (Max 750), and modes 2 and 4 use bar in thousandths (Max
    ''' 5100). Any other mode leaves i at 0 and the value label and range unchanged.
    ''' </summary>
    Public Sub ShowTankPressure(ByRef Pressure As Single, ByRef Alarm As Byte, ByRef UMode As Short)
        Dim i As Short
        On Error Resume Next
        Err.Clear()
        Select Case UMode
            Case 1, 3 'English
                ' English example: 32.46 psig gives Int(324.6 + 0.5) = 325 of 750.
                i = Int((Pressure * 10) + 0.5)
                ' A conversion above 32767 units (about 3276.7 psig here, or 32.767 bar in the
                ' metric case) sets Err, and the reading is then shown as zero. Pressure is ByRef,
                ' so that zero is also written back to a variable the caller passed.
                If Err.Number <> 0 Then
                    Err.Clear()
                    i = 0
                    Pressure = 0
                End If
                frmMain.lblTankPressVal.Text = bralalixFormat(CType(Pressure, Object), "0.0") & " psig"
                frmMain.cprgTankPress.Max = 750
                frmMain.lblTankPressMid.Text = "25"
                frmMain.lblTankPressMid2.Text = "50"
                frmMain.lblTankPressMax.Text = "75"
            Case 2, 4 'Metric
                ' Metric example: 2.2 bar gives 2200 of 5100. The 1.7 and 3.4 labels sit at the
                ' same heights as 25 and 50 psig because 1.7/5.1 = 25/75, so the ticks drawn for a
                ' limit of 75 still line up.
                i = Int((Pressure * 1000) + 0.5)
                If Err.Number <> 0 Then
                    Err.Clear()
                    i = 0
                    Pressure = 0
                End If
                frmMain.lblTankPressVal.Text = bralalixFormat(CType(Pressure, Object), "0.000") & " Bar"
                frmMain.cprgTankPress.Max = 5100
                frmMain.lblTankPressMid.Text = "1.7"
                frmMain.lblTankPressMid2.Text = "3.4"
                frmMain.lblTankPressMax.Text = "5.1"
        End Select
        ' The clamp reads the Max that was just set above, so it follows the unit mode.
        If i > frmMain.cprgTankPress.Max Then i = frmMain.cprgTankPress.Max
        If i < 0 Then i = 0
        ' Pressure alarm bits 5, 4 and 3 are the expansion-tank high, low and cable texts in
        ' ShowAlarms. Any of them turns the bar red with a 1% floor: 7.5 rounds to 8 of 750, or 51
        ' of 5100.
        If ((Alarm And (2 ^ 5)) = False) And ((Alarm And (2 ^ 4)) = False) And ((Alarm And (2 ^ 3)) = False) Then 'Normal operation
            If frmMain.cprgTankPress.Value <> i Then frmMain.cprgTankPress.Value = i
            If Not frmMain.cprgTankPress.BarColorSolid.Equals(System.Drawing.Color.Blue) Then frmMain.cprgTankPress.BarColorSolid = Resources.FgDarkColor
        Else
            If i < 0.01 * frmMain.cprgTankPress.Max Then i = 0.01 * frmMain.cprgTankPress.Max
            If frmMain.cprgTankPress.Value <> i Then frmMain.cprgTankPress.Value = i
            If Not frmMain.cprgTankPress.BarColorSolid.Equals(System.Drawing.Color.Red) Then frmMain.cprgTankPress.BarColorSolid = System.Drawing.Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Same scaling and unit switching as ShowTankPressure, applied to the odorant inlet gauge. Its
    ''' red state comes from pressure alarm bits 2, 1 and 0, the inlet high, low and cable texts.
    ''' </summary>
    Public Sub ShowDiffPressure(ByRef Pressure As Single, ByRef Alarm As Byte, ByRef UMode As Short)
        Dim i As Short
        On Error Resume Next
        Err.Clear()
        Select Case UMode
            Case 1, 3 'English
                i = Int((Pressure * 10) + 0.5)
                If Err.Number <> 0 Then
                    Err.Clear()
                    i = 0
                    Pressure = 0
                End If
                frmMain.lblPressDiffVal.Text = bralalixFormat(CType(Pressure, Object), "0.0") & " psig"
                frmMain.cprgDiffPress.Max = 750
                frmMain.lblDiffPressMid.Text = "25"
                frmMain.lblDiffPressMid2.Text = "50"
                frmMain.lblDiffPressMax.Text = "75"
            Case 2, 4 'Metric
                i = Int((Pressure * 1000) + 0.5)
                If Err.Number <> 0 Then
                    Err.Clear()
                    i = 0
                    Pressure = 0
                End If
                frmMain.lblPressDiffVal.Text = bralalixFormat(CType(Pressure, Object), "0.000") & " Bar"
                frmMain.cprgDiffPress.Max = 5100
                frmMain.lblDiffPressMid.Text = "1.7"
                frmMain.lblDiffPressMid2.Text = "3.4"
                frmMain.lblDiffPressMax.Text = "5.1"
        End Select
        ' Here the lower clamp comes before the upper one. Since both limits are nonnegative, the
        ' result is the same range.
        If i < 0 Then i = 0
        If i > frmMain.cprgDiffPress.Max Then i = frmMain.cprgDiffPress.Max
        If ((Alarm And (2 ^ 2)) = False) And ((Alarm And (2 ^ 1)) = False) And ((Alarm And (2 ^ 0)) = False) Then 'Normal operation
            If frmMain.cprgDiffPress.Value <> i Then frmMain.cprgDiffPress.Value = i
            If Not frmMain.cprgDiffPress.BarColorSolid.Equals(System.Drawing.Color.Blue) Then frmMain.cprgDiffPress.BarColorSolid = Resources.FgDarkColor
        Else
            If i < 0.01 * frmMain.cprgDiffPress.Max Then i = 0.01 * frmMain.cprgDiffPress.Max
            If frmMain.cprgDiffPress.Value <> i Then frmMain.cprgDiffPress.Value = i
            If Not frmMain.cprgDiffPress.BarColorSolid.Equals(System.Drawing.Color.Red) Then frmMain.cprgDiffPress.BarColorSolid = System.Drawing.Color.Red
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the Alarms array from the five alarm bytes in a fixed order: pressure, general,
    ''' verometer, pump, signal. It then updates the list box incrementally: missing texts are added
    ''' at the end, texts no longer present are removed, and entries still present keep their
    ''' position. When no bit is set, the list is simply cleared.
    ''' </summary>
    Public Sub ShowAlarms(ByRef AlmGen As Byte, ByRef AlmSig As Byte, ByRef AlmPmp As Byte, _
                               ByRef AlmVer As Byte, ByRef AlmPress As Byte)
        Dim i, j As Short
        ' Only slots 0 to 49 are blanked. Slots at or above the final j stay empty, and
        ' InAlarmArray relies on that when it scans all of them.
        For i = 0 To NumAlarms - 1
            Alarms(i) = ""
        Next i
        j = 0
        ' Example: AlmPress &H80 with AlmSig &H04 gives Alarms(0) = Tank High and Alarms(1) = Loss
        ' of Signal, with j = 2. Each set bit appends one text, so j ends equal to the number of
        ' set bits among the 24 checked.
        If (AlmPress And (2 ^ 7)) Then
            Alarms(j) = PressTnkHiText 'Tank Pressure High
            j = j + 1
        End If
        If (AlmPress And (2 ^ 6)) Then
            Alarms(j) = PressTnkLoText 'Tank Pressure Low
            j = j + 1
        End If
        If (AlmPress And (2 ^ 5)) Then
            Alarms(j) = PressExpHiText 'Exp Tnk Pressure High
            j = j + 1
        End If
        If (AlmPress And (2 ^ 4)) Then
            Alarms(j) = PressExpLoText 'Exp Tnk Pressure Low
            j = j + 1
        End If
        If (AlmPress And (2 ^ 3)) Then
            Alarms(j) = PressExpCableText 'Exp Tnk Pressure Cable Fault
            j = j + 1
        End If
        If (AlmPress And (2 ^ 2)) Then
            Alarms(j) = PressDiffHiText 'Diff Pressure High
            j = j + 1
        End If
        If (AlmPress And (2 ^ 1)) Then
            Alarms(j) = PressDiffLoText 'Diff Pressure Low
            j = j + 1
        End If
        If (AlmPress And (2 ^ 0)) Then
            Alarms(j) = PressDiffCableText 'Diff Pressure Cable Fault
            j = j + 1
        End If
        If (AlmGen And (2 ^ 0)) Then
            Alarms(j) = AlmBATText
            j = j + 1
        End If
        If (AlmVer And (2 ^ 0)) Then
            Alarms(j) = VerCBText
            j = j + 1
        End If
        If (AlmVer And (2 ^ 1)) Then
            Alarms(j) = VerNFText
            j = j + 1
        End If
        If (AlmVer And (2 ^ 2)) Then
            Alarms(j) = VerSFText
            j = j + 1
        End If
        If (AlmVer And (2 ^ 3)) Then
            Alarms(j) = VerOFText
            j = j + 1
        End If
        If (AlmVer And (2 ^ 4)) Then
            Alarms(j) = VerFRText
            j = j + 1
        End If
        If (AlmVer And (2 ^ 5)) Then
            Alarms(j) = VerFVText
            j = j + 1
        End If
        If (AlmVer And (2 ^ 6)) Then
            Alarms(j) = VerLKText
            j = j + 1
        End If
        ' Only pump bits 5, 6 and 7 produce texts. Pump bit 2, which ShowPumpDisplacement uses for
        ' stall, is not listed.
        If (AlmPmp And (2 ^ 5)) Then
            Alarms(j) = PmpUPText
            j = j + 1
        End If
        If (AlmPmp And (2 ^ 6)) Then
            Alarms(j) = PmpOPText
            j = j + 1
        End If
        If (AlmPmp And (2 ^ 7)) Then
            Alarms(j) = PmpPFText
            j = j + 1
        End If
        If (AlmSig And (2 ^ 0)) Then
            Alarms(j) = SigOFText
            j = j + 1
        End If
        If (AlmSig And (2 ^ 1)) Then
            Alarms(j) = SigOFNText
            j = j + 1
        End If
        If (AlmSig And (2 ^ 2)) Then
            Alarms(j) = SigLSText
            j = j + 1
        End If
        If (AlmSig And (2 ^ 3)) Then
            Alarms(j) = SigNFText
            j = j + 1
        End If
        If (AlmSig And (2 ^ 4)) Then
            Alarms(j) = SigLFText
            j = j + 1
        End If
        If j = 0 Then
            frmMain.lbAlarms.Items.Clear()
        Else
            ' The first pass adds each current alarm the list box does not already hold. Repeated
            ' calls with the same bits therefore leave the list unchanged and add no duplicates.
            For i = 0 To j - 1
                If Alarms(i) <> "" Then
                    If Not InAlarmLB(Alarms(i)) Then
                        frmMain.lbAlarms.Items.Add(Alarms(i))
                    End If
                End If
            Next i
            ' The second pass removes entries that are absent from the array. i advances only when
            ' an entry is kept, because RemoveAt shifts the following items down into index i.
            i = 0
            Do While (frmMain.lbAlarms.Items.Count > 0 And i < frmMain.lbAlarms.Items.Count)
                If Not InAlarmArray(frmMain.lbAlarms.Items(i)) Then
                    frmMain.lbAlarms.Items.RemoveAt(i)
                Else
                    i = i + 1
                End If
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Linear exact-match scan of slots 0 to 49. It keeps scanning after a hit, so every call makes
    ''' 50 comparisons.
    ''' </summary>
    Private Function InAlarmArray(ByRef AlarmName As String) As Boolean
        Dim i As Short
        InAlarmArray = False
        For i = 0 To NumAlarms - 1
            If AlarmName = Alarms(i) Then InAlarmArray = True
        Next i
    End Function
    ''' <summary>
    ''' Compares the text with each list box item; under Option Strict Off each item is compared as
    ''' an object against the string. Returns False at once for an empty list.
    ''' </summary>
    Private Function InAlarmLB(ByRef AlarmName As String) As Boolean
        Dim i As Short
        InAlarmLB = False
        If frmMain.lbAlarms.Items.Count = 0 Then Exit Function
        For i = 0 To frmMain.lbAlarms.Items.Count - 1
            If AlarmName = frmMain.lbAlarms.Items(i) Then InAlarmLB = True
        Next i
    End Function
    ''' <summary>
    ''' Battery voltage in tenths of a volt on a 200 range: 12.6 V gives 126. General alarm bit 0,
    ''' which also gives the Low Battery text in ShowAlarms, turns the bar red with a floor of 2 (1%
    ''' of 200).
    ''' </summary>
    Public Sub ShowBattery(ByRef Level As Single, ByRef Alarm As Byte)
        Dim i As Short

        frmMain.lblBatteryVal.Text = bralalixFormat(CType(Level, Object), "0.0") & "V"
        i = Int(Level * 10 + 0.5)
        If i > frmMain.cprgBattery.Max Then i = frmMain.cprgBattery.Max
        If i < 0 Then i = 0
        If (Alarm And (2 ^ 0)) = False Then 'No loss of signal
            If frmMain.cprgBattery.Value <> i Then frmMain.cprgBattery.Value = i
            If Not frmMain.cprgBattery.BarColorSolid.Equals(Color.Blue) Then frmMain.cprgBattery.BarColorSolid = Resources.FgDarkColor
        Else 'Loss of signal
            If i < 0.01 * frmMain.cprgBattery.Max Then i = 0.01 * frmMain.cprgBattery.Max
            If frmMain.cprgBattery.Value <> i Then frmMain.cprgBattery.Value = i
            If Not frmMain.cprgBattery.BarColorSolid.Equals(Color.Red) Then frmMain.cprgBattery.BarColorSolid = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' Copies Master's position and size onto Slave, each value passing through a twips round trip.
    ''' Only Slave's properties change, and the function always returns True.
    ''' </summary>
    Public Function MakeSameSize(ByVal Master As System.Windows.Forms.Control, ByRef Slave As System.Windows.Forms.Control) As Boolean
        Slave.Top = TwipsToPixelsY(PixelsToTwipsY(Master.Top))
        Slave.Left = TwipsToPixelsX(PixelsToTwipsX(Master.Left))
        Slave.Height = TwipsToPixelsY(PixelsToTwipsY(Master.Height))
        Slave.Width = TwipsToPixelsX(PixelsToTwipsX(Master.Width))
        Return True
    End Function
    ''' <summary>
    ''' Selects the whole text of the box. An empty box is left with its selection unchanged.
    ''' </summary>
    Public Function SelectAllText(ByRef Target As TextBox) As Boolean
        If Len(Target.Text) > 0 Then
            Target.SelectionStart = 0
            Target.SelectionLength = Len(Target.Text)
        End If
    End Function
    ''' <summary>
    ''' Lays out the event log view from MaxW and MaxH, with the frame hidden so controls are not
    ''' redrawn at each intermediate step. Ofst1 narrows the first list column. Ofst2 is the gap
    ''' between the frame centre and each of the two summary label blocks at the bottom.
    ''' </summary>
    Public Sub ResizeLogScreen(ByRef Ofst1 As Integer, ByRef Ofst2 As Integer, ByRef MaxW As Integer, ByRef MaxH As Integer)
        Dim tm1 As Integer
        With frmMain
            .fraEventLogView.Visible = False
            .fraEventLogView.Left = 5
            .fraEventLogView.Width = TwipsToPixelsX(MaxW - 120)
            .lvEventLog.Left = TwipsToPixelsX(120)
            ' The list view spans the frame less 120 on the left and 220 on the right, 340 in
            ' total.
            .lvEventLog.Width = TwipsToPixelsX(PixelsToTwipsX(.fraEventLogView.Width) - 340)
            ' Column 0 takes the width left after 2280 and Ofst1; columns 1 and 2 are fixed at
            ' 1080 and 1186. Example: a 9000-wide list with Ofst1 300 gives column 0 a width of
            ' 6420.
            .lvEventLog.Columns(0).Width = TwipsToPixelsX(PixelsToTwipsX(.lvEventLog.Width) - 2280 - Ofst1)
            .lvEventLog.Columns(1).Width = TwipsToPixelsX(1080)
            .lvEventLog.Columns(2).Width = TwipsToPixelsX(1186)
            ' The alarm count value is right-aligned 30 inside the list view's right edge, with
            ' its heading 30 to its left. Both use AutoSize widths, so the text present before
            ' this call decides the positions.
            .lblAlarmCt.Left = TwipsToPixelsX(PixelsToTwipsX(.lvEventLog.Left) + PixelsToTwipsX(.lvEventLog.Width) - PixelsToTwipsX(.lblAlarmCt.Width) - 30)
            .lblAlarmCtH.Left = TwipsToPixelsX(PixelsToTwipsX(.lblAlarmCt.Left) - PixelsToTwipsX(.lblAlarmCtH.Width) - 30)
            ' The event start value ends 240 left of the frame centre and the event end heading
            ' begins 240 right of it, so the two dates sit symmetrically around the centre.
            .lblEventStart.Left = TwipsToPixelsX((PixelsToTwipsX(.fraEventLogView.Width) / 2) - 240 - PixelsToTwipsX(.lblEventStart.Width))
            .lblEventStartH.Left = TwipsToPixelsX(PixelsToTwipsX(.lblEventStart.Left) - PixelsToTwipsX(.lblEventStartH.Width) - 30)
            .lblEventEndH.Left = TwipsToPixelsX((PixelsToTwipsX(.fraEventLogView.Width) / 2) + 240)
            .lblEventEnd.Left = TwipsToPixelsX(PixelsToTwipsX(.lblEventEndH.Left) + PixelsToTwipsX(.lblEventEndH.Width) + 30)
            ' tm1 is still 0 from its declaration, so this gives Ofst2 right of the frame centre,
            ' the left edge of the injection-rate and total-odorant headings. Example: frame width
            ' 10000 and Ofst2 200 give 5200.
            tm1 = tm1 + Ofst2 + PixelsToTwipsX(.fraEventLogView.Width) / 2
            .lblAvgInjRateH.Left = TwipsToPixelsX(tm1)
            .lblAvgInjRate.Left = TwipsToPixelsX(tm1 + 30 + PixelsToTwipsX(.lblAvgInjRateH.Width))
            .lblLowInjRateH.Left = TwipsToPixelsX(tm1)
            .lblLowInjRate.Left = TwipsToPixelsX(tm1 + 30 + PixelsToTwipsX(.lblLowInjRateH.Width))
            .lblHiInjRateH.Left = TwipsToPixelsX(tm1)
            .lblHiInjRate.Left = TwipsToPixelsX(tm1 + 30 + PixelsToTwipsX(.lblHiInjRateH.Width))
            .lblTotalOdorantH.Left = TwipsToPixelsX(tm1)
            .lblTotalOdorant.Left = TwipsToPixelsX(tm1 + 30 + PixelsToTwipsX(.lblTotalOdorantH.Width))
            ' For the left block, tm1 becomes the widest heading + 30 + value pair among location,
            ' serial number, log start and log end.
            tm1 = 0
            If PixelsToTwipsX(.lblLocation.Width) + 30 + PixelsToTwipsX(.lblLocationH.Width) > tm1 Then
                tm1 = PixelsToTwipsX(.lblLocation.Width) + 30 + PixelsToTwipsX(.lblLocationH.Width)
            End If
            If PixelsToTwipsX(.lblSerNum.Width) + 30 + PixelsToTwipsX(.lblSerNumH.Width) > tm1 Then
                tm1 = PixelsToTwipsX(.lblSerNum.Width) + 30 + PixelsToTwipsX(.lblSerNumH.Width)
            End If
            If PixelsToTwipsX(.lblLogStart.Width) + 30 + PixelsToTwipsX(.lblLogStartH.Width) > tm1 Then
                tm1 = PixelsToTwipsX(.lblLogStart.Width) + 30 + PixelsToTwipsX(.lblLogStartH.Width)
            End If
            If PixelsToTwipsX(.lblLogEnd.Width) + 30 + PixelsToTwipsX(.lblLogEndH.Width) > tm1 Then
                tm1 = PixelsToTwipsX(.lblLogEnd.Width) + 30 + PixelsToTwipsX(.lblLogEndH.Width)
            End If
            ' The left block starts so that its widest row ends Ofst2 left of the centre. Example:
            ' frame 10000, Ofst2 200 and widest row 2000 give a start of 2800, ending at 4800.
            tm1 = (PixelsToTwipsX(.fraEventLogView.Width) / 2) - tm1 - Ofst2
            .lblLocation.Left = TwipsToPixelsX(tm1 + 30 + PixelsToTwipsX(.lblLocationH.Width))
            .lblLocationH.Left = TwipsToPixelsX(tm1)
            .lblSerNum.Left = TwipsToPixelsX(tm1 + 30 + PixelsToTwipsX(.lblSerNumH.Width))
            .lblSerNumH.Left = TwipsToPixelsX(tm1)
            .lblLogStart.Left = TwipsToPixelsX(tm1 + 30 + PixelsToTwipsX(.lblLogStartH.Width))
            .lblLogStartH.Left = TwipsToPixelsX(tm1)
            .lblLogEnd.Left = TwipsToPixelsX(tm1 + 30 + PixelsToTwipsX(.lblLogEndH.Width))
            .lblLogEndH.Left = TwipsToPixelsX(tm1)
            ' The frame starts 120 below the toolbar and stops 760 above MaxH.
            .fraEventLogView.Top = TwipsToPixelsY(PixelsToTwipsY(.tbMain.Height) + 120)
            .fraEventLogView.Height = TwipsToPixelsY(MaxH - PixelsToTwipsY(.fraEventLogView.Top) - 760)
            .lblEventStartH.Top = TwipsToPixelsY(360)
            .lblEventStart.Top = TwipsToPixelsY(360)
            .lblEventEndH.Top = TwipsToPixelsY(360)
            .lblEventEnd.Top = TwipsToPixelsY(360)
            .lblAlarmCtH.Top = TwipsToPixelsY(360)
            .lblAlarmCt.Top = TwipsToPixelsY(360)
            ' Bottom rows are stacked upward. Total odorant and log end sit 180 above the frame's
            ' bottom, and each row above them is its own height plus 60 higher. The right and left
            ' blocks share these four row tops.
            .lblTotalOdorant.Top = TwipsToPixelsY(PixelsToTwipsY(.fraEventLogView.Height) - PixelsToTwipsY(.lblTotalOdorant.Height) - 180)
            .lblTotalOdorantH.Top = .lblTotalOdorant.Top
            .lblLogEnd.Top = .lblTotalOdorant.Top
            .lblLogEndH.Top = .lblTotalOdorant.Top
            .lblHiInjRate.Top = TwipsToPixelsY(PixelsToTwipsY(.lblTotalOdorant.Top) - PixelsToTwipsY(.lblHiInjRate.Height) - 60)
            .lblHiInjRateH.Top = .lblHiInjRate.Top
            .lblLogStart.Top = .lblHiInjRate.Top
            .lblLogStartH.Top = .lblHiInjRate.Top
            .lblLowInjRate.Top = TwipsToPixelsY(PixelsToTwipsY(.lblHiInjRate.Top) - PixelsToTwipsY(.lblLowInjRate.Height) - 60)
            .lblLowInjRateH.Top = .lblLowInjRate.Top
            .lblSerNum.Top = .lblLowInjRate.Top
            .lblSerNumH.Top = .lblLowInjRate.Top
            .lblAvgInjRate.Top = TwipsToPixelsY(PixelsToTwipsY(.lblLowInjRate.Top) - PixelsToTwipsY(.lblAvgInjRate.Height) - 60)
            .lblAvgInjRateH.Top = .lblAvgInjRate.Top
            .lblLocation.Top = .lblAvgInjRate.Top
            .lblLocationH.Top = .lblAvgInjRate.Top
            ' The list view fills from just under the date row (360 + label height + 60) to 120
            ' above the highest bottom row. It must therefore be sized after those rows have been
            ' placed.
            .lvEventLog.Top = TwipsToPixelsY(360 + PixelsToTwipsY(.lblEventStart.Height) + 60)
            .lvEventLog.Height = TwipsToPixelsY(PixelsToTwipsY(.lblLocationH.Top) - PixelsToTwipsY(.lvEventLog.Top) - 120)
            .fraEventLogView.Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Same hidden-frame layout as the log view. The date labels are centred around the frame
    ''' middle, the Clear Log button is centred at the bottom, and the list fills the space between.
    ''' </summary>
    Public Sub ResizeMonitoringScreen(ByRef Ofst1 As Integer, ByRef MaxW As Integer, ByRef MaxH As Integer)
        With frmMain
            .fraMonitoringView.Visible = False
            .fraMonitoringView.Left = 5
            .fraMonitoringView.Width = TwipsToPixelsX(MaxW - 120)
            .lvMonitoringLog.Left = TwipsToPixelsX(120)
            .lvMonitoringLog.Width = TwipsToPixelsX(PixelsToTwipsX(.fraMonitoringView.Width) - 340)
            ' Columns 0, 1, 2, 4 and 5 are fixed at 1080, 1080, 2160, 1080 and 1080, which sum to
            ' 6480. Column 3 receives the rest of the list width less Ofst1, so a 10000-wide list
            ' with Ofst1 0 gives column 3 a width of 3520. The list needs six columns.
            .lvMonitoringLog.Columns(0).Width = TwipsToPixelsX(1080)
            .lvMonitoringLog.Columns(1).Width = TwipsToPixelsX(1080)
            .lvMonitoringLog.Columns(2).Width = TwipsToPixelsX(2160)
            .lvMonitoringLog.Columns(3).Width = TwipsToPixelsX(PixelsToTwipsX(.lvMonitoringLog.Width) - 6480 - Ofst1)
            .lvMonitoringLog.Columns(4).Width = TwipsToPixelsX(1080)
            .lvMonitoringLog.Columns(5).Width = TwipsToPixelsX(1080)
            .lblLogFrom.Left = TwipsToPixelsX((PixelsToTwipsX(.fraMonitoringView.Width) / 2) - 240 - PixelsToTwipsX(.lblLogFrom.Width))
            .lblLogFromH.Left = TwipsToPixelsX(PixelsToTwipsX(.lblLogFrom.Left) - PixelsToTwipsX(.lblLogFromH.Width) - 30)
            .lblLogToH.Left = TwipsToPixelsX((PixelsToTwipsX(.fraMonitoringView.Width) / 2) + 240)
            .lblLogTo.Left = TwipsToPixelsX(PixelsToTwipsX(.lblLogToH.Left) + PixelsToTwipsX(.lblLogToH.Width) + 30)
            ' Left = frame centre minus half the button width, which keeps the button centred.
            .cmdClearLog.Left = TwipsToPixelsX((PixelsToTwipsX(.fraMonitoringView.Width) / 2) - (PixelsToTwipsX(.cmdClearLog.Width) / 2))
            .fraMonitoringView.Top = TwipsToPixelsY(PixelsToTwipsY(.tbMain.Height) + 120)
            .fraMonitoringView.Height = TwipsToPixelsY(MaxH - PixelsToTwipsY(.fraMonitoringView.Top) - 760)
            .lblLogFromH.Top = TwipsToPixelsY(360)
            .lblLogFrom.Top = TwipsToPixelsY(360)
            .lblLogToH.Top = TwipsToPixelsY(360)
            .lblLogTo.Top = TwipsToPixelsY(360)
            .cmdClearLog.Top = TwipsToPixelsY(PixelsToTwipsY(.fraMonitoringView.Height) - PixelsToTwipsY(.cmdClearLog.Height) - 120)
            .lvMonitoringLog.Top = TwipsToPixelsY(360 + PixelsToTwipsY(.lblLogFrom.Height) + 60)
            ' The height uses the button Top set two lines earlier, so the button must be
            ' positioned first.
            .lvMonitoringLog.Height = TwipsToPixelsY(PixelsToTwipsY(.cmdClearLog.Top) - PixelsToTwipsY(.lvMonitoringLog.Top) - 120)
            .fraMonitoringView.Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Lays out the communication view as four label columns (headings right-aligned, values
    ''' left-aligned) followed by two button columns, all centred in the stats frame. It then sizes
    ''' the gauge frame and calls the Draw* routines that place each gauge inside it.
    ''' </summary>
    Public Sub ResizeCommScreen(ByRef MaxW As Integer, ByRef MaxH As Integer)
        Dim Ofst2 As Integer = 0
        Dim MaxWidth1 As Integer = 0
        Dim MaxWidth2 As Integer = 0
        Dim MaxWidth3 As Integer = 0
        Dim MaxWidth4 As Integer = 0
        Dim LblLeft As Integer
        Dim tmWidth As Integer
        With frmMain
            .fraCommView.Visible = False
            .fraCommView.Left = 5
            .fraCommView.Width = TwipsToPixelsX(MaxW - 290)
            .fraStats.Left = TwipsToPixelsX(120)
            .fraStats.Width = TwipsToPixelsX(PixelsToTwipsX(.fraCommView.Width) - 340)
            .fraGauges.Left = TwipsToPixelsX(120)
            .fraGauges.Width = .fraStats.Width

            'Determine Widths
            tmWidth = PixelsToTwipsX(.lblConnectionH.Width)
            ' Each MaxWidth is the widest member of one column: 1 holds the left headings, 2 their
            ' values, 3 the right headings and 4 their values. Widths come from AutoSize, so they
            ' reflect the texts present when this runs.
            If tmWidth > MaxWidth1 Then MaxWidth1 = tmWidth

            tmWidth = PixelsToTwipsX(.lblUnitNameH.Width)
            If tmWidth > MaxWidth1 Then MaxWidth1 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysLocationH.Width)
            If tmWidth > MaxWidth1 Then MaxWidth1 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysSerNumH.Width)
            If tmWidth > MaxWidth1 Then MaxWidth1 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysModelH.Width)
            If tmWidth > MaxWidth1 Then MaxWidth1 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysStatusH.Width)
            If tmWidth > MaxWidth1 Then MaxWidth1 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysConfigH.Width)
            If tmWidth > MaxWidth1 Then MaxWidth1 = tmWidth

            tmWidth = PixelsToTwipsX(.lblConnection.Width)
            If tmWidth > MaxWidth2 Then MaxWidth2 = tmWidth

            tmWidth = PixelsToTwipsX(.lblUnitName.Width)
            If tmWidth > MaxWidth2 Then MaxWidth2 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysLocation.Width)
            If tmWidth > MaxWidth2 Then MaxWidth2 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysSerNum.Width)
            If tmWidth > MaxWidth2 Then MaxWidth2 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysModel.Width)
            If tmWidth > MaxWidth2 Then MaxWidth2 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysStatus.Width)
            If tmWidth > MaxWidth2 Then MaxWidth2 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysConfig.Width)
            If tmWidth > MaxWidth2 Then MaxWidth2 = tmWidth

            tmWidth = PixelsToTwipsX(.lblTimeToStrokeH.Width)
            If tmWidth > MaxWidth3 Then MaxWidth3 = tmWidth

            tmWidth = PixelsToTwipsX(.lblStrokeRateH.Width)
            If tmWidth > MaxWidth3 Then MaxWidth3 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysStrokeCountH.Width)
            If tmWidth > MaxWidth3 Then MaxWidth3 = tmWidth

            tmWidth = PixelsToTwipsX(.lblTotOdorantInjH.Width)
            If tmWidth > MaxWidth3 Then MaxWidth3 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysTimeH.Width)
            If tmWidth > MaxWidth3 Then MaxWidth3 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysDateH.Width)
            If tmWidth > MaxWidth3 Then MaxWidth3 = tmWidth

            tmWidth = PixelsToTwipsX(.lblModulePresentH.Width)
            If tmWidth > MaxWidth3 Then MaxWidth3 = tmWidth

            tmWidth = PixelsToTwipsX(.lblTimeToStroke.Width)
            If tmWidth > MaxWidth4 Then MaxWidth4 = tmWidth

            tmWidth = PixelsToTwipsX(.lblStrokeRate.Width)
            If tmWidth > MaxWidth4 Then MaxWidth4 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysStrokeCount.Width)
            If tmWidth > MaxWidth4 Then MaxWidth4 = tmWidth

            tmWidth = PixelsToTwipsX(.lblTotOdorantInj.Width)
            If tmWidth > MaxWidth4 Then MaxWidth4 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysTime.Width)
            If tmWidth > MaxWidth4 Then MaxWidth4 = tmWidth

            tmWidth = PixelsToTwipsX(.lblSysDate.Width)
            If tmWidth > MaxWidth4 Then MaxWidth4 = tmWidth

            tmWidth = PixelsToTwipsX(.lblModulePresent.Width)
            If tmWidth > MaxWidth4 Then MaxWidth4 = tmWidth

            'Determine needed offset based on width of all controls.
            'Determine Button total width
            Ofst2 = PixelsToTwipsX(.cmdStandby.Width) + 120 + PixelsToTwipsX(.cmdModule.Width)
            ' Total width is the four columns, plus 30 between each heading and its value, 240
            ' between the two label groups and 240 before the buttons (the 2 * 120), plus both
            ' button columns (Standby width, a 120 gap, Module width).
            tmWidth = MaxWidth1 + 30 + MaxWidth2 + 240 + MaxWidth3 + 30 + MaxWidth4 + 2 * 120 + Ofst2

            'Center the labels and buttons
            LblLeft = (PixelsToTwipsX(.fraStats.Width) - tmWidth) / 2
            ' Centred start, floored at 0, so content wider than the frame starts at the left
            ' edge. Example: stats frame 12000 and content 10000 give LblLeft 1000.
            If LblLeft < 0 Then LblLeft = 0

            'Setup labels
            .lblConnectionH.Left = TwipsToPixelsX(LblLeft + MaxWidth1 - PixelsToTwipsX(.lblConnectionH.Width))
            ' Each heading is right-aligned to the column's right edge. With LblLeft 1000 and
            ' MaxWidth1 1500, a heading 900 wide starts at 1600.
            .lblUnitNameH.Left = TwipsToPixelsX(LblLeft + MaxWidth1 - PixelsToTwipsX(.lblUnitNameH.Width))
            .lblSysLocationH.Left = TwipsToPixelsX(LblLeft + MaxWidth1 - PixelsToTwipsX(.lblSysLocationH.Width))
            .lblSysModelH.Left = TwipsToPixelsX(LblLeft + MaxWidth1 - PixelsToTwipsX(.lblSysModelH.Width))
            .lblSysSerNumH.Left = TwipsToPixelsX(LblLeft + MaxWidth1 - PixelsToTwipsX(.lblSysSerNumH.Width))
            .lblSysStatusH.Left = TwipsToPixelsX(LblLeft + MaxWidth1 - PixelsToTwipsX(.lblSysStatusH.Width))
            .lblSysConfigH.Left = TwipsToPixelsX(LblLeft + MaxWidth1 - PixelsToTwipsX(.lblSysConfigH.Width))

            ' The value column starts 30 after the widest heading.
            LblLeft = LblLeft + MaxWidth1 + 30
            .lblConnection.Left = TwipsToPixelsX(LblLeft)
            .lblUnitName.Left = TwipsToPixelsX(LblLeft)
            .lblSysLocation.Left = TwipsToPixelsX(LblLeft)
            .lblSysModel.Left = TwipsToPixelsX(LblLeft)
            .lblSysStatus.Left = TwipsToPixelsX(LblLeft)
            .lblSysSerNum.Left = TwipsToPixelsX(LblLeft)
            .lblSysConfig.Left = TwipsToPixelsX(LblLeft)

            LblLeft = LblLeft + MaxWidth2 + 240

            .lblTimeToStrokeH.Left = TwipsToPixelsX(LblLeft + MaxWidth3 - PixelsToTwipsX(.lblTimeToStrokeH.Width))
            .lblStrokeRateH.Left = TwipsToPixelsX(LblLeft + MaxWidth3 - PixelsToTwipsX(.lblStrokeRateH.Width))
            .lblSysStrokeCountH.Left = TwipsToPixelsX(LblLeft + MaxWidth3 - PixelsToTwipsX(.lblSysStrokeCountH.Width))
            .lblTotOdorantInjH.Left = TwipsToPixelsX(LblLeft + MaxWidth3 - PixelsToTwipsX(.lblTotOdorantInjH.Width))
            .lblSysTimeH.Left = TwipsToPixelsX(LblLeft + MaxWidth3 - PixelsToTwipsX(.lblSysTimeH.Width))
            .lblSysDateH.Left = TwipsToPixelsX(LblLeft + MaxWidth3 - PixelsToTwipsX(.lblSysDateH.Width))
            .lblModulePresentH.Left = TwipsToPixelsX(LblLeft + MaxWidth3 - PixelsToTwipsX(.lblModulePresentH.Width))

            LblLeft = LblLeft + MaxWidth3 + 30
            .lblTimeToStroke.Left = TwipsToPixelsX(LblLeft)
            .lblStrokeRate.Left = TwipsToPixelsX(LblLeft)
            .lblSysStrokeCount.Left = TwipsToPixelsX(LblLeft)
            .lblTotOdorantInj.Left = TwipsToPixelsX(LblLeft)
            .lblSysTime.Left = TwipsToPixelsX(LblLeft)
            .lblSysDate.Left = TwipsToPixelsX(LblLeft)
            .lblModulePresent.Left = TwipsToPixelsX(LblLeft)

            LblLeft = LblLeft + MaxWidth4 + 240

            ' Paired buttons share one Left position, and EnableButtons shows one of each pair at
            ' a time.
            .cmdConnect.Left = TwipsToPixelsX(LblLeft)
            .cmdDisconnect.Left = TwipsToPixelsX(LblLeft)
            .cmdStartPump.Left = TwipsToPixelsX(LblLeft)
            .cmdStopPump.Left = TwipsToPixelsX(LblLeft)
            .cmdStandby.Left = TwipsToPixelsX(LblLeft)
            .cmdExitStandby.Left = TwipsToPixelsX(LblLeft)
            .cmdReset.Left = TwipsToPixelsX(LblLeft)

            ' This step uses cmdConnect's width, while the centring above counted cmdStandby's, so
            ' the two buttons need equal widths for the block to stay centred.
            LblLeft = LblLeft + PixelsToTwipsX(.cmdConnect.Width) + 120

            .cmdFill.Left = TwipsToPixelsX(LblLeft)
            .cmdStopFill.Left = TwipsToPixelsX(LblLeft)
            .cmdModule.Left = TwipsToPixelsX(LblLeft)
            .cmdDetails.Left = TwipsToPixelsX(LblLeft)
            .cmdSwitch.Left = TwipsToPixelsX(LblLeft)

            'Setup Tops
            .fraCommView.Top = TwipsToPixelsY(PixelsToTwipsY(.tbMain.Height) + 120)
            ' The comm frame ends 720 above MaxH. The gauge frame starts at 420 and takes the
            ' frame height less 3420. The stats frame has a fixed height of 2555 and sits 60 below
            ' the gauge frame.
            .fraCommView.Height = TwipsToPixelsY(MaxH - PixelsToTwipsY(.fraCommView.Top) - 720)
            .fraStats.Height = TwipsToPixelsY(2555)

            .fraGauges.Top = TwipsToPixelsY(2 * 210)
            .fraGauges.Height = TwipsToPixelsY(PixelsToTwipsY(.fraCommView.Height) - 3420)

            .fraStats.Top = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Top) + PixelsToTwipsY(.fraGauges.Height) + 60)

            ' All children are placed before the frame becomes visible. The Draw* calls below
            ' measure fraGauges, so they must stay after this block.
            .fraCommView.Visible = True
        End With
        '---------------- Begin Draw Common gauge features ------------------
        Call DrawFlowGauge()
        Call DrawPumpDisplacementGauge()
        Call DrawVerometerGauge()
        Call DrawTankLevelGauge()
        Call DrawTankPressGauge()
        Call DrawDiffPressGauge()
        Call DrawBatteryGauge()
        ' Runs last of the Draw calls because it sizes the list from lblBatteryH.Top, which
        ' DrawBatteryGauge sets.
        Call DrawAlarmList()

    End Sub
    Public Sub ShowSysConfig()
        Dim s As Short = GetConfig()
        frmMain.lblSysConfig.Text = MakeSysConfigText(s)
    End Sub
    ''' <summary>
    ''' Returns text for configuration codes 0 to 5 and "N/A" otherwise. As a side effect it
    ''' relabels the two stroke headings, using flow terms for code 5, which matches
    ''' DisplayRealTimeData writing volumes into those labels for that code. The headings auto-size,
    ''' so a change of code changes the widths that ResizeCommScreen measures.
    ''' </summary>
    Public Function MakeSysConfigText(ByRef CfgBits As Short) As String
        MakeSysConfigText = ""
        Select Case CfgBits
            Case &H0S
                MakeSysConfigText = "Prop-to-Time" '(ByTime)
            Case &H1S
                MakeSysConfigText = "Prop-to-Flow" & vbLf & "Analog (Linear)"
            Case &H2S
                MakeSysConfigText = "Prop-to-Flow" & vbLf & "Analog (Nonlinear)"
            Case &H3S '(ByVolume; pulse count)
                MakeSysConfigText = "Prop-to-Flow" & vbLf & "Pulse (PPS)"
            Case &H4S
                MakeSysConfigText = "Prop-to-Flow" & vbLf & "Pulse (PPM)"
            Case &H5S
                MakeSysConfigText = "Prop-to-Flow" & vbLf & "Pulse (PPMV)"
            Case Else 'Shouldn't get here
                MakeSysConfigText = "N/A"
        End Select

        If CfgBits = &H5S Then
            frmMain.lblTimeToStrokeH.Text = "Accum. Flow:"
            frmMain.lblStrokeRateH.Text = "Flow Reqd. for Stroke:"
        Else
            frmMain.lblTimeToStrokeH.Text = "Next Stroke:"
            frmMain.lblStrokeRateH.Text = "Stroke Interval:"
        End If

    End Function

    ''' <summary>
    ''' Places the flow gauge in the first of nine equal columns of fraGauges. The value label goes
    ''' 240 from the top and the heading 120 above the bottom, with the bar between them and 60
    ''' gaps, all centred on the column middle. Ticks start 75 right of the bar.
    ''' </summary>
    Private Sub DrawFlowGauge()
        Dim Interval As Integer, Ofst As Integer, PointerOfst As Integer
        Dim StartX As Integer 'Left edge of gauge
        With frmMain
            'Flow Gauge
            PointerOfst = -.fraGauges.Top + .cprgFlow.Margin.Top + 10

            Interval = PixelsToTwipsX(.fraGauges.Width) / 9 '9 divisions across the gauge frame
            StartX = 0
            .lblFlowVal.Top = TwipsToPixelsY(240)
            ' The column middle is StartX + Interval / 2. Example: a gauge frame 9000 wide gives
            ' an Interval of 1000, so this gauge centres at 500.
            .lblFlowVal.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblFlowVal.Width) / 2)

            .lblFlowH.Top = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblFlowH.Height) - 120)
            .lblFlowH.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblFlowH.Width) / 2)

            .cprgFlow.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.cprgFlow.Width) / 2)
            .cprgFlow.Top = TwipsToPixelsY(PixelsToTwipsY(.lblFlowVal.Top) + PixelsToTwipsY(.lblFlowVal.Height) + 60)
            ' Bar height = the space between the bar top and the heading top, less 60.
            .cprgFlow.Height = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.cprgFlow.Top) - (PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblFlowH.Top)) - 60)

            ' X origin of the ticks, 75 right of the bar's right edge.
            Ofst = PixelsToTwipsX(.cprgFlow.Left) + PixelsToTwipsX(.cprgFlow.Width) + 75

            .lnFlowMin.X1 = TwipsToPixelsX(Ofst)
            .lnFlowMin.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblFlowMin.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            ' PointerOfst is added after conversion, so it is a pixel shift applied to every tick
            ' Y of this gauge. It subtracts the gauge frame's Top and adds the bar's top margin
            ' plus 10.
            .lnFlowMin.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgFlow.Top) + PixelsToTwipsY(.cprgFlow.Height)) + PointerOfst 'Bottom (Br + Ht)
            .lnFlowMin.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnFlowMin.Y1))
            ' Tick labels are placed half their own height below the tick line's Y, computed in
            ' PixelsToTwips units.
            .lblFlowMin.Top = TwipsToPixelsY(PixelsToTwipsY(.lnFlowMin.Y1) + PixelsToTwipsY(.lblFlowMin.Height) / 2)

            .lnFlowMid.X1 = TwipsToPixelsX(Ofst)
            .lnFlowMid.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblFlowMid.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            ' 0.6 of the height below the top marks 50% on the 125% scale: 500 of 1250 is 0.4 up
            ' from the bottom.
            .lnFlowMid.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgFlow.Top) + 0.6 * PixelsToTwipsY(.cprgFlow.Height)) + PointerOfst 'Center
            .lnFlowMid.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnFlowMid.Y1))
            .lblFlowMid.Top = TwipsToPixelsY(PixelsToTwipsY(.lnFlowMid.Y1) + PixelsToTwipsY(.lblFlowMid.Height) / 2)

            .lnFlowTop.X1 = TwipsToPixelsX(Ofst)
            .lnFlowTop.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblFlowTop.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            ' 0.2 of the height below the top marks 100%, which is 1000 of 1250.
            .lnFlowTop.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgFlow.Top) + 0.2 * PixelsToTwipsY(.cprgFlow.Height)) + PointerOfst 'Top
            .lnFlowTop.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnFlowTop.Y1))
            .lblFlowTop.Top = TwipsToPixelsY(PixelsToTwipsY(.lnFlowTop.Y1) + PixelsToTwipsY(.lblFlowTop.Height) / 2)
            ' Besides the lnFlowMax line below, a line is painted at the bar top through
            ' DrawLineFloat. It is not kept by the form, so it needs redrawing after a repaint.
            DrawLineFloat(TwipsToPixelsX(Ofst), TwipsToPixelsY(PixelsToTwipsY(.cprgFlow.Top)) + PointerOfst, TwipsToPixelsX(Ofst + TickWidth), TwipsToPixelsY(PixelsToTwipsY(TwipsToPixelsY(PixelsToTwipsY(.cprgFlow.Top)) + PointerOfst)))
            .lnFlowMax.X1 = TwipsToPixelsX(Ofst)
            .lnFlowMax.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lnFlowMax.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgFlow.Top)) + PointerOfst 'Top
            .lnFlowMax.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnFlowMax.Y1))
            .lblFlowMax.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lblFlowMax.Top = TwipsToPixelsY(PixelsToTwipsY(.lnFlowMax.Y1) + PixelsToTwipsY(.lblFlowMax.Height) / 2)
        End With
    End Sub
    ''' <summary>
    ''' Second column (StartX = Interval). Tick Y values here are computed directly in pixels from
    ''' the bar's Top and Height. This routine also makes fraGauges visible.
    ''' </summary>
    Private Sub DrawPumpDisplacementGauge()
        Dim Interval As Integer, Ofst As Integer, PointerOfst As Integer
        Dim StartX As Integer 'Left edge of gauge
        With frmMain
            'Pump Displacement Gauge
            PointerOfst = -.fraGauges.Top + .cprgPumpDisp.Margin.Top + 12
            Interval = PixelsToTwipsX(.fraGauges.Width) / 9
            StartX = Interval
            .lblPumpDisplacementVal.Top = TwipsToPixelsY(240)
            .lblPumpDisplacementVal.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblPumpDisplacementVal.Width) / 2)

            .lblPumpDisplacementH.Top = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblPumpDisplacementH.Height) - 120)
            .lblPumpDisplacementH.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblPumpDisplacementH.Width) / 2)

            .cprgPumpDisp.BorderStyle = Windows.Forms.BorderStyle.None
            .cprgPumpDisp.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.cprgPumpDisp.Width) / 2)
            .cprgPumpDisp.Top = TwipsToPixelsY(PixelsToTwipsY(.lblPumpDisplacementVal.Top) + PixelsToTwipsY(.lblPumpDisplacementVal.Height) + 60)
            .cprgPumpDisp.Height = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.cprgPumpDisp.Top) - (PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblPumpDisplacementH.Top)) - 60)

            Ofst = PixelsToTwipsX(.cprgPumpDisp.Left) + PixelsToTwipsX(.cprgPumpDisp.Width) + 75

            .lnPumpDispMin.X1 = TwipsToPixelsX(Ofst)
            .lnPumpDispMin.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblPumpDispMin.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnPumpDispMin.Y1 = .cprgPumpDisp.Top + .cprgPumpDisp.Height + PointerOfst 'Bottom (Br + Ht)
            .lnPumpDispMin.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnPumpDispMin.Y1))
            .lblPumpDispMin.Top = TwipsToPixelsY(PixelsToTwipsY(.lnPumpDispMin.Y1) + PixelsToTwipsY(.lblPumpDispMin.Height) / 2)

            .lnPumpDispLow2.X1 = TwipsToPixelsX(Ofst)
            .lnPumpDispLow2.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblPumpDispLow2.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            ' Fractions from the 1300 range. -80% of nominal is 200 units, so 1 - 200/1300 = 0.846
            ' below the top. -30% is 700, giving 0.4615, and nominal is 1000, giving 0.2308. The
            ' top is +30%, at 1300.
            .lnPumpDispLow2.Y1 = .cprgPumpDisp.Top + 0.8461538461538461 * .cprgPumpDisp.Height + PointerOfst 'Low2 -80%
            .lnPumpDispLow2.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnPumpDispLow2.Y1))
            .lblPumpDispLow2.Top = TwipsToPixelsY(PixelsToTwipsY(.lnPumpDispLow2.Y1) + PixelsToTwipsY(.lblPumpDispLow2.Height) / 2)

            .lnPumpDispLow.X1 = TwipsToPixelsX(Ofst)
            .lnPumpDispLow.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblPumpDispLow.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnPumpDispLow.Y1 = .cprgPumpDisp.Top + 0.4615384615384615 * .cprgPumpDisp.Height + PointerOfst 'Low -30%
            .lnPumpDispLow.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnPumpDispLow.Y1))
            .lblPumpDispLow.Top = TwipsToPixelsY(PixelsToTwipsY(.lnPumpDispLow.Y1) + PixelsToTwipsY(.lblPumpDispLow.Height) / 2)

            .lnPumpDispNom.X1 = TwipsToPixelsX(Ofst)
            .lnPumpDispNom.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblPumpDispNom.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnPumpDispNom.Y1 = .cprgPumpDisp.Top + 0.23076923076923075 * .cprgPumpDisp.Height + PointerOfst 'Nom
            .lnPumpDispNom.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnPumpDispNom.Y1))
            .lblPumpDispNom.Top = TwipsToPixelsY(PixelsToTwipsY(.lnPumpDispNom.Y1) + PixelsToTwipsY(.lblPumpDispNom.Height) / 2)

            .lnPumpDispHigh.X1 = TwipsToPixelsX(Ofst)
            .lnPumpDispHigh.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblPumpDispHigh.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnPumpDispHigh.Y1 = .cprgPumpDisp.Top + PointerOfst 'High
            .lnPumpDispHigh.Y2 = .lnPumpDispHigh.Y1
            ' Unlike the other ticks, this label offset adds half the label height in pixels
            ' without conversion.
            .lblPumpDispHigh.Top = .lnPumpDispHigh.Y1 + (.lblPumpDispHigh.Height / 2)

            .fraGauges.Visible = True

        End With

    End Sub
    ''' <summary>
    ''' Third column. The bar represents 0 to 112%, with ticks at 0, 50, 100 and the limitVerometer
    ''' top.
    ''' </summary>
    Private Sub DrawVerometerGauge()
        Dim Interval As Integer, Ofst As Integer, PointerOfst As Integer
        Dim StartX As Integer 'Left edge of gauge
        With frmMain
            'Verometer Gauge
            PointerOfst = -.fraGauges.Top + .cprgVerometer.Margin.Top + 12
            Interval = PixelsToTwipsX(.fraGauges.Width) / 9
            StartX = Interval * 2
            .lblVerometerVal.Top = TwipsToPixelsY(240)
            .lblVerometerVal.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblVerometerVal.Width) / 2)
            .lblVerometerH.Top = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblVerometerH.Height) - 120)
            .lblVerometerH.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblVerometerH.Width) / 2)

            .cprgVerometer.BorderStyle = Windows.Forms.BorderStyle.None
            .cprgVerometer.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.cprgVerometer.Width) / 2)
            .cprgVerometer.Top = TwipsToPixelsY(PixelsToTwipsY(.lblVerometerVal.Top) + PixelsToTwipsY(.lblVerometerVal.Height) + 60)
            .cprgVerometer.Height = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.cprgVerometer.Top) - (PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblVerometerH.Top)) - 60)

            Ofst = PixelsToTwipsX(.cprgVerometer.Left) + PixelsToTwipsX(.cprgVerometer.Width) + 75

            .lnVerometerMin.X1 = TwipsToPixelsX(Ofst)
            .lnVerometerMin.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblVerometerMin.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnVerometerMin.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgVerometer.Top) + PixelsToTwipsY(.cprgVerometer.Height)) + PointerOfst 'Bottom (Br + Ht)
            .lnVerometerMin.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnVerometerMin.Y1))
            .lblVerometerMin.Top = TwipsToPixelsY(PixelsToTwipsY(.lnVerometerMin.Y1) + PixelsToTwipsY(.lblVerometerMin.Height) / 2)

            .lnVerometerMid.X1 = TwipsToPixelsX(Ofst)
            .lnVerometerMid.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblVerometerMid.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            ' 50% is 500 of 1120, so this tick sits 1 - 500/1120 = 0.5536 of the height below the
            ' top.
            .lnVerometerMid.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgVerometer.Top) + 0.5535714285714286 * PixelsToTwipsY(.cprgVerometer.Height)) + PointerOfst 'Center
            .lnVerometerMid.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnVerometerMid.Y1))
            .lblVerometerMid.Top = TwipsToPixelsY(PixelsToTwipsY(.lnVerometerMid.Y1) + PixelsToTwipsY(.lblVerometerMid.Height) / 2)

            .lnVerometerMax.X1 = TwipsToPixelsX(Ofst)
            .lnVerometerMax.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblVerometerMax.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnVerometerMax.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgVerometer.Top)) + PointerOfst 'Top
            .lnVerometerMax.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnVerometerMax.Y1))
            .lblVerometerMax.Top = TwipsToPixelsY(PixelsToTwipsY(.lnVerometerMax.Y1) + PixelsToTwipsY(.lblVerometerMax.Height) / 2)

            .lnVerometerTop.X1 = TwipsToPixelsX(Ofst)
            .lnVerometerTop.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblVerometerTop.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            ' 100% is 1000 of 1120, which is 0.1071 of the height below the top and close to the
            ' 112 tick at the top.
            .lnVerometerTop.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgVerometer.Top) + 0.10714285714285714 * PixelsToTwipsY(.cprgVerometer.Height)) + PointerOfst 'Top
            .lnVerometerTop.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnVerometerTop.Y1))
            .lblVerometerTop.Top = TwipsToPixelsY(PixelsToTwipsY(.lnVerometerTop.Y1) + PixelsToTwipsY(.lblVerometerTop.Height) / 2)

            ' Because the 100 and 112 ticks are close, the 100 label is pushed down to start one
            ' label height below the 112 label whenever they would overlap. Example: on a bar 1120
            ' tall the ticks are 120 apart, so labels 195 high move the 100 label to 195 below the
            ' 112 label.
            If (PixelsToTwipsY(.lblVerometerTop.Top) - PixelsToTwipsY(.lblVerometerMax.Top)) < PixelsToTwipsY(.lblVerometerMax.Height) Then
                .lblVerometerTop.Top = TwipsToPixelsY(PixelsToTwipsY(.lblVerometerMax.Top) + PixelsToTwipsY(.lblVerometerMax.Height))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fourth column. Ticks sit at 0, at 50% half way down, and at 100% at the top, matching the 0
    ''' to 1000 range.
    ''' </summary>
    Private Sub DrawTankLevelGauge()
        Dim Interval As Integer, Ofst As Integer, PointerOfst As Integer
        Dim StartX As Integer 'Left edge of gauge
        With frmMain
            'Tank Level Gauge
            PointerOfst = -.fraGauges.Top + .cprgTank.Margin.Top + 12
            Interval = PixelsToTwipsX(.fraGauges.Width) / 9
            StartX = Interval * 3
            .lblTankVal.Top = TwipsToPixelsY(240)
            .lblTankVal.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblTankVal.Width) / 2)
            .lblTankH.Top = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblTankH.Height) - 120)
            .lblTankH.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblTankH.Width) / 2)

            .cprgTank.BorderStyle = Windows.Forms.BorderStyle.None
            .cprgTank.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.cprgTank.Width) / 2)
            .cprgTank.Top = TwipsToPixelsY(PixelsToTwipsY(.lblTankVal.Top) + PixelsToTwipsY(.lblTankVal.Height) + 60)
            .cprgTank.Height = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.cprgTank.Top) - (PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblTankH.Top)) - 60)

            Ofst = PixelsToTwipsX(.cprgTank.Left) + PixelsToTwipsX(.cprgTank.Width) + 75

            .lnTankMin.X1 = TwipsToPixelsX(Ofst)
            .lnTankMin.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblTankMin.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnTankMin.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgTank.Top) + PixelsToTwipsY(.cprgTank.Height)) + PointerOfst 'Bottom (Br + Ht)
            .lnTankMin.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnTankMin.Y1))
            .lblTankMin.Top = TwipsToPixelsY(PixelsToTwipsY(.lnTankMin.Y1) + PixelsToTwipsY(.lblTankMin.Height) / 2)

            .lnTankMid.X1 = TwipsToPixelsX(Ofst)
            .lnTankMid.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblTankMid.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnTankMid.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgTank.Top) + 0.5 * PixelsToTwipsY(.cprgTank.Height)) + PointerOfst 'Center
            .lnTankMid.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnTankMid.Y1))
            .lblTankMid.Top = TwipsToPixelsY(PixelsToTwipsY(.lnTankMid.Y1) + PixelsToTwipsY(.lblTankMid.Height) / 2)

            .lnTankMax.X1 = TwipsToPixelsX(Ofst)
            .lnTankMax.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblTankMax.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnTankMax.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgTank.Top)) + PointerOfst 'Top
            .lnTankMax.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnTankMax.Y1))
            .lblTankMax.Top = TwipsToPixelsY(PixelsToTwipsY(.lnTankMax.Y1) + PixelsToTwipsY(.lblTankMax.Height) / 2)
        End With
    End Sub
    ''' <summary>
    ''' Fifth column. The 25 and 50 ticks are placed by their ratio to limitTankPress: with 75, the
    ''' 25 tick sits (75 - 25)/75 = 0.667 of the height below the top and the 50 tick 0.333 below
    ''' it. limitTankPress must already be nonzero, which InitializeCommScreen ensures.
    ''' </summary>
    Private Sub DrawTankPressGauge()
        Dim Interval As Integer, Ofst As Integer, PointerOfst As Integer
        Dim StartX As Integer 'Left edge of gauge
        With frmMain
            'Tank Pressure Gauge
            PointerOfst = -.fraGauges.Top + .cprgTankPress.Margin.Top + 12
            Interval = PixelsToTwipsX(.fraGauges.Width) / 9
            StartX = Interval * 4

            .lblTankPressVal.Top = TwipsToPixelsY(240)
            .lblTankPressVal.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblTankPressVal.Width) / 2)
            .lblTankPressH.Top = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblTankPressH.Height) - 120)
            .lblTankPressH.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblTankPressH.Width) / 2)

            .cprgTankPress.BorderStyle = Windows.Forms.BorderStyle.None
            .cprgTankPress.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.cprgTankPress.Width) / 2)
            .cprgTankPress.Top = TwipsToPixelsY(PixelsToTwipsY(.lblTankPressVal.Top) + PixelsToTwipsY(.lblTankPressVal.Height) + 60)
            .cprgTankPress.Height = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.cprgTankPress.Top) - (PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblTankPressH.Top)) - 60)

            Ofst = PixelsToTwipsX(.cprgTankPress.Left) + PixelsToTwipsX(.cprgTankPress.Width) + 75

            .lnTankPressMin.X1 = TwipsToPixelsX(Ofst)
            .lnTankPressMin.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblTankPressMin.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnTankPressMin.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgTankPress.Top) + PixelsToTwipsY(.cprgTankPress.Height)) + PointerOfst 'Bottom (Br + Ht)
            .lnTankPressMin.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnTankPressMin.Y1))
            .lblTankPressMin.Top = TwipsToPixelsY(PixelsToTwipsY(.lnTankPressMin.Y1) + PixelsToTwipsY(.lblTankPressMin.Height) / 2)

            .lnTankPressMid.X1 = TwipsToPixelsX(Ofst)
            .lnTankPressMid.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblTankPressMid.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnTankPressMid.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgTankPress.Top) + ((limitTankPress - 25) / limitTankPress * PixelsToTwipsY(.cprgTankPress.Height))) + PointerOfst 'Center
            .lnTankPressMid.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnTankPressMid.Y1))
            .lblTankPressMid.Top = TwipsToPixelsY(PixelsToTwipsY(.lnTankPressMid.Y1) + PixelsToTwipsY(.lblTankPressMid.Height) / 2)

            .lnTankPressMid2.X1 = TwipsToPixelsX(Ofst)
            .lnTankPressMid2.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblTankPressMid2.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnTankPressMid2.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgTankPress.Top) + ((limitTankPress - 50) / limitTankPress * PixelsToTwipsY(.cprgTankPress.Height))) + PointerOfst 'Center
            .lnTankPressMid2.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnTankPressMid2.Y1))
            .lblTankPressMid2.Top = TwipsToPixelsY(PixelsToTwipsY(.lnTankPressMid2.Y1) + PixelsToTwipsY(.lblTankPressMid2.Height) / 2)

            .lnTankPressMax.X1 = TwipsToPixelsX(Ofst)
            .lnTankPressMax.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblTankPressMax.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnTankPressMax.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgTankPress.Top)) + PointerOfst 'Top
            .lnTankPressMax.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnTankPressMax.Y1))
            .lblTankPressMax.Top = TwipsToPixelsY(PixelsToTwipsY(.lnTankPressMax.Y1) + PixelsToTwipsY(.lblTankPressMax.Height) / 2)
        End With
    End Sub

    ''' <summary>
    ''' Sixth column. Same tick geometry as the tank pressure gauge, using limitDiffPress, so it
    ''' also needs InitializeCommScreen to have set that limit.
    ''' </summary>
    Private Sub DrawDiffPressGauge()
        Dim Interval As Integer, Ofst As Integer, PointerOfst As Integer
        Dim StartX As Integer 'Left edge of gauge
        With frmMain
            'Differential Pressure Gauge
            PointerOfst = -.fraGauges.Top + .cprgDiffPress.Margin.Top + 12
            Interval = PixelsToTwipsX(.fraGauges.Width) / 9
            StartX = Interval * 5
            .lblPressDiffVal.Top = TwipsToPixelsY(240)
            .lblPressDiffVal.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblPressDiffVal.Width) / 2)
            .lblPressDiffH.Top = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblPressDiffH.Height) - 120)
            .lblPressDiffH.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblPressDiffH.Width) / 2)

            .cprgDiffPress.BorderStyle = Windows.Forms.BorderStyle.None
            .cprgDiffPress.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.cprgDiffPress.Width) / 2)
            .cprgDiffPress.Top = TwipsToPixelsY(PixelsToTwipsY(.lblPressDiffVal.Top) + PixelsToTwipsY(.lblPressDiffVal.Height) + 60)
            .cprgDiffPress.Height = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.cprgDiffPress.Top) - (PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblPressDiffH.Top)) - 60)

            Ofst = PixelsToTwipsX(.cprgDiffPress.Left) + PixelsToTwipsX(.cprgDiffPress.Width) + 75

            .lnDiffPressMin.X1 = TwipsToPixelsX(Ofst)
            .lnDiffPressMin.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblDiffPressMin.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)

            .lnDiffPressMin.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgDiffPress.Top) + PixelsToTwipsY(.cprgDiffPress.Height)) + PointerOfst 'Bottom (Br + Ht)
            .lnDiffPressMin.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnDiffPressMin.Y1))
            .lblDiffPressMin.Top = TwipsToPixelsY(PixelsToTwipsY(.lnDiffPressMin.Y1) + PixelsToTwipsY(.lblDiffPressMin.Height) / 2)

            .lnDiffPressMid.X1 = TwipsToPixelsX(Ofst)
            .lnDiffPressMid.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblDiffPressMid.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnDiffPressMid.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgDiffPress.Top) + ((limitDiffPress - 25) / limitDiffPress * PixelsToTwipsY(.cprgDiffPress.Height))) + PointerOfst 'Center

            .lnDiffPressMid.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnDiffPressMid.Y1))
            .lblDiffPressMid.Top = TwipsToPixelsY(PixelsToTwipsY(.lnDiffPressMid.Y1) + PixelsToTwipsY(.lblDiffPressMid.Height) / 2)

            .lnDiffPressMid2.X1 = TwipsToPixelsX(Ofst)
            .lnDiffPressMid2.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblDiffPressMid2.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnDiffPressMid2.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgDiffPress.Top) + ((limitDiffPress - 50) / limitDiffPress * PixelsToTwipsY(.cprgDiffPress.Height))) + PointerOfst 'Center
            .lnDiffPressMid2.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnDiffPressMid2.Y1))
            .lblDiffPressMid2.Top = TwipsToPixelsY(PixelsToTwipsY(.lnDiffPressMid2.Y1) + PixelsToTwipsY(.lblDiffPressMid2.Height) / 2)

            .lnDiffPressMax.X1 = TwipsToPixelsX(Ofst)
            .lnDiffPressMax.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblDiffPressMax.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnDiffPressMax.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgDiffPress.Top)) + PointerOfst 'Top
            .lnDiffPressMax.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnDiffPressMax.Y1))
            .lblDiffPressMax.Top = TwipsToPixelsY(PixelsToTwipsY(.lnDiffPressMax.Y1) + PixelsToTwipsY(.lblDiffPressMax.Height) / 2)
        End With
    End Sub

    ''' <summary>
    ''' Seventh column. Ticks sit at 0, at 10 V half way, at 15 V a quarter down (150 of 200), and
    ''' at 20 V at the top.
    ''' </summary>
    Private Sub DrawBatteryGauge()
        Dim Interval As Integer, Ofst As Integer, PointerOfst As Integer
        Dim StartX As Integer 'Left edge of gauge
        With frmMain
            'Battery Gauge
            PointerOfst = -.fraGauges.Top + .cprgBattery.Margin.Top + 12
            Interval = PixelsToTwipsX(.fraGauges.Width) / 9
            StartX = Interval * 6
            .lblBatteryVal.Top = TwipsToPixelsY(240)
            .lblBatteryVal.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblBatteryVal.Width) / 2)
            .lblBatteryH.Top = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblBatteryH.Height) - 120)
            .lblBatteryH.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.lblBatteryH.Width) / 2)

            .cprgBattery.BorderStyle = Windows.Forms.BorderStyle.None
            .cprgBattery.Left = TwipsToPixelsX(StartX + Interval / 2 - PixelsToTwipsX(.cprgBattery.Width) / 2)
            .cprgBattery.Top = TwipsToPixelsY(PixelsToTwipsY(.lblBatteryVal.Top) + PixelsToTwipsY(.lblBatteryVal.Height) + 60)
            .cprgBattery.Height = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.cprgBattery.Top) - (PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblBatteryH.Top)) - 60)

            Ofst = PixelsToTwipsX(.cprgBattery.Left) + PixelsToTwipsX(.cprgBattery.Width) + 75

            .lnBatteryMin.X1 = TwipsToPixelsX(Ofst)
            .lnBatteryMin.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblBatteryMin.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnBatteryMin.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgBattery.Top) + PixelsToTwipsY(.cprgBattery.Height)) + PointerOfst 'Bottom (Br + Ht)
            .lnBatteryMin.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnBatteryMin.Y1))
            .lblBatteryMin.Top = TwipsToPixelsY(PixelsToTwipsY(.lnBatteryMin.Y1) + PixelsToTwipsY(.lblBatteryMin.Height) / 2)

            .lnBatteryMid.X1 = TwipsToPixelsX(Ofst)
            .lnBatteryMid.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblBatteryMid.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnBatteryMid.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgBattery.Top) + 0.5 * PixelsToTwipsY(.cprgBattery.Height)) + PointerOfst 'Center
            .lnBatteryMid.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnBatteryMid.Y1))
            .lblBatteryMid.Top = TwipsToPixelsY(PixelsToTwipsY(.lnBatteryMid.Y1) + PixelsToTwipsY(.lblBatteryMid.Height) / 2)

            .lnBatteryNom.X1 = TwipsToPixelsX(Ofst)
            .lnBatteryNom.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblBatteryNom.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnBatteryNom.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgBattery.Top) + 0.25 * PixelsToTwipsY(.cprgBattery.Height)) + PointerOfst 'Nom
            .lnBatteryNom.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnBatteryNom.Y1))
            .lblBatteryNom.Top = TwipsToPixelsY(PixelsToTwipsY(.lnBatteryNom.Y1) + PixelsToTwipsY(.lblBatteryNom.Height) / 2)

            .lnBatteryMax.X1 = TwipsToPixelsX(Ofst)
            .lnBatteryMax.X2 = TwipsToPixelsX(Ofst + TickWidth)
            .lblBatteryMax.Left = TwipsToPixelsX(Ofst + TickWidth + TickOfst)
            .lnBatteryMax.Y1 = TwipsToPixelsY(PixelsToTwipsY(.cprgBattery.Top)) + PointerOfst 'Top
            .lnBatteryMax.Y2 = TwipsToPixelsY(PixelsToTwipsY(.lnBatteryMax.Y1))
            .lblBatteryMax.Top = TwipsToPixelsY(PixelsToTwipsY(.lnBatteryMax.Y1) + PixelsToTwipsY(.lblBatteryMax.Height) / 2)

        End With
    End Sub
    ''' <summary>
    ''' The alarm list takes columns 7 and 8 of the gauge frame. Its heading centres on the boundary
    ''' between them, and the list starts 120 into column 7 at 360 narrower than the two columns:
    ''' with an Interval of 1000 that is left 7120 and width 1640. Its bottom stops 60 above the
    ''' battery heading, level with the bars.
    ''' </summary>
    Private Sub DrawAlarmList()
        Dim Interval As Integer
        Dim StartX As Integer 'Left edge of gauge
        With frmMain
            'Alarm List Box
            Interval = PixelsToTwipsX(.fraGauges.Width) / 9
            StartX = Interval * 7
            .lblAlarmsH.Top = TwipsToPixelsY(240)
            .lblAlarmsH.Left = TwipsToPixelsX(StartX + Interval - PixelsToTwipsX(.lblAlarmsH.Width) / 2)
            .lbAlarms.Left = TwipsToPixelsX(StartX + 120)
            .lbAlarms.Width = TwipsToPixelsX(Interval * 2 - 360)
            .lbAlarms.Top = TwipsToPixelsY(PixelsToTwipsY(.lblAlarmsH.Top) + PixelsToTwipsY(.lblAlarmsH.Height) + 60)
            .lbAlarms.Height = TwipsToPixelsY(PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lbAlarms.Top) - (PixelsToTwipsY(.fraGauges.Height) - PixelsToTwipsY(.lblBatteryH.Top)) - 60)

        End With

    End Sub
    ''' <summary>
    ''' One refresh of the communication view. Status text, button states and connection names are
    ''' always updated, then one of three branches fills the rest depending on the status code. A
    ''' status matching none of them, for example 8, refreshes only that first part.
    ''' </summary>
    Public Sub DisplayRealTimeData()
        Dim Stat As Short

        'Begin display update
        Stat = GetControllerStatus()
        ' Status text must be written before the branches below, because they may append "
        ' (Loading)" to it.
        Call ShowSysStatus(Stat)
        ' Button states are recomputed from the status on every refresh, replacing any states set
        ' between refreshes.
        Call EnableButtons(Stat)

        frmMain.lblConnection.Text = GetRTConnectionName()
        frmMain.lblUnitName.Text = GetRTUnitName()
        frmMain.lblSysLocation.Text = GetRTLocationName()

        ' Only an exact 0 takes this branch; codes with other bits go to the later branches.
        If Stat = 0 Then 'Stopped
            Call ShowStrokeCount(GetStrokes())
            Call ShowTotalOdorant(GetUnitType(), GetUnitMode(), GetTotalOdorant())
            frmMain.lblTimeToStroke.Text = "n/a"
            frmMain.lblStrokeRate.Text = "n/a"

            Call ShowSerialNumber(GetSerNum)
            Call ShowModel(GetUnitType(), GetUnitMode())
            Call ShowSysConfig()
            Call ShowSysTimeDate(GetSysTime(), GetSysDate())
            Call ShowModuleStatus(GetModulePresent())

            ' The alarm list is refreshed before the gauges. Each gauge calls the Get* functions
            ' again instead of reusing these values.
            Call ShowAlarms(GetAlarmStat(), GetSignalAlarms(), GetPumpAlarms(), GetVeromAlarms(), GetPressAlarms())

            Call ShowFlow(GetFlowPct(), GetAlarmStat(), GetSignalAlarms())
            Call ShowTankLevel(GetTankPct(), GetAlarmStat())
            Call ShowBattery(GetBattery(), GetAlarmStat())
            Call ShowVerometer(GetVerometerPct(), GetAlarmStat(), GetBkgrndStat(), GetVeromAlarms(), GetPressAlarms())
            Call ShowPumpDisplacement(GetPumpDispCalc(), GetPumpDispSet(), GetAlarmStat(), GetPumpAlarms(), GetUnitType())
            Call ShowTankPressure(GetExpTnkPress(), GetPressAlarms(), GetUnitMode())
            Call ShowDiffPressure(GetFillValvePress(), GetPressAlarms(), GetUnitMode())

        ElseIf Stat = 1 Then 'Running (ByTime, ByVolume, Analog, Pulse)
            Call ShowStrokeCount(GetStrokes())
            Call ShowTotalOdorant(GetUnitType(), GetUnitMode(), GetTotalOdorant())

            ' Configuration 5 shows the accumulated volume in the next-stroke label. Other
            ' configurations show seconds, and ShowTimeToStroke's -Paused- override cannot apply
            ' here because Stat is 1.
            If GetConfig() = 5 Then 'Pulse (PPMV)
                Call ShowVolTilStroke(GetVolTilStroke(), GetUnitMode())
            Else
                Call ShowTimeToStroke(CInt(GetNextStroke()), Stat)
            End If

            ' In unit modes 3 and 4, general alarm bit 6 (value 64) appends " (Loading)" to the
            ' status text just written by ShowSysStatus.
            If GetUnitMode() = 3 Or GetUnitMode() = 4 Then
                If (GetAlarmStat() And (2 ^ 6)) Then
                    frmMain.lblSysStatus.Text = frmMain.lblSysStatus.Text & " (Loading)"
                End If
            End If

            If (GetConfig() = 0) Then 'Prop-to-Time
                ' Proportional-to-time shows the stroke interval as 60 × GetStrokeTime; for
                ' example, a stroke time of 1.5 gives 90 before formatting.
                frmMain.lblStrokeRate.Text = bralalixFormat(CSng(60 * GetStrokeTime()), "0") & " sec"
            ElseIf GetConfig() = 5 Then
                Call ShowVolToStroke(GetVolToStroke(), GetUnitMode())
            Else
                Call ShowStrokeRate(CInt(GetStrokeRate()))
            End If

            Call ShowSerialNumber(GetSerNum)
            Call ShowModel(GetUnitType(), GetUnitMode())
            Call ShowSysConfig()
            Call ShowSysTimeDate(GetSysTime(), GetSysDate())
            Call ShowModuleStatus(GetModulePresent())

            Call ShowAlarms(GetAlarmStat(), GetSignalAlarms(), GetPumpAlarms(), GetVeromAlarms(), GetPressAlarms())

            Call ShowFlow(GetFlowPct(), GetAlarmStat(), GetSignalAlarms())
            Call ShowTankLevel(GetTankPct(), GetAlarmStat())
            Call ShowBattery(GetBattery(), GetAlarmStat())
            Call ShowVerometer(GetVerometerPct(), GetAlarmStat(), GetBkgrndStat(), GetVeromAlarms(), GetPressAlarms())

            Call ShowPumpDisplacement(GetPumpDispCalc(), GetPumpDispSet(), GetAlarmStat(), GetPumpAlarms(), GetUnitType())
            Call ShowTankPressure(GetExpTnkPress(), GetPressAlarms(), GetUnitMode())
            Call ShowDiffPressure(GetFillValvePress(), GetPressAlarms(), GetUnitMode())

        ElseIf (Stat And 2) = 2 Or (Stat And 4) = 4 Then 'Standby or Remote inhibit bit
            ' Any status with bit 1 or bit 2 set lands here, including 3, 6 and 7. Unlike the
            ' running branch, the next-stroke label is always filled with seconds, or -Paused-
            ' when bit 2 is set, even for configuration 5. The stroke-rate label still follows the
            ' configuration.
            Call ShowStrokeCount(GetStrokes())
            Call ShowTotalOdorant(GetUnitType(), GetUnitMode(), GetTotalOdorant())
            Call ShowTimeToStroke(CInt(GetNextStroke()), Stat)
            If GetUnitMode() = 3 Or GetUnitMode() = 4 Then
                If (GetAlarmStat() And (2 ^ 6)) Then
                    frmMain.lblSysStatus.Text = frmMain.lblSysStatus.Text & " (Loading)"
                End If

            End If

            If (GetConfig() = 0) Then 'Prop-to-Time
                frmMain.lblStrokeRate.Text = bralalixFormat(CSng(60 * GetStrokeTime()), "0") & " sec"
            ElseIf GetConfig() = 5 Then
                Call ShowVolToStroke(GetVolToStroke(), GetUnitMode())
            Else
                Call ShowStrokeRate(CInt(GetStrokeRate()))
            End If

            Call ShowSerialNumber(GetSerNum())
            Call ShowModel(GetUnitType(), GetUnitMode())
            Call ShowSysConfig()
            Call ShowSysTimeDate(GetSysTime(), GetSysDate())
            Call ShowModuleStatus(GetModulePresent())
            Call ShowAlarms(GetAlarmStat(), GetSignalAlarms(), GetPumpAlarms(), GetVeromAlarms(), GetPressAlarms())
            Call ShowFlow(GetFlowPct(), GetAlarmStat(), GetSignalAlarms())
            Call ShowTankLevel(GetTankPct(), GetAlarmStat())
            Call ShowBattery(GetBattery(), GetAlarmStat())
            Call ShowVerometer(GetVerometerPct(), GetAlarmStat(), GetBkgrndStat(), GetVeromAlarms(), GetPressAlarms())
            Call ShowPumpDisplacement(GetPumpDispCalc(), GetPumpDispSet(), GetAlarmStat(), GetPumpAlarms(), GetUnitType())
            Call ShowTankPressure(GetExpTnkPress(), GetPressAlarms(), GetUnitMode())
            Call ShowDiffPressure(GetFillValvePress(), GetPressAlarms(), GetUnitMode())
        Else

        End If
    End Sub
    ''' <summary>
    ''' Disables every command button, Connect included, then pumps pending window messages so the
    ''' disabled state is painted at once. EnableButtons calls it when ButtonCommandInQueue reports
    ''' a pending command, overriding the states it has just set.
    ''' </summary>
    Public Sub DisableCommButtons()
        With frmMain
            .cmdConnect.Enabled = False
            .cmdDisconnect.Enabled = False
            .cmdStartPump.Enabled = False
            .cmdStopPump.Enabled = False
            .cmdStandby.Enabled = False
            .cmdExitStandby.Enabled = False
            .cmdReset.Enabled = False
            .cmdFill.Enabled = False
            .cmdStopFill.Enabled = False
            .cmdModule.Enabled = False
            .cmdDetails.Enabled = False
            .cmdSwitch.Enabled = False
        End With
        ' DoEvents can run other queued event handlers before this routine returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Sets the command buttons from the controller status. The blocks for exactly 0, 1 and 2
    ''' exclude each other, but the bit-2 (value 4) block afterwards is separate and handles 4, 5, 6
    ''' and 7. So status 6 skips the standby block and uses only the inhibit rules, while 3 matches
    ''' nothing and leaves the buttons unchanged.
    ''' </summary>
    Public Sub EnableButtons(ByRef Stat As Short)
        'Stat = System running state:
        '0 = Stopped
        '1 = Running
        '2 = Standby
        '4 = Remote inhibit

        If Stat = 0 Then
            With frmMain
                .cmdDisconnect.Enabled = True
                ' Only the stopped state sets Disconnect's back colour; the other states leave
                ' whatever colour it has.
                .cmdDisconnect.BackColor = Resources.FgDarkColor
                .cmdStartPump.Enabled = True
                .cmdStartPump.Visible = True
                .cmdStopPump.Enabled = False
                .cmdStopPump.Visible = False
                .cmdStandby.Enabled = True
                .cmdStandby.Visible = True
                .cmdExitStandby.Enabled = False
                .cmdExitStandby.Visible = False
                .cmdReset.Enabled = True
                ' Fill and Stop Fill swap on GetVerometerFilling, so exactly one of the two is
                ' visible and enabled.
                If Not GetVerometerFilling() Then
                    .cmdFill.Enabled = True
                    .cmdFill.Visible = True
                    .cmdStopFill.Visible = False
                    .cmdStopFill.Enabled = False
                Else
                    .cmdFill.Enabled = False
                    .cmdFill.Visible = False
                    .cmdStopFill.Visible = True
                    .cmdStopFill.Enabled = True
                End If
                If GetModulePresent() Then
                    .cmdModule.Enabled = True
                Else
                    .cmdModule.Enabled = False
                End If
                .cmdDetails.Enabled = True      'Enable access to the controller details
                ' Switch availability depends entirely on GetSwitchButtonEnabled.
                .cmdSwitch.Enabled = GetSwitchButtonEnabled()
            End With
            If ButtonCommandInQueue() Then DisableCommButtons()
        ElseIf Stat = 1 Then
            With frmMain
                .cmdDisconnect.Enabled = True
                .cmdStartPump.Enabled = False
                .cmdStartPump.Visible = False
                .cmdStopPump.Enabled = True
                .cmdStopPump.Visible = True
                .cmdStandby.Enabled = True
                .cmdStandby.Visible = True
                .cmdExitStandby.Enabled = False
                .cmdExitStandby.Visible = False
                .cmdReset.Enabled = True
                If Not GetVerometerFilling() Then
                    .cmdFill.Enabled = True
                    .cmdFill.Visible = True
                    .cmdStopFill.Visible = False
                    .cmdStopFill.Enabled = False
                Else
                    .cmdFill.Enabled = False
                    .cmdFill.Visible = False
                    .cmdStopFill.Visible = True
                    .cmdStopFill.Enabled = True
                End If
                If GetModulePresent() Then
                    .cmdModule.Enabled = True
                Else
                    .cmdModule.Enabled = False
                End If
                .cmdDetails.Enabled = True      'Enable access to the controller details
                .cmdSwitch.Enabled = GetSwitchButtonEnabled()
            End With
            If ButtonCommandInQueue() Then DisableCommButtons()
        ElseIf Stat = 2 Then
            With frmMain
                .cmdDisconnect.Enabled = True
                .cmdStartPump.Enabled = False
                .cmdStopPump.Enabled = False
                ' In standby, background status bit 7 (value 128) selects Stop Pump instead of
                ' Start Pump. The two lines before this test are overwritten by the choice.
                If (GetBkgrndStat() And (2 ^ 7)) = False Then
                    .cmdStartPump.Enabled = True
                    .cmdStartPump.Visible = True
                    .cmdStopPump.Enabled = False
                    .cmdStopPump.Visible = False
                Else
                    .cmdStartPump.Enabled = False
                    .cmdStartPump.Visible = False
                    .cmdStopPump.Enabled = True
                    .cmdStopPump.Visible = True
                End If
                .cmdStandby.Enabled = False
                .cmdStandby.Visible = False
                .cmdExitStandby.Enabled = True
                .cmdExitStandby.Visible = True
                .cmdReset.Enabled = True
                If Not GetVerometerFilling() Then
                    .cmdFill.Enabled = True
                    .cmdFill.Visible = True
                    .cmdStopFill.Visible = False
                    .cmdStopFill.Enabled = False
                Else
                    .cmdFill.Enabled = False
                    .cmdFill.Visible = False
                    .cmdStopFill.Visible = True
                    .cmdStopFill.Enabled = True
                End If
                If GetModulePresent() Then
                    .cmdModule.Enabled = True
                Else
                    .cmdModule.Enabled = False
                End If
                .cmdDetails.Enabled = True      'Enable access to the controller details
                .cmdSwitch.Enabled = GetSwitchButtonEnabled()
            End With
            If ButtonCommandInQueue() Then DisableCommButtons()
        End If
        ' Remote inhibit rules. Start/Stop Pump follows background bit 7 as in standby, and
        ' Standby/Exit Standby follows background bit 6 (value 64), replacing the preliminary
        ' settings just before that test. Reset, Fill, Module, Details and Switch follow the same
        ' rules as in the other states.
        If Stat And &H4S Then
            With frmMain
                .cmdDisconnect.Enabled = True
                .cmdStartPump.Enabled = False
                .cmdStopPump.Enabled = False
                If (GetBkgrndStat() And (2 ^ 7)) = False Then
                    .cmdStartPump.Enabled = True
                    .cmdStartPump.Visible = True
                    .cmdStopPump.Enabled = False
                    .cmdStopPump.Visible = False
                Else
                    .cmdStartPump.Enabled = False
                    .cmdStartPump.Visible = False
                    .cmdStopPump.Enabled = True
                    .cmdStopPump.Visible = True
                End If
                .cmdStandby.Enabled = False
                .cmdStandby.Visible = False
                .cmdExitStandby.Enabled = False
                .cmdExitStandby.Visible = True
                If (GetBkgrndStat() And (2 ^ 6)) = False Then
                    .cmdStandby.Enabled = True
                    .cmdStandby.Visible = True
                    .cmdExitStandby.Enabled = False
                    .cmdExitStandby.Visible = False
                Else
                    .cmdStandby.Enabled = False
                    .cmdStandby.Visible = False
                    .cmdExitStandby.Enabled = True
                    .cmdExitStandby.Visible = True
                End If
                .cmdReset.Enabled = True
                If Not GetVerometerFilling() Then
                    .cmdFill.Enabled = True
                    .cmdFill.Visible = True
                    .cmdStopFill.Visible = False
                    .cmdStopFill.Enabled = False
                Else
                    .cmdFill.Enabled = False
                    .cmdFill.Visible = False
                    .cmdStopFill.Visible = True
                    .cmdStopFill.Enabled = True
                End If
                If GetModulePresent() Then
                    .cmdModule.Enabled = True
                Else
                    .cmdModule.Enabled = False
                End If
                .cmdDetails.Enabled = True      'Enable access to the controller details
                .cmdSwitch.Enabled = GetSwitchButtonEnabled()
            End With
            If ButtonCommandInQueue() Then DisableCommButtons()
        End If
    End Sub

End Module
