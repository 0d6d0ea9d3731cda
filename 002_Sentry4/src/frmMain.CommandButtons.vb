' Handles the main form's command buttons and toolbar for a serial-connected pump controller.
' Every handler first checks the shared CommandPopup flag and only beeps while it is set. Connect
' runs a fixed sequence on the UI thread: it selects a unit and opens the port, polls, checks the
' memory module, reads the password, location and customer name, and then shows the connected
' button set. Disconnect and Standby On/Off add a command to the queue and disable the comm
' buttons. The other handlers set CommandPopup and open a modeless form, so every handler here
' keeps beeping until something resets the flag.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Threading
Imports System.IO.Ports

Partial Friend Class frmMain
    Inherits Form

    Public WithEvents lnTankPressMid2 As PowerPacks.LineShape
    Public WithEvents lnDiffPressMid2 As PowerPacks.LineShape
    Public WithEvents lnPumpDispLow2 As PowerPacks.LineShape
    Public WithEvents lnDiffPressMid As PowerPacks.LineShape
    Public WithEvents lnPumpDispHigh As PowerPacks.LineShape
    Public WithEvents lnPumpDispNom As PowerPacks.LineShape
    Public WithEvents lnPumpDispLow As PowerPacks.LineShape
    Public WithEvents lnPumpDispMin As PowerPacks.LineShape
    Public WithEvents lnBatteryMax As PowerPacks.LineShape
    Public WithEvents lnBatteryNom As PowerPacks.LineShape
    Public WithEvents lnBatteryMid As PowerPacks.LineShape
    Public WithEvents lnBatteryMin As PowerPacks.LineShape
    Public WithEvents lnDiffPressMax As PowerPacks.LineShape
    Public WithEvents lnDiffPressMin As PowerPacks.LineShape
    Public WithEvents lnTankPressMax As PowerPacks.LineShape
    Public WithEvents lnTankPressMid As PowerPacks.LineShape
    Public WithEvents lnTankPressMin As PowerPacks.LineShape
    Public WithEvents lnTankMax As PowerPacks.LineShape
    Public WithEvents lnTankMid As PowerPacks.LineShape
    Public WithEvents lnTankMin As PowerPacks.LineShape
    Public WithEvents lnVerometerMax As PowerPacks.LineShape
    Public WithEvents lnVerometerTop As PowerPacks.LineShape
    Public WithEvents lnVerometerMid As PowerPacks.LineShape
    Public WithEvents lnVerometerMin As PowerPacks.LineShape
    Public WithEvents lnFlowMid As PowerPacks.LineShape
    Public WithEvents lnFlowMax As PowerPacks.LineShape
    Public WithEvents lnFlowTop As PowerPacks.LineShape
    Public WithEvents lnFlowMin As PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As PowerPacks.ShapeContainer
    Public WithEvents commPort As IO.Ports.SerialPort

