' Keeps the communication state for the program: a small queue of command codes, port, poll and
' monitoring status values, and the files on disk that the rest of the communication code reads.
' InitializeComm must run first: it picks PollTimeout from a stored setting, makes sure the
' connection, monitoring and modem init files exist (creating defaults when absent), empties the
' queue and enables frmMain.tmrProcessComm at PollTimerInterval. Callers append codes with
' AddCommandToQueue; each ProcessQueue call acts only on the head entry, guarded by QueueStat
' against nested calls, and then shifts the remaining entries forward. CreateMonCfgFile rebuilds
' the monitoring schedule: it gathers the units' poll and download times, sorts them by time,
' writes them to Mon.tmp and copies that over Mon.cfg.
Imports VB = Microsoft.VisualBasic
Imports MM_N400.DateFix
Partial Module mdlComm

    ''' <summary>
    ''' Port status, one of the pstat codes that follow, where -1 marks an error.
    ''' </summary>
    Private PortStat As Short

    Public Const pstatError As Short = -1
    Public Const pstatAvail As Short = 0
    Public Const pstatNoEn As Short = 1
    Public Const pstatNotAvail As Short = 2

    ''' <summary>
    ''' Each pref index is paired with a settings string in the baud,parity,data bits,stop bits
    ''' form; only the USB entry runs at 115200 baud, the others at 9600.
    ''' </summary>
    Public Const prefProp As Short = 0
    Private Const psetProp As String = "9600,n,8,1"

    Public Const prefModem As Short = 1
    Private Const psetModem As String = "9600,n,8,1"

    Public Const prefUSBMM As Short = 2
    Private Const psetUSBMM As String = "115200,n,8,1"
    Public Const prefTcpip As Short = 3
    Private Const psetTcpipMM As String = "9600,n,8,1"

    ''' <summary>
    ''' Each config file has a .tmp partner; CreateMonCfgFile fills Mon.tmp first, and any error
    ''' while writing it exits before Mon.cfg is deleted.
    ''' </summary>
    Private Const CommCfgFilename As String = "Comm.cfg"
    Private Const CommCfgTempFilename As String = "Comm.tmp"
    Private Const MonCfgFilename As String = "Mon.cfg"
    Private Const MonCfgTempFilename As String = "Mon.tmp"

    Public Const ConnectionsMax As Short = 50
    Public Const ConnectionNameLen As Short = 25
    Public Const DialStringLen As Short = 25
    Public Const MaxNodesPerConnection As Short = 8
    Public Const UnitNameLen As Short = 25
    ' The Comm.cfg layout as mdlComm.ConnectionAndUnitEntries and mdlComm.SelectUnitAndPortStatus
    ' read it: an 8-based connection block of two 25-byte fields, the setup byte and unit count,
    ' then 42-byte unit blocks.
    Private Const NameLen As Short = ConnectionNameLen
    Private Const DescriptionSize As Short = ConnectionNameLen
    Private Const UnitCountSize As Short = 2
    Private Const UnitBlockSize As Short = 42
    Private Const UnitDataBlockSize As Short = UnitBlockSize
    Private Const ConnectionDataIndexStart As Integer = 8
    ''' <summary>
    ''' With NameLen at 25 these offsets come to 34, 35 and 36 inside a 42-byte unit block.
    ''' </summary>
    Private Const UnitIntervalTypeOffset As Short = NameLen + 9
    Private Const UnitIncrementOffset As Short = UnitIntervalTypeOffset + 1
    Private Const UnitTimeOffset As Short = UnitIncrementOffset + 1
    Private Const MilTimeLen As Short = 6

    ''' <summary>
    ''' CreateDefaultModemInitFile writes this text as the first line of ModemInit.txt and
    ''' DefaultInitString as the second.
    ''' </summary>
    Public Const DefaultInitHeader As String = "'The line below can be modified as required to send an initialization string to a modem when opening the modem port."
    Public Const DefaultInitString As String = "AT&K0"

    ''' <summary>
    ''' Set to cstatDisabled when InitializeComm cannot create a missing config file, and back to
    ''' cstatNone after a successful disconnect or when monitoring stops.
    ''' </summary>
    Private CommStat As Short
    Public Const cstatDisabled As Short = -1
    Public Const cstatNone As Short = 0
    Public Const cstatPoll As Short = 1
    Public Const cstatAuto As Short = 2
    Public Const cstatMon As Short = 3
    Public Const cstatAutoMon As Short = 4

    Private ConnectionIx As Short

    ''' <summary>
    ''' Queue of que codes: slot 0 is the head that ProcessQueue acts on, CommQueueCtr counts the
    ''' filled slots, and new codes go in at index CommQueueCtr.
    ''' </summary>
    Private CommQueue(5) As Short

    ''' <summary>
    ''' DeviceID is passed to every device command run by ProcessQueue; DeviceIDMin and DeviceIDMax
    ''' give its allowed range.
    ''' </summary>
    Private DeviceIx As Short
    Private DeviceID As Short
    Public Const DeviceIDMin As Short = 1
    Public Const DeviceIDMax As Short = 254

    Private RTUnitName As String
    Private RTConnectionName As String
    Private RTLocation As String

    Private SwitchButtonEnabled As Boolean


    ''' <summary>
    ''' Result codes of DownloadMM; ProcessQueue treats any result other than dlOK as a failure.
    ''' </summary>
    Public Const dlOK As Short = 1
    Public Const dlError As Short = 2
    Public Const dlAbort As Short = 3
    Public Const dlMMMissing As Short = 4

    Private ibufInputData As String        'current input stream
    Public Const ibufInputDataMaxLen As Short = 1024  'in case we lose sync with remote device

    Private ibufErrorStat As Integer    'communication port error status from OnCommApp
    ''' <summary>
    ''' Each ibufErr value is a single bit, so several can be set in ibufErrorStat at once and each
    ''' is tested with And.
    ''' </summary>
    Public Const ibufErrBreak As Integer = &H1 '    break condition
    Public Const ibufErrFrame As Integer = &H2 '    framing error
    Public Const ibufErrOverrun As Integer = &H4    'hardware receiver buffer overrun
    Public Const ibufErrRxOver As Integer = &H8 'receive buffer overflow
    Public Const ibufErrRxParity As Integer = &H10    'receive parity error
    Public Const ibufErrTxFull As Integer = &H20    'transmit driver buffer is full
    Public Const ibufErrDCB As Integer = &H40   'windows setup error

    Private ibufFlagStat As Integer     'communication port event status from OnCommApp
    ' Held while ibufFlagStat is read and written back: the serial port's events set its bits on
    ' worker threads while the monitor clears them.
    Friend ReadOnly IBufFlagsLock As New Object
    Public Const ibufFlgRingEvt As Integer = &H1    'ring event status flag
    Public Const ibufFlgRingTxt As Integer = &H2    'ringing indication token

    Public PollTimeout As Integer   'amount of time the program will wait for a response from the Real Time
    ''' <summary>
    ''' ProcessQueue raises PollFails on each failed full poll and lowers it by one on each success;
    ''' once it exceeds 10, on the 11th net failure, it warns the user and turns the head entry into
    ''' queDisconnect.
    ''' </summary>
    Private Const MaxPollFails As Short = 10
    Private PollFails As Short
    ''' <summary>
    ''' While IgnoreLastPoll is set, the next successful poll is not displayed; that poll sets
    ''' ForceResize, so the following displayed poll also resizes the main form. ProcessQueue clears
    ''' both whenever it finds the queue empty.
    ''' </summary>
    Private IgnoreLastPoll As Boolean
    Private ForceResize As Boolean
    Private Const MMBlockReadTimeout As Short = 2200 'amount of time to wait for complete data block from MM in milliseonds
    Private Const DialupTimeout As Integer = 75000 'amount of time the program will wait for a modem connection - Modified for N300 ONLY!!!!

    Private Const CommandTimeout As Short = 2000    'amount of time to wait for command to complete execution on the reference

    Public Const PollTimerInterval As Short = 200

    ''' <summary>
    ''' Pause passed to mSecPause between the odorant reset and the stroke reset; ModemWait and
    ''' HardWireWait are the values labelled for a modem and for a serial connection.
    ''' </summary>
    Private CommShortWait As Short
    Private Const ModemWait As Short = 50  'value passed to mSecPause, set for modem connection
    Private Const HardWireWait As Short = 0  'value passed to mSecPause, set for serial connection

    ''' <summary>
    ''' QueueStat is True while ProcessQueue is working, so a call made during that time returns at
    ''' once; GetQueueBusy reports it.
    ''' </summary>
    Private CommQueueCtr As Short
    Private QueueStat As Boolean
    ''' <summary>
    ''' queEmpty (0) also serves as the empty count and as the first index in the queue loops, and
    ''' queFullPoll (1) as the numeric 1 in RemoveCommandFromQueue.
    ''' </summary>
    Public Const queEmpty As Short = &H0S
    Public Const queFullPoll As Short = &H1S
    Public Const queDisconnect As Short = 2
    Public Const queFillVerometer As Short = 3
    Public Const queStopFillVerometer As Short = 4
    Public Const queResetStrokes As Short = 5
    Public Const queResetOdorant As Short = 6
    Public Const queResetStrAndOdor As Short = 7
    Public Const queStandbyOn As Short = 9
    Public Const queStandbyOff As Short = 10
    Public Const queStopPump As Short = 11
    Public Const queStartPump As Short = 12
    Public Const queWriteParams As Short = 13
    Public Const queDownloadMM As Short = 14
    Public Const queShutDown As Short = 15
    Public Const queWriteDiagCfg As Short = 16
    Public Const queClearMM As Short = 17

    Public Const queMonitor As Short = 18
    Public Const queAlarmCallIn As Short = 19
    Public Const queMonitorAndAlarms As Short = 20

    Public Const queStopMonitoring As Short = 21    'when stopping monitoring lets process as a queue

    Public Const ivlNone As Short = 0
    Public Const ivlHour As Short = 1
    Public Const ivlDay As Short = 2
    Public Const ivlWeek As Short = 3
    Public Const ivlMonth As Short = 4

    Public Const dialValidCharacters As String = "01234567890ABCDJKLPRSTW*#=,!@;&-() "

    ''' <summary>
    ''' CreateMonCfgFile turns these into the first byte of the file: monPoll into 0, monDownload
    ''' into 1 and monAlarm into 3.
    ''' </summary>
    Public Const monPoll As Short = &H1S
    Public Const monDownload As Short = &H2S ' 2 MM download
    Public Const monAlarm As Short = &H3S ' 3 alarm call in 

    Public Const monopOK As Short = &H1S
    Public Const monopError As Short = &H2S
    Public Const monopAbort As Short = &H3S
    Public Const monopMissing As Short = &H4S
    Public Const monopPassword As Short = &H5S

    Private MonPortType As Short

    Private MonCounter As Short
    Public Const MonCountReset As Short = 75
    Private MonAlmCounter As Short 'Holds value from 0 to 60000, once reaches 60,000 seconds, resets
    Public Const MonAlmCountReset As Short = 15 'value that mon alm counter is reset when it is checked

    Public Const monqueopRetry As Short = &H1S
    Public Const monqueopNextSched As Short = &H2S

    Public Const monN300DialOutStringLen As Short = 30
    Public Const monN300DialOutRetryCount As Short = 3

    Private result As Object
    ''' <summary>
    ''' Records the outcome of the last queWriteParams or queDownloadMM command as "Done" or
    ''' "Error".
    ''' </summary>
    Private AssocData As String

    ''' <summary>
    ''' Returns True only when all three config files are present or were created. Otherwise it sets
    ''' CommStat to cstatDisabled and returns False before the queue or the timer is touched.
    ''' </summary>
    Public Function InitializeComm() As Boolean

        Dim i As Short

        Dim ResultVal As Boolean

        ' GetSetting reads the program's stored Serial_latency value, defaulting to 0: zero gives
        ' a 750 ms poll timeout and any other value 7500 ms. With an empty application title,
        ' PollTimeout keeps its current value.
        If My.Application.Info.Title <> "" Then
            If GetSetting(My.Application.Info.Title, "Settings_COM_Port", "Serial_latency", 0) = 0 Then
                PollTimeout = 750
            Else
                PollTimeout = 7500
            End If
        End If

        ' The files are checked in this order, and the first one that can be neither found nor
        ' created stops initialization, leaving the later files unchecked.
        ResultVal = False

        'first we need to see if the config files exist - if not then create with defaults
        If Not CommCfgFilePresent() Then
            If Not CreateDefaultCfgFile() Then
                CommStat = cstatDisabled
                Exit Function
            End If
        End If

        If Not MonCfgFilePresent() Then
            If Not CreateDefaultMonFile() Then
                CommStat = cstatDisabled
                Exit Function
            End If
        End If

        If Not ModemInitFilePresent() Then
            If Not CreateDefaultModemInitFile() Then
                CommStat = cstatDisabled
                Exit Function
            End If
        End If

        ' queEmpty is 0 here, so slots 0 through 4 are reset.
        With CommQueue
            For i = queEmpty To 4
                CommQueue(i) = queEmpty
            Next i
        End With

        CommQueueCtr = 0
        QueueStat = False

        With frmMain.tmrProcessComm
            .Interval = PollTimerInterval
            .Enabled = True
        End With

        'now get logfile entries
        LoadMonitoringLogFile()

        ResultVal = True

        Return ResultVal

    End Function

    ''' <summary>
    ''' True only when Mon.cfg exists and its length passes ValidMonFileSize; On Error Resume Next
    ''' turns any file error into a False result instead of an exception.
    ''' </summary>
    Public Function MonCfgFilePresent() As Boolean
        Dim MonFileName As String
        Dim MonFileLen As Integer

        On Error Resume Next

        Err.Clear()

        MonCfgFilePresent = False

        MonFileName = GetMonCfgFileName()

        ' Called only as a probe: a missing file sets Err.Number, which is checked next, and the
        ' length is read again afterwards.
        FileLen(MonFileName)

        If Err.Number Then
            Err.Clear()
        Else
            MonFileLen = CInt(FileLen(MonFileName))

            If ValidMonFileSize(MonFileLen) Then
                MonCfgFilePresent = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Only existence is checked, so a readable file of any length, zero included, counts as
    ''' present.
    ''' </summary>
    Public Function ModemInitFilePresent() As Boolean
        Dim ModemInitFileName As String

        ModemInitFilePresent = False

        On Error Resume Next

        Err.Clear()

        ModemInitFileName = GetModemInitFilename()

        FileLen(ModemInitFileName)

        If Err.Number Then
            Err.Clear()
        Else
            ModemInitFilePresent = True
        End If

    End Function

    Public Function GetModemInitFilename() As String
        GetModemInitFilename = My.Application.Info.DirectoryPath & "\ModemInit.txt"
    End Function

    ''' <summary>
    ''' Runs the command at the head of the queue and then drops it, except for a disconnect and
    ''' stop monitoring, which clear the queue themselves and return early. Each command has its own
    ''' If on CommQueue(0), so a failed poll that turns the head into queDisconnect is handled in
    ''' this same call.
    ''' </summary>
    Public Sub ProcessQueue()

        ' Guard against nested calls: QueueStat stays True until every path below resets it.
        If QueueStat Then Exit Sub

        QueueStat = True

        ' With nothing queued, the display flags are reset so that a stale IgnoreLastPoll cannot
        ' hide a later poll.
        If CommQueueCtr = queEmpty Then
            IgnoreLastPoll = False
            ForceResize = False
            QueueStat = False
            Exit Sub
        End If

        If CommQueue(0) = queFullPoll Then
            If FullPoll(DeviceID, Nothing) Then
                ' A skipped display sets ForceResize, so the next poll that is displayed also
                ' resizes the main form.
                If Not IgnoreLastPoll Then

                    DisplayRealTimeData()

                    If ForceResize Then
                        frmMain.frmMain_Resize(Nothing, New System.EventArgs)
                        ForceResize = False
                    End If
                Else
                    IgnoreLastPoll = False
                    ForceResize = True
                End If

                ' A success lowers the count by one, not to zero, so repeated failures still build
                ' up: fail, fail, succeed leaves PollFails at 1.
                If PollFails > 0 Then PollFails = PollFails - 1

            Else
                ' Each failure blocks the caller for one second before the limit check.
                PollFails += 1
                System.Threading.Thread.Sleep(1000)

                If PollFails > MaxPollFails Then
                    MsgBox("The remote connection has been lost - The port will now be closed!")
                    CommQueue(0) = queDisconnect
                End If

            End If

        End If

        ' If the close fails, only the disconnect entry is dropped and the Disconnect button is
        ' re-enabled so the user can try again; if it succeeds, the whole queue is cleared, so
        ' commands queued behind the disconnect never run.
        If CommQueue(0) = queDisconnect Then
            If Not ClosePort() Then
                MsgBox("Error closing Port")
                RemoveCommandFromQueue()
                QueueStat = False
                frmMain.cmdDisconnect.Enabled = True
            Else
                ClearQueue()
                CommStat = cstatNone

                InitializeCommScreen()
                frmMain.mnuSetupCommunication.Enabled = True

                frmMain.frmMain_Resize(Nothing, New System.EventArgs)

                QueueStat = False

            End If
            ' Leaves without reaching RemoveCommandFromQueue at the end, because each branch above
            ' has already removed the entry or cleared the queue.
            Exit Sub
        End If

        If CommQueue(0) = queFillVerometer Then
            If Not FillVerometer(DeviceID) Then
                Beep()
            End If
        End If

        If CommQueue(0) = queStopFillVerometer Then
            If Not StopFillVerometer(DeviceID) Then
                Beep()
            End If
        End If

        If CommQueue(0) = queResetStrokes Then

            If Not ResetStrokes(DeviceID) Then
                Beep()
            End If

        End If

        If CommQueue(0) = queResetOdorant Then

            If Not ResetOdorant(DeviceID) Then
                Beep()
            End If

        End If

        ' The odorant reset runs first; strokes are reset only if it succeeded, after the
        ' CommShortWait pause.
        If CommQueue(0) = queResetStrAndOdor Then
            If Not ResetOdorant(DeviceID) Then
                Beep()
            Else
                mSecPause((CommShortWait))
                If Not ResetStrokes(DeviceID) Then
                    Beep()
                End If
            End If
        End If

        If CommQueue(0) = queStandbyOn Then

            If Not StandbyOn(DeviceID) Then
                Beep()
            End If

        End If

        If CommQueue(0) = queStandbyOff Then

            If Not StandbyOff(DeviceID) Then
                Beep()
            End If

        End If

        If CommQueue(0) = queStopPump Then

            If Not StopPump(DeviceID) Then
                Beep()
            End If

        End If

        If CommQueue(0) = queStartPump Then

            If Not StartPump(DeviceID) Then
                Beep()
            End If

        End If

        If CommQueue(0) = queWriteParams Then

            If Not WriteParams(DeviceID) Then
                Beep()
                AssocData = "Error"
            Else
                AssocData = "Done"
            End If

        End If

        ' End stops the whole program right after the close, whatever ClosePort returns.
        If CommQueue(0) = queShutDown Then
            ClosePort()
            End
        End If

        ' Any DownloadMM result other than dlOK, dlAbort and dlMMMissing included, counts as an
        ' error; the progress form is closed in both cases.
        If CommQueue(0) = queDownLoadMM Then
            If DownloadMM(DeviceID, Nothing) <> dlOK Then
                Beep()
                AssocData = "Error"
            Else
                AssocData = "Done"
            End If
            frmDownloadPrg.Close()
            frmDownloadPrg.Hide()
        End If

        If CommQueue(0) = queWriteDiagCfg Then

            If Not WriteDiagCfgInfo(DeviceID) Then
                Beep()
            End If

        End If

        If CommQueue(0) = queClearMM Then
            If Not ClearMM(DeviceID) Then
                Beep()
            End If
        End If

        ' The three monitoring codes each hand off to their own routine; afterwards the entry is
        ' removed like any other command.
        If CommQueue(0) = queMonitor Then
            CallOutMonitor()
        End If

        If CommQueue(0) = queAlarmCallIn Then
            CallInAlarms()
        End If

        If CommQueue(0) = queMonitorAndAlarms Then
            CallOutMonitorAndCallInAlarms()
        End If

        ' Stop monitoring empties the queue, closes the port without checking the result,
        ' re-enables the controls and unchecks toolbar item 11, then returns early because nothing
        ' is left to remove.
        If CommQueue(0) = queStopMonitoring Then
            ClearQueue()
            CommStat = cstatNone
            ClosePort()
            frmMain.cmdConnect.Enabled = True

            QueueStat = False

            ResetMonitorCounter()
            frmMain.mnuSetupCommunication.Enabled = True
            frmMain.tbMain.Enabled = True

            CType(frmMain.tbMain.Items(11), ToolStripButton).Checked = False
            MsgBox("Monitoring disabled.")
            Exit Sub

        End If

        ' Every other command, whether it succeeded or not, is dropped from the head here; a
        ' failure only beeps and is not retried.
        RemoveCommandFromQueue()
        QueueStat = False

    End Sub

    ''' <summary>
    ''' True when any filled slot holds queFullPoll; an empty queue returns False straight away.
    ''' </summary>
    Public Function PollInQueue() As Boolean
        Dim i As Short
        Dim ResultVal As Boolean

        ResultVal = False

        If CommQueueCtr = queEmpty Then
            PollInQueue = ResultVal
            Exit Function
        End If

        With CommQueue
            For i = queEmpty To CommQueueCtr - 1
                If CommQueue(i) = queFullPoll Then ResultVal = True
                ' Setting the loop variable to the last index on a match makes Next end the loop
                ' after this pass.
                If ResultVal Then i = CommQueueCtr - 1
            Next i
        End With

        PollInQueue = ResultVal

    End Function

    Public Function ClearQueue() As Boolean
        Dim i As Short
        Dim ResultVal As Boolean

        ResultVal = False

        With CommQueue
            For i = queEmpty To 4
                CommQueue(i) = queEmpty
            Next i
        End With

        CommQueueCtr = queEmpty

        ClearQueue = ResultVal

    End Function

    ''' <summary>
    ''' True when any filled slot holds a device command or a disconnect; queFullPoll, queShutDown
    ''' and the four monitoring codes do not count.
    ''' </summary>
    Public Function ButtonCommandInQueue() As Boolean
        Dim i As Short
        Dim ResultVal As Boolean

        ResultVal = False

        If CommQueueCtr = queEmpty Then
            ButtonCommandInQueue = ResultVal
            Exit Function
        End If

        With CommQueue
            For i = queEmpty To CommQueueCtr - 1
                If CommQueue(i) = queDisconnect Then ResultVal = True
                If CommQueue(i) = queFillVerometer Then ResultVal = True
                If CommQueue(i) = queStopFillVerometer Then ResultVal = True
                If CommQueue(i) = queResetStrokes Then ResultVal = True
                If CommQueue(i) = queResetOdorant Then ResultVal = True
                If CommQueue(i) = queResetStrAndOdor Then ResultVal = True
                If CommQueue(i) = queStandbyOn Then ResultVal = True
                If CommQueue(i) = queStandbyOff Then ResultVal = True
                If CommQueue(i) = queStopPump Then ResultVal = True
                If CommQueue(i) = queStartPump Then ResultVal = True
                If CommQueue(i) = queWriteParams Then ResultVal = True
                If CommQueue(i) = queDownLoadMM Then ResultVal = True
                If CommQueue(i) = queWriteDiagCfg Then ResultVal = True
                If CommQueue(i) = queClearMM Then ResultVal = True
                If ResultVal Then i = CommQueueCtr - 1
            Next i
        End With

        ButtonCommandInQueue = ResultVal

    End Function

    ''' <summary>
    ''' Appends at index CommQueueCtr and bumps the count; callers must keep the count within the
    ''' six slots of CommQueue.
    ''' </summary>
    Public Sub AddCommandToQueue(ByRef Command_Renamed As Short)
        CommQueue(CommQueueCtr) = Command_Renamed
        CommQueueCtr = CommQueueCtr + 1
    End Sub

    ''' <summary>
    ''' Drops the head by shifting slots 1 to CommQueueCtr - 1 down by one and blanking the old last
    ''' slot; for example, a count of 3 holding A, B, C becomes B, C, empty with a count of 2. An
    ''' empty queue is left as it is.
    ''' </summary>
    Private Sub RemoveCommandFromQueue()
        Dim i As Short

        If CommQueueCtr <> queEmpty Then
            If CommQueueCtr > queFullPoll Then
                With CommQueue
                    For i = queFullPoll To CommQueueCtr - 1
                        CommQueue(i - 1) = CommQueue(i)
                    Next i
                End With
            End If
            CommQueue(CommQueueCtr - 1) = queEmpty
            CommQueueCtr = CommQueueCtr - 1
        End If

    End Sub

    Public Function GetQueueSize() As Short
        GetQueueSize = CommQueueCtr
    End Function

    Public Function GetQueueBusy() As Boolean
        GetQueueBusy = QueueStat
    End Function

    Public Function ValidMonFileSize(ByRef L As Integer) As Boolean   'L in the file length in bytes
        Dim ResultVal As Boolean

        ResultVal = False

        'valid sizes means 2 bytes at the beginning + (multiples) of 10 bytes for each entry
        If L = 2 Then ResultVal = True
        ' For example, lengths 2, 12 and 42 pass, while 15 fails because 13 Mod 10 is 3.
        If ((L - 2) Mod 10) = 0 Then ResultVal = True

        Return ResultVal

    End Function

    ''' <summary>
    ''' Replaces Mon.cfg with a file that holds only a header and no entries, and returns True only
    ''' when opening, writing and closing all succeeded.
    ''' </summary>
    Public Function CreateDefaultMonFile() As Boolean
        Dim MonFileName As String
        Dim MonCfgFileNum As Short

        Dim ErrorNumber As Integer
        Dim ErrorString As String

        Dim Hdr As String

        On Error Resume Next

        Err.Clear()

        'assume bad result
        CreateDefaultMonFile = False

        'create file and write header
        MonFileName = GetMonCfgFileName()
        MonCfgFileNum = FreeFile()

        If Err.Number Then
            ErrorNumber = Err.Number
            ErrorString = Err.Description
            Err.Clear()
            ShowErrorMessage(ErrorNumber, ErrorString)
            Exit Function
        End If

        ' Kill raises an error when no file exists yet; the Err.Clear that follows discards that
        ' error, so creating the first file is not treated as a failure.
        Kill(MonFileName)

        Err.Clear()

        FileOpen(MonCfgFileNum, MonFileName, OpenMode.Output)

        If Err.Number Then
            ProcessError(MonCfgFileNum)
            Exit Function
        End If

        'Write a header to the file
        Hdr = Chr(&HFFS) & Chr(&HFFS)
        ' Two Chr(&HFF) characters form the header; after it the file holds no schedule entries.
        Print(MonCfgFileNum, Hdr)

        If Err.Number Then
            ProcessError(MonCfgFileNum)
            Exit Function
        End If

        'Close File
        FileClose(MonCfgFileNum)
        If Err.Number Then ProcessError(MonCfgFileNum) : Exit Function

        CreateDefaultMonFile = True

    End Function

    ''' <summary>
    ''' Replaces ModemInit.txt with two lines, DefaultInitHeader and then DefaultInitString, and
    ''' returns True only when every file step succeeded.
    ''' </summary>
    Public Function CreateDefaultModemInitFile() As Boolean
        Dim InitFileName As String
        Dim MonCfgFileNum As Short

        Dim ErrorNumber As Integer
        Dim ErrorString As String

        Dim Hdr As String

        On Error Resume Next

        Err.Clear()

        'assume bad result
        CreateDefaultModemInitFile = False

        'create file and write default info
        InitFileName = GetModemInitFilename()
        MonCfgFileNum = FreeFile()

        If Err.Number Then
            ErrorNumber = Err.Number
            ErrorString = Err.Description
            Err.Clear()
            ShowErrorMessage(ErrorNumber, ErrorString)
            Exit Function
        End If

        ' As for Mon.cfg, the error from deleting a file that does not exist is cleared straight
        ' away.
        Kill(InitFileName)

        Err.Clear()

        FileOpen(MonCfgFileNum, InitFileName, OpenMode.Output)

        If Err.Number Then
            ProcessError(MonCfgFileNum)
            Exit Function
        End If

        'Write a header & default text to the file
        Hdr = DefaultInitHeader
        ' PrintLine adds a line break after each text, so the header and the init string end up on
        ' separate lines.
        PrintLine(MonCfgFileNum, Hdr)

        If Err.Number Then
            ProcessError(MonCfgFileNum)
            Exit Function
        End If

        Hdr = DefaultInitString
        PrintLine(MonCfgFileNum, Hdr)

        If Err.Number Then
            ProcessError(MonCfgFileNum)
            Exit Function
        End If

        'Close File
        FileClose(MonCfgFileNum)
        If Err.Number Then ProcessError(MonCfgFileNum) : Exit Function

        CreateDefaultModemInitFile = True

    End Function

    ''' <summary>
    ''' Returns False without touching any file when FileType is not one of the three mon codes or
    ''' when ConnectionCount is zero. Passing a ConnectionIdx limits the schedule to that one
    ''' connection; omitting it scans every connection.
    ''' </summary>
    Public Function CreateMonCfgFile(ByRef FileType As Short, Optional ByRef ConnectionIdx As Object = Nothing) As Boolean   'FileType variable set by monitoring type function; ConnectionIdx set by the calling function for a specific connection call out below
        Dim TempFileName As String
        Dim MonCfgFileNum As Short

        Dim u As Short
        Dim v As Short
        Dim W As Short
        Dim x As Short
        Dim y As Short

        Dim ErrorNumber As Integer
        Dim ErrorString As String

        Dim SwapConnIDX As Short
        Dim SwapUnitIDX As Short
        Dim SwapText As String
        Dim SwapFileType As Short

        ' Parallel arrays with one slot per scheduled event: the connection index, unit index,
        ' time text and event type of an event all share the index W.
        Dim MonCfgIDX(800) As Short
        Dim MonUnitIDX(800) As Short
        Dim MonUnitData(800) As String
        Dim MonFileType(800) As Short

        Dim MonTimeFixed As Double
        Dim NextMonTimeFixed As Double
        Dim ScheduleUnit As Short

        Dim ConnectionSerialSetup As Byte
        Dim UnitTime As String

        Dim ConnectionCtr As Short
        Dim ConnCount As Short
        Dim ConnectionSetup As Byte

        On Error Resume Next

        Err.Clear()

        'assume bad Result
        CreateMonCfgFile = False

        If (FileType <> monPoll) And (FileType <> monDownload) And (FileType <> monAlarm) Then
            Exit Function
        End If

        'we have a valid file type so count how many connections are valid
        ConnCount = ConnectionCount()

        If ConnCount > 0 Then

            'create temp file
            TempFileName = GetMonCfgTempFileName()
            MonCfgFileNum = FreeFile()

            If Err.Number Then
                ErrorNumber = Err.Number
                ErrorString = Err.Description
                Err.Clear()
                ShowErrorMessage(ErrorNumber, ErrorString)
                Exit Function
            End If

            Kill(TempFileName)

            Err.Clear()

            'clear out temp arrays
            For v = 0 To 799
                ' -1 and "" mark slots as unused; only the first W slots are filled below.
                MonCfgIDX(v) = -1
                MonUnitIDX(v) = -1
                MonUnitData(v) = ""
                MonFileType(v) = -1
            Next v

            W = 0

            FileOpen(MonCfgFileNum, TempFileName, OpenMode.Output)

            If Err.Number Then
                ProcessError(MonCfgFileNum)
                Exit Function
            End If

            'write a file type to the file
            If FileType = monPoll Then
                ' x keeps this code, and in the all-connections branch only connections whose
                ' GetConnectionSerialSetup equals it are scanned.
                ConnectionSerialSetup = 0
            Else
                If FileType = monDownload Then
                    ConnectionSerialSetup = 1
                Else
                    ConnectionSerialSetup = 3
                End If
            End If

            x = ConnectionSerialSetup
            Print(MonCfgFileNum, Chr(ConnectionSerialSetup))

            If Err.Number Then
                ProcessError(MonCfgFileNum)
                Exit Function
            End If

            'need to write the connection idx
            If IsNothing(ConnectionIdx) Then
                ConnectionSetup = 255
            Else
                ConnectionSetup = CType(ConnectionIdx, Byte)
            End If

            ' 255 stands for "all connections"; otherwise the given connection index is written as
            ' a single character.
            Print(MonCfgFileNum, Chr(ConnectionSetup))

            If Err.Number Then
                ProcessError(MonCfgFileNum)
                Exit Function
            End If

            W = 0

            ' Units are visited in order, and each can add two entries, its poll time and then its
            ' download time.
            If IsNothing(ConnectionIdx) Then
                For v = 1 To ConnCount

                    If GetConnectionSerialSetup(v) = x Then
                        y = GetUnitCount(v)
                        If y > 0 Then
                            For u = 1 To y
                                UnitTime = GetUnitPollTime(v, u)
                                ' An entry is added only when the third character of the time text
                                ' has a nonzero character code.
                                If Asc(Mid(UnitTime, 3, 1)) Then
                                    MonCfgIDX(W) = v
                                    MonUnitIDX(W) = u
                                    MonUnitData(W) = UnitTime
                                    MonFileType(W) = monPoll
                                    W = W + 1
                                End If

                                UnitTime = GetUnitDownloadTime(v, u)
                                If Asc(Mid(UnitTime, 3, 1)) Then
                                    MonCfgIDX(W) = v
                                    MonUnitIDX(W) = u
                                    MonUnitData(W) = UnitTime
                                    MonFileType(W) = monDownload
                                    W = W + 1
                                End If
                            Next u
                        End If
                    End If

                Next v
            End If

            ' The serial setup is not compared here, so the given connection's units are taken
            ' whatever the file type.
            If Not IsNothing(ConnectionIdx) Then

                ConnectionCtr = CType(ConnectionIdx, Short)
                y = GetUnitCount(ConnectionCtr)

                If y > 0 Then
                    For u = 1 To y

                        UnitTime = GetUnitPollTime(ConnectionCtr, u)
                        If Asc(Mid(UnitTime, 3, 1)) Then
                            MonCfgIDX(W) = ConnectionCtr
                            MonUnitIDX(W) = u
                            MonUnitData(W) = UnitTime
                            MonFileType(W) = monPoll
                            W = W + 1
                        End If

                        UnitTime = GetUnitDownloadTime(ConnectionCtr, u)
                        If Asc(Mid(UnitTime, 3, 1)) Then
                            MonCfgIDX(W) = ConnectionCtr
                            MonUnitIDX(W) = u
                            MonUnitData(W) = UnitTime
                            MonFileType(W) = monDownload
                            W = W + 1
                        End If
                    Next u
                End If

            End If

            ' Bubble sort by time: each outer pass moves the earliest remaining entry down to
            ' index ConnectionCtr, swapping all four arrays together so they stay aligned. For
            ' example, 10:00, 08:00, 09:00 becomes 08:00, 10:00, 09:00 after the first pass and is
            ' fully sorted after the second. Only a strictly earlier time causes a swap, so equal
            ' times keep the order in which they were gathered.
            If W > 1 Then
                For ConnectionCtr = 0 To W - 2
                    For ScheduleUnit = W - 1 To (ConnectionCtr + 1) Step -1
                        ' Each entry's time and date are joined with ":00" seconds, passed through
                        ' bralalixFormat with the HH:mm:ss MM/dd/yyyy pattern and CDate_US, and
                        ' compared as OLE Automation date numbers.
                        MonTimeFixed = CDate_US(bralalixFormat(ExtractMonTime(MonUnitData(ScheduleUnit - 1)) & ":00 " & ExtractMonDate(MonUnitData(ScheduleUnit - 1)), "HH:mm:ss MM/dd/yyyy")).ToOADate
                        NextMonTimeFixed = CDate_US(bralalixFormat(ExtractMonTime(MonUnitData(ScheduleUnit)) & ":00 " & ExtractMonDate(MonUnitData(ScheduleUnit)), "HH:mm:ss MM/dd/yyyy")).ToOADate

                        If NextMonTimeFixed < MonTimeFixed Then
                            SwapConnIDX = MonCfgIDX(ScheduleUnit - 1)
                            SwapUnitIDX = MonUnitIDX(ScheduleUnit - 1)
                            SwapText = MonUnitData(ScheduleUnit - 1)
                            SwapFileType = MonFileType(ScheduleUnit - 1)
                            'do the swap
                            MonCfgIDX(ScheduleUnit - 1) = MonCfgIDX(ScheduleUnit)
                            MonUnitIDX(ScheduleUnit - 1) = MonUnitIDX(ScheduleUnit)
                            MonUnitData(ScheduleUnit - 1) = MonUnitData(ScheduleUnit)
                            MonFileType(ScheduleUnit - 1) = MonFileType(ScheduleUnit)
                            MonCfgIDX(ScheduleUnit) = SwapConnIDX
                            MonUnitIDX(ScheduleUnit) = SwapUnitIDX
                            MonUnitData(ScheduleUnit) = SwapText
                            MonFileType(ScheduleUnit) = SwapFileType
                        End If

                    Next ScheduleUnit
                Next ConnectionCtr
            End If

            If W > 0 Then

                For ConnectionCtr = 0 To W - 1
                    ' Each record holds the connection index and unit index as single characters,
                    ' the unit time text, the type code as a character, and a closing zero
                    ' character.
                    Print(MonCfgFileNum, Chr(MonCfgIDX(ConnectionCtr)))
                    Print(MonCfgFileNum, Chr(MonUnitIDX(ConnectionCtr)))
                    Print(MonCfgFileNum, MonUnitData(ConnectionCtr))
                    Print(MonCfgFileNum, Chr(MonFileType(ConnectionCtr)))
                    Print(MonCfgFileNum, Chr(0S))
                Next ConnectionCtr

            End If

            'close file
            FileClose(MonCfgFileNum)
            If Err.Number Then ProcessError(MonCfgFileNum) : Exit Function

            ' The error from deleting a Mon.cfg that does not exist is cleared before the copy; if
            ' the copy fails, the error is shown, False is returned and Mon.tmp stays on disk.
            Kill(GetMonCfgFileName())

            Err.Clear()

            FileCopy(GetMonCfgTempFileName(), GetMonCfgFileName())

            If Err.Number Then
                ErrorNumber = Err.Number
                ErrorString = Err.Description
                Err.Clear()
                FileClose(MonCfgFileNum)
                Err.Clear()
                ShowErrorMessage(ErrorNumber, ErrorString)
                Exit Function
            End If

            Kill(GetMonCfgTempFileName())

            Err.Clear()

            CreateMonCfgFile = True

        End If

    End Function

    ''' <summary>
    ''' Returns -1 when Mon.cfg cannot be measured.
    ''' </summary>
    Public Function MonFileEntryCount() As Short
        Dim FL As Integer

        On Error Resume Next

        Err.Clear()

        MonFileEntryCount = -1

        FL = CInt(FileLen(GetMonCfgFileName()))
        If Err.Number Then
            Err.Clear()
        Else
            ' Integer division after removing the 2 header bytes: 32 bytes gives 3 entries, and a
            ' header-only file of 2 bytes gives 0.
            MonFileEntryCount = CShort((FL - 2) \ 10)
        End If

    End Function

End Module
