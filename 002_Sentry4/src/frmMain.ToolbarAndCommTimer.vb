Imports System.IO
Imports MM_N400
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Every toolbar button routes here and is dispatched on its Name. A button renamed in the
    ''' designer falls into Case Else and does nothing.
    ''' </summary>
    Private Sub tbMain_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Open.Click, Save.Click, _tbMain_Button3.Click, Print.Click, _tbMain_Button5.Click, Log.Click, CallLog.Click, RealTime.Click, _tbMain_Button9.Click, Delete.Click, SetRange.Click, Alarms.Click, Parameters.Click, Graph.Click, _tbMain_Button15.Click, OMSToggle.Click
        Dim Button As System.Windows.Forms.ToolStripItem = eventSender
        Dim Filename As String

        Dim ParamPtr As Integer

        ' While a task runs, every button, OMSToggle included, only beeps.
        If TaskIsRunning Then
            Beep()
            If Button.Name = "OMSToggle" Then
                OMSToggle.Checked = Not OMSToggle.Checked ' CheckOnClick flipped it; put it back
            End If
            Exit Sub
        End If

        If CommandPopup Then 'Only process the on/off button if the button a message box is present
            Beep()
            If Button.Name = "OMSToggle" Then
                OMSToggle.Checked = Not OMSToggle.Checked ' CheckOnClick flipped it; put it back
            End If
            Exit Sub
        End If

        Select Case Button.Name
            Case "Open"
                Call Open_File()

            Case "Save"
                Call mnuFileSaveAs_Click(mnuFileSaveAs, New System.EventArgs())

            Case "Print"
                Call Show_Print_Dialogue()

                'Start of log screens
            Case "Log"
                ' Log is screen 1, RealTime is 2 and CallLog is 3. Resize is called directly so
                ' the layout is redone for the new screen without the window changing size.
                Call SetCurrentScreen(1)
                frmMain_Resize(Me, New System.EventArgs())

            Case "CallLog"
                Call SetCurrentScreen(3)
                frmMain_Resize(Me, New System.EventArgs())

            Case "RealTime"
                Call SetCurrentScreen(2)
                frmMain_Resize(Me, New System.EventArgs())

            Case "Delete"
                ' ShowDialog throws on a form that is already visible, so it is hidden first. The
                ' Hide calls before the other dialogs are there for the same reason.
                frmDelete.Visible = False
                frmDelete.ShowDialog()

            Case "SetRange"
                frmFilter.Visible = False
                frmFilter.ShowDialog()

            Case "Parameters"
                ' File types 1, 7 and 4 use the N200 readers, and 10, 11 and 12 go to ShowDetails.
                ' Every other type uses the plain readers. In this branch only type 1 reads the
                ' temporary file.
                If curFileType = 1 Or curFileType = 7 Or curFileType = 4 Then
                    If curFileType = 1 Then 'Patch for log/monitor debug
                        Filename = curTempFilename
                    Else
                        Filename = curFilename
                    End If
                    ' -1 means no entry was found, and no dialog opens.
                    ParamPtr = FirstN200ParamPtr(Filename) 'Get a pointer to the 1st monitoring event in the range
                    If ParamPtr = -1 Then
                        Beep()
                        Exit Sub
                    End If
                    frmParamLog.Hide()
                    ' When filling fails, the form is closed instead of shown.
                    If Not FillN200ParamLogScreen(Filename, ParamPtr, curLogEnd) Then
                        frmParamLog.Close()
                        Beep()
                        Exit Sub
                    End If
                    frmParamLog.ShowDialog()
                    frmParamLog.Dispose()
                    Exit Sub
                End If
                If curFileType = 10 Or curFileType = 12 Or curFileType = 11 Then
                    ' Parameters passes "Z -1" and Alarms passes "Z -2" to the same ShowDetails.
                    ShowDetails("Z -1")
                    Exit Sub
                End If

                ' In the plain branch type 2 is the one read from the temporary file.
                If curFileType = 2 Then 'Patch for log/monitor debug
                    Filename = curTempFilename
                Else
                    Filename = curFilename
                End If
                ParamPtr = FirstParamPtr(Filename) 'Get a pointer to the 1st monitoring event in the range
                If ParamPtr = -1 Then
                    Beep()
                    Exit Sub
                End If
                frmParamLog.Hide()
                If Not FillParamLogScreen(Filename, ParamPtr, curLogEnd) Then
                    frmParamLog.Close()
                    Beep()
                    Exit Sub
                End If
                frmParamLog.ShowDialog()
                frmParamLog.Dispose()

            Case "Alarms"
                If curFileType = 1 Or curFileType = 7 Or curFileType = 4 Then
                    If curFileType = 1 Then 'Patch for log/monitor debug
                        Filename = curTempFilename
                    Else
                        Filename = curFilename
                    End If
                    ParamPtr = FirstN200AlarmPtr(Filename) 'Get a pointer to the 1st monitoring event in the range
                    If ParamPtr = -1 Then
                        Beep()
                        Exit Sub
                    End If
                    frmAlarmLog.Hide()
                    If Not FillN200AlarmLogScreen(Filename, ParamPtr, curLogEnd) Then
                        frmAlarmLog.Close()
                        Beep()
                        Exit Sub
                    End If
                    frmAlarmLog.ShowDialog()
                    frmAlarmLog.Dispose()
                    Exit Sub
                End If
                If curFileType = 10 Or curFileType = 12 Or curFileType = 11 Then
                    ShowDetails("Z -2")
                    Exit Sub
                End If

                If curFileType = 2 Then 'Patch for log/monitor debug
                    Filename = curTempFilename
                Else
                    Filename = curFilename
                End If
                ParamPtr = FirstAlarmPtr(Filename) 'Get a pointer to the 1st monitoring event in the range
                If ParamPtr = -1 Then
                    Beep()
                    Exit Sub
                End If
                frmAlarmLog.Hide()
                If Not FillAlarmLogScreen(Filename, ParamPtr, curLogEnd) Then
                    frmAlarmLog.Close()
                    Beep()
                    Exit Sub
                End If
                frmAlarmLog.ShowDialog()
                frmAlarmLog.Dispose()

            Case "Graph"
                ' Set before the graph dialog opens, so toolbar clicks beep and return for as long
                ' as the flag stays set.
                TaskIsRunning = True
                Dim frm As New frmGraphSel
                frm.ShowDialog()

                frm.Dispose()
                Exit Sub


            Case "OMSToggle"
                ' CheckOnClick has already flipped Checked: pressed in opens the monitor configuration
                ' dialog, released turns monitoring off (queue command 21).
                If OMSToggle.Checked Then
                    'OMS is turned off
                    'Goto with the monitoring window so the user can turn it on if desired
                    OpenRetries = 0 ' a new session gets its own 11 port opens
                    frmMonitorCfg.Hide()
                    frmMonitorCfg.ShowDialog()

                ElseIf OMSToggle.Checked = False Then
                    ClearQueue()
                    Call AddCommandToQueue(queStopMonitoring)
                    tbMain.Enabled = False
                End If

            Case Else

        End Select

    End Sub

    Private Sub tmrProcessComm_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrProcessComm.Tick

        'GetComStat returns a short indicating what function the application is
        'supposed to be displaying at the current instant.  Simplexed.
        Dim ComStat As Short

        ComStat = GetComStat()

        'If ComStat is one of the following codes, 
        'there is no need for the application to be
        'doing anything with the monitoring port
        If ComStat <> cstatPoll _
        And ComStat <> cstatAuto _
        And ComStat <> cstatMon _
        And ComStat <> cstatMon _
        And ComStat <> cstatAutoMon Then

            ' Any status outside 1 to 4, including 0, is stored back as 0, and nothing is queued
            ' or processed on this tick.
            Call SetComStat(cstatNone)
            Exit Sub
        End If

        'Starts to here, the
        'application is either monitoring, initializing the real time
        'monitoring screen, filtering, or setting ranges for filtering

        'Cannot process the COM queue if it is already
        'being processed.  This potential would occur
        'if too many commands were in the queue and 
        'the application was taking a long time to execute them all
        If GetQueueBusy() Then
            ' Returning here also skips ProcessQueue, so the timer never re-enters a busy queue.
            Exit Sub
        End If

        'Always run a poll when necessary
        If ComStat = cstatPoll Then
            If Not PollInQueue() Then 'Only poll if the current poll is complete
                Call AddCommandToQueue(queFullPoll)
            End If
        End If

        'All 4 of the following "if" structures do essentially the 
        'same thing; however, only a portion of the code will be 
        'used during the monitoring port 
        'loop.  The three other status codes are only seen when
        'monitor time set or gets also need to be done to the
        'monitor in order for the process to synchronize properly
        'with the real time screen initialize, log file filters, 
        'and graph parameter filters.

        If ComStat = cstatAuto Then

            ' Statuses 2, 3 and 4 differ only in the command queued once the port is open: 19, 18
            ' and 20.
            If Not commPort.IsOpen Then

                'Attempt to open the com ports.  If one fails,
                'close both, if both fail, prompt the user
                'to some "Seems to have a problem" message
                Call OpenMonitorPort(GetMonitorPortType())

                ' OpenRetries goes up by one on every tick that finds the port closed and down by
                ' one on every tick that finds it open, so it is a net count. For example 8
                ' failures, then 3 open ticks, then 4 more failures leave 9, still below the
                ' limit.
                OpenRetries = OpenRetries + 1
                ' Above 10 the queue is cleared, command 21 is queued and the toolbar is disabled,
                ' the same steps as releasing the OMSToggle button.
                If OpenRetries > 10 Then
                    Call ClearQueue()
                    Call AddCommandToQueue(queStopMonitoring)
                    tbMain.Enabled = False
                End If

            Else

                'Other commands initiated by this code can also
                'reset OpenRetries
                If OpenRetries > 0 Then
                    OpenRetries = OpenRetries - 1
                End If

                Call AddCommandToQueue(queAlarmCallIn)

            End If

        End If

        If ComStat = cstatMon Then

            If Not commPort.IsOpen Then

                'Attempt to open the com ports.  If one fails,
                'close both, if both fail, prompt the user
                'to some "Seems to have a problem" message
                Call OpenMonitorPort(GetMonitorPortType())

                OpenRetries = OpenRetries + 1
                If OpenRetries > 10 Then
                    Call ClearQueue()
                    Call AddCommandToQueue(queStopMonitoring)
                    tbMain.Enabled = False
                End If

            Else

                'Other commands initiated by this code can also
                'reset OpenRetries
                If OpenRetries > 0 Then
                    OpenRetries = OpenRetries - 1
                End If

                Call AddCommandToQueue(queMonitor)

            End If

        End If

        If ComStat = cstatAutoMon Then

            If Not commPort.IsOpen Then

                'Attempt to open the com ports.  If one fails,
                'close both, if both fail, prompt the user
                'to some "Seems to have a problem" message
                Call OpenMonitorPort(GetMonitorPortType())

                OpenRetries = OpenRetries + 1
                If OpenRetries > 10 Then
                    Call ClearQueue()
                    Call AddCommandToQueue(queStopMonitoring)
                    tbMain.Enabled = False
                End If

            Else

                'Other commands initiated by this code can also
                'reset OpenRetries
                If OpenRetries > 0 Then
                    OpenRetries = OpenRetries - 1
                End If

                Call AddCommandToQueue(queMonitorAndAlarms)

            End If

        End If

        ' Reached on every tick that gets past the busy check, also when the port failed to open.
        Call ProcessQueue()

    End Sub

    ''' <summary>
    ''' Runs on the serial port's own thread, not the UI thread. The loop keeps reading while
    ''' BytesToRead is positive, so bytes that arrive during the loop join this chunk.
    ''' </summary>
    Private Sub commPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles commPort.DataReceived

        Dim data As String
        Dim i As Byte

        data = ""
        Do Until commPort.BytesToRead <= 0
            i = CByte(commPort.ReadByte)
            ' Chr maps each byte through the system ANSI code page, so values above 127 depend on
            ' that code page.
            data = data & Chr(i)
        Loop

        Call AddToBuffer(data)
        ' Bits are ORed into the flags so an earlier &H1 from PinChanged is kept. &H2 is set only
        ' when RingInBuffer reports true.
        If RingInBuffer() Then
            SyncLock IBufFlagsLock
                SetIBufFlags(GetIBufFlags() Or &H2)
            End SyncLock
        End If

    End Sub

    Private Sub commPort_PinChanged(ByVal sender As Object, ByVal e As System.IO.Ports.SerialPinChangedEventArgs) Handles commPort.PinChanged

        SyncLock IBufFlagsLock
            Call SetIBufFlags(GetIBufFlags() Or &H1)
        End SyncLock

    End Sub

    ''' <summary>
    ''' The header gets a dark fill and white bold text. StringFormat stays left aligned when the
    ''' header is neither centered nor right aligned. lvMonitoringLog draws its headers the same
    ''' way, so change both together.
    ''' </summary>
    Private Sub lvEventLog_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles lvEventLog.DrawColumnHeader

        Dim backBrush As SolidBrush = New SolidBrush(My.Resources.FgDarkColor)
        Dim sf = New StringFormat()
        If e.Header.TextAlign = HorizontalAlignment.Center Then
            sf.Alignment = StringAlignment.Center
        ElseIf e.Header.TextAlign = HorizontalAlignment.Right Then
            sf.Alignment = StringAlignment.Far
        End If
        Dim f = New Font("Helvetica", 10, FontStyle.Bold)
        e.DrawBackground()
        e.Graphics.FillRectangle(backBrush, e.Bounds) 'Paint Button
        e.Graphics.DrawString(e.Header.Text, f, Brushes.White, e.Bounds, sf) 'Draw Text
        backBrush.Dispose()
        sf.Dispose()
        f.Dispose()
    End Sub

    Private Sub lvEventLog_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs) Handles lvEventLog.DrawItem
        ' With OwnerDraw on, rows are not drawn unless DrawDefault is set.
        e.DrawDefault = True
    End Sub

    Private Sub lvMonitoringLog_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles lvMonitoringLog.DrawColumnHeader

        Dim backBrush As SolidBrush = New SolidBrush(My.Resources.FgDarkColor)
        Dim sf = New StringFormat()
        If e.Header.TextAlign = HorizontalAlignment.Center Then
            sf.Alignment = StringAlignment.Center
        ElseIf e.Header.TextAlign = HorizontalAlignment.Right Then
            sf.Alignment = StringAlignment.Far
        End If
        Dim f = New Font("Helvetica", 10, FontStyle.Bold)
        e.DrawBackground()
        e.Graphics.FillRectangle(backBrush, e.Bounds) 'Paint Button
        e.Graphics.DrawString(e.Header.Text, f, Brushes.White, e.Bounds, sf) 'Draw Text
        backBrush.Dispose()
        sf.Dispose()
        f.Dispose()

    End Sub

    Private Sub lvMonitoringLog_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs) Handles lvMonitoringLog.DrawItem
        e.DrawDefault = True
    End Sub

    Private Sub Show_Print_Dialogue()

        'Print N200 / N200 Events screen

        frmPrint.Hide()
        ' Initialize_Form runs before every showing. The form was hidden first because ShowDialog
        ' fails on a visible form.
        frmPrint.Initialize_Form()
        frmPrint.ShowDialog()


    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        filedialog_help.open_file_location()
    End Sub

    ''' <summary>
    ''' Shows the remote download dialog. On success it moves the downloaded file into the mod
    ''' folder under the executable and opens it.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

        Dim download_module_complete As Boolean = False
        Dim filename As String
        Dim serial_number As UInt32
        Dim re As New WindowsFormsControlLibrary1.RemoteDownload()
        re.ShowDialog()
        download_module_complete = re.moduleDownloadComplete
        filename = re.filename
        serial_number = re.sn
        re.Dispose()
        If download_module_complete Then
            ' If this folder is missing, File.Move throws and the user sees "File Failed To Move".
            Dim root As String = My.Application.Info.DirectoryPath + "\mod\"
            Dim new_filename As String = root + "unknown.mod"
            Dim datestr As String = ""
            Dim index As UInt32 = 0
            While index < 100
                ' The name is the serial padded to six digits, a space and the date as yyyy_MM_dd,
                ' so serial 42 gives "000042 " followed by the date. Names already taken get "(1)"
                ' up to "(99)".
                datestr = serial_number.ToString("000000") + Now().ToString(" yyyy_MM_dd")
                If index > 0 Then
                    datestr = datestr + "(" + index.ToString + ")"
                End If
                new_filename = root + datestr + ".mod"
                If IO.File.Exists(new_filename) = False Then
                    Exit While
                End If
                index = index + 1
            End While
            ' Still true only when all 100 names were taken, because the loop ended without
            ' finding a free one.
            If IO.File.Exists(new_filename) Then
                MsgBox("File Cannot Be Overwritten")
                Exit Sub
            End If
            Try
                ' File.Move throws when the target exists, which is why the check above comes
                ' first.
                IO.File.Move(filename, new_filename)
            Catch ex As Exception
                MsgBox("File Failed To Move")
                Exit Sub
            End Try
            MsgBox("File Downloaded Successfully")
            filedialog_help.last_saved_file_name = new_filename
            LoadFile(new_filename, Nothing)
            curLastOpen = 0
        End If
       
    End Sub
End Class
