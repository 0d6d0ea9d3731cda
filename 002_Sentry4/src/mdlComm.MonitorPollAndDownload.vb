Option Strict Off
Option Explicit On

Partial Module mdlComm

    ''' <summary>
    ''' Reads one unit's status into a fixed 191-character record; MonitorDownload does the same
    ''' after running DownloadMM, and the remaining routines handle input-buffer flags and alarm
    ''' checks for the monitor port. Both readers follow one order: resolve the unit ID, test bit
    ''' value 4 of a one-byte status read, compare the unit's six-byte code with the system
    ''' password, then append fixed-size RAM blocks, the clock, and either the module blocks or
    ''' filler. Each read is retried until it returns exactly the requested length. A read that
    ''' still fails leaves the result as "". The alarm routines share ibufFlagStat, which they clear
    ''' under IBufFlagsLock, and MonAlmCounter, which spaces serial alarm polls fifteen calls apart.
    ''' </summary>
    Public Function MonitorPoll(ByRef CIx As Short, ByRef UIx As Short) As String

        ' With errors suppressed, failure shows only through the return value. It starts as "" and
        ' is set in just three places: Chr(4), Chr(5) or the full record.
        On Error Resume Next
        Err.Clear()
        Dim buf As String, retbuf As String
        Dim ucode, retry As Short

        MonitorPoll = ""

        'get unit id
        ucode = GetUnitID(CIx, UIx)
        ' A negative ID means the unit could not be resolved, so no read is attempted.
        If ucode < 0 Then Exit Function
        ''see if the module is there...
        retry = 0
        Do
            ' The back-off grows by 100 ms per failed try, so up to 15 tries wait 100, 200, up to
            ' 1400 ms, about 10.5 s in all. mSecPause pumps window events while it waits, so other
            ' handlers can run in the middle of a poll.
            If retry > 0 Then mSecPause(100 * retry)
