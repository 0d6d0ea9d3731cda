Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports MM_N400

Partial Public Module mdlLogs


  ''' <summary>
  ''' Deletes the temporary copy if one exists, then resets all open-file state. curFileType = -1
  ''' marks that no file is open. The screen and menus are refreshed last so they see the closed
  ''' state.
  ''' </summary>
  Public Sub CloseFile()

    curFilename = ""
    'reset variables
    If curTempFilename <> "" Then
      If File.Exists(curTempFilename) Then File.Delete(curTempFilename)
    End If
    Err.Clear()
    curTempFilename = ""
    curFileType = -1
    curFileOpen = False
    curDisplayFlags = 60
    curFDate = ""
    curEDate = ""
    'clear display
    InitializeLogScreen()
    'update form for menu info
    frmMain.frmMain_Resize(Nothing, New System.EventArgs())
  End Sub

  Public Function GetNextEventPtr(ByRef Filename As String, ByRef CurPtr As Integer, ByRef CurEvents As String) As Integer

    GetNextEventPtr = -1
    ' Under Resume Next, failures show only through Err.Number and the empty-string checks. Every
    ' early exit returns -1 and closes the handle first.
    On Error Resume Next
    Err.Clear()
    '----------------------------------------------------------------------------
    Dim t As Integer = CInt(VB.FileSystem.FileLen(Filename))
    If Err.Number <> 0 Then   'this is bad, quit
      Err.Clear()
      Exit Function
    End If
    '----------------------------------------------------------------------------

    Dim OpenTest As Short = VB.FreeFile()
    ' Type 10 files are read through MMLogsReader by file name, so no handle is opened. The FileClose
    ' calls on OpenTest then run under Resume Next.
    If curFileType = 10 Then
    Else
      VB.FileSystem.FileOpen(OpenTest, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
    End If
    If Err.Number <> 0 Then
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      Exit Function
    End If
    Dim dFound, eFound As Boolean
    dFound = False
    eFound = False
    Dim Cnt As Integer = CurPtr
    Dim X As String
    If curFileType = 10 Then
      X = MMLogsReader.ExtractText(Filename, Cnt, 2)

    Else
      X = ExtractText2(OpenTest, Cnt, 2)
    End If
    ' An empty read is treated as a failed read.
    If X = "" Then
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      Exit Function
    End If
    'now get the rest of the events
    Do
      ' The record type is the second byte of the two-byte read, and each case moves Cnt past a
      ' record of that type. Type 2 stops the walk without a same-second test, so the pointer
      ' stays at CurPtr.
      Select Case VB.Strings.Asc(VB.Strings.Right(X, 1))
        Case 2 'event, we're done looking for next event
          dFound = True

        Case 1  'checksum
          Cnt += 2
        Case 4  'parameter log
          Cnt += reclParm

        Case 8, 16  'timestamp
          If curFileType = 10 Then
            Cnt += 34
          Else
            Cnt += 14
          End If
        Case 32  'user-on-burn log
          Cnt += curDOULen
        Case 64  'hot-keys log
          Cnt += 18
        Case Else  'huh? this is bad, quit
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          Beep()
          Exit Function
      End Select

      '----------------------------------------------------------------------------
      If Not dFound Then
        'get next data block
        If curFileType = 10 Then
          X = MMLogsReader.ExtractText(Filename, Cnt, 2)

        Else
          X = ExtractText2(OpenTest, Cnt, 2)
        End If
        If X = "" Then
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          Exit Function
        End If
        If VB.Strings.Asc(VB.Strings.Right(X, 1)) = 16 Then  'check events for differences
          Dim Y As String
          'get event block
          If curFileType = 10 Then
            Y = MMLogsReader.ExtractText(Filename, Cnt + 2, 32)

          Else
            Y = ExtractText2(OpenTest, Cnt + 2, 12)
          End If

          If Y = "" Then
            Err.Clear()
            VB.FileSystem.FileClose(OpenTest)
            Err.Clear()
            Exit Function
          End If
          If curFileType = 10 Then
            ' Type 10 files compare 26 characters from position 7 of a 32-byte block. Other files
            ' compare 4 characters from position 8 of a 12-byte block. Any difference means the
            ' record belongs to a different second.
            If VB.Strings.Mid(Y, 7, 26) <> VB.Strings.Mid(CurEvents, 7, 26) Then  'are we in the same second?
              eFound = True
              dFound = True
            End If
          Else
            If VB.Strings.Mid(Y, 8, 4) <> VB.Strings.Mid(CurEvents, 8, 4) Then  'are we in the same second?
              eFound = True
              dFound = True
            End If

          End If

        End If

      End If  'If Not dFound Then
      '----------------------------------------------------------------------------

      'protect against infinite loop
      If Not dFound And Cnt > t Then dFound = True 'end of file
    Loop Until dFound

    VB.FileSystem.FileClose(OpenTest)
    Err.Clear()

    ' Cnt is returned only when a timestamp from a different second was found. Reaching end of
    ' file or a type 2 record leaves the view at CurPtr.
    If eFound Then
      GetNextEventPtr = Cnt
    Else
      GetNextEventPtr = CurPtr
    End If
  End Function

  Public Function GetPrevEventPtr(ByRef Filename As String, ByRef CurPtr As Integer, ByRef CurEvents As String) As Integer

    Dim TMP As String = ""

    GetPrevEventPtr = -1
    On Error Resume Next
    Err.Clear()
    'In cases where the current events contain a second set, we need to know if the previous same-second events 
    'block is not simply at the beginning of the set but at the end of another set.  To find events in a set before
    'the current event set, start at current event ptr then back up until we find the previous event then see 
    'if this is in the same second as the current set of events.  If it is, move the pointer backward and keep
    'the last event found in the same second.
    '----------------------------------------------------------------------------

    Dim OpenTest As Short = VB.FreeFile()
    If curFileType = 10 Then
    Else
      VB.FileSystem.FileOpen(OpenTest, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
    End If
    If Err.Number <> 0 Then
      'the file is not available, or doesn't exist
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      Exit Function
    End If

    Dim eFound, dFound As Boolean
    dFound = False
    eFound = False
    Dim CntStart, Cnt, CntLast As Integer
    Dim X, Y As String
    Cnt = CurPtr 'start at the current pointer
    If curFileType = 10 Then
      X = MMLogsReader.ExtractText(Filename, Cnt, 2)
    Else
      X = ExtractText2(OpenTest, Cnt, 2)
    End If
    If X = "" Then
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      Exit Function
    End If

    Do
      ' Going backward, the first byte of the pair chooses how far to step, but the event test
      ' below still reads the second byte. A 1 in the first byte ends the walk.
      Select Case VB.Strings.Asc(VB.Strings.Left(X, 1))
        Case 1
          dFound = True
        Case 4  'parameter log
          Cnt -= reclParm
        Case 8, 16  'timestamp
          If curFileType = 10 Then
            Cnt -= 34
          Else
            Cnt -= 14
          End If
        Case 32  'user-on-burn log
          Cnt -= curDOULen
        Case 64  'hot-keys log
          Cnt -= 18
        Case Else  'huh? this is bad, quit
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          Beep()
          Exit Function
      End Select
      '----------------------------------------------------------------------------
      If Not dFound Then
        'get next block of data
        If curFileType = 10 Then
          X = MMLogsReader.ExtractText(Filename, Cnt, 2)
        Else
          X = ExtractText2(OpenTest, Cnt, 2)
        End If
        If X = "" Then
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          Exit Function
        End If
        If VB.Strings.Asc(VB.Strings.Right(X, 1)) = 16 Then  'check events for differences
          VB.FileSystem.FileClose(OpenTest)
          'get event block
          If curFileType = 10 Then
            TMP = MMLogsReader.ExtractText(Filename, Cnt + 2, 32)
          Else
            TMP = ExtractText(Filename, Cnt + 2, 12)
            VB.FileSystem.FileOpen(OpenTest, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
          End If
          If TMP = "" Then
            VB.FileSystem.FileClose(OpenTest)
            Exit Function
          End If
          If curFileType = 10 Then
            If VB.Strings.Mid(TMP, 7, 26) <> VB.Strings.Mid(CurEvents, 7, 26) Then  'are we in the same second?
              eFound = True
              dFound = True
            End If
          Else
            If VB.Strings.Mid(TMP, 8, 4) <> VB.Strings.Mid(CurEvents, 8, 4) Then  'are we in the same second?
              eFound = True
              dFound = True
            End If
          End If
        End If
      End If
      'protect against infinite loop
      If curFileType = 10 Then
        ' The backward walk stops once the pointer drops below this bound. Without it, a run of
        ' valid headers could walk past the start of the file.
        If Not dFound And Cnt < 419 Then dFound = True
      Else
        If Not dFound And Cnt < 404 Then dFound = True
      End If
    Loop Until dFound
    ' No event from a different second lies before CurPtr within the bound, so the current
    ' position is kept.
    If Not eFound Then
      'last event same as current event.  Current ptr is the one
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      GetPrevEventPtr = CurPtr
      Exit Function
    End If

    ' Second pass: start at the event found in the earlier second and keep stepping back while
    ' events share its key, held in TMP. CntLast ends on the earliest event of that second reached
    ' before a different second or the lower bound, so the whole earlier group is shown.
    dFound = False
    eFound = False
    CntStart = Cnt
    CntLast = Cnt
    If curFileType = 10 Then
    Else
      ' The handle may have been closed during the first pass, so the file is opened again before
      ' the second walk.
      VB.FileSystem.FileOpen(OpenTest, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
    End If
    Err.Clear()
    If curFileType = 10 Then
      X = MMLogsReader.ExtractText(Filename, CntStart, 2)
    Else
      X = ExtractText2(OpenTest, CntStart, 2)
    End If
    If X = "" Then
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      GetPrevEventPtr = -1
      Exit Function
    End If

    Do
      Select Case VB.Strings.Asc(VB.Strings.Left(X, 1))
        Case 1
          dFound = True
        Case 4  'parameter log
          CntStart -= reclParm
        Case 8, 16  'timestamp
          If curFileType = 10 Then
            CntStart -= 34
          Else
            CntStart -= 14
          End If
        Case 32  'user-on-burn log
          CntStart -= curDOULen
        Case 64  'hot-keys log
          CntStart -= 18
        Case Else  'huh? this is bad, quit
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          GetPrevEventPtr = -1
          Beep()
          Exit Function
      End Select
      '----------------------------------------------------------------------------
      If Not dFound Then
        'get next block of data
        If curFileType = 10 Then
          X = MMLogsReader.ExtractText(Filename, CntStart, 2)
        Else
          X = ExtractText2(OpenTest, CntStart, 2)
        End If
        If X = "" Then
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          GetPrevEventPtr = -1
          Exit Function
        End If
        If VB.Strings.Asc(VB.Strings.Right(X, 1)) = 16 Then  'we have an event
          'get and check event data
          If curFileType = 10 Then
            Y = MMLogsReader.ExtractText(Filename, CntStart + 2, 32)
          Else
            Y = ExtractText2(OpenTest, CntStart + 2, 12)
          End If
          If Y = "" Then
            Err.Clear()
            VB.FileSystem.FileClose(OpenTest)
            Err.Clear()
            GetPrevEventPtr = -1
            Exit Function
          End If
          If curFileType = 10 Then
            If VB.Strings.Mid(Y, 7, 26) <> VB.Strings.Mid(TMP, 7, 26) Then  'are we in the same second?
              dFound = True
            Else  'the last one we find is what we need IF we find one in the same second
              CntLast = CntStart
            End If
          Else
            If VB.Strings.Mid(Y, 8, 4) <> VB.Strings.Mid(TMP, 8, 4) Then  'are we in the same second?
              dFound = True
            Else  'the last one we find is what we need IF we find one in the same second
              CntLast = CntStart
            End If
          End If
        End If
      End If
      'protect against infinite loop
      If curFileType = 10 Then
        If Not dFound And CntStart < 419 Then dFound = True
      Else
        If Not dFound And CntStart < 404 Then dFound = True
      End If
    Loop Until dFound

    VB.FileSystem.FileClose(OpenTest)
    Err.Clear()
    'Return the last event in the same second if one or none if not
    GetPrevEventPtr = CntLast
  End Function

  Public Function GetNextN200EventPtr(ByRef Filename As String, ByRef CurPtr As Integer, ByRef CurEvents As String, ByRef UMode As Short) As Integer

    GetNextN200EventPtr = -1
    On Error Resume Next
    Err.Clear()
    '----------------------------------------------------------------------------

    Dim OpenTest As Short
    Dim t As Integer = CInt(VB.FileSystem.FileLen(Filename))
    If Err.Number <> 0 Then
      'the file is not available, or doesn't exist
      Err.Clear()
      Exit Function
    End If
    ' Files of 501 bytes or fewer are rejected before any read, and -1 is returned.
    If t < 501 Then
      Exit Function
    End If

    OpenTest = VB.FreeFile()
    VB.FileSystem.FileOpen(OpenTest, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
    If Err.Number <> 0 Then
      'the file is not available, or doesn't exist
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      Exit Function
    End If

    Dim Cnt As Integer
    Dim dFound, eFound As Boolean
    dFound = False
    eFound = False
    Cnt = CurPtr
    Dim X As String
    X = ExtractText2(OpenTest, Cnt, 1)
    If X = "" Then
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      Exit Function
    End If

    'now get the rest of the events
    Do
      ' Forward steps use the low nibble of a one-byte header. 15 ends the walk, and each other
      ' listed value skips its record length. Type 4 records are 137 bytes when UMode is 1 or 2,
      ' and 17 otherwise.
      Select Case (VB.Strings.Asc(X) And 15)
        Case 15
          dFound = True
        Case 0
          Cnt += 1
        Case 3
          Cnt += 49
        Case 1, 2
          Cnt += 9
        Case 4
          If UMode = 1 Or UMode = 2 Then
            Cnt += 137
          Else
            Cnt += 17
          End If
        Case Else  'huh? this is bad, quit
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          Beep()
          Exit Function
      End Select

      '----------------------------------------------------------------------------
      If Not dFound Then
        'get next block of data
        X = ExtractText2(OpenTest, Cnt, 1)
        If X = "" Then
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          Exit Function
        End If
        If (VB.Strings.Asc(X) And 15) = 2 Then  'we have a CEVENT
          'get and compare the event information
          Dim Y As String
          Y = ExtractText2(OpenTest, Cnt + 1, 8)
          If Y = "" Then
            Err.Clear()
            VB.FileSystem.FileClose(OpenTest)
            Err.Clear()
            Exit Function
          End If
          ' The same-second key is three characters: byte 6 of the 8-byte CEVENT data with only
          ' its top two bits kept, then bytes 7 and 8. For example, byte 6 = &H7A keeps &H40.
          ' CurEvents must be built the same way, or every CEVENT counts as a new second.
          If VB.Strings.Chr(VB.Strings.Asc(VB.Strings.Mid(Y, 6, 1)) And &HC0) & VB.Strings.Mid(Y, 7, 2) <> CurEvents Then  'are we in the same second?
            eFound = True
            dFound = True
          End If
        End If
      End If
      If Not dFound And Cnt > t Then
        dFound = True
      End If
    Loop Until dFound

    VB.FileSystem.FileClose(OpenTest)
    Err.Clear()

    If eFound Then
      GetNextN200EventPtr = Cnt
    Else
      GetNextN200EventPtr = CurPtr
    End If
  End Function

  Public Function GetPrevN200EventPtr(ByRef Filename As String, ByRef CurPtr As Integer, ByRef CurEvents As String, ByRef UMode As Short) As Integer

    Dim TMP As String = ""

    GetPrevN200EventPtr = -1
    On Error Resume Next
    Err.Clear()
    'In cases where the current events contain a second set, we need to know if the previous same-second events 
    'block is not simply at the beginning of the set but at the end of another set.  To find events in a set before
    'the current event set, start at current event ptr then back up until we find the previous event then see 
    'if this is in the same second as the current set of events.  If it is, move the pointer backward and keep
    'the last event found in the same second.
    '----------------------------------------------------------------------------

    Dim OpenTest As Short = VB.FreeFile()
    VB.FileSystem.FileOpen(OpenTest, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
    If Err.Number <> 0 Then
      'the file is not available, or doesn't exist
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      Exit Function
    End If

    Dim eFound, dFound As Boolean
    dFound = False
    eFound = False
    Dim r2, Cnt, CntLast As Integer
    Dim X, Y As String
    Cnt = CurPtr 'start at the current pointer
    X = ExtractText2(OpenTest, Cnt, 1)
    If X = "" Then
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      Exit Function
    End If

    Do
      ' The step back is chosen by the high nibble of the byte at the pointer, while the CEVENT
      ' test uses the low nibble. "/" is floating division, but masking with 240 leaves a multiple
      ' of 16, so the quotient is whole: byte &H32 gives 48 / 16 = 3, a step back of 49.
      Select Case CShort(VB.Strings.Asc(X) And 240) / 16
        Case 0
          dFound = True
        Case 3
          Cnt -= 49
        Case 1, 2
          Cnt -= 9
        Case 4
          If UMode = 1 Or UMode = 2 Then
            Cnt -= 137
          Else
            Cnt -= 17
          End If
        Case Else
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          Beep()
          Exit Function
      End Select
      '----------------------------------------------------------------------------
      If Not dFound Then
        'get next block of data
        X = ExtractText2(OpenTest, Cnt, 1)
        If X = "" Then
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          Exit Function
        End If
        If (VB.Strings.Asc(X) And 15) = 2 Then  'we have a CEVENT
          'get and check the CEVENT data
          'events are written as a data byte and the inverse as the next byte
          'we need to compare only one
          TMP = ExtractText2(OpenTest, Cnt + 1, 8)
          If TMP = "" Then
            Err.Clear()
            VB.FileSystem.FileClose(OpenTest)
            Err.Clear()
            Exit Function
          End If
          If VB.Strings.Chr(VB.Strings.Asc(VB.Strings.Mid(TMP, 6, 1)) And &HC0) & VB.Strings.Mid(TMP, 7, 2) <> CurEvents Then  'are we in the same second?
            eFound = True
            dFound = True
          End If
        End If
      End If
      ' The backward walk stops once the pointer falls below 501.
      If Not dFound And Cnt < 501 Then dFound = True 'safety
    Loop Until dFound
    If Not eFound Then
      'last event same as current event.  Current ptr is the one
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      GetPrevN200EventPtr = CurPtr
      Exit Function
    End If

    dFound = False
    eFound = False
    r2 = Cnt 'here is a CTHERM_LEN + CEVENT_LEN block 
    CntLast = Cnt
    X = ExtractText2(OpenTest, r2, 1)
    If X = "" Then
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      GetPrevN200EventPtr = -1
      Exit Function
    End If

    Do
      Select Case CShort(VB.Strings.Asc(X) And 240) / 16
        Case 0
          dFound = True
        Case 3
          r2 -= 49
        Case 1, 2
          r2 -= 9
        Case 4
          If UMode = 1 Or UMode = 2 Then
            r2 -= 137
          Else
            r2 -= 17
          End If
        Case Else
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          GetPrevN200EventPtr = -1
          Beep()
          Exit Function
      End Select
      '----------------------------------------------------------------------------
      If Not dFound Then
        'get next block of data
        X = ExtractText2(OpenTest, r2, 1)
        If X = "" Then
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          GetPrevN200EventPtr = -1
          Exit Function
        End If
        If (VB.Strings.Asc(X) And 15) = 2 Then  'we have a CEVENT
          'get and check the CEVENT data
          'events are written as a data byte and the inverse as the next byte
          'we need to compare only one
          Y = ExtractText2(OpenTest, r2 + 1, 8)
          If Y = "" Then
            Err.Clear()
            VB.FileSystem.FileClose(OpenTest)
            Err.Clear()
            GetPrevN200EventPtr = -1
            Exit Function
          End If
          If VB.Strings.Chr(VB.Strings.Asc(VB.Strings.Mid(Y, 6, 1)) And &HC0) & VB.Strings.Mid(Y, 7, 2) <> VB.Strings.Chr(VB.Strings.Asc(VB.Strings.Mid(TMP, 6, 1)) And &HC0) & VB.Strings.Mid(TMP, 7, 2) Then  'are we in the same second?
            dFound = True
          Else  'the last one we find is what we need IF we find one in the same second
            CntLast = r2
          End If
        End If
      End If
      If Not dFound And r2 < 501 Then dFound = True 'safety
    Loop Until dFound

    VB.FileSystem.FileClose(OpenTest)
    Err.Clear()
    'Return the last event in the same second if one or none if not
    'could also return the current pointer value
    GetPrevN200EventPtr = CntLast
  End Function

  ''' <summary>
  ''' Walks forward from byte 401 and returns the first type 16 record reached after a step. A type
  ''' 2 record, end of file or an unknown type ends the search with -1.
  ''' </summary>
  Public Function FirstAlarmPtr(ByRef Filename As String) As Integer

    'this routine returns the pointer to the first alarm in the log
    'if no alarm is found, the routine returns -1

    FirstAlarmPtr = -1 'default return value
    On Error Resume Next
    Err.Clear()

    '----------------------------------------------------------------------------
    Dim addr2 As Integer
    Dim t As Integer = CInt(VB.FileSystem.FileLen(Filename))
    If Err.Number <> 0 Then   'this is bad, quit
      Err.Clear()
      Exit Function
    End If
    '----------------------------------------------------------------------------

    Dim OpenTest As Short = VB.FreeFile()
    VB.FileSystem.FileOpen(OpenTest, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
    If Err.Number <> 0 Then
      'the file is not available, or doesn't exist
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      Exit Function
    End If
    Dim aFound As Boolean
    ' The record at 401 is only stepped over. The alarm test applies to records reached after each
    ' step.
    addr2 = 401 'start looking here
    aFound = False
    Dim X As String

    '----------
    'Read the first event block

    X = ExtractText2(OpenTest, addr2, 2)
    If X = "" Then
      Err.Clear()
      VB.FileSystem.FileClose(OpenTest)
      Err.Clear()
      Exit Function
    End If
    'now get all the rest
    Do
      Select Case VB.Strings.Asc(VB.Strings.Right(X, 1))
        ' An event before any alarm ends the search without setting the result, so -1 is returned.
        Case 2 'event, we're done looking for alarm
          aFound = True
        Case 1  'checksum
          addr2 += 2
        Case 4  'parameter log
          addr2 += reclParm
        Case 8, 16  'timestamp, 16 for alarm parameter log
          addr2 += 14
        Case 32  'user-on-burn log
          addr2 += curDOULen
        Case 64  'hot-keys log
          addr2 += 18
        Case Else  'huh? this is bad, quit
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          Beep()
          Exit Function
      End Select

      If Not aFound Then
        X = ExtractText2(OpenTest, addr2, 2)
        If X = "" Then
          Err.Clear()
          VB.FileSystem.FileClose(OpenTest)
          Err.Clear()
          Exit Function
        End If
        If VB.Strings.Asc(VB.Strings.Right(X, 1)) = 16 Then  'we've found an alarm
          aFound = True
          FirstAlarmPtr = addr2 'set return value to ptr to alarm
        End If
      End If

      'protect against infinite loop
      If Not aFound And addr2 > t Then aFound = True 'end of file
    Loop Until aFound

    VB.FileSystem.FileClose(OpenTest)
    Err.Clear()
  End Function

End Module
