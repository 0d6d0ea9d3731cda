' Presents a dialog for choosing between monitoring the port reported by mdlComm and running the
' tasks listed in its monitor file, then passes that choice back to mdlComm. Load reads the port
' type and the file entries, fills the list, and enables each check box only when its data loaded.
' OK maps the two boxes to a communication status and keeps the main form's connect controls and
' its toolbar toggle (item 11 of tbMain) in step. Cancel and any user close release that toggle,
' so OK presses it in again after closing when something stays active.
Option Strict Off
Option Explicit On
Friend Class frmMonitorCfg
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Port type read in Load (1 modem, 0 serial) and handed to SetMonitorPortType when OK confirms
	''' an active choice; it is not set when GetMonPort returns -1, but OK stays disabled in that
	''' case.
	''' </summary>
	Private MonitorPortType As Short
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' The FormClosing handler also releases this toggle when Close runs as a user close.
		CType(frmMain.tbMain.Items.Item(11), System.Windows.Forms.ToolStripButton).Checked = False
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The dialog is hidden first, so it is gone from view before the status changes and the
        ' closes below run.
        Me.Hide()

        ' Both boxes clear means nothing is to run: manual connect and communication setup come
        ' back, the status becomes cstatNone and the port type prefProp instead of the value read
        ' in Load.
        If ckMonitor.CheckState = System.Windows.Forms.CheckState.Unchecked And ckPoll.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            CType(frmMain.tbMain.Items.Item(11), System.Windows.Forms.ToolStripButton).Checked = False
            frmMain.cmdConnect.Enabled = True
            frmMain.mnuSetupCommunication.Enabled = True
            Call mdlComm.SetComStat(cstatNone)
            Call mdlComm.SetMonitorPortType(prefProp)
            Beep()
            Me.Close()
        Else
            ' Each of the three active combinations disables manual connect and communication
            ' setup and differs only in status: monitor alone gives cstatAuto, poll alone
            ' cstatMon, both cstatAutoMon.
            If ckMonitor.CheckState = System.Windows.Forms.CheckState.Checked And ckPoll.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                frmMain.cmdConnect.Enabled = False
                frmMain.mnuSetupCommunication.Enabled = False
                Call mdlComm.SetComStat(cstatAuto)
            End If
            If ckMonitor.CheckState = System.Windows.Forms.CheckState.Unchecked And ckPoll.CheckState = System.Windows.Forms.CheckState.Checked Then
                frmMain.cmdConnect.Enabled = False
                frmMain.mnuSetupCommunication.Enabled = False
                Call mdlComm.SetComStat(cstatMon)
            End If
            If ckMonitor.CheckState = System.Windows.Forms.CheckState.Checked And ckPoll.CheckState = System.Windows.Forms.CheckState.Checked Then
                frmMain.cmdConnect.Enabled = False
                frmMain.mnuSetupCommunication.Enabled = False
                Call mdlComm.SetComStat(cstatAutoMon)
            End If
            ' Only an active choice stores the port type read in Load.
            Call mdlComm.SetMonitorPortType(MonitorPortType)
            Me.Close()
            ' Close raises FormClosing as UserClosing, which releases the toggle; monitoring is on,
            ' so the toggle is pressed in again and its next click turns monitoring off.
            CType(frmMain.tbMain.Items.Item(11), System.Windows.Forms.ToolStripButton).Checked = True
        End If
	End Sub
	
	Private Sub frmMonitorCfg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim rdTime, rdDate As String
		Dim entryCount As Short
		Dim it As System.Windows.Forms.ListViewItem
		Dim entryNumber As Short
		Dim TaskString As String = ""
		Dim ConName As String
		Dim UnName As String
        Dim ActionSubKey As Short
        Dim ActionSer As Short
        Dim PortType As Short
		Dim dtStart As Date
		Dim FileEntry As String

        With lvMonitorLog.Columns
            ' The shares 2.5, 2.5, 1.5 and 2.5 add up to 9, so the four columns split the list
            ' width, each 90 twips narrower.
            ' Load runs again each time the toggle shows this dialog, so the columns start afresh.
            Call .Clear()
            Call .Add("", "Connection", TwipsToPixelsX(CInt(PixelsToTwipsX(lvMonitorLog.Width) * (2.5 / 9) - 90)))
            Call .Add("", "Unit", TwipsToPixelsX(CInt(PixelsToTwipsX(lvMonitorLog.Width) * (2.5 / 9) - 90)))
            Call .Add("", "Task", TwipsToPixelsX(CInt(PixelsToTwipsX(lvMonitorLog.Width) * (1.5 / 9) - 90)))
            Call .Add("", "Next Time", TwipsToPixelsX(CInt(PixelsToTwipsX(lvMonitorLog.Width) * (2.5 / 9) - 90)))
        End With
		
		' Every control starts cleared and disabled and is switched on only when its data loads,
		' so a failed read leaves just Cancel usable.
		ckMonitor.CheckState = System.Windows.Forms.CheckState.Unchecked
		ckMonitor.Enabled = False
        lvMonitorLog.Items.Clear()
        lvMonitorLog.Enabled = False
		ckPoll.CheckState = System.Windows.Forms.CheckState.Unchecked
		ckPoll.Enabled = False
		cmdOK.Enabled = False
		cmdCancel.Enabled = True
		PortType = mdlComm.GetMonPort
		' A -1 from GetMonPort skips the whole else branch, so no file entries are read and OK
		' stays disabled.
		If PortType = -1 Then
			lblMonitorPort.Text = " --- Error Loading Monitoring Data ---"
		Else
			MonitorPortType = PortType
			' Type 1 or 0 each arm the monitor box already checked; any other value leaves it off
			' but the file entries are still listed.
			If PortType = 1 Then
				lblMonitorPort.Text = "Modem Port"
				ckMonitor.Enabled = True
				ckMonitor.CheckState = System.Windows.Forms.CheckState.Checked
			End If
			If PortType = 0 Then
				ActionSer = mdlComm.GetMonSerConnectionIdx
				' A failed serial connection lookup ends Load here, before the entries are read,
				' so the list, the poll box and OK stay disabled.
				If ActionSer = -1 Then
					lblMonitorPort.Text = " --- Error Loading Monitoring Data ---"
					Exit Sub
				End If
				
				ConName = Trim(mdlComm.GetConnectionName(ActionSer))
				
                lblMonitorPort.Text = "Serial Port (Connection = '" & ConName & "')"
				ckMonitor.Enabled = True
				ckMonitor.CheckState = System.Windows.Forms.CheckState.Checked
			End If
			
			entryCount = mdlComm.MonFileEntryCount
			If entryCount > 0 Then
				
				' Entries are numbered from 1, and each is read by character code: position 1 the
				' connection index, 2 the unit subkey, 3 to 8 the encoded time and date, 9 the
				' task code.
				For entryNumber = 1 To entryCount
                    FileEntry = mdlComm.GetMonEntryData(entryNumber)
					'. Parse Data from text file
					ActionSer = Asc(bralalixLeft(FileEntry, 1))
					ConName = Trim(mdlComm.GetConnectionName(ActionSer))
					ActionSer = Asc(bralalixLeft(FileEntry, 1))
					ActionSubKey = Asc(Mid(FileEntry, 2, 1))
					UnName = Trim(mdlComm.GetUnitName(ActionSer, ActionSubKey))
                    ' Task code 1 shows as Poll and 2 as Download.
                    If Asc(Mid(FileEntry, 9, 1)) = 1 Then
                        TaskString = "Poll"
                    End If
                    If Asc(Mid(FileEntry, 9, 1)) = 2 Then
                        TaskString = "Download"
                    End If
                    ' The same six characters are decoded twice, once for the time and once for
                    ' the date, and are joined time first to match the format string used next.
                    rdTime = mdlComm.ExtractMonTime(Mid(FileEntry, 3, 6))
                    rdDate = rdTime & " " & mdlComm.ExtractMonDate(Mid(FileEntry, 3, 6))
                   
					' The result is put in hour:minute month/day/year order so that CDate_US gets
					' the month before the day.
					rdDate = bralalixFormat(rdDate, "HH:mm MM/dd/yyyy")
                    dtStart = MM_N400.DateFix.CDate_US(rdDate)

					' Comparing OLE Automation date numbers, a task due an hour ago has a smaller
					' value than Now, so its Next Time text gets a leading asterisk.
					If dtStart.ToOADate < Now.ToOADate Then
						rdDate = "*" & rdDate
					End If
					
					' Inserting at entryNumber - 1 keeps the list in file order; a fresh item
					' holds only its text subitem, so the Insert branches below add the Unit, Task
					' and Next Time columns.
					it = lvMonitorLog.Items.Insert(entryNumber - 1, "")
					it.Text = ConName
					If it.SubItems.Count > 1 Then
						it.SubItems(1).Text = UnName
					Else
                        it.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, UnName))
					End If
					
					If it.SubItems.Count > 2 Then
						it.SubItems(2).Text = TaskString
					Else
                        it.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, TaskString))
					End If
					
					If it.SubItems.Count > 3 Then
						it.SubItems(3).Text = rdDate
					Else
                        it.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, rdDate))
					End If
					
				Next entryNumber
                ' Polling is offered, and preselected, only when the file has at least one entry.
                lvMonitorLog.Enabled = True
				ckPoll.Enabled = True
				ckPoll.CheckState = System.Windows.Forms.CheckState.Checked
				
			End If
			
            ' OK becomes usable once either box could be enabled.
            If ckPoll.Enabled = True Or ckMonitor.Enabled = True Then
                cmdOK.Enabled = True
            End If
		End If
		
	End Sub
    Private Sub frmMonitorCfg_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancel is read and written back unchanged, so closing is never blocked here; only the
        ' toolbar toggle is affected.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
       
        ' Any user close, including Cancel and both Close calls in cmdOK, releases the toolbar
        ' toggle; other close reasons leave it as it is.
        If UnloadMode = CloseReason.UserClosing Then
            CType(frmMain.tbMain.Items.Item(11), System.Windows.Forms.ToolStripButton).Checked = False
        End If
        eventArgs.Cancel = Cancel
    End Sub
End Class
