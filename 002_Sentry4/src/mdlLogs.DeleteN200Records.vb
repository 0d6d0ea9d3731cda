' Removes log records dated on or before a cut-off day from the currently loaded log file, keeping
' the 500-byte header and rewriting the file in place. A first pass walks the variable-length
' records from byte 501, reading the type from each first byte and skipping records until one is
' dated after the cut-off. It also follows the board and text state so the kept part stays
' consistent. A second pass copies from that record on, re-encoding headers and turning board
' state changes into one record per changed bit. The result goes to a .tlg file, the original is
' renamed to .bak, and the .tlg is copied back under the original name with a new date range in
' the header.
Option Strict Off
Option Explicit On

Imports MM_N400.DateFix
Partial Public Module mdlLogs
    ''' <summary>
    ''' Returns True only after the whole rewrite and reload succeed. Records of types 1 to 4 whose
    ''' day is not after DateTo are dropped, and type 0 filler bytes are kept. The function works on
    ''' the module's curFilename, so a file must already be loaded.
    ''' </summary>
    Public Function DeleteN200LOGRecords(ByRef DateTo As Date) As Boolean

        ' With Resume Next, a failed call only sets Err and execution carries on. That is why
        ' every file operation below is followed by an Err.Number check, and why each cleanup step
        ' is followed by Err.Clear so a failing Close or Kill cannot trip a later check.
        On Error Resume Next
        Err.Clear()

        Dim LOGFILEID As Short
        Dim LOGFILEIDTMP As Short
        Dim LOGBLK As String
        Dim LOGFILENAME As String

        ' Reading 1 byte is enough to find a record's type and so its full length; 500 is the size
        ' of the header block that is copied unchanged.
        Const NUMBYTES2READHR As Integer = 1
        Const NUMBYTES2READLOG As Integer = 500

        Dim dBLK As Integer
        Dim dBLKDATE As Date

        Dim BytesRead As Integer

        Dim bData As Boolean
        Dim bData2 As Boolean
        Dim bData3 As Boolean


        Dim sDt As String
        Dim UnitMode As Short
        Dim CurHour As Short
        Dim TStmp As String
        Dim T As Integer
        Dim sStr3 As String

        Dim LogFileLen As Integer
        Dim LOGBLK2 As String

        Dim PrevBlkType As Short
        Dim OutDataBlk As String


        ' Setting False here first means every bare Exit Function below reports failure.
        DeleteN200LOGRecords = False
        ' 12/30/1899 is the OLE Automation zero date, the same value used below to mean "no date
        ' yet", so that cut-off is refused.
        If bralalixFormat(DateTo, "MM/dd/yyyy") = "12/30/1899" Then Exit Function

        ' UnitMode picks the length of type 4 records (137 bytes for modes 1 and 2, 17 otherwise);
        ' a zero result ends the call with False.
        UnitMode = ExtractUnitMode(curFilename, 4)
        If UnitMode = 0 Then Exit Function

        ' The hour read from the file name is used later to build timestamps for 137-byte type 4
        ' records, which take it in place of a byte from the record; -1 ends the call with False.
        CurHour = ExtractCHour(curFilename, 4)
        If CurHour = -1 Then Exit Function

        sDt = curFilename
        ' The work file has the same name with its last three characters replaced by "tlg", for
        ' example "unit1.log" becomes "unit1.tlg". Any file left from an earlier run is deleted
        ' first, and a missing file only sets Err.
        LOGFILENAME = Left(curFilename, Len(curFilename) - 3) & "tlg"
        Kill(LOGFILENAME)

        'Open File
        Err.Clear()
        LOGFILEID = FreeFile()
        If Err.Number Then Exit Function 'error on open file
        ' From here on, each failure closes whatever is open and deletes the partial .tlg, leaving
        ' the original file untouched.
        FileOpen(LOGFILEID, LOGFILENAME, OpenMode.Output)
        If Err.Number Then
            'error on open file
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            Kill(LOGFILENAME)
            Err.Clear()
            Exit Function
        End If
        LOGFILEIDTMP = FreeFile()
        FileOpen(LOGFILEIDTMP, sDt, OpenMode.Binary)
        If Err.Number Then
            'error on open file
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            Kill(LOGFILENAME)
            Err.Clear()
            Exit Function
        End If


        ' An empty string from ExtractText2 is treated as a read failure here and on every later
        ' read.
        LOGBLK = ExtractText2(LOGFILEIDTMP, 1, NUMBYTES2READLOG)
        If LOGBLK = "" Then 'error          
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            Kill(LOGFILENAME)
            Err.Clear()
            Exit Function
        End If
        ' Print, unlike PrintLine, adds no line terminator, so the output gets exactly the bytes
        ' read.
        Print(LOGFILEID, LOGBLK)
        If Err.Number Then
            'error on open file
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            Kill(LOGFILENAME)
            Err.Clear()
            Exit Function
        End If


        bData = True
        ' Records begin right after the 500-byte header; dBLK is a 1-based byte offset into the
        ' source file.
        dBLK = 501 'logver2  block 2 (normal seq for log2 data)


        ' Record lengths by type: 1 and 2 are 9 bytes, 3 is 49 bytes, and 4 is 17 or 137 bytes
        ' depending on UnitMode. Types 0 and 15 are single bytes.
        Const OURecLen As Integer = 17
        Const EventRecLen As Integer = 9
        Const ParamRecLen As Integer = 49
        Const HourlyOURecLen As Integer = 137

        ' Carried from the first pass into the second: the last text body seen, and the last two
        ' distinct 3-byte board states. The second pass compares against these, so dropping
        ' records does not lose the state they set.
        Dim OldTextBlk As String = ""
        Dim OldDateBlk As String = ""
        Dim OldDateBlk2 As String = ""


        'First Find DateRange 
        bData2 = False
        bData3 = False

        ' An OADate of 0 marks "not set yet"; the min/max updates below test for it before
        ' comparing.
        Dim DTSTART As Date = DateTime.FromOADate(0)
        Dim DTEND As Date = DateTime.FromOADate(0)

        ' First pass: advance over records dated on or before DateTo without writing them, and
        ' stop at the first later record or at the end marker.
        Do While bData
            'get the logfile block
            LOGBLK = ExtractText2(LOGFILEIDTMP, dBLK, NUMBYTES2READHR)
            If LOGBLK = "" Then 'error          
                Err.Clear()
                FileClose(LOGFILEID)
                Err.Clear()
                FileClose(LOGFILEIDTMP)
                Err.Clear()
                Kill(LOGFILENAME)
                Err.Clear()
                Return False
            End If
            ' Only the low nibble gives the type; the high nibble holds the previous record's
            ' type, as written below. For example, byte 0x31 is type 1 following a type 3 record.
            Select Case Asc(LOGBLK) And 15
                Case 0, 15
                    BytesRead = 1
                Case 1, 2
                    BytesRead = EventRecLen
                Case 3
                    BytesRead = ParamRecLen
                Case 4
                    If (UnitMode = 1) Or (UnitMode = 2) Then
                        BytesRead = HourlyOURecLen
                    Else
                        BytesRead = OURecLen
                    End If
                Case Else
                    Err.Clear()
                    FileClose(LOGFILEID)
                    Err.Clear()
                    FileClose(LOGFILEIDTMP)
                    Err.Clear()
                    Kill(LOGFILENAME)
                    Err.Clear()
                    Return False
            End Select

            ' With the length known, the whole record is read again from its first byte.
            LOGBLK2 = ExtractText2(LOGFILEIDTMP, dBLK, BytesRead)
            If LOGBLK2 = "" Then 'error          
                Err.Clear()
                FileClose(LOGFILEID)
                Err.Clear()
                FileClose(LOGFILEIDTMP)
                Err.Clear()
                Kill(LOGFILENAME)
                Err.Clear()
                Return False
            End If

            ' Only multi-byte records carry a timestamp; types 0 and 15 are 1 byte long and keep
            ' the previous dBLKDATE.
            If BytesRead > 2 Then
                ' The timestamp is assembled from record bytes 2 to 6: bytes 2 and 5 have their
                ' top two bits masked off, and a spacer byte is chosen by whether the BCD value of
                ' byte 4 is above 78.
                TStmp = Chr(Asc(Mid(LOGBLK2, 2, 1)) And 63) & Mid(LOGBLK2, 3, 1)
                sStr3 = Mid(LOGBLK2, 4, 1)
                If ConvBcd2Long(sStr3) > 78 Then TStmp = TStmp & Chr(25) Else TStmp = TStmp & " "
                ' For 137-byte records the hour is not taken from byte 5; the BCD of the hour from
                ' the file name is used instead.
                If BytesRead = HourlyOURecLen Then
                    TStmp = TStmp & Mid(LOGBLK2, 4, 1) & Chr(ConvByte2BCD(CByte(CurHour))) & Mid(LOGBLK2, 6, 1) & Chr(0)
                Else
                    TStmp = TStmp & Mid(LOGBLK2, 4, 1) & Chr(Asc(Mid(LOGBLK2, 5, 1)) And 63) & Mid(LOGBLK2, 6, 1) & Chr(0)
                End If

                TStmp = ExtractTimeStamp(TStmp)
                dBLKDATE = CDate_US(TStmp)
                ' A failed parse and an empty timestamp both abort, since a record without a date
                ' cannot be placed before or after the cut-off.
                If (Err.Number <> 0) Or (TStmp = "") Then
                    Err.Clear()
                    FileClose(LOGFILEID)
                    Err.Clear()
                    FileClose(LOGFILEIDTMP)
                    Err.Clear()
                    Kill(LOGFILENAME)
                    Err.Clear()
                    Return False
                End If
                ' The round trip through the MM/dd/yyyy pattern keeps only the calendar day, so
                ' records are compared with DateTo day by day.
                dBLKDATE = CDate_US(bralalixFormat(dBLKDATE, "MM/dd/yyyy"))
            End If

            Select Case Asc(LOGBLK) And 15
                Case 0
                    ' Type 0 bytes are copied even in this pass, so they survive the deletion.
                    Print(LOGFILEID, LOGBLK2)
                    PrevBlkType = 0
                    If Err.Number Then
                        'error on open file
                        Err.Clear()
                        FileClose(LOGFILEID)
                        Err.Clear()
                        FileClose(LOGFILEIDTMP)
                        Err.Clear()
                        Kill(LOGFILENAME)
                        Err.Clear()
                        Return False
                    End If
                    dBLK = dBLK + 1

                Case 15 'stop          
                    ' The end marker is rewritten with the previous type in its high nibble; after
                    ' a type 4 record it becomes 4*16+15 = 79.
                    Print(LOGFILEID, Chr(PrevBlkType * 16 + 15))
                    PrevBlkType = 15
                    If Err.Number Then
                        'error on open file
                        Err.Clear()
                        FileClose(LOGFILEID)
                        Err.Clear()
                        FileClose(LOGFILEIDTMP)
                        Err.Clear()
                        Kill(LOGFILENAME)
                        Err.Clear()
                        Return False
                    End If
                    bData = False
                    ' Setting -1 here means the file ended before any record passed the cut-off,
                    ' so the second pass does not run.
                    dBLK = -1

                Case 1 'time          
                    ' On the first record after the cut-off, dBLK is not advanced, so the second
                    ' pass starts by reading this same record. Its day seeds DTSTART.
                    If dBLKDATE.ToOADate > DateTo.ToOADate Then
                        bData = False
                        DTSTART = dBLKDATE
                    End If
                    If bData Then
                        dBLK = dBLK + 9
                    End If

                Case 2 'board

                    If dBLKDATE.ToOADate > DateTo.ToOADate Then
                        bData = False
                        DTSTART = dBLKDATE
                    End If
                    If bData Then
                        ' Board records are not written in this pass, but the state they set (the
                        ' top two bits of byte 7 plus bytes 8 and 9) is tracked. The state before
                        ' the last change is kept in OldDateBlk, and an empty value is replaced
                        ' with three zero bytes.
                        If OldDateBlk2 <> (Chr(Asc(Mid(LOGBLK2, 7, 1)) And 192) & Mid(LOGBLK2, 8, 2)) Then
                            OldDateBlk = OldDateBlk2
                            OldDateBlk2 = Chr(Asc(Mid(LOGBLK2, 7, 1)) And 192) & Mid(LOGBLK2, 8, 2)
                            If OldDateBlk = "" Then OldDateBlk = Chr(0) & Chr(0) & Chr(0)
                        End If
                        dBLK = dBLK + 9
                    End If

                Case 3 'text        
                    If dBLKDATE.ToOADate > DateTo.ToOADate Then
                        bData = False
                        DTSTART = dBLKDATE
                    End If
                    If bData Then
                        ' The text body (bytes 7-8 and 10-47) is remembered so that an unchanged
                        ' text record right after the cut-off is not written again.
                        If OldTextBlk <> (Mid(LOGBLK2, 7, 2) & Mid(LOGBLK2, 10, 38)) Then
                            OldTextBlk = Mid(LOGBLK2, 7, 2) & Mid(LOGBLK2, 10, 38)
                        End If

                        dBLK = dBLK + ParamRecLen
                    End If

                Case 4 'compact    
                    If dBLKDATE.ToOADate > DateTo.ToOADate Then
                        bData = False
                        DTSTART = dBLKDATE
                    End If
                    If bData Then
                        If (UnitMode = 1) Or (UnitMode = 2) Then
                            dBLK = dBLK + HourlyOURecLen
                        Else
                            dBLK = dBLK + OURecLen
                        End If
                    End If

                Case Else
                    Err.Clear()
                    FileClose(LOGFILEID)
                    Err.Clear()
                    FileClose(LOGFILEIDTMP)
                    Err.Clear()
                    Kill(LOGFILENAME)
                    Err.Clear()
                    Return False
            End Select
        Loop
        ' Both ends start at the first kept day, or at the zero date if nothing was kept, and are
        ' widened by the second pass.
        DTEND = DTSTART

        'All data Before the DeleteDate have now been Coppied 
        'We Must now Process Data Now and see if it needs to be written or Tossed 
        While Not dBLK = -1


            ' Second pass: every record from the cut-off on is written, with its first byte
            ' re-encoded against the output's own previous type, since dropped records change what
            ' precedes each one.
            LOGBLK = ExtractText2(LOGFILEIDTMP, dBLK, NUMBYTES2READHR)
            If LOGBLK = "" Then 'error          
                Err.Clear()
                FileClose(LOGFILEID)
                Err.Clear()
                FileClose(LOGFILEIDTMP)
                Err.Clear()
                Kill(LOGFILENAME)
                Err.Clear()
                Return False
            End If
            Select Case Asc(LOGBLK) And 15
                Case 0, 15
                    BytesRead = 1
                Case 1, 2
                    BytesRead = EventRecLen
                Case 3
                    BytesRead = ParamRecLen
                Case 4
                    If (UnitMode = 1) Or (UnitMode = 2) Then
                        BytesRead = HourlyOURecLen
                    Else
                        BytesRead = OURecLen
                    End If
                Case Else
                    Err.Clear()
                    FileClose(LOGFILEID)
                    Err.Clear()
                    FileClose(LOGFILEIDTMP)
                    Err.Clear()
                    Kill(LOGFILENAME)
                    Err.Clear()
                    Return False
            End Select
            LOGBLK2 = ExtractText2(LOGFILEIDTMP, dBLK, BytesRead)
            If LOGBLK2 = "" Then 'error          
                Err.Clear()
                FileClose(LOGFILEID)
                Err.Clear()
                FileClose(LOGFILEIDTMP)
                Err.Clear()
                Kill(LOGFILENAME)
                Err.Clear()
                Return False
            End If
            If BytesRead > 2 Then
                TStmp = Chr(Asc(Mid(LOGBLK2, 2, 1)) And 63) & Mid(LOGBLK2, 3, 1)
                sStr3 = Mid(LOGBLK2, 4, 1)
                If ConvBcd2Long(sStr3) > 78 Then TStmp = TStmp & Chr(25) Else TStmp = TStmp & " "
                If BytesRead = HourlyOURecLen Then
                    TStmp = TStmp & Mid(LOGBLK2, 4, 1) & Chr(ConvByte2BCD(CByte(CurHour))) & Mid(LOGBLK2, 6, 1) & Chr(0)
                Else
                    TStmp = TStmp & Mid(LOGBLK2, 4, 1) & Chr(Asc(Mid(LOGBLK2, 5, 1)) And 63) & Mid(LOGBLK2, 6, 1) & Chr(0)
                End If

                TStmp = ExtractTimeStamp(TStmp)
                dBLKDATE = CDate_US(TStmp)
                If (Err.Number <> 0) Or (TStmp = "") Then
                    Err.Clear()
                    FileClose(LOGFILEID)
                    Err.Clear()
                    FileClose(LOGFILEIDTMP)
                    Err.Clear()
                    Kill(LOGFILENAME)
                    Err.Clear()
                    Return False
                End If
                dBLKDATE = CDate_US(bralalixFormat(dBLKDATE, "MM/dd/yyyy"))
            End If

            Select Case Asc(LOGBLK) And 15
                Case 0
                    Print(LOGFILEID, LOGBLK2)
                    PrevBlkType = 0
                    If Err.Number Then
                        'error on open file
                        Err.Clear()
                        FileClose(LOGFILEID)
                        Err.Clear()
                        FileClose(LOGFILEIDTMP)
                        Err.Clear()
                        Kill(LOGFILENAME)
                        Err.Clear()
                        Return False
                    End If
                    dBLK = dBLK + 1

                Case 15 'stop
                    Print(LOGFILEID, Chr(PrevBlkType * 16 + 15))
                    PrevBlkType = 15
                    If Err.Number Then
                        'error on open file
                        Err.Clear()
                        FileClose(LOGFILEID)
                        Err.Clear()
                        FileClose(LOGFILEIDTMP)
                        Err.Clear()
                        Kill(LOGFILENAME)
                        Err.Clear()
                        Return False
                    End If
                    dBLK = -1

                Case 1 'time          
                    ' New header byte, then bytes 2-9 copied. For example, after a type 4 record
                    ' the header becomes 4*16+1 = 65.
                    OutDataBlk = Chr(PrevBlkType * 16 + 1) & Mid(LOGBLK2, 2, 8)

                    PrevBlkType = 1

                    Print(LOGFILEID, OutDataBlk)
                    If Err.Number Then
                        'error on open file
                        Err.Clear()
                        FileClose(LOGFILEID)
                        Err.Clear()
                        FileClose(LOGFILEIDTMP)
                        Err.Clear()
                        Kill(LOGFILENAME)
                        Err.Clear()
                        Return False
                    End If
                    ' DTSTART and DTEND track the earliest and latest day among written records;
                    ' the zero date counts as unset.
                    If (DTSTART.ToOADate = 0.0) Or (DTSTART.ToOADate > dBLKDATE.ToOADate) Then
                        DTSTART = dBLKDATE
                    End If
                    If (DTEND.ToOADate = 0.0) Or (DTEND.ToOADate < dBLKDATE.ToOADate) Then
                        DTEND = dBLKDATE
                    End If

                    dBLK = dBLK + 9

                Case 2 'board
                    ' Nothing is written for a board record unless its 3-byte state differs from
                    ' the last state seen.
                    If OldDateBlk2 <> (Chr(Asc(Mid(LOGBLK2, 7, 1)) And 192) & Mid(LOGBLK2, 8, 2)) Then
                        OldDateBlk = OldDateBlk2
                        OldDateBlk2 = Chr(Asc(Mid(LOGBLK2, 7, 1)) And 192) & Mid(LOGBLK2, 8, 2)
                        If OldDateBlk = "" Then OldDateBlk = Chr(0) & Chr(0) & Chr(0)

                        ' The state change is written as a series of 9-byte records, one per
                        ' changed bit. Each holds a header, the current record's bytes 2-6 (its
                        ' timestamp) and a 3-byte body. OldDateBlk is updated one bit at a time,
                        ' so each body shows the state after that single bit changes.
                        OutDataBlk = ""
                        For T = 7 To 6 Step -1
                            ' Only bits 7 and 6 of the first state byte are compared, matching the
                            ' 192 mask used when the state is stored.
                            Dim iMask As Byte = 2 ^ T
                            If (Asc(Mid(OldDateBlk, 1, 1)) And iMask) <> (Asc(Mid(OldDateBlk2, 1, 1)) And iMask) Then
                                OutDataBlk = OutDataBlk & Chr(16 * PrevBlkType + 2) & Mid(LOGBLK2, 2, 5)
                                PrevBlkType = 2
                                If (Asc(Mid(OldDateBlk, 1, 1)) And iMask) = 0 Then
                                    OldDateBlk = Chr(Asc(Mid(OldDateBlk, 1, 1)) Or iMask) & Mid(OldDateBlk, 2)
                                    ' Body code: the top two state bits, plus 32 if the bit was
                                    ' set, plus a group offset (16 for the first byte, 8 for the
                                    ' second, 0 for the third), plus the bit number. For example,
                                    ' bit 0 of the third byte turning on from an all-zero state
                                    ' gives 32, followed by bytes 0 and 1.
                                    OutDataBlk = OutDataBlk & Chr((Asc(Mid(OldDateBlk, 1, 1)) And 192) + 32 + 16 + T) & Mid(OldDateBlk, 2)
                                Else
                                    OldDateBlk = Chr(Asc(Mid(OldDateBlk, 1, 1)) And (255 - iMask)) & Mid(OldDateBlk, 2)
                                    OutDataBlk = OutDataBlk & Chr((Asc(Mid(OldDateBlk, 1, 1)) And 192) + 16 + T) & Mid(OldDateBlk, 2)
                                End If
                            End If
                        Next
                        ' The second state byte is checked for all eight bits, from high to low,
                        ' producing codes 8 to 15.
                        For T = 7 To 0 Step -1
                            Dim iMask As Byte = 2 ^ T
                            If (Asc(Mid(OldDateBlk, 2, 1)) And iMask) <> (Asc(Mid(OldDateBlk2, 2, 1)) And iMask) Then
                                OutDataBlk = OutDataBlk & Chr(16 * PrevBlkType + 2) & Mid(LOGBLK2, 2, 5)
                                PrevBlkType = 2
                                If (Asc(Mid(OldDateBlk, 2, 1)) And iMask) = 0 Then
                                    OldDateBlk = Left(OldDateBlk, 1) & Chr(Asc(Mid(OldDateBlk, 2, 1)) Or iMask) & Mid(OldDateBlk, 3)
                                    OutDataBlk = OutDataBlk & Chr((Asc(Mid(OldDateBlk, 1, 1)) And 192) + 32 + 8 + T) & Mid(OldDateBlk, 2)
                                Else
                                    OldDateBlk = Left(OldDateBlk, 1) & Chr(Asc(Mid(OldDateBlk, 2, 1)) And (255 - iMask)) & Mid(OldDateBlk, 3)
                                    OutDataBlk = OutDataBlk & Chr((Asc(Mid(OldDateBlk, 1, 1)) And 192) + 8 + T) & Mid(OldDateBlk, 2)
                                End If
                            End If
                        Next
                        ' The third state byte gives codes 0 to 7, so the three groups' codes
                        ' never overlap.
                        For T = 7 To 0 Step -1
                            Dim iMask As Byte = 2 ^ T
                            If (Asc(Mid(OldDateBlk, 3, 1)) And iMask) <> (Asc(Mid(OldDateBlk2, 3, 1)) And iMask) Then
                                OutDataBlk = OutDataBlk & Chr(16 * PrevBlkType + 2) & Mid(LOGBLK2, 2, 5)
                                PrevBlkType = 2
                                If (Asc(Mid(OldDateBlk, 3, 1)) And iMask) = 0 Then
                                    OldDateBlk = Left(OldDateBlk, 2) & Chr(Asc(Mid(OldDateBlk, 3, 1)) Or iMask)
                                    OutDataBlk = OutDataBlk & Chr((Asc(Mid(OldDateBlk, 1, 1)) And 192) + 32 + T) & Mid(OldDateBlk, 2)
                                Else
                                    OldDateBlk = Left(OldDateBlk, 2) & Chr(Asc(Mid(OldDateBlk, 3, 1)) And (255 - iMask))
                                    OutDataBlk = OutDataBlk & Chr((Asc(Mid(OldDateBlk, 1, 1)) And 192) + T) & Mid(OldDateBlk, 2)
                                End If
                            End If
                        Next
                        ' All records built for this state change are written together in one
                        ' Print.
                        Print(LOGFILEID, OutDataBlk)
                        If Err.Number Then
                            'error on open file
                            Err.Clear()
                            FileClose(LOGFILEID)
                            Err.Clear()
                            FileClose(LOGFILEIDTMP)
                            Err.Clear()
                            Kill(LOGFILENAME)
                            Err.Clear()
                            Return False
                        End If

                    End If
                    ' The date range is widened even when the board state was unchanged and
                    ' nothing was written.
                    If (DTSTART.ToOADate = 0.0) Or (DTSTART.ToOADate > dBLKDATE.ToOADate) Then
                        DTSTART = dBLKDATE
                    End If
                    If (DTEND.ToOADate = 0.0) Or (DTEND.ToOADate < dBLKDATE.ToOADate) Then
                        DTEND = dBLKDATE
                    End If
                    dBLK = dBLK + 9

                Case 3 'text          
                    ' A text record is written only if its body differs from the last one seen, so
                    ' repeated texts are dropped and do not widen the date range.
                    If OldTextBlk <> (Mid(LOGBLK2, 7, 2) & Mid(LOGBLK2, 10, 38)) Then
                        OldTextBlk = Mid(LOGBLK2, 7, 2) & Mid(LOGBLK2, 10, 38)
                        ' The new header byte plus the original bytes 2 to 49 keeps the record at
                        ' 49 bytes.
                        OutDataBlk = Chr(PrevBlkType * 16 + 3) & Mid(LOGBLK2, 2, ParamRecLen - 1)
                        PrevBlkType = 3
                        Print(LOGFILEID, OutDataBlk)
                        If Err.Number Then
                            'error on open file
                            Err.Clear()
                            FileClose(LOGFILEID)
                            Err.Clear()
                            FileClose(LOGFILEIDTMP)
                            Err.Clear()
                            Kill(LOGFILENAME)
                            Err.Clear()
                            Return False
                        End If

                        If (DTSTART.ToOADate = 0.0) Or (DTSTART.ToOADate > dBLKDATE.ToOADate) Then
                            DTSTART = dBLKDATE
                        End If
                        If (DTEND.ToOADate = 0.0) Or (DTEND.ToOADate < dBLKDATE.ToOADate) Then
                            DTEND = dBLKDATE
                        End If

                    End If
                    dBLK = dBLK + ParamRecLen

                Case 4 'compact        
                    ' The type 4 record is written with the new header byte and the rest
                    ' unchanged; dBLK advances by the record length that matches UnitMode.
                    If (UnitMode = 1) Or (UnitMode = 2) Then
                        OutDataBlk = Chr(16 * PrevBlkType + 4) & Mid(LOGBLK2, 2)
                        PrevBlkType = 4
                        Print(LOGFILEID, OutDataBlk)
                        If Err.Number Then
                            'error on open file
                            Err.Clear()
                            FileClose(LOGFILEID)
                            Err.Clear()
                            FileClose(LOGFILEIDTMP)
                            Err.Clear()
                            Kill(LOGFILENAME)
                            Err.Clear()
                            Return False
                        End If

                        If (DTSTART.ToOADate = 0.0) Or (DTSTART.ToOADate > dBLKDATE.ToOADate) Then
                            DTSTART = dBLKDATE
                        End If
                        If (DTEND.ToOADate = 0.0) Or (DTEND.ToOADate < dBLKDATE.ToOADate) Then
                            DTEND = dBLKDATE
                        End If
                        dBLK = dBLK + HourlyOURecLen
                    End If
                    ' A separate If is used for modes 3 and 4, so dBLK moves by the 17-byte length
                    ' only for them.
                    If (UnitMode = 3) Or (UnitMode = 4) Then
                        OutDataBlk = Chr(16 * PrevBlkType + 4) & Mid(LOGBLK2, 2)
                        PrevBlkType = 4
                        Print(LOGFILEID, OutDataBlk)
                        If Err.Number Then
                            'error on open file
                            Err.Clear()
                            FileClose(LOGFILEID)
                            Err.Clear()
                            FileClose(LOGFILEIDTMP)
                            Err.Clear()
                            Kill(LOGFILENAME)
                            Err.Clear()
                            Return False
                        End If

                        If (DTSTART.ToOADate = 0.0) Or (DTSTART.ToOADate > dBLKDATE.ToOADate) Then
                            DTSTART = dBLKDATE
                        End If
                        If (DTEND.ToOADate = 0.0) Or (DTEND.ToOADate < dBLKDATE.ToOADate) Then
                            DTEND = dBLKDATE
                        End If
                        dBLK = dBLK + OURecLen
                    End If

                Case Else
                    Err.Clear()
                    FileClose(LOGFILEID)
                    Err.Clear()
                    FileClose(LOGFILEIDTMP)
                    Err.Clear()
                    Kill(LOGFILENAME)
                    Err.Clear()
                    Return False
            End Select
        End While

        'Close File
        FileClose(LOGFILEID)
        ' The output is closed before anything is renamed, so the .tlg is complete on disk before
        ' it replaces the original.
        If (Err.Number <> 0) Then
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            Kill(LOGFILENAME)
            Err.Clear()
            Return False 'error on close file          
        End If
        FileClose(LOGFILEIDTMP)
        ' If the source fails to close, the call returns False without removing the finished .tlg.
        If (Err.Number <> 0) Then
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            Return False 'error on close file          
        End If
        'move the original file to backup
        Kill(Left(sDt, Len(sDt) - 3) & "bak")
        Err.Clear()
        ' Any older .bak is deleted first so the rename can succeed. Once the rename succeeds, failures delete
        ' the partial output at the original name and rename the .bak back, since sDt and
        ' curFilename name the same file.
        Rename(sDt, Left(sDt, Len(sDt) - 3) & "bak")
        ' If the rename fails, the original is still in place, so only the .tlg is removed.
        If Err.Number Then
            Err.Clear()
            Kill(LOGFILENAME)
            Err.Clear()
            Return False
        End If

        ' The .tlg's length sets how many bytes follow the 60-byte header prefix in the final
        ' copy.
        LogFileLen = FileLen(LOGFILENAME)

        'Open File
        LOGFILEIDTMP = FreeFile()
        ' From here on, the original name is free and the .bak holds the old data. Each failure
        ' deletes the partial file and renames the .bak back.
        FileOpen(LOGFILEIDTMP, LOGFILENAME, OpenMode.Binary)
        If Err.Number Then
            'error on open file
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            Kill(curFilename)
            Err.Clear()
            Rename(Left(curFilename, Len(curFilename) - 3) & "bak", curFilename)
            Err.Clear()
            Return False
        End If
        'Open File
        LOGFILEID = FreeFile()
        ' Output mode creates the file again under the original name.
        FileOpen(LOGFILEID, sDt, OpenMode.Output)
        If Err.Number Then
            'error on open file
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            Kill(curFilename)
            Err.Clear()
            Rename(Left(curFilename, Len(curFilename) - 3) & "bak", curFilename)
            Err.Clear()
            Return False
        End If

        'write history header info

        OutDataBlk = ExtractText2(LOGFILEIDTMP, 1, 40)
        ' The first 40 header bytes are copied as they are; bytes 41-60 are replaced by the new
        ' date range.
        If OutDataBlk = "" Then 'error
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            Kill(curFilename)
            Err.Clear()
            Rename(Left(curFilename, Len(curFilename) - 3) & "bak", curFilename)
            Err.Clear()
            Exit Function
        End If

        Print(LOGFILEID, OutDataBlk)
        If Err.Number Then
            'error on write file
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            Kill(curFilename)
            Err.Clear()
            Rename(Left(curFilename, Len(curFilename) - 3) & "bak", curFilename)
            Err.Clear()
            Exit Function
        End If
        ' If only one end was found, it is copied to the other. If neither was, both are set to
        ' the current moment.
        If (DTSTART.ToOADate = 0.0) Or (DTEND.ToOADate = 0.0) Then
            If (DTSTART.ToOADate = 0.0) And (DTEND.ToOADate <> 0.0) Then
                DTSTART = DTEND
            End If
            If (DTEND.ToOADate = 0.0) And (DTSTART.ToOADate <> 0.0) Then
                DTEND = DTSTART
            End If
            If (DTSTART.ToOADate = 0.0) And (DTEND.ToOADate = 0.0) Then
                DTSTART = Now
                DTEND = Now
            End If
        End If
        'Do Date Range block 
        OutDataBlk = bralalixFormat(DTSTART, "MM/dd/yy  ") & bralalixFormat(DTEND, "MM/dd/yy  ")
        ' Each date uses the "MM/dd/yy  " pattern, 10 characters, so the two together fill the 20
        ' header bytes 41 to 60, for example "01/05/24  01/09/24  ".
        Print(LOGFILEID, OutDataBlk)
        If Err.Number Then
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            Kill(curFilename)
            Err.Clear()
            Rename(Left(curFilename, Len(curFilename) - 3) & "bak", curFilename)
            Err.Clear()
            Exit Function
        End If

        ' Everything after the 60-byte prefix is copied in one read. For example, a 1000-byte .tlg
        ' gives 940 bytes starting at byte 61.
        OutDataBlk = ExtractText2(LOGFILEIDTMP, 61, LogFileLen - 60)
        If OutDataBlk = "" Then 'error
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            Kill(curFilename)
            Err.Clear()
            Rename(Left(curFilename, Len(curFilename) - 3) & "bak", curFilename)
            Err.Clear()
            Exit Function
        End If

        Print(LOGFILEID, OutDataBlk)
        If Err.Number Then
            Err.Clear()
            FileClose(LOGFILEIDTMP)
            Err.Clear()
            FileClose(LOGFILEID)
            Err.Clear()
            Kill(curFilename)
            Err.Clear()
            Rename(Left(curFilename, Len(curFilename) - 3) & "bak", curFilename)
            Err.Clear()
            Exit Function
        End If
        'close files       
        FileClose(LOGFILEID)
        ' Close and delete errors are cleared but do not cause a failure. The .bak is kept
        ' alongside the rewritten file.
        Err.Clear()
        FileClose(LOGFILEIDTMP)
        Err.Clear()
        Kill(LOGFILENAME)
        Err.Clear()

        ' The old file is closed and the rewritten file, under the same name, is loaded again
        ' before True is returned.
        CloseFile()
        LoadFile(sDt, 3)
        DeleteN200LOGRecords = True
        Exit Function

    End Function
End Module
