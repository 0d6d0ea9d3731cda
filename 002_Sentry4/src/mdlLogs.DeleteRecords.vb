' Trims the current log file by dropping dated records stamped on or before a cutoff day, then
' rewrites the file in place. DeleteLOGRecords copies the 401-byte header and walks the tagged
' records of curFilename into a sibling file ending in tlg, reading with ExtractText2 and writing
' with Print. A first pass skips old records but remembers the last defrost value and the last DOU
' payload. A second pass copies the rest, expanding the first kept change of the defrost value
' into one record per changed bit. Only after both handles close cleanly is the original deleted,
' the temp file renamed over it, and the file reloaded through CloseFile and LoadFile.
Option Strict Off
Option Explicit On

Imports System.IO
Imports MM_N400

Partial Public Module mdlLogs

#Region "Delete Records from Log"


    ''' <summary>
    ''' Returns True only when the whole rewrite, delete and rename path runs; every earlier exit
    ''' returns False. DateTo is ByRef but only read. Under On Error Resume Next nothing throws, so
    ''' each risky step is followed by an Err.Number check. Each cleanup call is followed by
    ''' Err.Clear, so a failing FileClose or Kill cannot stop the rest of the cleanup.
    ''' </summary>
    Function DeleteLOGRecords(ByRef DateTo As Date) As Boolean
        On Error Resume Next
        Err.Clear()
        DeleteLOGRecords = False
        ' A DateTo that formats as 12/30/1899, the OLE Automation date zero, is treated as no
        ' cutoff, and no file is touched.
        If bralalixFormat(DateTo, "MM/dd/yyyy") = "12/30/1899" Then
            Exit Function
        End If
        ' DescTmp keeps the path read on entry; it is the path passed to LoadFile at the end.
        Dim DescTmp As String = curFilename
        ' The temp path swaps the last three characters for tlg, so run.log becomes run.tlg. Any
        ' stale copy is deleted, and the error Kill raises when no copy exists is cleared.
        Dim newFile As String = Left(curFilename, Len(curFilename) - 3) & "tlg"
        Kill(newFile)
        Err.Clear()
        Dim outFile As Short = FreeFile()
        If Err.Number <> 0 Then
            Exit Function
        End If
        ' If opening the output fails, closing the handle and deleting the temp file are still
        ' attempted, with their errors discarded.
        FileOpen(outFile, newFile, OpenMode.Output)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(outFile)
            Err.Clear()
            Kill(newFile)
            Err.Clear()
            Exit Function
        End If
        Dim inputFile As Short = FreeFile()
        ' Binary mode lets ExtractText2 read at absolute 1-based offsets.
        FileOpen(inputFile, DescTmp, OpenMode.Binary)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(inputFile)
            Err.Clear()
            FileClose(outFile)
            Err.Clear()
            Kill(newFile)
            Err.Clear()
            Exit Function
        End If
        Dim RecOffset As Integer = 1
        'Extract the header and write to the file
        Dim SourceText As String = ExtractText2(inputFile, RecOffset, 401)
        ' The header fills bytes 1 to 401, so records start at byte 402. An empty read is treated
        ' as a failure and aborts.
        If SourceText = "" Then
            Err.Clear()
            FileClose(inputFile)
            Err.Clear()
            FileClose(outFile)
            Err.Clear()
            Kill(newFile)
            Err.Clear()
            Exit Function
        End If
        ' Print writes no trailing line break, so the output stays a continuous stream of records.
        Print(outFile, SourceText)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(outFile)
            Err.Clear()
            FileClose(inputFile)
            Err.Clear()
            Kill(newFile)
            Err.Clear()
            Exit Function
        End If
        ' writeRec stays True while records are still inside the deleted range. It turns False at
        ' the first record dated after DateTo, or at the end marker, which ends the first loop.
        Dim writeRec As Boolean = True
        Dim SrceOffset As Integer = 402
        ' LastDOU and LastVal hold the latest DOU payload and 4-byte defrost value, including
        ' those from deleted records, so the second loop compares against them. lastValue holds
        ' the distinct value before LastVal.
        Dim LastDOU As String = ""
        Dim LastVal As String = ""
        Dim lastValue As String = ""
        ' Overwrote turns True after the first defrost record written by the second loop and is
        ' never reset, so the baseline record is written at most once.
        Dim Overwrote As Boolean = False
        Dim LastOverwrote As String
        Dim NewVal As String
        Dim StampText As String
        Dim TagText As String
        Dim lenField As Integer
        Dim dateStamp As Date
        Do
            'Get the first byte (the tag field)
            TagText = ExtractText2(inputFile, SrceOffset, 1)
            If TagText = "" Then
                Err.Clear()
                FileClose(outFile)
                Err.Clear()
                FileClose(inputFile)
                Err.Clear()
                Kill(newFile)
                Err.Clear()
                Exit Function
            End If
            'Determine the byte length of this field
            Select Case Asc(TagText)
                Case 1 'system header start.
                    lenField = 2
                Case 2  'system header end.
                    lenField = 1
                Case 8, 16     'defrost start. add 14
                    lenField = 14
                Case 4
                    lenField = reclParm    'DOU record
                Case 32
                    lenField = curDOULen
                Case 64     'timestamped DOU or DEF
                    lenField = 18
                Case Else
                    Err.Clear()
                    FileClose(outFile)
                    Err.Clear()
                    FileClose(inputFile)
                    Err.Clear()
                    Kill(newFile)
                    Err.Clear()
                    Exit Function
            End Select
            SourceText = ExtractText2(inputFile, SrceOffset, lenField)
            If SourceText = "" Then
                Err.Clear()
                FileClose(outFile)
                Err.Clear()
                FileClose(inputFile)
                Err.Clear()
                Kill(newFile)
                Err.Clear()
                Exit Function
            End If
            ' Only records longer than two bytes carry the 7-byte timestamp at bytes 2 to 8. Tags
            ' 1 and 2 keep the previous dateStamp, which is not used for them.
            If lenField > 2 Then
                'Extract the timestamp from it
                StampText = ExtractTimeStamp(Mid(SourceText, 2, 7))
                dateStamp = DateFix.CDate_US(StampText)
                If Err.Number <> 0 Or StampText = "" Then
                    Err.Clear()
                    FileClose(outFile)
                    Err.Clear()
                    FileClose(inputFile)
                    Err.Clear()
                    Kill(newFile)
                    Err.Clear()
                    Exit Function
                End If
                ' Formatting to MM/dd/yyyy and parsing back drops the time of day. A record
                ' stamped at any hour on DateTo's day therefore compares as that midnight and is
                ' deleted.
                dateStamp = DateFix.CDate_US(bralalixFormat(dateStamp, "MM/dd/yyyy"))
            End If
            ' In this pass only tags 1 and 2 are written. Dated records up to the cutoff are
            ' dropped, with only their values remembered.
            Select Case Asc(TagText)
                Case 1 'system header start.
                    Print(outFile, SourceText)
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(outFile)
                        Err.Clear()
                        FileClose(inputFile)
                        Err.Clear()
                        Kill(newFile)
                        Err.Clear()
                        Exit Function
                    End If
                    SrceOffset = SrceOffset + 2
                Case 2  'system header end.
                    Print(outFile, SourceText)
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(outFile)
                        Err.Clear()
                        FileClose(inputFile)
                        Err.Clear()
                        Kill(newFile)
                        Err.Clear()
                        Exit Function
                    End If
                    ' The end marker ends both loops: writeRec False exits this loop, and
                    ' SrceOffset -1 skips the second.
                    writeRec = False
                    SrceOffset = -1
                Case 8, 16     'defrost start. add 14
                    ' A record past the cutoff leaves SrceOffset unchanged, so the second loop
                    ' re-reads this same record and keeps it.
                    If dateStamp.ToOADate > DateTo.ToOADate Then
                        writeRec = False
                    End If
                    If writeRec Then
                        ' The 4-byte value sits at bytes 9 to 12, after the tag and the timestamp.
                        ' On the first value seen, lastValue is set to the same value as LastVal.
                        If LastVal <> Mid(SourceText, 9, 4) Then   'if different so far
                            lastValue = LastVal
                            LastVal = Mid(SourceText, 9, 4)
                            If lastValue = "" Then
                                lastValue = LastVal
                            End If
                        End If
                        SrceOffset = SrceOffset + 14
                    End If
                Case 4   'DOU record
                    If dateStamp.ToOADate > DateTo.ToOADate Then
                        writeRec = False
                    End If
                    If writeRec Then
                        ' The 121 characters from byte 9 are the DOU payload used to detect
                        ' repeats.
                        If LastDOU <> Mid(SourceText, 9, 121) Then   'if different so far
                            LastDOU = Mid(SourceText, 9, 121)
                        End If
                        SrceOffset = SrceOffset + reclParm
                    End If
                Case 32 'version extension
                    If dateStamp.ToOADate > DateTo.ToOADate Then
                        writeRec = False
                    End If
                    If writeRec Then
                        SrceOffset = SrceOffset + curDOULen
                    End If
                Case 64     'timestamped DOU or DEF
                    If dateStamp.ToOADate > DateTo.ToOADate Then
                        writeRec = False
                    End If
                    If writeRec Then
                        SrceOffset = SrceOffset + 18
                    End If
                Case Else
                    Err.Clear()
                    FileClose(outFile)
                    Err.Clear()
                    FileClose(inputFile)
                    Err.Clear()
                    Kill(newFile)
                    Err.Clear()
                    Exit Function
            End Select
        Loop While writeRec
        'Now, we keep saving the remaining records.
        While SrceOffset <> -1        'not end of file
            ' This pass checks no dates, so once one record is past the cutoff, every later record
            ' is kept.
            TagText = ExtractText2(inputFile, SrceOffset, 1)
            'Do we have a record here?
            If TagText = "" Then
                Err.Clear()
                FileClose(outFile)
                Err.Clear()
                FileClose(inputFile)
                Err.Clear()
                Kill(newFile)
                Err.Clear()
                Exit Function
            End If
            'Determine the byte length of this field
            Select Case Asc(TagText)
                Case 1 'system header start.
                    lenField = 2
                Case 2  'system header end.
                    lenField = 1
                Case 8, 16     'defrost start. add 14
                    lenField = 14
                Case 4
                    lenField = reclParm 'DOU record
                Case 32
                    lenField = curDOULen
                Case 64     'timestamped DOU or DEF
                    lenField = 18
                Case Else
                    Err.Clear()
                    FileClose(outFile)
                    Err.Clear()
                    FileClose(inputFile)
                    Err.Clear()
                    Kill(newFile)
                    Err.Clear()
                    Exit Function
            End Select
            SourceText = ExtractText2(inputFile, SrceOffset, lenField)
            If SourceText = "" Then
                Err.Clear()
                FileClose(outFile)
                Err.Clear()
                FileClose(inputFile)
                Err.Clear()
                Kill(newFile)
                Err.Clear()
                Exit Function
            End If
            Select Case Asc(TagText)
                Case 1    'system header start.
                    Print(outFile, SourceText)
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(outFile)
                        Err.Clear()
                        FileClose(inputFile)
                        Err.Clear()
                        Kill(newFile)
                        Err.Clear()
                        Exit Function
                    End If
                    SrceOffset = SrceOffset + 2
                Case 2  'system header end.
                    Print(outFile, SourceText)   'write it
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(outFile)
                        Err.Clear()
                        FileClose(inputFile)
                        Err.Clear()
                        Kill(newFile)
                        Err.Clear()
                        Exit Function
                    End If
                    SrceOffset = -1   'end processing
                Case 8, 16    'defrost start.
                    ' A defrost record is written only when its 4-byte value differs from the last
                    ' one stored, so repeats of a state are dropped. Byte 13 is copied into every
                    ' generated record.
                    If LastVal <> Mid(SourceText, 9, 4) Then   'if different so far
                        lastValue = LastVal
                        LastVal = Mid(SourceText, 9, 4)
                        LastOverwrote = Mid(SourceText, 13, 1)
                        If lastValue = "" Then
                            lastValue = LastVal
                        End If

                        ' NewVal gathers generated records of 14 bytes each, matching a source
                        ' defrost record: tag, the source's 7-byte timestamp, a 4-byte value, byte
                        ' 13, then the tag again.
                        NewVal = ""
                        ' For the first value written in this pass, a record holding the previous
                        ' value is written first, carrying this record's timestamp. That previous
                        ' value may come from the deleted range.
                        If (Not Overwrote) And (LastVal <> lastValue) Then
                            NewVal &= Chr(8) & Mid(SourceText, 2, 7) & _
                                lastValue & LastOverwrote & Chr(8)
                        End If

                        ' Bits &H4, &H8 and &H1 of the first byte produce a record whenever they
                        ' are set in the new value. The bit is set in lastValue for one record,
                        ' then cleared from both strings, so it never carries into later
                        ' comparisons. Example: previous &H00, new &H84; a tag-8 record with &H04
                        ' is written, and LastVal drops to &H80.
                        If (Asc(Left(LastVal, 1)) And &H4) <> 0 Then
                            lastValue = Chr(Asc(Left(lastValue, 1)) Or &H4) & Right(lastValue, 3)
                            NewVal &= Chr(8) & Mid(SourceText, 2, 7) & lastValue & _
                                LastOverwrote & Chr(8)
                            lastValue = Chr(Asc(Left(lastValue, 1)) And &HFB) & Right(lastValue, 3)
                            LastVal = Chr(Asc(Left(LastVal, 1)) And &HFB) & Right(LastVal, 3)
                        End If
                        If (Asc(Left(LastVal, 1)) And &H8) <> 0 Then
                            lastValue = Chr(Asc(Left(lastValue, 1)) Or &H8) & Right(lastValue, 3)
                            NewVal &= Chr(8) & Mid(SourceText, 2, 7) & lastValue & _
                                LastOverwrote & Chr(8)
                            lastValue = Chr(Asc(Left(lastValue, 1)) And &HF7) & Right(lastValue, 3)
                            LastVal = Chr(Asc(Left(LastVal, 1)) And &HF7) & Right(LastVal, 3)
                        End If
                        If (Asc(Left(LastVal, 1)) And &H1) <> 0 Then
                            lastValue = Chr(Asc(Left(lastValue, 1)) Or &H1) & Right(lastValue, 3)
                            NewVal &= Chr(8) & Mid(SourceText, 2, 7) & lastValue & _
                                LastOverwrote & Chr(8)
                            lastValue = Chr(Asc(Left(lastValue, 1)) And &HFE) & Right(lastValue, 3)
                            LastVal = Chr(Asc(Left(LastVal, 1)) And &HFE) & Right(LastVal, 3)
                        End If

                        ' Bit &H80 produces a tag-8 record only when it differs, by toggling it in
                        ' lastValue. Continuing the example, lastValue goes from &H00 to &H80 and
                        ' a second record is written.
                        If (Asc(Left(LastVal, 1)) And &H80) <> (Asc(Left(lastValue, 1)) And &H80) Then
                            If (Asc(Left(lastValue, 1)) And &H80) = 0 Then
                                lastValue = Chr(Asc(Left(lastValue, 1)) Or &H80) & Right(lastValue, 3)
                            Else
                                lastValue = Chr(Asc(Left(lastValue, 1)) And &H7F) & Right(lastValue, 3)
                            End If
                            NewVal &= Chr(8) & Mid(SourceText, 2, 7) & lastValue & LastOverwrote & Chr(8)
                        End If

                        ' Bits &H40, &H2, &H20 and &H10 follow the same toggle rule but use tag
                        ' 16. Each step moves lastValue one bit closer to LastVal, so each record
                        ' shows exactly one change.
                        If (Asc(Left(LastVal, 1)) And &H40) <> (Asc(Left(lastValue, 1)) And &H40) Then
                            If (Asc(Left(lastValue, 1)) And &H40) = 0 Then
                                lastValue = Chr(Asc(Left(lastValue, 1)) Or &H40) & Right(lastValue, 3)
                            Else
                                lastValue = Chr(Asc(Left(lastValue, 1)) And &HBF) & Right(lastValue, 3)
                            End If
                            NewVal &= Chr(16) & Mid(SourceText, 2, 7) & lastValue & LastOverwrote & Chr(16)
                        End If

                        If (Asc(Left(LastVal, 1)) And &H2) <> (Asc(Left(lastValue, 1)) And &H2) Then
                            If (Asc(Left(lastValue, 1)) And &H2) = 0 Then
                                lastValue = Chr(Asc(Left(lastValue, 1)) Or &H2) & Right(lastValue, 3)
                            Else
                                lastValue = Chr(Asc(Left(lastValue, 1)) And &HFD) & Right(lastValue, 3)
                            End If
                            NewVal &= Chr(16) & Mid(SourceText, 2, 7) & lastValue & LastOverwrote & Chr(16)
                        End If

                        If (Asc(Left(LastVal, 1)) And &H20) <> (Asc(Left(lastValue, 1)) And &H20) Then
                            If (Asc(Left(lastValue, 1)) And &H20) = 0 Then
                                lastValue = Chr(Asc(Left(lastValue, 1)) Or &H20) & Right(lastValue, 3)
                            Else
                                lastValue = Chr(Asc(Left(lastValue, 1)) And &HDF) & Right(lastValue, 3)
                            End If
                            NewVal &= Chr(16) & Mid(SourceText, 2, 7) & lastValue & LastOverwrote & Chr(16)
                        End If

                        If (Asc(Left(LastVal, 1)) And &H10) <> (Asc(Left(lastValue, 1)) And &H10) Then
                            If (Asc(Left(lastValue, 1)) And &H10) = 0 Then
                                lastValue = Chr(Asc(Left(lastValue, 1)) Or &H10) & Right(lastValue, 3)
                            Else
                                lastValue = Chr(Asc(Left(lastValue, 1)) And &HEF) & Right(lastValue, 3)
                            End If
                            NewVal &= Chr(16) & Mid(SourceText, 2, 7) & lastValue & LastOverwrote & Chr(16)
                        End If

                        ' Bit 7 of the third byte is cleared in both strings, so it never counts
                        ' as a difference in the loop below.
                        lastValue = Left(lastValue, 2) & Chr(Asc(Mid(lastValue, 3, 1)) And &H7F) & Right(lastValue, 1)
                        LastVal = Left(LastVal, 2) & Chr(Asc(Mid(LastVal, 3, 1)) And &H7F) & Right(LastVal, 1)
                        'And now the second and third bytes
                        Dim cntr As Integer
                        Dim x As Integer
                        Dim bitVal As Byte
                        ' Bytes 2 and 3 are compared bit by bit from high to low. Each difference
                        ' is toggled in lastValue and written as a tag-16 record. In And &HFF -
                        ' bitVal the subtraction binds first: for x = 5, bitVal is 32 and the mask
                        ' is &HDF, which clears that bit.
                        For cntr = 2 To 3
                            For x = 7 To 0 Step -1
                                bitVal = CByte(2 ^ x)
                                If (Asc(Mid(LastVal, cntr, 1)) And bitVal) <> (Asc(Mid(lastValue, cntr, 1)) And bitVal) Then
                                    If (Asc(Mid(lastValue, cntr, 1)) And bitVal) = 0 Then
                                        lastValue = Left(lastValue, cntr - 1) & Chr(Asc(Mid(lastValue, cntr, 1)) Or bitVal) & Mid(lastValue, cntr + 1)
                                    Else
                                        lastValue = Left(lastValue, cntr - 1) & Chr(Asc(Mid(lastValue, cntr, 1)) And &HFF - bitVal) & Mid(lastValue, cntr + 1)
                                    End If
                                    NewVal &= Chr(16) & Mid(SourceText, 2, 7) & lastValue & LastOverwrote & Chr(16)
                                End If
                            Next x
                        Next cntr
                        'Now fourth byte
                        For x = 7 To 0 Step -1
                            ' The fourth byte follows the same rule. Being the last byte, it is
                            ' rebuilt from Left(lastValue, 3) alone.
                            bitVal = CByte(2 ^ x)
                            If (Asc(Mid(LastVal, 4, 1)) And bitVal) <> (Asc(Mid(lastValue, 4, 1)) And bitVal) Then
                                If (Asc(Mid(lastValue, 4, 1)) And bitVal) = 0 Then
                                    lastValue = Left(lastValue, 3) & Chr(Asc(Mid(lastValue, 4, 1)) Or bitVal)
                                Else
                                    lastValue = Left(lastValue, 3) & Chr(Asc(Mid(lastValue, 4, 1)) And &HFF - bitVal)
                                End If
                                NewVal &= Chr(16) & Mid(SourceText, 2, 7) & lastValue & LastOverwrote & Chr(16)
                            End If
                        Next x
                        'OK, now add in the entire value if nothing else generated
                        If NewVal = "" Then
                            ' When no record was generated, the whole value is written as one
                            ' tag-8 record. This happens, for instance, for the first defrost
                            ' value seen at all, where lastValue was seeded from LastVal and has
                            ' no pulse bits set.
                            NewVal = Chr(8) & Mid(SourceText, 2, 7) & lastValue & LastOverwrote & Chr(8)
                        End If
                        Overwrote = True
                        Print(outFile, NewVal)
                        If Err.Number <> 0 Then
                            Err.Clear()
                            FileClose(outFile)
                            Err.Clear()
                            FileClose(inputFile)
                            Err.Clear()
                            Kill(newFile)
                            Err.Clear()
                            Exit Function
                        End If
                    End If
                    ' The offset moves past the 14-byte record whether or not anything was
                    ' written.
                    SrceOffset = SrceOffset + 14
                Case 4 'DOU record
                    ' DOU records are kept only when their payload differs from the last one seen,
                    ' which may be the last one in the deleted range.
                    If LastDOU <> Mid(SourceText, 9, 121) Then
                        LastDOU = Mid(SourceText, 9, 121)
                        NewVal = SourceText
                        Print(outFile, NewVal)
                        If Err.Number <> 0 Then
                            Err.Clear()
                            FileClose(outFile)
                            Err.Clear()
                            FileClose(inputFile)
                            Err.Clear()
                            Kill(newFile)
                            Err.Clear()
                            Exit Function
                        End If

                    End If
                    SrceOffset = SrceOffset + reclParm
                Case 32 'version extension
                    ' Tags 32 and 64 are copied unchanged.
                    NewVal = ""
                    NewVal = NewVal & SourceText
                    Print(outFile, NewVal)
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(outFile)
                        Err.Clear()
                        FileClose(inputFile)
                        Err.Clear()
                        Kill(newFile)
                        Err.Clear()
                        Exit Function
                    End If
                    SrceOffset = SrceOffset + curDOULen
                Case 64 'timestamped DOU or DEF
                    NewVal = ""
                    NewVal = NewVal & SourceText
                    Print(outFile, NewVal)
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(outFile)
                        Err.Clear()
                        FileClose(inputFile)
                        Err.Clear()
                        Kill(newFile)
                        Err.Clear()
                        Exit Function
                    End If
                    SrceOffset = SrceOffset + 18
                Case Else
                    Err.Clear()
                    FileClose(outFile)
                    Err.Clear()
                    FileClose(inputFile)
                    Err.Clear()
                    Kill(newFile)
                    Err.Clear()
                    Exit Function
            End Select
        End While
        'Processing complete, close the files, delete the original and rename the new file
        FileClose(outFile)
        ' The original file stays in place until both handles have closed. If closing the output
        ' fails, the temp file is deleted.
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(outFile)
            Err.Clear()
            FileClose(inputFile)
            Err.Clear()
            Kill(newFile)
            Err.Clear()
            Exit Function
        End If
        FileClose(inputFile)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(inputFile)
            Err.Clear()
            Exit Function
        End If
        ' Only now is the original deleted. If that fails, the temp copy is removed and the
        ' original is left as it was.
        Kill(curFilename)
        If Err.Number <> 0 Then
            Err.Clear()
            Kill(newFile)
            Err.Clear()
            Exit Function
        End If
        ' The temp file takes the original name, then CloseFile runs and LoadFile is called with
        ' the path captured on entry.
        Rename(newFile, curFilename)
        CloseFile()
        LoadFile(DescTmp, 3)

        DeleteLOGRecords = True

    End Function


#End Region


End Module
