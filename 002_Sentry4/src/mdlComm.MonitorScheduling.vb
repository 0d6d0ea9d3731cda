' Runs the monitor schedule, a list of 10-byte entries: connection index, unit index, a six-byte
' next-run time, an operation code and a retry count. Entries come from GetMonEntryData, and
' MonTaskReady and ModemMonTaskReady compare them with the clock. RescheduleMonTask rewrites the
' list after a retry or a completed run. Times travel as six raw bytes (hour, minute, month, day,
' two year halves). ExtractMonTime and ExtractMonDate decode them, and CalcNextSchedTime and
' CalcNextRetryTime encode them. A full reschedule also writes the new time into the connection
' config through UpdateCommCfgTimes.
Imports MM_N400.DateFix

Partial Module mdlComm

    ''' <summary>
    ''' Returns True only when the unit enters soft standby and answers the clear command with a
    ''' 5-byte reply whose last byte equals the BCCcomp checksum of the first four.
    ''' </summary>
    Public Function ClearMM(ByRef ID As Short) As Boolean

        ClearMM = False

        Dim CMD As String
        Dim RC As String
        Dim timeout As Short
        Dim i As Short
        Dim tmp As String
        Dim SSflag As Boolean

        SSflag = False
        i = 0
        ' Polls SoftStandbyOn up to four times, with 500 ms pauses between failures; if it never
        ' reports True, nothing is sent and the result stays False.
        Do
            If SoftStandbyOn(ID) = True Then SSflag = True
            If SSflag = False Then mSecPause(500)
            i = i + 1
        Loop While i < 4 And SSflag = False
        If SSflag = False Then Exit Function

        ' The frame is byte 200, the unit ID, a zero byte, a length byte of 8, eight zero bytes,
        ' then a checksum over everything before it, 13 bytes in all.
        CMD = Chr(200) & Chr(ID) & vbNullChar & Chr(8)
        For i = 1 To 8
            CMD = CMD & vbNullChar
        Next
        CMD = CMD & Chr(BCCcomp(CMD))

        timeout = 0
        tmp = Chr(31) & Chr(225)
        ' Sends up to three times, treating an empty reply or Chr(31)&Chr(225) as no answer; And
        ' binds tighter than Or, so the third attempt ends the loop whatever came back.
        Do
            RC = SendCommand(CMD, PollTimeout, 5)
            timeout = timeout + 1
        Loop Until RC <> "" And RC <> tmp Or timeout = 3


        ' On this path, with a 5-byte reply, soft standby is released whether or not the checksum
        ' matches.
        If RC <> "" And RC <> tmp Then
            If Len(RC) = 5 Then
                If BCCcomp(Left$(RC, Len(RC) - 1)) <> Asc(Right$(RC, 1)) Then
                    Call SoftStandbyOff(ID)
                Else
                    Call SoftStandbyOff(ID)
                    ClearMM = True
                End If
            End If
        End If
    End Function


    ''' <summary>
    ''' Waits by spinning on DoEvents so window messages keep being processed during the pause.
    ''' </summary>
    Public Sub mSecPause(ByRef mSec As Short)

        Dim sw As Stopwatch = Stopwatch.StartNew()
        Dim doneTime As Double

        If mSec = 0 Then Exit Sub

        ' doneTime is in seconds from the stopwatch start, so 500 gives 0.5 and the loop runs
        ' until 500 ms have elapsed.
        doneTime = (sw.ElapsedMilliseconds / 1000) + (mSec / 1000)
        If doneTime > 86400 Then
            doneTime = doneTime - 86400
        End If

        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While (sw.ElapsedMilliseconds / 1000) < doneTime
    End Sub


    ''' <summary>
    ''' Reads the first two bytes of a time block as binary hour and minute, so bytes 14 and 5 give
    ''' "14:05"; returns "" when IsDate_US rejects the text, e.g. hour 25.
    ''' </summary>
    Public Function ExtractMonTime(ByRef DataString As String) As String

        ExtractMonTime = ""
        Dim tmp As String
        tmp = bralalixFormat(Asc(Mid(DataString, 1, 1)), "00") & ":" & bralalixFormat(Asc(Mid(DataString, 2, 1)), "00")
        If IsDate_US(tmp) Then
            ExtractMonTime = bralalixFormat(tmp, "HH:mm")
        End If
    End Function

    ''' <summary>
    ''' Reads bytes 3–6 of the same block as month, day and two year bytes, each printed as two
    ''' digits so the pair forms a four-digit year; returns "" if IsDate_US rejects it.
    ''' </summary>
    Public Function ExtractMonDate(ByRef DataString As String) As String

        ExtractMonDate = ""
        Dim tmp As String
        tmp = bralalixFormat(Asc(Mid(DataString, 3, 1)), "00") & "/" & bralalixFormat(Asc(Mid(DataString, 4, 1)), "00") & "/"
        tmp = tmp & bralalixFormat(Asc(Mid(DataString, 5, 1)), "00") & bralalixFormat(Asc(Mid(DataString, 6, 1)), "00")
        If IsDate_US(tmp) Then
            ExtractMonDate = bralalixFormat(tmp, "MM/dd/yyyy")
        End If

    End Function


    ''' <summary>
    ''' Stores the value in module-level MonPortType, which GetMonitorPortType reads back; no result
    ''' is assigned.
    ''' </summary>
    Public Function SetMonitorPortType(ByRef V As Short) As Boolean
        MonPortType = V
    End Function

    Public Function GetMonitorPortType() As Short
        GetMonitorPortType = MonPortType
    End Function

    Public Sub ResetMonitorCounter()
        MonCounter = 0
    End Sub

    ''' <summary>
    ''' Examines only the first entry, which RescheduleMonTask writes in ascending time order.
    ''' Returns the whole 10-byte entry when its time (bytes 3–8) has passed, otherwise "".
    ''' </summary>
    Private Function MonTaskReady() As String

        On Error Resume Next
        Err.Clear()
        Dim MonTaskString As String = ""
        Dim Examine As String
        Dim DateString As String

        Examine = GetMonEntryData(1)
        If Examine = "" Then
            MonTaskReady = MonTaskString
            Exit Function
        End If

        ' Entries are fixed at 10 bytes; any other length means no ready task.
        If Len(Examine) <> 10 Then
            MonTaskReady = MonTaskString
            Exit Function
        End If

        DateString = bralalixFormat(ExtractMonTime(Mid$(Examine, 3, 6)), "HH:mm:ss") & " " & _
                     bralalixFormat(ExtractMonDate(Mid$(Examine, 3, 6)), "MM/dd/yyyy")
        If CDate_US(DateString).ToOADate < Now.ToOADate Then
            MonTaskReady = Examine
            Exit Function
        Else
            MonTaskReady = MonTaskString
        End If

    End Function


    ''' <summary>
    ''' Returns the 1-based index of the first entry for connection CIx (byte 1) whose time has
    ''' passed and copies that entry into TaskDataString; returns -1 if none.
    ''' </summary>
    Private Function ModemMonTaskReady(ByRef CIx As Short, ByRef TaskDataString As String) As Short

        ModemMonTaskReady = -1

        Dim i As Short
        Dim j As Short = MonFileEntryCount()

        If j <= 0 Then
            Exit Function
        End If

        Dim Examine As String
        Dim DateString As String

        For i = 1 To j
            Examine = GetMonEntryData(i)
            ' An empty or malformed entry ends the scan at once, so later entries are never
            ' checked.
            If Examine = "" Then Exit Function
            If Len(Examine) <> 10 Then Exit Function
            If Asc(Left$(Examine, 1)) = CIx Then
                DateString = bralalixFormat(ExtractMonTime(Mid$(Examine, 3, 6)), "HH:mm:ss") & " " & _
                             bralalixFormat(ExtractMonDate(Mid$(Examine, 3, 6)), "MM/dd/yyyy")
                If CDate_US(DateString).ToOADate < Now.ToOADate Then
                    ModemMonTaskReady = i
                    TaskDataString = Examine
                    ' Setting i to j makes Next exit after this pass, keeping the first match.
                    i = j
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Loads every non-empty entry into parallel arrays, updates entry TaskID according to Process,
    ''' sorts by time and rewrites the schedule through a temp file. TaskID indexes the compacted
    ''' 0-based arrays, and Process is ByRef, so a caller passing 1 may see 2.
    ''' </summary>
    Private Function RescheduleMonTask(ByRef TaskID As Short, ByRef Process As Short) As Boolean

        Const MMx As Short = 800
        Dim CommCfgData(MMx) As Short
        Dim UnitCfgData(MMx) As Short
        Dim NextTime(MMx) As String
        Dim Operation(MMx) As Short
        Dim RetryCount(MMx) As Short

        On Error Resume Next
        Err.Clear()
        RescheduleMonTask = False

        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim Examine As String
        Dim Prt As Short
        Dim CIx As Short
        Dim TempFile As String
        Dim MonFile As Short
        Dim ErrNum As Integer
        Dim ErrDesc As String

        ' Slots start at -1 or "" and only the first NumEntries are used afterwards.
        For i = 0 To MMx - 1
            CommCfgData(i) = -1
            UnitCfgData(i) = -1
            NextTime(i) = ""
            Operation(i) = -1
            RetryCount(i) = -1
        Next

        Dim tmpCommCfgData As Short
        Dim tmpUnitCfgData As Short
        Dim tmpNextTime As String
        Dim tmpOperation As Short
        Dim tmpRetryCount As Short
        Dim ct1 As Double
        Dim ct2 As Double

        Dim NumEntries As Short = 0

        ' Without a port and a connection index the two header bytes cannot be written, so the
        ' function returns False before any change.
        Prt = GetMonPort()
        If Prt = -1 Then Exit Function
        CIx = GetMonSerConnectionIdx()
        If CIx = -1 Then Exit Function
        k = MonFileEntryCount()
        NumEntries = 0
        If k > 0 Then
            For i = 1 To k
                Examine = GetMonEntryData(i)
                ' Empty entries are skipped, so an array position can be lower than its file entry
                ' number.
                If Examine <> "" Then
                    CommCfgData(NumEntries) = Asc(Left$(Examine, 1))
                    UnitCfgData(NumEntries) = Asc(Mid$(Examine, 2, 1))
                    NextTime(NumEntries) = Mid$(Examine, 3, 6)
                    Operation(NumEntries) = Asc(Mid$(Examine, 9, 1))
                    RetryCount(NumEntries) = Asc(Right$(Examine, 1))
                    NumEntries = NumEntries + 1
                End If
            Next
        End If

        ' Process 1 is a retry: below three retries the task moves ten minutes ahead and its count
        ' rises; for example, count 2 becomes 3. At 3 or more it falls through to a full
        ' reschedule.
        If Process = 1 Then
            If RetryCount(TaskID) >= 3 Then
                Process = 2
            Else
                NextTime(TaskID) = CalcNextRetryTime()
                RetryCount(TaskID) = RetryCount(TaskID) + 1
            End If
        End If

        ' Computes the next regular run, resets the retry count and stores that time in the
        ' connection config; if either step fails, the function returns False before the schedule
        ' file is touched.
        If Process = 2 Then
            NextTime(TaskID) = CalcNextSchedTime(CommCfgData(TaskID), UnitCfgData(TaskID), Operation(TaskID))
            If NextTime(TaskID) = "" Then Exit Function
            RetryCount(TaskID) = 0
            If Not UpdateCommCfgTimes(CommCfgData(TaskID), UnitCfgData(TaskID), Operation(TaskID), NextTime(TaskID)) Then
                Exit Function
            End If
        End If

        'Bubble records by NextTime
        If NumEntries > 1 Then
            ' A bubble sort running from the end downward moves earlier times toward index 0, and
            ' equal times are swapped too. ExtractMonTime drops seconds, so ":00" is appended
            ' before parsing.
            For i = 0 To NumEntries - 2
                For j = NumEntries - 1 To i + 1 Step -1
                    ct1 = CDate_US(bralalixFormat(ExtractMonTime(NextTime(j - 1)) & ":00" & " " & _
                                    ExtractMonDate(NextTime(j - 1)), "HH:mm:ss MM/dd/yyyy")).ToOADate

                    ct2 = CDate_US(bralalixFormat(ExtractMonTime(NextTime(j)) & ":00" & " " & _
                                ExtractMonDate(NextTime(j)), "HH:mm:ss MM/dd/yyyy")).ToOADate

                    If ct2 <= ct1 Then
                        tmpCommCfgData = CommCfgData(j - 1)
                        tmpUnitCfgData = UnitCfgData(j - 1)
                        tmpNextTime = NextTime(j - 1)
                        tmpOperation = Operation(j - 1)
                        tmpRetryCount = RetryCount(j - 1)

                        CommCfgData(j - 1) = CommCfgData(j)
                        UnitCfgData(j - 1) = UnitCfgData(j)
                        NextTime(j - 1) = NextTime(j)
                        Operation(j - 1) = Operation(j)
                        RetryCount(j - 1) = RetryCount(j)

                        CommCfgData(j) = tmpCommCfgData
                        UnitCfgData(j) = tmpUnitCfgData
                        NextTime(j) = tmpNextTime
                        Operation(j) = tmpOperation
                        RetryCount(j) = tmpRetryCount
                    End If

                Next j
            Next i
        End If

        TempFile = GetMonCfgTempFileName()
        MonFile = FreeFile()
        ' Any error still recorded since the Err.Clear at the top, including one from parsing
        ' during the sort, is reported here and stops the rewrite.
        If Err.Number <> 0 Then
            ErrNum = Err.Number
            ErrDesc = Err.Description
            Err.Clear()
            Call ShowErrorMessage(ErrNum, ErrDesc)
            Exit Function
        End If
        ' A leftover temp file is deleted and the error is cleared, since the file may not exist.
        Kill(TempFile)
        Err.Clear()

        FileOpen(MonFile, TempFile, OpenMode.Output)
        If Err.Number <> 0 Then
            ProcessError(MonFile)
            Exit Function
        End If

        ' Print adds no separators, so the file is the port byte, the connection byte, then each
        ' entry's 10 bytes in sorted order.
        Print(MonFile, Chr(Prt))
        If Err.Number <> 0 Then
            ProcessError(MonFile)
            Exit Function
        End If

        Print(MonFile, Chr(CIx))
        If Err.Number <> 0 Then
            ProcessError(MonFile)
            Exit Function
        End If

        If NumEntries > 0 Then
            For i = 0 To NumEntries - 1
                Print(MonFile, Chr(CommCfgData(i)))
                Print(MonFile, Chr(UnitCfgData(i)))
                Print(MonFile, NextTime(i))
                Print(MonFile, Chr(Operation(i)))
                Print(MonFile, Chr(RetryCount(i)))
            Next
        End If



        FileClose(MonFile)
        If Err.Number <> 0 Then
            ProcessError(MonFile)
            Exit Function
        End If

        ' The live file is deleted, with its error ignored, and replaced by a copy of the temp
        ' file; the temp file is removed only after a successful copy.
        Kill(GetMonCfgFileName())
        Err.Clear()

        FileCopy(GetMonCfgTempFileName(), GetMonCfgFileName())
        If Err.Number <> 0 Then
            ErrNum = Err.Number
            ErrDesc = Err.Description
            Err.Clear()
            FileClose(MonFile)
            Err.Clear()
            Call ShowErrorMessage(ErrNum, ErrDesc)
            Exit Function
        End If

        Kill(GetMonCfgTempFileName())
        Err.Clear()

        RescheduleMonTask = True

    End Function

    ''' <summary>
    ''' Op 1 uses the unit's poll settings and Op 2 its download settings; any other Op leaves
    ''' TaskTime empty and returns "". The result is a six-byte time block.
    ''' </summary>
    Private Function CalcNextSchedTime(ByRef CIx As Short, ByRef UIx As Short, ByRef Op As Short) As String

        Dim TaskTime As String
        Dim OpIty As Short
        Dim OpInc As Short
        Dim TmpInc As Double

        Dim tmp As String
        Dim ct1 As Double

        CalcNextSchedTime = ""
        TaskTime = ""

        If Op = 1 Then
            OpIty = GetUnitPollIntervalType(CIx, UIx)
            OpInc = GetUnitPollIntervalIncrement(CIx, UIx)
            TaskTime = GetUnitPollTime(CIx, UIx)
        End If

        If Op = 2 Then
            OpIty = GetUnitDownloadIntervalType(CIx, UIx)
            OpInc = GetUnitDownloadIntervalIncrement(CIx, UIx)
            TaskTime = GetUnitDownloadTime(CIx, UIx)
        End If

        If Len(TaskTime) <> 6 Then Exit Function
        If OpIty = 0 Or OpInc = 0 Then Exit Function

        ' Converts the interval to days for OLE Automation dates: hours are divided by 24 (6 gives
        ' 0.25), weeks are multiplied by 7, and months count as 30 days. An unknown type gives 0,
        ' and then "".
        Select Case OpIty
            Case 1 '  Hours
                TmpInc = OpInc / 24
            Case 2 '  Days
                TmpInc = OpInc
            Case 3 '  Weeks
                TmpInc = OpInc * 7
            Case 4 '  Months
                TmpInc = OpInc * 30
            Case Else
                TmpInc = 0
        End Select

        tmp = bralalixFormat(ExtractMonTime(TaskTime) & ":00", "HH:mm:ss") & " "
        tmp = tmp & bralalixFormat(ExtractMonDate(TaskTime), "MM/dd/yyyy")

        ct1 = CDate_US(tmp).ToOADate() '  the first collection time
        ' Steps forward from the configured first time until it is not earlier than Now, advancing
        ' at least once: base 08:00 with 6-hour steps and Now 15:30 passes 14:00 and stops at
        ' 20:00.
        If TmpInc > 0 Then
            Do
                ct1 = ct1 + TmpInc
            Loop While ct1 < Now.ToOADate
        Else
            Exit Function
        End If

        ' In "HH:mm MM/dd/yyyy" the hour, minute, month, day and the two year halves fall at
        ' positions 1, 4, 7, 10, 13 and 15. Each pair becomes one byte, matching what
        ' ExtractMonTime and ExtractMonDate read.
        tmp = bralalixFormat(DateTime.FromOADate(ct1), "HH:mm MM/dd/yyyy")
        CalcNextSchedTime = Chr(Math.Round(Val(Left$(tmp, 2))))
        CalcNextSchedTime = CalcNextSchedTime & Chr(Math.Round(Val(Mid$(tmp, 4, 2))))
        CalcNextSchedTime = CalcNextSchedTime & Chr(Math.Round(Val(Mid$(tmp, 7, 2))))
        CalcNextSchedTime = CalcNextSchedTime & Chr(Math.Round(Val(Mid$(tmp, 10, 2))))
        CalcNextSchedTime = CalcNextSchedTime & Chr(Math.Round(Val(Mid$(tmp, 13, 2))))
        CalcNextSchedTime = CalcNextSchedTime & Chr(Math.Round(Val(Right$(tmp, 2))))

    End Function

    Private Function CalcNextRetryTime() As String

        Dim tmpTime As Double
        Dim tmp As String

        ' Ten minutes is 10/1440 of a day; the result uses the same six-byte layout.
        tmpTime = Now.ToOADate + ((1.0 / 24.0) / 60.0) * 10
        tmp = bralalixFormat(DateTime.FromOADate(tmpTime), "HH:mm MM/dd/yyyy")
        CalcNextRetryTime = Chr(Math.Round(Val(Left$(tmp, 2))))
        CalcNextRetryTime = CalcNextRetryTime & Chr(Math.Round(Val(Mid$(tmp, 4, 2))))
        CalcNextRetryTime = CalcNextRetryTime & Chr(Math.Round(Val(Mid$(tmp, 7, 2))))
        CalcNextRetryTime = CalcNextRetryTime & Chr(Math.Round(Val(Mid$(tmp, 10, 2))))
        CalcNextRetryTime = CalcNextRetryTime & Chr(Math.Round(Val(Mid$(tmp, 13, 2))))
        CalcNextRetryTime = CalcNextRetryTime & Chr(Math.Round(Val(Right$(tmp, 2))))

    End Function


    ''' <summary>
    ''' Copies the config file byte by byte into Tmp up to the stored time for this connection, unit
    ''' and operation, writes NewTime's six bytes there, then copies the rest with
    ''' CopyOverRemainingFile. CIx and UIx are 1-based.
    ''' </summary>
    Private Function UpdateCommCfgTimes(ByRef CIx As Short, ByRef UIx As Short, ByRef Op As Short, ByRef NewTime As String) As Boolean

        On Error Resume Next
        Err.Clear()
        UpdateCommCfgTimes = False
        If Len(NewTime) <> 6 Then Exit Function

        Dim Cfg As Short
        Dim Tmp As Short
        Dim B As Byte
        Dim i As Integer
        Dim j As Integer

        If openFiles(Cfg, Tmp) Then

            ' The offset is an 8-byte header, the whole connection blocks before CIx, 52 bytes
            ' into the block, 42 bytes per earlier unit, then 27 for poll or 35 for download. For
            ' CIx 1, UIx 2, Op 2: 8+0+52+42+35 = 137 bytes copied unchanged.
            i = 8 + ((CIx - 1) * ConnectionBlockSize())
            i = i + 25 + 25 + 2
            i = i + ((UIx - 1) * 42)
            If Op = 1 Then i = i + 27
            If Op = 2 Then i = i + 35
            For j = 1 To i
                FileGet(Cfg, B)
                ' Any read or write error closes both files and returns False.
                If Err.Number <> 0 Then
                    closeFiles(Cfg, Tmp)
                    Exit Function
                End If
                Print(Tmp, Chr(B))
                If Err.Number <> 0 Then
                    closeFiles(Cfg, Tmp)
                    Exit Function
                End If
            Next

            ' The six old bytes are read and discarded so the read position stays in step with
            ' what has been written.
            For j = 1 To 6
                FileGet(Cfg, B)
                If Err.Number <> 0 Then
                    closeFiles(Cfg, Tmp)
                    Exit Function
                End If
                Print(Tmp, Mid$(NewTime, j, 1))
                If Err.Number <> 0 Then
                    closeFiles(Cfg, Tmp)
                    Exit Function
                End If
            Next

            If Not CopyOverRemainingFile(Cfg, Tmp) Then Exit Function

        Else
            Exit Function
        End If

        UpdateCommCfgTimes = True

    End Function

End Module
