' Lets the user pick a unit in a two-level tree, opens the serial, modem or TCP/IP port its
' connection needs, and passes the chosen unit to the rest of the program through shared setters
' before closing. The click, key-up and after-select handlers run the same scan of second-level
' nodes to enable Connect only when a unit node is selected. Connect repeats that scan to get the
' two index numbers, then checks the port and opens it. The result is set to False on load, on
' cancel and at the start of each attempt, so it reads True only after a port opens.
Option Strict Off
Option Explicit On

Friend Class frmConnect
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set once a connection succeeds, so a later Connect on this form does nothing.
	''' </summary>
	Dim TaskinProgress As Boolean
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' close any currently open port
		If frmMain.commPort.IsOpen Then ClosePort()
		' exit without failure first
		SetResult(False)
		
		Me.Close()
		
	End Sub
	
	Private Sub cmdConnect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConnect.Click
		
		Connect()
		
	End Sub
	
	Private Sub frmConnect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		SetResult(False)
		TaskinProgress = False
		
	End Sub
	
	Private Sub Connect()
        Dim ConnectionType As Short
        Dim RetlbValue As String = ""
        Dim k As Integer
        Dim ip As Short
        Dim j As Integer
		
        Dim i As Short
		
        Dim SelectedConnectionNumber, SelectedDeviceNumber As Short
		Dim TCPIP_Address As String
		Dim TCPIP_Port As Integer
		
		SetResult(False)
		
		' If no valid unit node is selected these stay at -1 and the check below skips the
		' connection.
		SelectedDeviceNumber = -1 ' root node lives in position
		SelectedConnectionNumber = -1 ' root node lives in position
		
        ' Only child nodes are scanned, and a child counts only if its name ends in a positive
        ' three-character number. For a name of "002005", the left three characters give 2 and the
        ' right three give 5; a name ending in "000" is ignored.
        For ip = 1 To treeUnits.Nodes.Count
            For j = 1 To treeUnits.Nodes.Item(ip - 1).Nodes.Count
                If treeUnits.Nodes.Item(ip - 1).Nodes.Item(j - 1).IsSelected Then
                    Name = treeUnits.Nodes.Item(ip - 1).Nodes.Item(j - 1).Name
                    If Val(bralalixRight(Name, 3)) > 0 Then
                        SelectedDeviceNumber = Val(bralalixLeft(Name, 3))
                        SelectedConnectionNumber = Val(bralalixRight(Name, 3))
                    End If
                End If
            Next j
        Next ip
        treeUnits.HideSelection = True
		
        ' Both empty branches leave silently, on a bad selection or when a connection is already
        ' made.
        If SelectedDeviceNumber < 1 Or SelectedConnectionNumber < 1 Then
		ElseIf (TaskinProgress = True) Then 
		Else
			
			ConnectionType = GetConnectionSerialSetup(SelectedDeviceNumber)
			TCPIP_Port = 0
			TCPIP_Address = ""
			' Type 3 is TCP/IP, type 1 is modem and type 0 uses prefProp.
			If ConnectionType = 3 Then
				TCPIP_Address = GetConnectionTCPIPString(SelectedDeviceNumber)
                ' InStr returns a 1-based position, so Substring(k) takes the text after the
                ' colon. For "host:4001", k is 5, the port is 4001 and the address becomes "host".
                ' With no colon, k is 0, the whole string is parsed, the port usually stays 0, and
                ' the check further down rejects it.
                k = InStr(TCPIP_Address, ":")
                Integer.TryParse(Trim(TCPIP_Address.Substring(k)), TCPIP_Port)
				If k > 0 Then
					TCPIP_Address = TCPIP_Address.Substring(0, k - 1)
				End If
				
				Call Set_TCPServer(TCPIP_Address, TCPIP_Port)
			End If
			
			i = CheckPortStatus(ConnectionType) ' returns 1=same port already open - no need to propogate this back to calling forms etc
			' -1 means a port error and 2 means the port is busy; any other value goes on to the
			' enabled check.
			If i = -1 Then
				MsgBox("Unexpected COM port error!", MsgBoxStyle.OkOnly)
				Exit Sub
			Else
				
				If i = 2 Then
					MsgBox("The required COM port is in use or not available!", MsgBoxStyle.OkOnly)
					Exit Sub
				Else
					If CheckPortEnabled(ConnectionType) = False Then
						MsgBox("The required COM port has not been enabled - use the Communications Setup window to enable.", MsgBoxStyle.OkOnly)
						Exit Sub
					Else
						If ConnectionType = 0 Then
							SetMonitorPortType(prefProp)
						End If
						If ConnectionType = 1 Then
							SetMonitorPortType(prefModem)
							' The dial string is passed to OpenPort as its third argument; for
							' type 0 it stays empty.
							RetlbValue = GetConnectionDialString(SelectedDeviceNumber)
						End If
						If ConnectionType = 3 Then
							SetMonitorPortType(prefTcpip)
							If TCPIP_Address <> "" And TCPIP_Port <> 0 Then
								If Not OpenPort(ConnectionType, TCPIP_Port, TCPIP_Address, Nothing) Then
									MsgBox("The tcpip port could not be opened.", MsgBoxStyle.OkOnly)
									Exit Sub
								End If
							Else
								MsgBox("The tcpip port could not be opened: Missing Address and or Port number.", MsgBoxStyle.OkOnly)
								Exit Sub
							End If
						Else
							If Not OpenPort(ConnectionType, Nothing, RetlbValue, Nothing) Then
								MsgBox("The COM port could not be opened.", MsgBoxStyle.OkOnly)
								Exit Sub
							End If
						End If
						' The port is open, so the device details are stored and the result is set
						' to True before the form closes.
						TaskinProgress = True
						
						SetResult(True)
                        SetDeviceID(GetUnitID(SelectedDeviceNumber, SelectedConnectionNumber))
                        SetDeviceIx((SelectedConnectionNumber))
                        SetConnectionIx((SelectedDeviceNumber))
                        SetRTConnectionName(Trim(GetConnectionName(SelectedDeviceNumber)))
                        SetRTUnitName(Trim(GetUnitName(SelectedDeviceNumber, SelectedConnectionNumber)))
						
						Me.Close()
					End If
				End If
			End If
        End If
	End Sub
	
    ''' <summary>
    ''' Writes back the original Cancel value, so closing is never blocked here.
    ''' </summary>
    Private Sub frmConnect_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub
	
	Private Sub treeUnits_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeUnits.BeforeLabelEdit
		
        Dim Cancel As Boolean = eventArgs.CancelEdit
        Cancel = True ' can't edit the labels
	End Sub
	
	''' <summary>
	''' Same scan as Connect, used only to enable the button; the selection is made visible again
	''' because Connect hides it.
	''' </summary>
	Private Sub treeUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles treeUnits.Click
		Dim n, j As Integer
		Dim tmpSelected As Boolean
		Dim SelectedUnit As String
		
		tmpSelected = False
		
		For n = 1 To treeUnits.Nodes.Count
			For j = 1 To treeUnits.Nodes.Item(n - 1).Nodes.Count
				If treeUnits.Nodes.Item(n - 1).Nodes.Item(j - 1).IsSelected Then
					SelectedUnit = treeUnits.Nodes.Item(n - 1).Nodes.Item(j - 1).Name
					If (Val(bralalixRight(SelectedUnit, 3)) > 0) Then
						tmpSelected = True
					End If
				End If
			Next j
		Next n
		
		treeUnits.HideSelection = False
		cmdConnect.Enabled = tmpSelected
	End Sub
	
    ''' <summary>
    ''' Keyboard navigation changes the selection, so the button state is worked out again here.
    ''' </summary>
    Private Sub treeUnits_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles treeUnits.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim n, j As Integer
        Dim tmpSelected As Boolean

        tmpSelected = False

        For n = 1 To treeUnits.Nodes.Count
            For j = 1 To treeUnits.Nodes.Item(n - 1).Nodes.Count
                If treeUnits.Nodes.Item(n - 1).Nodes.Item(j - 1).IsSelected Then
                    Name = treeUnits.Nodes.Item(n - 1).Nodes.Item(j - 1).Name
                    If (Val(bralalixRight(Name, 3)) > 0) Then
                        tmpSelected = True
                    End If
                End If
            Next j
        Next n

        cmdConnect.Enabled = tmpSelected
    End Sub
	
    ''' <summary>
    ''' Covers selection changes made by code or by the mouse, with the same rule as the other two
    ''' handlers.
    ''' </summary>
    Private Sub treeUnits_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeUnits.AfterSelect
        Dim n, j As Integer
        Dim tmpSelected As Boolean

        tmpSelected = False
        For n = 1 To treeUnits.Nodes.Count
            For j = 1 To treeUnits.Nodes.Item(n - 1).Nodes.Count
                If treeUnits.Nodes.Item(n - 1).Nodes.Item(j - 1).IsSelected Then
                    Name = treeUnits.Nodes.Item(n - 1).Nodes.Item(j - 1).Name
                    If (Val(bralalixRight(Name, 3)) > 0) Then
                        tmpSelected = True
                    End If
                End If
            Next
        Next

        cmdConnect.Enabled = tmpSelected
    End Sub
End Class