getRS232Stat:
            buf = ReadRAM(ibufErrDCB, ucode, 1)
            retry += 1
        Loop While Len(buf) <> 1 And retry < 15
        ' The loop ends either with the right length or on the last try. Only a last try that is
        ' still short aborts the function.
        If retry >= 15 And Len(buf) <> 1 Then Exit Function
        ' A clear bit value 4 returns Chr(4), which lets the caller tell this case apart from a
        ' failed read, which returns "".
        If (Asc(buf) And 4) = 0 Then
            MonitorPoll = Chr(4)
            Exit Function
        End If
        '''and get authorization code
        '
        retry = 0
        Do
            If retry > 0 Then mSecPause(100 * retry)
getpass:
            buf = ReadMM(ibufErrRxParity, ucode, 6)
            retry += 1
        Loop While Len(buf) <> 6 And retry < 5
        If retry >= 5 And Len(buf) <> 6 Then Exit Function

        ''check password
        If Trim(buf) <> "" And _
           Trim(buf) <> Trim(GetSysPassword()) Then
            ' A blank six-byte code on the unit skips the comparison. Otherwise any mismatch with
            ' the trimmed system password returns Chr(5) before any data is read.
            MonitorPoll = Chr(5)
            Exit Function
        End If

        ''and get data
        retbuf = ""
        retry = 0
        Do
            If retry > 0 Then mSecPause(100 * retry)

            buf = ReadRAM(ibufErrDCB, ucode, 6)
            retry += 1
        Loop While Len(buf) <> 6 And retry < 15
        If retry >= 15 And Len(buf) <> 6 Then Exit Function
        retbuf = buf
        mSecPause(50)
        retry = 0
        Do
            ' From here the reads retry at once without back-off. The fixed 50 ms pause separates
            ' one block from the next.
            buf = ReadRAM(&H162, ucode, 14)
            retry += 1
        Loop While Len(buf) <> 14 And retry < 5
        If retry >= 5 And Len(buf) <> 14 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H170, ucode, 16)
            retry += 1
        Loop While Len(buf) <> 16 And retry < 5
        If retry >= 5 And Len(buf) <> 16 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H180, ucode, 16)
            retry += 1
        Loop While Len(buf) <> 16 And retry < 5
        If retry >= 5 And Len(buf) <> 16 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H190, ucode, 8)
            retry += 1
        Loop While Len(buf) <> 8 And retry < 5
        If retry >= 5 And Len(buf) <> 8 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            ' Among the fixed-size blocks after the first, this is the only read that backs off
            ' between tries.
            If retry > 0 Then mSecPause(100 * retry)
            buf = ReadRAM(&H250, ucode, 8)
            retry += 1
        Loop While Len(buf) <> 8 And retry < 5
        If retry >= 5 And Len(buf) <> 8 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H1B0, ucode, 4)
            'modem version string (4)
            retry += 1
        Loop While Len(buf) <> 4 And retry < 5
        If retry >= 5 And Len(buf) <> 4 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H1BC, ucode, 4)
            retry += 1
        Loop While Len(buf) <> 4 And retry < 5
        If retry >= 5 And Len(buf) <> 4 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H280, ucode, 16)
            retry += 1
        Loop While Len(buf) <> 16 And retry < 5
        If retry >= 5 And Len(buf) <> 16 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H290, ucode, 2)
            retry += 1
        Loop While Len(buf) <> 2 And retry < 5
        If retry >= 5 And Len(buf) <> 2 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H62, ucode, 1)
            retry += 1
        Loop While Len(buf) <> 1 And retry < 5
        If retry >= 5 And Len(buf) <> 1 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0

        Do
            buf = ReadRTC(ucode)
            retry += 1
        Loop While Len(buf) <> 7 And retry < 5
        If retry >= 5 And Len(buf) <> 7 Then Exit Function
        ' After the clock read, retbuf holds 6+14+16+16+8+8+4+4+16+2+1+7 = 102 characters.
        retbuf += buf
        ''and the module
        If (ExtractBkgrndStat(retbuf) And 4) = 0 Then
            ' ExtractBkgrndStat is given the 102 characters gathered so far. When its bit value 4
            ' is clear, 64 null characters and a 25-character text are appended in place of the
            ' module reads, giving 102 + 64 + 25 = 191.
            For retry = 1 To 64
                retbuf += Chr(0)
            Next retry
            retbuf += "Module Missing           "
        Else
            ''see if the module is there...
            retry = 0
            Do  ''get errors
                ' Five reads of ibufErrRxParity characters each, plus the nine-character read at
                ' the end, must add 89 characters for the record to reach 191.
                buf = ReadMM(ibufErrDCB, ucode, ibufErrRxParity)
                retry += 1
            Loop While Len(buf) <> ibufErrRxParity And retry < 5
            If retry >= 5 And Len(buf) <> ibufErrRxParity Then Exit Function
            retbuf += buf
            mSecPause(CommShortWait)
            retry = 0  ''and get trouble
            Do
                buf = ReadMM(80, ucode, ibufErrRxParity)
                retry += 1
            Loop While Len(buf) <> ibufErrRxParity And retry < 5
            If retry >= 5 And Len(buf) <> ibufErrRxParity Then Exit Function
            retbuf += buf
            mSecPause(CommShortWait)
            retry = 0

            Do  ''... and pres setting
                buf = ReadMM(96, ucode, ibufErrRxParity)
                retry += 1
            Loop While Len(buf) <> ibufErrRxParity And retry < 5
            If retry >= 5 And Len(buf) <> ibufErrRxParity Then Exit Function
            retbuf += buf
            mSecPause(CommShortWait)
            retry = 0

            Do  ''...and cal...
                buf = ReadMM(112, ucode, ibufErrRxParity)
                retry += 1
            Loop While Len(buf) <> ibufErrRxParity And retry < 5
            If retry >= 5 And Len(buf) <> ibufErrRxParity Then Exit Function
            retbuf += buf
            mSecPause(CommShortWait)
            retry = 0

            Do  ''and active alarms
                buf = ReadMM(ibufErrTxFull, ucode, ibufErrRxParity)
                retry += 1
            Loop While Len(buf) <> ibufErrRxParity And retry < 5
            If retry >= 5 And Len(buf) <> ibufErrRxParity Then Exit Function
            retbuf += buf
            mSecPause(CommShortWait)
            retry = 0

            Do  ''and knock status
                buf = ReadMM(48, ucode, 9)
                retry += 1
            Loop While Len(buf) <> 9 And retry < 5
            If retry >= 5 And Len(buf) <> 9 Then Exit Function
            retbuf += buf

        End If  ''end of MM there...

        ' Any total other than 191 leaves the result as "", so a short or long record is never
        ' passed on.
        If Len(retbuf) = 191 Then MonitorPoll = retbuf 'no cksum

    End Function

    ''' <summary>
    ''' Runs the same sequence as MonitorPoll, but calls DownloadMM between the password check and
    ''' the data reads. It reports failures as words: "MISSING", "PASSWORD", "ABORT", or "" for a
    ''' failed read or any other download result.
    ''' </summary>
    Public Function MonitorDownload(ByRef CIx As Short, ByRef UIx As Short) As String

        On Error Resume Next
        Err.Clear()
        Dim buf, retbuf As String
        Dim ucode, retry As Short

        MonitorDownload = ""

        'get unit id
        ucode = GetUnitID(CIx, UIx)
        If ucode < 0 Then Exit Function
        ''see if the module is there...
        retry = 0
        Do
            If retry > 0 Then mSecPause(100 * retry)
