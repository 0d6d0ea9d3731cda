Option Strict Off
Option Explicit On

Imports MM_N400.DateFix

Partial Public Module mdlLogs

    ''' <summary>
    ''' The N200 counterpart of AppendToLOG: merges the unit's temp log (the decoded copy of the
    ''' open type 1 MOD file, in the LOG2 layout) into exe\log\&lt;sn&gt;.log through a .tlg work
    ''' file. The log's records are kept as they are. The temp log's records are appended from the
    ''' one after the copy of the log's last dated record, or from the first one dated after it,
    ''' rewritten the way DeleteN200LOGRecords writes them: the previous type in the high nibble of
    ''' each type byte, alarm records only when the state changes and then one record per changed
    ''' bit, parameter records only when they change. The header takes the unit type and firmware
    ''' version from the temp log when it has them, and the date range at bytes 41-60 is rewritten.
    ''' The old log becomes .bak. Returns True when nothing is newer ("No records to Append."), and
    ''' False on any failure, which leaves the log untouched.
    ''' </summary>
    Public Function AppendToN200Log() As Boolean
        Dim sn As Integer
        Dim logFilename As String
        Dim logCTFilename As String
        Dim logtmpFilename As String
        Dim logFileNum As Short
        Dim tempFileNum As Short
        Dim outFileNum As Short
        Dim UnitMode As Short
        Dim CHour As Short
        Dim LogLength As Integer
        Dim TempLength As Integer
        Dim RecPos As Integer
        Dim RecLen As Integer
        Dim RecType As Integer
        Dim Hdr As String
        Dim Rec As String
        Dim Stamp As String
        Dim RecDate As Date
        Dim LogEndPos As Integer
        Dim PrevBlkType As Integer
        Dim HaveLogDate As Boolean
        Dim LastLogRec As String = ""
        Dim LastLogDate As Date
        Dim HaveDates As Boolean
        Dim FirstDate As Date
        Dim LastDate As Date
        Dim OldState As String = ""
        Dim OldParms As String = ""
        Dim NewState As String
        Dim AppendPos As Integer
        Dim SyncNext As Boolean
        Dim OutData As String
        Dim TempUnitType As Short

        AppendToN200Log = False

        On Error Resume Next
        Err.Clear()

        sn = ExtractSN(curFilename, curFileType)
        If sn = -1 Then Exit Function
        logFilename = My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(sn, "00000") & ".log"
        logCTFilename = My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(sn, "00000") & ".tlg"
        logtmpFilename = curTempFilename

        ' Record lengths and the DOU stamps follow the log's mode and contract hour.
        UnitMode = ExtractUnitMode(logFilename, ftypeLog2)
        If UnitMode = 0 Then Exit Function
        CHour = ExtractCHour(logFilename, ftypeLog2)
        If CHour = -1 Then Exit Function
        TempUnitType = ExtractUnitType(logtmpFilename, ftypeLog2)

        LogLength = FileLen(logFilename)
        TempLength = FileLen(logtmpFilename)
        If Err.Number <> 0 Then
            Err.Clear()
            Exit Function
        End If

        logFileNum = FreeFile()
        FileOpen(logFileNum, logFilename, OpenMode.Binary)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            Exit Function
        End If
        tempFileNum = FreeFile()
        FileOpen(tempFileNum, logtmpFilename, OpenMode.Binary)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(tempFileNum)
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            Exit Function
        End If

        '====================================
        ' Walk the log: its end marker, its last dated record, and the alarm state, parameters
        ' and record type the appended records carry on from.
        '====================================
        HaveDates = False
        HaveLogDate = False
        PrevBlkType = 0
        RecPos = 501
        Do
            Hdr = ExtractText2(logFileNum, RecPos, 1)
            If Hdr = "" Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                Exit Function
            End If
            RecType = Asc(Hdr) And 15
            RecLen = N200RecordLength(RecType, UnitMode)
            If RecLen = -1 Or (RecLen > 0 And RecPos + RecLen - 1 > LogLength) Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                Exit Function
            End If
            If RecLen = 0 Then
                LogEndPos = RecPos
                Exit Do
            End If
            Rec = ExtractText2(logFileNum, RecPos, RecLen)
            If Rec = "" Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                Exit Function
            End If
            If RecLen > 1 Then
                Stamp = N200RecordStamp(Rec, CHour)
                RecDate = CDate_US(Stamp)
                If Stamp = "" Or Err.Number <> 0 Then
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    Exit Function
                End If
                LastLogRec = Mid(Rec, 2)
                LastLogDate = RecDate
                HaveLogDate = True
                NoteN200Date(RecDate, HaveDates, FirstDate, LastDate)
            End If
            Select Case RecType
                Case nibAlarm
                    OldState = Chr(Asc(Mid(Rec, 7, 1)) And &HC0) & Mid(Rec, 8, 2)
                Case nibParam
                    OldParms = Mid(Rec, 7, 2) & Mid(Rec, 10, 38)
            End Select
            PrevBlkType = RecType
            RecPos = RecPos + RecLen
        Loop

        '====================================
        ' Walk the temp log: find where its new records start, and their dates.
        '====================================
        AppendPos = -1
        SyncNext = False
        RecPos = 501
        Do
            Hdr = ExtractText2(tempFileNum, RecPos, 1)
            If Hdr = "" Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                Exit Function
            End If
            RecType = Asc(Hdr) And 15
            RecLen = N200RecordLength(RecType, UnitMode)
            If RecLen = -1 Or (RecLen > 0 And RecPos + RecLen - 1 > TempLength) Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                Exit Function
            End If
            If RecLen = 0 Then Exit Do
            Rec = ExtractText2(tempFileNum, RecPos, RecLen)
            If Rec = "" Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                Exit Function
            End If
            ' An empty log takes every record; otherwise the record after the log's last one.
            If AppendPos = -1 And (SyncNext Or Not HaveLogDate) Then AppendPos = RecPos
            If RecLen > 1 Then
                Stamp = N200RecordStamp(Rec, CHour)
                RecDate = CDate_US(Stamp)
                If Stamp = "" Or Err.Number <> 0 Then
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    Exit Function
                End If
                If AppendPos = -1 Then
                    If RecDate > LastLogDate Then
                        AppendPos = RecPos
                    ElseIf RecDate = LastLogDate And Mid(Rec, 2) = LastLogRec Then
                        SyncNext = True
                    End If
                End If
                If AppendPos <> -1 Then NoteN200Date(RecDate, HaveDates, FirstDate, LastDate)
            End If
            RecPos = RecPos + RecLen
        Loop

        If AppendPos = -1 Then
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            FileClose(tempFileNum)
            Err.Clear()
            MsgBox("No records to Append.")
            AppendToN200Log = True
            Exit Function
        End If

        Err.Clear()
        Kill(logCTFilename)
        Err.Clear()
        outFileNum = FreeFile()
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            FileClose(tempFileNum)
            Err.Clear()
            Exit Function
        End If
        FileOpen(outFileNum, logCTFilename, OpenMode.Output)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(outFileNum)
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            FileClose(tempFileNum)
            Err.Clear()
            Exit Function
        End If

        '====================================
        ' Header: bytes 1-5 from the log, the unit type (byte 6) and firmware version (7-8) from
        ' the temp log when it has them, 9-40 from the log, the date range, 61-500 from the log.
        '====================================
        OutData = ExtractText2(logFileNum, 1, 5)
        If TempUnitType = 0 Then
            OutData = OutData & ExtractText2(logFileNum, 6, 1)
        Else
            OutData = OutData & ExtractText2(tempFileNum, 6, 1)
        End If
        If ExtractText2(tempFileNum, 7, 2) = vbNullChar & vbNullChar Then
            OutData = OutData & ExtractText2(logFileNum, 7, 2)
        Else
            OutData = OutData & ExtractText2(tempFileNum, 7, 2)
        End If
        OutData = OutData & ExtractText2(logFileNum, 9, 32)
        If Len(OutData) <> 40 Or Err.Number <> 0 Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If
        If Not HaveDates Then
            FirstDate = Now
            LastDate = Now
        End If
        ' Two 10-character fields, as DeleteN200LOGRecords and CreateN200RPTFile write them.
        OutData = OutData & bralalixFormat(FirstDate, "MM/dd/yy  ") & bralalixFormat(LastDate, "MM/dd/yy  ")
        Rec = ExtractText2(logFileNum, 61, 440)
        If Rec = "" Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If
        Print(outFileNum, OutData & Rec)
        If Err.Number <> 0 Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If

        ' The log's records are copied unchanged, without its end marker.
        If LogEndPos > 501 Then
            Rec = ExtractText2(logFileNum, 501, LogEndPos - 501)
            If Rec = "" Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            Print(outFileNum, Rec)
            If Err.Number <> 0 Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
        End If

        '====================================
        ' Append the temp log's new records and the end marker.
        '====================================
        RecPos = AppendPos
        Do
            Hdr = ExtractText2(tempFileNum, RecPos, 1)
            If Hdr = "" Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            RecType = Asc(Hdr) And 15
            RecLen = N200RecordLength(RecType, UnitMode)
            If RecLen = -1 Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            If RecLen = 0 Then
                Print(outFileNum, Chr(PrevBlkType * 16 + nibLogEnd))
                If Err.Number <> 0 Then
                    Err.Clear()
                    Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                    Exit Function
                End If
                Exit Do
            End If
            Rec = ExtractText2(tempFileNum, RecPos, RecLen)
            If Rec = "" Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If

            OutData = ""
            Select Case RecType
                Case nibLogStart
                    OutData = Rec
                    PrevBlkType = nibLogStart
                Case nibStartStop
                    OutData = Chr(PrevBlkType * 16 + nibStartStop) & Mid(Rec, 2, 8)
                    PrevBlkType = nibStartStop
                Case nibAlarm
                    NewState = Chr(Asc(Mid(Rec, 7, 1)) And &HC0) & Mid(Rec, 8, 2)
                    If NewState <> OldState Then
                        If OldState = "" Then OldState = Chr(0) & Chr(0) & Chr(0)
                        OutData = N200StateRecords(Rec, OldState, NewState, PrevBlkType)
                        OldState = NewState
                    End If
                Case nibParam
                    If Mid(Rec, 7, 2) & Mid(Rec, 10, 38) <> OldParms Then
                        OldParms = Mid(Rec, 7, 2) & Mid(Rec, 10, 38)
                        OutData = Chr(PrevBlkType * 16 + nibParam) & Mid(Rec, 2, 48)
                        PrevBlkType = nibParam
                    End If
                Case nibOU
                    OutData = Chr(PrevBlkType * 16 + nibOU) & Mid(Rec, 2)
                    PrevBlkType = nibOU
            End Select
            If OutData <> "" Then
                Print(outFileNum, OutData)
                If Err.Number <> 0 Then
                    Err.Clear()
                    Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                    Exit Function
                End If
            End If
            RecPos = RecPos + RecLen
        Loop

        FileClose(outFileNum)
        If Err.Number <> 0 Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If
        FileClose(tempFileNum)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            Exit Function
        End If
        FileClose(logFileNum)
        If Err.Number <> 0 Then
            Err.Clear()
            Exit Function
        End If

        If Not ReplaceLogWithMerged(logFilename, logCTFilename) Then Exit Function

        AppendToN200Log = True

    End Function

    ''' <summary>
    ''' The length of an N200 record from the low nibble of its header: 1 for type 0, 9 for 1 and
    ''' 2, 49 for 3, 137 (modes 1 and 2) or 17 for 4, 0 for the end marker (15) and -1 for any
    ''' other type.
    ''' </summary>
    Private Function N200RecordLength(ByVal RecType As Integer, ByVal UnitMode As Short) As Integer
        Select Case RecType
            Case nibLogStart
                N200RecordLength = 1
            Case nibLogEnd
                N200RecordLength = 0
            Case nibStartStop, nibAlarm
                N200RecordLength = 9
            Case nibParam
                N200RecordLength = 49
            Case nibOU
                If UnitMode = 1 Or UnitMode = 2 Then
                    N200RecordLength = 137
                Else
                    N200RecordLength = 17
                End If
            Case Else
                N200RecordLength = -1
        End Select
    End Function

    Private Sub NoteN200Date(ByVal RecDate As Date, ByRef HaveDates As Boolean, ByRef FirstDate As Date, ByRef LastDate As Date)
        If Not HaveDates Then
            FirstDate = RecDate
            LastDate = RecDate
            HaveDates = True
        Else
            If RecDate < FirstDate Then FirstDate = RecDate
            If RecDate > LastDate Then LastDate = RecDate
        End If
    End Sub

    ''' <summary>
    ''' Rewrites an N200 alarm record as one 9-byte record per bit that differs between OldState
    ''' and NewState, the way DeleteN200LOGRecords does: the type byte with the previous type in
    ''' its high nibble, bytes 2-6 of the record, a code byte (the top two state bits after the
    ''' change, plus 32 when the bit went on, plus 16, 8 or 0 for state byte 1, 2 or 3, plus the
    ''' bit index) and state bytes 2 and 3.
    ''' </summary>
    Private Function N200StateRecords(ByVal Rec As String, ByVal OldState As String, ByVal NewState As String, ByRef PrevBlkType As Integer) As String
        Dim OutData As String = ""
        Dim ByteNo As Integer
        Dim LastBit As Integer
        Dim T As Integer
        Dim iMask As Integer
        Dim Code As Integer

        For ByteNo = 1 To 3
            If ByteNo = 1 Then LastBit = 6 Else LastBit = 0
            For T = 7 To LastBit Step -1
                iMask = CInt(2 ^ T)
                If (Asc(Mid(OldState, ByteNo, 1)) And iMask) <> (Asc(Mid(NewState, ByteNo, 1)) And iMask) Then
                    OutData = OutData & Chr(16 * PrevBlkType + nibAlarm) & Mid(Rec, 2, 5)
                    PrevBlkType = nibAlarm
                    If (Asc(Mid(OldState, ByteNo, 1)) And iMask) = 0 Then
                        OldState = Left(OldState, ByteNo - 1) & Chr(Asc(Mid(OldState, ByteNo, 1)) Or iMask) & Mid(OldState, ByteNo + 1)
                        Code = 32
                    Else
                        OldState = Left(OldState, ByteNo - 1) & Chr(Asc(Mid(OldState, ByteNo, 1)) And (255 - iMask)) & Mid(OldState, ByteNo + 1)
                        Code = 0
                    End If
                    Select Case ByteNo
                        Case 1 : Code = Code + 16
                        Case 2 : Code = Code + 8
                    End Select
                    OutData = OutData & Chr((Asc(Mid(OldState, 1, 1)) And 192) + Code + T) & Mid(OldState, 2)
                End If
            Next T
        Next ByteNo

        N200StateRecords = OutData

    End Function

End Module
