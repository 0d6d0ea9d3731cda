' Builds a report file from the binary log in CurFilename, keeping only records whose dates fall
' between FromDate and ToDate inclusive. A first pass writes a temporary file named like the
' report with its last three characters replaced by "tlg". It holds the 500-byte log header
' followed by each variable-length record found from byte 501 on, with each written record's type
' byte re-tagged to carry the previous record's type. A second pass copies that file into the
' report, puts the earliest and latest kept dates into bytes 41-60, and deletes the temporary
' file. Every failure closes the open handles and returns False.
Option Strict Off
Option Explicit On

Imports MM_N400

Partial Public Module mdlLogs
    '******************************************************************************
    '*  SUBROUTINE:     CreateN200RPTFile
    '*
    '*  DESCRIPTION:    Create a N200 File Into a RPT File
    '*
    '*  PARAMETERS:
    '*
    '*      RPTFName        String containing the report file name
    '*      FromDate        Earliest database date to be copied
    '*      ToDate          Latest database date to be copied
    '*
    '*  RETURNS:        TRUE for success, FALSE for failure
    '*
    '******************************************************************************
    Public Function CreateN200RPTFile(ByRef RPTFName As String, ByRef FromDate As Date, ByRef ToDate As Date) As Boolean
        ' With errors trapped this way, no statement throws, so each file operation below is
        ' followed by an Err.Number check. Exits that never assign the result return False, the
        ' Boolean default.
        On Error Resume Next
        Dim Success As Boolean
        Dim ptrDB, ptrTmp2 As Short
        Dim rtn As String
        Dim varlength As Integer
        Dim dbL As Integer
        Dim TDate As Date
        Dim dbrow As Integer
        Dim DoMore As Boolean
        Dim txtTmp1 As String
        Dim OldMsg1 As String
        Dim OldMsg2 As String
        Dim tmp1byte As Byte
        Dim ptrTmp1 As Short
        Dim txtTmp As String
        Dim FLength As Integer
        Dim ChartH As Short
        Dim MiscF As Short
        Dim LHeader As Date
        Dim LastDate As Date
        Dim DFlag As Boolean
        Dim Units As Short

        Success = False

        ' Units decides how long a type 4 record is, both when sizing it and when stepping past it
        ' in the loop.
        Units = ExtractUnitMode(CurFilename, 4) 'default 4 quits if units unknown
        If Units = 0 Then
            CreateN200RPTFile = Success
            Exit Function
        End If
        ' ChartH is put into type 4 records of the long (&H89) form, both in the timestamp and in
        ' the copied bytes.
        ChartH = ExtractCHour(CurFilename, 4) ' default 4 or return -1 if not valid
        If ChartH = -1 Then
            CreateN200RPTFile = Success
            Exit Function
        End If

        Err.Clear()
        ' Any old temporary file is removed first. The error raised when none exists is cleared so
        ' it cannot trip the check below.
        Kill(Left(RPTFName, Len(RPTFName) - 3) & "tlg")
        Err.Clear()

        ptrTmp2 = FreeFile()
        If Err.Number <> 0 Then
            Err.Clear()
            Exit Function
        End If
        ' Output mode creates or truncates the temporary file. Print later writes the strings with
        ' no line breaks added, so it receives exactly the bytes copied.
        FileOpen(ptrTmp2, Left(RPTFName, Len(RPTFName) - 3) & "tlg", OpenMode.Output)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            Exit Function
        End If
        ptrDB = FreeFile()
        ' The log is opened read-only and shared, so other readers of CurFilename are not blocked
        ' while it is walked.
        FileOpen(ptrDB, CurFilename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            FileClose(ptrDB)
            Err.Clear()
            Exit Function
        End If
        '*****   setup opened files
        rtn = ExtractText2(ptrDB, 1, 500)
        ' An empty string from ExtractText2 is treated as a failed read, here and at every later
        ' call.
        If rtn = "" Then
            Err.Clear()
            FileClose(ptrDB)
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            Exit Function
        End If
        ' The 500-byte log header goes to the temporary file unchanged. The report header is
        ' rebuilt from it in the second pass.
        Print(ptrTmp2, rtn)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            FileClose(ptrDB)
            Err.Clear()
            Exit Function
        End If
        DoMore = True
        ' Records start right after the 500-byte header. dbrow is a 1-based byte position that
        ' each case below advances by the record length.
        dbrow = 501
        txtTmp1 = ""
        OldMsg1 = ""
        OldMsg2 = ""
        ' OLE date 0 marks "no in-range record seen yet" for both LHeader and LastDate, which are
        ' tested against it below.
        LHeader = Date.FromOADate(0)
        LastDate = Date.FromOADate(0)
        DFlag = False
        'now loop through the data
        Do While DoMore
            ' One byte is read first so the record type is known before the full record is
            ' fetched.
            rtn = ExtractText2(ptrDB, dbrow, 1)
            If rtn = "" Then
                Err.Clear()
                FileClose(ptrTmp2)
                Err.Clear()
                FileClose(ptrDB)
                Err.Clear()
                Exit Function
            End If
            ' Only the low nibble gives the type. The high nibble in the log is ignored here and
            ' overwritten when the record is written out.
            Select Case Asc(rtn) And &HF
                Case &H0, &HF
                    dbL = 1
                Case &H1, &H2
                    dbL = &H9
                Case &H3
                    dbL = &H31
                Case &H4
                    ' Type 4 records are &H89 bytes long for units 1 or 2 and &H11 bytes long
                    ' otherwise. The loop must step past the record by the same length.
                    If Units = 1 Or Units = 2 Then
                        dbL = &H89
                    Else
                        dbL = &H11
                    End If
                ' An unknown type ends the copy as a failure, because the length of the next
                ' record could not be known.
                Case Else
                    Err.Clear()
                    FileClose(ptrTmp2)
                    Err.Clear()
                    FileClose(ptrDB)
                    Err.Clear()
                    Exit Function
            End Select
            rtn = ExtractText2(ptrDB, dbrow, dbL)
            If rtn = "" Then
                Err.Clear()
                FileClose(ptrTmp2)
                Err.Clear()
                FileClose(ptrDB)
                Err.Clear()
                Exit Function
            End If

            '***** chop up text
            If dbL = &H89 Then
                ' In long type 4 records, byte 5 is replaced by the raw ChartH value, so the
                ' written record carries ChartH and not the logged byte.
                rtn = Left(rtn, &H4) & Chr(ChartH) & Mid(rtn, &H6)
            End If
            ' Only types 1-4 carry a timestamp. For types 0 and F, TDate keeps the value from the
            ' previous dated record.
            If dbL > &H2 Then
                txtTmp = Chr(Asc(Mid(rtn, 2, 1)) And &H3F) & Mid(rtn, 3, 1)
                ' The third character of the timestamp input is either Chr(25) or a space, chosen
                ' by whether the BCD value of byte 4 exceeds 78.
                If ConvBcd2Long(Mid(rtn, 4, 1)) > 78 Then
                    txtTmp = txtTmp & Chr(25)
                Else
                    txtTmp = txtTmp & " "
                End If
                ' Long type 4 records take their fifth timestamp field from ChartH converted to
                ' BCD. Other records use byte 5 with its top two bits masked off, as is done for
                ' byte 2.
                If dbL = &H89 Then
                    txtTmp = txtTmp & Mid(rtn, 4, 1) & Chr(ConvByte2BCD(CByte(ChartH))) & Mid(rtn, 6, 1) & Chr(0)
                Else
                    txtTmp = txtTmp & Mid(rtn, 4, 1) & Chr(Asc(Mid(rtn, 5, 1)) And &H3F) & Mid(rtn, 6, 1) & Chr(0)
                End If
                txtTmp = ExtractTimeStamp(txtTmp)
                TDate = DateFix.CDate_US(txtTmp)
                ' An empty timestamp or a parse error aborts the whole copy. A record whose date
                ' cannot be read is not skipped.
                If txtTmp = "" Or Err.Number <> 0 Then
                    Err.Clear()
                    FileClose(ptrTmp2)
                    Err.Clear()
                    FileClose(ptrDB)
                    Err.Clear()
                    Exit Function
                End If
                ' Formatting to MM/dd/yyyy and parsing again drops the time of day. The range test
                ' therefore compares whole days, which makes ToDate inclusive for the entire day.
                TDate = DateFix.CDate_US(bralalixFormat(TDate, "MM/dd/yyyy"))
            End If
            '*****   write data
            Select Case Asc(rtn) And &HF
                ' A type 0 record is copied unchanged and resets MiscF. The next written record's
                ' high nibble will therefore be 0.
                Case &H0
                    Print(ptrTmp2, rtn)
                    MiscF = &H0
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(ptrTmp2)
                        Err.Clear()
                        FileClose(ptrDB)
                        Err.Clear()
                        Exit Function
                    End If
                    dbrow = dbrow + 1
                ' The end marker is written with the last written type in its high nibble, and the
                ' loop stops. Reaching this case is the only way the first pass succeeds.
                Case &HF    'End of Record
                    Print(ptrTmp2, Chr(MiscF * &H10 + &HF))
                    If Err.Number <> 0 Then
                        Err.Clear()
                        FileClose(ptrTmp2)
                        Err.Clear()
                        FileClose(ptrDB)
                        Err.Clear()
                        Exit Function
                    End If
                    DoMore = False
                Case &H1
                    ' The LHeader and LastDate updates in this and the other cases track the
                    ' earliest and latest date among records actually written. Both are later
                    ' placed into the report header.
                    If TDate.ToOADate >= FromDate.ToOADate And TDate.ToOADate <= ToDate.ToOADate Then
                        If LHeader.ToOADate = 0 Or TDate.ToOADate < LHeader.ToOADate Then LHeader = TDate
                        If LastDate.ToOADate = 0 Or TDate.ToOADate > LastDate.ToOADate Then LastDate = TDate
                        ' Example: if a type 3 record was written last, MiscF is 3, so the tag
                        ' byte is &H31. The record's own 8 data bytes follow it.
                        txtTmp = Chr(&H10 * MiscF + &H1) & Mid(rtn, 2, &H8)
                        MiscF = &H1
                        Print(ptrTmp2, txtTmp)
                        If Err.Number <> 0 Then
                            Err.Clear()
                            FileClose(ptrTmp2)
                            Err.Clear()
                            FileClose(ptrDB)
                            Err.Clear()
                            Exit Function
                        End If
                    End If
                    ' The position advances by the full 9 bytes whether or not the record was in
                    ' range.
                    dbrow = dbrow + &H9
                Case &H2
                    ' The state key is byte 7 masked to its top two bits, plus bytes 8 and 9. A
                    ' record whose key matches the previous one is dropped entirely.
                    If OldMsg1 <> Chr(Asc(Mid(rtn, 7, 1)) And &HC0) & Mid(rtn, 8, 2) Then
                        OldMsg2 = OldMsg1
                        OldMsg1 = Chr(Asc(Mid(rtn, 7, 1)) And &HC0) & Mid(rtn, 8, 2)
                        ' OldMsg1 is updated even for out-of-range records, so the comparison is
                        ' always against the last record in the log. For the very first change,
                        ' the previous state counts as all zero bits.
                        If OldMsg2 = "" Then OldMsg2 = Chr(&H0) & Chr(&H0) & Chr(&H0)
                        If TDate.ToOADate >= FromDate.ToOADate And TDate.ToOADate <= ToDate.ToOADate Then
                            If LHeader.ToOADate = 0 Or TDate.ToOADate < LHeader.ToOADate Then LHeader = TDate
                            If LastDate.ToOADate = 0 Or TDate.ToOADate > LastDate.ToOADate Then LastDate = TDate
                            txtTmp = ""
                            ' The key is compared bit by bit, over the two top bits of its first
                            ' byte and then all bits of bytes 2 and 3, from the highest bit down.
                            ' Each differing bit becomes its own 9-byte entry: tag byte, bytes 2-6
                            ' of the record, a flag byte, and the two trailing state bytes.
                            For varlength = 7 To 6 Step -1
                                tmp1byte = CByte(2 ^ varlength)
                                If (Asc(Mid(OldMsg1, 1, 1)) And tmp1byte) <> (Asc(Mid(OldMsg2, 1, 1)) And tmp1byte) Then
                                    txtTmp = txtTmp & Chr(&H10 * MiscF + &H2) & Mid(rtn, 2, 5)
                                    MiscF = &H2
                                    ' The bit is flipped in OldMsg2 before the entry is built, so
                                    ' each entry shows the state after that single change. After
                                    ' all three loops, OldMsg2 equals OldMsg1.
                                    If (Asc(Mid(OldMsg2, 1, 1)) And tmp1byte) = 0 Then
                                        OldMsg2 = Chr(Asc(Mid(OldMsg2, 1, 1)) Or tmp1byte) & Mid(OldMsg2, 2)
                                        ' The flag byte is built from the state's top two bits,
                                        ' plus &H20 when the bit turned on, plus a group code
                                        ' (&H10 here, &H08 for byte 2, 0 for byte 3), plus the bit
                                        ' number. Example: if the previous byte 2 was 0 and the
                                        ' new one is 5, the entries carry &H2A with state 4, then
                                        ' &H29 with state 5.
                                        txtTmp = txtTmp & Chr((Asc(Mid(OldMsg2, 1, 1)) And &HC0) + &H20 + &H10 + varlength)
                                        txtTmp = txtTmp & Mid(OldMsg2, 2)
                                    Else
                                        OldMsg2 = Chr(Asc(Mid(OldMsg2, 1, 1)) And Not tmp1byte) & Mid(OldMsg2, 2)
                                        txtTmp = txtTmp & Chr((Asc(Mid(OldMsg2, 1, 1)) And &HC0) + &H10 + varlength)
                                        txtTmp = txtTmp & Mid(OldMsg2, 2)
                                    End If
                                End If
                            Next
                            ' The group code for this byte is &H08.
                            For varlength = 7 To 0 Step -1
                                tmp1byte = CByte(2 ^ varlength)
                                If (Asc(Mid(OldMsg1, 2, 1)) And tmp1byte) <> (Asc(Mid(OldMsg2, 2, 1)) And tmp1byte) Then
                                    txtTmp = txtTmp & Chr(&H10 * MiscF + &H2) & Mid(rtn, 2, 5)
                                    MiscF = &H2
                                    If (Asc(Mid(OldMsg2, 2, 1)) And tmp1byte) = 0 Then
                                        OldMsg2 = Left(OldMsg2, 1) & Chr(Asc(Mid(OldMsg2, 2, 1)) Or tmp1byte) & Mid(OldMsg2, 3)
                                        txtTmp = txtTmp & Chr((Asc(Mid(OldMsg2, 1, 1)) And &HC0) + &H20 + &H8 + varlength)
                                        txtTmp = txtTmp & Mid(OldMsg2, 2)
                                    Else
                                        OldMsg2 = Left(OldMsg2, 1) & Chr(Asc(Mid(OldMsg2, 2, 1)) And Not tmp1byte) & Mid(OldMsg2, 3)
                                        txtTmp = txtTmp & Chr((Asc(Mid(OldMsg2, 1, 1)) And &HC0) + &H8 + varlength)
                                        txtTmp = txtTmp & Mid(OldMsg2, 2)
                                    End If
                                End If
                            Next
                            ' This byte has no group code, so only &H20 and the bit number go into
                            ' the flag byte.
                            For varlength = 7 To 0 Step -1
                                tmp1byte = CByte(2 ^ varlength)
                                If (Asc(Mid(OldMsg1, 3, 1)) And tmp1byte) <> (Asc(Mid(OldMsg2, 3, 1)) And tmp1byte) Then
                                    txtTmp = txtTmp & Chr(&H10 * MiscF + &H2) & Mid(rtn, 2, 5)
                                    MiscF = &H2
                                    If (Asc(Mid(OldMsg2, 3, 1)) And tmp1byte) = 0 Then
                                        OldMsg2 = Left(OldMsg2, 2) & Chr(Asc(Mid(OldMsg2, 3, 1)) Or tmp1byte)
                                        txtTmp = txtTmp & Chr((Asc(Mid(OldMsg2, 1, 1)) And &HC0) + &H20 + varlength)
                                        txtTmp = txtTmp & Mid(OldMsg2, 2)
                                    Else
                                        OldMsg2 = Left(OldMsg2, 2) & Chr(Asc(Mid(OldMsg2, 3, 1)) And Not tmp1byte)
                                        txtTmp = txtTmp & Chr((Asc(Mid(OldMsg2, 1, 1)) And &HC0) + varlength)
                                        txtTmp = txtTmp & Mid(OldMsg2, 2)
                                    End If
                                End If
                            Next
                            ' All entries for one state change are written in a single Print. Only
                            ' the first entry's tag holds the previous type; the following ones
                            ' are tagged &H22.
                            Print(ptrTmp2, txtTmp)
                            If Err.Number <> 0 Then
                                Err.Clear()
                                FileClose(ptrTmp2)
                                Err.Clear()
                                FileClose(ptrDB)
                                Err.Clear()
                                Exit Function
                            End If
                        End If
                    End If
                    dbrow = dbrow + &H9
                Case &H3
                    ' The comparison key is bytes 7-8 plus bytes 10-47. Byte 9 and the last two
                    ' bytes can change without the record being kept.
                    If txtTmp1 <> Mid(rtn, 7, 2) & Mid(rtn, 10, 38) Then
                        txtTmp1 = Mid(rtn, 7, 2) & Mid(rtn, 10, 38)
                        If TDate.ToOADate >= FromDate.ToOADate And TDate.ToOADate <= ToDate.ToOADate Then
                            If LHeader.ToOADate = 0 Or TDate.ToOADate < LHeader.ToOADate Then LHeader = TDate
                            If LastDate.ToOADate = 0 Or TDate.ToOADate > LastDate.ToOADate Then LastDate = TDate
                            ' The tag byte is followed by the 48 bytes from position 2 on, which
                            ' makes the full &H31-byte record.
                            txtTmp = Chr(&H10 * MiscF + &H3) & Mid(rtn, 2, &H30)
                            MiscF = &H3
                            Print(ptrTmp2, txtTmp)
                            If Err.Number <> 0 Then
                                Err.Clear()
                                FileClose(ptrTmp2)
                                Err.Clear()
                                FileClose(ptrDB)
                                Err.Clear()
                                Exit Function
                            End If
                        End If
                    End If
                    dbrow = dbrow + &H31
                ' For units outside 1-4, neither branch below runs and dbrow is not advanced.
                Case &H4
                    If Units = 1 Or Units = 2 Then
                        If TDate.ToOADate >= FromDate.ToOADate And TDate.ToOADate <= ToDate.ToOADate Then
                            If LHeader.ToOADate = 0 Or TDate.ToOADate < LHeader.ToOADate Then LHeader = TDate
                            If LastDate.ToOADate = 0 Or TDate.ToOADate > LastDate.ToOADate Then LastDate = TDate
                            ' The whole record after the tag byte is copied, including the ChartH
                            ' byte put in earlier for the long form.
                            txtTmp = Chr(&H10 * MiscF + &H4) & Mid(rtn, 2)
                            MiscF = &H4
                            Print(ptrTmp2, txtTmp)
                            If Err.Number <> 0 Then
                                Err.Clear()
                                FileClose(ptrTmp2)
                                Err.Clear()
                                FileClose(ptrDB)
                                Err.Clear()
                                Exit Function
                            End If
                        End If
                        dbrow = dbrow + &H89
                    End If
                    ' This short-form branch mirrors the one above, with the &H11 record length.
                    If Units = 3 Or Units = 4 Then
                        If TDate.ToOADate >= FromDate.ToOADate And TDate.ToOADate <= ToDate.ToOADate Then
                            If LHeader.ToOADate = 0 Or TDate.ToOADate < LHeader.ToOADate Then LHeader = TDate
                            If LastDate.ToOADate = 0 Or TDate.ToOADate > LastDate.ToOADate Then LastDate = TDate
                            txtTmp = Chr(&H10 * MiscF + &H4) & Mid(rtn, 2)
                            MiscF = &H4
                            Print(ptrTmp2, txtTmp)
                            If Err.Number <> 0 Then
                                Err.Clear()
                                FileClose(ptrTmp2)
                                Err.Clear()
                                FileClose(ptrDB)
                                Err.Clear()
                                Exit Function
                            End If
                        End If
                        dbrow = dbrow + &H11
                    End If
                Case Else
                    Err.Clear()
                    FileClose(ptrTmp2)
                    Err.Clear()
                    FileClose(ptrDB)
                    Err.Clear()
                    Exit Function
            End Select
        Loop
        ' The temporary file must be closed so its contents are complete before FileLen and the
        ' reopen below.
        FileClose(ptrTmp2)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            FileClose(ptrDB)
            Err.Clear()
            Exit Function
        End If
        FileClose(ptrDB)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(ptrDB)
            Err.Clear()
            Exit Function
        End If

        '*****   finished

        If LHeader = Date.FromOADate(0) Then
            ' If no record fell in the range, the header shows today's date (time dropped) as both
            ' the start and end.
            LHeader = DateFix.CDate_US(bralalixFormat(Now, "MM/dd/yyyy"))
        End If
        If LastDate = Date.FromOADate(0) Then
            LastDate = LHeader
        End If

        ' The old report is deleted first so the Output open below starts from an empty file. The
        ' error when none exists is cleared.
        Kill(RPTFName)
        Err.Clear()
        ' FLength sets how many bytes follow the rebuilt header when the rest of the file is
        ' copied.
        FLength = FileLen(Left(RPTFName, Len(RPTFName) - 3) & "tlg")

        ptrTmp2 = FreeFile()
        FileOpen(ptrTmp2, RPTFName, OpenMode.Output)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            Kill(RPTFName)
            Err.Clear()
            Exit Function
        End If
        ptrTmp1 = FreeFile()
        ' Binary mode lets ExtractText2 read the temporary file by byte position, the same way it
        ' read the log.
        FileOpen(ptrTmp1, Left(RPTFName, Len(RPTFName) - 3) & "tlg", OpenMode.Binary)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(ptrTmp1)
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            Kill(RPTFName)
            Err.Clear()
            Exit Function
        End If
        '***** add header
        rtn = ExtractText2(ptrTmp1, 1, 40)
        ' Only the first 40 header bytes are carried over. Bytes 41-60 are rebuilt below.
        If rtn = "" Then
            Err.Clear()
            FileClose(ptrTmp1)
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            Kill(RPTFName)
            Err.Clear()
            Exit Function
        End If
        Print(ptrTmp2, rtn)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(ptrTmp1)
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            Kill(RPTFName)
            Err.Clear()
            Exit Function
        Else
            ' Each date is formatted as eight characters plus two spaces. The two dates fill
            ' exactly the 20 bytes that replace positions 41-60.
            rtn = bralalixFormat(LHeader, "MM/dd/yy  ") & bralalixFormat(LastDate, "MM/dd/yy  ")
            Print(ptrTmp2, rtn)
        End If
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(ptrTmp1)
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            Kill(RPTFName)
            Err.Clear()
            Exit Function
        End If

        ' Everything from byte 61 to the end is copied in one read: the rest of the header and all
        ' records.
        rtn = ExtractText2(ptrTmp1, 61, FLength - 60)
        If rtn = "" Then
            Err.Clear()
            FileClose(ptrTmp1)
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            Kill(RPTFName)
            Err.Clear()
            Exit Function
        End If
        Print(ptrTmp2, rtn)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(ptrTmp1)
            Err.Clear()
            FileClose(ptrTmp2)
            Err.Clear()
            Kill(RPTFName)
            Err.Clear()
            Exit Function
        End If

        FileClose(ptrTmp1)
        Err.Clear()

        FileClose(ptrTmp2)
        Err.Clear()

        ' The temporary file is removed only after both handles are closed. A failed delete does
        ' not affect the result.
        Kill(Left(RPTFName, Len(RPTFName) - 3) & "tlg")
        Err.Clear()

        ' True is returned only after the report has been fully written and closed.
        Success = True
        '*****   success
        CreateN200RPTFile = Success
    End Function
End Module
