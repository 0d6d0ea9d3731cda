' Drives the communication configuration form by keeping the serial, modem and TCP/IP monitor
' lists in step with the selected unit, along with their poll and download detail labels and their
' Configure and Apply buttons. It also lets the user edit or remove connections from the
' connections tree. Each list item's Name carries a connection index and a unit index, which every
' handler recovers with bralalixLeft and bralalixRight before calling the Get accessors. Per-unit
' changes go through frmPoll and ChangePollingData, and Apply writes a monitoring file with
' CreateMonCfgFile. Editing or removing a connection reloads the form with
' InitializeCommConfigForm and then resets monitoring with CreateDefaultMonFile.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmCommConfig
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Opens the poll dialog for the selected unit of the list picked by Index (1 serial, 2 modem,
	''' 3 TCP/IP), then stores what the user chose. The three branches differ only in the list they
	''' read and refocus. On Error Resume Next means a failing call continues with the next line
	''' instead of leaving the handler.
	''' </summary>
	Private Sub cmdConfigure_Click(ByVal Index As Short)
        On Error Resume Next
        Err.Clear()
		
		'  IF UNDEFINED COMMAND BUTTON, EXIT SUB
		If Index <> 1 And Index <> 2 And Index <> 3 Then Exit Sub
		
		Dim i, CallError, ConnectionIndex, UnitIndex, Bin As Short
        Dim MonData As String
		
		'  GET INFO ABOUT CON/UNIT (SERIAL CONNECTION)
		If Index = 1 Then
            If lvSerialMonitor.Items.Count < 1 Then Exit Sub
			' Bin ends as the 1-based position of the last selected item. With items 2 and 4
			' selected it is 4, and it stays -1 when nothing is selected.
			Bin = -1
            For i = 1 To lvSerialMonitor.Items.Count
                If lvSerialMonitor.Items(i - 1).Selected Then Bin = i
            Next i
			If Bin = -1 Then Exit Sub
            ' Both indexes come from the item's Name, and Val turns the extracted text into a
            ' number, so text that is not numeric yields 0.
            ConnectionIndex = Val(bralalixLeft(lvSerialMonitor.Items(Bin - 1).Name, 3))
            UnitIndex = Val(bralalixRight(lvSerialMonitor.Items(Bin - 1).Name, 3))
			
			frmPoll.Show()
			
			frmPoll.lblConnection.Text = GetConnectionName(ConnectionIndex)
            frmPoll.lblUnit.Text = GetUnitName(ConnectionIndex, UnitIndex)
			
			' Slot 1 of SetPollInitValues carries the poll settings and slot 2 the download
			' settings, each given as interval type, increment and time for the same connection
			' and unit.
			frmPoll.SetPollInitValues(1, GetUnitPollIntervalType(ConnectionIndex, UnitIndex), GetUnitPollIntervalIncrement(ConnectionIndex, UnitIndex), GetUnitPollTime(ConnectionIndex, UnitIndex))
			frmPoll.SetPollInitValues(2, GetUnitDownloadIntervalType(ConnectionIndex, UnitIndex), GetUnitDownloadIntervalIncrement(ConnectionIndex, UnitIndex), GetUnitDownloadTime(ConnectionIndex, UnitIndex))
			
			frmPoll.InitializeForm()
            ' ShowDialog cannot open a form that is already visible, so the form opened by Show is
            ' hidden before it is shown modally.
            frmPoll.Visible = False
			frmPoll.ShowDialog()
			
			' Err is cleared here so any error left by the dialog does not carry into the steps
			' below.
			CallError = Err.Number
            Err.Clear()
			
			' EXIT NOW IF USER CANCELED
            If Interval(1) = -1 Then Exit Sub

            ' MonData packs both slots in order, poll then download. Each slot is one character
            ' from Interval, one from IValue, then the StartTime text, so Interval(i) and
            ' IValue(i) must be usable as character codes.
            MonData = ""
            For i = 1 To 2
                MonData = MonData & Chr(Interval(i)) & Chr(IValue(i)) & StartTime(i)
            Next i
			
            ' Focus returns to the list on both failure and success, so the user can pick the next
            ' unit at once.
            If Not ChangePollingData(ConnectionIndex, UnitIndex, MonData) Then
                MsgBox("Error changing Monitoring Configuration Data!")
                lvSerialMonitor.Focus()
                Exit Sub
            Else
                lvSerialMonitor.Focus()
            End If
		End If
		
		'  GET INFO ABOUT CON/UNIT (MODEM CONNECTION)
		If Index = 2 Then
			
            ' Same flow as the serial branch, reading and refocusing the modem list instead.
            If lvModemMonitor.Items.Count < 1 Then Exit Sub

            Bin = -1
            For i = 1 To lvModemMonitor.Items.Count
                If lvModemMonitor.Items(i - 1).Selected Then Bin = i
            Next i
			If Bin = -1 Then Exit Sub
            ConnectionIndex = Val(bralalixLeft(lvModemMonitor.Items(Bin - 1).Name, 3))
            UnitIndex = Val(bralalixRight(lvModemMonitor.Items(Bin - 1).Name, 3))

            frmPoll.Show()

            frmPoll.lblConnection.Text = GetConnectionName(ConnectionIndex)
            frmPoll.lblUnit.Text = GetUnitName(ConnectionIndex, UnitIndex)

            frmPoll.SetPollInitValues(1, GetUnitPollIntervalType(ConnectionIndex, UnitIndex), GetUnitPollIntervalIncrement(ConnectionIndex, UnitIndex), GetUnitPollTime(ConnectionIndex, UnitIndex))
            frmPoll.SetPollInitValues(2, GetUnitDownloadIntervalType(ConnectionIndex, UnitIndex), GetUnitDownloadIntervalIncrement(ConnectionIndex, UnitIndex), GetUnitDownloadTime(ConnectionIndex, UnitIndex))

            frmPoll.InitializeForm()
            frmPoll.Visible = False
            frmPoll.ShowDialog()

            ' EXIT NOW IF USER CANCELED
            If Interval(1) = -1 Then Exit Sub

            MonData = ""
            For i = 1 To 2
                MonData = MonData & Chr(Interval(i)) & Chr(IValue(i)) & StartTime(i)
            Next i

            If Not ChangePollingData(ConnectionIndex, UnitIndex, MonData) Then
                MsgBox("Error changing Monitoring Configuration Data!")
                lvModemMonitor.Focus()
                Exit Sub
            Else
                lvModemMonitor.Focus()
            End If
        End If

        '  GET INFO ABOUT CON/UNIT (TCPIP CONNECTION)
        If Index = 3 Then

            ' Same flow as the serial branch, reading and refocusing the TCP/IP list instead.
            If lvTCPIPMonitor.Items.Count < 1 Then Exit Sub

            Bin = -1
            For i = 1 To lvTCPIPMonitor.Items.Count
                If lvTCPIPMonitor.Items(i - 1).Selected Then Bin = i
            Next i
            If Bin = -1 Then Exit Sub
            ConnectionIndex = Val(bralalixLeft(lvTCPIPMonitor.Items(Bin - 1).Name, 3))
            UnitIndex = Val(bralalixRight(lvTCPIPMonitor.Items(Bin - 1).Name, 3))

            frmPoll.Show()

            frmPoll.lblConnection.Text = GetConnectionName(ConnectionIndex)
            frmPoll.lblUnit.Text = GetUnitName(ConnectionIndex, UnitIndex)

            frmPoll.SetPollInitValues(1, GetUnitPollIntervalType(ConnectionIndex, UnitIndex), GetUnitPollIntervalIncrement(ConnectionIndex, UnitIndex), GetUnitPollTime(ConnectionIndex, UnitIndex))
            frmPoll.SetPollInitValues(2, GetUnitDownloadIntervalType(ConnectionIndex, UnitIndex), GetUnitDownloadIntervalIncrement(ConnectionIndex, UnitIndex), GetUnitDownloadTime(ConnectionIndex, UnitIndex))

            frmPoll.InitializeForm()
            frmPoll.Visible = False
            frmPoll.ShowDialog()

            CallError = Err.Number
            Err.Clear()

            ' EXIT NOW IF USER CANCELED
            If Interval(1) = -1 Then Exit Sub

            MonData = ""
            For i = 1 To 2
                MonData = MonData & Chr(Interval(i)) & Chr(IValue(i)) & StartTime(i)
            Next i

            If Not ChangePollingData(ConnectionIndex, UnitIndex, MonData) Then
                MsgBox("Error changing Monitoring Configuration Data!")
                lvTCPIPMonitor.Focus()
                Exit Sub
            Else
                lvTCPIPMonitor.Focus()
            End If
        End If
	End Sub
	
	
	''' <summary>
	''' Opens frmAddConnection for the connection of the selected tree node. If UpdateList reports a
	''' change afterward, the form is rebuilt from the configuration file.
	''' </summary>
	Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        Dim ConnectionIndex As Short

        ' No edit is attempted when no connections are configured or the tree is empty.
        If ConnectionCount() <= 0 Then Exit Sub
		
		' IF THERE'S NO CONTROLLER'S TO EDIT, JUST EXIT...
        If treeConnections.Nodes.Count < 1 Then Exit Sub
		
		' The dialog is hidden first so the ShowDialog below opens it on a form that is not
		' already visible.
		frmAddConnection.Hide()
		
        ConnectionIndex = Val(bralalixLeft(treeConnections.SelectedNode.Name, 3))

        frmAddConnection.Inititialize_Form(True, ConnectionIndex)
		
        frmAddConnection.ShowDialog()

        If UpdateList Then
            If Not InitializeCommConfigForm() Then
                MsgBox("Error reading Communication configuration file!")
                Me.Close()
                Exit Sub
            End If
            ' Reloading can change the units listed, so monitoring is reset to defaults and the
            ' user is told to apply monitoring settings again.
            Call CreateDefaultMonFile()
            MsgBox("Making changes to the 'Connections' database requires that any Communications Monitoring settings be re-applied.")
        End If
	End Sub
	
	
	''' <summary>
	''' Saves monitoring settings for one connection type, picked by Index as in cmdConfigure_Click,
	''' through CreateMonCfgFile. Errors are handled inline under On Error Resume Next.
	''' </summary>
	Private Sub cmdMonApply_Click(ByVal Index As Short)
        On Error Resume Next
        Err.Clear()

        Dim ConnectionIndex As Short

        '  APPLY VALUES TO ALL COM/UNITS OF THIS CONNECTION TYPE (SERIAL)
        If Index = 1 Then
            ' -1 marks that no connection was found. The serial list must hold at least one item,
            ' and the first item's connection index stands for the whole list.
            ConnectionIndex = -1
            If lvSerialMonitor.Items.Count > 0 Then
                ConnectionIndex = Val(bralalixLeft(lvSerialMonitor.Items(0).Name, 3))
                ' Under On Error Resume Next, a failure while reading the name leaves Err set
                ' instead of stopping. The index is then reset to -1, so nothing is saved.
                If Err.Number Then
                    Err.Clear()
                    ConnectionIndex = -1
                End If
            End If
            If ConnectionIndex = -1 Then
                MsgBox("An error occurred - Monitoring configuration not saved!")
            Else
                If Not CreateMonCfgFile(Index, ConnectionIndex) Then
                    MsgBox("An error occurred - Monitoring configuration not saved!")
                End If
            End If
        End If

        '  APPLY VALUES TO ALL COM/UNITS OF THIS CONNECTION TYPE (MODEM)
        If Index = 2 Then
            ' The modem call passes only the type index, with no connection index taken from the
            ' list.
            If Not CreateMonCfgFile(Index) Then
                MsgBox("An error occurred - Monitoring configuration not saved!")
            End If
        End If

        '  APPLY VALUES TO ALL COM/UNITS OF THIS CONNECTION TYPE (TCPIP)
        If Index = 3 Then
            ' Same rule as the serial branch, taking the connection index from the first TCP/IP
            ' item.
            ConnectionIndex = -1
            If lvTCPIPMonitor.Items.Count > 0 Then
                ConnectionIndex = Val(bralalixLeft(lvTCPIPMonitor.Items(0).Name, 3))
                If Err.Number Then
                    Err.Clear()
                    ConnectionIndex = -1
                End If
            End If
            If ConnectionIndex = -1 Then
                MsgBox("An error occurred - Monitoring configuration not saved!")
            Else
                If Not CreateMonCfgFile(Index, ConnectionIndex) Then
                    MsgBox("An error occurred - Monitoring configuration not saved!")
                End If
            End If
        End If
		
		'  PUT FOCUS BACK ON Close CONTROL
		cmdClose(3).Focus()
		
	End Sub
	
	
	''' <summary>
	''' Deletes the connection of the selected node and then always reloads the form, so the lists
	''' match the file whether or not the delete succeeded.
	''' </summary>
	Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
		Dim ConnectionIndex As Short
		
		' IF THERE'S NO CONNECTION'S TO REMOVE, JUST EXIT...
		If treeConnections.Nodes.Count <= 0 Then Exit Sub
		
		' DELETE CONNECTION FROM CONNECTION'S FILE...
        ConnectionIndex = Val(bralalixLeft(treeConnections.SelectedNode.Name, 3))

        If Not DeleteConnection(CShort(ConnectionIndex)) Then
            MsgBox("An Error occurred while deleting item - The Communication configuration file will be reloaded.")
        End If

        ' If the file cannot be read back the form closes. Otherwise monitoring is reset and the
        ' user is warned, as in cmdEdit_Click.
        If Not InitializeCommConfigForm() Then
            MsgBox("Error reading Communication configuration file!")
            Me.Close()
        Else
            Call CreateDefaultMonFile()
            MsgBox("Making changes to the 'Connections' database requires that any Communications Monitoring settings be re-applied.")
        End If
	End Sub
	
	
	''' <summary>
	''' Builds the control arrays, adds the list columns, then loads the configuration. FormLoaded
	''' stays False during this setup and becomes True at the end.
	''' </summary>
	Private Sub frmCommConfig_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
        ' INITIALIZE ARRAYS OF CONTROLS
        fraDownload = New System.Windows.Forms.GroupBox() {Me._fraDownload_1, Me._fraDownload_1, Me._fraDownload_2, Me._fraDownload_3}
        fraPoll = New System.Windows.Forms.GroupBox() {Me._fraPoll_1, Me._fraPoll_1, Me._fraPoll_2, Me._fraPoll_3}

        lblDownloadInterval = New System.Windows.Forms.Label() {Me._lblDownloadInterval_1, Me._lblDownloadInterval_1, Me._lblDownloadInterval_2, Me._lblDownloadInterval_3}
        lblNextDownloadTime = New System.Windows.Forms.Label() {Me._lblNextDownloadTime_1, Me._lblNextDownloadTime_1, Me._lblNextDownloadTime_2, Me._lblNextDownloadTime_3}
        lblNextPollTime = New System.Windows.Forms.Label() {Me._lblNextPollTime_1, Me._lblNextPollTime_1, Me._lblNextPollTime_2, Me._lblNextPollTime_3}
        lblPollInterval = New System.Windows.Forms.Label() {Me._lblPollInterval_1, Me._lblPollInterval_1, Me._lblPollInterval_2, Me._lblPollInterval_3}

        cmdClose = New System.Windows.Forms.Button() {Me._cmdClose_1, Me._cmdClose_1, Me._cmdClose_2, Me._cmdClose_3}
        cmdConfigure = New System.Windows.Forms.Button() {Me._cmdConfigure_1, Me._cmdConfigure_1, Me._cmdConfigure_2, Me._cmdConfigure_3}
        cmdMonApply = New System.Windows.Forms.Button() {Me._cmdMonApply_1, Me._cmdMonApply_1, Me._cmdMonApply_2, Me._cmdMonApply_3}

        ' INITIALIZE FORM LOADED FLAG
        FormLoaded = False

        ' SET CURRENT TAB
        CurTab = 1

        ' ADD HEADERS TO LIST CONTROLS
        With lvSerialMonitor
            ' Widths are worked out in twips and converted back to pixels. At 15 twips per pixel,
            ' a 300-pixel list is 4500 twips; less 360 gives 4140 twips, or 276 pixels.
            .Columns.Add("", "Controller/Unit", TwipsToPixelsX((PixelsToTwipsX(lvSerialMonitor.Width) - 360)))
        End With
        With lvModemMonitor
            ' The modem list splits the same space into two columns. With the same 4500 twips,
            ' 4500 / 2 - 180 = 2070 twips, or 138 pixels each: 276 pixels together, the same total
            ' as the single serial column.
            .Columns.Add("", "Connection", TwipsToPixelsX((PixelsToTwipsX(lvModemMonitor.Width) / 2) - 180))
            .Columns.Add("", "Unit", TwipsToPixelsX((PixelsToTwipsX(lvModemMonitor.Width) / 2) - 180))
        End With
        With lvTCPIPMonitor
            .Columns.Add("", "Controller/Unit", TwipsToPixelsX((PixelsToTwipsX(lvTCPIPMonitor.Width) - 360)))
        End With

        'INITIALIZE OBJECT COLLECTIONS
        If Not InitializeCommConfigForm() Then
            Me.Close()
        End If

        'INDICATE FORM IS LOADED
        FormLoaded = True
    End Sub
	
	
	''' <summary>
	''' Always cancels label editing, so item text in the modem list cannot be changed in place.
	''' </summary>
	Private Sub lvModemMonitor_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles lvModemMonitor.BeforeLabelEdit
		Dim Cancel As Boolean = eventArgs.CancelEdit
		
		Cancel = True
		eventArgs.CancelEdit = Cancel
	End Sub
	
	
	''' <summary>
	''' Shows the poll and download details of the focused modem item in the index 2 labels and
	''' enables the modem Configure and Apply buttons.
	''' </summary>
	Private Sub lvModemMonitor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvModemMonitor.Click

        If lvModemMonitor.Items.Count <= 0 Then Exit Sub
		
		Dim CIdx, UIdx As Short
		Dim PollTime, DownLoadTime, TheTime As String
		
        ' FocusedItem, not the selected item, decides which unit is shown.
        CIdx = Val(bralalixLeft(lvModemMonitor.FocusedItem.Name, 3))
        UIdx = Val(bralalixRight(lvModemMonitor.FocusedItem.Name, 3))

		PollTime = GetUnitPollTime(CIdx, UIdx)
		' A stored time whose third character has code 0 counts as unset and shows as "n/a".
		' Otherwise its time and date parts are joined with a space and reformatted as "HH:mm
		' MM/dd/yyyy".
		If Asc(Mid(PollTime, 3, 1)) = 0 Then
			TheTime = "n/a"
		Else
			TheTime = ExtractMonTime(PollTime) & " " & ExtractMonDate(PollTime)
			TheTime = bralalixFormat(TheTime, "HH:mm MM/dd/yyyy")
		End If
		lblNextPollTime(2).Text = TheTime
		lblPollInterval(2).Text = GetUnitPollIntervalText(CIdx, UIdx)
		
		DownLoadTime = GetUnitDownloadTime(CIdx, UIdx)
		If Asc(Mid(DownLoadTime, 3, 1)) = 0 Then
			TheTime = "n/a"
		Else
			TheTime = ExtractMonTime(DownLoadTime) & " " & ExtractMonDate(DownLoadTime)
			TheTime = bralalixFormat(TheTime, "HH:mm MM/dd/yyyy")
		End If
		lblNextDownloadTime(2).Text = TheTime
		lblDownloadInterval(2).Text = GetUnitDownloadIntervalText(CIdx, UIdx)
		
		cmdConfigure(2).Enabled = True
		cmdMonApply(2).Enabled = True
	End Sub
	
	
	''' <summary>
	''' Runs when the modem list gains focus. With no selection it clears the modem detail labels;
	''' otherwise it fills them the same way the Click handler does.
	''' </summary>
	Private Sub lvModemMonitor_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvModemMonitor.Enter
		
		If lvModemMonitor.Items.Count < 0 Then Exit Sub
		
		Dim i, iCurSel As Short
		Dim CIdx, UIdx As Short
		Dim PollTime, DownLoadTime, TheTime As String
		
		' iCurSel only tells whether any item is selected; the unit shown still comes from
		' FocusedItem.
		iCurSel = -1
        For i = 1 To lvModemMonitor.Items.Count
            If lvModemMonitor.Items(i - 1).Selected Then iCurSel = i
        Next i
		
		If iCurSel = -1 Then
			lblNextPollTime(2).Text = ""
			lblPollInterval(2).Text = ""
			lblNextDownloadTime(2).Text = ""
			lblDownloadInterval(2).Text = ""
			Exit Sub
		End If
		
        CIdx = Val(bralalixLeft(lvModemMonitor.FocusedItem.Name, 3))
        UIdx = Val(bralalixRight(lvModemMonitor.FocusedItem.Name, 3))

        PollTime = GetUnitPollTime(CIdx, UIdx)
        If Asc(Mid(PollTime, 3, 1)) = 0 Then
            TheTime = "n/a"
        Else
            TheTime = ExtractMonTime(PollTime) & " " & ExtractMonDate(PollTime)
            TheTime = bralalixFormat(TheTime, "HH:mm MM/dd/yyyy")
        End If
		lblNextPollTime(2).Text = TheTime
		lblPollInterval(2).Text = GetUnitPollIntervalText(CIdx, UIdx)

        DownLoadTime = GetUnitDownloadTime(CIdx, UIdx)
        If Asc(Mid(DownLoadTime, 3, 1)) = 0 Then
            TheTime = "n/a"
        Else
            TheTime = ExtractMonTime(DownLoadTime) & " " & ExtractMonDate(DownLoadTime)
            TheTime = bralalixFormat(TheTime, "HH:mm MM/dd/yyyy")
        End If
		lblNextDownloadTime(2).Text = TheTime
		lblDownloadInterval(2).Text = GetUnitDownloadIntervalText(CIdx, UIdx)

		cmdConfigure(2).Enabled = True
		cmdMonApply(2).Enabled = True
		
	End Sub
	
	
	''' <summary>
	''' Always cancels label editing, so item text in the serial list cannot be changed in place.
	''' </summary>
	Private Sub lvSerialMonitor_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles lvSerialMonitor.BeforeLabelEdit
		Dim Cancel As Boolean = eventArgs.CancelEdit
		
		Cancel = True
		eventArgs.CancelEdit = Cancel
	End Sub
	
	
	''' <summary>
	''' Serial counterpart of lvModemMonitor_Click, filling the index 1 labels and enabling the
	''' serial buttons.
	''' </summary>
	Private Sub lvSerialMonitor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvSerialMonitor.Click

        If lvSerialMonitor.Items.Count <= 0 Then Exit Sub

		Dim CIdx, UIdx As Short
		Dim PollTime, DownLoadTime, TheTime As String
		
        CIdx = Val(bralalixLeft(lvSerialMonitor.FocusedItem.Name, 3))
        UIdx = Val(bralalixRight(lvSerialMonitor.FocusedItem.Name, 3))
		
		PollTime = GetUnitPollTime(CIdx, UIdx)
        If Asc(Mid(PollTime, 3, 1)) = 0 Then
            TheTime = "n/a"
        Else
            TheTime = ExtractMonTime(PollTime) & " " & ExtractMonDate(PollTime)
            TheTime = bralalixFormat(TheTime, "HH:mm MM/dd/yyyy")
        End If
		lblNextPollTime(1).Text = TheTime
		lblPollInterval(1).Text = GetUnitPollIntervalText(CIdx, UIdx)
		
		DownLoadTime = GetUnitDownloadTime(CIdx, UIdx)
        If Asc(Mid(DownLoadTime, 3, 1)) = 0 Then
            TheTime = "n/a"
        Else
            TheTime = ExtractMonTime(DownLoadTime) & " " & ExtractMonDate(DownLoadTime)
            TheTime = bralalixFormat(TheTime, "HH:mm MM/dd/yyyy")
        End If
		lblNextDownloadTime(1).Text = TheTime
		lblDownloadInterval(1).Text = GetUnitDownloadIntervalText(CIdx, UIdx)
		
		cmdConfigure(1).Enabled = True
		cmdMonApply(1).Enabled = True
		
	End Sub
	
	
	''' <summary>
	''' Serial counterpart of lvModemMonitor_Enter. An empty serial list exits at once and leaves
	''' the labels as they were.
	''' </summary>
	Private Sub lvSerialMonitor_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvSerialMonitor.Enter
		
		If lvSerialMonitor.Items.Count <= 0 Then Exit Sub
		
		Dim i, iCurSel As Short
		Dim CIdx, UIdx As Short
		Dim PollTime, DownLoadTime, TheTime As String
		
		iCurSel = -1
        For i = 1 To lvSerialMonitor.Items.Count
            If lvSerialMonitor.Items(i - 1).Selected Then iCurSel = i
        Next i
		
		If iCurSel = -1 Then
			lblNextPollTime(1).Text = ""
			lblPollInterval(1).Text = ""
			lblNextDownloadTime(1).Text = ""
			lblDownloadInterval(1).Text = ""
			Exit Sub
        End If
		
        CIdx = Val(bralalixLeft(lvSerialMonitor.FocusedItem.Name, 3))
        UIdx = Val(bralalixRight(lvSerialMonitor.FocusedItem.Name, 3))
		
		PollTime = GetUnitPollTime(CIdx, UIdx)
        If Asc(Mid(PollTime, 3, 1)) = 0 Then
            TheTime = "n/a"
        Else
            TheTime = ExtractMonTime(PollTime) & " " & ExtractMonDate(PollTime)
            TheTime = bralalixFormat(TheTime, "HH:mm MM/dd/yyyy")
        End If
        lblNextPollTime(1).Text = TheTime
        lblPollInterval(1).Text = GetUnitPollIntervalText(CIdx, UIdx)

        DownLoadTime = GetUnitDownloadTime(CIdx, UIdx)
        If Asc(Mid(DownLoadTime, 3, 1)) = 0 Then
            TheTime = "n/a"
        Else
            TheTime = ExtractMonTime(DownLoadTime) & " " & ExtractMonDate(DownLoadTime)
            TheTime = bralalixFormat(TheTime, "HH:mm MM/dd/yyyy")
        End If
		lblNextDownloadTime(1).Text = TheTime
		lblDownloadInterval(1).Text = GetUnitDownloadIntervalText(CIdx, UIdx)

		cmdConfigure(1).Enabled = True
		cmdMonApply(1).Enabled = True
		
	End Sub
	
	
	''' <summary>
	''' Switches the page to the serial set: its list, connection combo, poll and download frames
	''' and buttons become visible, and the modem and TCP/IP ones are hidden.
	''' </summary>
	Private Sub optHardWired_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optHardWired.CheckedChanged
		
        If eventSender.Checked Then
            ' The Visible test skips the whole swap when the serial set is already showing.
            If Not lvSerialMonitor.Visible Then
                lvSerialMonitor.Visible = True
                lvModemMonitor.Visible = False
                lvTCPIPMonitor.Visible = False
                cbSerialConnection.Visible = True
                cbTcpipConnection.Visible = False
                fraPoll(1).Visible = True
                fraPoll(2).Visible = False
                fraPoll(3).Visible = False
                fraDownload(1).Visible = True
                fraDownload(2).Visible = False
                fraDownload(3).Visible = False
                lblSelectConnectionH.Visible = True
                cmdConfigure(1).Visible = True
                cmdConfigure(2).Visible = False
                cmdConfigure(3).Visible = False
                cmdMonApply(1).Visible = True
                cmdMonApply(2).Visible = False
                cmdMonApply(3).Visible = False
                ' With no serial connection chosen in the combo, focus goes to the combo and
                ' Configure stays disabled until one is picked.
                If cbSerialConnection.Text = "" Then
                    Call cbSerialConnection.Focus()
                    cmdConfigure(1).Enabled = False
                Else
                    Call lvSerialMonitor.Focus()
                    cmdConfigure(1).Enabled = True
                End If
                ' DoEvents lets the form process pending messages, such as repainting the swapped
                ' controls, before the handler returns.
                System.Windows.Forms.Application.DoEvents()
            End If
        End If
	End Sub
	
	
	''' <summary>
	''' Modem counterpart of optHardWired_CheckedChanged. The modem set has no connection combo, so
	''' both combos and the select-connection label are hidden.
	''' </summary>
	Private Sub optModem_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optModem.CheckedChanged
        If eventSender.Checked Then
            If Not lvModemMonitor.Visible Then
                lvModemMonitor.Visible = True
                lvSerialMonitor.Visible = False
                lvTCPIPMonitor.Visible = False
                cbSerialConnection.Visible = False
                cbTcpipConnection.Visible = False
                fraPoll(1).Visible = False
                fraPoll(2).Visible = True
                fraPoll(3).Visible = False
                fraDownload(1).Visible = False
                fraDownload(2).Visible = True
                fraDownload(3).Visible = False
                lblSelectConnectionH.Visible = False
                cmdConfigure(1).Visible = False
                cmdConfigure(2).Visible = True
                cmdConfigure(3).Visible = False
                cmdMonApply(1).Visible = False
                cmdMonApply(2).Visible = True
                cmdMonApply(3).Visible = False
                ' With an empty modem list, Configure is disabled and focus moves to the Close
                ' button.
                If lvModemMonitor.Items.Count > 0 Then
                    Call lvModemMonitor.Focus()
                    cmdConfigure(2).Enabled = True
                Else
                    cmdConfigure(2).Enabled = False
                    Call cmdClose(3).Focus()
                End If
                System.Windows.Forms.Application.DoEvents()
            End If
        End If
	End Sub
	
	
	''' <summary>
	''' On a tab change, Remove and Edit are disabled until a tree click selects a connection again.
	''' The frame for the old tab is then hidden and the new one shown.
	''' </summary>
	Private Sub TabCommConfig_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' SET NO CONNECTION'S OR UNITS EDIT OR REMOVE CONNECTION
		cmdRemove.Enabled = False
		cmdEdit.Enabled = False
		
		' CurTab starts at 1 in the Load handler, and clicking the current tab again leaves the
		' frames alone.
		If TabCommConfig.SelectedIndex = CurTab Then Exit Sub
		fraCommConfig(CurTab).Visible = False
		CurTab = TabCommConfig.SelectedIndex
		fraCommConfig(CurTab).Visible = True
	End Sub
	
	''' <summary>
	''' Stores the flag in PropComEnStat. Stat is only read, so passing it ByRef changes nothing for
	''' the caller.
	''' </summary>
	Public Sub SetPropComEn(ByRef Stat As Boolean)
		PropComEnStat = Stat
	End Sub
	
	''' <summary>
	''' Stores the flag in ModemComEnStat. Stat is only read, as in SetPropComEn.
	''' </summary>
	Public Sub SetModemComEn(ByRef Stat As Boolean)
		ModemComEnStat = Stat
	End Sub
	
	
	''' <summary>
	''' Always cancels label editing, so tree node text cannot be changed in place.
	''' </summary>
	Private Sub treeConnections_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeConnections.BeforeLabelEdit
		Dim Cancel As Boolean = eventArgs.CancelEdit
		
		Cancel = True
		eventArgs.CancelEdit = Cancel
	End Sub
	
	''' <summary>
	''' Enables Remove and Edit only when a second-level node, a child of a root node, is selected.
	''' A selected root node, or no selection, leaves both disabled.
	''' </summary>
	Private Sub treeConnections_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim i, j As Integer
        Dim bEnable As Boolean

        bEnable = False
        For i = 1 To treeConnections.Nodes.Count
            For j = 1 To treeConnections.Nodes(i - 1).Nodes.Count
                If treeConnections.Nodes(i - 1).Nodes(j - 1).IsSelected Then
                    bEnable = True
                    ' Exit For leaves only the inner loop, so the outer loop keeps scanning, but
                    ' nothing in it can set bEnable back to False.
                    Exit For
                End If
            Next j
        Next i
        cmdRemove.Enabled = bEnable
        cmdEdit.Enabled = bEnable

	End Sub
	
	''' <summary>
	''' Same test as treeConnections_Click, run when the tree gains focus.
	''' </summary>
	Private Sub treeConnections_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim i, j As Integer
        Dim bEnable As Boolean

        bEnable = False
        For i = 1 To treeConnections.Nodes.Count
            For j = 1 To treeConnections.Nodes(i - 1).Nodes.Count
                If treeConnections.Nodes(i - 1).Nodes(j - 1).IsSelected Then
                    bEnable = True
                    Exit For
                End If
            Next j
        Next i
        cmdRemove.Enabled = bEnable
        cmdEdit.Enabled = bEnable
	End Sub
End Class