#Region " Event-Handling Methods - Main Menubar, Toolbar & Command Buttons "

    ''' <summary>
    ''' Refused while a popup is active; otherwise it empties the monitor message queue through
    ''' ClearMonitorMsgQueue.
    ''' </summary>
    Private Sub cmdClearLog_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdClearLog.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If

        Call ClearMonitorMsgQueue()

    End Sub

    ''' <summary>
    ''' Each failure path below closes what was opened, shows a message and re-enables toolbar item
    ''' 11, the Connect button and the setup menu, so the user can retry.
    ''' </summary>
    Private Sub cmdConnect_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdConnect.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If

        ' Connecting opens no child form, only message boxes, so the flag stays clear and the
        ' other handlers remain usable after any early exit.
        CommandPopup = False

        'Disable the "Connect" button and DeviceSelect button, but leave the 
        'Disconnect button enabled so the user can get out of the procedure at
        'any time.
        tbMain.Items.Item(11).Enabled = False
        cmdConnect.Enabled = False 'Disable the Connect button
        mnuSetupCommunication.Enabled = False 'Disable device select option

        ' Item 11 is checked only after the controls are disabled, so this branch has to restore
        ' all three before it returns.
        If tbMain.Items.Item(11).Pressed Then
            tbMain.Items.Item(11).Enabled = True 'Re-Enable the Monitor button
            MsgBox("Sentry must first be taken out of 'Active Monitoring'")
            cmdConnect.Enabled = True 'Re-Enable the Connect button
            mnuSetupCommunication.Enabled = True 'Re-Enable device select option
            Exit Sub 'This is not an error, just advise the user and exit.
        End If

        'Check for existence of any connections
        If ConnectionCount() <= 0 Then
            ' Reached when ConnectionCount returns zero or less; no port has been opened yet, so
            ' there is nothing to close.
            MsgBox("No Connections have been defined yet.  Use the Communications Setup window to configure Units.")
            cmdConnect.Enabled = True 'Re-Enable the Connect button
            tbMain.Items.Item(11).Enabled = True
            mnuSetupCommunication.Enabled = True
            Exit Sub
        End If

        'The CommPort is opened within the next procedure
        If Not SelectUnit() Then
            MsgBox("Could not connect!")
            Call SetComStat(cstatNone)
            tbMain.Items.Item(11).Enabled = True
            cmdConnect.Enabled = True
            mnuSetupCommunication.Enabled = True
            Exit Sub
        End If

        'Perform a poll to check for response from the Pump.
        Dim i As Short = 0
        Dim Responds As Boolean = False
        Do
            Dim deviceID As Short = GetDeviceID()
            If FullPoll(deviceID, Nothing) Then
                Responds = True
            End If
            ' The wait runs only after a failed poll, so a reply ends the loop at once; a sixth
            ' failure still waits once before the loop exits.
            If Not Responds Then Call mSecPause(PollTimeout)

            i += 1

        Loop Until i > 5 Or Responds

        'Check to make sure interrogation was successful - if not, tell the user and return.
        If Not Responds Then
            ' The port is closed before the status is reset to cstatNone, so the display never
            ' shows "none" while the port is still open.
            ClosePort()
            Call SetComStat(cstatNone)
            MsgBox("Error - Could not retrieve system data.  Connection refused!")
            tbMain.Items.Item(11).Enabled = True
            cmdConnect.Enabled = True
            mnuSetupCommunication.Enabled = True
            Exit Sub
        End If

        Responds = False

        'Check for existance of Memory Module
        If Not GetModulePresent() Then
            ClosePort()
            Call SetComStat(cstatNone)
            MsgBox("Error - Could not access controller's Memory Module.  The connection has been terminated!")
            tbMain.Items.Item(11).Enabled = True
            cmdConnect.Enabled = True
            mnuSetupCommunication.Enabled = True
            Exit Sub
        End If

        'If this is not sucessful, then the process is aborted.
        Dim controllerPassword As String = ""
        ' Reads 6 bytes at memory-module address 16, retrying up to six times. A read counts as
        ' successful only when the returned string is exactly 6 characters long, so a shorter or
        ' longer result is retried.
        i = 0
        Do
            Dim b As Integer = 16 'System Password
            Dim deviceID As Short = GetDeviceID()
            Dim s As Short = 6
            controllerPassword = ReadMM(b, deviceID, s)
            i += 1
        Loop Until i > 5 Or Len(controllerPassword) = 6

        'Check if Read was successful
        If Len(controllerPassword) <> 6 Then
            Call ClosePort()
            Call SetComStat(cstatNone)
            MsgBox("Error - Could not retrieve system data.  Connection refused!")
            tbMain.Items.Item(11).Enabled = True
            cmdConnect.Enabled = True
            mnuSetupCommunication.Enabled = True
            Exit Sub
        End If

        'Check for passwords matching if controllerPassword contains something
        'and does not equal the user entered password
        If Trim(controllerPassword) <> "" And Trim(controllerPassword) <> Trim(GetSysPassword()) Then
            ' Reached only when the controller holds a non-blank password that differs from
            ' GetSysPassword after both are trimmed. An all-blank controller password skips the
            ' comparison and accepts any user entry.
            Call ClosePort()
            Call SetComStat(cstatNone)
            MsgBox("Error - Passwords do not match.  Connection refused!")
            tbMain.Items.Item(11).Enabled = True
            cmdConnect.Enabled = True
            mnuSetupCommunication.Enabled = True

            Exit Sub
        End If


        'Get Location Name
        Dim LocationName As String = ""
        ' The same retry pattern reads 16 bytes at address 32. The customer read that follows
        ' starts at 48 (32 + 16), so the two fields are adjacent in the module.
        i = 0
        Do
            Dim b As Integer = 32 'Location Name
            Dim deviceID As Short = GetDeviceID()
            Dim s As Short = 16
            LocationName = ReadMM(b, deviceID, s)
            i += 1
        Loop Until i > 5 Or Len(LocationName) = 16

        'Check if Read was successful
        If Len(LocationName) <> 16 Then
            Call ClosePort()
            Call SetComStat(cstatNone)
            MsgBox("Error - Could not retrieve system data.  Connection refused!")
            tbMain.Items.Item(11).Enabled = True
            cmdConnect.Enabled = True
            mnuSetupCommunication.Enabled = True
            Exit Sub
        End If

        'Get Customer Name
        Dim CustName As String = ""
        ' Reads 9 bytes at address 48; as before, only an exact length of 9 counts as success,
        ' within at most six attempts.
        i = 0
        Do
            Dim b As Integer = 48
            Dim deviceID As Short = GetDeviceID()
            Dim s As Short = 9
            CustName = ReadMM(b, deviceID, s)
            i += 1
        Loop Until i > 5 Or Len(CustName) = 9

        'Check if Read was successful
        If Len(CustName) <> 9 Then
            Call ClosePort()
            Call SetComStat(cstatNone)
            MsgBox("Error - Could not retrieve system data.  Connection refused!")
            tbMain.Items.Item(11).Enabled = True
            cmdConnect.Enabled = True
            mnuSetupCommunication.Enabled = True
            Exit Sub
        End If


        'If successful, Set Location and display status
        Call SetRTLocationName(Trim(LocationName & CustName))
        Call DisplayRealTimeData()
        ' The resize handler is called directly so the layout is recalculated for the newly shown
        ' real-time data.
        Call frmMain_Resize(Me, New System.EventArgs())
        Call SetComStat(cstatPoll)


        'This prevents user from choosing to try different SensorLink if
        'the connection was made already.
        If GetUnitCount(GetConnectionIx()) > 1 Then
            ' The switch button is offered only when the current connection has more than one
            ' unit; otherwise there is nothing to switch to.
            Call SetSwitchButtonEnabled(True)
        Else
            Call SetSwitchButtonEnabled(False)
        End If

        'If all passwords match, then read is good, connection is activated
        cmdConnect.Enabled = False
        ' Connect and Disconnect trade visibility, and toolbar item 11 stays disabled for as long
        ' as the connection is up.
        cmdConnect.Visible = False
        cmdDisconnect.Enabled = True
        cmdDisconnect.Visible = True
        tbMain.Items.Item(11).Enabled = False

    End Sub

    ''' <summary>
    ''' Sets the popup flag before opening the parameter edit form with mode 2 and no extra
    ''' argument.
    ''' </summary>
    Private Sub cmdDetails_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDetails.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If

        CommandPopup = True
        Call ShowParamEditForm(2, Nothing)

    End Sub

    Private Sub cmdDisconnect_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDisconnect.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If
        ' Disconnect is not carried out here; it is added to the command queue, and
        ' DisableCommButtons then stops further commands from these buttons in the meantime.
        Call AddCommandToQueue(queDisconnect)
        Call DisableCommButtons()

    End Sub

    Private Sub cmdExitStandby_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdExitStandby.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If
        ' Queued like Disconnect rather than sent directly, with the comm buttons disabled right
        ' after.
        Call AddCommandToQueue(queStandbyOff)
        Call DisableCommButtons()

    End Sub

    Private Sub cmdFill_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdFill.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If

        ' The flag is set before the modeless fill form opens, which blocks every other handler in
        ' this file from then on.
        CommandPopup = True
        frmFillVerometer.Show()

    End Sub

    Private Sub cmdModule_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdModule.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If

        CommandPopup = True

        ' Show returns at once, so only CommandPopup stops a second module window or another
        ' command from starting.
        frmModule.Show()

    End Sub

    Private Sub cmdReset_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdReset.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If

        CommandPopup = True

        ' Opens the reset form modeless under the popup flag, in the same pattern as the module
        ' form.
        frmResetItem.Show()

    End Sub

    Private Sub cmdStandby_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdStandby.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If

        ' Standby On is queued like Standby Off, and the comm buttons are disabled at once.
        Call AddCommandToQueue(queStandbyOn)
        Call DisableCommButtons()

    End Sub

    '*******************************************************************************
    'PROCEDURE: cmdStartPump_Click
    '
    'USED WHERE:  frmMain
    '
    'PURPOSE: Simply activates the Start Pump Form.
    '
    Private Sub cmdStartPump_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdStartPump.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If

        'Make the Start Pump form visible
        CommandPopup = True
        ' Opens the Start Pump form modeless; the flag set just before it blocks other commands
        ' while the form is open.
        frmStartPump.Show()

    End Sub

    Private Sub cmdStopFill_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdStopFill.Click

        If CommandPopup Then
            Beep()
            Exit Sub
        End If

        'Make the Stop Fill form visible
        CommandPopup = True
        ' The stop-fill form opens the same way, guarded by the flag set just above.
        frmStopFillVerometer.Show()

    End Sub

#End Region

End Class
