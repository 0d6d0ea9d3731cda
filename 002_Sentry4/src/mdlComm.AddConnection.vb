' Reads and rewrites a binary communication configuration file through file-number I/O. In that
' file byte 3 flags whether a modem is set, byte 4 holds the modem port, bytes 1 to 6 form a
' header, byte 7 holds the connection count, and connection blocks follow. ExtractModemCommPort
' and ConnectionCount open the file shared and read single bytes at fixed positions.
' WriteCommCfgFileParams and AddConnection rebuild the whole file in a temporary file, then delete
' the original and copy the temporary file over it. Every routine runs under On Error Resume Next,
' checks Err.Number after each step, and returns its failure value (-1 or False) as soon as one
' fails.
Option Strict Off
Option Explicit On

Partial Module mdlComm


    ''' <summary>
    ''' Returns 0 when byte 3 is zero, returns the value of byte 4 when bytes 3 and 4 are both
    ''' non-zero, and returns -1 when the file is absent, any I/O step fails or byte 4 is zero. For
    ''' example, a file whose bytes 3 and 4 are 5 and 3 returns 3, and a zero at byte 3 returns 0
    ''' without byte 4 being read.
    ''' </summary>
    Public Function ExtractModemCommPort() As Short
        On Error Resume Next
        Err.Clear()

        Dim ModCommCfgFileName As String
        Dim CommCfgFileNum As Short
        Dim ModemCommPort As Byte
        Dim RetVal As Short ' Default is that an error has occurred
        Dim ErrNumber As Integer
        Dim ErrDescription As String

        ' Starting at -1 makes every early return before the final assignment report failure.
        RetVal = -1

        If CommCfgFilePresent() = False Then
            MsgBox("Communication configuration file missing!")
            Return RetVal
        End If

        ' Obtain the communication configuration filename
        ModCommCfgFileName = GetCommCfgFileName()

        'Open file for reading...get free file handle
        CommCfgFileNum = FreeFile()

        ' If FreeFile raised an error, its number and description are saved before Err.Clear so
        ' ShowErrorMessage reports them rather than a cleared error.
        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return RetVal
        End If

        FileOpen(CommCfgFileNum, ModCommCfgFileName, OpenMode.Binary, , OpenShare.Shared)

        ' The error is copied out before the cleanup FileClose, whose own error is discarded, so
        ' the cleanup cannot replace what gets reported.
        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            FileClose(CommCfgFileNum)
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return RetVal
        End If

        ' Determine if there are any modem data present.
        ' Get the first byte to see if it is 0 (null) or not
        FileGet(CommCfgFileNum, ModemCommPort, 3)

        If Err.Number Then
            ProcessError(CommCfgFileNum)
            Return RetVal
        End If

        ' Binary positions start at 1, so the byte tested here is the third byte of the file; zero
        ' means no modem and yields 0 rather than the -1 failure value.
        If ModemCommPort = 0 Then
            ' No Modem port assigned so exit...early
            RetVal = 0
            FileClose(CommCfgFileNum)
            ' RetVal is already 0, so a failed close is reported but the routine still returns 0.
            If Err.Number Then
                ErrNumber = Err.Number
                ErrDescription = Err.Description
                Err.Clear()
                FileClose(CommCfgFileNum)
                Err.Clear()
                ShowErrorMessage(ErrNumber, ErrDescription)
            End If
            Return RetVal
        End If

        ' Get the modem comm port setup parameter
        FileGet(CommCfgFileNum, ModemCommPort, 4)

        ' A failed read of byte 4 closes the file and returns -1.
        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            FileClose(CommCfgFileNum)
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return RetVal
        End If

        ' Check for no modem port setting
        If ModemCommPort = 0 Then
            ' A non-zero flag at byte 3 with a zero port at byte 4 is treated as an unreadable
            ' configuration and returns -1.
            FileClose(CommCfgFileNum)
            Err.Clear()
            MsgBox("Error reading Configuration file!")
            Return RetVal
        End If

        FileClose(CommCfgFileNum)

        ' The handle is closed before the port is returned, so the shared file is released on
        ' success too.
        If Err.Number Then
            ProcessError(CommCfgFileNum)
            Return RetVal
        End If

        ' The Byte widens to Short, so a successful result lies between 1 and 255.
        RetVal = ModemCommPort

        Return RetVal 'Done
    End Function


    ''' <summary>
    ''' Replaces the first 6 bytes of the configuration file with Data and keeps everything from
    ''' byte 7 onward. If Data is not exactly 6 characters, nothing is touched and False is
    ''' returned. True is returned only after the temporary file has replaced the original. For
    ''' example, with a 20-byte file the temporary file receives the 6 characters of Data plus bytes
    ''' 7 to 20, so it is again 20 bytes long.
    ''' </summary>
    Public Function WriteCommCfgFileParams(ByRef Data As String) As Boolean
        On Error Resume Next
        Err.Clear()

        Dim CommCfgFileNum As Short
        Dim CommCfgTempFileNum As Short
        Dim RecPos As Integer
        Dim CommCfgFileLength As Integer
        Dim TempString As Byte
        Dim TF As Boolean
        Dim ErrNumber As Integer
        Dim ErrDescription As String

        TF = False

        ' Validate the Data string
        If Len(Data) <> 6 Then
            MsgBox("Internal program fault - Changes not saved!")
            Return TF
        End If

        ' Any stale temporary file is removed first; the error Kill raises when there is none is
        ' cleared so it is not mistaken for a later failure.
        Kill((GetCommCfgTempFileName))
        Err.Clear()

        'Open temporary file for reading...get free file handle
        CommCfgTempFileNum = FreeFile()

        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return TF
        End If

        ' Output mode creates the temporary file, or empties it if it already exists, so it starts
        ' with no content.
        FileOpen(CommCfgTempFileNum, (GetCommCfgTempFileName), OpenMode.Output)

        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            FileClose(CommCfgTempFileNum)
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return TF
        End If

        ' Temp file is opened/created.

        ' Write modem name, phone number and login info to temporary file
        Print(CommCfgTempFileNum, Data)

        ' Print writes Data without a line terminator, so the new header occupies exactly the
        ' first 6 characters of the temporary file.
        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            FileClose(CommCfgTempFileNum)
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return TF
        End If

        ' Determine how many modem configs, combined with how many connection configs
        CommCfgFileLength = FileLen((GetCommCfgFileName))
        ' With 4 bytes or fewer the original is not reopened; with 5 or 6 bytes the copy loop
        ' below runs zero times. In both cases the result holds only Data.
        If CommCfgFileLength > 4 Then

            CommCfgFileNum = FreeFile()

            If Err.Number Then
                ErrNumber = Err.Number
                ErrDescription = Err.Description
                Err.Clear()
                FileClose(CommCfgTempFileNum)
                Err.Clear()
                ShowErrorMessage(ErrNumber, ErrDescription)
                Return TF
            End If

            FileOpen(CommCfgFileNum, (GetCommCfgFileName), OpenMode.Binary)

            If Err.Number Then
                ErrNumber = Err.Number
                ErrDescription = Err.Description
                Err.Clear()
                FileClose(CommCfgFileNum)
                Err.Clear()
                FileClose(CommCfgTempFileNum)
                Err.Clear()
                ShowErrorMessage(ErrNumber, ErrDescription)
                Return TF
            End If

            ' Copy remainder of config file to temp file
            CommCfgFileLength = FileLen((GetCommCfgFileName))
            ' Copying starts at position 7 to skip the old 6-byte header. Each byte is read at an
            ' explicit position and written back as a single character.
            For RecPos = 7 To CommCfgFileLength
                FileGet(CommCfgFileNum, TempString, RecPos)
                If Err.Number Then
                    ErrNumber = Err.Number
                    ErrDescription = Err.Description
                    Err.Clear()
                    FileClose(CommCfgFileNum)
                    Err.Clear()
                    FileClose(CommCfgTempFileNum)
                    Err.Clear()
                    ShowErrorMessage(ErrNumber, ErrDescription)
                    Return TF
                End If
                Print(CommCfgTempFileNum, Chr(TempString))
                If Err.Number Then
                    ErrNumber = Err.Number
                    ErrDescription = Err.Description
                    Err.Clear()
                    FileClose(CommCfgFileNum)
                    Err.Clear()
                    FileClose(CommCfgTempFileNum)
                    Err.Clear()
                    ShowErrorMessage(ErrNumber, ErrDescription)
                    Return TF
                End If
            Next RecPos

            ' The original must be closed here so the Kill further down can delete it.
            FileClose(CommCfgFileNum)

            If Err.Number Then
                ErrNumber = Err.Number
                ErrDescription = Err.Description
                Err.Clear()
                FileClose(CommCfgFileNum)
                Err.Clear()
                FileClose(CommCfgTempFileNum)
                Err.Clear()
                ShowErrorMessage(ErrNumber, ErrDescription)
                Return TF
            End If

        End If

        ' Done copying remainder of config file to temp file

        FileClose(CommCfgTempFileNum)

        ' The temporary file is closed before the swap so FileCopy reads its complete contents.
        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            FileClose(CommCfgTempFileNum)
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return TF
        End If

        ' The original is deleted before the copy, so between these two steps the data exists only
        ' in the temporary file.
        Kill(GetCommCfgFileName())
        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return TF
        End If

        FileCopy((GetCommCfgTempFileName), (GetCommCfgFileName))
        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return TF
        End If

        ' Once the copy succeeded, a failure here returns False even though the configuration file
        ' has already been replaced.
        Kill((GetCommCfgTempFileName))
        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return TF
        End If

        TF = True

        Return TF 'Done

    End Function



    ''' <summary>
    ''' Returns the connection count stored at byte 7 as a value from 0 to 255, or -1 when the file
    ''' is missing or any I/O step fails. AddConnection relies on the -1 to abort before opening any
    ''' files.
    ''' </summary>
    Public Function ConnectionCount() As Short
        On Error Resume Next
        Err.Clear()

        Dim CommCfgFileName As String
        Dim CommCfgFileNum As Short
        Dim Count As Byte
        Dim RetVal As Short ' Default is that an error has occurred
        Dim ErrNumber As Integer
        Dim ErrDescription As String

        RetVal = -1

        If CommCfgFilePresent() = False Then
            MsgBox("Communication configuration file missing!")
            Return RetVal
        End If

        ' Obtain the communication configuration filename
        CommCfgFileName = GetCommCfgFileName()

        'Open file for reading...get free file handle
        CommCfgFileNum = FreeFile()

        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return RetVal
        End If

        FileOpen(CommCfgFileNum, CommCfgFileName, OpenMode.Binary, , OpenShare.Shared)

        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            FileClose(CommCfgFileNum)
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return RetVal
        End If

        ' Get the number of connections
        FileGet(CommCfgFileNum, Count, 7)

        ' A file shorter than 7 bytes is not handled separately; only a raised error leads to the
        ' -1 return.
        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            FileClose(CommCfgFileNum)
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return RetVal
        End If

        FileClose(CommCfgFileNum)

        If Err.Number Then
            ProcessError(CommCfgFileNum)
            Return RetVal
        End If

        ' Count is a Byte, so a successful result is never negative and cannot be confused with
        ' the -1 failure value.
        RetVal = Count

        Return RetVal 'Done

    End Function

    ''' <summary>
    ''' Writes ConnectionStringData into the slot after the existing connection blocks, increments
    ''' byte 7, and writes a zero for every original byte after the new data. It is refused when the
    ''' count would exceed 50. Trace with count 2, block size B and a data length of L: the
    ''' temporary file gets bytes 1 to 6, then the count 3, then the next 2×B original bytes, then
    ''' the L characters of data, then zeros for each remaining original byte.
    ''' </summary>
    Public Function AddConnection(ByRef ConnectionStringData As String) As Boolean
        On Error Resume Next
        Err.Clear()


        Dim CommCfgFileNum As Short
        Dim CommCfgTempFileNum As Short
        Dim TempByte As Byte
        Dim ByteCount As Integer
        Dim RetVal As Boolean ' Default is that an error has occurred
        Dim ConnectionCount As Short
        Dim ConnectionStringLength As Short
        Dim OriginalCRC As Short
        Dim TempCount As Short
        Dim CommCfgConnectionBlockSize As Short
        Dim ErrNumber As Integer
        Dim ErrDescription As String

        RetVal = False
        TempByte = 0
        ' A stale temporary file is removed and the error from a missing one is cleared.
        Kill((GetCommCfgTempFileName))
        Err.Clear()
        ' The local ConnectionCount shadows the function of the same name, so the module qualifier
        ' is needed to call the function. A negative result means that call already reported the
        ' problem.
        ConnectionCount = mdlComm.ConnectionCount()

        If ConnectionCount < 0 Then
            Return RetVal
        End If

        CommCfgFileNum = FreeFile()
        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return RetVal
        End If

        ' The reads below pass no position, so each FileGet continues where the previous one
        ' stopped. The order of reads therefore must match the layout being copied.
        FileOpen(CommCfgFileNum, (GetCommCfgFileName), OpenMode.Binary)

        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            FileClose(CommCfgFileNum)
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return RetVal
        End If

        CommCfgTempFileNum = FreeFile()

        If Err.Number Then
            ErrNumber = Err.Number
            ErrDescription = Err.Description
            Err.Clear()
            ShowErrorMessage(ErrNumber, ErrDescription)
            Return RetVal
        End If

        FileOpen(CommCfgTempFileNum, (GetCommCfgTempFileName), OpenMode.Output)

        If Err.Number Then
            closeFiles(CommCfgFileNum, CommCfgTempFileNum)
            Return RetVal
        End If

        ' Copy the first 6 bytes -- serial and modem parameters -- to the temp file
        ByteCount = 1
        ' The 6 header bytes are copied unchanged, one character per byte.
        While ByteCount <= 6
            FileGet(CommCfgFileNum, TempByte)

            If Err.Number Then
                closeFiles(CommCfgFileNum, CommCfgTempFileNum)
                Return RetVal
            End If

            Print(CommCfgTempFileNum, Chr(TempByte))
            If Err.Number Then
                closeFiles(CommCfgFileNum, CommCfgTempFileNum)
                Return RetVal
            End If
            ByteCount = ByteCount + 1
        End While

        '7th byte in file is number of connections:  Increment it by 1.
        ' Then convert back to a byte.  Finally write this count to the temp file.
        FileGet(CommCfgFileNum, TempByte)

        If Err.Number Then
            closeFiles(CommCfgFileNum, CommCfgTempFileNum)
            Return RetVal
        End If

        ' The following makes the temp byte an integer again (short integer for this purpose)
        OriginalCRC = TempByte

        ' TempByte + 1 is computed as an Integer, so a count of 255 does not wrap. A stored count
        ' of 50 or more is rejected, while 49 becomes 50.
        If (TempByte + 1) > 50 Then
            Err.Clear()
            ' Both files are closed before the message, so the original stays as it was. The
            ' partly written temporary file is removed by the Kill at the start of the next
            ' rebuild.
            FileClose(CommCfgFileNum)
            Err.Clear()
            FileClose(CommCfgTempFileNum)
            Err.Clear()

            MsgBox("Communications Configuration file already has " & bralalixFormat(CShort(50), "") & " entries!")
            Return (RetVal)
        Else

            ' The incremented count is written as a single character in place of the old byte 7.
            Print(CommCfgTempFileNum, Chr(TempByte + 1))
            If Err.Number Then
                closeFiles(CommCfgFileNum, CommCfgTempFileNum)
                Return RetVal
            End If

            ' Copy all bytes after the 7th one and including the connection information from the original file
            ' to the temp file
            '
            ' The 7th byte has already been read...copy the rest of the file to the temp file
            ByteCount = 1
            CommCfgConnectionBlockSize = ConnectionBlockSize()
            ' The outer loop runs once per existing connection, using the old count saved in
            ' OriginalCRC. Each pass copies ConnectionBlockSize bytes, so a count of 3 with a
            ' block size of 40 copies 120 bytes.
            Do While ByteCount < OriginalCRC + 1
                For TempCount = 1 To CommCfgConnectionBlockSize
                    FileGet(CommCfgFileNum, TempByte)
                    If Err.Number Then
                        closeFiles(CommCfgFileNum, CommCfgTempFileNum)
                        Return RetVal
                    End If
                    'Write a connection string to the temp file
                    Print(CommCfgTempFileNum, Chr(TempByte))
                    If Err.Number Then
                        closeFiles(CommCfgFileNum, CommCfgTempFileNum)
                        Return RetVal
                    End If
                Next TempCount

                ByteCount = ByteCount + 1

            Loop

            ConnectionStringLength = Len(ConnectionStringData)
            ' For each character of the new string one original byte is read and discarded. This
            ' keeps the read position in step with the write position, so the data replaces those
            ' bytes.
            For TempCount = 1 To ConnectionStringLength
                FileGet(CommCfgFileNum, TempByte)
                If Err.Number Then
                    closeFiles(CommCfgFileNum, CommCfgTempFileNum)
                    Return RetVal
                End If
                'Write a connection string to the temp file
                Print(CommCfgTempFileNum, Mid$(ConnectionStringData, TempCount, 1))

                If Err.Number Then
                    closeFiles(CommCfgFileNum, CommCfgTempFileNum)
                    Return RetVal
                End If
            Next TempCount


            'Add a blank (zero) string to the end of list if not at absolute end of file
            ByteCount = ByteCount + 1
            ' Every byte left in the original after the new data is written out as a zero. The
            ' inner EOF test guards the first pass, because Do ... Loop Until checks only after
            ' the body.
            Do
                If Not EOF(CommCfgFileNum) Then
                    FileGet(CommCfgFileNum, TempByte)

                    If Err.Number Then
                        closeFiles(CommCfgFileNum, CommCfgTempFileNum)
                        Return RetVal
                    End If
                    ' Write a zero byte to the temp file
                    Print(CommCfgTempFileNum, Chr(0))

                    If Err.Number Then
                        closeFiles(CommCfgFileNum, CommCfgTempFileNum)
                        Return RetVal
                    End If
                End If
                ' Goes until we reach absolute end of file
            Loop Until EOF(CommCfgFileNum)

            ' Both files must be closed before the original can be deleted and replaced.
            FileClose(CommCfgFileNum)

            If Err.Number Then
                closeFiles(CommCfgFileNum, CommCfgTempFileNum)
                Return RetVal
            End If

            FileClose(CommCfgTempFileNum)

            If Err.Number Then
                ErrNumber = Err.Number
                ErrDescription = Err.Description
                Err.Clear()
                FileClose(CommCfgTempFileNum)
                Err.Clear()
                ShowErrorMessage(ErrNumber, ErrDescription)
                Return RetVal
            End If

            ' delete the original communication config file

            Kill(GetCommCfgFileName())

            ' The original is gone from this point, so a failure in the FileCopy below leaves the
            ' data only in the temporary file.
            If Err.Number Then
                ErrNumber = Err.Number
                ErrDescription = Err.Description
                Err.Clear()
                ShowErrorMessage(ErrNumber, ErrDescription)
                Return RetVal
            End If

            FileCopy((GetCommCfgTempFileName), (GetCommCfgFileName))

            If Err.Number Then
                ErrNumber = Err.Number
                ErrDescription = Err.Description
                Err.Clear()
                ShowErrorMessage(ErrNumber, ErrDescription)
                Return RetVal
            End If

            ' A failure to delete the temporary file is ignored; the Kill at the start of the next
            ' rebuild removes it.
            Kill((GetCommCfgTempFileName))

            Err.Clear()

            ' True is set only after the copied file has replaced the original.
            RetVal = True
        End If
        Return RetVal
    End Function

End Module
