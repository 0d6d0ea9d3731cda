' Merges a unit's temp log into its stored binary log and swaps the merged file in as the new log.
' AppendToLOG checks both files' date ranges and copies the log header. It then copies log records
' up to the last interval record and merges that record with the temp record of equal timestamp.
' The rest of both logs follows into a .tlg work file. Status records are rewritten as one record
' per changed state bit, and unchanged temperature records are dropped. ReplaceLogWithMerged swaps
' the files in, closeFiles cleans up a failed run, and curFilename, curFileType, curTempFilename,
' reclParm and curDOULen must be set first.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports MM_N400.DateFix
Partial Public Module mdlLogs
    ''' <summary>
    ''' Returns True after a successful merge and swap, and also when the log already reaches past
    ''' the temp log so nothing is appended; every other exit returns False. Both logs are walked as
    ''' runs of records whose first byte is a tag fixing the length: &amp;H1 is 2 bytes, &amp;H4 is
    ''' reclParm, &amp;H8 and &amp;H10 are 14, &amp;H20 is curDOULen, &amp;H40 is 18, and &amp;H2
    ''' ends the records.
    ''' </summary>
    Public Function AppendToLOG() As Boolean
        ' Cursor of the one-time forward search in the temp log; -1 ends that search.
        Dim loc_startLoc As Integer
        ' The temp-log cursor kept in step with the log as records are matched; the temp records
        ' from it onward are what the last loop copies.
        Dim startLoc As Integer
        Dim tmpStr As String
        Dim logParamH As String
        Dim logParam As String
        Dim logTempParam As String
        Dim logstr As String
        Dim segTemperature As String
        Dim logFileNum As Short
        Dim tempFileNum As Short
        ' File number of the .tlg work file, opened for output only after the date check passes.
        Dim outFileNum As Short
        ' Read position in the log; records start at 402, and -1 marks that the end tag was
        ' reached during the first scan.
        Dim lognumstart As Integer
        Dim logFilename As String
        Dim logtmpFilename As String
        Dim logCTFilename As String
        ' First holds the serial number, is then reused as a byte position for the backward scan,
        ' and later as a byte index inside the status expansion loops.
        Dim sn As Integer
        Dim itmpStr As String
        Dim tmpByte As Byte
        Dim tmpInteger As Integer
        Dim tempstamp As String
        Dim comp_tempStamp As String
        Dim tempdate As Date
        Dim newtempdate As Date
        Dim loc_tempdate As Date
        Dim logdate As Date
        Dim templogdate As Date
        ' Room for up to 24 nine-byte interval slots, indexes 0 to 23, for the merged interval
        ' record.
        Dim tempparams(23) As String
        Dim tmp_tempparams As Integer
        Dim tmp_tempparams2 As Integer
        ' The three sums become the 4-byte big-endian fields at bytes 9, 13 and 17 of the merged
        ' interval record.
        Dim sum_tempparams As Integer
        Dim sum2_tempparams As Integer
        Dim sum3_tempparams As Integer
        ' Last slot index of the merged interval record, set from ivlnum; for any ivlnum other
        ' than 1 to 4 it stays 0, so one slot is merged.
        Dim y As Integer
        Dim tmpReclen As Integer
        Dim tempReclen As Integer
        Dim ivlnum As Short
        ' Set by the backward scan to the position where forward copying stops; -1 means no
        ' stopping point was found.
        Dim line_end As Integer
        Dim j As Integer
        Dim brdtype As Short
        ' Compared with two NUL characters to choose which file supplies header bytes 7 and 8.
        Dim protype As String
        Dim enddate As Date
        Dim begdate As Date
        Dim currString As String
        Dim comp_currString As String
        Dim done As Boolean
        ' Records that a leading &H4 record of the temp log was stepped over while fetching a
        ' candidate.
        Dim firstentry As Boolean
        ' Turns True once a temp candidate other than an &H1 record has matched a log record; it
        ' blocks the timestamp search and the cursor rewind after the first copy loop.
        Dim lineFound As Boolean
        ' Turns True once a candidate tag other than &H1 or &H2 is read, so at most one &H4 record
        ' is ever stepped over.
        Dim recordSeen As Boolean
        Dim found As Boolean
        ' Limits the timestamp search of the temp log to a single run per merge.
        Dim searched As Boolean
        ' The current temp-log candidate record; an empty value means the next candidate must be
        ' fetched at startLoc.
        Dim tmpLine As String
        ' A loop-continue flag reused by each scan and copy loop in turn.
        Dim removeEntry As Boolean
        ' Eight NUL characters: a log interval slot whose first 8 bytes equal this counts as empty
        ' and is taken from the temp log instead.
        Dim nullStr As String = Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0)

        ' An empty logParam means no earlier status state exists, so the first status record is
        ' compared against itself; an empty segTemperature means no temperature data has been
        ' seen, so the first &H4 record compared differs from it unless its own data is empty.
        logParam = ""
        segTemperature = ""
        AppendToLOG = False

        ' From here every runtime error is swallowed, so failures are detected only through
        ' Err.Number or through an empty string from the extract helpers.
        On Error Resume Next
        Err.Clear()

        ' A serial number of -1 ends the run with False before any file is touched.
        sn = ExtractSN(curFilename, curFileType)
        If sn = -1 Then
            Exit Function
        End If
        ' The log and the .tlg work file share one base name, built from the serial with
        ' bralalixFormat and the pattern "00000", in the log folder under the application
        ' directory.
        logFilename = My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(sn, "00000") & ".log"
        logCTFilename = My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(sn, "00000") & ".tlg"
        logtmpFilename = curTempFilename
        ' The temp log's header is read before FileOpen below locks the file against ExtractText.
        brdtype = ExtractUnitType(logtmpFilename, 5)
        ' protype and brdtype come from the temp log's header and later pick which file supplies
        ' header bytes 5, 7 and 8.
        protype = ExtractFWVer(logtmpFilename, 5)

        ' ivlnum later fixes how many interval slots the merged record holds; -1 aborts before
        ' either file is opened.
        ivlnum = ExtractHOUIvl(curFilename, curFileType)
        If ivlnum = -1 Then
            Exit Function
        End If

        '====================================
        'Consistancy checks.
        '      Verify that the first and last records in
        '         log and temp log are present.
        '      Verify that the temp log does not start after the
        '         log ends.
        'If any check fails then skip adding data.
        '====================================
        logFileNum = FreeFile()
        ' Binary mode lets ExtractText2 read any byte range by position; if the log cannot be
        ' opened there is nothing to append to, so the run returns False.
        FileOpen(logFileNum, logFilename, OpenMode.Binary)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            Exit Function
        End If
        tempFileNum = FreeFile()
        ' A failure to open the temp log also closes the log that is already open.
        FileOpen(tempFileNum, logtmpFilename, OpenMode.Binary)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(tempFileNum)
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            Exit Function
        End If

        '===========Verify that the first and last records in
        '           log and temp log are present.
        ' -- find the first and last record dates in the log
        lognumstart = 402
        ' OADate 0 is the not-yet-set marker for both bounds, so a log with no timestamped records
        ' leaves both at it and skips the date check below.
        begdate = Date.FromOADate(0)
        enddate = Date.FromOADate(0)

        Do
            ' Reads the one-byte tag at the cursor; an empty read means the cursor ran past the
            ' data before an end tag, and the run stops.
            currString = ExtractText2(logFileNum, lognumstart, 1)
            If currString = "" Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                Exit Function
            End If
            ' The tag alone fixes the record's length, so a tag missing from this table leaves no
            ' way to find the next record and the run stops.
            Select Case Asc(currString)
                Case &H1
                    tmpReclen = 2
                Case &H2
                    ' The end tag has no length of its own; -1 in the cursor ends the scan.
                    lognumstart = -1     'No more entries
                Case &H4
                    tmpReclen = reclParm
                Case &H8, &H10
                    tmpReclen = 14
                Case &H20
                    tmpReclen = curDOULen
                Case &H40
                    tmpReclen = 18
                Case Else
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    Exit Function
            End Select
            If lognumstart = -1 Then
                Exit Do
            End If
            ' An empty read of the full record means the file ends inside it.
            tmpStr = ExtractText2(logFileNum, lognumstart, tmpReclen)
            If tmpStr = "" Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                Exit Function
            End If
            ' Records longer than 7 bytes carry a 7-byte timestamp at bytes 2 to 8, which
            ' ExtractTimeStamp turns into text for CDate_US; the 2-byte &H1 record has none and is
            ' only stepped over.
            If tmpReclen > 7 Then
                tempstamp = Mid(tmpStr, 2, 7)
                comp_tempStamp = ExtractTimeStamp(tempstamp)
                ' A stamp that ExtractTimeStamp cannot turn into text stops the run rather than
                ' leaving the date range incomplete.
                If comp_tempStamp = "" Then
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    Exit Function
                End If
                ' The first timestamp seeds both bounds and later ones widen them, so begdate ends
                ' as the earliest and enddate as the latest stamp in the log whatever the record
                ' order.
                If begdate = Date.FromOADate(0) Then
                    begdate = CDate_US(comp_tempStamp)
                End If
                If enddate = Date.FromOADate(0) Then
                    enddate = CDate_US(comp_tempStamp)
                End If
                If begdate.ToOADate > CDate_US(comp_tempStamp).ToOADate Then
                    begdate = CDate_US(comp_tempStamp)
                End If
                If enddate.ToOADate < CDate_US(comp_tempStamp).ToOADate Then
                    enddate = CDate_US(comp_tempStamp)
                End If

            End If
            lognumstart = lognumstart + tmpReclen
        Loop Until lognumstart = -1

        ' The temp log is walked with the same tag table, but only its latest stamp is kept, in
        ' newtempdate.
        startLoc = 402
        ' -- find the last record in the temp log
        newtempdate = Date.FromOADate(0)

        Do
            comp_currString = ExtractText2(tempFileNum, startLoc, 1)
            If comp_currString = "" Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                Exit Function
            End If
            Select Case Asc(comp_currString)
                Case &H1
                    tempReclen = 2
                Case &H2
                    startLoc = -1    'No more entries
                Case &H4
                    tempReclen = reclParm
                Case &H8, &H10
                    tempReclen = 14
                Case &H20
                    tempReclen = curDOULen
                Case &H40
                    tempReclen = 18
                Case Else
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    Exit Function
            End Select
            If startLoc = -1 Then
                Exit Do
            End If
            tmpLine = ExtractText2(tempFileNum, startLoc, tempReclen)
            If tmpLine = "" Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                Exit Function
            End If
            If tempReclen > 7 Then
                tempstamp = Mid(tmpLine, 2, 7)
                comp_tempStamp = ExtractTimeStamp(tempstamp)
                If comp_tempStamp = "" Then
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    Exit Function
                End If
                If newtempdate = Date.FromOADate(0) Then
                    newtempdate = CDate_US(comp_tempStamp)
                End If
                ' Keeps the later of the stored and current stamps, so record order in the temp
                ' log does not matter.
                If newtempdate.ToOADate < CDate_US(comp_tempStamp).ToOADate Then
                    newtempdate = CDate_US(comp_tempStamp)
                End If

            End If
            startLoc = startLoc + tempReclen
        Loop Until startLoc = -1

        ' Since begdate is never later than enddate, the inner test holds whenever the log's
        ' latest stamp is later than the temp log's latest. A log ending one hour after the temp
        ' log gives the message and True, while equal ends go on to the merge. A temp log with no
        ' stamps leaves newtempdate at OADate 0, so it triggers for any log stamp later than that
        ' marker.
        If begdate <> Date.FromOADate(0) And enddate <> Date.FromOADate(0) Then
            If begdate.ToOADate > newtempdate.ToOADate Or enddate.ToOADate > newtempdate.ToOADate Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                ' This outcome counts as success: nothing is written and the log is left as it is.
                MsgBox("No records to Append.")
                AppendToLOG = True
                Exit Function
            End If
        End If

        Err.Clear()
        ' Deletes a .tlg left by an earlier run; the error raised when none exists is cleared on
        ' the next line.
        Kill(logCTFilename)
        Err.Clear()
        outFileNum = FreeFile()
        ' FreeFile raises an error when no file number is free, which leaves no handle for the
        ' work file.
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            FileClose(tempFileNum)
            Err.Clear()
            Exit Function
        End If
        ' Output mode starts the work file empty; Print writes each string as given with no line
        ' break, so the records follow one another as in the binary logs.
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

        ' Format for temp log file header
        '	Header line 1
        '	Header line 2
        '	Unit Type
        '	Firmware Version
        '	hou interval
        '	hou "steps"
        '	spare
        '	# Bytes Same
        '	# Bytes SN

        '--All of the log header information stays the same just copy
        '     and paste it in the temp log.

        '  Copy the first two lines from the old log
        '  to the new log.  These lines are the same
        '  for the temp log.
        tmpStr = ExtractText2(logFileNum, 1, 4)
        ' Header bytes 1 to 4 come from the log unchanged; an empty read aborts, and closeFiles
        ' removes the work file.
        If tmpStr = "" Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If
        ' Any write error aborts through closeFiles, which also deletes the partial .tlg.
        Print(outFileNum, tmpStr)
        If Err.Number <> 0 Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If

        ' Parse for third line (unit type)
        '   if sentinel then use value in temp log
        '   else use value in log.

        If brdtype = 0 Then
            ' A brdtype of 0 keeps the log's byte 5; any other value takes byte 5 from the temp
            ' log.
            tmpStr = ExtractText2(logFileNum, 5, 1)
        Else
            tmpStr = ExtractText2(tempFileNum, 5, 1)
        End If
        If tmpStr = "" Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If
        Print(outFileNum, tmpStr)
        If Err.Number <> 0 Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If

        ' Parse for fourth line (protype)

        tmpStr = ExtractText2(logFileNum, 6, 1)
        ' Byte 6, read just above, always comes from the log.
        If tmpStr = "" Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If
        Print(outFileNum, tmpStr)
        If Err.Number <> 0 Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If

        ' Parse for fifth line (iv1)
        '   if the temp log has a firmware version then use value in temp log
        '   else use value in log.

        If protype = vbNullChar & vbNullChar Then
            tmpStr = ExtractText2(logFileNum, 7, 2)
        Else
            tmpStr = ExtractText2(tempFileNum, 7, 2)
        End If
        If tmpStr = "" Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If
        Print(outFileNum, tmpStr)
        If Err.Number <> 0 Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If

        '  read the 9th line from the a file, should be the low trace.
        tmpStr = ExtractText2(logFileNum, 9, 392)
        ' The 392 bytes starting at position 9, up to position 400, are copied from the log as one
        ' block.
        If tmpStr = "" Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If
        Print(outFileNum, tmpStr)
        If Err.Number <> 0 Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If

        '  Get the last record number (end of file), it is the starting point from which to parse our data.

        sn = FileLen(logFilename) - 1

        ' sn now holds the log's length minus 1, so the first two-byte read below covers the last
        ' two bytes of the file.
        If Err.Number <> 0 Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If

        '  Search for the last "line end" in the log file, starting at sn.  This is where the new log file
        '  will be formed in sync with file.
        removeEntry = True

        ' Walks back one record at a time from the file's end. Take a log that ends in an interval
        ' record of curDOULen bytes followed by the &H2 tag at position F. The first read at F-1
        ' sees &H20 then &H2, sets line_end to F-1 and steps back curDOULen. The next read has the
        ' interval's leading &H20 on the right, so line_end becomes the byte before that record
        ' and the scan stops.
        line_end = -1
        Do
            ' Two bytes are read so one pass sees both sides of a record boundary.
            currString = ExtractText2(logFileNum, sn, 2)
            If currString = "" Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            ' The right byte is the leading tag of the record just stepped over, or the end tag on
            ' the first pass. &H1 stops without moving line_end, &H2 marks a candidate end, and
            ' &H20 marks the byte before an interval record and stops.
            Select Case Asc(Right(currString, 1))
                Case 1
                    removeEntry = False
                Case 2
                    line_end = sn
                Case 32
                    line_end = sn
                    removeEntry = False
            End Select
            If removeEntry = True Then
                ' The left byte is the closing tag of the record before the boundary. Stepping
                ' back by that tag's length relies on records ending with the tag they begin with,
                ' as the records written below do.
                Select Case Asc(Left(currString, 1))
                    Case 1
                        sn = sn - 2
                    Case 8, &H10
                        sn = sn - 14
                    Case 4
                        sn = sn - reclParm
                    Case 32
                        sn = sn - curDOULen
                    Case 64
                        sn = sn - 18
                    ' An unrecognised closing tag means the position is not on a record boundary,
                    ' so the run aborts and deletes the work file.
                    Case Else
                        Err.Clear()
                        FileClose(logFileNum)
                        Err.Clear()
                        FileClose(tempFileNum)
                        Err.Clear()
                        FileClose(outFileNum)
                        Err.Clear()
                        Kill(logCTFilename)
                        Err.Clear()
                        Exit Function
                End Select
            End If
            ' Dropping below the record area while still searching means no stopping point exists,
            ' so the run aborts.
            If removeEntry = True And sn < 401 Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
        Loop While removeEntry = True

        ' line_end stays -1 when the scan stopped at an &H1 record before passing any &H2 or &H20
        ' byte.
        If line_end = -1 Then
            Err.Clear()
            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
            Exit Function
        End If

        '  Copy the log records up to the "line end" into the new file and
        '  find the matching location in the temp file.
        startLoc = 402
        ' Both cursors start at the first record; the flags below track how the temp cursor has
        ' been placed so far.
        lognumstart = 402
        removeEntry = True
        tmpLine = ""
        lineFound = False
        recordSeen = False
        firstentry = False
        searched = False
        Do
            ' Each log record before line_end is copied to the work file, while the temp cursor
            ' moves past temp records that duplicate the copied ones.
            currString = ExtractText2(logFileNum, lognumstart, 1)
            If currString = "" Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If

            Select Case Asc(currString)
                Case &H1
                    tmpReclen = 2
                Case &H4
                    tmpReclen = reclParm
                Case &H10
                    tmpReclen = 14
                Case &H8
                    tmpReclen = 14
                Case &H20
                    tmpReclen = curDOULen
                Case &H40
                    tmpReclen = 18
                Case Else
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    FileClose(outFileNum)
                    Err.Clear()
                    Kill(logCTFilename)
                    Err.Clear()
                    Exit Function
            End Select
            tmpStr = ExtractText2(logFileNum, lognumstart, tmpReclen)
            If tmpStr = "" Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            '  store the first location record temporarily.
            If tmpLine = "" Then
                ' A new temp candidate is fetched only after the previous one matched or the
                ' search moved the cursor.
                comp_currString = ExtractText2(tempFileNum, startLoc, 1)
                If comp_currString = "" Then
                    Err.Clear()
                    Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                    Exit Function
                End If
                found = False
                ' The first &H4 record met before any other record tag is stepped over, and the
                ' next tag is read in its place; any other tag, or a later &H4, becomes the
                ' candidate.
                Do
                    Select Case Asc(comp_currString)
                        Case &H1
                            tempReclen = 2
                            found = True
                        Case &H4
                            tempReclen = reclParm
                            If Not recordSeen Then
                                firstentry = True
                                startLoc = startLoc + reclParm
                                comp_currString = ExtractText2(tempFileNum, startLoc, 1)
                                If comp_currString = "" Then
                                    Err.Clear()
                                    Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                                    Exit Function
                                End If
                            Else
                                found = True
                            End If
                            recordSeen = True
                        Case &H10
                            tempReclen = 14
                            recordSeen = True
                            found = True
                        Case &H8
                            tempReclen = 14
                            recordSeen = True
                            found = True
                        Case &H20
                            tempReclen = curDOULen
                            recordSeen = True
                            found = True
                        Case &H40
                            tempReclen = 18
                            recordSeen = True
                            found = True
                        ' The end tag becomes a 1-byte candidate, which the equality and prefix
                        ' tests below cannot match against a longer log record.
                        Case &H2
                            tempReclen = 1
                            found = True
                        Case Else
                            Err.Clear()
                            FileClose(logFileNum)
                            Err.Clear()
                            FileClose(tempFileNum)
                            Err.Clear()
                            FileClose(outFileNum)
                            Err.Clear()
                            Kill(logCTFilename)
                            Err.Clear()
                            Exit Function
                    End Select
                Loop Until found
                tmpLine = ExtractText2(tempFileNum, startLoc, tempReclen)
                If tmpLine = "" Then
                    Err.Clear()
                    Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                    Exit Function
                End If
            End If
            ' Copies the log record to the work file and notes the temperature data and status
            ' state it leaves behind for later comparisons.
            logstr = ""
            Select Case Asc(currString)
                Case &H1
                    ' A 2-byte &H1 record is written with a NUL byte in front of it.
                    logstr = Chr(0) & tmpStr
                Case &H4
                    logstr = tmpStr
                    ' Bytes 9 to 129 are the temperature data; the last copied value decides
                    ' whether later &H4 records are written.
                    segTemperature = Mid(tmpStr, 9, 121)
                Case &H8, &H10
                    logstr = tmpStr
                    ' Bytes 9 to 12 are the 4-byte status state. For &H8 records, And 242 clears
                    ' bits 1, 4 and 8 of the first byte. The status expansion below clears those
                    ' same bits right after emitting them, so they are not carried as state.
                    logParam = Mid(tmpStr, 9, 4)
                    If Asc(currString) = &H8 Then
                        logParam = Chr(Asc(Left(logParam, 1)) And 242) & Right(logParam, 3)
                    End If
                Case &H20, &H40
                    logstr = tmpStr
                Case Else
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    FileClose(outFileNum)
                    Err.Clear()
                    Kill(logCTFilename)
                    Err.Clear()
                    Exit Function
            End Select
            ' Every log record before line_end is written whether or not the temp log holds a
            ' copy; matching only moves the temp cursor.
            Print(outFileNum, logstr)
            If Err.Number <> 0 Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            ' A log record matches the temp candidate in three cases. The bytes can be identical.
            ' The candidate can be an &H8 status record whose bytes between the two tags equal the
            ' log record's, so an &H10 copy of the same status still matches. Or the candidate can
            ' have the same tag and timestamp (the first 8 bytes): an interval record, or a status
            ' record that an earlier append stored as one record per change.
            found = False
            If tmpStr = tmpLine Then
                found = True
            End If
            If Not found And Len(tmpStr) > 2 And Len(tmpLine) > 2 Then
                If Asc(Left(tmpLine, 1)) = 8 And Mid(tmpStr, 2, Len(tmpStr) - 2) = Mid(tmpLine, 2, Len(tmpLine) - 2) Then
                    found = True
                End If
            End If
            If Not found And Len(tmpStr) > 8 And Len(tmpLine) > 8 Then
                If Left(tmpStr, 8) = Left(tmpLine, 8) Then
                    found = True
                End If
            End If
            If found Then
                ' A match steps the temp cursor past the candidate by the candidate's own length.
                ' An &H1 match does not set lineFound, so the search and the rewind stay possible
                ' after one.
                Select Case Asc(comp_currString)
                    Case &H1
                        startLoc = startLoc + 2
                    Case &H4
                        lineFound = True
                        startLoc = startLoc + reclParm
                    Case &H10
                        lineFound = True
                        startLoc = startLoc + 14
                    Case &H8
                        lineFound = True
                        startLoc = startLoc + 14
                    Case &H20
                        lineFound = True
                        startLoc = startLoc + curDOULen
                    Case &H40
                        lineFound = True
                        startLoc = startLoc + 18
                    Case Else
                        Err.Clear()
                        FileClose(logFileNum)
                        Err.Clear()
                        FileClose(tempFileNum)
                        Err.Clear()
                        FileClose(outFileNum)
                        Err.Clear()
                        Kill(logCTFilename)
                        Err.Clear()
                        Exit Function
                End Select
                tmpLine = ""
            End If
            ' Runs on the first mismatch if no real record has matched yet, the candidate is not
            ' an &H1 record, and no search has run.
            If Not found And Not lineFound And Not (Asc(comp_currString) = 1) And Not searched Then
                '  search the temp log for the first record at or after this log record
                loc_startLoc = startLoc
                ' The search is keyed on the current log record's timestamp; if that cannot be
                ' read or parsed, loc_startLoc becomes -1, the loop is skipped, and searched is
                ' still set.
                tempstamp = Mid(tmpStr, 2, 7)
                comp_tempStamp = ExtractTimeStamp(tempstamp)
                If comp_tempStamp = "" Then
                    loc_startLoc = -1
                Else
                    tempdate = CDate_US(comp_tempStamp)
                    If Err.Number <> 0 Then
                        Err.Clear()
                        loc_startLoc = -1
                    End If
                End If
                ' Starting at the temp cursor, walks forward until the end tag or the first record
                ' stamped at or after the log record. With a log stamp of 10:00 and temp records
                ' at 09:30 and 10:15, the cursor lands on the 10:15 record, and tmpLine is cleared
                ' so the next pass fetches it as the candidate.
                Do Until loc_startLoc = -1
                    itmpStr = ExtractText2(tempFileNum, loc_startLoc, 1)
                    If itmpStr = "" Then
                        Err.Clear()
                        Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                        Exit Function
                    End If
                    Select Case Asc(itmpStr)
                        Case &H1
                            tempReclen = 2
                        Case &H4
                            tempReclen = reclParm
                        Case &H8, &H10
                            tempReclen = 14
                        Case &H20
                            tempReclen = curDOULen
                        Case &H40
                            tempReclen = 18
                        Case &H2
                            loc_startLoc = -1
                        Case Else
                            Err.Clear()
                            FileClose(logFileNum)
                            Err.Clear()
                            FileClose(tempFileNum)
                            Err.Clear()
                            FileClose(outFileNum)
                            Err.Clear()
                            Kill(logCTFilename)
                            Err.Clear()
                            Exit Function
                    End Select
                    If Not (loc_startLoc = -1) Then
                        itmpStr = ExtractText2(tempFileNum, loc_startLoc, tempReclen)
                        If itmpStr = "" Then
                            Err.Clear()
                            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                            Exit Function
                        End If
                        ' Only records longer than 8 bytes are tested for a stamp, so &H1 records
                        ' are stepped over.
                        If tempReclen > 8 Then
                            tempstamp = Mid(itmpStr, 2, 7)
                            comp_tempStamp = ExtractTimeStamp(tempstamp)
                            If comp_tempStamp = "" Then
                                loc_startLoc = -1
                            Else
                                loc_tempdate = CDate_US(comp_tempStamp)
                                ' The first stamp at or after the log record wins; the cursor
                                ' moves there and the loop ends.
                                If loc_tempdate.ToOADate >= tempdate.ToOADate Then
                                    startLoc = loc_startLoc
                                    tmpLine = ""
                                    loc_startLoc = -1
                                End If
                            End If
                        End If
                    End If
                    If Not (loc_startLoc = -1) Then
                        loc_startLoc = loc_startLoc + tempReclen
                    End If
                Loop
                ' If nothing qualifies, the cursor stays where it was and no further search runs.
                searched = True
            End If
            ' Advances the log cursor by the copied record's length.
            Select Case Asc(currString)
                Case &H1
                    lognumstart = lognumstart + 2
                Case &H4
                    lognumstart = lognumstart + reclParm
                Case &H10
                    lognumstart = lognumstart + 14
                Case &H8
                    lognumstart = lognumstart + 14
                Case &H20
                    lognumstart = lognumstart + curDOULen
                Case &H40
                    lognumstart = lognumstart + 18
                Case Else
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    FileClose(outFileNum)
                    Err.Clear()
                    Kill(logCTFilename)
                    Err.Clear()
                    Exit Function
            End Select
            ' Copying stops once the cursor reaches line_end, leaving lognumstart on the record
            ' after the last copied one, which is the interval record when the backward scan
            ' stopped on one.
            If Not (lognumstart < line_end) Then
                removeEntry = False
            End If
        Loop While removeEntry = True

        ' If the only move of the temp cursor was stepping over the leading &H4 record, that step
        ' is undone. 532 is 402 plus 130, the length of an &H4 record as built below (tag, 7 stamp
        ' bytes, 121 data bytes, tag), so the rewind lands on 402 when reclParm is 130.
        If firstentry = True And lineFound = False And startLoc = 532 Then
            startLoc = startLoc - reclParm
        End If

        '  Merge the interval data of the "line end" record with the temp log.
        currString = ExtractText2(logFileNum, lognumstart, 1)
        ' Merging is done only when the record at the stopping point is an interval record;
        ' otherwise the later loops copy what remains.
        If Asc(currString) = &H20 Then
            tmpStr = ExtractText2(logFileNum, lognumstart, curDOULen)
            If tmpStr = "" Then
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()
                FileClose(tempFileNum)
                Err.Clear()
                FileClose(outFileNum)
                Err.Clear()
                Kill(logCTFilename)
                Err.Clear()
                Exit Function
            End If
            tempstamp = Mid(tmpStr, 2, 7)
            comp_tempStamp = ExtractTimeStamp(tempstamp)
            If comp_tempStamp = "" Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            Err.Clear()
            ' logdate is the log interval record's time; it bounds which temp records are taken in
            ' ahead of it.
            logdate = CDate_US(comp_tempStamp)
            If Err.Number <> 0 Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            removeEntry = True
            ' Walks temp records from the cursor and writes those dated within the day up to
            ' logdate. It stops at the end tag, at a record outside that window, or once an
            ' interval record with the same stamp has been merged.
            Do
                comp_currString = ExtractText2(tempFileNum, startLoc, 1)
                If comp_currString = "" Then
                    Err.Clear()
                    Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                    Exit Function
                End If
                ' &H1 and &H40 records are not accepted inside this window and abort the run.
                Select Case Asc(comp_currString)
                    Case &H2
                        tempReclen = 1
                    Case &H4
                        tempReclen = reclParm
                    Case &H8
                        tempReclen = 14
                    Case &H10
                        tempReclen = 14
                    Case &H20
                        tempReclen = curDOULen
                    Case Else
                        Err.Clear()
                        FileClose(logFileNum)
                        Err.Clear()
                        FileClose(tempFileNum)
                        Err.Clear()
                        FileClose(outFileNum)
                        Err.Clear()
                        Kill(logCTFilename)
                        Err.Clear()
                        Exit Function
                End Select
                tmpLine = ExtractText2(tempFileNum, startLoc, tempReclen)
                If tmpLine = "" Then
                    Err.Clear()
                    Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                    Exit Function
                End If
                If Asc(comp_currString) = &H2 Then
                    removeEntry = False
                End If
                If removeEntry = True Then
                    tempstamp = Mid(tmpLine, 2, 7)
                    comp_tempStamp = ExtractTimeStamp(tempstamp)
                    If comp_tempStamp = "" Then
                        Err.Clear()
                        Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                        Exit Function
                    End If
                    templogdate = CDate_US(comp_tempStamp)
                    If Err.Number <> 0 Then
                        Err.Clear()
                        Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                        Exit Function
                    End If
                    ' The window is the day up to logdate. With logdate at 12:00 on day D, a temp
                    ' stamp after 12:00 on day D-1 and no later than 12:00 on day D is accepted. A
                    ' stamp of 12:00 on day D-1 itself, or anything after logdate, stops the walk.
                    If templogdate <= Date.FromOADate(logdate.ToOADate - 1) Or templogdate > logdate Then
                        removeEntry = False
                    End If
                    ' A temp interval record is merged only when its stamp equals logdate exactly;
                    ' a different one stops the walk.
                    If removeEntry = True And Asc(comp_currString) = &H20 And templogdate <> logdate Then
                        removeEntry = False
                    End If
                    If removeEntry = True And Asc(comp_currString) = &H20 Then
                        ' ivlnum 1, 2, 3 or 4 gives 24, 12, 6 or 4 slots, that is y of 23, 11, 5
                        ' or 3.
                        If ivlnum = 1 Then
                            y = 23
                        End If
                        If ivlnum = 2 Then
                            y = 11
                        End If
                        If ivlnum = 3 Then
                            y = 5
                        End If
                        If ivlnum = 4 Then
                            y = 3
                        End If
                        ' Slot j starts at byte 21 + 9*j, so slot 2 starts at byte 39. The log's
                        ' 9-byte slot is kept unless its first 8 bytes are all NUL, in which case
                        ' the temp log's slot at the same offset is used.
                        For j = 0 To y
                            If Mid(tmpStr, 21 + j * 9, 8) = nullStr Then
                                tempparams(j) = Mid(tmpLine, 21 + j * 9, 9)
                            Else
                                tempparams(j) = Mid(tmpStr, 21 + j * 9, 9)
                            End If
                        Next j
                        sum_tempparams = 0
                        sum2_tempparams = 0
                        sum3_tempparams = 0
                        ' Each slot holds two 4-byte big-endian values and a ninth byte. The first
                        ' values are summed over slots whose ninth byte is NUL, and the second
                        ' values over every slot. The second values are summed once more over
                        ' slots whose ninth byte is NUL and whose first value is above 0.
                        For j = 0 To y
                            ' Decodes bytes 1 to 4 big-endian: bytes 0, 1, 17 and 112 give 65536 +
                            ' 17*256 + 112 = 70000.
                            tmp_tempparams = 16777216 * Asc(Mid(tempparams(j), 1, 1)) + 65536 * Asc(Mid(tempparams(j), 2, 1))
                            tmp_tempparams = tmp_tempparams + 256 * Asc(Mid(tempparams(j), 3, 1)) + Asc(Mid(tempparams(j), 4, 1))
                            If Right(tempparams(j), 1) = vbNullChar Then
                                sum_tempparams = sum_tempparams + tmp_tempparams
                            End If
                            tmp_tempparams2 = 16777216 * Asc(Mid(tempparams(j), 5, 1)) + 65536 * Asc(Mid(tempparams(j), 6, 1))
                            tmp_tempparams2 = tmp_tempparams2 + 256 * Asc(Mid(tempparams(j), 7, 1)) + Asc(Mid(tempparams(j), 8, 1))
                            sum2_tempparams = sum2_tempparams + tmp_tempparams2
                            If Right(tempparams(j), 1) = vbNullChar And tmp_tempparams > 0 Then
                                sum3_tempparams = sum3_tempparams + tmp_tempparams2
                            End If
                        Next j
                        ' The merged record is a space (&H20) tag, the log record's 7 stamp bytes,
                        ' the three sums, the slots and a closing space: 21 + 9*(y+1) bytes, or
                        ' 237 for 24 slots. Both cursors then move by curDOULen, so that length
                        ' must equal curDOULen for them to stay aligned.
                        logstr = " " & Mid(tmpStr, 2, 7)
                        tmpInteger = sum_tempparams
                        ' Splits the sum into four big-endian bytes by dividing by 16777216, 65536
                        ' and 256 in turn: 70000 gives 0, 1, 17 and 112.
                        tmpByte = tmpInteger \ 16777216
                        logstr &= Chr(tmpByte)
                        tmpInteger = tmpInteger Mod 16777216
                        tmpByte = tmpInteger \ 65536
                        logstr &= Chr(tmpByte)
                        tmpInteger = tmpInteger Mod 65536
                        tmpByte = tmpInteger \ 256
                        logstr &= Chr(tmpByte)
                        tmpInteger = tmpInteger Mod 256
                        tmpByte = tmpInteger
                        logstr &= Chr(tmpByte)
                        tmpInteger = sum2_tempparams
                        tmpByte = tmpInteger \ 16777216
                        logstr &= Chr(tmpByte)
                        tmpInteger = tmpInteger Mod 16777216
                        tmpByte = tmpInteger \ 65536
                        logstr &= Chr(tmpByte)
                        tmpInteger = tmpInteger Mod 65536
                        tmpByte = tmpInteger \ 256
                        logstr &= Chr(tmpByte)
                        tmpInteger = tmpInteger Mod 256
                        tmpByte = tmpInteger
                        logstr &= Chr(tmpByte)
                        tmpInteger = sum3_tempparams
                        tmpByte = tmpInteger \ 16777216
                        logstr &= Chr(tmpByte)
                        tmpInteger = tmpInteger Mod 16777216
                        tmpByte = tmpInteger \ 65536
                        logstr &= Chr(tmpByte)
                        tmpInteger = tmpInteger Mod 65536
                        tmpByte = tmpInteger \ 256
                        logstr &= Chr(tmpByte)
                        tmpInteger = tmpInteger Mod 256
                        tmpByte = tmpInteger
                        logstr &= Chr(tmpByte)
                        For j = 0 To y
                            logstr &= tempparams(j)
                        Next j
                        logstr &= " "
                        Print(outFileNum, logstr)
                        If Err.Number <> 0 Then
                            Err.Clear()
                            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                            Exit Function
                        End If
                        ' Both files have now passed their interval record, so the next copy loop
                        ' starts after it in each.
                        startLoc = startLoc + curDOULen
                        lognumstart = lognumstart + curDOULen
                        removeEntry = False
                    End If
                    If removeEntry = True Then
                        Select Case Asc(comp_currString)
                            ' Rewrites the status record as a run of 14-byte records, each tagged
                            ' &H8 or &H10 and carrying the stamp, a 4-byte state and byte 13. The
                            ' run steps from the previous state (logTempParam) to the new one
                            ' (logParam) one change at a time. Bits 4, 8 and 1 of the first byte
                            ' are events that are emitted and then cleared; every other bit is
                            ' emitted only when it differs.
                            Case &H8, &H10
                                logstr = ""
                                ' The previous state is the one left by the last status record
                                ' handled in any loop. With none yet, the new state serves as the
                                ' previous one, so only set event bits produce records.
                                logTempParam = logParam
                                logParam = Mid(tmpLine, 9, 4)
                                logParamH = Mid(tmpLine, 13, 1)

                                If logTempParam = "" Then
                                    logTempParam = logParam
                                End If
                                done = False
                                ' Bit 4 resets: a record with state 04 00 00 00 is written, then
                                ' the bit is cleared from both states. The previous state is now
                                ' all zero, so every bit set in the new state is written below as
                                ' its own change.
                                If (Asc(Left(logParam, 1)) And 4) <> 0 Then
                                    logTempParam = Chr(&H4) & Chr(0) & Chr(0) & Chr(0)
                                    logstr &= Chr(&H8) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H8)
                                    logTempParam = Chr(Asc(Left(logTempParam, 1)) And 251) & Right(logTempParam, 3)
                                    logParam = Chr(Asc(Left(logParam, 1)) And 251) & Right(logParam, 3)
                                    done = True
                                End If
                                ' Bit 8 is written as an event on top of the previous state and
                                ' then cleared from both states.
                                If (Asc(Left(logParam, 1)) And 8) <> 0 Then
                                    logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 8) & Right(logTempParam, 3)
                                    logstr &= Chr(&H8) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H8)
                                    logTempParam = Chr(Asc(Left(logTempParam, 1)) And 247) & Right(logTempParam, 3)
                                    logParam = Chr(Asc(Left(logParam, 1)) And 247) & Right(logParam, 3)
                                    done = True
                                End If
                                ' Bit 1 is handled the same way as bit 8.
                                If (Asc(Left(logParam, 1)) And 1) <> 0 Then
                                    logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 1) & Right(logTempParam, 3)
                                    logstr &= Chr(&H8) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H8)
                                    logTempParam = Chr(Asc(Left(logTempParam, 1)) And 254) & Right(logTempParam, 3)
                                    logParam = Chr(Asc(Left(logParam, 1)) And 254) & Right(logParam, 3)
                                    done = True
                                End If
                                ' Bit 128 of the first byte is a state bit: when it differs, the
                                ' previous state takes the new value and an &H8 record is written.
                                ' With previous 80 and new 40 in the first byte, this writes an
                                ' &H8 record with 00, and bit 64 next writes an &H10 record with
                                ' 40.
                                If (Asc(Left(logParam, 1)) And 128) <> (Asc(Left(logTempParam, 1)) And 128) Then
                                    If (Asc(Left(logTempParam, 1)) And 128) = 0 Then
                                        logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 128) & Right(logTempParam, 3)
                                    Else
                                        logTempParam = Chr(Asc(Left(logTempParam, 1)) And 127) & Right(logTempParam, 3)
                                    End If
                                    logstr &= Chr(&H8) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H8)
                                    done = True
                                End If
                                ' Bits 64, 2, 32 and 16 of the first byte work the same way but
                                ' are written with the &H10 tag.
                                If (Asc(Left(logParam, 1)) And 64) <> (Asc(Left(logTempParam, 1)) And 64) Then
                                    If (Asc(Left(logTempParam, 1)) And 64) = 0 Then
                                        logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 64) & Right(logTempParam, 3)
                                    Else
                                        logTempParam = Chr(Asc(Left(logTempParam, 1)) And 191) & Right(logTempParam, 3)
                                    End If
                                    logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                                    done = True
                                End If
                                If (Asc(Left(logParam, 1)) And 2) <> (Asc(Left(logTempParam, 1)) And 2) Then
                                    If (Asc(Left(logTempParam, 1)) And 2) = 0 Then
                                        logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 2) & Right(logTempParam, 3)
                                    Else
                                        logTempParam = Chr(Asc(Left(logTempParam, 1)) And 253) & Right(logTempParam, 3)
                                    End If
                                    logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                                    done = True
                                End If
                                If (Asc(Left(logParam, 1)) And 32) <> (Asc(Left(logTempParam, 1)) And 32) Then
                                    If (Asc(Left(logTempParam, 1)) And 32) = 0 Then
                                        logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 32) & Right(logTempParam, 3)
                                    Else
                                        logTempParam = Chr(Asc(Left(logTempParam, 1)) And 223) & Right(logTempParam, 3)
                                    End If
                                    logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                                    done = True
                                End If
                                If (Asc(Left(logParam, 1)) And 16) <> (Asc(Left(logTempParam, 1)) And 16) Then
                                    If (Asc(Left(logTempParam, 1)) And 16) = 0 Then
                                        logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 16) & Right(logTempParam, 3)
                                    Else
                                        logTempParam = Chr(Asc(Left(logTempParam, 1)) And 239) & Right(logTempParam, 3)
                                    End If
                                    logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                                    done = True
                                End If

                                ' Bit 128 of the third byte is cleared in both states, so a change
                                ' in it alone writes nothing, and the state carried to the next
                                ' status record has it cleared.
                                logTempParam = Left(logTempParam, 2) & Chr(Asc(Mid(logTempParam, 3, 1)) And 127) & Right(logTempParam, 1)
                                logParam = Left(logParam, 2) & Chr(Asc(Mid(logParam, 3, 1)) And 127) & Right(logParam, 1)

                                ' sn is reused as the byte index: every bit of bytes 2 and 3 that
                                ' differs, from bit 7 down, is toggled into the previous state and
                                ' written as its own &H10 record.
                                For sn = 2 To 3
                                    For j = 7 To 0 Step -1
                                        tmpByte = 2 ^ j
                                        If (Asc(Mid(logParam, sn, 1)) And tmpByte) <> (Asc(Mid(logTempParam, sn, 1)) And tmpByte) Then
                                            If (Asc(Mid(logTempParam, sn, 1)) And tmpByte) = 0 Then
                                                logTempParam = Left(logTempParam, sn - 1) & Chr(Asc(Mid(logTempParam, sn, 1)) Or tmpByte) & Mid(logTempParam, sn + 1)
                                            Else
                                                logTempParam = Left(logTempParam, sn - 1) & Chr(Asc(Mid(logTempParam, sn, 1)) And (255 - tmpByte)) & Mid(logTempParam, sn + 1)
                                            End If
                                            logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                                            done = True
                                        End If
                                    Next j
                                Next sn

                                ' Byte 4 gets the same bit-by-bit treatment.
                                For j = 7 To 0 Step -1
                                    tmpByte = 2 ^ j
                                    If (Asc(Mid(logParam, 4, 1)) And tmpByte) <> (Asc(Mid(logTempParam, 4, 1)) And tmpByte) Then
                                        If (Asc(Mid(logTempParam, 4, 1)) And tmpByte) = 0 Then
                                            logTempParam = Left(logTempParam, 3) & Chr(Asc(Mid(logTempParam, 4, 1)) Or tmpByte)
                                        Else
                                            logTempParam = Left(logTempParam, 3) & Chr(Asc(Mid(logTempParam, 4, 1)) And (255 - tmpByte))
                                        End If
                                        logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                                        done = True
                                    End If
                                Next j

                                ' A state with no change and no event is still written once as an
                                ' &H8 record, so the source record is not lost.
                                If Not done Then
                                    logstr = Chr(&H8) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H8)
                                End If

                                ' The whole run goes out in one Print; the temp cursor then moves
                                ' past the single 14-byte source record.
                                Print(outFileNum, logstr)
                                If Err.Number <> 0 Then
                                    Err.Clear()
                                    Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                                    Exit Function
                                End If
                                startLoc = startLoc + 14
                            Case &H4
                                ' A temperature record is written only when its 121 data bytes
                                ' differ from the last ones written or copied, rebuilt from the
                                ' temp record's stamp between two &H4 tags.
                                If segTemperature <> Mid(tmpLine, 9, 121) Then
                                    segTemperature = Mid(tmpLine, 9, 121)
                                    logstr = Chr(&H4) & Mid(tmpLine, 2, 7) & segTemperature & Chr(&H4)
                                    Print(outFileNum, logstr)
                                    If Err.Number <> 0 Then
                                        Err.Clear()
                                        Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                                        Exit Function
                                    End If
                                End If
                                ' The temp cursor passes the &H4 record whether or not it was
                                ' written.
                                startLoc = startLoc + reclParm
                            Case Else
                                Err.Clear()
                                FileClose(logFileNum)
                                Err.Clear()
                                FileClose(tempFileNum)
                                Err.Clear()
                                FileClose(outFileNum)
                                Err.Clear()
                                Kill(logCTFilename)
                                Err.Clear()
                                Exit Function
                        End Select
                    End If
                    If removeEntry = True And templogdate > logdate Then
                        removeEntry = False
                    End If
                End If
            Loop While removeEntry = True
        End If

        '  Copy the remaining log records, skipping those also found in the temp log.
        tmpLine = ""
        ' Log records after the merge point are written by the same rules as the temp records:
        ' intervals unchanged, temperatures only on change, status records expanded. Each original
        ' record is also compared with the current temp candidate.
        removeEntry = True
        Do
            currString = ExtractText2(logFileNum, lognumstart, 1)
            If currString = "" Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            Select Case Asc(currString)
                Case &H2
                    tmpReclen = 1
                Case &H4
                    tmpReclen = reclParm
                Case &H10
                    tmpReclen = 14
                Case &H8
                    tmpReclen = 14
                Case &H20
                    tmpReclen = curDOULen
                Case &H40
                    tmpReclen = 18
                Case Else
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    FileClose(outFileNum)
                    Err.Clear()
                    Kill(logCTFilename)
                    Err.Clear()
                    Exit Function
            End Select
            tmpStr = ExtractText2(logFileNum, lognumstart, tmpReclen)
            If tmpStr = "" Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            '  store the first location record temporarily.
            If tmpLine = "" Then
                ' The candidate is fetched without the &H4 skip or the search used in the first
                ' copy loop; the end tag becomes a 1-byte candidate.
                comp_currString = ExtractText2(tempFileNum, startLoc, 1)
                If comp_currString = "" Then
                    Err.Clear()
                    Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                    Exit Function
                End If
                Select Case Asc(comp_currString)
                    Case &H1
                        tempReclen = 2
                    Case &H2
                        tempReclen = 1
                    Case &H4
                        tempReclen = reclParm
                    Case &H10
                        tempReclen = 14
                    Case &H8
                        tempReclen = 14
                    Case &H20
                        tempReclen = curDOULen
                    Case &H40
                        tempReclen = 18
                    Case Else
                        Err.Clear()
                        FileClose(logFileNum)
                        Err.Clear()
                        FileClose(tempFileNum)
                        Err.Clear()
                        FileClose(outFileNum)
                        Err.Clear()
                        Kill(logCTFilename)
                        Err.Clear()
                        Exit Function
                End Select
                tmpLine = ExtractText2(tempFileNum, startLoc, tempReclen)
                If tmpLine = "" Then
                    Err.Clear()
                    Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                    Exit Function
                End If
            End If
            ' The log's end tag ends this loop; nothing more is read from the log after it.
            If Asc(currString) = &H2 Then
                removeEntry = False
            End If
            If removeEntry = True Then
                Select Case Asc(currString)
                    Case &H20
                        logstr = tmpStr
                        Print(outFileNum, logstr)
                        If Err.Number <> 0 Then
                            Err.Clear()
                            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                            Exit Function
                        End If
                        lognumstart = lognumstart + curDOULen
                    Case &H4
                        ' Same temperature rule as for temp records, but stamped from the log
                        ' record.
                        If segTemperature <> Mid(tmpStr, 9, 121) Then
                            segTemperature = Mid(tmpStr, 9, 121)
                            logstr = Chr(&H4) & Mid(tmpStr, 2, 7) & segTemperature & Chr(&H4)
                            Print(outFileNum, logstr)
                            If Err.Number <> 0 Then
                                Err.Clear()
                                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                                Exit Function
                            End If
                        End If
                        lognumstart = lognumstart + reclParm
                    ' Expanded exactly like the temp status records, but stamped from the log
                    ' record; logParam carries the resulting state on to the temp records copied
                    ' last.
                    Case &H8, &H10
                        logstr = ""
                        logTempParam = logParam
                        logParam = Mid(tmpStr, 9, 4)
                        logParamH = Mid(tmpStr, 13, 1)

                        If logTempParam = "" Then
                            logTempParam = logParam
                        End If
                        done = False
                        If (Asc(Left(logParam, 1)) And 4) <> 0 Then
                            logTempParam = Chr(&H4) & Chr(0) & Chr(0) & Chr(0)
                            logstr &= Chr(&H8) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H8)
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) And 251) & Right(logTempParam, 3)
                            logParam = Chr(Asc(Left(logParam, 1)) And 251) & Right(logParam, 3)
                            done = True
                        End If
                        If (Asc(Left(logParam, 1)) And 8) <> 0 Then
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 8) & Right(logTempParam, 3)
                            logstr &= Chr(&H8) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H8)
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) And 247) & Right(logTempParam, 3)
                            logParam = Chr(Asc(Left(logParam, 1)) And 247) & Right(logParam, 3)
                            done = True
                        End If
                        If (Asc(Left(logParam, 1)) And 1) <> 0 Then
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 1) & Right(logTempParam, 3)
                            logstr &= Chr(&H8) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H8)
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) And 254) & Right(logTempParam, 3)
                            logParam = Chr(Asc(Left(logParam, 1)) And 254) & Right(logParam, 3)
                            done = True
                        End If
                        If (Asc(Left(logParam, 1)) And 128) <> (Asc(Left(logTempParam, 1)) And 128) Then
                            If (Asc(Left(logTempParam, 1)) And 128) = 0 Then
                                logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 128) & Right(logTempParam, 3)
                            Else
                                logTempParam = Chr(Asc(Left(logTempParam, 1)) And 127) & Right(logTempParam, 3)
                            End If
                            logstr &= Chr(&H8) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H8)
                            done = True
                        End If
                        If (Asc(Left(logParam, 1)) And 64) <> (Asc(Left(logTempParam, 1)) And 64) Then
                            If (Asc(Left(logTempParam, 1)) And 64) = 0 Then
                                logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 64) & Right(logTempParam, 3)
                            Else
                                logTempParam = Chr(Asc(Left(logTempParam, 1)) And 191) & Right(logTempParam, 3)
                            End If
                            logstr &= Chr(&H10) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H10)
                            done = True
                        End If
                        If (Asc(Left(logParam, 1)) And 2) <> (Asc(Left(logTempParam, 1)) And 2) Then
                            If (Asc(Left(logTempParam, 1)) And 2) = 0 Then
                                logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 2) & Right(logTempParam, 3)
                            Else
                                logTempParam = Chr(Asc(Left(logTempParam, 1)) And 253) & Right(logTempParam, 3)
                            End If
                            logstr &= Chr(&H10) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H10)
                            done = True
                        End If
                        If (Asc(Left(logParam, 1)) And 32) <> (Asc(Left(logTempParam, 1)) And 32) Then
                            If (Asc(Left(logTempParam, 1)) And 32) = 0 Then
                                logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 32) & Right(logTempParam, 3)
                            Else
                                logTempParam = Chr(Asc(Left(logTempParam, 1)) And 223) & Right(logTempParam, 3)
                            End If
                            logstr &= Chr(&H10) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H10)
                            done = True
                        End If
                        If (Asc(Left(logParam, 1)) And 16) <> (Asc(Left(logTempParam, 1)) And 16) Then
                            If (Asc(Left(logTempParam, 1)) And 16) = 0 Then
                                logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 16) & Right(logTempParam, 3)
                            Else
                                logTempParam = Chr(Asc(Left(logTempParam, 1)) And 239) & Right(logTempParam, 3)
                            End If
                            logstr &= Chr(&H10) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H10)
                            done = True
                        End If

                        logTempParam = Left(logTempParam, 2) & Chr(Asc(Mid(logTempParam, 3, 1)) And 127) & Right(logTempParam, 1)
                        logParam = Left(logParam, 2) & Chr(Asc(Mid(logParam, 3, 1)) And 127) & Right(logParam, 1)

                        For sn = 2 To 3
                            For j = 7 To 0 Step -1
                                tmpByte = 2 ^ j
                                If (Asc(Mid(logParam, sn, 1)) And tmpByte) <> (Asc(Mid(logTempParam, sn, 1)) And tmpByte) Then
                                    If (Asc(Mid(logTempParam, sn, 1)) And tmpByte) = 0 Then
                                        logTempParam = Left(logTempParam, sn - 1) & Chr(Asc(Mid(logTempParam, sn, 1)) Or tmpByte) & Mid(logTempParam, sn + 1)
                                    Else
                                        logTempParam = Left(logTempParam, sn - 1) & Chr(Asc(Mid(logTempParam, sn, 1)) And (255 - tmpByte)) & Mid(logTempParam, sn + 1)
                                    End If
                                    logstr &= Chr(&H10) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H10)
                                    done = True
                                End If
                            Next j
                        Next sn

                        For j = 7 To 0 Step -1
                            tmpByte = 2 ^ j
                            If (Asc(Mid(logParam, 4, 1)) And tmpByte) <> (Asc(Mid(logTempParam, 4, 1)) And tmpByte) Then
                                If (Asc(Mid(logTempParam, 4, 1)) And tmpByte) = 0 Then
                                    logTempParam = Left(logTempParam, 3) & Chr(Asc(Mid(logTempParam, 4, 1)) Or tmpByte)
                                Else
                                    logTempParam = Left(logTempParam, 3) & Chr(Asc(Mid(logTempParam, 4, 1)) And (255 - tmpByte))
                                End If
                                logstr &= Chr(&H10) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H10)
                                done = True
                            End If
                        Next j

                        If Not done Then
                            logstr = Chr(&H8) & Mid(tmpStr, 2, 7) & logTempParam & logParamH & Chr(&H8)
                        End If

                        Print(outFileNum, logstr)
                        If Err.Number <> 0 Then
                            Err.Clear()
                            Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                            Exit Function
                        End If
                        lognumstart = lognumstart + 14

                    Case Else
                        Err.Clear()
                        FileClose(logFileNum)
                        Err.Clear()
                        FileClose(tempFileNum)
                        Err.Clear()
                        FileClose(outFileNum)
                        Err.Clear()
                        Kill(logCTFilename)
                        Err.Clear()
                        Exit Function
                End Select
                ' When the original log record equals the current temp candidate byte for byte,
                ' the temp cursor moves past it, so the final loop does not copy that record a
                ' second time.
                If tmpStr = tmpLine Then
                    If Not (Asc(comp_currString) = &H1) Then
                        lineFound = True
                    End If
                    Select Case Asc(comp_currString)
                        Case &H1
                            startLoc = startLoc + 2
                        Case &H4
                            startLoc = startLoc + reclParm
                        Case &H10
                            startLoc = startLoc + 14
                        Case &H8
                            startLoc = startLoc + 14
                        Case &H20
                            startLoc = startLoc + curDOULen
                        Case Else
                            Err.Clear()
                            FileClose(logFileNum)
                            Err.Clear()
                            FileClose(tempFileNum)
                            Err.Clear()
                            FileClose(outFileNum)
                            Err.Clear()
                            Kill(logCTFilename)
                            Err.Clear()
                            Exit Function
                    End Select
                    tmpLine = ""
                End If
            End If
        Loop While removeEntry = True

        '  Copy all other data from the temp log into the new log.
        removeEntry = True
        ' Copies every remaining temp record from the cursor through the end tag by the same rules
        ' as the log copy. The end tag is written and ends the loop, so the merged file closes
        ' with &H2 like its sources.
        Do
            comp_currString = ExtractText2(tempFileNum, startLoc, 1)
            If comp_currString = "" Then
                Err.Clear()
                Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                Exit Function
            End If
            logstr = ""
            Select Case Asc(comp_currString)
                ' The end tag is written to the work file, and -1 in the cursor ends the loop.
                Case &H2
                    logstr = comp_currString
                    startLoc = -1
                ' Status records are expanded against the state left by the last log or temp
                ' status record.
                Case &H10, &H8
                    tmpLine = ExtractText2(tempFileNum, startLoc, 14)
                    If tmpLine = "" Then
                        Err.Clear()
                        Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                        Exit Function
                    End If
                    logstr = ""
                    logTempParam = logParam
                    logParam = Mid(tmpLine, 9, 4)
                    logParamH = Mid(tmpLine, 13, 1)

                    If logTempParam = "" Then
                        logTempParam = logParam
                    End If
                    done = False
                    If (Asc(Left(logParam, 1)) And 4) <> 0 Then
                        logTempParam = Chr(&H4) & Chr(0) & Chr(0) & Chr(0)
                        logstr &= Chr(&H8) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H8)
                        logTempParam = Chr(Asc(Left(logTempParam, 1)) And 251) & Right(logTempParam, 3)
                        logParam = Chr(Asc(Left(logParam, 1)) And 251) & Right(logParam, 3)
                        done = True
                    End If
                    If (Asc(Left(logParam, 1)) And 8) <> 0 Then
                        logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 8) & Right(logTempParam, 3)
                        logstr &= Chr(&H8) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H8)
                        logTempParam = Chr(Asc(Left(logTempParam, 1)) And 247) & Right(logTempParam, 3)
                        logParam = Chr(Asc(Left(logParam, 1)) And 247) & Right(logParam, 3)
                        done = True
                    End If
                    If (Asc(Left(logParam, 1)) And 1) <> 0 Then
                        logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 1) & Right(logTempParam, 3)
                        logstr &= Chr(&H8) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H8)
                        logTempParam = Chr(Asc(Left(logTempParam, 1)) And 254) & Right(logTempParam, 3)
                        logParam = Chr(Asc(Left(logParam, 1)) And 254) & Right(logParam, 3)
                        done = True
                    End If
                    If (Asc(Left(logParam, 1)) And 128) <> (Asc(Left(logTempParam, 1)) And 128) Then
                        If (Asc(Left(logTempParam, 1)) And 128) = 0 Then
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 128) & Right(logTempParam, 3)
                        Else
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) And 127) & Right(logTempParam, 3)
                        End If
                        logstr &= Chr(&H8) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H8)
                        done = True
                    End If
                    If (Asc(Left(logParam, 1)) And 64) <> (Asc(Left(logTempParam, 1)) And 64) Then
                        If (Asc(Left(logTempParam, 1)) And 64) = 0 Then
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 64) & Right(logTempParam, 3)
                        Else
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) And 191) & Right(logTempParam, 3)
                        End If
                        logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                        done = True
                    End If
                    If (Asc(Left(logParam, 1)) And 2) <> (Asc(Left(logTempParam, 1)) And 2) Then
                        If (Asc(Left(logTempParam, 1)) And 2) = 0 Then
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 2) & Right(logTempParam, 3)
                        Else
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) And 253) & Right(logTempParam, 3)
                        End If
                        logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                        done = True
                    End If
                    If (Asc(Left(logParam, 1)) And 32) <> (Asc(Left(logTempParam, 1)) And 32) Then
                        If (Asc(Left(logTempParam, 1)) And 32) = 0 Then
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 32) & Right(logTempParam, 3)
                        Else
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) And 223) & Right(logTempParam, 3)
                        End If
                        logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                        done = True
                    End If
                    If (Asc(Left(logParam, 1)) And 16) <> (Asc(Left(logTempParam, 1)) And 16) Then
                        If (Asc(Left(logTempParam, 1)) And 16) = 0 Then
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) Or 16) & Right(logTempParam, 3)
                        Else
                            logTempParam = Chr(Asc(Left(logTempParam, 1)) And 239) & Right(logTempParam, 3)
                        End If
                        logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                        done = True
                    End If

                    logTempParam = Left(logTempParam, 2) & Chr(Asc(Mid(logTempParam, 3, 1)) And 127) & Right(logTempParam, 1)
                    logParam = Left(logParam, 2) & Chr(Asc(Mid(logParam, 3, 1)) And 127) & Right(logParam, 1)

                    For sn = 2 To 3
                        For j = 7 To 0 Step -1
                            tmpByte = 2 ^ j
                            If (Asc(Mid(logParam, sn, 1)) And tmpByte) <> (Asc(Mid(logTempParam, sn, 1)) And tmpByte) Then
                                If (Asc(Mid(logTempParam, sn, 1)) And tmpByte) = 0 Then
                                    logTempParam = Left(logTempParam, sn - 1) & Chr(Asc(Mid(logTempParam, sn, 1)) Or tmpByte) & Mid(logTempParam, sn + 1)
                                Else
                                    logTempParam = Left(logTempParam, sn - 1) & Chr(Asc(Mid(logTempParam, sn, 1)) And (255 - tmpByte)) & Mid(logTempParam, sn + 1)
                                End If
                                logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                                done = True
                            End If
                        Next j
                    Next sn

                    For j = 7 To 0 Step -1
                        tmpByte = 2 ^ j
                        If (Asc(Mid(logParam, 4, 1)) And tmpByte) <> (Asc(Mid(logTempParam, 4, 1)) And tmpByte) Then
                            If (Asc(Mid(logTempParam, 4, 1)) And tmpByte) = 0 Then
                                logTempParam = Left(logTempParam, 3) & Chr(Asc(Mid(logTempParam, 4, 1)) Or tmpByte)
                            Else
                                logTempParam = Left(logTempParam, 3) & Chr(Asc(Mid(logTempParam, 4, 1)) And (255 - tmpByte))
                            End If
                            logstr &= Chr(&H10) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H10)
                            done = True
                        End If
                    Next j

                    If Not done Then
                        logstr = Chr(&H8) & Mid(tmpLine, 2, 7) & logTempParam & logParamH & Chr(&H8)
                    End If

                    startLoc = startLoc + 14
                ' Temperature records are kept only when their data changed; an unchanged one
                ' leaves logstr empty and nothing is written.
                Case &H4
                    logstr = ""
                    tmpLine = ExtractText2(tempFileNum, startLoc, reclParm)
                    If tmpLine = "" Then
                        Err.Clear()
                        Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                        Exit Function
                    End If
                    If segTemperature <> Mid(tmpLine, 9, 121) Then
                        segTemperature = Mid(tmpLine, 9, 121)
                        logstr = Chr(&H4) & Mid(tmpLine, 2, 7) & segTemperature & Chr(&H4)
                    End If
                    startLoc = startLoc + reclParm
                ' Interval records are copied unchanged, as are the &H40 records below.
                Case &H20
                    logstr = ExtractText2(tempFileNum, startLoc, curDOULen)
                    If logstr = "" Then
                        Err.Clear()
                        Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                        Exit Function
                    End If
                    startLoc = startLoc + curDOULen
                Case &H40
                    logstr = ""
                    logstr = ExtractText2(tempFileNum, startLoc, 18)
                    If logstr = "" Then
                        Err.Clear()
                        Call closeFiles(logCTFilename, outFileNum, logFileNum, tempFileNum)
                        Exit Function
                    End If
                    startLoc = startLoc + 18
                Case Else
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    FileClose(outFileNum)
                    Err.Clear()
                    Kill(logCTFilename)
                    Err.Clear()
                    Exit Function
            End Select
            ' Only a non-empty result is written, which is how skipped temperature records drop
            ' out.
            If logstr <> "" Then
                Print(outFileNum, logstr)
                If Err.Number <> 0 Then
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()
                    FileClose(tempFileNum)
                    Err.Clear()
                    Err.Clear()
                    FileClose(outFileNum)
                    Err.Clear()
                    Kill(logCTFilename)
                    Err.Clear()
                    Exit Function
                End If
            End If
        Loop Until startLoc = -1

        ' The work file is closed first so its content is complete, then the two source files are
        ' closed, so no handle is left on the files being renamed.
        FileClose(outFileNum)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            FileClose(tempFileNum)
            Err.Clear()
            Err.Clear()
            FileClose(outFileNum)
            Err.Clear()
            Kill(logCTFilename)
            Err.Clear()
            Exit Function
        End If
        FileClose(tempFileNum)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            FileClose(tempFileNum)
            Err.Clear()
            Exit Function
        End If
        FileClose(logFileNum)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            Exit Function
        End If
        ' The swap runs only after all three files are closed; a failed swap returns False.
        If Not ReplaceLogWithMerged(logFilename, logCTFilename) Then Exit Function
        AppendToLOG = True
    End Function

    ' The old log becomes the .bak before the merged .tlg takes the .log name. False when either
    ' rename fails; the log is then put back under its own name.
    Private Function ReplaceLogWithMerged(ByVal logFilename As String, ByVal logCTFilename As String) As Boolean
        On Error Resume Next
        ' Removes an older .bak so the rename below can take its name, and the error when none
        ' exists is cleared. The last three characters of the name are replaced, so 00042.log
        ' becomes 00042.bak.
        Kill(Left(logFilename, Len(logFilename) - 3) & "bak")
        Err.Clear()
        ' If the log cannot be renamed, the function returns False and the .tlg stays beside the
        ' untouched log.
        Rename(logFilename, Left(logFilename, Len(logFilename) - 3) & "bak")
        If Err.Number <> 0 Then
            Err.Clear()
            Exit Function
        End If
        Rename(logCTFilename, logFilename)
        If Err.Number <> 0 Then
            Err.Clear()
            Rename(Left(logFilename, Len(logFilename) - 3) & "bak", logFilename)
            Err.Clear()
            Exit Function
        End If
        Return True
    End Function

    ' The clean-up AppendToLOG runs inline on a failure: closes the three files and deletes the
    ' .tlg work file, clearing each error.
    Private Sub closeFiles(ByVal TlgFile As String, ByVal OutFile As Short, ByVal LogFile As Short, ByVal TempFile As Short)
        ' Each step's error is cleared, so a file that is already closed or a .tlg that does not
        ' exist does not stop the remaining steps.
        On Error Resume Next
        Err.Clear()
        FileClose(LogFile)
        Err.Clear()
        FileClose(TempFile)
        Err.Clear()
        FileClose(OutFile)
        Err.Clear()
        ' Deleting the .tlg leaves no half-written work file behind; this path closes the log and
        ' temp log but does not change them.
        Kill(TlgFile)
        Err.Clear()
    End Sub
End Module