getRS232Stat:
            buf = ReadRAM(ibufErrDCB, ucode, 1)
            retry += 1
        Loop While Len(buf) <> 1 And retry < 15
        If retry >= 15 And Len(buf) <> 1 Then Exit Function
        If (Asc(buf) And 4) = 0 Then
            MonitorDownload = "MISSING"
            Exit Function
        End If
        '''and get authorization code
        retry = 0
        Do
            If retry > 0 Then mSecPause(100 * retry)
getpass:
            buf = ReadMM(ibufErrRxParity, ucode, 6)
            retry += 1
        Loop While Len(buf) <> 6 And retry < 5
        If retry >= 5 And Len(buf) <> 6 Then Exit Function


        ''check password
        If Trim(buf) <> "" And _
           Trim(buf) <> Trim(GetSysPassword()) Then
            MonitorDownload = "PASSWORD"
            Exit Function
        End If


        Dim res As Short
        Dim forceMon As Object = True
        res = DownloadMM(ucode, forceMon)
        ' A result of 1 goes on to the reads, 3 returns "ABORT", and any other value returns "".
        If res <> 1 Then
            If res = 3 Then
                MonitorDownload = "ABORT"
            End If
            Exit Function
        End If

        ''and get data
        retbuf = ""
        retry = 0
        Do
            If retry > 0 Then mSecPause(100 * retry)

            buf = ReadRAM(ibufErrDCB, ucode, 6)
            retry += 1
        Loop While Len(buf) <> 6 And retry < 5
        ' This first data read gives up after 5 tries, where MonitorPoll allows 15.
        If retry >= 5 And Len(buf) <> 6 Then Exit Function
        retbuf = buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H162, ucode, 14)
            retry += 1
        Loop While Len(buf) <> 14 And retry < 5
        If retry >= 5 And Len(buf) <> 14 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H170, ucode, 16)
            retry += 1
        Loop While Len(buf) <> 16 And retry < 5
        If retry >= 5 And Len(buf) <> 16 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H180, ucode, 16)
            retry += 1
        Loop While Len(buf) <> 16 And retry < 5
        If retry >= 5 And Len(buf) <> 16 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H190, ucode, 8)
            retry += 1
        Loop While Len(buf) <> 8 And retry < 5
        If retry >= 5 And Len(buf) <> 8 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            ' Unlike the matching read in MonitorPoll, this one retries without back-off.
            buf = ReadRAM(&H250, ucode, 8)
            retry += 1
        Loop While Len(buf) <> 8 And retry < 5
        If retry >= 5 And Len(buf) <> 8 Then Exit Function
        retbuf += buf

        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H1B0, ucode, 4)
            'modem version string (4)
            retry += 1
        Loop While Len(buf) <> 4 And retry < 5
        If retry >= 5 And Len(buf) <> 4 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H1BC, ucode, 4)
            retry += 1
        Loop While Len(buf) <> 4 And retry < 5
        If retry >= 5 And Len(buf) <> 4 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H280, ucode, 16)
            retry += 1
        Loop While Len(buf) <> 16 And retry < 5
        If retry >= 5 And Len(buf) <> 16 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H290, ucode, 2)
            retry += 1
        Loop While Len(buf) <> 2 And retry < 5
        If retry >= 5 And Len(buf) <> 2 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0
        Do
            buf = ReadRAM(&H62, ucode, 1)
            retry += 1
        Loop While Len(buf) <> 1 And retry < 5
        If retry >= 5 And Len(buf) <> 1 Then Exit Function
        retbuf += buf
        mSecPause(50)
        retry = 0

        Do
            buf = ReadRTC(ucode)
            retry += 1
        Loop While Len(buf) <> 7 And retry < 5
        If retry >= 5 And Len(buf) <> 7 Then Exit Function
        retbuf += buf
        ''and the module
        If (ExtractBkgrndStat(retbuf) And 4) = 0 Then
            For retry = 1 To 64
                retbuf += Chr(0)
            Next retry
            retbuf += "Module Missing           "
        Else
            ''see if the module is there...
            mSecPause(CommShortWait)
            retry = 0
            Do  ''get errors
                buf = ReadMM(ibufErrDCB, ucode, ibufErrRxParity)
                retry += 1
            Loop While Len(buf) <> ibufErrRxParity And retry < 5
            If retry >= 5 And Len(buf) <> ibufErrRxParity Then Exit Function
            retbuf += buf
            mSecPause(CommShortWait)
            retry = 0
            Do  ''and get trouble
                buf = ReadMM(80, ucode, ibufErrRxParity)
                retry += 1
            Loop While Len(buf) <> ibufErrRxParity And retry < 5
            If retry >= 5 And Len(buf) <> ibufErrRxParity Then Exit Function
            retbuf += buf
            mSecPause(CommShortWait)
            retry = 0
            Do  ''... and pres setting
                buf = ReadMM(96, ucode, ibufErrRxParity)
                retry += 1
            Loop While Len(buf) <> ibufErrRxParity And retry < 5
            If retry >= 5 And Len(buf) <> ibufErrRxParity Then Exit Function
            retbuf += buf
            mSecPause(CommShortWait)
            retry = 0
            Do  ''...and cal...
                buf = ReadMM(112, ucode, ibufErrRxParity)
                retry += 1
            Loop While Len(buf) <> ibufErrRxParity And retry < 5
            If retry >= 5 And Len(buf) <> ibufErrRxParity Then Exit Function
            retbuf += buf
            mSecPause(CommShortWait)
            retry = 0
            Do  ''and active alarms
                buf = ReadMM(ibufErrTxFull, ucode, ibufErrRxParity)
                retry += 1
            Loop While Len(buf) <> ibufErrRxParity And retry < 5
            If retry >= 5 And Len(buf) <> ibufErrRxParity Then Exit Function
            retbuf += buf
            ' This gap is 50 ms, where MonitorPoll waits CommShortWait.
            mSecPause(50)
            retry = 0
            Do  ''and knock status
                buf = ReadMM(48, ucode, 9)
                retry += 1
            Loop While Len(buf) <> 9 And retry < 5
            If retry >= 5 And Len(buf) <> 9 Then Exit Function
            retbuf += buf

        End If  ''end of MM there...

        ' The same 191-character rule as MonitorPoll decides between the record and "".
        If Len(retbuf) = 191 Then MonitorDownload = retbuf 'no cksum

    End Function
    Public Function GetIBufFlags() As Integer

        GetIBufFlags = ibufFlagStat

    End Function

    ''' <summary>
    ''' Replaces every flag bit at once, including the two low bits that the alarm routines test and
    ''' clear.
    ''' </summary>
    Public Sub SetIBufFlags(ByRef X As Integer)

        ibufFlagStat = X

    End Sub
    Public Function RingInBuffer() As Boolean

        'just detect the keyword "ring" in the input buffer.

        RingInBuffer = False
        ' LCase makes the match case-insensitive, and InStr finds "ring" anywhere in the text,
        ' even inside a longer word such as "string".
        If InStr(LCase(ibufInputData), "ring") > 0 Then RingInBuffer = True

    End Function
    ''' <summary>
    ''' Runs one monitor cycle. Port type 1 handles flagged incoming alarms, type 0 counts down to a
    ''' serial alarm poll, and type 3 shows an error box. CallOutMonitor is then called whatever the
    ''' type.
    ''' </summary>
    Private Sub CallOutMonitorAndCallInAlarms()

        If MonPortType = 1 Then
            ' Either of the two low flag bits starts alarm handling. With Option Strict Off, the
            ' nonzero Integer counts as True.
            If (ibufFlagStat And 3) Then
                SyncLock IBufFlagsLock
                    ' And 252 clears bit values 1 and 2, keeps 4 through 128, and drops any bits
                    ' above 128. It runs under IBufFlagsLock, the same lock CallInAlarms takes.
                    ibufFlagStat = ibufFlagStat And 252
                End SyncLock
                ProcessIncomingAlarm()
                MonCounter = 75 ''always a call out...
            End If
        End If
        ''
        If MonPortType = 0 Then ''i/o
            MonAlmCounter -= 1
            ' The counter restarts at 15 when it runs out or holds a value above 15, so one serial
            ' poll happens every 15th call. Starting at 15, calls 1 to 14 leave 14 down to 1, and
            ' call 15 reaches 0 and polls.
            If MonAlmCounter <= 0 Or MonAlmCounter > 15 Then
                MonAlmCounter = 15
                Dim i As Short = GetMonSerConnectionIdx()

                SerialAlarmPoll(i)
            End If
        End If
        ''
        If MonPortType = 3 Then
            ' MsgBox is modal, so the cycle waits here until the box is closed. The box appears
            ' again on each call while the type stays 3.
            MsgBox("TCP/IP Port Error")
        End If
        ''call out
        CallOutMonitor()

    End Sub
    ''' <summary>
    ''' Handles alarms without the call-out step. Port type 1 handles flagged incoming alarms. Every
    ''' other type, 3 included after its error box, goes through the 15-call serial poll countdown.
    ''' </summary>
    Private Sub CallInAlarms()

        If MonPortType = 1 Then ''call in for alarms
            'call in alarms
            If (ibufFlagStat And 3) Then
                SyncLock IBufFlagsLock
                    ibufFlagStat = ibufFlagStat And 252
                End SyncLock
                ProcessIncomingAlarm()
            End If
        Else  ''serial connection
            If MonPortType = 3 Then
                MsgBox("TCP/IP Port Error")
            End If
            MonAlmCounter -= 1
            If MonAlmCounter <= 0 Or MonAlmCounter > 15 Then
                MonAlmCounter = 15
                Dim i As Short = GetMonSerConnectionIdx()
                SerialAlarmPoll(i)
            End If
        End If

    End Sub
End Module
