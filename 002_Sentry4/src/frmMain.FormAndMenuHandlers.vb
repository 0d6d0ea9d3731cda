' Handles the main window's startup, closing, resizing, list clicks and menu commands, mostly by
' handing off to routines elsewhere in the class or to other forms. Two shared flags coordinate
' the handlers. TaskIsRunning makes long menu actions and view switches beep instead of starting
' while another action runs, and CommandPopup does the same for popups opened from buttons and
' list double-clicks. frmMain_Resize also serves as the redraw routine: startup and the View menu
' call it after SetCurrentScreen so that the chosen screen is shown and laid out, with 1 for the
' log, 2 for communications and 3 for monitoring. File state in curFileOpen, curFilename and
' curFileType drives the title bar, Print and the setup of the Save As dialog.
Option Strict Off
Option Explicit On

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the stop-pump popup only when no command popup is open. Show is modeless and this
    ''' handler does not clear CommandPopup, so a second click beeps.
    ''' </summary>
    Private Sub cmdStopPump_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStopPump.Click
        If CommandPopup = False Then
            CommandPopup = True
            frmStopPump.Show()
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same popup guard as the stop-pump button. InitializeSwitchForm fills frmSwitchUnit
    ''' between the two Show calls.
    ''' </summary>
    Private Sub cmdSwitch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSwitch.Click
        If CommandPopup = False Then
            CommandPopup = True
            frmSwitchUnit.Show()
            InitializeSwitchForm()
            frmSwitchUnit.Show()
        Else
            Beep()
        End If
    End Sub

    Private Sub commPort_OnComm(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Startup routine that shows frmInitializing while it builds the version title and steps
    ''' through its status labels. Each DoEvents lets the splash label repaint before the next step,
    ''' since no message loop runs between the steps.
    ''' </summary>
    Private Sub Form_Initialize_Renamed()

        frmInitializing.Show()
        ' -- Display Program Version
        SentryVersion = "Sentry Utility V" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        ' SentryVersion is kept because frmMain_Resize rebuilds the title from it and appends the
        ' loaded file name when a file is open.
        Me.Text = SentryVersion

        frmInitializing.lblTask.Text = "Initializing - Logs"
        System.Windows.Forms.Application.DoEvents()

        frmInitializing.lblTask.Text = "Initializing - Monitoring"
        System.Windows.Forms.Application.DoEvents()

        frmInitializing.lblTask.Text = "Initializing - COMM"
        System.Windows.Forms.Application.DoEvents()

        ' Lays out the current screen now instead of waiting for a Resize event. The call returns
        ' at once while IsInitializing is True.
        frmMain_Resize(Me, New System.EventArgs())

        ' A default configuration file is written only when no valid one exists. The user is
        ' warned only if writing it also fails, and startup continues either way.
        If ValidSentryCfgFileExist() = False Then
            If CreateDefaultSentryCfgFile() = False Then
                MsgBox("Initialization Error - System Password feature disabled!")
            End If
        End If

        ' Starts with no file loaded, so Print and Save As beep until a file is opened.
        curFileOpen = False
        curDisplayFlags = 60

        curFDate = ""
        curEDate = ""

        frmInitializing.Close()
    End Sub

    ''' <summary>
    ''' Second stage of startup, called at the end of frmMain_Load. It lays out the window, prepares
    ''' the log and communications screens, then opens communications. A failed InitializeComm only
    ''' shows a warning and the program keeps running.
    ''' </summary>
    Private Sub Form_Initialize_Renamed2()
        Call frmMain_Resize(Me, New System.EventArgs())
        Call InitializeLogScreen()
        Call InitializeCommScreen()

        If InitializeComm() = False Then
            MsgBox("Initialization Error - Communication features disabled!")
        End If

    End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' TaskIsRunning stays True while the list columns are built, so menu handlers that check
        ' it beep instead of acting on a half-built window.
        TaskIsRunning = True

        lvEventLog.Columns.Add("Event")
        lvEventLog.Columns.Add("Time")
        lvEventLog.Columns.Add("Date")
        ' With OwnerDraw set, the ListView raises DrawColumnHeader, DrawItem and DrawSubItem
        ' events for painting instead of drawing the rows itself.
        lvEventLog.OwnerDraw = True
        lvEventLog.View = View.Details

        lvMonitoringLog.Columns.Add("Date")
        lvMonitoringLog.Columns.Add("Time")
        lvMonitoringLog.Columns.Add("Location")
        lvMonitoringLog.Columns.Add("Event")
        lvMonitoringLog.Columns.Add("Status")
        lvMonitoringLog.Columns.Add("# Alarms")
        lvMonitoringLog.OwnerDraw = True
        lvMonitoringLog.View = View.Details

        ' Screen 1 is the log screen, as mapped in frmMain_Resize. The flags are reset here, so
        ' menus and popups are usable before the second initialization stage runs.
        Call SetCurrentScreen(1)
        TaskIsRunning = False
        CommandPopup = False
        OpenRetries = 0
        Call Form_Initialize_Renamed2()
    End Sub

    ''' <summary>
    ''' When the user closes the window while the command queue is busy, the close is cancelled and
    ''' a shutdown command is queued instead. Any other close reason, or an idle queue, falls
    ''' through to releasing the port and the file.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        If (GetQueueBusy() = True) And (UnloadMode = CloseReason.UserClosing) Then
            Cancel = True
            Call AddCommandToQueue(queShutDown)
            eventArgs.Cancel = Cancel
            Exit Sub
        End If

        ' Releases the communication port and, if a file is loaded, closes it before the process
        ' ends.
        ClosePort()
        If curFileOpen = True Then
            Call CloseFile()
        End If

        ' Cancel is still False here. The End statement that follows terminates the whole
        ' application at once, not only this form.
        eventArgs.Cancel = Cancel
        End
    End Sub

    ''' <summary>
    ''' Public so that startup and the menu handlers can force a relayout. It also makes the
    ''' selected screen visible through ShowCurrentScreen.
    ''' </summary>
    Public Sub frmMain_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        Dim height_Renamed As Integer
        Dim width_Renamed As Integer
        Dim Twips_LogHeight As Integer
        Dim Twips_LogTopMargin As Integer

        ' Skipped while IsInitializing is True and while the window is minimized, so no layout is
        ' computed from a minimized window's size.
        If IsInitializing = True Then
            Exit Sub
        End If

        If WindowState = System.Windows.Forms.FormWindowState.Minimized Then
            Exit Sub
        End If

        ' The layout routines work in twips, so the pixel sizes are converted first.
        height_Renamed = PixelsToTwipsY(Me.Height)
        width_Renamed = PixelsToTwipsX(Me.Width)

        ShowCurrentScreen()

        ' Sizes are clamped to at least 6480 twips tall and 8640 twips wide. For example, a window
        ' measuring 5000 twips tall is laid out as if it were 6480 tall, so the controls never
        ' shrink below that.
        If height_Renamed < 6480 Then
            height_Renamed = 6480
        End If

        If width_Renamed < 8640 Then
            width_Renamed = 8640
        End If

        ' Only the routine for the selected screen runs. The View menu calls this method again
        ' after switching, so the newly selected screen gets laid out then.
        If GetCurrentScreen() = 1 Then
            Twips_LogTopMargin = 360
            Twips_LogHeight = 720
            Call ResizeLogScreen(Twips_LogTopMargin, Twips_LogHeight, width_Renamed, height_Renamed)
        End If

        If GetCurrentScreen() = 3 Then
            Twips_LogHeight = 480
            Call ResizeMonitoringScreen(Twips_LogHeight, width_Renamed, height_Renamed)
        End If

        If GetCurrentScreen() = 2 Then
            Call ResizeCommScreen(width_Renamed, height_Renamed)
        End If

        ' The title is rebuilt on every resize and screen switch, which keeps the loaded file name
        ' current.
        If curFileOpen = True Then
            Me.Text = SentryVersion & " - " & curFilename
        Else
            Me.Text = SentryVersion
        End If
    End Sub

    ''' <summary>
    ''' Label editing is always cancelled, which keeps the event log read-only.
    ''' </summary>
    Private Sub lvEventLog_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles lvEventLog.BeforeLabelEdit
        Dim Cancel As Boolean = eventArgs.CancelEdit
        Cancel = True
        eventArgs.CancelEdit = Cancel
    End Sub

    ''' <summary>
    ''' Opens ShowDetails for the focused entry, passing its Tag as a string. An empty list stops
    ''' this silently, and an open command popup stops it with a beep.
    ''' </summary>
    Private Sub lvEventLog_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvEventLog.DoubleClick

        If lvEventLog.Items.Count < 1 Then
            Exit Sub
        End If

        If CommandPopup = True Then
            Beep()
            Exit Sub
        End If

        Call ShowDetails(CStr(lvEventLog.FocusedItem.Tag))

    End Sub

    ''' <summary>
    ''' Editing is cancelled every time. The beep only signals that a command popup is already open.
    ''' </summary>
    Private Sub lvMonitoringLog_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles lvMonitoringLog.BeforeLabelEdit
        Dim Cancel As Boolean = eventArgs.CancelEdit

        If CommandPopup = True Then
            Beep()
        End If

        Cancel = True
        eventArgs.CancelEdit = Cancel
    End Sub

    ''' <summary>
    ''' Opens the poll-data popup for the focused monitoring row, but only when GetMonItemStatus
    ''' returns 1 for that row's index. Any other status, an empty list or an open popup gives a
    ''' beep and nothing else.
    ''' </summary>
    Private Sub lvMonitoringLog_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvMonitoringLog.DoubleClick

        If lvMonitoringLog.Items.Count < 1 Then
            Exit Sub
        End If

        If CommandPopup = True Then
            Beep()
            Exit Sub
        End If

        If GetMonItemStatus(lvMonitoringLog.FocusedItem.Index) <> 1 Then
            Beep()
            Exit Sub
        End If

        ' CommandPopup is set before the popup is filled, so other popup requests beep while it is
        ' open.
        CommandPopup = True
        frmMonitorPollData.Show()
        Call FillMonitorDataPopup(lvMonitoringLog.FocusedItem.Index)
        frmMonitorPollData.Show()
    End Sub

    Public Sub mnuFileClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileClose.Click
        Call CloseFile()
    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        Call Open_File()
    End Sub

    ''' <summary>
    ''' A new frmOpenFile is shown modally and disposed once the dialog closes, so each Open starts
    ''' with a fresh form.
    ''' </summary>
    Private Sub Open_File()
        Dim OpenForm As New frmOpenFile
        With OpenForm
            .Hide()
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Printing needs a loaded file; with none, the menu only beeps.
    ''' </summary>
    Public Sub mnuFilePrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePrint.Click
        If curFileOpen = False Then
            Beep()
            Exit Sub
        End If

        Call Show_Print_Dialogue()
    End Sub

    ''' <summary>
    ''' Sets up the shared frmSave dialog for the loaded file and shows it modally. Which options
    ''' are enabled depends on curFileType, and Append is offered only when an existing log with the
    ''' same serial number matches the loaded file.
    ''' </summary>
    Public Sub mnuFileSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveAs.Click
        Dim ReplFilename As String
        Dim curFileUnitMode As Short
        Dim ReplFileSN As Integer
        Dim AppendOK As Boolean

        If curFileOpen = False Then
            Beep()
            Exit Sub
        End If

        ' A unit mode of -1 aborts with a beep before the dialog is touched.
        curFileUnitMode = ExtractUnitMode(curFilename, curFileType)
        If curFileUnitMode = -1 Then
            Beep()
            Exit Sub
        End If

        frmSave.Hide()

        ' LPG is 0 for unit modes 1 and 2 and 1 for any other mode; for example, mode 3 gives 1.
        If (curFileUnitMode = 1) Or (curFileUnitMode = 2) Then
            frmSave.LPG = 0
        Else
            frmSave.LPG = 1
        End If

        ' File types 1, 2 and 10 start with Append off and Text selected. Append can be turned
        ' back on below only for types 1 and 2.
        If (curFileType = 1) Or (curFileType = 2) Or (curFileType = 10) Then
            frmSave.optAppend.Enabled = False
            frmSave.optAppend.Checked = False
            frmSave.optText.Checked = True

            If curFileType = 10 Then
                ' Type 10 files take their serial number from MMLogsReader.ExtractSN, the others
                ' from ExtractSN with the file type. A result of -1 skips the append check and
                ' leaves Append disabled.
                ReplFileSN = MMLogsReader.ExtractSN(curFilename)
            Else
                ReplFileSN = ExtractSN(curFilename, curFileType)
            End If
            If ReplFileSN <> -1 Then

                ' This is the candidate file to append to: the log named after the serial number
                ' in the log folder under the application directory.
                ReplFilename = My.Application.Info.DirectoryPath + "\log\" & bralalixFormat(ReplFileSN, "00000") & ".log"

                ' For type 2 the existing log is read as file type 5, and Append is allowed only
                ' if every extracted field matches the loaded file. Any single mismatch, or an
                ' existing log that is missing or invalid, clears AppendOK.
                If curFileType = 2 Then
                    If ValidLogFileExist(ReplFilename) = True Then
                        AppendOK = True
                        If ExtractSN(curFilename, curFileType) <> ExtractSN(ReplFilename, 5) Then
                            AppendOK = False
                        End If
                        If ExtractPassword(curFilename, curFileType) <> ExtractPassword(ReplFilename, 5) Then
                            AppendOK = False
                        End If
                        If ExtractLocation(curFilename, curFileType) <> ExtractLocation(ReplFilename, 5) Then
                            AppendOK = False
                        End If
                        If ExtractUnitMode(curFilename, curFileType) <> ExtractUnitMode(ReplFilename, 5) Then
                            AppendOK = False
                        End If
                        ' Unit types are compared only when both are nonzero, so a zero on either
                        ' side never blocks appending. VB's And does not short-circuit, so every
                        ' Extract call on the line runs.
                        If ExtractUnitType(curFilename, curFileType) <> 0 And ExtractUnitType(ReplFilename, 5) <> 0 Then
                            If ExtractUnitType(curFilename, curFileType) <> ExtractUnitType(ReplFilename, 5) Then
                                AppendOK = False
                            End If
                        End If
                        If ExtractCHour(curFilename, curFileType) <> ExtractCHour(ReplFilename, 5) Then
                            AppendOK = False
                        End If
                        If ExtractHOUIvl(curFilename, curFileType) <> ExtractHOUIvl(ReplFilename, 5) Then
                            AppendOK = False
                        End If
                    Else
                        AppendOK = False
                    End If
                End If
                ' Type 10 files never allow appending, even when a log with the same serial number
                ' exists.
                If curFileType = 10 Then
                    AppendOK = False
                End If

                ' For type 1 the existing log is read as file type 4 with the same field checks,
                ' except that two of them depend on the existing file's length in bytes.
                If curFileType = 1 Then
                    If ValidN200LogFileExist(ReplFilename) = True Then
                        AppendOK = True
                        If ExtractSN(curFilename, curFileType) <> ExtractSN(ReplFilename, 4) Then
                            AppendOK = False
                        End If
                        If ExtractPassword(curFilename, curFileType) <> ExtractPassword(ReplFilename, 4) Then
                            AppendOK = False
                        End If
                        If ExtractLocation(curFilename, curFileType) <> ExtractLocation(ReplFilename, 4) Then
                            AppendOK = False
                        End If
                        If ExtractUnitMode(curFilename, curFileType) <> ExtractUnitMode(ReplFilename, 4) Then
                            AppendOK = False
                        End If
                        ' The unit-type check applies only when both unit types are nonzero and
                        ' the existing log is at most 504 bytes long with a unit type other than
                        ' 4. For example, a 600-byte existing log skips this check.
                        If ExtractUnitType(curFilename, curFileType) <> 0 And ExtractUnitType(ReplFilename, 4) <> 0 And (ExtractUnitType(ReplFilename, 4) <> 4 And FileLen(ReplFilename) <= 504) Then
                            If ExtractUnitType(curFilename, curFileType) <> ExtractUnitType(ReplFilename, 4) Then
                                AppendOK = False
                            End If
                        End If
                        If ExtractCHour(curFilename, curFileType) <> ExtractCHour(ReplFilename, 4) Then
                            AppendOK = False
                        End If
                        ' The ExtractFWVer comparison only counts when the existing log is longer
                        ' than 504 bytes, which is the reverse of the size condition in the
                        ' unit-type check.
                        If ExtractFWVer(curFilename, curFileType) <> ExtractFWVer(ReplFilename, 4) And FileLen(ReplFilename) > 504 Then
                            AppendOK = False
                        End If
                    Else
                        AppendOK = False
                    End If
                End If

                ' Append is enabled and preselected only when every check passed. AppendOK starts
                ' False, so type 1 or 2 files without a matching log keep Append off.
                If AppendOK = True Then
                    frmSave.optAppend.Enabled = True
                    frmSave.optAppend.Checked = True
                End If

            End If

            ' These settings apply to types 1, 2 and 10 whatever the append result: Report and the
            ' date range are unavailable, while DOU and HOU stay selectable.
            frmSave.optText.Enabled = True
            frmSave.optReport.Enabled = False
            frmSave.txtFrom.Text = "N/A"
            frmSave.txtFrom.Enabled = False
            frmSave.txtTo.Text = "N/A"
            frmSave.txtTo.Enabled = False
            frmSave.optDOU.Enabled = True
            frmSave.optHOU.Enabled = True
        End If

        ' Types 4 and 5 allow Text or Report output and show the loaded log's start and end dates
        ' as read-only. Append, DOU and HOU are disabled.
        If (curFileType = 5) Or (curFileType = 4) Then
            With frmSave
                .optAppend.Enabled = False
                .optAppend.Checked = False
                .optText.Enabled = True
                .optText.Checked = True
                .optDOU.Enabled = False
                .optHOU.Enabled = False
                .optReport.Enabled = True
                .txtFrom.Text = bralalixFormat(curLogStart, "MM/dd/yyyy")
                .txtFrom.Enabled = False
                .txtTo.Text = bralalixFormat(curLogEnd, "MM/dd/yyyy")
                .txtTo.Enabled = False
            End With
        End If

        ' Types 7 and 8 offer Text output only, with no report or date range.
        If (curFileType = 8) Or (curFileType = 7) Then
            With frmSave
                .optAppend.Enabled = False
                .optText.Enabled = True
                .optText.Checked = True
                .optDOU.Enabled = False
                .optHOU.Enabled = False
                .optReport.Enabled = False
                .txtFrom.Text = "N/A"
                .txtFrom.Enabled = False
                .txtTo.Text = "N/A"
                .txtTo.Enabled = False
            End With
        End If

        frmSave.Enabled = True
        frmSave.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the manual by its relative file name through the shell. Any exception, such as the
    ''' file not being found, shows an error message instead.
    ''' </summary>
    Public Sub mnuHelpHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpHelp.Click
        Try
            Process.Start("IO-Sentry-Utility.pdf")
        Catch ex As Exception
            MsgBox("Error loading Operating Manual!")
        End Try

    End Sub

    ''' <summary>
    ''' Clears the connected module through clsMMCable after a chain of checks. Each failing check
    ''' shows a message and resets TaskIsRunning, so later commands are not blocked.
    ''' </summary>
    Public Sub mnuModuleClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuModuleClear.Click
        Dim MC As New clsMMCable
        Dim myMMModuleType As clsMMCable.YZMM_Type = clsMMCable.YZMM_Type.None
        Dim MMToBeCleared As Boolean

        If TaskIsRunning = True Then
            Beep()
            Exit Sub
        End If

        TaskIsRunning = True

        ' If the cable cannot be opened, the handler returns without showing a message.
        If MC.Open_BitBang() = False Then
            TaskIsRunning = False
            Exit Sub
        End If

        ' N300 is probed first, so it wins when both checks would succeed. The type stays None
        ' when neither responds.
        If MC.ValidMMConnected(clsMMCable.YZMM_Type.N300) = True Then
            myMMModuleType = clsMMCable.YZMM_Type.N300
        ElseIf MC.ValidMMConnected(clsMMCable.YZMM_Type.N400) = True Then
            myMMModuleType = clsMMCable.YZMM_Type.N400
        End If

        If myMMModuleType = clsMMCable.YZMM_Type.None Then
            MessageBox.Show("Memory Module not connected.", "MM Error", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If

        ' MMToBeCleared is reused. It first receives the initialization status, where False means
        ' there is nothing to clear. It then receives the password protection status, where True
        ' means the module's password differs from the system password.
        If MC.Get_Initialization_Status(myMMModuleType, MMToBeCleared) = False Then
            MessageBox.Show("Error reading the memory module.", "MM Error", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If
        If MMToBeCleared = False Then ' MM already cleared
            MessageBox.Show("Memory Module not initialized.", "MM Status", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If
        If MC.Get_Password_Protection_Status(myMMModuleType, MMToBeCleared) = False Then
            MessageBox.Show("Error reading the memory module.", "MM Error", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If
        If MMToBeCleared = True Then ' MM has a system password that's different than that on this computer
            MessageBox.Show("The Memory Module password does not match the System password.  The Memory Module cannot be cleared.", "MM Status", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If

        ' Each module type has its own clear routine, and any result other than SUCCESS is
        ' reported as an error.
        Select Case myMMModuleType
            Case clsMMCable.YZMM_Type.N300
                If MC.Clear_MM300 <> clsMMCable.YZMM_ReadWriteResults.SUCCESS Then
                    MessageBox.Show("Error clearing the memory module.", "MM Error", MessageBoxButtons.OK)
                    MC.Close()
                    TaskIsRunning = False
                    Exit Sub
                End If
            Case clsMMCable.YZMM_Type.N400
                If MC.Clear_MM400 <> clsMMCable.YZMM_ReadWriteResults.SUCCESS Then
                    MessageBox.Show("Error clearing the memory module.", "MM Error", MessageBoxButtons.OK)
                    MC.Close()
                    TaskIsRunning = False
                    Exit Sub
                End If
            Case Else
                TaskIsRunning = False
                Exit Sub
        End Select

        MC.Close()
        MessageBox.Show("The Memory Module has been cleared.", "MM Status", MessageBoxButtons.OK)
        TaskIsRunning = False

    End Sub

    ''' <summary>
    ''' Handles two menu items. It downloads the connected module into a .mod file in the mod folder
    ''' under the application directory and then loads that file, after the same open, detect and
    ''' status checks as the clear command.
    ''' </summary>
    Private Sub USBDownloadMM300ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USBDownloadMM300ToolStripMenuItem.Click, USBProgramMM300DownloadCableToolStripMenuItem1.Click
        Dim MC As New clsMMCable
        Dim MMModuleType As clsMMCable.YZMM_Type = clsMMCable.YZMM_Type.None
        Dim MMModuleSN As UInteger
        Dim MMToBeDownloaded As Boolean
        Dim MMFilepath As String
        Dim MMFilename As String
        Dim ReadResult As clsMMCable.YZMM_ReadWriteResults

        If TaskIsRunning = True Then
            Beep()
            Exit Sub
        End If

        TaskIsRunning = True

        If MC.Open_BitBang() = False Then
            TaskIsRunning = False
            Exit Sub
        End If

        If MC.ValidMMConnected(clsMMCable.YZMM_Type.N300) = True Then
            MMModuleType = clsMMCable.YZMM_Type.N300
        ElseIf MC.ValidMMConnected(clsMMCable.YZMM_Type.N400) = True Then
            MMModuleType = clsMMCable.YZMM_Type.N400
        End If

        If MMModuleType = clsMMCable.YZMM_Type.None Then
            MessageBox.Show("Memory Module not connected.", "MM Error", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If

        If MC.Get_Initialization_Status(MMModuleType, MMToBeDownloaded) = False Then
            MessageBox.Show("Error reading the memory module.", "MM Error", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If
        If MMToBeDownloaded = False Then ' MM already cleared
            MessageBox.Show("Memory Module not initialized.", "MM Status", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If
        ' Get_Empty_Status stores True when the module holds no data. Only an N300 stops here, so
        ' an N400 reporting empty still goes on to download.
        If MC.Get_Empty_Status(MMModuleType, MMToBeDownloaded) = False Then
            MessageBox.Show("Error reading the memory module.", "MM Error", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If

        If MMToBeDownloaded = True And MMModuleType = clsMMCable.YZMM_Type.N300 Then
            MessageBox.Show("The Memory Module has been cleared.  There is no data to download.", "MM Status", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If
        If MC.Get_Password_Protection_Status(MMModuleType, MMToBeDownloaded) = False Then
            MessageBox.Show("Error reading the memory module.", "MM Error", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If
        If MMToBeDownloaded = True Then ' MM has a system password that's different than that on this computer
            MessageBox.Show("The Memory Module password does not match the System password.  The Memory Module cannot be downloaded.", "MM Status", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If

        ' The serial number names the output file, so a failed read aborts like the other checks.
        If MC.Get_Serial_Number(MMModuleType, MMModuleSN) = False Then
            MessageBox.Show("Error reading the memory module.", "MM Error", MessageBoxButtons.OK)
            MC.Close()
            TaskIsRunning = False
            Exit Sub
        End If

        MMFilepath = My.Application.Info.DirectoryPath + "\mod\"
        MMFilename = ""
        ' N300 files use a five-digit serial number, so serial 42 becomes 00042.mod. N400 files
        ' use six digits followed by a space and today's date as yyyy_MM_dd, so each day's
        ' download of the same module gets its own file.
        Select Case MMModuleType
            Case clsMMCable.YZMM_Type.N300
                MMFilename = MMModuleSN.ToString("00000")
            Case clsMMCable.YZMM_Type.N400
                MMFilename = MMModuleSN.ToString("000000") + Now.ToString(" yyyy_MM_dd")
            Case Else
                TaskIsRunning = False
                Exit Sub
        End Select

        MMFilepath = MMFilepath + MMFilename + ".mod"

        ' An existing file with that name is overwritten only after the user confirms. Cancel
        ' aborts and closes the cable.
        If System.IO.File.Exists(MMFilepath) = True Then
            If MsgBox("The file '" + MMFilename + ".mod' will be overwritten." + vbCr + vbCr + "Continue?", MsgBoxStyle.OkCancel, "Overwrite File?") = MsgBoxResult.Cancel Then
                MsgBox("Download Aborted.")
                MC.Close()
                TaskIsRunning = False
                Exit Sub
            End If
        End If

        Select Case MMModuleType
            Case clsMMCable.YZMM_Type.N300
                ReadResult = MC.Download_MPSSE_MM300(MMFilepath)
            Case clsMMCable.YZMM_Type.N400
                ReadResult = MC.Download_MPSSE_MM400(MMFilepath)
            Case Else
                TaskIsRunning = False
                Exit Sub
        End Select

        ' The cable is closed before the result is checked, so it is released after both success
        ' and failure.
        MC.Close()
        If ReadResult <> clsMMCable.YZMM_ReadWriteResults.SUCCESS Then
            MessageBox.Show("Error downloading the memory module.", "MM Error", MessageBoxButtons.OK)
            TaskIsRunning = False
            Exit Sub
        End If

        ' On success the downloaded file is opened with LoadFile, and curLastOpen is reset to 0.
        Call LoadFile(MMFilepath, 0)
        curLastOpen = 0
        TaskIsRunning = False
    End Sub

    ''' <summary>
    ''' Runs the module configuration dialog modally while holding TaskIsRunning. SetFormLoaded is
    ''' False only while Initialize_Form fills the form, and it is set True before the dialog is
    ''' shown.
    ''' </summary>
    Public Sub mnuModuleSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuModuleSetup.Click

        If TaskIsRunning = True Then
            Beep()
            Exit Sub
        End If

        TaskIsRunning = True
        With frmMMConfig
            .Hide()
            .SetFormLoaded(False)
            .Initialize_Form()
            .SetFormLoaded(True)
            .ShowDialog()
            .Close()
        End With
        TaskIsRunning = False
    End Sub

    Public Sub mnuSetupCommunication_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupCommunication.Click
        ' With On Error Resume Next, any runtime error in this handler is skipped and execution
        ' continues at the next statement. Err is cleared before and after, so no error state is
        ' left behind. Unlike the other setup commands, this one does not set TaskIsRunning while
        ' its dialog is open.
        On Error Resume Next

        Err.Clear()

        If TaskIsRunning = True Then
            Beep()
            Exit Sub
        End If

        With frmCommConfig
            .Hide()
            .ShowDialog()
        End With

        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the parameter editor through ShowParamEditForm with arguments 1 and Nothing, and
    ''' blocks other tasks until it returns.
    ''' </summary>
    Public Sub mnuSetupParameterFiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupParameterFiles.Click
        If TaskIsRunning = True Then
            Beep()
            Exit Sub
        End If

        TaskIsRunning = True
        Call ShowParamEditForm(1, Nothing)
        TaskIsRunning = False
    End Sub

    ''' <summary>
    ''' Visible is cleared first because WinForms refuses ShowDialog on a form that is already
    ''' visible.
    ''' </summary>
    Public Sub mnuSetupSystem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupSystem.Click

        If TaskIsRunning = True Then
            Beep()
            Exit Sub
        End If

        TaskIsRunning = True
        frmSysPassword.Visible = False
        frmSysPassword.ShowDialog()
        TaskIsRunning = False

    End Sub

    ''' <summary>
    ''' Each View command selects a screen number and then calls frmMain_Resize, which shows and
    ''' lays out that screen. All of them are refused with a beep while a task runs.
    ''' </summary>
    Public Sub mnuViewCommunications_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewCommunications.Click

        If TaskIsRunning = True Then
            Beep()
            Exit Sub
        End If

        Call SetCurrentScreen(2)
        Call frmMain_Resize(Me, New System.EventArgs())
    End Sub

    Public Sub mnuViewLogScreen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewLogScreen.Click

        If TaskIsRunning = True Then
            Beep()
            Exit Sub
        End If

        Call SetCurrentScreen(1)
        Call frmMain_Resize(Me, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Screen 3 is the remote monitoring screen, laid out by ResizeMonitoringScreen.
    ''' </summary>
    Public Sub mnuViewRemoteMonitor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewRemoteMonitor.Click

        If TaskIsRunning = True Then
            Beep()
            Exit Sub
        End If

        Call SetCurrentScreen(3)
        Call frmMain_Resize(Me, New System.EventArgs())
    End Sub
End Class
