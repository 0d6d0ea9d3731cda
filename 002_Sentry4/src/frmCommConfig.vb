' Runs the communications configuration dialog. Choosing a serial connection lists its units for
' monitoring. The checkbox handlers keep PropComEnStat and ModemComEnStat in step with the port
' text boxes. Add opens a modal dialog for a new connection. Apply checks and probes each enabled
' port, then saves the settings. State shared with the rest of the program includes FormLoaded,
' UpdateList, the ...EnStat flags and PollTimeout. Apply turns the three channel settings into a
' six-character record of flag/value pairs, writes it through WriteCommCfgFileParams, stores the
' latency choice, then reloads the form through InitializeCommConfigForm.
Option Strict Off
Option Explicit On

Partial Friend Class frmCommConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the monitor list for the connection named in the combo box. The monitor Apply
    ''' button stays disabled on every early exit (no connections, no name match, no units) and is
    ''' re-enabled only after the list is rebuilt and the schedule labels are cleared.
    ''' </summary>
    Private Sub cbSerialConnection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSerialConnection.SelectedIndexChanged

        'prevent any unexpected polling
        cmdMonApply(1).Enabled = False

        Dim Ind As Short
        Dim ConnectionCount As Short
        Dim UnitCount As Short
        Dim ConnectionIndex As Short
        Dim CurrentUnitName As String

        ConnectionCount = mdlComm.ConnectionCount()
        ' A count below 1 beeps and leaves the list as it was.
        If ConnectionCount < 1 Then
            Beep()
            Exit Sub
        End If

        CurrentUnitName = Trim$(cbSerialConnection.Text)
        ConnectionIndex = -1
        ' Names are matched after trimming, from index 1. Setting Ind to ConnectionCount makes
        ' Next step past the bound, so the first match wins.
        For Ind = 1 To ConnectionCount
            If CurrentUnitName = Trim$(GetConnectionName(Ind)) Then
                ConnectionIndex = Ind
                Ind = ConnectionCount
            End If
        Next Ind

        If ConnectionIndex < 0 Then
            Beep()
            Exit Sub
        End If

        UnitCount = GetUnitCount(ConnectionIndex)
        If UnitCount <= 0 Then
            Beep()
            Exit Sub
        End If
        ' The list is cleared only once a matching connection with units is found, so a failed
        ' selection keeps the previous list on screen.
        lvSerialMonitor.Items.Clear()
        For Ind = 1 To UnitCount
            CurrentUnitName = Trim$(GetUnitName(ConnectionIndex, Ind))
            ' Blank unit names are skipped, so the list can hold fewer items than UnitCount while
            ' each key still carries the unit's own position.
            If CurrentUnitName <> "" Then
                With lvSerialMonitor.Items
                    Dim lstmp As System.Windows.Forms.ListViewItem
                    lstmp = .Add(CurrentUnitName)
                    lstmp.Text = CurrentUnitName
                    ' The item key joins the connection index and the unit index with a hyphen,
                    ' each passed through bralalixFormat with the "000" pattern.
                    lstmp.Name = bralalixFormat(ConnectionIndex, "000") & "-" & bralalixFormat(Ind, "000")
                End With
            End If
        Next Ind
        ' The schedule labels with index 1 are blanked whenever the list is rebuilt.
        lblNextPollTime(1).Text = ""
        lblPollInterval(1).Text = ""
        lblNextDownloadTime(1).Text = ""
        lblDownloadInterval(1).Text = ""

        cmdMonApply(1).Enabled = True

    End Sub

    Private Sub cbSerialConnection_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSerialConnection.Enter
        ' Focusing the combo box disables the Configure button with index 1, and nothing in this
        ' handler enables it again.
        cmdConfigure(1).Enabled = False
    End Sub
    Private Sub ckCOMlatencyEnabled_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckCOMlatencyEnabled.CheckStateChanged

        ' Changes made before the form finishes loading are ignored, so setting the initial check
        ' state does not mark the form as changed.
        If Not FormLoaded Then
            Exit Sub
        End If
        cmdApply.Enabled = True

    End Sub

    Private Sub ckModemCOMEnabled_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckModemCOMEnabled.CheckStateChanged

        If Not FormLoaded Then
            Exit Sub
        End If

        ' ModemComEnStat mirrors the checkbox. When the flag already matches the new state the
        ' handler returns, so a repeated event neither resets the text box nor enables Apply.
        If ckModemCOMEnabled.CheckState = System.Windows.Forms.CheckState.Checked And ModemComEnStat Then
            Exit Sub
        End If
        If ckModemCOMEnabled.CheckState = System.Windows.Forms.CheckState.Unchecked And Not ModemComEnStat Then
            Exit Sub
        End If

        ' When checked, the port box is enabled with its text selected so that typing replaces it.
        ' When unchecked, it shows n/a and is disabled. An Indeterminate state matches neither
        ' branch but still enables Apply, and Apply then rejects the record as an internal fault.
        If ckModemCOMEnabled.CheckState = System.Windows.Forms.CheckState.Checked Then
            txtModemCOMPort.Enabled = True
            ModemComEnStat = True
            If Len(txtModemCOMPort.Text) > 0 Then
                txtModemCOMPort.SelectionStart = 0
                txtModemCOMPort.SelectionLength = Len(txtModemCOMPort.Text)
            End If
            txtModemCOMPort.Focus()
        End If
        If ckModemCOMEnabled.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            ModemComEnStat = False
            With txtModemCOMPort
                .Enabled = False
                .Text = "n/a"
            End With
        End If
        cmdApply.Enabled = True

    End Sub

    Private Sub ckPropCOMEnabled_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckPropCOMEnabled.CheckStateChanged

        If Not FormLoaded Then
            Exit Sub
        End If

        ' This handler follows the same logic as the modem handler, for the proprietary port box
        ' and PropComEnStat.
        If ckPropCOMEnabled.CheckState = System.Windows.Forms.CheckState.Checked And PropComEnStat Then
            Exit Sub
        End If
        If ckPropCOMEnabled.CheckState = System.Windows.Forms.CheckState.Unchecked And Not PropComEnStat Then
            Exit Sub
        End If

        If ckPropCOMEnabled.CheckState = System.Windows.Forms.CheckState.Checked Then
            txtPropCOMPort.Enabled = True
            PropComEnStat = True
            If Len(txtPropCOMPort.Text) > 0 Then
                txtPropCOMPort.SelectionStart = 0
                txtPropCOMPort.SelectionLength = Len(txtPropCOMPort.Text)
            End If
            txtPropCOMPort.Focus()
        End If
        If ckPropCOMEnabled.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            PropComEnStat = False
            With txtPropCOMPort
                .Enabled = False
                .Text = "n/a"
            End With
        End If
        cmdApply.Enabled = True

    End Sub

    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click

        Dim rc As Short
        Dim temp_form As frmAddConnection
        Dim ConnectionCount As Short

        ConnectionCount = mdlComm.ConnectionCount()
        ' A count of -1 exits silently. The limit is 50 connections.
        If ConnectionCount = -1 Then
            Exit Sub
        End If
        If ConnectionCount >= 50 Then
            rc = MsgBox("The maximum number of Connections has been reached - One must be removed before proceeding!")
            Exit Sub
        End If

        'initialize add unit form
        temp_form = frmAddConnection
        ' The default instance is hidden, initialized with (False, 0) and shown modally, so the
        ' code below runs only after that dialog closes.
        temp_form.Hide()
        temp_form.Inititialize_Form(False, 0)
        temp_form.ShowDialog()

        ' UpdateList is read after the dialog returns. When it is True the form reloads, a default
        ' monitor file is created and the user is told monitoring must be re-applied. A failed
        ' reload closes this form.
        If UpdateList = True Then
            If Not InitializeCommConfigForm() Then
                rc = MsgBox("Error reading Communication configuration file!")
                Me.Close()
                Exit Sub
            End If
            CreateDefaultMonFile()
            rc = MsgBox("Making changes to the 'Connections' database requires that any Communications Monitoring settings be re-applied.")
        End If

    End Sub
    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click

        ' Under On Error Resume Next a failing statement is skipped instead of raising an error,
        ' so the checks below rely on preset values and return codes.
        On Error Resume Next
        Err.Clear()
        ' Any nonzero GetComStat blocks the save. -1 is reported as disabled, and any other
        ' nonzero value as in use. GetComStat is called again for each test.
        If GetComStat() Then
            If GetComStat() = -1 Then
                Dim rc As Short
                rc = MsgBox("Communications port disabled - cannot comlete operation!")
            End If
            If GetComStat() <> -1 Then
                Dim rc As Short
                rc = MsgBox("Port in use - unable to complete operation!")
            End If
            cmdClose(1).Focus()
            Exit Sub
        End If

        Dim MonLine As String
        MonLine = ""

        'check for illegal values
        Dim CmdLineCount As Integer
        Dim PortNum As Short

        Dim i As Short
        Dim PortArg1, PortArg2, PortArg3 As Object

        ' A channel is handled only when its checkbox and its flag agree. Checked adds the pair
        ' Chr(1) & Chr(port), and Unchecked adds Chr(0) & Chr(0).
        If ckPropCOMEnabled.CheckState = System.Windows.Forms.CheckState.Checked And PropComEnStat Then
            If Not IsNumeric(txtPropCOMPort.Text) Then
                If Len(txtPropCOMPort.Text) > 0 Then
                    txtPropCOMPort.SelectionStart = 0
                    txtPropCOMPort.SelectionLength = Len(txtPropCOMPort.Text)
                End If
                MsgBox("Illegal value!")
                txtPropCOMPort.Focus()
                Exit Sub
            End If
            ' Int(Val()) truncates, so "3.7", which passes IsNumeric, is tested and stored as port
            ' 3. A value too large for a Short is skipped by Resume Next and leaves -1, which the
            ' range check refuses.
            PortNum = -1
            PortNum = Int(Val((txtPropCOMPort.Text)))
            If PortNum < 0 Or PortNum > 255 Then
                If Len(txtPropCOMPort.Text) > 0 Then
                    txtPropCOMPort.SelectionStart = 0
                    txtPropCOMPort.SelectionLength = Len(txtPropCOMPort.Text)
                End If
                MsgBox("Illegal value!")
                txtPropCOMPort.Focus()
                Exit Sub
            End If
            Err.Clear()
            i = 0
            PortArg1 = PortNum
            PortArg2 = Nothing
            PortArg3 = Nothing
            ' The port is opened with channel code 0 and closed at once, only to show that it can
            ' be opened. A failure with non-empty text selects the text, refocuses the box and
            ' stops before anything is saved.
            If Not OpenPort(i, PortArg1, PortArg2, PortArg3) Then
                If Len(txtPropCOMPort.Text) > 0 Then
                    txtPropCOMPort.SelectionStart = 0
                    txtPropCOMPort.SelectionLength = Len(txtPropCOMPort.Text)
                    txtPropCOMPort.Focus()
                    Exit Sub
                End If
            End If
            ' The stored port is whatever PortArg1 holds after OpenPort returns, not the typed
            ' value.
            PortNum = PortArg1
            If Not ClosePort() Then
                If Len(txtPropCOMPort.Text) > 0 Then
                    txtPropCOMPort.SelectionStart = 0
                    txtPropCOMPort.SelectionLength = Len(txtPropCOMPort.Text)
                    txtPropCOMPort.Focus()
                    Exit Sub
                End If
            End If
            ' The port passed the 0 to 255 check, so Chr yields exactly one character for it.
            MonLine = Chr(&H1S) & Chr(PortNum)
        End If
        If ckPropCOMEnabled.CheckState = System.Windows.Forms.CheckState.Unchecked And Not PropComEnStat Then
            MonLine = Chr(&H0S) & Chr(&H0S)
        End If

        If ckModemCOMEnabled.CheckState = System.Windows.Forms.CheckState.Checked And ModemComEnStat Then
            If Not IsNumeric(txtModemCOMPort.Text) Then
                If Len(txtModemCOMPort.Text) > 0 Then
                    txtModemCOMPort.SelectionStart = 0
                    txtModemCOMPort.SelectionLength = Len(txtModemCOMPort.Text)
                End If
                MsgBox("Illegal value!")
                txtModemCOMPort.Focus()
                Exit Sub
            End If
            ' -1 is left when the value is too large for a Short.
            PortNum = -1
            PortNum = Int(Val((txtModemCOMPort.Text)))
            If PortNum < 0 Or PortNum > 255 Then
                If Len(txtModemCOMPort.Text) > 0 Then
                    txtModemCOMPort.SelectionStart = 0
                    txtModemCOMPort.SelectionLength = Len(txtModemCOMPort.Text)
                End If
                MsgBox("Illegal value!")
                txtModemCOMPort.Focus()
                Exit Sub
            End If
            Err.Clear()
            ' The modem channel uses code 1. Its port travels in PortArg3, which fills the first
            ' argument position, the same slot PortArg1 used above.
            i = 1
            PortArg3 = PortNum
            PortArg2 = Nothing
            PortArg1 = Nothing
            If Not OpenPort(i, PortArg3, PortArg2, PortArg1) Then
                If Len(txtModemCOMPort.Text) > 0 Then
                    txtModemCOMPort.SelectionStart = 0
                    txtModemCOMPort.SelectionLength = Len(txtModemCOMPort.Text)
                    txtModemCOMPort.Focus()
                    Exit Sub
                End If
            End If
            PortNum = PortArg3
            If Not ClosePort() Then
                If Len(txtModemCOMPort.Text) > 0 Then
                    txtModemCOMPort.SelectionStart = 0
                    txtModemCOMPort.SelectionLength = Len(txtModemCOMPort.Text)
                    txtModemCOMPort.Focus()
                    Exit Sub
                End If
            End If
            MonLine = MonLine & Chr(&H1S) & Chr(PortNum)
        End If
        If ckModemCOMEnabled.CheckState = System.Windows.Forms.CheckState.Unchecked And Not ModemComEnStat Then
            MonLine = MonLine & Chr(&H0S) & Chr(&H0S)
        End If

        Dim TCPIP_Enabled As Boolean = True
        ' TCP/IP adds a fixed pair, Chr(1) & Chr(3) when enabled, and reads no port.
        If ckPropTCPIPEnabled.CheckState = System.Windows.Forms.CheckState.Checked And TCPIPComEnStat Then
            MonLine = MonLine & Chr(&H1S) & Chr(&H3S)
        End If
1:      If ckPropTCPIPEnabled.CheckState = System.Windows.Forms.CheckState.Unchecked And Not TCPIPComEnStat Then
            MonLine = MonLine & Chr(&H0S) & Chr(&H0S)
        End If

        'perform saving to file function
        CmdLineCount = Len(MonLine)
        ' Example: proprietary port 3, modem off and TCP/IP on give the codes 1,3,0,0,1,3, which
        ' is six characters. A channel whose checkbox and flag disagree adds nothing. The record
        ' is then shorter than six, and the window resets instead of saving.
        If CmdLineCount <> 6 Then
            Dim rc As Short
            rc = MsgBox("An internal fault has occurred - resetting window!")
            If Not InitializeCommConfigForm() Then
                Me.Close()
                Exit Sub
            End If
            Exit Sub
        End If
        ' If the write fails the form closes and the latency setting is not stored.
        If Not WriteCommCfgFileParams(MonLine) Then
            Dim rc As Short
            rc = MsgBox("The configuration file has not been changed.")
            Me.Close()
            Exit Sub
        End If
        ' The latency checkbox state is saved to the application's settings store and read
        ' straight back. Any nonzero state (Checked or Indeterminate) selects a poll timeout of
        ' 7500, and Unchecked selects 750.
        SaveSetting(My.Application.Info.Title, "Settings_COM_Port", "Serial_latency", CStr(ckCOMlatencyEnabled.CheckState))
        If GetSetting(My.Application.Info.Title, "Settings_COM_Port", "Serial_latency", CStr(0)) <> 0 Then
            PollTimeout = 7500
        Else
            PollTimeout = 750
        End If

        ' Reloading the form from the saved file refreshes the controls. A read failure closes the
        ' form.
        If Not InitializeCommConfigForm() Then
            Dim rc As Short
            rc = MsgBox("Error reading Communication configuration file!")
            Me.Close()
            Exit Sub
        End If

    End Sub
End Class
