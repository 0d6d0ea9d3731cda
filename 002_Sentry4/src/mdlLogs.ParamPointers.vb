Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Module mdlLogs
    'to be used, or limits passed by the N400 are to be used

    'get location of previous event parameter change
    Public Function GetPrevParmPtr(ByRef Filename As String, ByRef CurPtr As Integer, ByRef CurParms As String) As Integer


        Dim rr, rp As Integer
        Dim rStart As Integer
        Dim TapeNm As String
        Dim PrevNm As String

        Dim fileNum As Short
        Dim foundP, fndChange As Boolean
        Dim retval As String


        GetPrevParmPtr = -1
        TapeNm = ""

        ' Every failure is detected through Err.Number or an empty read. Each exit path closes the
        ' file and clears Err, so no error reaches the caller, and the result stays -1 unless set
        ' otherwise.
        On Error Resume Next
        Err.Clear()
        fileNum = FreeFile()

        ' A shared open lets the log be read while another handle has it open.
        FileOpen(fileNum, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            Exit Function
        End If

        foundP = False
        fndChange = False

        'begin search
        'backstep to start of parm block (within current event tho)
        rp = CurPtr

        'returns "" if already at last record (?) of file
        If curFileType = 10 Then
            retval = MMLogsReader.ExtractText(Filename, rp, 2)
        Else
            retval = ExtractText2(fileNum, rp, 2)
        End If

        ' An empty read means there is no data at this position, so the function returns -1.
        If retval = "" Then
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            Exit Function
        End If

        Do
            ' Stepping back keys on the first of the two bytes read here. The newRec test below,
            ' and the forward scan in GetNextParmPtr, key on the second byte. A first byte of 1
            ' ends the scan, and any value not listed beeps and returns -1.
            Select Case Asc(VB.Left(retval, 1))
                Case 1       'foundP = True
                    foundP = True
                Case 4       'newRec (this is the start of the next event)
                    rp = rp - reclParm
                Case 8, 16       'if XL or FE
                    If curFileType = 10 Then
                        rp = rp - 34
                    Else
                        rp = rp - 14
                    End If
                Case 32       'DOU
                    ' Both scans take the DOU step from curDOULen, so it has to match the file
                    ' being read.
                    rp = rp - curDOULen
                Case 64       'XX
                    rp = rp - 18
                Case Else
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
            If Not foundP Then
                If curFileType = 10 Then
                    retval = MMLogsReader.ExtractText(Filename, rp, 2)
                Else
                    retval = ExtractText2(fileNum, rp, 2)
                End If
                If retval = "" Then
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    Exit Function
                End If

                ' A second byte of 4 means a newRec starts at rp, so its parameters are read from
                ' rp + 2.
                If Asc(VB.Right(retval, 1)) = 4 Then   'newRec
                    'just got past last event being examined
                    'get his parms
                    If curFileType = 10 Then
                        TapeNm = MMLogsReader.ExtractText(Filename, rp + 2, 128)
                    Else
                        TapeNm = ExtractText2(fileNum, rp + 2, 128)
                    End If
                    'returns "" if already at last record (end) of file
                    If TapeNm = "" Then
                        Err.Clear()
                        FileClose(fileNum)
                        Err.Clear()
                        Exit Function
                    End If

                    If curFileType = 10 Then
                        ' Characters 1 to 6 are left out of the comparison, so a difference there
                        ' alone does not count as a parameter change. Other file types leave out
                        ' characters 1 to 7.
                        If Mid$(TapeNm, 7) <> Mid$(CurParms, 7) Then  'at last event (of current) with CurParms
                            'set with flag so gets next record
                            fndChange = True
                            foundP = True
                        End If
                    Else
                        If Mid$(TapeNm, 8) <> Mid$(CurParms, 8) Then  'at last event (of current) with CurParms
                            'set with flag so gets next record
                            fndChange = True
                            foundP = True
                        End If
                    End If
                End If
            End If
            'check for start of file
            If curFileType = 10 Then
                ' Below 419 bytes (130 + 289) for type 10, or 404 bytes (130 + 274) otherwise, the
                ' scan counts as having reached the start of the file. It then stops with
                ' fndChange False.
                If Not foundP And rp < (reclParm + 289) Then foundP = True
            Else
                If Not foundP And rp < (reclParm + 274) Then foundP = True
            End If
        Loop Until foundP

        'go find start of set with CurParms (even if last record has them)
        If Not fndChange Then
            ' This point is reached when a first byte of 1 or the start-of-file limit stopped the
            ' scan before any event with different parameters. The caller gets CurPtr back
            ' unchanged.
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            GetPrevParmPtr = CurPtr
            Exit Function
        End If

        foundP = False
        fndChange = False
        ' rp now points at the newRec of the last event of the preceding set. The second scan
        ' walks further back over events whose parameters match TapeNm. rStart starts here, so a
        ' set of one event returns rp.
        rr = rp
        rStart = rp

        'returns "" if already at last record (?) of file
        If curFileType = 10 Then
            retval = MMLogsReader.ExtractText(Filename, rr, 2)
        Else
            retval = ExtractText2(fileNum, rr, 2)
        End If
        If retval = "" Then
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            GetPrevParmPtr = -1
            Exit Function
        End If

        Do
            Select Case Asc(VB.Left(retval, 1))
                Case 1       'foundP = True
                    foundP = True
                Case 4       'newRec (this is the start of the next event)
                    rr = rr - reclParm
                Case 8, 16       'if XL or FE
                    If curFileType = 10 Then
                        rr = rr - 34
                    Else
                        rr = rr - 14
                    End If
                Case 32       'DOU
                    rr = rr - curDOULen
                Case 64       'XX
                    rr = rr - 18
                Case Else
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    GetPrevParmPtr = -1
                    Beep()
                    Exit Function
            End Select
            If Not foundP Then
                If curFileType = 10 Then
                    retval = MMLogsReader.ExtractText(Filename, rr, 2)
                Else
                    retval = ExtractText2(fileNum, rr, 2)
                End If
                'returns "" if already at last record (?) of file
                If retval = "" Then
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    GetPrevParmPtr = -1
                    Exit Function
                End If

                If Asc(VB.Right(retval, 1)) = 4 Then   'newRec
                    'just got past last event being examined
                    'get his parms
                    If curFileType = 10 Then
                        PrevNm = MMLogsReader.ExtractText(Filename, rr + 2, 128)
                    Else
                        PrevNm = ExtractText2(fileNum, rr + 2, 128)
                    End If
                    'returns "" if already at last record (end) of file
                    If PrevNm = "" Then
                        Err.Clear()
                        FileClose(fileNum)
                        Err.Clear()
                        GetPrevParmPtr = -1
                        Exit Function
                    End If

                    If curFileType = 10 Then
                        If Mid$(PrevNm, 7) <> Mid$(TapeNm, 7) Then  'past the first event of the set with these parms
                            foundP = True
                        Else
                            ' Each earlier event that still matches moves rStart back. The first
                            ' mismatch stops the scan without moving it, so the result is the
                            ' first event of the preceding set.
                            rStart = rr
                        End If
                    Else
                        If Mid$(PrevNm, 8) <> Mid$(TapeNm, 8) Then  'past the first event of the set with these parms
                            foundP = True
                        Else
                            rStart = rr
                        End If
                    End If
                End If
            End If
            'check for start of file
            If curFileType = 10 Then
                If Not foundP And rr < (reclParm + 289) Then foundP = True
            Else
                If curFileType = 2 Then
                    If Not foundP And rr < (reclParm + 274) Then foundP = True
                End If
            End If
        Loop Until foundP

        FileClose(fileNum)
        Err.Clear()
        GetPrevParmPtr = rStart

    End Function

    'get location of next event parameter change
    Public Function GetNextParmPtr(ByRef Filename As String, ByRef CurPtr As Integer, ByRef CurParms As String) As Integer

        Dim TapeNm As String
        Dim fileNum As Short
        Dim rp As Integer
        Dim CurrLogSz As Integer
        Dim foundP, fndChange As Boolean
        Dim retval As String
        GetNextParmPtr = -1

        On Error Resume Next
        Err.Clear()

        ' The length is taken first because it bounds the forward scan. Once rp passes it, the
        ' loop ends with fndChange False and CurPtr is returned.
        CurrLogSz = FileLen(Filename)
        If Err.Number <> 0 Then  'get size of current log file
            Err.Clear()
            Exit Function
        End If

        fileNum = FreeFile()
        ' For type 10 the file is not opened, because every read goes through MMLogsReader by file
        ' name. Any error from the FileClose calls on the unused number is suppressed by On Error
        ' Resume Next.
        If curFileType <> 10 Then
            FileOpen(fileNum, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        End If
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            Exit Function
        End If

        foundP = False
        fndChange = False

        rp = CurPtr

        'backstep to start of parm block of event with CurParms
        If curFileType = 10 Then
            retval = MMLogsReader.ExtractText(Filename, rp, 2)
        Else
            retval = ExtractText2(fileNum, rp, 2)
        End If
        If retval = "" Then
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            Exit Function
        End If

        Do
            ' Forward steps key on the second byte of the pair. A value of 2 ends the scan, and 1
            ' advances only past the two tag bytes. The tag at CurPtr is stepped over before any
            ' comparison, so the event at CurPtr is never compared with CurParms.
            Select Case Asc(VB.Right(retval, 1)) 'look for the next block of data
                Case 2        'foundP = True
                    foundP = True
                Case 1
                    rp = rp + 2
                Case 4        'newRec (this is the start of the next event)
                    rp = rp + reclParm
                Case 8, 16      'if XL or FE
                    If curFileType = 10 Then
                        rp = rp + 34
                    Else
                        rp = rp + 14
                    End If
                Case 32        'DOU
                    rp = rp + curDOULen
                Case 64       'XX
                    rp = rp + 18
                Case Else
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
            If Not foundP Then
                If curFileType = 10 Then
                    retval = MMLogsReader.ExtractText(Filename, rp, 2)
                Else
                    retval = ExtractText2(fileNum, rp, 2)
                End If
                'returns "" if already at last record (?) of file
                If retval = "" Then
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    Exit Function
                End If

                If Asc(VB.Right(retval, 1)) = 4 Then   'newRec
                    'just got past last event being examined
                    'get his parms
                    If curFileType = 10 Then
                        TapeNm = MMLogsReader.ExtractText(Filename, rp + 2, 128)
                    Else
                        TapeNm = ExtractText2(fileNum, rp + 2, 128)
                    End If
                    'returns "" if already at last record (end) of file
                    If TapeNm = "" Then
                        Err.Clear()
                        FileClose(fileNum)
                        Err.Clear()
                        Exit Function
                    End If

                    If curFileType = 10 Then
                        If Mid$(TapeNm, 7) <> Mid$(CurParms, 7) Then  'at last event (of current) with CurParms
                            'set with flag so gets next record
                            fndChange = True
                            foundP = True
                        End If
                    Else
                        If Mid$(TapeNm, 8) <> Mid$(CurParms, 8) Then  'at last event (of current) with CurParms
                            'set with flag so gets next record
                            fndChange = True
                            foundP = True
                        End If
                    End If
                End If
            End If
            ' check if at end of file
            If Not foundP And rp > CurrLogSz Then foundP = True
        Loop Until foundP


        FileClose(fileNum)
        Err.Clear()

        ' rp is the position of the first newRec whose parameters differ from CurParms. With no
        ' such record before the end of the file or a tag of 2, CurPtr is returned.
        If fndChange Then GetNextParmPtr = rp Else GetNextParmPtr = CurPtr

    End Function

    'get location of previous event parameter change for N200 containing CurParams
    Public Function GetPrevN200ParamPtr(ByRef Filename As String, ByRef CurPtr As Integer, ByRef CurParms As String, ByRef UMode As Short) As Integer

        Dim rr, rp As Integer
        Dim rStart As Integer
        Dim TapeNm As String
        Dim PrevNm As String

        Dim fileNum As Short
        Dim foundP, fndChange As Boolean
        Dim retval As String

        ' DattTyp is a Double because / always yields a Double. Masking with &HF0 and dividing by
        ' 16 gives a whole number from 0 to 15, so the Case matches are exact.
        Dim DattTyp As Double
        GetPrevN200ParamPtr = -1
        TapeNm = ""

        On Error Resume Next
        Err.Clear()
        fileNum = FreeFile()

        FileOpen(fileNum, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            Exit Function
        End If

        foundP = False
        fndChange = False

        'begin search
        'backstep to start of parm block (within current event tho)
        rp = CurPtr

        'returns "" if already at last record (?) of file
        retval = ExtractText2(fileNum, rp, 1)

        If retval = "" Then
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            Exit Function
        End If

        Do
            ' The tag byte carries two values. The high nibble sets how far to step back. The low
            ' nibble is tested for a newRec and sets the forward step in GetNextN200ParamPtr. For
            ' &H34, DattTyp is 3, so the step back is 49, while the low nibble 4 is a DOU step
            ' going forward.
            DattTyp = (Asc(retval) And &HF0) / 16
            Select Case DattTyp
                Case 0      'foundP = True
                    foundP = True
                Case 3      'newRec (this is the start of the next event)
                    rp = rp - 49
                Case 1, 2       'if XL or FE
                    rp = rp - 9
                Case 4       'DOU
                    ' UMode 1 or 2 gives a 137-byte DOU record, and any other mode gives 17 bytes.
                    ' The same sizes are used stepping back and stepping forward.
                    If UMode = 1 Or UMode = 2 Then  'TWA
                        rp = rp - 137
                    Else
                        rp = rp - 17
                    End If
                Case Else
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
            If Not foundP Then
                retval = ExtractText2(fileNum, rp, 1)
                If retval = "" Then
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    Exit Function
                End If

                ' A low nibble of 3 means a newRec starts at rp. Its 48 parameter bytes follow at
                ' rp + 1.
                If (Asc(retval) And &HF) = 3 Then   'newRec
                    'just got past last event being examined
                    'get his parms
                    TapeNm = ExtractText2(fileNum, rp + 1, 48)
                    'returns "" if already at last record (end) of file
                    If TapeNm = "" Then
                        Err.Clear()
                        FileClose(fileNum)
                        Err.Clear()
                        Exit Function
                    End If

                    ' Only characters 6-7 and 9-46 of the 48 parameter bytes are compared. A
                    ' difference in characters 1-5, 8 or 47-48 does not start a new parameter set.
                    If Mid$(CurParms, 6, 2) & Mid$(CurParms, 9, 38) <> Mid$(TapeNm, 6, 2) & Mid$(TapeNm, 9, 38) Then  'at last event (of current) with CurParms
                        'set with flag so gets next record
                        fndChange = True
                        foundP = True
                    End If
                End If
            End If
            'check for start of file
            If Not foundP And rp < (reclParm + 371) Then foundP = True

        Loop Until foundP

        'go find start of set with CurParms (even if last record has them)
        If Not fndChange Then
            ' This point is reached when a type 0 tag or the 501-byte floor (130 + 371) ended the
            ' scan before any parameter difference. CurPtr is returned unchanged.
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            GetPrevN200ParamPtr = CurPtr
            Exit Function
        End If

        foundP = False
        fndChange = False
        rr = rp
        rStart = rp

        'returns "" if already at last record (?) of file
        retval = ExtractText2(fileNum, rr, 1)
        If retval = "" Then
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            GetPrevN200ParamPtr = -1
            Exit Function
        End If

        Do
            DattTyp = (Asc(retval) And &HF0) / 16
            Select Case DattTyp
                Case 0      'foundP = True
                    foundP = True
                Case 3      'newRec (this is the start of the next event)
                    rr = rr - 49
                Case 1, 2       'if XL or FE
                    rr = rr - 9
                Case 4       'DOU
                    If UMode = 1 Or UMode = 2 Then  'TWA
                        rr = rr - 137
                    Else
                        rr = rr - 17
                    End If
                Case Else
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    GetPrevN200ParamPtr = -1
                    Beep()
                    Exit Function
            End Select
            If Not foundP Then
                retval = ExtractText2(fileNum, rr, 1)
                'returns "" if already at last record (?) of file
                If retval = "" Then
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    GetPrevN200ParamPtr = -1
                    Exit Function
                End If

                If (Asc(retval) And &HF) = 3 Then   'newRec
                    'just got past last event being examined
                    'get his parms
                    PrevNm = ExtractText2(fileNum, rr + 1, 48)
                    'returns "" if already at last record (end) of file
                    If PrevNm = "" Then
                        Err.Clear()
                        FileClose(fileNum)
                        Err.Clear()
                        GetPrevN200ParamPtr = -1
                        Exit Function
                    End If

                    'have a parm change (in last record of range with these parms), see if it is the start
                    If Mid$(PrevNm, 6, 2) & Mid$(PrevNm, 9, 38) <> Mid$(TapeNm, 6, 2) & Mid$(TapeNm, 9, 38) Then  'past the first event of the set with these parms
                        foundP = True
                    Else
                        ' Each earlier event that still matches TapeNm moves rStart back. The
                        ' first mismatch leaves it on the first event of that set.
                        rStart = rr
                    End If
                End If
            End If
            'check for start of file
            If Not foundP And rr < (reclParm + 371) Then foundP = True

        Loop Until foundP

        FileClose(fileNum)
        Err.Clear()
        GetPrevN200ParamPtr = rStart

    End Function

    'get location of next event parameter change
    Public Function GetNextN200ParamPtr(ByRef Filename As String, ByRef CurPtr As Integer, ByRef CurParms As String, ByRef UMode As Short) As Integer

        Dim TapeNm As String
        Dim fileNum As Short
        Dim rp As Integer
        Dim CurrLogSz As Integer
        Dim foundP, fndChange As Boolean
        Dim retval As String
        GetNextN200ParamPtr = -1

        On Error Resume Next
        Err.Clear()

        CurrLogSz = FileLen(Filename)
        If Err.Number <> 0 Then  'get size of current log file
            Err.Clear()
            Exit Function
        End If

        fileNum = FreeFile()

        FileOpen(fileNum, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            Exit Function
        End If

        foundP = False
        fndChange = False

        rp = CurPtr

        retval = ExtractText2(fileNum, rp, 1)
        If retval = "" Then
            Err.Clear()
            FileClose(fileNum)
            Err.Clear()
            Exit Function
        End If

        Do
            ' Forward steps key on the low nibble. A value of 15 ends the scan, 0 advances one
            ' byte, and 3 advances 49 bytes, which is 1 tag byte plus 48 parameter bytes.
            Select Case (Asc(retval) And &HF) 'Check each byte to find what type of data it is
                Case 15      'foundP = True
                    foundP = True
                Case 0
                    rp = rp + 1
                Case 3       'newRec (this is the start of the next event)
                    rp = rp + 49
                Case 1, 2       'if XL or FE
                    rp = rp + 9
                Case 4       'DOU
                    If UMode = 1 Or UMode = 2 Then  'TWA
                        rp = rp + 137
                    Else
                        rp = rp + 17
                    End If
                Case Else
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select

            'at start of record with new data - check if another parameter change
            If Not foundP Then
                retval = ExtractText2(fileNum, rp, 1)
                'returns "" if already at last record (?) of file
                If retval = "" Then
                    Err.Clear()
                    FileClose(fileNum)
                    Err.Clear()
                    Exit Function
                End If

                If (Asc(retval) And &HF) = 3 Then   'newRec
                    'just got past last event being examined
                    'get his parms
                    TapeNm = ExtractText2(fileNum, rp + 1, 48)
                    'returns "" if already at last record (end) of file
                    If TapeNm = "" Then
                        Err.Clear()
                        FileClose(fileNum)
                        Err.Clear()
                        Exit Function
                    End If

                    'have a  parm change , see if it is the start
                    If Mid$(TapeNm, 6, 2) & Mid$(TapeNm, 9, 38) <> Mid$(CurParms, 6, 2) & Mid$(CurParms, 9, 38) Then  'at last event (of current) with CurParms
                        'set with flag so gets next record
                        fndChange = True
                        foundP = True
                    End If
                End If
            End If
            ' check if at end of file
            If Not foundP And rp > CurrLogSz Then foundP = True
        Loop Until foundP

        FileClose(fileNum)
        Err.Clear()

        ' rp is the newRec of the first event whose compared parameters differ from CurParms.
        ' Otherwise the result is CurPtr.
        If fndChange Then GetNextN200ParamPtr = rp Else GetNextN200ParamPtr = CurPtr

    End Function

End Module
