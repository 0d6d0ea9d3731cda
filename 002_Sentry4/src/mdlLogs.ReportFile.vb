' Builds a filtered report from the binary log named by the module-level curFilename. The 401-byte
' header is copied first, then records are walked from offset 402 by their one-byte type code,
' with each type having a fixed length (two of those lengths come from the module-level reclParm
' and curDOULen). Parameter-change and end records are always written; other records are written
' only when their day falls between FromDate and ToDate, and sample records are expanded into
' frames, one per bit that changed. Output goes first to a sibling file ending in "tlg", and the
' old report is deleted and replaced by it only after the end record is written and both files
' close. On any failure the function returns False, leaves the existing report untouched and may
' leave a partial "tlg" file behind.
Option Strict Off
Option Explicit On

Imports MM_N400.DateFix
Partial Public Module mdlLogs
	
    ''' <summary>
    ''' Returns True only when a type-2 end record is reached and the rename succeeds; every error
    ''' path closes whatever is open and exits with the False set at the start. Because On Error
    ''' Resume Next is active, failures never throw, so each I/O step is followed by an Err.Number
    ''' check.
    ''' </summary>
    Function CreateRPTFile(ByRef RPTFName As String, ByRef FromDate As Date, ByRef ToDate As Date) As Boolean

        Dim ind As Integer, Text As String, fTimeStr As String
        Dim pText As String
        Dim ES As Date, recT As Integer, recLen As Integer
        ' prvData holds the four data bytes of the last sample seen, oldData the state being
        ' stepped toward prvData one bit at a time, and allData the last power-fail payload; all
        ' start empty so the first record of each kind counts as a change.
        Dim moreRecords As Boolean, prvData As String, oldData As String, allData As String
        ' baselineWritten becomes True once the first sample group is printed; until then a full
        ' frame of the earlier state is emitted ahead of the bit changes.
        Dim TLGName As String, baselineWritten As Boolean
        Dim recType As String, flagData As String, tsText As String
        Dim bitIx As Integer, bitMask As Byte
        On Error Resume Next

        Err.Clear()
        CreateRPTFile = False
        ' Swaps the last three characters for "tlg", so "day.rpt" becomes "day.tlg"; the report is
        ' built there and renamed only on success.
        TLGName = Left(RPTFName, Len(RPTFName) - 3) & "tlg"
        Err.Clear()
        ' Deletes any leftover temporary file; the error raised when none exists is discarded by
        ' the Err.Clear that follows.
        Kill(TLGName)

        Err.Clear()
        Dim PrnFile As Short
        PrnFile = FreeFile()
        If Err.Number <> 0 Then
            Err.Clear()

            Exit Function

        End If
        FileOpen(PrnFile, TLGName, OpenMode.Output)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(PrnFile)
            Err.Clear()

            Exit Function

        End If

        Dim logFileNum As Short
        logFileNum = FreeFile()
        ' Opens the log read-only with shared access, so other code can keep the file open
        ' meanwhile.
        FileOpen(logFileNum, curFilename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(PrnFile)
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()

            Exit Function

        End If

        'Get Header Rec info
        Text = ExtractText2(logFileNum, 1, 401)

        ' An empty header means the log could not be read or is too short, and no report is
        ' produced.
        If Text = "" Then

            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()
            FileClose(PrnFile)
            Err.Clear()

            Exit Function

        End If

        ' Print adds no line terminator, so the header and every later record or frame are written
        ' back to back.
        Print(PrnFile, Text)
        If Err.Number Then
            Err.Clear()
            FileClose(PrnFile)
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()

            Exit Function

        End If

        moreRecords = True
        ' Records begin right after the 401-byte header, and each Case below advances recT by that
        ' record's length, so a wrong length for any type would misalign every later read.
        recT = 402
        allData = ""
        prvData = ""
        oldData = ""
        baselineWritten = False
        Do 'THE whole file

            'Get Next loop
            recType = ExtractText2(logFileNum, recT, 1)

            ' Running out of data before a type-2 end record returns False, so a log that ends
            ' without one never yields a report.
            If recType = "" Then

                Err.Clear()
                FileClose(PrnFile)
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()

                Exit Function

            End If
            ' Sizes the record from its type byte: 1 → 2 bytes, 2 → 1, 8 or 16 → 14, 64 → 18,
            ' while 4 and 32 use reclParm and curDOULen. An unknown type aborts, because without
            ' its length the next record's offset can't be found.
            Select Case Asc(recType)

                Case 1 'Parameter change

                    recLen = 2

                Case 2 'End

                    recLen = 1

                Case 8, 16 'Sample
                    recLen = 14

                Case 4 'PwrFail
                    recLen = reclParm

                Case 32 'dou

                    recLen = curDOULen

                Case 64 'TLG

                    recLen = 18

                Case Else
                    Err.Clear()
                    FileClose(PrnFile)
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()

                    Exit Function

            End Select

            Text = ExtractText2(logFileNum, recT, recLen)

            If Text = "" Then

                Err.Clear()
                FileClose(PrnFile)
                Err.Clear()
                FileClose(logFileNum)
                Err.Clear()

                Exit Function

            End If

            ' Only records longer than two bytes carry a timestamp, in bytes 2 to 8; types 1 and 2
            ' skip the date parse and are printed whatever the range.
            If recLen > 2 Then
                fTimeStr = Mid(Text, 2, 7)
                tsText = ExtractTimeStamp(fTimeStr)
                ES = CDate_US(tsText)
                ' A blank or unparsable timestamp aborts the whole report rather than skipping the
                ' record.
                If tsText = "" Or Err.Number <> 0 Then

                    Err.Clear()
                    FileClose(PrnFile)
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()

                    Exit Function

                End If
                ' Formatting to "MM/dd/yyyy" and parsing back drops the time of day, so range
                ' checks work by whole days: a sample at 14:30 becomes midnight of its day and
                ' still passes a ToDate set to midnight of that same day.
                ES = CDate_US(bralalixFormat(ES, "MM/dd/yyyy"))
            End If

            Select Case Asc(recType)

                Case 1 'Parameter change

                    Print(PrnFile, Text)

                    If Err.Number Then

                        Err.Clear()
                        FileClose(PrnFile)
                        Err.Clear()
                        FileClose(logFileNum)
                        Err.Clear()

                        Exit Function

                    End If
                    recT = recT + 2
                Case 2 'end of File
                    Print(PrnFile, Text)
                    If Err.Number Then

                        Err.Clear()
                        FileClose(PrnFile)
                        Err.Clear()
                        FileClose(logFileNum)
                        Err.Clear()

                        Exit Function

                    End If

                    moreRecords = False

                Case 8, 16 'Sample
                    ' Sample layout: byte 1 is the type, bytes 2-8 the timestamp, 9-12 four data
                    ' bytes and 13 a flag byte; byte 14 is read but not used. Samples whose data
                    ' matches prvData are skipped, yet recT still advances by 14.
                    If prvData <> Mid(Text, 9, 4) Then
                        oldData = prvData
                        prvData = Mid(Text, 9, 4)
                        flagData = Mid(Text, 13, 1)

                        ' The first sample has no earlier state, so oldData is set equal to
                        ' prvData and no change frames come from it.
                        If oldData = "" Then oldData = prvData
                        ' Each frame added to pText is 13 characters: a delimiter (Chr(8) or
                        ' Chr(16)), the 7-byte timestamp, the four bytes of oldData after one
                        ' change, the flag byte and the same delimiter again. Out-of-range samples
                        ' still update prvData and oldData, so the first in-range sample is
                        ' compared against the last sample before FromDate.
                        If ES.ToOADate >= FromDate.ToOADate And ES.ToOADate <= ToDate.ToOADate Then
                            pText = ""
                            ' Before the first printed group, a frame of the state just before
                            ' this sample is written so the report starts from a known baseline.
                            If Not baselineWritten And prvData <> oldData Then pText = pText & Chr(8) & Mid(Text, 2, 7) & oldData & flagData & Chr(8)

                            ' Bits 4, 8 and 1 of the first data byte are treated as one-shot
                            ' events: each set bit yields one frame with that bit set in oldData,
                            ' and the bit is then cleared in both oldData and prvData. Because
                            ' prvData keeps the cleared form, a following sample with the same raw
                            ' bytes and any of these bits set still differs from prvData and is
                            ' processed again.
                            If Asc(Left(prvData, 1)) And 4 Then
                                ' Bit 4 replaces the whole earlier state with 4,0,0,0 rather than
                                ' setting one bit, so the bit-by-bit steps below rebuild the new
                                ' state from zero.
                                oldData = Chr(4) & Chr(0) & Chr(0) & Chr(0)
                                pText = pText & Chr(8) & Mid(Text, 2, 7) & oldData & flagData & Chr(8)
                                oldData = Chr(Asc(Left(oldData, 1)) And 251) & Right(oldData, 3)
                                prvData = Chr(Asc(Left(prvData, 1)) And 251) & Right(prvData, 3)
                            End If

                            If Asc(Left(prvData, 1)) And 8 Then
                                oldData = Chr(Asc(Left(oldData, 1)) Or 8) & Right(oldData, 3)
                                pText = pText & Chr(8) & Mid(Text, 2, 7) & oldData & flagData & Chr(8)
                                oldData = Chr(Asc(Left(oldData, 1)) And 247) & Right(oldData, 3)
                                prvData = Chr(Asc(Left(prvData, 1)) And 247) & Right(prvData, 3)
                            End If

                            If Asc(Left(prvData, 1)) And 1 Then
                                oldData = Chr(Asc(Left(oldData, 1)) Or 1) & Right(oldData, 3)
                                pText = pText & Chr(8) & Mid(Text, 2, 7) & oldData & flagData & Chr(8)
                                oldData = Chr(Asc(Left(oldData, 1)) And 254) & Right(oldData, 3)
                                prvData = Chr(Asc(Left(prvData, 1)) And 254) & Right(prvData, 3)
                            End If
                            'Check first Byte
                            If (Asc(Left(prvData, 1)) And &H80) <> (Asc(Left(oldData, 1)) And &H80) Then
                                ' Bits &H80, &H40, &H2, &H20 and &H10 of the first byte are
                                ' toggled in oldData one at a time toward prvData, and each toggle
                                ' adds a frame; &H80 frames use Chr(8) as delimiter, the rest
                                ' Chr(16). Example: an oldData byte of &H80 against a prvData byte
                                ' of &H00 differs at &H80, And &H7F clears it, and a frame
                                ' carrying &H00 is added.
                                If (Asc(Left(oldData, 1)) And &H80) = 0 Then
                                    oldData = Chr(Asc(Left(oldData, 1)) Or &H80) & Right(oldData, 3)
                                Else
                                    oldData = Chr(Asc(Left(oldData, 1)) And &H7F) & Right(oldData, 3)
                                End If

                                pText = pText & Chr(8) & Mid(Text, 2, 7) & oldData & flagData & Chr(8)

                            End If

                            If (Asc(Left(prvData, 1)) And &H40) <> (Asc(Left(oldData, 1)) And &H40) Then
                                If (Asc(Left(oldData, 1)) And &H40) = 0 Then
                                    oldData = Chr(Asc(Left(oldData, 1)) Or &H40) & Right(oldData, 3)
                                Else
                                    oldData = Chr(Asc(Left(oldData, 1)) And &HBF) & Right(oldData, 3)
                                End If

                                pText = pText & Chr(16) & Mid(Text, 2, 7) & oldData & flagData & Chr(16)

                            End If

                            If (Asc(Left(prvData, 1)) And &H2) <> (Asc(Left(oldData, 1)) And &H2) Then
                                If (Asc(Left(oldData, 1)) And &H2) = 0 Then
                                    oldData = Chr(Asc(Left(oldData, 1)) Or &H2) & Right(oldData, 3)
                                Else
                                    oldData = Chr(Asc(Left(oldData, 1)) And &HFD) & Right(oldData, 3)
                                End If

                                pText = pText & Chr(16) & Mid(Text, 2, 7) & oldData & flagData & Chr(16)

                            End If

                            If (Asc(Left(prvData, 1)) And &H20) <> (Asc(Left(oldData, 1)) And &H20) Then
                                If (Asc(Left(oldData, 1)) And &H20) = 0 Then
                                    oldData = Chr(Asc(Left(oldData, 1)) Or &H20) & Right(oldData, 3)
                                Else
                                    oldData = Chr(Asc(Left(oldData, 1)) And &HDF) & Right(oldData, 3)
                                End If

                                pText = pText & Chr(16) & Mid(Text, 2, 7) & oldData & flagData & Chr(16)

                            End If

                            If (Asc(Left(prvData, 1)) And &H10) <> (Asc(Left(oldData, 1)) And &H10) Then
                                If (Asc(Left(oldData, 1)) And &H10) = 0 Then
                                    oldData = Chr(Asc(Left(oldData, 1)) Or &H10) & Right(oldData, 3)
                                Else
                                    oldData = Chr(Asc(Left(oldData, 1)) And &HEF) & Right(oldData, 3)
                                End If

                                pText = pText & Chr(16) & Mid(Text, 2, 7) & oldData & flagData & Chr(16)

                            End If

                            ' Bit 7 of the third data byte is cleared in both states, so a change
                            ' in that bit alone never produces a frame.
                            oldData = Left(oldData, 2) & Chr(Asc(Mid(oldData, 3, 1)) And &H7F) & Right(oldData, 1)
                            prvData = Left(prvData, 2) & Chr(Asc(Mid(prvData, 3, 1)) And &H7F) & Right(prvData, 1)

                            'Check bytes 1-3
                            For ind = 2 To 3
                                ' Bytes 2 and 3 are walked from bit 7 down to bit 0. bitMask
                                ' takes 128, 64 ... 1, and &HFF - bitMask clears that bit, e.g.
                                ' 32 gives &HDF.
                                For bitIx = 7 To 0 Step -1
                                    bitMask = 2 ^ bitIx
                                    ' Example for byte 2: oldData &H05 and prvData &H03 differ at
                                    ' mask 4, which is cleared to give &H01 and a frame, then at
                                    ' mask 2, which is set to give &H03 and a second frame. Each
                                    ' frame shows the state after one more bit has moved.
                                    If (Asc(Mid(prvData, ind, 1)) And bitMask) <> (Asc(Mid(oldData, ind, 1)) And bitMask) Then
                                        If (Asc(Mid(oldData, ind, 1)) And bitMask) = 0 Then
                                            oldData = Left(oldData, ind - 1) & Chr(Asc(Mid(oldData, ind, 1)) Or bitMask) & Mid(oldData, ind + 1)
                                        Else
                                            oldData = Left(oldData, ind - 1) & Chr(Asc(Mid(oldData, ind, 1)) And (&HFF - bitMask)) & Mid(oldData, ind + 1)
                                        End If

                                        pText = pText & Chr(16) & Mid(Text, 2, 7) & oldData & flagData & Chr(16)

                                    End If

                                Next bitIx

                            Next ind
                            ' The fourth data byte is walked the same way, but it is rebuilt as
                            ' Left(oldData, 3) plus the new byte because it is the last character.
                            ' After this loop oldData equals prvData in all four bytes.
                            For bitIx = 7 To 0 Step -1
                                bitMask = 2 ^ bitIx
                                If (Asc(Mid(oldData, 4, 1)) And bitMask) <> (Asc(Mid(prvData, 4, 1)) And bitMask) Then
                                    If (Asc(Mid(oldData, 4, 1)) And bitMask) = 0 Then
                                        oldData = Left(oldData, 3) & Chr(Asc(Mid(oldData, 4, 1)) Or bitMask)
                                    Else
                                        oldData = Left(oldData, 3) & Chr(Asc(Mid(oldData, 4, 1)) And (255 - bitMask))
                                    End If

                                    pText = pText & Chr(16) & Mid(Text, 2, 7) & oldData & flagData & Chr(16)

                                End If

                            Next bitIx
                            ' If no bit moved, as for the first sample or a change only in bit 7
                            ' of the third byte, a single Chr(8) frame of the current state is
                            ' still printed.
                            If pText = "" Then pText = Chr(8) & Mid(Text, 2, 7) & oldData & flagData & Chr(8)

                            baselineWritten = True
                            Print(PrnFile, pText)
                            If Err.Number Then

                                Err.Clear()
                                FileClose(PrnFile)
                                Err.Clear()
                                FileClose(logFileNum)
                                Err.Clear()

                                Exit Function

                            End If
                        End If

                    End If

                    recT = recT + 14

                Case 4 'Pwr Fail
                    ' A power-fail record is printed whole, but only when its 121 bytes from
                    ' position 9 differ from the last power-fail record, whether or not that
                    ' earlier record was in range.
                    If allData <> Mid(Text, 9, 121) Then
                        allData = Mid(Text, 9, 121)
                        If ES.ToOADate >= FromDate.ToOADate And ES.ToOADate <= ToDate.ToOADate Then
                            pText = Text
                            Print(PrnFile, pText)
                            If Err.Number Then

                                Err.Clear()
                                FileClose(PrnFile)
                                Err.Clear()
                                FileClose(logFileNum)
                                Err.Clear()

                                Exit Function

                            End If
                        End If

                    End If

                    recT = recT + reclParm

                Case 32 'dou Comments
                    ' Comment records are copied whole whenever their day is in range, with no
                    ' duplicate check, and the read position moves on by curDOULen.
                    If ES.ToOADate >= FromDate.ToOADate And ES.ToOADate <= ToDate.ToOADate Then
                        pText = ""
                        pText = pText & Text
                        Print(PrnFile, pText)
                        If Err.Number Then

                            Err.Clear()
                            FileClose(PrnFile)
                            Err.Clear()
                            FileClose(logFileNum)
                            Err.Clear()

                            Exit Function

                        End If
                    End If

                    recT = recT + curDOULen

                Case 64 'Trigger Log "SIMS" Tags
                    ' Type-64 records follow the same rule as comment records but have a fixed
                    ' length of 18 bytes.
                    If ES.ToOADate >= FromDate.ToOADate And ES.ToOADate <= ToDate.ToOADate Then
                        pText = ""
                        pText = pText & Text
                        Print(PrnFile, pText)
                        If Err.Number Then

                            Err.Clear()
                            FileClose(PrnFile)
                            Err.Clear()
                            FileClose(logFileNum)
                            Err.Clear()

                            Exit Function

                        End If
                    End If

                    recT = recT + 18

                Case Else

                    Err.Clear()
                    FileClose(PrnFile)
                    Err.Clear()
                    FileClose(logFileNum)
                    Err.Clear()

                    Exit Function

            End Select

        Loop While moreRecords
        ' The report file is closed before the log so that its contents are complete before the
        ' rename.
        FileClose(PrnFile)
        If Err.Number Then

            Err.Clear()
            FileClose(PrnFile)
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()

            Exit Function

        End If

        FileClose(logFileNum)
        If Err.Number Then
            Err.Clear()
            FileClose(logFileNum)
            Err.Clear()

            Exit Function

        End If
        ' The old report is removed only at this point; if none exists, the error is discarded by
        ' the next Err.Clear, so a first run still reaches the rename.
        Kill(RPTFName)
        Err.Clear()
        ' If the rename fails, the function returns False and the finished report stays under the
        ' "tlg" name, while RPTFName has already been deleted.
        Rename(TLGName, RPTFName)
        If Err.Number <> 0 Then
            Err.Clear()

            Exit Function

        End If
        Err.Clear()

        CreateRPTFile = True
    End Function
End Module
