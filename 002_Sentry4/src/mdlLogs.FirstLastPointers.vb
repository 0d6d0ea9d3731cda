Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.text
Partial Public Module mdlLogs
    
    ''' <summary>
    ''' Returns the offset of the first type 16 record after the start offset, using the 419 start
    ''' and 34-byte reading records. Returns -1 if a separator, an unknown type, a failed read or
    ''' the end of file comes first.
    ''' </summary>
    Public Function FirstAlarmPtrN400(ByRef Filename As String) As Integer
        Dim intTmp As Short
        Dim FileLength As Integer
        Dim sText As String
        Dim blnExitDO As Boolean
        Dim VarPtr As Integer
        
        FirstAlarmPtrN400 = -1
    
        On Error Resume Next
    
        Err.Clear()
    
        'Now that we have a log full path find out how large it is before opening it
        FileLength = FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
            
            Exit Function
        End If
    
        intTmp = FreeFile
    
        'Now that we have a log full path open it to retrieve some info
        FileOpen(intTmp, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
        
        VarPtr = 419
        blnExitDO = False
        ' Two bytes are read per header, and the record type is the second of them. An empty
        ' result means nothing could be read, so the function returns -1.
        sText = ExtractText2(intTmp, VarPtr, 2)
        If sText = "" Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
    
        Do
            ' The record at the start offset is only sized here. A match is tested only on headers
            ' reached after a step, so the start offset itself is never returned.
            Select Case Asc(Microsoft.VisualBasic.Right(sText, 1))
                ' A separator ends the walk without reading another header.
                Case 2
                    'Record Separator
                    blnExitDO = True
                Case &H1
                    'Record Number
                    VarPtr = VarPtr + 2
                Case &H4
                    'Record Time HH:MM:SS
                    VarPtr = VarPtr + reclParm
                ' Type 16 is also the alarm match tested below. A type 16 record is reported when
                ' it is reached, and the walk stops before its length is ever used.
                Case &H8, &H10
                    'Ram OU Reading Store types
                    VarPtr = VarPtr + 34
                Case &H20
                    'DOU Data
                    VarPtr = VarPtr + curDOULen
                Case &H40
                    'Correlation/GPS Header
                    VarPtr = VarPtr + 18
                ' Any unlisted type aborts the walk with a beep. The result stays -1 because it is
                ' assigned only on a match.
                Case Else
                    'Junk
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
                
            If Not blnExitDO Then
                sText = ExtractText2(intTmp, VarPtr, 2)
                If sText = "" Then
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Exit Function
                End If
                If Asc(VB.Right(sText, 1)) = 16 Then
                    blnExitDO = True
                    ' Only the first match is kept, because the loop ends here.
                    FirstAlarmPtrN400 = VarPtr
                End If
            End If
                
            'Check to make sure we don't get caught in a loop should log become corrupted
            If Not blnExitDO And VarPtr > FileLength Then
                blnExitDO = True
            End If
        Loop Until blnExitDO
    
        FileClose(intTmp)
        Err.Clear()
    End Function
    ''' <summary>
    ''' Returns the offset of the last type 16 record, using the 401 start and 14-byte reading
    ''' records. An unknown type or a failed read stops the walk but keeps the last match already
    ''' assigned. The function gives -1 only when no match was seen.
    ''' </summary>
    Public Function LastAlarmPtr(ByRef Filename As String) As Integer
        Dim sText As String
        Dim intTmp As Short
        Dim FileLength As Integer
        Dim VarPtr As Integer
        Dim blnExitDO As Boolean
        LastAlarmPtr = -1
    
        On Error Resume Next
    
        Err.Clear()
    
        intTmp = FreeFile
    
        'Now that we have a log full path open it to retrieve some info
        FileOpen(intTmp, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
        
        VarPtr = 401
        blnExitDO = False
        sText = ExtractText2(intTmp, VarPtr, 2)
        If sText = "" Then
            FileClose(intTmp)
            Err.Clear()
            Exit Function
        End If
    
        'Now that we have a log full path find out how large it is
        FileLength = FileLen(Filename)
        ' Here the length is taken after opening, so a failure must close the file as well.
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
    
        Do
            Select Case Asc(VB.Right(sText, 1))
                Case 2
                    'Record Separator
                    blnExitDO = True
                Case &H1
                    'Record Number
                    VarPtr = VarPtr + 2
                Case &H4
                    'Record Time HH:MM:SS
                    VarPtr = VarPtr + reclParm
                Case &H8, &H10
                    'Ram OU Reading Store types
                    VarPtr = VarPtr + 14
                Case &H20
                    'DOU Data
                    VarPtr = VarPtr + curDOULen
                Case &H40
                    'Correlation/GPS Header
                    VarPtr = VarPtr + 18
                Case Else
                    'Junk
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
                
            If Not blnExitDO Then
                sText = ExtractText2(intTmp, VarPtr, 2)
                If sText = "" Then
                    FileClose(intTmp)
                    Err.Clear()
                    
                    Exit Function
                End If
                ' Overwritten on each match, so the value left when the walk ends is the last one.
                If Asc(VB.Right(sText, 1)) = 16 Then LastAlarmPtr = VarPtr
            End If
                
            'Check to make sure we don't get caught in a loop should log become corrupted
            If Not blnExitDO And VarPtr > FileLength Then blnExitDO = True
        Loop Until blnExitDO
    
        FileClose(intTmp)
        Err.Clear()
    End Function
    ''' <summary>
    ''' Uses one-byte headers whose low four bits give the record type. Returns the offset of the
    ''' first type 2 record after offset 501, or -1.
    ''' </summary>
    Public Function FirstN200AlarmPtr(ByRef Filename As String) As Integer
        Dim sText As String
        Dim intTmp As Short
        Dim FileLength As Integer
        Dim VarPtr As Integer
        Dim blnExitDO As Boolean
        FirstN200AlarmPtr = -1
    
        On Error Resume Next
    
        Err.Clear()
    
        'Now that we have a log full path find out how large it is before opening it
        FileLength = FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
            Exit Function
        End If
    
        ' A unit mode of 0 ends the search before the file is opened. Any other mode only chooses
        ' the length of type 4 blocks.
        Dim intUnitMode As Short = ExtractUnitMode(Filename, 4)
        If intUnitMode = 0 Then
            FirstN200AlarmPtr = -1
            Exit Function
        End If
    
        intTmp = FreeFile
    
        'Now that we have a log full path open it to retrieve some info
        FileOpen(intTmp, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            Exit Function
        End If
    
        'Skip the first block which is for LOU data not DOU
        If FileLength < 3 * 167 Then FileClose(intTmp) : FirstN200AlarmPtr = -1 : Exit Function
        ' The walk starts at 501, the same value as 3 * 167 in the length check, so a file shorter
        ' than the skipped block gives -1. In this function the file is already open, so it is
        ' closed before leaving.
        VarPtr = 501
        blnExitDO = False
        'Get the first DOU pointer
        sText = ExtractText2(intTmp, VarPtr, 1)
        If sText = "" Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
    
        Do
            ' Only the low four bits select the type, and upper bits are ignored. For example, a
            ' header byte of &H32 is type 2 and &HF3 is type 3.
            Select Case Asc(sText) And 15
                Case 15
                    'Record Separator
                    blnExitDO = True
                Case 0
                    'Record Number
                    VarPtr = VarPtr + 1
                Case 3
                    'Record Time HH:MM:SS
                    VarPtr = VarPtr + 49
                ' Types 1 and 2 both take 9 bytes. Type 2 is the alarm match, so in this function
                ' the walk stops on it before stepping past.
                Case 1, 2
                    'Junk
                    VarPtr = VarPtr + 9
                Case 4
                    'OU DOU data 1 block
                    If intUnitMode = 1 Or intUnitMode = 2 Then
                        VarPtr = VarPtr + 137
                    Else
                        VarPtr = VarPtr + 17
                    End If
                Case Else
                    'Junk
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
                
            If Not blnExitDO Then
                sText = ExtractText2(intTmp, VarPtr, 1)
                If sText = "" Then
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Exit Function
                End If
            
                ' The same nibble test as the Select, so a header byte of &H12 also counts as an
                ' alarm.
                If (Asc(sText) And 15) = 2 Then
                    blnExitDO = True
                    FirstN200AlarmPtr = VarPtr
                End If
            End If
                
            'Check to make sure we don't get caught in a loop should log become corrupted
            If Not blnExitDO And VarPtr > FileLength Then blnExitDO = True
        Loop Until blnExitDO
    
        FileClose(intTmp)
        Err.Clear()
    End Function
    ''' <summary>
    ''' Returns the offset of the last type 3 record after 501, or -1 if none was seen. The size and
    ''' mode checks run before opening, so those early exits have nothing to close. A later abort
    ''' keeps the last match already assigned.
    ''' </summary>
    Public Function LastN200ParamPtr(ByRef Filename As String) As Integer
        Dim sText As String
        Dim intTmp As Short
        Dim FileLength As Integer
        Dim VarPtr As Integer
        Dim blnExitDO As Boolean
        LastN200ParamPtr = -1
    
        On Error Resume Next
    
        Err.Clear()
    
        'Now that we have a log full path find out how large it is before opening it
        FileLength = FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
            
            Exit Function
        End If
    
        'Skip the first block which is for LOU data not DOU
        If FileLength < 3 * 167 Then LastN200ParamPtr = -1 : Exit Function
        Dim intUnitMode As Short = ExtractUnitMode(Filename, 4)
        If intUnitMode = 0 Then
            LastN200ParamPtr = -1
            Exit Function
        End If
    
        intTmp = FreeFile
    
        'Now that we have a log full path open it to retrieve some info
        FileOpen(intTmp, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            Exit Function
        End If
    
        VarPtr = 501
        blnExitDO = False
        'Get the first DOU pointer
        sText = ExtractText2(intTmp, VarPtr, 1)
        If sText = "" Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            Exit Function
        End If
    
        Do
            Select Case Asc(sText) And 15
                Case 15
                    'Record Separator
                    blnExitDO = True
                Case 0
                    'Record Number
                    VarPtr = VarPtr + 1
                Case 3
                    'Record Time HH:MM:SS
                    VarPtr = VarPtr + 49
                Case 1, 2
                    'Junk
                    VarPtr = VarPtr + 9
                Case 4
                    'OU DOU data 1 block
                    If intUnitMode = 1 Or intUnitMode = 2 Then
                        VarPtr = VarPtr + 137
                    Else
                        VarPtr = VarPtr + 17
                    End If
                Case Else
                    'Junk
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
                
            If Not blnExitDO Then
                sText = ExtractText2(intTmp, VarPtr, 1)
                If sText = "" Then
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Exit Function
                End If
                ' Overwritten on each match, so the last type 3 offset before the walk stops is
                ' returned.
                If (Asc(sText) And 15) = 3 Then LastN200ParamPtr = VarPtr
            End If
                
            'Check to make sure we don't get caught in a loop should log become corrupted
            If Not blnExitDO And VarPtr > FileLength Then blnExitDO = True
        Loop Until blnExitDO
    
        FileClose(intTmp)
        Err.Clear()
    End Function
    ''' <summary>
    ''' Returns the offset of the last type 2 record after 501, or -1. The unit mode is checked
    ''' first, then the file is opened before its length is taken, so failures after the open must
    ''' close it.
    ''' </summary>
    Public Function LastN200AlarmPtr(ByRef Filename As String) As Integer
        Dim sText As String
        Dim intTmp As Short
        Dim FileLength As Integer
        Dim VarPtr As Integer
        Dim blnExitDO As Boolean
        LastN200AlarmPtr = -1
    
        On Error Resume Next
    
        Err.Clear()
        
        Dim intUnitMode As Short = ExtractUnitMode(Filename, 4)
        If intUnitMode = 0 Then
            LastN200AlarmPtr = -1
            Exit Function
        End If
        intTmp = FreeFile
    
        'Now that we have a log full path open it to retrieve some info
        FileOpen(intTmp, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            Exit Function
        End If
    
        'Now that we have a log full path find out how large it is
        FileLength = FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            Exit Function
        End If
    
        ' Files shorter than 501 bytes hold nothing past the skipped block. The open file is
        ' closed before returning.
        If FileLength < 3 * 167 Then FileClose(intTmp) : LastN200AlarmPtr = -1 : Exit Function
        VarPtr = 501
        blnExitDO = False
        'Get the first DOU pointer
        sText = ExtractText2(intTmp, VarPtr, 1)
        If sText = "" Then
            FileClose(intTmp)
            Err.Clear()
            Exit Function
        End If
    
        Do
            Select Case Asc(sText) And 15
                Case 15
                    'Record Separator
                    blnExitDO = True
                Case 0
                    'Record Number
                    VarPtr = VarPtr + 1
                Case 3
                    'Record Time HH:MM:SS
                    VarPtr = VarPtr + 49
                Case 1, 2
                    'Junk
                    VarPtr = VarPtr + 9
                Case 4
                    'OU DOU data 1 block
                    If intUnitMode = 1 Or intUnitMode = 2 Then
                        VarPtr = VarPtr + 137
                    Else
                        VarPtr = VarPtr + 17
                    End If
                Case Else
                    'Junk
                    FileClose(intTmp)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
                
            If Not blnExitDO Then
                sText = ExtractText2(intTmp, VarPtr, 1)
                If sText = "" Then
                    FileClose(intTmp)
                    Exit Function
                End If
                ' Overwritten on each match, so the last alarm seen before a separator, abort or
                ' end of file is returned.
                If (Asc(sText) And 15) = 2 Then LastN200AlarmPtr = VarPtr
            End If
                
            'Check to make sure we don't get caught in a loop should log become corrupted
            If Not blnExitDO And VarPtr > FileLength Then blnExitDO = True
        Loop Until blnExitDO
    
        FileClose(intTmp)
        Err.Clear()
    End Function
    ''' <summary>
    ''' Returns the offset of the first &amp;H4 record after the start offset, or -1. The start and
    ''' the reading record length follow curFileType, so it must be set before the call.
    ''' </summary>
    Public Function FirstParamPtr(ByRef Filename As String) As Integer
        Dim sText As String
        Dim intTmp As Short
        Dim FileLength As Integer
        Dim VarPtr As Integer
        Dim blnExitDO As Boolean
        FirstParamPtr = -1
    
        On Error Resume Next
    
        Err.Clear()
    
        'Now that we have a log full path find out how large it is before opening it
        FileLength = FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
            
            Exit Function
        End If
    
        intTmp = FreeFile
    
        'Now that we have a log full path open it to retrieve some info
        FileOpen(intTmp, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
        ' Type 10 files use the same start and reading length as FirstAlarmPtrN400. All others use
        ' those of LastParamPtr.
        If curFileType = 10 Then
            VarPtr = 419
        Else
            VarPtr = 401
        End If
    
        blnExitDO = False
        sText = ExtractText2(intTmp, VarPtr, 2)
        If sText = "" Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
    
        Do
            Select Case Asc(VB.Right(sText, 1))
                Case 2
                    'Record Separator
                    blnExitDO = True
                Case &H1
                    'Record Number
                    VarPtr = VarPtr + 2
                Case &H4
                    'Record Time HH:MM:SS
                    VarPtr = VarPtr + reclParm
                Case &H8, &H10
                    'Ram OU Reading Store types
                    If curFileType = 10 Then
                        VarPtr = VarPtr + 34
                    Else
                        VarPtr = VarPtr + 14
                    End If
                Case &H20
                    'DOU Data
                    VarPtr = VarPtr + curDOULen
                Case &H40
                    'Correlation/GPS Header
                    VarPtr = VarPtr + 18
                Case Else
                    'Junk
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
                
            If Not blnExitDO Then
                sText = ExtractText2(intTmp, VarPtr, 2)
                If sText = "" Then
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    
                    Exit Function
                End If
                ' A &H4 record is matched only after the walk has stepped onto it. The start
                ' record is never returned even when it is &H4.
                If Asc(VB.Right(sText, 1)) = &H4 Then
                    blnExitDO = True
                    FirstParamPtr = VarPtr
                End If
            End If
                
            'Check to make sure we don't get caught in a loop should log become corrupted
            If Not blnExitDO And VarPtr > FileLength Then blnExitDO = True
        Loop Until blnExitDO
    
        FileClose(intTmp)
        Err.Clear()
    End Function
    ''' <summary>
    ''' Returns the offset of the last &amp;H4 record. It always uses the 401 start and 14-byte
    ''' reading records, whatever curFileType holds. An abort keeps the last match already assigned.
    ''' </summary>
    Public Function LastParamPtr(ByRef Filename As String) As Integer
        Dim sText As String
        Dim intTmp As Short
        Dim FileLength As Integer
        Dim VarPtr As Integer
        Dim blnExitDO As Boolean
        LastParamPtr = -1
    
        On Error Resume Next
    
        Err.Clear()
    
        'Now that we have a log full path find out how large it is before opening it
        FileLength = FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
            
            Exit Function
        End If
    
        intTmp = FreeFile
    
        'Now that we have a log full path open it to retrieve some info
        FileOpen(intTmp, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
    
        VarPtr = 401
        blnExitDO = False
        sText = ExtractText2(intTmp, VarPtr, 2)
        If sText = "" Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
    
        Do
            Select Case Asc(VB.Right(sText, 1))
                Case 2
                    'Record Separator
                    blnExitDO = True
                Case &H1
                    'Record Number
                    VarPtr = VarPtr + 2
                Case &H4
                    'Record Time HH:MM:SS
                    VarPtr = VarPtr + reclParm
                Case &H8, &H10
                    'Ram OU Reading Store types
                    VarPtr = VarPtr + 14
                Case &H20
                    'DOU Data
                    VarPtr = VarPtr + curDOULen
                Case &H40
                    'Correlation/GPS Header
                    VarPtr = VarPtr + 18
                Case Else
                    'Junk
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
                
            If Not blnExitDO Then
                sText = ExtractText2(intTmp, VarPtr, 2)
                If sText = "" Then
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    
                    Exit Function
                End If
                ' Overwritten on each match, so the final value is the last parameter record
                ' reached.
                If Asc(VB.Right(sText, 1)) = &H4 Then LastParamPtr = VarPtr
            End If
                
            'Check to make sure we don't get caught in a loop should log become corrupted
            If Not blnExitDO And VarPtr > FileLength Then blnExitDO = True
        Loop Until blnExitDO
    
        FileClose(intTmp)
        Err.Clear()
    End Function
    ''' <summary>
    ''' Returns the offset of the first type 3 record after 501, or -1. The unit mode is read before
    ''' the length check, so a mode of 0 returns -1 even for a file too short to scan.
    ''' </summary>
    Public Function FirstN200ParamPtr(ByRef Filename As String) As Integer
        Dim sText As String
        Dim intTmp As Short
        Dim FileLength As Integer
        Dim VarPtr As Integer
        Dim blnExitDO As Boolean
        Dim intUnitMode As Short
        FirstN200ParamPtr = -1
    
        On Error Resume Next
    
        Err.Clear()
    
        intUnitMode = ExtractUnitMode(Filename, 4)
        If intUnitMode = 0 Then
            FirstN200ParamPtr = -1
            Exit Function
        End If
        'Now that we have a log full path find out how large it is before opening it
        FileLength = FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
            
            Exit Function
        End If
        ' Files shorter than 501 bytes have no records past the skipped block. The file is not
        ' open yet, so nothing is closed.
        If FileLength < 3 * 167 Then FirstN200ParamPtr = -1 : Exit Function
        intTmp = FreeFile
    
        'Now that we have a log full path open it to retrieve some info
        FileOpen(intTmp, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
    
        'Skip the first block which is for LOU data not DOU
        VarPtr = 501
        blnExitDO = False
        'Get the first DOU pointer
        sText = ExtractText2(intTmp, VarPtr, 1)
        If sText = "" Then
            Err.Clear()
            FileClose(intTmp)
            Err.Clear()
            
            Exit Function
        End If
    
        Do
            Select Case Asc(sText) And 15
                Case 15
                    'Record Separator
                    blnExitDO = True
                Case 0
                    'Record Number
                    VarPtr = VarPtr + 1
                Case 3
                    'Record Time HH:MM:SS
                    VarPtr = VarPtr + 49
                Case 1, 2
                    'Junk
                    VarPtr = VarPtr + 9
                Case 4
                    'OU DOU data 1 block
                    If intUnitMode = 1 Or intUnitMode = 2 Then
                        VarPtr = VarPtr + 137
                    Else
                        VarPtr = VarPtr + 17
                    End If
                Case Else
                    'Junk
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Beep()
                    Exit Function
            End Select
                
            If Not blnExitDO Then
                sText = ExtractText2(intTmp, VarPtr, 1)
                If sText = "" Then
                    Err.Clear()
                    FileClose(intTmp)
                    Err.Clear()
                    Exit Function
                End If
            
                ' The first type 3 header reached ends the walk. Type 3 records met earlier are
                ' impossible because this test runs on every header after the start.
                If (Asc(sText) And 15) = 3 Then
                    blnExitDO = True
                    FirstN200ParamPtr = VarPtr
                End If
            End If
            
            'Check to make sure we don't get caught in a loop should log become corrupted
            If Not blnExitDO And VarPtr > FileLength Then
                blnExitDO = True
            End If
        Loop Until blnExitDO
        FileClose(intTmp)
        Err.Clear()
    End Function
    ''' <summary>
    ''' Maps an interval of 1 to 4 onto a block length, where a larger interval gives a shorter
    ''' block. Any other interval gives -1.
    ''' </summary>
    Private Function GetDOUBlkLen(ByRef HOUIvl As Short) As Integer
        GetDOUBlkLen = -1
        On Error Resume Next
    
        Select Case HOUIvl
            Case 1
                GetDOUBlkLen = 237
            Case 2
                GetDOUBlkLen = 129
            Case 3
                GetDOUBlkLen = 75
            Case 4
                GetDOUBlkLen = 57
        End Select
    End Function
    ''' <summary>
    ''' Returns a format string whose number of decimals depends on UType. Modes 1 to 4 share one
    ''' table, so 1 and 2 give the same result as 3 and 4. Any other mode or an unlisted UType gives
    ''' "". For example, "0.000" shows 12.34567 as 12.346.
    ''' </summary>
    Public Function GetOUFormat(ByRef UType As Short, ByRef UMode As Short) As String
        GetOUFormat = ""
    
        If UMode = 1 Or UMode = 2 Then
            Select Case UType
                Case 1, 5, 8
                    GetOUFormat = "0.00000"
                Case 2, 6, 9
                    GetOUFormat = "0.0000"
                Case 3, 4, 7, 10, 11
                    GetOUFormat = "0.000"
            End Select
        End If
        If UMode = 3 Or UMode = 4 Then
            Select Case UType
                Case 1, 5, 8
                    GetOUFormat = "0.00000"
                Case 2, 6, 9
                    GetOUFormat = "0.0000"
                Case 3, 4, 7, 10, 11
                    GetOUFormat = "0.000"
            End Select
        End If
    End Function
    ''' <summary>
    ''' UType does not affect the result. Modes 1 and 3 give pounds, 2 and 4 give kilograms, and any
    ''' other mode gives the invalid marker.
    ''' </summary>
    Public Function GetOUUnits(ByRef UType As Short, ByRef UMode As Short) As String
        GetOUUnits = "* Invalid *"
       
        Select Case UMode
            Case 1, 3
                GetOUUnits = "Lbs."
            Case 2, 4
                GetOUUnits = "kg."
        End Select
    End Function
    ''' <summary>
    ''' This coding is 0 for pounds and 1 for kilograms, which differs from GetOUUnits. Passing a
    ''' mode meant for one function to the other gives the wrong unit or the invalid marker.
    ''' </summary>
    Public Function GetOUUnitsN400(ByRef UType As Short, ByRef UMode As Short) As String
        GetOUUnitsN400 = "* Invalid *"
    
        Select Case UMode
            Case 0
                GetOUUnitsN400 = "Lbs."
            Case 1
                GetOUUnitsN400 = "kg."
        End Select
    End Function
End Module
