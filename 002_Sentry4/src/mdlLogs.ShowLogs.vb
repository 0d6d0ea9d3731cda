Option Strict Off
Option Explicit On

Imports MM_N400

Partial Public Module mdlLogs

    ''' <summary>
    ''' Fills frmMain.lvEventLog and the summary labels from a LOG or RPT file, or from the decoded
    ''' temporary copy of a type 1 or 2 MOD file, which has the same layout. FileType picks the
    ''' family: 2, 5 and 8 are N300 files (records from byte 402, 2-byte headers, tags P/E/D/L), 1,
    ''' 4 and 7 are N200 files (records from byte 501, 1-byte headers, tags p/e/d/l). Each tag is the
    ''' record's position as the Fill* and GetNext* routines take it; "X" rows have no details.
    ''' DisplayFlags holds the rec* bits of the records to list. An empty FromDate or ToDate leaves
    ''' that end of the range open; both are whole days in US order. Returns False when the file
    ''' cannot be read, which leaves the list partly filled.
    ''' </summary>
    Public Function ShowLogs(Filename As String, FileType As Short, DisplayFlags As Short, FromDate As String, ToDate As String) As Boolean
        Dim UseFrom As Boolean
        Dim UseTo As Boolean
        Dim FDate As Date
        Dim TDate As Date

        ShowLogs = False

        On Error Resume Next
        Err.Clear()

        ' The dates are cut to whole days, the way CreateRPTFile compares record days.
        UseFrom = False
        If Trim(FromDate) <> "" Then
            If Not DateFix.IsDate_US(Trim(FromDate)) Then Exit Function
            FDate = DateFix.CDate_US(bralalixFormat(DateFix.CDate_US(Trim(FromDate)), "MM/dd/yyyy"))
            If Err.Number <> 0 Then
                Err.Clear()
                Exit Function
            End If
            UseFrom = True
        End If
        UseTo = False
        If Trim(ToDate) <> "" Then
            If Not DateFix.IsDate_US(Trim(ToDate)) Then Exit Function
            TDate = DateFix.CDate_US(bralalixFormat(DateFix.CDate_US(Trim(ToDate)), "MM/dd/yyyy"))
            If Err.Number <> 0 Then
                Err.Clear()
                Exit Function
            End If
            UseTo = True
        End If

        ' Empty list and placeholder labels; the caller sets the toolbar afterwards.
        InitializeLogScreen()

        ' The print header and the text export read the shown selection from these.
        curDisplayFlags = DisplayFlags
        curFDate = FromDate
        curEDate = ToDate

        Cursor.Current = Cursors.WaitCursor
        frmMain.lvEventLog.BeginUpdate()

        Select Case FileType
            Case ftypeMod3, ftypeLog3, ftypeRpt3
                ShowLogs = ShowN300LogRecords(Filename, DisplayFlags, UseFrom, FDate, UseTo, TDate)
            Case ftypeMod2, ftypeLog2, ftypeRpt2
                ShowLogs = ShowN200LogRecords(Filename, DisplayFlags, UseFrom, FDate, UseTo, TDate)
            Case Else
                ShowLogs = False
        End Select

        frmMain.lvEventLog.EndUpdate()
        Cursor.Current = Cursors.Default
        Err.Clear()

    End Function

    ''' <summary>
    ''' Walks the N300 records the way CreateRPTFile and AppendToLOG do: the type byte at byte 402
    ''' and after it, &amp;H1 two bytes, &amp;H2 the end, &amp;H4 reclParm, &amp;H8 and &amp;H10
    ''' 14, &amp;H20 curDOULen and &amp;H40 18 bytes. A record's tag number is the position before
    ''' its type byte, the pointer FirstParamPtr and the Fill* routines use.
    ''' </summary>
    Private Function ShowN300LogRecords(ByVal Filename As String, ByVal DisplayFlags As Short, ByVal UseFrom As Boolean, ByVal FDate As Date, ByVal UseTo As Boolean, ByVal TDate As Date) As Boolean
        Dim FileNum As Short
        Dim FileLength As Integer
        Dim RecPos As Integer
        Dim RecLen As Integer
        Dim RecType As Integer
        Dim RecType1 As String
        Dim Rec As String
        Dim Stamp As String
        Dim RecDate As Date
        Dim RecDay As Date
        Dim InRange As Boolean
        Dim Done As Boolean
        Dim UType As Short
        Dim UMode As Short
        Dim Ivl As Short
        Dim HaveLimits As Boolean
        Dim LoLimit As Double
        Dim HiLimit As Double
        Dim Kod As Double
        Dim Kfl As Double
        Dim PrevState As String = ""
        Dim PrevParms As String = ""
        Dim PendingStart As ListViewItem = Nothing
        Dim Sum As New LogSummary

        ShowN300LogRecords = False

        On Error Resume Next
        Err.Clear()

        ' Header of the 2/5/8 family, read as type 5 (the layout of the temp copy as well).
        UMode = ExtractUnitMode(Filename, ftypeLog3)
        If UMode = 0 Then Exit Function
        UType = ExtractUnitType(Filename, ftypeLog3)

        ' The DOU record length follows the HOU interval, as FillHOUScreen and the graphs expect.
        Ivl = ExtractHOUIvl(Filename, ftypeLog3)
        If GetDOUBlkLen(Ivl) = -1 Then Exit Function
        curDOULen = GetDOUBlkLen(Ivl)

        HaveLimits = ReadLogLimits(Filename, 5, LoLimit, HiLimit)
        GetLogScaleFactors(UType, UMode, Kod, Kfl)
        If Not OpenLogRecords(Filename, FileLength, FileNum) Then Exit Function

        RecPos = 402
        ' A header with no record area is an empty log.
        Done = (FileLength < RecPos)
        Do Until Done
            RecType1 = ExtractText2(FileNum, RecPos, 1)
            If RecType1 = "" Then
                Err.Clear()
                FileClose(FileNum)
                Err.Clear()
                Exit Function
            End If
            RecType = Asc(RecType1)
            Select Case RecType
                Case recLogStart
                    RecLen = reclLogStart
                Case recLogEnd
                    RecLen = 1
                    Done = True
                Case recParm
                    RecLen = reclParm
                Case recEvent, recAlarm
                    RecLen = reclEvent
                Case recDOU
                    RecLen = curDOULen
                Case recLOU
                    RecLen = reclLOU
                Case Else
                    ' An unknown type leaves no way to find the next record.
                    Err.Clear()
                    FileClose(FileNum)
                    Err.Clear()
                    Exit Function
            End Select

            If Done Then Exit Do

            If RecPos + RecLen - 1 > FileLength Then
                Err.Clear()
                FileClose(FileNum)
                Err.Clear()
                Exit Function
            End If
            Rec = ExtractText2(FileNum, RecPos, RecLen)
            If Rec = "" Then
                Err.Clear()
                FileClose(FileNum)
                Err.Clear()
                Exit Function
            End If

            ' Records longer than two bytes carry a 7-byte timestamp in bytes 2 to 8.
            InRange = True
            If RecLen > 2 Then
                Stamp = ExtractTimeStamp(Mid(Rec, 2, 7))
                RecDate = DateFix.CDate_US(Stamp)
                If Stamp = "" Or Err.Number <> 0 Then
                    Err.Clear()
                    FileClose(FileNum)
                    Err.Clear()
                    Exit Function
                End If
                RecDay = DateFix.CDate_US(bralalixFormat(RecDate, "MM/dd/yyyy"))
                If UseFrom And RecDay.ToOADate < FDate.ToOADate Then InRange = False
                If UseTo And RecDay.ToOADate > TDate.ToOADate Then InRange = False
                Sum.NoteRecord(RecDate)
                ' A start-of-log row takes the time of the record after it.
                If Not PendingStart Is Nothing Then
                    If InRange Then
                        SetLogRowTime(PendingStart, RecDate, Sum)
                    Else
                        frmMain.lvEventLog.Items.Remove(PendingStart)
                    End If
                    PendingStart = Nothing
                End If
            End If

            Select Case RecType
                Case recLogStart
                    If (DisplayFlags And recLogStart) <> 0 Then
                        PendingStart = AddLogRow(textStartLog, "X" & CStr(RecPos - 1))
                    End If

                Case recParm
                    ' Repeats are compared from byte 9, as GetNextParmPtr does, and are not listed.
                    If Mid(Rec, 9) <> PrevParms Then
                        If InRange And (DisplayFlags And recParm) <> 0 Then
                            If PrevParms = "" Then
                                SetLogRowTime(AddLogRow(textParmLogged, "P" & CStr(RecPos - 1)), RecDate, Sum)
                            Else
                                SetLogRowTime(AddLogRow(textParmChange, "P" & CStr(RecPos - 1)), RecDate, Sum)
                            End If
                        End If
                        PrevParms = Mid(Rec, 9)
                    End If

                Case recEvent, recAlarm
                    ShowN300StatusRows(Rec, RecPos - 1, RecDate, InRange, DisplayFlags, PrevState, Sum)

                Case recDOU
                    ShowN300OURow(Rec, RecPos - 1, RecDate, InRange, DisplayFlags, True, UType, UMode, Kod, Kfl, HaveLimits, LoLimit, HiLimit, Sum)

                Case recLOU
                    ShowN300OURow(Rec, RecPos - 1, RecDate, InRange, DisplayFlags, False, UType, UMode, Kod, Kfl, HaveLimits, LoLimit, HiLimit, Sum)
            End Select

            RecPos = RecPos + RecLen
        Loop

        FileClose(FileNum)
        Err.Clear()

        If (DisplayFlags And recLogEnd) <> 0 Then
            If Sum.HaveLog Then
                If Not (UseFrom And DateFix.CDate_US(bralalixFormat(Sum.LogEnd, "MM/dd/yyyy")).ToOADate < FDate.ToOADate) And _
                   Not (UseTo And DateFix.CDate_US(bralalixFormat(Sum.LogEnd, "MM/dd/yyyy")).ToOADate > TDate.ToOADate) Then
                    SetLogRowTime(AddLogRow(textEndLog, "X" & CStr(RecPos - 1)), Sum.LogEnd, Sum)
                End If
            Else
                AddLogRow(textEndLog, "X" & CStr(RecPos - 1))
            End If
        End If

        FillLogSummary(ExtractLocation(Filename, ftypeLog3), ExtractSN(Filename, ftypeLog3), UType, UMode, Sum)

        ShowN300LogRecords = True

    End Function

    ''' <summary>
    ''' Lists the changes an N300 status record (&amp;H8 or &amp;H10) makes, one row per changed
    ''' bit, in the order CreateRPTFile and AppendToLOG write them. Bits 4, 8 and 1 of the first
    ''' byte are one-shot events; bit 4 (power up) also starts the state again from zero. The state
    ''' is kept without the one-shot bits, so a record equal to it adds nothing. The first status
    ''' record is compared with an all-zero state.
    ''' </summary>
    Private Sub ShowN300StatusRows(ByVal Rec As String, ByVal Ptr As Integer, ByVal RecDate As Date, ByVal InRange As Boolean, ByVal DisplayFlags As Short, ByRef PrevState As String, ByVal Sum As LogSummary)
        Dim NewState As String
        Dim OldState As String
        Dim ByteNo As Integer
        Dim BitNo As Integer
        Dim Mask As Integer
        Dim Rows As New List(Of String)
        Dim IsAlarm As New List(Of Boolean)
        Dim Text As String
        Dim AlarmBit As Boolean
        Dim Tag As String
        Dim i As Integer

        NewState = Mid(Rec, 9, 4)
        If NewState = PrevState Then Exit Sub

        OldState = PrevState
        If OldState = "" Then OldState = Chr(0) & Chr(0) & Chr(0) & Chr(0)

        If (Asc(Left(NewState, 1)) And 4) <> 0 Then
            Rows.Add(textPwrUpReset) : IsAlarm.Add(False)
            OldState = Chr(0) & Chr(0) & Chr(0) & Chr(0)
            NewState = Chr(Asc(Left(NewState, 1)) And 251) & Mid(NewState, 2)
        End If
        If (Asc(Left(NewState, 1)) And 8) <> 0 Then
            Rows.Add(textTimeChange) : IsAlarm.Add(False)
            NewState = Chr(Asc(Left(NewState, 1)) And 247) & Mid(NewState, 2)
        End If
        If (Asc(Left(NewState, 1)) And 1) <> 0 Then
            Rows.Add(textCallOutAttempt) : IsAlarm.Add(False)
            NewState = Chr(Asc(Left(NewState, 1)) And 254) & Mid(NewState, 2)
        End If

        ' The level bits of the first byte, in the order the rewrite code tests them.
        For Each Mask In New Integer() {&H80, &H40, &H2, &H20, &H10}
            If (Asc(Left(NewState, 1)) And Mask) <> (Asc(Left(OldState, 1)) And Mask) Then
                Text = N300FlagText(1, Mask, (Asc(Left(NewState, 1)) And Mask) <> 0, AlarmBit)
                Rows.Add(Text) : IsAlarm.Add(AlarmBit And (Asc(Left(NewState, 1)) And Mask) <> 0)
            End If
        Next

        ' Bytes 2 to 4, each from bit 7 down to bit 0.
        For ByteNo = 2 To 4
            For BitNo = 7 To 0 Step -1
                Mask = CInt(2 ^ BitNo)
                If (Asc(Mid(NewState, ByteNo, 1)) And Mask) <> (Asc(Mid(OldState, ByteNo, 1)) And Mask) Then
                    Text = N300FlagText(ByteNo, Mask, (Asc(Mid(NewState, ByteNo, 1)) And Mask) <> 0, AlarmBit)
                    Rows.Add(Text) : IsAlarm.Add(AlarmBit And (Asc(Mid(NewState, ByteNo, 1)) And Mask) <> 0)
                End If
            Next BitNo
        Next ByteNo

        If Rows.Count = 0 Then
            Rows.Add(textNoAlarms) : IsAlarm.Add(False)
        End If

        PrevState = NewState

        If Not InRange Then Exit Sub

        Tag = "E" & CStr(Ptr)
        For i = 0 To Rows.Count - 1
            If IsAlarm(i) Then Sum.AlarmCount = Sum.AlarmCount + 1
            If (DisplayFlags And (recEvent Or recAlarm)) <> 0 Then
                SetLogRowTime(AddLogRow(Rows(i), Tag), RecDate, Sum)
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Lists one N300 DOU (&amp;H20, tag D) or LOU (&amp;H40, tag L) record. Past the type byte a
    ''' DOU record holds the timestamp, then the day's flow (bytes 8 to 11), all odorant (12 to 15)
    ''' and the odorant injected with flow (16 to 19), as FillHOUScreen reads them. An LOU record
    ''' holds flow at bytes 9 to 12 and odorant at 13 to 16; only cycles with bit &amp;H40 of its
    ''' first byte count, as in the graph.
    ''' </summary>
    Private Sub ShowN300OURow(ByVal Rec As String, ByVal Ptr As Integer, ByVal RecDate As Date, ByVal InRange As Boolean, ByVal DisplayFlags As Short, ByVal IsDOU As Boolean, ByVal UType As Short, ByVal UMode As Short, ByVal Kod As Double, ByVal Kfl As Double, ByVal HaveLimits As Boolean, ByVal LoLimit As Double, ByVal HiLimit As Double, ByVal Sum As LogSummary)
        Dim Data As String
        Dim Flow As Double
        Dim Odorant As Double
        Dim Injected As Double
        Dim Counted As Boolean

        If Not InRange Then Exit Sub

        Data = Mid(Rec, 2)
        If IsDOU Then
            Flow = LogBEValue(Data, 8, 4) * Kfl
            Odorant = LogBEValue(Data, 12, 4) * Kod
            Injected = LogBEValue(Data, 16, 4) * Kod
            Counted = True
        Else
            Flow = LogBEValue(Data, 9, 4) * Kfl
            Odorant = LogBEValue(Data, 13, 4) * Kod
            Injected = Odorant
            Counted = (Asc(Left(Data, 1)) And &H40) <> 0
        End If

        AddLogOURow(IsDOU, "D", "L", Ptr, RecDate, DisplayFlags, Flow, Odorant, Injected, Counted, UType, UMode, HaveLimits, LoLimit, HiLimit, Sum)

    End Sub

    ''' <summary>
    ''' The injection rate limits of a log's header read as LogType; False when either is missing.
    ''' </summary>
    Private Function ReadLogLimits(ByVal Filename As String, ByVal LogType As Short, ByRef LoLimit As Double, ByRef HiLimit As Double) As Boolean
        Dim Scratch As String

        Scratch = ExtractLoLimit(Filename, LogType)
        If Scratch = "" Then Return False
        LoLimit = Val(Scratch)
        Scratch = ExtractHiLimit(Filename, LogType)
        If Scratch = "" Then Return False
        HiLimit = Val(Scratch)
        Return True
    End Function

    ''' <summary>
    ''' The length of a log and a file number it is open under, shared, for reading its records;
    ''' False when it cannot be read.
    ''' </summary>
    Private Function OpenLogRecords(ByVal Filename As String, ByRef FileLength As Integer, ByRef FileNum As Short) As Boolean
        On Error Resume Next
        Err.Clear()

        FileLength = FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If

        FileNum = FreeFile()
        FileOpen(FileNum, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(FileNum)
            Err.Clear()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Walks the N200 records the way FirstN200ParamPtr, CreateN200RPTFile and
    ''' DeleteN200LOGRecords do: a one-byte header from byte 501 whose low nibble is the type, 0
    ''' one byte, 1 and 2 nine, 3 forty-nine, 4 137 (modes 1 and 2) or 17 bytes, 15 the end. A
    ''' record's tag number is the position of its header byte.
    ''' </summary>
    Private Function ShowN200LogRecords(ByVal Filename As String, ByVal DisplayFlags As Short, ByVal UseFrom As Boolean, ByVal FDate As Date, ByVal UseTo As Boolean, ByVal TDate As Date) As Boolean
        Dim FileNum As Short
        Dim FileLength As Integer
        Dim RecPos As Integer
        Dim RecLen As Integer
        Dim RecType As Integer
        Dim Hdr As String
        Dim Rec As String
        Dim Stamp As String
        Dim RecDate As Date
        Dim RecDay As Date
        Dim InRange As Boolean
        Dim Done As Boolean
        Dim UType As Short
        Dim UMode As Short
        Dim CHour As Short
        Dim HaveLimits As Boolean
        Dim LoLimit As Double
        Dim HiLimit As Double
        Dim Kod As Double
        Dim Kfl As Double
        Dim PrevState As String = ""
        Dim PrevParms As String = ""
        Dim PendingStart As ListViewItem = Nothing
        Dim Data As String
        Dim Sum As New LogSummary

        ShowN200LogRecords = False

        On Error Resume Next
        Err.Clear()

        UMode = ExtractUnitMode(Filename, ftypeLog2)
        If UMode = 0 Then Exit Function
        UType = ExtractUnitType(Filename, ftypeLog2)
        CHour = ExtractCHour(Filename, ftypeLog2)
        If CHour = -1 Then Exit Function

        HaveLimits = ReadLogLimits(Filename, 4, LoLimit, HiLimit)
        GetLogScaleFactors(UType, UMode, Kod, Kfl)
        If Not OpenLogRecords(Filename, FileLength, FileNum) Then Exit Function

        RecPos = 501
        Done = (FileLength < RecPos)
        Do Until Done
            Hdr = ExtractText2(FileNum, RecPos, 1)
            If Hdr = "" Then
                Err.Clear()
                FileClose(FileNum)
                Err.Clear()
                Exit Function
            End If
            RecType = Asc(Hdr) And 15
            Select Case RecType
                Case nibLogStart
                    RecLen = 1
                Case nibLogEnd
                    RecLen = 1
                    Done = True
                Case nibStartStop, nibAlarm
                    RecLen = 9
                Case nibParam
                    RecLen = 49
                Case nibOU
                    If UMode = 1 Or UMode = 2 Then
                        RecLen = 137
                    Else
                        RecLen = 17
                    End If
                Case Else
                    Err.Clear()
                    FileClose(FileNum)
                    Err.Clear()
                    Exit Function
            End Select

            If Done Then Exit Do

            If RecPos + RecLen - 1 > FileLength Then
                Err.Clear()
                FileClose(FileNum)
                Err.Clear()
                Exit Function
            End If
            Rec = ExtractText2(FileNum, RecPos, RecLen)
            If Rec = "" Then
                Err.Clear()
                FileClose(FileNum)
                Err.Clear()
                Exit Function
            End If

            InRange = True
            If RecLen > 2 Then
                Stamp = N200RecordStamp(Rec, CHour)
                RecDate = DateFix.CDate_US(Stamp)
                If Stamp = "" Or Err.Number <> 0 Then
                    Err.Clear()
                    FileClose(FileNum)
                    Err.Clear()
                    Exit Function
                End If
                RecDay = DateFix.CDate_US(bralalixFormat(RecDate, "MM/dd/yyyy"))
                If UseFrom And RecDay.ToOADate < FDate.ToOADate Then InRange = False
                If UseTo And RecDay.ToOADate > TDate.ToOADate Then InRange = False
                Sum.NoteRecord(RecDate)
                If Not PendingStart Is Nothing Then
                    If InRange Then
                        SetLogRowTime(PendingStart, RecDate, Sum)
                    Else
                        frmMain.lvEventLog.Items.Remove(PendingStart)
                    End If
                    PendingStart = Nothing
                End If
            End If

            Select Case RecType
                Case nibLogStart
                    If (DisplayFlags And recLogStart) <> 0 Then
                        PendingStart = AddLogRow(textStartLog, "X" & CStr(RecPos))
                    End If

                Case nibStartStop
                    ' The setting on/off entry carries no decoded detail, so it has no detail form.
                    If InRange And (DisplayFlags And recEvent) <> 0 Then
                        SetLogRowTime(AddLogRow(textEvent, "X" & CStr(RecPos)), RecDate, Sum)
                    End If

                Case nibAlarm
                    ShowN200StatusRows(Rec, RecPos, RecDate, InRange, DisplayFlags, PrevState, UType, UMode, Sum)

                Case nibParam
                    ' Repeats are found on bytes 7-8 and 10-47, as CreateN200RPTFile does.
                    If Mid(Rec, 7, 2) & Mid(Rec, 10, 38) <> PrevParms Then
                        If InRange And (DisplayFlags And recParm) <> 0 Then
                            If PrevParms = "" Then
                                SetLogRowTime(AddLogRow(textParmLogged, "p" & CStr(RecPos)), RecDate, Sum)
                            Else
                                SetLogRowTime(AddLogRow(textParmChange, "p" & CStr(RecPos)), RecDate, Sum)
                            End If
                        End If
                        PrevParms = Mid(Rec, 7, 2) & Mid(Rec, 10, 38)
                    End If

                Case nibOU
                    If InRange Then
                        Data = Mid(Rec, 2)
                        If RecLen = 137 Then
                            ' Totals as FillN200HOUScreen reads them: all odorant at 8 to 10,
                            ' odorant injected with flow at 11 to 13, flow at 14 to 16.
                            AddLogOURow(True, "d", "l", RecPos, RecDate, DisplayFlags, LogBEValue(Data, 14, 3) * Kfl, _
                                        LogBEValue(Data, 8, 3) * Kod, LogBEValue(Data, 11, 3) * Kod, True, _
                                        UType, UMode, HaveLimits, LoLimit, HiLimit, Sum)
                        Else
                            ' Load cycles as the graph reads them: odorant at 7 to 9 (17 bits with
                            ' bit &H80 of byte 1 for type 4), flow at 10 to 12.
                            Dim Odorant As Double
                            If UType = 4 Then
                                Odorant = LogBEValue(Data, 8, 2) * Kod
                                If (Asc(Left(Data, 1)) And &H80) <> 0 Then Odorant = Odorant + 65536 * Kod
                            Else
                                Odorant = LogBEValue(Data, 7, 3) * Kod
                            End If
                            AddLogOURow(False, "d", "l", RecPos, RecDate, DisplayFlags, LogBEValue(Data, 10, 3) * Kfl, _
                                        Odorant, Odorant, (Asc(Left(Data, 1)) And &H40) <> 0, _
                                        UType, UMode, HaveLimits, LoLimit, HiLimit, Sum)
                        End If
                    End If
            End Select

            RecPos = RecPos + RecLen
        Loop

        FileClose(FileNum)
        Err.Clear()

        If (DisplayFlags And recLogEnd) <> 0 Then
            If Sum.HaveLog Then
                If Not (UseFrom And DateFix.CDate_US(bralalixFormat(Sum.LogEnd, "MM/dd/yyyy")).ToOADate < FDate.ToOADate) And _
                   Not (UseTo And DateFix.CDate_US(bralalixFormat(Sum.LogEnd, "MM/dd/yyyy")).ToOADate > TDate.ToOADate) Then
                    SetLogRowTime(AddLogRow(textEndLog, "X" & CStr(RecPos)), Sum.LogEnd, Sum)
                End If
            Else
                AddLogRow(textEndLog, "X" & CStr(RecPos))
            End If
        End If

        FillLogSummary(ExtractLocation(Filename, ftypeLog2), ExtractSN(Filename, ftypeLog2), UType, UMode, Sum)

        ShowN200LogRecords = True

    End Function

    ''' <summary>
    ''' Lists the changes an N200 alarm record makes. Its state is the top two bits of byte 7 and
    ''' bytes 8 and 9; a record with the same state as the last one adds nothing. One row is listed
    ''' per changed bit, in the order CreateN200RPTFile writes them, and the first record is compared
    ''' with an all-zero state.
    ''' </summary>
    Private Sub ShowN200StatusRows(ByVal Rec As String, ByVal Ptr As Integer, ByVal RecDate As Date, ByVal InRange As Boolean, ByVal DisplayFlags As Short, ByRef PrevState As String, ByVal UType As Short, ByVal UMode As Short, ByVal Sum As LogSummary)
        Dim NewState As String
        Dim OldState As String
        Dim ByteNo As Integer
        Dim BitNo As Integer
        Dim LastBit As Integer
        Dim Mask As Integer
        Dim Rows As New List(Of String)
        Dim IsAlarm As New List(Of Boolean)
        Dim AlarmBit As Boolean
        Dim TurnedOn As Boolean
        Dim i As Integer

        NewState = Chr(Asc(Mid(Rec, 7, 1)) And &HC0) & Mid(Rec, 8, 2)
        If NewState = PrevState Then Exit Sub

        OldState = PrevState
        If OldState = "" Then OldState = Chr(0) & Chr(0) & Chr(0)

        For ByteNo = 1 To 3
            ' Only bits 7 and 6 of the first byte belong to the state.
            If ByteNo = 1 Then LastBit = 6 Else LastBit = 0
            For BitNo = 7 To LastBit Step -1
                Mask = CInt(2 ^ BitNo)
                If (Asc(Mid(NewState, ByteNo, 1)) And Mask) <> (Asc(Mid(OldState, ByteNo, 1)) And Mask) Then
                    TurnedOn = (Asc(Mid(NewState, ByteNo, 1)) And Mask) <> 0
                    Rows.Add(N200FlagText(ByteNo, Mask, TurnedOn, UType, UMode, AlarmBit))
                    IsAlarm.Add(AlarmBit And TurnedOn)
                End If
            Next BitNo
        Next ByteNo

        If Rows.Count = 0 Then
            Rows.Add(textNoAlarms) : IsAlarm.Add(False)
        End If

        PrevState = NewState

        If Not InRange Then Exit Sub

        For i = 0 To Rows.Count - 1
            If IsAlarm(i) Then Sum.AlarmCount = Sum.AlarmCount + 1
            If (DisplayFlags And (recEvent Or recAlarm)) <> 0 Then
                SetLogRowTime(AddLogRow(Rows(i), "e" & CStr(Ptr)), RecDate, Sum)
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Builds the 7-byte timestamp ExtractTimeStamp takes from an N200 record, the way
    ''' DeleteN200LOGRecords does: day (low 6 bits), month, a century byte (19 when the BCD year is
    ''' above 78, else 20), year, hour (low 6 bits), minute and zero seconds. A 137-byte DOU record
    ''' is stamped at the contract hour, as FillN200HOUScreen and CreateTXTFile stamp it.
    ''' </summary>
    Private Function N200RecordStamp(ByVal Rec As String, ByVal CHour As Short) As String
        Dim Tmp As String

        On Error Resume Next

        Tmp = Chr(Asc(Mid(Rec, 2, 1)) And 63) & Mid(Rec, 3, 1)
        If ConvBcd2Long(Mid(Rec, 4, 1)) > 78 Then
            Tmp = Tmp & Chr(25)
        Else
            Tmp = Tmp & " "
        End If
        If Len(Rec) = 137 Then
            Tmp = Tmp & Mid(Rec, 4, 1) & Chr(ConvByte2BCD(CByte(CHour))) & vbNullChar & vbNullChar
        Else
            Tmp = Tmp & Mid(Rec, 4, 1) & Chr(Asc(Mid(Rec, 5, 1)) And 63) & Mid(Rec, 6, 1) & vbNullChar
        End If
        N200RecordStamp = ExtractTimeStamp(Tmp)

    End Function

    ''' <summary>
    ''' Adds one DOU or LOU row, "DOU - total units @ rate units", with the limit marks the HOU
    ''' lines carry, and adds the record to the summary. Rates follow the per-mode rule of
    ''' FillHOUScreen's average; a record without flow has no rate.
    ''' </summary>
    Private Sub AddLogOURow(ByVal IsDOU As Boolean, ByVal DOUTag As String, ByVal LOUTag As String, ByVal Ptr As Integer, ByVal RecDate As Date, ByVal DisplayFlags As Short, ByVal Flow As Double, ByVal Odorant As Double, ByVal Injected As Double, ByVal Counted As Boolean, ByVal UType As Short, ByVal UMode As Short, ByVal HaveLimits As Boolean, ByVal LoLimit As Double, ByVal HiLimit As Double, ByVal Sum As LogSummary)
        Dim Text As String
        Dim Rate As Double
        Dim Tag As String

        If IsDOU Then
            Text = textDOU
            Tag = DOUTag & CStr(Ptr)
        Else
            Text = textLOU
            Tag = LOUTag & CStr(Ptr)
        End If
        Text = Text & " - " & bralalixFormat(Odorant, GetOUFormat(UType, UMode)) & " " & GetOUUnits(UType, UMode)

        If Flow > 0 Then
            Rate = LogInjectionRate(Injected, Flow, UMode)
            Text = Text & " @ " & bralalixFormat(Rate, "0.000") & " " & InjRateUnits(UType, UMode)
            If HaveLimits Then
                If Rate < LoLimit Then Text = Text & " <Low Injection Rate>"
                If Rate > HiLimit Then Text = Text & " <High Injection Rate>"
            End If
        End If

        If Counted Then Sum.AddUsage(Odorant, Injected, Flow, Rate)

        If (DisplayFlags And (recDOU Or recLOU)) <> 0 Then
            SetLogRowTime(AddLogRow(Text, Tag), RecDate, Sum)
        End If

    End Sub

    ''' <summary>
    ''' Odorant per flow in the unit's rate units: mode 1 as is, mode 2 times 277.78, mode 3 per
    ''' 0.0001 and mode 4 times 1000 per 0.001, as FillHOUScreen averages.
    ''' </summary>
    Private Function LogInjectionRate(ByVal Odorant As Double, ByVal Flow As Double, ByVal UMode As Short) As Double
        LogInjectionRate = 0
        If Flow <= 0 Then Exit Function
        Select Case UMode
            Case 2
                LogInjectionRate = Odorant * 277.77777777777777 / Flow
            Case 3
                LogInjectionRate = Odorant / (Flow * 0.0001)
            Case 4
                LogInjectionRate = Odorant * 1000 / (Flow * 0.001)
            Case Else
                LogInjectionRate = Odorant / Flow
        End Select
    End Function

    ''' <summary>
    ''' Unsigned big-endian value of Count bytes starting at Pos (1-based) of Data.
    ''' </summary>
    Private Function LogBEValue(ByVal Data As String, ByVal Pos As Integer, ByVal Count As Integer) As Double
        Dim i As Integer
        LogBEValue = 0
        For i = 0 To Count - 1
            LogBEValue = LogBEValue * 256.0# + Asc(Mid(Data, Pos + i, 1))
        Next i
    End Function

    ''' <summary>
    ''' The text of one N300 status bit, using the flag positions FillAlarmLogScreen shows: byte 1
    ''' running, standby, remote MM lock, alarm switch and battery; byte 2 pump and flow input;
    ''' byte 3 remote inhibit and verometer; byte 4 tank levels, expansion tank and odorant inlet.
    ''' IsAlarm is False for the non-alarm states.
    ''' </summary>
    Private Function N300FlagText(ByVal ByteNo As Integer, ByVal Mask As Integer, ByVal TurnedOn As Boolean, ByRef IsAlarm As Boolean) As String
        Dim OnText As String = ""
        Dim OffText As String = ""

        IsAlarm = True
        Select Case ByteNo
            Case 1
                Select Case Mask
                    Case &H80 : OnText = textSystemStarted : OffText = textSystemStopped : IsAlarm = False
                    Case &H40 : OnText = textStandbyOn : OffText = textStandbyOff : IsAlarm = False
                    Case &H20 : OnText = textAlarmSwitchOn : OffText = textAlarmSwitchOff
                    Case &H10 : OnText = textBatteryOn : OffText = textBatteryOff
                    Case &H2 : OnText = textMMLockOn : OffText = textMMLockOff : IsAlarm = False
                End Select
            Case 2
                N200N300FlowPumpText(Mask, OnText, OffText, IsAlarm)
            Case 3
                Select Case Mask
                    Case &H80 : OnText = textRemoteInhibitOn : OffText = textRemoteInhibitOff : IsAlarm = False
                    Case &H40 : OnText = textVerLeakOn : OffText = textVerLeakOff
                    Case &H20 : OnText = textVerFVOn : OffText = textVerFVOff
                    Case &H10 : OnText = textVerFRNAOn : OffText = textVerFRNAOff : IsAlarm = False
                    Case &H8 : OnText = textVerOFNAOn : OffText = textVerOFNAOff : IsAlarm = False
                    Case &H4 : OnText = textVerSFOn : OffText = textVerSFOff
                    Case &H2 : OnText = textVerNFOn : OffText = textVerNFOff
                    Case &H1 : OnText = textVerCableOn : OffText = textVerCableOff
                End Select
            Case 4
                Select Case Mask
                    Case &H80 : OnText = textTankHiOn : OffText = textTankHiOff
                    Case &H40 : OnText = textTankLoOn : OffText = textTankLoOff
                    Case &H20 : OnText = textExpHiOn : OffText = textExpHiOff
                    Case &H10 : OnText = textExpLoOn : OffText = textExpLoOff
                    Case &H8 : OnText = textExpCableOn : OffText = textExpCableOff
                    Case &H4 : OnText = textFVDiffHiOn : OffText = textFVDiffHiOff
                    Case &H2 : OnText = textFVDiffLoOn : OffText = textFVDiffLoOff
                    Case &H1 : OnText = textFVDiffCableOn : OffText = textFVDiffCableOff
                End Select
        End Select

        If TurnedOn Then N300FlagText = OnText Else N300FlagText = OffText

    End Function

    ''' <summary>
    ''' The text of one N200 alarm state bit, using the positions FillN200AlarmLogScreen shows:
    ''' byte 1 standby and alarm switch, byte 2 as the N300, byte 3 battery, tank low and
    ''' verometer. Bit &amp;H8 of byte 3 is over fill on type 4 units in modes 1 and 2 and
    ''' verometer leakage otherwise.
    ''' </summary>
    Private Function N200FlagText(ByVal ByteNo As Integer, ByVal Mask As Integer, ByVal TurnedOn As Boolean, ByVal UType As Short, ByVal UMode As Short, ByRef IsAlarm As Boolean) As String
        Dim OnText As String = ""
        Dim OffText As String = ""

        IsAlarm = True
        Select Case ByteNo
            Case 1
                Select Case Mask
                    Case &H80 : OnText = textStandbyOn : OffText = textStandbyOff : IsAlarm = False
                    Case &H40 : OnText = textAlarmSwitchOn : OffText = textAlarmSwitchOff
                End Select
            Case 2
                N200N300FlowPumpText(Mask, OnText, OffText, IsAlarm)
            Case 3
                Select Case Mask
                    Case &H80 : OnText = textBatteryOn : OffText = textBatteryOff
                    Case &H40 : OnText = textTankLoOn : OffText = textTankLoOff
                    Case &H20 : OnText = textVerFVOn : OffText = textVerFVOff
                    Case &H10 : OnText = textVerFROn : OffText = textVerFROff
                    Case &H8
                        If UType = 4 And (UMode = 1 Or UMode = 2) Then
                            OnText = textVerOFOn : OffText = textVerOFOff
                        Else
                            OnText = textVerLeakOn : OffText = textVerLeakOff
                        End If
                    Case &H4 : OnText = textVerSFOn : OffText = textVerSFOff
                    Case &H2 : OnText = textVerNFOn : OffText = textVerNFOff
                    Case &H1 : OnText = textVerCableOn : OffText = textVerCableOff
                End Select
        End Select

        If TurnedOn Then N200FlagText = OnText Else N200FlagText = OffText

    End Function

    ''' <summary>
    ''' The pump and flow input byte, laid out the same in both families.
    ''' </summary>
    Private Sub N200N300FlowPumpText(ByVal Mask As Integer, ByRef OnText As String, ByRef OffText As String, ByRef IsAlarm As Boolean)
        IsAlarm = True
        Select Case Mask
            Case &H80 : OnText = textPumpFailOn : OffText = textPumpFailOff
            Case &H40 : OnText = textOverPumpOn : OffText = textOverPumpOff
            Case &H20 : OnText = textUnderPumpOn : OffText = textUnderPumpOff
            Case &H10 : OnText = textLowFlowNAOn : OffText = textLowFlowNAOff : IsAlarm = False
            Case &H8 : OnText = textNoFlowNAOn : OffText = textNoFlowNAOff : IsAlarm = False
            Case &H4 : OnText = textLOSOn : OffText = textLOSOff
            Case &H2 : OnText = textOverFlowNAOn : OffText = textOverFlowNAOff : IsAlarm = False
            Case &H1 : OnText = textOverFlowOn : OffText = textOverFlowOff
        End Select
    End Sub

    ''' <summary>
    ''' Adds a row with empty time and date columns; SetLogRowTime fills them.
    ''' </summary>
    Private Function AddLogRow(ByVal EventText As String, ByVal Tag As String) As ListViewItem
        Dim Item As ListViewItem

        Item = frmMain.lvEventLog.Items.Add(EventText)
        Item.SubItems.Add("")
        Item.SubItems.Add("")
        Item.Tag = Tag
        AddLogRow = Item

    End Function

    Private Sub SetLogRowTime(ByVal Item As ListViewItem, ByVal Stamp As Date, ByVal Sum As LogSummary)
        Item.SubItems(1).Text = bralalixFormat(Stamp, "HH:mm:ss")
        Item.SubItems(2).Text = bralalixFormat(Stamp, "MM/dd/yyyy")
        Sum.NoteShown(Stamp)
    End Sub

    ''' <summary>
    ''' Writes the summary labels the text export and the print footer read: location, serial
    ''' number, the log's first and last record, the alarm count and the range of the listed rows,
    ''' and the odorant totals of the DOU/LOU records in the date range. Labels with nothing to show
    ''' keep the placeholders InitializeLogScreen set. Also sets curLogStart and curLogEnd.
    ''' </summary>
    Private Sub FillLogSummary(ByVal Location As String, ByVal SN As Integer, ByVal UType As Short, ByVal UMode As Short, ByVal Sum As LogSummary)
        With frmMain
            If Trim(Location) <> "" Then .lblLocation.Text = Trim(Location)
            If SN <> -1 Then .lblSerNum.Text = bralalixFormat(SN, "00000")
            If Sum.HaveLog Then
                curLogStart = Sum.LogStart
                curLogEnd = Sum.LogEnd
                .lblLogStart.Text = bralalixFormat(Sum.LogStart, "MM/dd/yyyy (HH:mm)")
                .lblLogEnd.Text = bralalixFormat(Sum.LogEnd, "MM/dd/yyyy (HH:mm)")
            End If
            .lblAlarmCt.Text = CStr(Sum.AlarmCount)
            If Sum.HaveShown Then
                .lblEventStart.Text = bralalixFormat(Sum.ShownStart, "MM/dd/yyyy (HH:mm)")
                .lblEventEnd.Text = bralalixFormat(Sum.ShownEnd, "MM/dd/yyyy (HH:mm)")
            End If
            If Sum.HaveUsage Then
                .lblTotalOdorant.Text = bralalixFormat(Sum.TotalOdorant, GetOUFormat(UType, UMode)) & " " & GetOUUnits(UType, UMode)
                If Sum.TotalFlow > 0 Then
                    .lblAvgInjRate.Text = bralalixFormat(LogInjectionRate(Sum.TotalInjected, Sum.TotalFlow, UMode), "0.000") & " " & InjRateUnits(UType, UMode)
                End If
            End If
            If Sum.HaveRate Then
                .lblLowInjRate.Text = bralalixFormat(Sum.LowRate, "0.000") & " " & InjRateUnits(UType, UMode)
                .lblHiInjRate.Text = bralalixFormat(Sum.HighRate, "0.000") & " " & InjRateUnits(UType, UMode)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Running totals of one ShowLogs pass.
    ''' </summary>
    Private Class LogSummary
        Public HaveLog As Boolean
        Public LogStart As Date
        Public LogEnd As Date
        Public HaveShown As Boolean
        Public ShownStart As Date
        Public ShownEnd As Date
        Public AlarmCount As Integer
        Public HaveUsage As Boolean
        Public TotalOdorant As Double
        Public TotalInjected As Double
        Public TotalFlow As Double
        Public HaveRate As Boolean
        Public LowRate As Double
        Public HighRate As Double

        Public Sub NoteRecord(ByVal Stamp As Date)
            If Not HaveLog Then
                LogStart = Stamp
                LogEnd = Stamp
                HaveLog = True
            Else
                If Stamp < LogStart Then LogStart = Stamp
                If Stamp > LogEnd Then LogEnd = Stamp
            End If
        End Sub

        Public Sub NoteShown(ByVal Stamp As Date)
            If Not HaveShown Then
                ShownStart = Stamp
                ShownEnd = Stamp
                HaveShown = True
            Else
                If Stamp < ShownStart Then ShownStart = Stamp
                If Stamp > ShownEnd Then ShownEnd = Stamp
            End If
        End Sub

        Public Sub AddUsage(ByVal Odorant As Double, ByVal Injected As Double, ByVal Flow As Double, ByVal Rate As Double)
            HaveUsage = True
            TotalOdorant = TotalOdorant + Odorant
            TotalInjected = TotalInjected + Injected
            TotalFlow = TotalFlow + Flow
            If Flow > 0 Then
                If Not HaveRate Then
                    LowRate = Rate
                    HighRate = Rate
                    HaveRate = True
                Else
                    If Rate < LowRate Then LowRate = Rate
                    If Rate > HighRate Then HighRate = Rate
                End If
            End If
        End Sub
    End Class

End Module
