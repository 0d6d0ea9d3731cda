' Reads the modem initialization string from its file, and provides the open, copy and close steps
' for rewriting the communications configuration file through a temporary file. The rewrite starts
' with openFiles, which opens the configuration file for binary reading and a new temporary file
' for output. CopyOverRemainingFile then copies whatever is still unread in the first file to the
' second, closes both, and puts the temporary file in place of the configuration file. Errors are
' found by testing Err after each step. Each failure path saves the error before clearing Err,
' closes the files involved and reports through ShowErrorMessage.
Option Strict Off
Option Explicit On

Imports FTD2XX_NET
Partial Module mdlComm
	
    ''' <summary>
    ''' Returns the initialization text followed by a carriage return, or an empty string when the
    ''' file is empty, cannot be created, or cannot be opened or read.
    ''' </summary>
    Private Function GetInitializationString() As String
        On Error Resume Next
        Err.Clear()
        GetInitializationString = "" 'Initialize result to null string in case of error
        Dim StrResult As String = "" 'Result of string
        Dim cFileName As String 'Initialization file name
        Dim cFileNum As Short 'Initialization file number
        Dim byteVal As Byte 'Contents of initialization file
        Dim FoundSOTmarker As Boolean 'Detected start of text

        Const CR As Short = 13 'Carriage return
        Const LF As Short = 10 'Line feed

        Dim nState As Short 'State of machine

        'get file name of initialization file
        cFileName = GetModemInitFilename()

        'Check it's size is zero - no file length return ""
        If (FileLen(cFileName) = 0) Then
            If (Err.Number = 0) Then Exit Function
        End If

        ' A FileLen failure, such as a missing file, leads to an attempt to create a default file
        ' before reading goes on.
        If (Err.Number) Then
            If Not CreateDefaultModemInitFile() Then Exit Function 'couldnt create a default file
        End If

        'Open file
        cFileNum = FreeFile()
        FileOpen(cFileNum, cFileName, OpenMode.Binary)

        'Test
        If (Err.Number) Then
            Err.Clear()
            FileClose(cFileNum)
            Err.Clear()
            Exit Function
        End If

        FoundSOTmarker = False
        ' While nState is 0, every byte up to the first carriage return or line feed is skipped.
        ' Once a line break is seen, nState stays 1, so every later non-break byte is kept and the
        ' remaining lines are joined with no separators. Example: bytes X, CR, LF, A, T, CR give
        ' "AT" and then a final CR.
        nState = 0
        StrResult = ""

        Do While Not FoundSOTmarker
            FileGet(cFileNum, byteVal) 'rather than use sm$=Input(I,1)
            If Err.Number Then 'Error
                'Clear error
                Err.Clear()

                'Close file
                FileClose(cFileNum)
                Err.Clear()
                Exit Function
            End If
            ' EOF turns true only after the last byte has been read, so that byte is still handled
            ' before the loop ends.
            If EOF(cFileNum) Then FoundSOTmarker = True 'Found end of file
            If ((byteVal = LF Or byteVal = CR) And (nState = 0 Or nState = 1)) Then nState = 1
            If ((byteVal <> LF) And (byteVal <> CR) And (nState = 1)) Then
                StrResult = StrResult & Chr(byteVal)
            End If
        Loop

        'Close file
        FileClose(cFileNum)
        Err.Clear()

        ' The carriage return is added even when no characters were collected.
        GetInitializationString = StrResult & Chr(CR)
    End Function
	
    ''' <summary>
    ''' Returns False for an empty string, or when any character is missing from dialValidCharacters
    ''' under a case-insensitive comparison. The loop keeps going after a bad character, so the
    ''' result only says whether all characters matched.
    ''' </summary>
    Public Function IsValidPhoneNumber(ByRef PhoneNumText As String) As Boolean
        'The phone number can only contain the following characters:
        '
        '   0123456789ABCDJKLPRSTW*#=,!@; & - - ( )
        '
        'Within the limit of 16 Characters.
        '
        Dim i As Short

        IsValidPhoneNumber = False
        If (Len(PhoneNumText) <= 0) Then Exit Function 'must have some characters

        IsValidPhoneNumber = True
        For i = 1 To CShort(Len(PhoneNumText))
            If Not (InStr(1, dialValidCharacters, Mid(PhoneNumText, i, 1), CompareMethod.Text) > 0) Then IsValidPhoneNumber = False
        Next i
    End Function

    ''' <summary>
    ''' The number and description are saved before Err is cleared, because closing the file could
    ''' replace them. The error is shown only after the close.
    ''' </summary>
    Private Sub ProcessError(ByVal FileNum As Short)
        Dim er#, em$
        er# = Err.Number
        em$ = Err.Description
        Err.Clear()
        FileClose(FileNum)
        Err.Clear()
        ShowErrorMessage(CInt(er#), em$)
    End Sub


    ''' <summary>
    ''' Works like ProcessError for two files. Err is cleared after each close, so a close failure
    ''' is not reported in place of the saved error.
    ''' </summary>
    Private Sub closeFiles(ByVal FileNum1 As Short, ByVal FileNum2 As Short)
        Dim er#, em$
        er# = Err.Number
        em$ = Err.Description
        Err.Clear()
        FileClose(FileNum1)
        Err.Clear()
        FileClose(FileNum2)
        Err.Clear()
        ShowErrorMessage(CInt(er#), em$)
    End Sub

    ''' <summary>
    ''' Returns the number of the configuration file opened for binary access, or -1 after the
    ''' failure has been reported.
    ''' </summary>
    Private Function OpenFile() As Short
        Dim FileNum As Short

        OpenFile = -1

        FileNum = FreeFile()
        If (Err.Number <> 0) Then
            Dim er#, em$
            er# = Err.Number
            em$ = Err.Description
            Err.Clear()
            ShowErrorMessage(CInt(er#), em$)
            Exit Function
        End If

        FileOpen(FileNum, GetCommCfgFileName, OpenMode.Binary)
        If (Err.Number <> 0) Then
            ProcessError(FileNum)
            Exit Function
        End If

        OpenFile = FileNum
    End Function

    ''' <summary>
    ''' Copies one byte at a time from the current read position of FileNum1 to its end, so the
    ''' caller must already have handled the earlier part. Returns True only once the configuration
    ''' file has been replaced and the temporary file deleted.
    ''' </summary>
    Private Function CopyOverRemainingFile(ByVal FileNum1 As Short, ByVal FileNum2 As Short) As Boolean
        Dim er#, em$
        Dim byteVal As Byte
        Do While Not EOF(FileNum1)
            FileGet(FileNum1, byteVal)
            If (Err.Number <> 0) Then 'Error!
                CopyOverRemainingFile = False
                closeFiles(FileNum1, FileNum2)
                Exit Function
            End If

            Print(FileNum2, Chr(byteVal))
            If (Err.Number <> 0) Then 'Error
                CopyOverRemainingFile = False
                closeFiles(FileNum1, FileNum2)
                Exit Function
            End If
        Loop

        ' Both files must be closed before the configuration file can be deleted and replaced by
        ' the copy.
        FileClose(FileNum1)
        If (Err.Number <> 0) Then 'Error
            CopyOverRemainingFile = False
            closeFiles(FileNum1, FileNum2)
            Exit Function
        End If

        FileClose(FileNum2)
        If (Err.Number <> 0) Then
            er# = Err.Number
            em$ = Err.Description
            Err.Clear()
            FileClose(FileNum2)
            Err.Clear()
            ShowErrorMessage(CInt(er#), em$)
            CopyOverRemainingFile = False
            Exit Function
        End If

        ' The old configuration file is deleted before the copy. If FileCopy then fails, the
        ' temporary file stays in place, because its deletion is skipped.
        Kill(GetCommCfgFileName)
        If (Err.Number <> 0) Then
            er# = Err.Number
            em$ = Err.Description
            Err.Clear()
            ShowErrorMessage(CInt(er#), em$)
            CopyOverRemainingFile = False
            Exit Function
        End If

        FileCopy(GetCommCfgTempFileName, GetCommCfgFileName)

        If (Err.Number <> 0) Then
            er# = Err.Number
            em$ = Err.Description
            Err.Clear()
            ShowErrorMessage(CInt(er#), em$)
            CopyOverRemainingFile = False
            Exit Function
        End If

        ' A failed delete is ignored here, and openFiles deletes any leftover temporary file on
        ' the next run.
        Kill(GetCommCfgTempFileName)
        Err.Clear()

        CopyOverRemainingFile = True
    End Function

    ''' <summary>
    ''' Sets FileNum1 to the configuration file, opened for binary reading, and FileNum2 to a new
    ''' temporary file, opened for output. Returns False after reporting if either step fails.
    ''' </summary>
    Private Function openFiles(ByRef FileNum1 As Short, ByRef FileNum2 As Short) As Boolean
        On Error Resume Next
        Dim EM As String
        Dim er#

        ' Any earlier temporary file is deleted first, and the error raised when none exists is
        ' discarded.
        Kill(GetCommCfgTempFileName)
        Err.Clear()

        FileNum1 = FreeFile()
        If (Err.Number) Then
            er# = Err.Number
            EM = Err.Description
            Err.Clear()
            ShowErrorMessage(CInt(er#), EM)
            openFiles = False
            Exit Function
        End If

        FileOpen(FileNum1, GetCommCfgFileName, OpenMode.Binary)
        If (Err.Number <> 0) Then
            er# = Err.Number
            EM = Err.Description
            Err.Clear()
            FileClose(FileNum1)
            Err.Clear()
            ShowErrorMessage(CInt(er#), EM)
            openFiles = False
            Exit Function
        End If

        ' FreeFile is called only after FileNum1 is open, so it returns a different number.
        FileNum2 = FreeFile()
        If (Err.Number <> 0) Then
            er# = Err.Number
            EM = Err.Description
            Err.Clear()
            ShowErrorMessage(CInt(er#), EM)
            openFiles = False
            Exit Function
        End If

        FileOpen(FileNum2, GetCommCfgTempFileName, OpenMode.Output)
        If (Err.Number <> 0) Then
            closeFiles(FileNum1, FileNum2)
            openFiles = False
            Exit Function
        End If

        openFiles = True
    End Function


End Module
