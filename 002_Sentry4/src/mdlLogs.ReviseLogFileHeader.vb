Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Module mdlLogs
#Region "Gas Analysis Revision"
    ''' <summary>
    ''' Returns True only when the rewritten file has replaced the old log. An MMType other than 1
    ''' or 2 returns False before any file is touched. Text fields are padded but never cut, so a
    ''' longer value moves every later byte of the header.
    ''' </summary>
    Public Function ReviseLogFileHeader(ByRef SN As Integer, ByRef MMType As Short, ByRef UMode As Short, ByRef Password As String, ByRef CHour As Short, ByRef CIvl As Short, ByRef Loc_Renamed As String, ByRef Comp As String, ByRef Addr As String, ByRef City As String, ByRef State As String, ByRef ZIP As String, ByRef Unit As String, ByRef Odorant As String, ByRef LLim As Single, ByRef HLim As Single) As Boolean
        Dim TempLog As String
        Dim Log As String
        Dim TempPt As Short
        Dim Pt As Short
        Dim st As String = ""
        Dim I As Integer
        Dim Data As Byte
        If MMType <> 1 And MMType <> 2 Then Exit Function
        ReviseLogFileHeader = False
        On Error Resume Next
        TempLog = My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(SN, "00000") & ".tmp"
        ' FreeFile is taken again only after this handle is opened, so the two calls get different
        ' file numbers.
        TempPt = FreeFile()
        Call Err.Clear()
        ' Any leftover temp file is deleted first; the error is cleared because a missing file is
        ' the normal case.
        Kill(TempLog)
        Call Err.Clear()
        FileOpen(TempPt, TempLog, OpenMode.Output)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : Exit Function
        Log = My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(SN, "00000") & ".log"
        Pt = FreeFile()
        FileOpen(Pt, Log, OpenMode.Binary)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : Exit Function
        ' Two signature bytes open the header, and they differ by layout.
        If MMType = 2 Then st = Chr(195) & "<"
        If MMType = 1 Then st = "U" & Chr(170)
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        ' The serial number is stored high byte first, e.g. SN 1234 gives Int(4.82) = 4 and 1234
        ' Mod 256 = 210, written as Chr(4) & Chr(210).
        st = Chr(Int(SN / 256)) & Chr(SN Mod 256)
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        ' read previous 4
        For I = 1 To 4
            FileGet(Pt, Data)
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        Next I
        ' Layout 2 keeps the old byte 5, writes UMode as byte 6, and reads the old byte 6 only to
        ' keep both files at the same offset.
        If MMType = 2 Then
            FileGet(Pt, Data) ' update mode
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            st = Chr(Data)
            Print(TempPt, st)
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            st = Chr(UMode)
            Print(TempPt, st)
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            For I = 6 To 6
                FileGet(Pt, Data)
                If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            Next I
        End If
        If MMType = 1 Then
            ' Layout 1 stores UMode as a code: 1 to 0, 2 to 2, 3 to 1 and 4 to 3.
            Select Case UMode
                Case 1
                    st = vbNullChar
                Case 2
                    st = Chr(2)
                Case 3
                    st = Chr(1)
                Case 4
                    st = Chr(3)
            End Select
            Print(TempPt, st)
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            ' The old byte 5 is dropped because the new mode code replaces it; byte 6 is copied as
            ' is.
            FileGet(Pt, Data) ' old I
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            FileGet(Pt, Data) ' thermistor index
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            Print(TempPt, Chr(Data))
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        End If
        ' Bytes 7 and 8 are copied unchanged in both layouts.
        For I = 7 To 8
            FileGet(Pt, Data)
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            Print(TempPt, Chr(Data))
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        Next I
        If MMType = 1 Then
            ' Layout 1 also keeps old bytes 9 to 32; layout 2 does not copy them here.
            For I = 9 To 32 ' old hours
                FileGet(Pt, Data)
                If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
                Print(TempPt, Chr(Data))
                If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            Next I
        End If
        ' The password is padded with spaces to six bytes; in layout 1 it fills bytes 33 to 38.
        st = Password
        Do While Len(st) < 6
            st = st & " "
        Loop
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        ' In layout 1 the password is followed by a two-byte marker at 39 and 40. The old file is
        ' still at byte 33, so the Seek below skips its password and marker.
        If MMType = 1 Then
            st = Chr(170) & "U"
            Print(TempPt, st)
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            ' Copies old bytes 41 to 70 into output bytes 41 to 70.
            Seek(Pt, 41)
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            For I = 41 To 70
                FileGet(Pt, Data)
                If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
                Print(TempPt, Chr(Data))
                If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            Next I
        End If
        ' Only layout 2 stores CIvl. Layout 1 writes CHour and then four zero bytes, which makes
        ' five bytes.
        If MMType = 2 Then
            st = Chr(CHour) & Chr(CIvl)
        End If
        If MMType = 1 Then
            st = Chr(CHour) & vbNullChar & vbNullChar & vbNullChar & vbNullChar
        End If
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        'print location
        st = Loc_Renamed
        Do While Len(st) < 25
            st = st & " "
        Loop
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        'print company
        st = Comp
        Do While Len(st) < 25
            st = st & " "
        Loop
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        st = Addr
        Do While Len(st) < 25
            st = st & " "
        Loop
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        st = City
        Do While Len(st) < 25
            st = st & " "
        Loop
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        st = State
        Do While Len(st) < 25
            st = st & " "
        Loop
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        st = ZIP
        Do While Len(st) < 25
            st = st & " "
        Loop
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        st = Unit
        Do While Len(st) < 25
            st = st & " "
        Loop
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        st = Odorant
        Do While Len(st) < 25
            st = st & " "
        Loop
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        ' Each limit must format to exactly five characters, e.g. 2.5 as "2.500". Any other length
        ' stops the rewrite.
        st = bralalixFormat(LLim, "0.000")
        If Len(st) <> 5 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        st = bralalixFormat(HLim, "0.000")
        If Len(st) <> 5 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        Print(TempPt, st)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
        ' In layout 2 the new header ends with the MMType byte at 227. The old file is still at
        ' byte 9, so bytes 9 to 227 are read and dropped to line the two files up, and bytes 228
        ' to 400 are copied.
        If MMType = 2 Then
            Print(TempPt, Chr(MMType))
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            For I = 9 To &HE3
                FileGet(Pt, Data)
                If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            Next I
            For I = &HE4 To 400
                FileGet(Pt, Data)
                If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
                Print(TempPt, Chr(Data))
                If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            Next I
        End If
        ' In layout 1 the output has reached byte 285 at this point, so the text from ExtractText2
        ' follows it. An empty result is treated as failure.
        If MMType = 1 Then
            Dim Index1 As Integer
            Dim Index2 As Integer
            Index1 = &H11E ' 286
            Index2 = &HD7 ' 215
            st = ExtractText2(Pt, Index1, Index2)
            If st = "" Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            Print(TempPt, st)
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : Exit Function
            ' Giving an explicit position reads old byte 500 and leaves the file at 501, where the
            ' copy loop below resumes.
            FileGet(Pt, Data, &H1F4)
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : Exit Function
        End If
        Do While Not EOF(Pt)
            FileGet(Pt, Data)
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : Exit Function
            ' EOF turns True as the last byte is read, so every byte read is copied (the end byte too).
            Print(TempPt, Chr(Data))
            If Err.Number <> 0 Then Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : Exit Function
        Loop
        ' Both handles must be closed before the old log can be deleted and the temp file renamed.
        FileClose(Pt)
        If Err.Number <> 0 Then Call Err.Clear() : FileClose(Pt) : Call Err.Clear() : FileClose(TempPt) : Call Err.Clear() : Exit Function
        FileClose(TempPt)
        If Err.Number <> 0 Then
            Call Err.Clear() : FileClose(TempPt)
            Call Err.Clear()
            Exit Function
        End If
        Call Err.Clear()
        ' The old log is deleted only once the temp copy is fully written and closed. The temp
        ' file then takes its name, and only that success returns True.
        Kill(My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(SN, "00000") & ".log")
        If Err.Number <> 0 Then Call Err.Clear() : Exit Function
        Rename(TempLog, My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(SN, "00000") & ".log")
        If Err.Number <> 0 Then Call Err.Clear() : Exit Function
        ReviseLogFileHeader = True
    End Function
#End Region
End Module
