' Writes the event log shown on frmMain as a fixed-width text report 79 columns wide. It writes
' first to a .tlg file and then renames it over the requested name, so the target is replaced only
' when every write has succeeded. Header and footer come from frmMain's labels, and the body walks
' lvEventLog together with shared state such as curFilename, curFileType, curDOULen and
' curDisplayFlags. When usage lines are wanted, unit type, mode and rate limits are first decoded
' from the log's file name, and each usage record is then read back from that file at the offset
' held in the event item's Tag. Errors are handled inline under On Error Resume Next: any failing
' step closes and deletes the .tlg file and returns False.
Option Strict Off
Option Explicit On

Imports MM_N400

Partial Public Module mdlLogs


    ''' <summary>
    ''' Returns True only once the report has been written and moved to TXTFName. ShowHOU adds
    ''' per-interval usage lines under each usage record event and is ignored for CatMaster files.
    ''' Neither ByRef argument is assigned.
    ''' </summary>
    Public Function CreateTXTFile(ByRef TXTFName As String, ByRef ShowHOU As Boolean) As Boolean
        Dim ModeFound As Short, LoLimit As Double
        Dim HiLimit As Double, DisUnits As Double, curIntRate As Double
        Dim IntPos As Short, DisPos As Short, EvCount As Integer
        Dim DefTarget As Double
        Dim TLGFName As String, CurPrintString As String
        Dim Scratch As String
        Dim TempInt As Integer, Temp As String
        Dim TempInt2 As Short
        Dim HouCt As Integer
        Dim curDOUTime As Date
        Dim curDOUDOY As Date
        Dim curHOU As Double
        Dim curIntFlow As Double
        Dim UnitType As Short
        Dim CHour As Short
        Dim Popup As String = ""
        Dim HouLine As String

        ' CREATE A BLANK BRALALIX FILE TO WRITE TO

        On Error Resume Next

        ' Under On Error Resume Next nothing stops on failure, so each step is followed by its own
        ' Err.Number check. Err.Clear keeps one step's failure from being reported against a later
        ' step.
        Err.Clear()

        ' Every early exit therefore returns False. Only the final statement sets True.
        CreateTXTFile = False '  Assume an error will occur

        '   Make the tlg file name

        TLGFName = Microsoft.VisualBasic.Left(TXTFName, Len(TXTFName) - 3) & "tlg"

        ' The report name replaces the last three characters of TXTFName, so "Report.txt" becomes
        ' "Report.tlg". Deleting a .tlg that does not exist raises an error, which the next line
        ' clears so it is not taken for a FreeFile failure.
        Kill(TLGFName) '  Make sure it is not already there

        Err.Clear()

        ' Get free file number

        Dim intFile As Short = FreeFile()
        If Err.Number <> 0 Then Exit Function

        ' This exit path and each later one close the handle, delete the partial .tlg and clear
        ' Err between calls, so a failing cleanup call leaves no error behind.
        FileOpen(intFile, TLGFName, OpenMode.Output)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intFile)
            Err.Clear()
            Kill(TLGFName)
            Err.Clear()
            Exit Function
        End If
        CurPrintString = "File: " & curFilename
        PrintLine(intFile, CurPrintString)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intFile)
            Err.Clear()
            Kill(TLGFName)
            Err.Clear()
            Exit Function
        End If

        ' The left part is padded with spaces until both parts total 79 characters, which
        ' right-aligns the log start at column 79. For example, a 25-character left part and a
        ' 30-character right part get 24 spaces. A pair already 79 or longer gets no padding.
        CurPrintString = "Unit Location: " & frmMain.lblLocation.Text
        Scratch = "Log Start: " & frmMain.lblLogStart.Text
        Do Until Len(CurPrintString) + Len(Scratch) >= 79
            CurPrintString = CurPrintString & " "
        Loop
        CurPrintString = CurPrintString & Scratch
        PrintLine(intFile, CurPrintString)

        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intFile)
            Err.Clear()
            Kill(TLGFName)
            Err.Clear()
            Exit Function
        End If

        CurPrintString = "Serial No: " & frmMain.lblSerNum.Text
        Scratch = "Log End: " & frmMain.lblLogEnd.Text
        Do Until Len(CurPrintString) + Len(Scratch) >= 79
            CurPrintString = CurPrintString & " "
        Loop
        CurPrintString = CurPrintString & Scratch
        PrintLine(intFile, CurPrintString)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intFile)
            Err.Clear()
            Kill(TLGFName)
            Err.Clear()
            Exit Function
        End If


        ' Bits &H20, &H8 and &H4 of curDisplayFlags govern usage, alarm/event and parameter change
        ' entries. Only when one of them is clear is a "<... NOT Shown>" note added, naming each
        ' hidden category and putting "; " between names once something follows the "<".
        CurPrintString = " EVENT  "
        ' Print the Display flags
        If (curDisplayFlags And &H2CS) <> &H2CS Then
            CurPrintString = CurPrintString & "<"
            If (curDisplayFlags And &H20S) = &H0S Then
                If (ModeFound = 1) Or (ModeFound = 2) Then
                    CurPrintString = CurPrintString & "DOU's"
                Else
                    CurPrintString = CurPrintString & "LOU's"
                End If
            End If
            If (curDisplayFlags And &H8S) = &H0S Then
                If Len(CurPrintString) > Len(" EVENT  <") Then
                    CurPrintString = CurPrintString & "; "
                End If
                CurPrintString = CurPrintString & "Alarms/Events"
            End If
            If (curDisplayFlags And &H4S) = &H0S Then
                If Len(CurPrintString) > Len(" EVENT  <") Then
                    CurPrintString = CurPrintString & "; "
                End If
                CurPrintString = CurPrintString & "Param Changes"
            End If
            CurPrintString = CurPrintString & " NOT Shown>"
        End If
        ' The column captions start at column 61 whatever the note's length, unless a note of 60
        ' or more characters pushes them further right.
        Do Until Len(CurPrintString) >= 60
            CurPrintString = CurPrintString & " "
        Loop
        CurPrintString = CurPrintString & " TIME      DATE"
        PrintLine(intFile, CurPrintString)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intFile)
            Err.Clear()
            Kill(TLGFName)
            Err.Clear()
            Exit Function
        End If
        ' A rule of exactly 79 "=" characters; the same rule is written again after the events.
        CurPrintString = ""
        Do Until Len(CurPrintString) >= 79
            CurPrintString = CurPrintString & "="
        Loop
        PrintLine(intFile, CurPrintString)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intFile)
            Err.Clear()
            Kill(TLGFName)
            Err.Clear()
            Exit Function
        End If

        ' Everything decoded in this block (UnitType, ModeFound, both limits, CHour and the two
        ' scaling factors) is used only by the usage lines in the event loop. With ShowHOU False
        ' these all stay zero and Popup stays empty.
        If (ShowHOU = True) And (curFileType <> FileTypes.CatMaster) Then

            ' PICK UP THE UNIT TYPE FROM THE FILE NAME
            If (curFileType = FileTypes.ActiveLog) Or (curFileType = FileTypes.Expansion) Then Popup = curTempFilename _
            Else Popup = curFilename

            ' Popup is both the name parsed for unit settings and the file that ExtractText later
            ' reads records from. It is the temporary file name for active and expansion logs and
            ' curFilename otherwise.
            Dim [Char] As Short
            ' The position 5 or 4 passed to each extractor depends only on curFileType, so every
            ' recomputation gives the same value.
            If (curFileType = FileTypes.Expansion) Or (curFileType = FileTypes.MultiLog) Or (curFileType = FileTypes.CatLog) Then [Char] = 5 Else [Char] = 4

            ' READ the UnitType from the file name
            UnitType = ExtractUnitType(Popup, [Char])
            ' A zero unit type or mode, or an empty limit string, means the name could not be
            ' parsed. These exits close and delete the .tlg and return False without touching Err.
            If UnitType = 0 Then '  File name format unknown
                FileClose(intFile) : Kill(TLGFName)
                Exit Function
            End If

            If (curFileType = FileTypes.Expansion) Or (curFileType = FileTypes.MultiLog) Or (curFileType = FileTypes.CatLog) Then [Char] = 5 Else [Char] = 4
            ModeFound = ExtractUnitMode(Popup, [Char])
            If ModeFound = 0 Then '  File name format unknown
                FileClose(intFile) : Kill(TLGFName)
                Exit Function
            End If

            If (curFileType = FileTypes.Expansion) Or (curFileType = FileTypes.MultiLog) Or (curFileType = FileTypes.CatLog) Then [Char] = 5 Else [Char] = 4
            Scratch = ExtractLoLimit(Popup, [Char])
            If Scratch = "" Then
                FileClose(intFile) : Kill(TLGFName)
                Exit Function
            End If

            ' CHour is read only for these three file types and stays 0 for others. It supplies
            ' the hour byte of the time stamp built for compact "d" records. A result of -1 ends
            ' the report with the return value still False.
            If (curFileType = FileTypes.BackLog1) Or (curFileType = FileTypes.BackLog4) Or (curFileType = FileTypes.ActiveLog) Then
                CHour = ExtractCHour(Popup, curFileType)
                If CHour = -1 Then FileClose(intFile) : Kill(TLGFName) : Return CreateTXTFile
            End If

            ' Val reads the leading number of the extracted text and gives 0 when the text starts
            ' with none.
            LoLimit = Val(Scratch)
            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(intFile)
                Err.Clear()
                Kill(TLGFName)
                Err.Clear()
                Exit Function
            End If

            If (curFileType = FileTypes.Expansion) Or (curFileType = FileTypes.MultiLog) Or (curFileType = FileTypes.CatLog) Then [Char] = 5 Else [Char] = 4

            Scratch = ExtractHiLimit(Popup, [Char])
            If Scratch = "" Then
                FileClose(intFile) : Kill(TLGFName)
                Exit Function
            End If
            HiLimit = Val(Scratch)

            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(intFile)
                Err.Clear()
                Kill(TLGFName)
                Err.Clear()
                Exit Function
            End If

            ' curDOULen chooses how many slots a full "D" record holds and how far apart they are,
            ' and every pair below spans 24 hours; for example, &H81 gives 12 slots two hours
            ' apart. The record is read as curDOULen - 2 bytes, exactly enough for DisPos
            ' nine-byte slots from offset 20: for &HED, 20 + 23 * 9 + 8 = 235 = &HED - 2. Any
            ' other length leaves both values at 0, so no usage lines are printed.
            Select Case curDOULen
                Case &HED
                    IntPos = 1
                    DisPos = 24
                Case &H81
                    IntPos = 2
                    DisPos = 12
                Case &H4B
                    IntPos = 3
                    DisPos = 6
                Case &H39
                    IntPos = 4
                    DisPos = 4
            End Select



            ' DefTarget scales the usage value and DisUnits scales the interval flow. DefTarget
            ' depends only on the unit type group, while DisUnits for types 1, 2 and 3 grows with
            ' the mode; for example, type 2 in mode 3 gives 0.1. Types 4 and 7 use 0.01 only in
            ' mode 2. A type outside 1 to 7 leaves both at 0, so every usage and flow reads as
            ' zero.
            Select Case UnitType
                Case 1, 5
                    DefTarget = 0.00001
                    If UnitType = 1 Then
                        Select Case ModeFound
                            Case 1
                                DisUnits = 0.00001
                            Case 2
                                DisUnits = 0.0001
                            Case 3, 4
                                DisUnits = 0.01
                        End Select
                    Else
                        DisUnits = 0.00001
                    End If
                Case 2, 6
                    DefTarget = 0.0001
                    If UnitType = 2 Then
                        Select Case ModeFound
                            Case 1
                                DisUnits = 0.0001
                            Case 2
                                DisUnits = 0.001
                            Case 3, 4
                                DisUnits = 0.1
                        End Select
                    Else
                        DisUnits = 0.0001
                    End If
                Case 3, 4, 7
                    DefTarget = 0.001
                    If UnitType = 3 Then
                        Select Case ModeFound
                            Case 1
                                DisUnits = 0.001
                            Case 2
                                DisUnits = 0.01
                            Case 3, 4
                                DisUnits = 1
                        End Select
                    Else
                        If ModeFound = 2 Then
                            DisUnits = 0.01
                        Else
                            DisUnits = 0.001
                        End If
                    End If
            End Select


        End If

        EvCount = 0
        ' Items are written in list order. The first character of each item's Tag selects how it
        ' is written, and for "D" and "d" the rest of the Tag gives the record's position in
        ' Popup.
        Do Until EvCount >= frmMain.lvEventLog.Items.Count


            ' CURPRINTSTRING WILL BE EMPTY IF event could not be read NO hou events will be shown
            Temp = frmMain.lvEventLog.Items.Item(EvCount + 1 - 1).Tag

            Select Case Microsoft.VisualBasic.Left(Temp, 1)
                Case "Z" 'Only do HOU's for Odorant Level update Record
                    CurPrintString = ""
                    ' With no MyModFile the line stays empty, and a blank line is written at the
                    ' bottom of the loop.
                    If Not MyModFile Is Nothing Then CurPrintString = MyModFile.Get_TXT_File_Data_Item(frmMain.lvEventLog.Items.Item(EvCount + 1 - 1), ShowHOU)
                Case "D"
                    CurPrintString = ""
                    ' For example, a Tag of "D1500" gives 1500, and the record is then read from
                    ' position 1502.
                    TempInt = CInt(Val(Microsoft.VisualBasic.Mid(Temp, 2)))
                    CurPrintString = frmMain.lvEventLog.Items.Item(EvCount + 1 - 1).Text
                    Temp = frmMain.lvEventLog.Items.Item(EvCount + 1 - 1).SubItems(1).Text & "  " & frmMain.lvEventLog.Items.Item(EvCount + 1 - 1).SubItems(2).Text
                    ' A line too long for 79 columns loses the end of its event text. It is cut to
                    ' 77 minus the time and date width, so the padding loop adds two spaces. For
                    ' example, 70 characters of text with a 20-character time and date are cut to
                    ' 57, padded to 59, and the line is 79 long.
                    If Len(CurPrintString) + Len(Temp) > 79 Then
                        CurPrintString = Microsoft.VisualBasic.Left(CurPrintString, 77 - Len(Temp))
                    End If
                    Do Until Len(CurPrintString) + Len(Temp) >= 79
                        CurPrintString = CurPrintString & " "
                    Loop
                    CurPrintString = CurPrintString & Temp
                    If ShowHOU = True Then
                        TempInt2 = TempInt + 2
                        HouCt = curDOULen - 2
                        ' ExtractText is asked for curDOULen - 2 characters of Popup, and an empty
                        ' result ends the report.
                        Scratch = ExtractText(Popup, TempInt2, HouCt)
                        If Scratch = "" Then
                            Err.Clear()
                            FileClose(intFile)
                            Err.Clear()
                            Kill(TLGFName)
                            Err.Clear()
                            Exit Function

                        End If
                        ' The record's first seven bytes hold its time stamp. An empty or
                        ' unconvertible result ends the report.
                        Temp = ExtractTimeStamp(Microsoft.VisualBasic.Left(Scratch, 7))
                        curDOUTime = DateFix.CDate_US(Temp)
                        If Err.Number <> 0 Or Temp = "" Then

                            Err.Clear()
                            FileClose(intFile)
                            Err.Clear()
                            Kill(TLGFName)
                            Err.Clear()
                            Exit Function

                        End If

                        ' Adjust for DOY. If earlier than HH:00, then set to previous DOY



                        curDOUDOY = curDOUDOY.FromOADate(curDOUTime.ToOADate - 1.0#)
                        ' Starting one day before the record's time stamp makes the slots, which
                        ' together span 24 hours, end at that time stamp. Each pass prints the
                        ' line built by the previous pass, the event line first, and then builds
                        ' the next usage line. The last usage line is left in CurPrintString and
                        ' printed after the Select, so every line appears once and each event
                        ' comes before its slots.
                        TempInt2 = 0
                        Do Until TempInt2 >= DisPos
                            PrintLine(intFile, CurPrintString)
                            If Err.Number <> 0 Then
                                Err.Clear()
                                FileClose(intFile)
                                Err.Clear()
                                Kill(TLGFName)
                                Err.Clear()
                                Exit Function
                            End If
                            ' Slot n starts at offset 20 + 9 * n, and bytes 4 to 7 hold the usage,
                            ' most significant first, scaled by DefTarget. For example, bytes 0,
                            ' 0, 1, 44 with DefTarget 0.0001 give 300 * 0.0001 = 0.03.
                            curHOU = Asc((Microsoft.VisualBasic.Mid(Scratch, 20 + TempInt2 * 9 + 7, 1))) * DefTarget _
                                    + Asc((Microsoft.VisualBasic.Mid(Scratch, 20 + TempInt2 * 9 + 6, 1))) * DefTarget * 256.0# _
                                    + Asc((Microsoft.VisualBasic.Mid(Scratch, 20 + TempInt2 * 9 + 5, 1))) * DefTarget * 256.0# * 256.0# _
                                    + Asc((Microsoft.VisualBasic.Mid(Scratch, 20 + TempInt2 * 9 + 4, 1))) * DefTarget * 256.0# * 256.0# * 256.0#
                            If Err.Number <> 0 Then
                                Err.Clear()
                                FileClose(intFile)
                                Err.Clear()
                                Kill(TLGFName)
                                Err.Clear()
                                Exit Function
                            End If
                            ' The interval flow is big-endian in slot bytes 0 to 3, scaled by
                            ' DisUnits. A slot past the end of Scratch makes Asc fail, and the
                            ' check below then abandons the report.
                            curIntFlow = Asc(Microsoft.VisualBasic.Mid(Scratch, 20 + TempInt2 * 9 + 3, 1)) * DisUnits _
                                    + Asc(Microsoft.VisualBasic.Mid(Scratch, 20 + TempInt2 * 9 + 2, 1)) * DisUnits * 256.0# _
                                    + Asc(Microsoft.VisualBasic.Mid(Scratch, 20 + TempInt2 * 9 + 1, 1)) * DisUnits * 256.0# * 256.0# _
                                    + Asc(Microsoft.VisualBasic.Mid(Scratch, 20 + TempInt2 * 9, 1)) * DisUnits * 256.0# * 256.0# * 256.0#
                            If Err.Number <> 0 Then
                                Err.Clear()
                                FileClose(intFile)
                                Err.Clear()
                                Kill(TLGFName)
                                Err.Clear()
                                Exit Function
                            End If

                            HouLine = " HOU - " & bralalixFormat(curHOU, GetOUFormat(UnitType, ModeFound)) & " " & GetOUUnits(UnitType, ModeFound)
                            ' The rate is computed only when the flow is positive, which also
                            ' keeps the division away from zero. In mode 2 the usage is multiplied
                            ' by 277.777... before dividing. The same condition gates the low and
                            ' high limit flags.
                            If curIntFlow > 0.0# Then
                                If ModeFound = 2 Then
                                    curIntRate = curHOU * 277.77777777777777 / curIntFlow
                                Else
                                    curIntRate = curHOU / curIntFlow
                                End If
                                If Err.Number <> 0 Then
                                    Err.Clear()
                                    FileClose(intFile)
                                    Err.Clear()
                                    Kill(TLGFName)
                                    Err.Clear()
                                    Exit Function
                                End If
                                HouLine = HouLine & " @ " & bralalixFormat(curIntRate, "0.000") & " " & bralalixFormat(InjRateUnits(UnitType, ModeFound), "")
                            End If
                            ' Slot byte 8, the last of the nine, adds a " *" marker whenever it is
                            ' not a null character.
                            If Microsoft.VisualBasic.Mid(Scratch, 20 + TempInt2 * 9 + 8, 1) <> vbNullChar Then HouLine = HouLine & " *"

                            If curIntFlow > 0.0# Then
                                If curIntRate < LoLimit Then HouLine = HouLine & " <Low Injection Rate>"
                                If curIntRate > HiLimit Then HouLine = HouLine & " <High Injection Rate>"
                            End If

                            ' Each slot is shown as its start time, then an end time one second
                            ' before the next start, e.g. "01:00 - 01:59" followed by the date.
                            ' OADate counts days, so 2.5 / 60 is one hour, 5 / 60 two hours, 10 /
                            ' 60 four hours and 15 / 60 six hours, matching the slot counts chosen
                            ' from curDOULen.
                            Temp = bralalixFormat(curDOUDOY, "HH:mm") & " - "
                            Select Case IntPos   'I hate this kludge
                                Case 1
                                    curDOUDOY = curDOUDOY.FromOADate(curDOUDOY.ToOADate + 2.5 / 60.0#)
                                Case 2
                                    curDOUDOY = curDOUDOY.FromOADate(curDOUDOY.ToOADate + 5.0# / 60.0#)
                                Case 3
                                    curDOUDOY = curDOUDOY.FromOADate(curDOUDOY.ToOADate + 10.0# / 60.0#)
                                Case 4
                                    curDOUDOY = curDOUDOY.FromOADate(curDOUDOY.ToOADate + 15.0# / 60.0#)
                            End Select
                            Temp = Temp & bralalixFormat(curDOUDOY.FromOADate(curDOUDOY.ToOADate - 1.0# / (24.0# * 60.0# * 60.0#)), "HH:mm  (MM/dd)")

                            ' Usage lines are cut once they pass 77 columns rather than 79, then
                            ' padded so the time range ends at column 79.
                            If Len(HouLine) + Len(Temp) > 77 Then
                                HouLine = Microsoft.VisualBasic.Left(HouLine, 77 - Len(Temp))
                            End If
                            Do Until Len(HouLine) + Len(Temp) >= 79
                                HouLine = HouLine & " "
                            Loop
                            CurPrintString = HouLine & Temp
                            TempInt2 = TempInt2 + 1
                        Loop
                    End If
                ' Compact records are read as 136 bytes from the Tag offset plus one. They hold 24
                ' five-byte slots from offset 17 (17 + 23 * 5 + 4 = 136), one hour apart.
                Case "d"
                    CurPrintString = ""
                    TempInt = CInt(Val(Microsoft.VisualBasic.Mid(Temp, 2)))
                    CurPrintString = frmMain.lvEventLog.Items.Item(EvCount + 1 - 1).Text
                    Temp = frmMain.lvEventLog.Items.Item(EvCount + 1 - 1).SubItems(1).Text & "  " & frmMain.lvEventLog.Items.Item(EvCount + 1 - 1).SubItems(2).Text
                    If Len(CurPrintString) + Len(Temp) > 79 Then
                        CurPrintString = Microsoft.VisualBasic.Left(CurPrintString, 77 - Len(Temp))
                    End If
                    Do Until Len(CurPrintString) + Len(Temp) >= 79
                        CurPrintString = CurPrintString & " "
                    Loop
                    CurPrintString = CurPrintString & Temp
                    If ShowHOU = True Then
                        HouCt = TempInt + 1
                        TempInt2 = 136
                        Scratch = ExtractText(Popup, HouCt, TempInt2)
                        If Scratch = "" Then
                            Err.Clear()
                            FileClose(intFile)
                            Err.Clear()
                            Kill(TLGFName)
                            Err.Clear()
                            Exit Function

                        End If
                        ' The seven characters given to ExtractTimeStamp are built from several
                        ' parts. They are the record's first two bytes, then a third character
                        ' chosen by whether byte 3 read as BCD exceeds 78, then byte 3 itself,
                        ' then CHour as BCD, then two nulls.
                        Temp = Microsoft.VisualBasic.Left(Scratch, 2)
                        If ConvBcd2Long(Microsoft.VisualBasic.Mid(Scratch, 3, 1)) > 78 Then
                            Temp = Temp & ChrW(25)
                        Else
                            Temp = Temp & " "
                        End If

                        Temp = Temp & Microsoft.VisualBasic.Mid(Scratch, 3, 1) & Chr(ConvByte2BCD(CHour)) & vbNullChar & vbNullChar
                        Temp = ExtractTimeStamp(Temp)
                        curDOUTime = DateFix.CDate_US(Temp)
                        If Err.Number <> 0 Or Temp = "" Then
                            Err.Clear()
                            FileClose(intFile)
                            Err.Clear()
                            Kill(TLGFName)
                            Err.Clear()
                            Exit Function

                        End If
                        ' Adjust for DOY. If earlier than HH:00, then set to previous DOY
                        curDOUDOY = curDOUDOY.FromOADate(curDOUTime.ToOADate - 1.0#)

                        TempInt2 = 0
                        Do Until TempInt2 >= 24
                            PrintLine(intFile, CurPrintString)
                            If Err.Number <> 0 Then
                                Err.Clear()
                                FileClose(intFile)
                                Err.Clear()
                                Kill(TLGFName)
                                Err.Clear()
                                Exit Function
                            End If
                            ' Slot byte 2 carries flag bits: &H2 adds 65536 to the usage, &H1 adds
                            ' 65536 to the flow, and &H80 adds the " *" marker. The low 16 bits
                            ' come from bytes 0 and 1 for usage and bytes 3 and 4 for flow, high
                            ' byte first. For example, byte 2 = &H2 with bytes 0 and 1 equal to 0
                            ' and 16 gives (65536 + 16) * DefTarget.
                            If ((Asc(Microsoft.VisualBasic.Mid(Scratch, 17 + TempInt2 * 5 + 2, 1)) And &H2S) <> 0) Then curHOU = 65536.0# * DefTarget Else curHOU = 0.0#
                            curHOU = curHOU _
                                    + Asc((Microsoft.VisualBasic.Mid(Scratch, 17 + TempInt2 * 5 + 1, 1))) * DefTarget _
                                    + Asc((Microsoft.VisualBasic.Mid(Scratch, 17 + TempInt2 * 5, 1))) * DefTarget * 256.0#
                            If Err.Number <> 0 Then
                                Err.Clear()
                                FileClose(intFile)
                                Err.Clear()
                                Kill(TLGFName)
                                Err.Clear()
                                Exit Function
                            End If
                            If ((Asc(Microsoft.VisualBasic.Mid(Scratch, 17 + TempInt2 * 5 + 2, 1)) And &H1S) <> 0) Then curIntFlow = 65536.0# * DisUnits Else curIntFlow = 0.0#
                            curIntFlow = curIntFlow _
                                    + Asc(Microsoft.VisualBasic.Mid(Scratch, 17 + TempInt2 * 5 + 4, 1)) * DisUnits _
                                    + Asc(Microsoft.VisualBasic.Mid(Scratch, 17 + TempInt2 * 5 + 3, 1)) * DisUnits * 256.0#
                            If Err.Number <> 0 Then
                                Err.Clear()
                                FileClose(intFile)
                                Err.Clear()
                                Kill(TLGFName)
                                Err.Clear()
                                Exit Function
                            End If

                            HouLine = " HOU - " & bralalixFormat(curHOU, GetOUFormat(UnitType, ModeFound)) & " " & GetOUUnits(UnitType, ModeFound)
                            ' Rate, marker and limit flags follow the same rules as for full
                            ' records.
                            If curIntFlow > 0.0# Then
                                If ModeFound = 2 Then
                                    curIntRate = curHOU * 277.77777777777777 / curIntFlow
                                Else
                                    curIntRate = curHOU / curIntFlow
                                End If
                                If Err.Number <> 0 Then
                                    Err.Clear()
                                    FileClose(intFile)
                                    Err.Clear()
                                    Kill(TLGFName)
                                    Err.Clear()
                                    Exit Function
                                End If
                                HouLine = HouLine & " @ " & bralalixFormat(curIntRate, "0.000") & " " & bralalixFormat(InjRateUnits(UnitType, ModeFound), "")
                            End If
                            If ((Asc(Microsoft.VisualBasic.Mid(Scratch, 17 + TempInt2 * 5 + 2, 1)) And &H80S) <> 0) Then HouLine = HouLine & " *"

                            If curIntFlow > 0.0# Then
                                If curIntRate < LoLimit Then HouLine = HouLine & " <Low Injection Rate>"
                                If curIntRate > HiLimit Then HouLine = HouLine & " <High Injection Rate>"
                            End If

                            Temp = bralalixFormat(curDOUDOY, "HH:mm") & " - "
                            curDOUDOY = curDOUDOY.FromOADate(curDOUDOY.ToOADate + 2.5 / 60.0#)
                            ' Because / is floating division, 1 / (24 * 60 * 60) of a day is one
                            ' second, as in the full-record case.
                            Temp = Temp & bralalixFormat(curDOUDOY.FromOADate(curDOUDOY.ToOADate - 1 / (24 * 60 * 60)), "HH:mm  (MM/dd)")

                            If Len(HouLine) + Len(Temp) > 77 Then
                                HouLine = Microsoft.VisualBasic.Left(HouLine, 77 - Len(Temp))
                            End If
                            Do Until Len(HouLine) + Len(Temp) >= 79
                                HouLine = HouLine & " "
                            Loop
                            CurPrintString = HouLine & Temp
                            TempInt2 = TempInt2 + 1
                        Loop
                    End If
                ' Any other tag, including an empty one, writes only the event text with its time
                ' and date.
                Case Else
                    CurPrintString = frmMain.lvEventLog.Items.Item(EvCount + 1 - 1).Text
                    Temp = frmMain.lvEventLog.Items.Item(EvCount + 1 - 1).SubItems(1).Text & "  " & frmMain.lvEventLog.Items.Item(EvCount + 1 - 1).SubItems(2).Text
                    If Len(CurPrintString) + Len(Temp) > 79 Then
                        CurPrintString = Microsoft.VisualBasic.Left(CurPrintString, 77 - Len(Temp))
                    End If
                    Do Until Len(CurPrintString) + Len(Temp) >= 79
                        CurPrintString = CurPrintString & " "
                    Loop
                    CurPrintString = CurPrintString & Temp
            End Select

            ' For "D" and "d" items this prints the last usage line, or the event line itself when
            ' no slot was processed.
            PrintLine(intFile, CurPrintString)
            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(intFile)
                Err.Clear()
                Kill(TLGFName)
                Err.Clear()
                Exit Function
            End If
            EvCount = EvCount + 1
        Loop


        CurPrintString = ""
        Do Until Len(CurPrintString) >= 79
            CurPrintString = CurPrintString & "="
        Loop
        PrintLine(intFile, CurPrintString)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intFile)
            Err.Clear()
            Kill(TLGFName)
            Err.Clear()
            Exit Function
        End If

        ' "Alarm Count:" and its value are padded to 22 characters before the event range. The
        ' next two lines right-align their second field at column 79.
        CurPrintString = "Alarm Count: " & frmMain.lblAlarmCt.Text
        Do Until Len(CurPrintString) >= 22
            CurPrintString = CurPrintString & " "
        Loop
        CurPrintString = CurPrintString & "From: " & frmMain.lblEventStart.Text & "     To: " & frmMain.lblEventEnd.Text
        PrintLine(intFile, CurPrintString)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intFile)
            Err.Clear()
            Kill(TLGFName)
            Err.Clear()
            Exit Function
        End If

        CurPrintString = "Avg. Injection Rate: " & frmMain.lblAvgInjRate.Text
        Temp = "Low Injection Rate: " & frmMain.lblLowInjRate.Text
        Do Until Len(CurPrintString) + Len(Temp) >= 79
            CurPrintString = CurPrintString & " "
        Loop
        CurPrintString = CurPrintString & Temp
        PrintLine(intFile, CurPrintString)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intFile)
            Err.Clear()
            Kill(TLGFName)
            Err.Clear()
            Exit Function
        End If

        CurPrintString = "Total Odorant Used: " & frmMain.lblTotalOdorant.Text
        Temp = "High Injection Rate: " & frmMain.lblHiInjRate.Text
        Do Until Len(CurPrintString) + Len(Temp) >= 79
            CurPrintString = CurPrintString & " "
        Loop
        CurPrintString = CurPrintString & Temp
        PrintLine(intFile, CurPrintString)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intFile)
            Err.Clear()
            Kill(TLGFName)
            Err.Clear()
            Exit Function
        End If

        ' Errors from closing the file and from deleting an old TXTFName, which may not exist, are
        ' discarded. Only a failed rename makes the function return False at this point.
        FileClose(intFile)
        Err.Clear()

        Kill(TXTFName)
        Err.Clear()


        Rename(TLGFName, TXTFName)
        If Err.Number <> 0 Then
            Err.Clear()
            Exit Function
        End If

        CreateTXTFile = True

    End Function

End Module
