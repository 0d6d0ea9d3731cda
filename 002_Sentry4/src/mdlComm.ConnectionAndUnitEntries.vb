' Edits and reads a binary communications configuration file laid out as a 7-byte header and then
' fixed-size connection blocks, each holding a name, a second NameLen-byte field, a unit count
' byte and a run of UnitBlockSize unit records. The readers seek straight to a byte computed from
' the connection and unit indexes, read a few bytes and close the file. The writers
' (DeleteConnection, ChangeConnection, ChangePollingData) copy the file byte by byte into a temp
' file, alter bytes on the way, then replace the original with the temp file. Every routine runs
' under On Error Resume Next and checks Err.Number after each file call, so a failure leaves a
' default return value. Indexes are 1-based and are not range-checked here.
Partial Module mdlComm

#Region "FILE ROUTINES"

    '
    ' PROCEDURE:    	DeleteConnection()
    '
    ' DESCRIPTION:  	Deletes the connection at index ConnectionIndex, in index numerical
    '               	order. All other connections beyond that index fill the void.

    Public Function DeleteConnection(ByRef ConnectionIndex As Short) As Boolean

        ' Errors do not throw; each step below must test Err.Number itself and bail out.
        On Error Resume Next

        Err.Clear()
        DeleteConnection = False

        ' Removes a temp file left over from an earlier run; the Err.Clear ignores the error
        ' raised when none exists.
        Kill(GetCommCfgTempFileName)
        Err.Clear()

        Dim iIndexFile As Short = FreeFile()
        Dim iTempIndexFile As Short
        Dim lErrNum As Integer
        Dim sErrDesc As String
        Dim u As Byte
        Dim vConnectionIndex As Short
        Dim ii As Integer

        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If


        ' Binary mode lets FileGet read one byte at a time from position 1 onward, so the loops
        ' below walk the file in order.
        FileOpen(iIndexFile, GetCommCfgFileName, OpenMode.Binary)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            FileClose(iIndexFile)
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If

        iTempIndexFile = FreeFile()
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If


        ' Output mode and Print with Chr(u) write one character per source byte and add no line
        ' break, so the temp file mirrors the original's layout.
        FileOpen(iTempIndexFile, GetCommCfgTempFileName, OpenMode.Output)
        If Err.Number <> 0 Then
            closeFiles(iIndexFile, iTempIndexFile)
            Exit Function
        End If

        ' Initialize temp index file
        For ii = 1 To 6     ' Copy everything up to but not including the index table
            ' The first six header bytes are copied unchanged.
            FileGet(iIndexFile, u)
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
            Print(iTempIndexFile, Chr(u))
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
        Next ii
        ii = 7  ' Anticipation of the MAX_CONN index
        ' The seventh header byte is a count that drops by one for the deleted connection.
        FileGet(iIndexFile, u)  ' Obtain the MAX_CONN value
        If Err.Number <> 0 Then
            closeFiles(iIndexFile, iTempIndexFile)
            Exit Function
        Else
            ' A count already at 0 stays 0 rather than dropping below zero.
            If u > 0 Then
                u = CByte(u - 1)
            Else
                u = 0
            End If
            Print(iTempIndexFile, Chr(u))
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
        End If
        vConnectionIndex = 1
        ' Blocks before the deleted one are copied unchanged, leaving vConnectionIndex equal to
        ' ConnectionIndex.
        Do While vConnectionIndex < ConnectionIndex
            For ii = 1 To ConnectionBlockSize
                FileGet(iIndexFile, u)
                If Err.Number <> 0 Then
                    closeFiles(iIndexFile, iTempIndexFile)
                    Exit Function
                End If
                Print(iTempIndexFile, Chr(u))
                If Err.Number <> 0 Then
                    closeFiles(iIndexFile, iTempIndexFile)
                    Exit Function
                End If
            Next ii
            vConnectionIndex = CShort(vConnectionIndex + 1S)
        Loop

        ' Skip over the garbage
        For ii = 1 To ConnectionBlockSize
            ' The deleted block is read to move past it, but nothing is written.
            FileGet(iIndexFile, u)
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
        Next ii

        ' This copies blocks ConnectionIndex+1 through 50. For ConnectionIndex 3: blocks 1 and 2
        ' copied, block 3 skipped, 47 blocks (4 to 50) copied, plus one zero block below, giving
        ' 50 blocks again.
        Do While vConnectionIndex < 50
            For ii = 1 To ConnectionBlockSize
                FileGet(iIndexFile, u)
                If Err.Number <> 0 Then
                    closeFiles(iIndexFile, iTempIndexFile)
                    Exit Function
                End If
                Print(iTempIndexFile, Chr(u))
                If Err.Number <> 0 Then
                    closeFiles(iIndexFile, iTempIndexFile)
                    Exit Function
                End If
            Next ii
            vConnectionIndex = CShort(vConnectionIndex + 1S)
        Loop

        'Add delection
        For ii = 1 To ConnectionBlockSize
            ' A zero-filled block goes at the end so the file keeps 50 connection slots and later
            ' blocks shift down one slot.
            Print(iTempIndexFile, Chr(0))
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
        Next ii

        ' Both files must be closed before the original is deleted and the temp file copied over
        ' it.
        FileClose(iIndexFile)
        If Err.Number <> 0 Then
            closeFiles(iIndexFile, iTempIndexFile)
            Exit Function
        End If
        FileClose(iTempIndexFile)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            ' A second close attempt releases the handle before the error is shown.
            FileClose(iTempIndexFile)
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If

        ' From here until FileCopy succeeds, the configuration exists only in the temp file.
        Kill(GetCommCfgFileName)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If
        FileCopy(GetCommCfgTempFileName(), GetCommCfgFileName)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If
        ' The temp copy is no longer needed; a failure to delete it is ignored and does not change
        ' the True result.
        Kill(GetCommCfgTempFileName)
        Err.Clear()

        DeleteConnection = True

    End Function

    '
    ' PROCEDURE:    	ChangeConnection()
    '
    ' DESCRIPTION:  	Changes the connection at index CIndex.

    Public Function ChangeConnection(ByRef CIndex As Short, ByRef DataString As String) As Boolean

        On Error Resume Next

        Err.Clear()
        ChangeConnection = False

        Dim iIndexFile As Short
        Dim iTempIndexFile As Short
        Dim lErrNum As Integer
        Dim sErrDesc As String
        Dim u As Byte
        Dim vConnectionIndex As Short
        Dim ii As Integer

        ' openFiles supplies both handles; the loops below depend on the index file being read
        ' from its first byte.
        If Not openFiles(iIndexFile, iTempIndexFile) Then
            Exit Function
        End If

        ' All seven header bytes, count included, are copied unchanged because the number of
        ' connections does not change.
        For ii = 1 To 7
            FileGet(iIndexFile, u)
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
            Print(iTempIndexFile, Chr(u))
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
        Next ii

        vConnectionIndex = 1
        Do While vConnectionIndex < CIndex
            For ii = 1 To ConnectionBlockSize
                FileGet(iIndexFile, u)
                If Err.Number <> 0 Then
                    closeFiles(iIndexFile, iTempIndexFile)
                    Exit Function
                End If
                Print(iTempIndexFile, Chr(u))
                If Err.Number <> 0 Then
                    closeFiles(iIndexFile, iTempIndexFile)
                    Exit Function
                End If
            Next ii
            vConnectionIndex = CShort(vConnectionIndex + 1S)
        Loop

        ' Change this block with the new info

        For ii = 1 To ConnectionBlockSize
            ' The old block byte is read only to advance the read position; its character from
            ' DataString is written instead.
            FileGet(iIndexFile, u)
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
            ' DataString supplies one character per byte, so it must hold ConnectionBlockSize
            ' characters for later blocks to stay at their offsets.
            Print(iTempIndexFile, Mid(DataString, ii, 1))
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
        Next ii

        ' Moves past the replaced block so the next loop starts at CIndex+1.
        vConnectionIndex = CShort(vConnectionIndex + 1S)

        ' Blocks CIndex+1 through 50 are copied, so the file keeps all 50 blocks.
        Do While vConnectionIndex <= 50
            For ii = 1 To ConnectionBlockSize
                FileGet(iIndexFile, u)
                If Err.Number <> 0 Then
                    closeFiles(iIndexFile, iTempIndexFile)
                    Exit Function
                End If
                Print(iTempIndexFile, Chr(u))
                If Err.Number <> 0 Then
                    closeFiles(iIndexFile, iTempIndexFile)
                    Exit Function
                End If
            Next ii
            vConnectionIndex = CShort(vConnectionIndex + 1S)
        Loop

        FileClose(iIndexFile)
        If Err.Number <> 0 Then
            closeFiles(iIndexFile, iTempIndexFile)
            Exit Function
        End If
        FileClose(iTempIndexFile)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            FileClose(iTempIndexFile)
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If

        ' The same delete, copy and clean-up order as in DeleteConnection.
        Kill(GetCommCfgFileName)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If
        FileCopy(GetCommCfgTempFileName(), GetCommCfgFileName)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If
        Kill(GetCommCfgTempFileName)
        Err.Clear()

        ChangeConnection = True

    End Function

    ''' <summary>
    ''' Returns the connection's name as NameLen raw characters with any padding kept, or "" if the
    ''' file cannot be opened or read.
    ''' </summary>
    Public Function GetConnectionName(ByRef EntryNum As Short) As String

        On Error Resume Next

        Err.Clear()
        GetConnectionName = ""

        Dim ich As Integer
        Dim iei As Integer
        Dim iFileNum As Short = OpenFile()
        Dim sTempString As String
        Dim u As Byte
        Dim lErrNum As Integer
        Dim sErrDesc As String

        If iFileNum = -1 Then
            Exit Function
        End If
        'Connection name
        ich = 8 + (EntryNum - 1) * ConnectionBlockSize
        ' Connection blocks start at position 8, right after the 7 header bytes, so block CIndex
        ' starts at 8 + (CIndex - 1) * ConnectionBlockSize and the name fills its first NameLen
        ' bytes.
        sTempString = vbNullString
        For iei = 1 To NameLen
            FileGet(iFileNum, u, ich + iei - 1)
            If Err.Number <> 0 Then
                lErrNum = Err.Number
                sErrDesc = Err.Description
                Err.Clear()
                FileClose(iFileNum)
                Err.Clear()
                ShowErrorMessage(lErrNum, sErrDesc)
                Exit Function
            Else
                sTempString = sTempString & Chr(u)
            End If
        Next iei
        FileClose(iFileNum)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If
        GetConnectionName = sTempString

    End Function

    ''' <summary>
    ''' Returns the unit count byte of a connection (0 to 255), or -1 on any failure.
    ''' </summary>
    Public Function GetUnitCount(ByRef CIndex As Short) As Short

        On Error Resume Next

        Err.Clear()
        GetUnitCount = -1

        Dim ich As Integer
        Dim iFileNum As Short = OpenFile()
        Dim u As Byte

        If iFileNum = -1 Then
            Exit Function
        End If

        ich = 8 + (CIndex - 1) * ConnectionBlockSize
        ' The count follows two NameLen-byte fields, at position blockStart + 2 * NameLen + 1.
        ich = ich + NameLen + NameLen + 1
        FileGet(iFileNum, u, ich)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If
        FileClose(iFileNum)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If

        GetUnitCount = u

    End Function

    ''' <summary>
    ''' Returns a unit's name as NameLen raw characters, or "" on failure.
    ''' </summary>
    Public Function GetUnitName(ByRef CIndex As Short, ByRef UIndex As Short) As String

        On Error Resume Next

        Err.Clear()
        GetUnitName = ""

        Dim ich As Integer
        Dim iei As Integer
        Dim iFileNum As Short = OpenFile()
        Dim sTempString As String
        Dim u As Byte
        Dim lErrNum As Integer
        Dim sErrDesc As String

        If iFileNum = -1 Then
            Exit Function
        End If
        'Name
        ich = 8 + (CIndex - 1) * ConnectionBlockSize
        ' Unit records start right after the count byte, at blockStart + 2 * NameLen + 2. For
        ' UIndex 3 the record starts 2 * UnitBlockSize bytes later.
        ich = ich + NameLen + NameLen + 2 ' Skip frame table and name
        ich = ich + (UIndex - 1) * UnitBlockSize
        sTempString = vbNullString
        For iei = 1 To NameLen
            FileGet(iFileNum, u, ich + iei - 1)
            If Err.Number <> 0 Then
                lErrNum = Err.Number
                sErrDesc = Err.Description
                Err.Clear()
                FileClose(iFileNum)
                Err.Clear()
                ShowErrorMessage(lErrNum, sErrDesc)
                Exit Function
            Else
                sTempString = sTempString & Chr(u)
            End If
        Next iei
        FileClose(iFileNum)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If

        GetUnitName = sTempString

    End Function

    ''' <summary>
    ''' Returns a unit's ID byte, or -1 on failure.
    ''' </summary>
    Public Function GetUnitID(ByRef CIndex As Short, ByRef UIndex As Short) As Short

        On Error Resume Next

        Err.Clear()
        GetUnitID = -1

        Dim ich As Integer
        Dim iFileNum As Short = OpenFile()
        Dim u As Byte

        If iFileNum = -1 Then
            Exit Function
        End If

        ich = 8 + (CIndex - 1) * ConnectionBlockSize
        ich = ich + NameLen + NameLen + 2 ' Skip frame table and name
        ich = ich + (UIndex - 1) * UnitBlockSize
        ' The ID is the byte right after the unit's NameLen-byte name.
        ich = ich + NameLen  ' Get ID

        FileGet(iFileNum, u, ich)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If
        FileClose(iFileNum)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If

        GetUnitID = u

    End Function

    ''' <summary>
    ''' Overwrites the ibufErrRxParity bytes that follow a unit's ID, keeping its name and ID.
    ''' Returns True only when the temp-file rewrite finishes.
    ''' </summary>
    Public Function ChangePollingData(ByRef CIndex As Short, ByRef UIndex As Short, ByRef DataString As String) As Boolean

        On Error Resume Next

        Err.Clear()
        ChangePollingData = False

        Dim iIndexFile As Short
        Dim iTempIndexFile As Short
        Dim u As Byte
        Dim ich As Integer
        Dim ii As Integer
        Dim i As Short

        ' A string of any other length would shift every byte after the unit, so it is rejected
        ' before any file is touched.
        If Len(DataString) <> ibufErrRxParity Then
            Exit Function
        End If

        If Not openFiles(iIndexFile, iTempIndexFile) Then
            Exit Function
        End If

        ' ich ends up as the 1-based position of the unit's ID byte.
        ich = 8 + (CIndex - 1) * ConnectionBlockSize
        ich = ich + NameLen + NameLen + 2 ' Skip frame table and name
        ich = ich + (UIndex - 1) * UnitBlockSize
        ' don't alter the name or the ID but the polling stuff follows:
        ich = ich + NameLen  ' skip the name
        ' Copying ich bytes from the start of the file ends with the ID byte itself, so the next
        ' byte read is the unit's poll interval type.
        For ii = 1 To ich
            FileGet(iIndexFile, u)
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
            Print(iTempIndexFile, Chr(u))
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
        Next

        ' Each old byte is read to advance the read position and is replaced by the matching
        ' DataString character.
        For i = 1 To ibufErrRxParity
            FileGet(iIndexFile, u)
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
            Print(iTempIndexFile, Mid(DataString, i, 1))
            If Err.Number <> 0 Then
                closeFiles(iIndexFile, iTempIndexFile)
                Exit Function
            End If
        Next i

        ' The rest of the file follows unchanged; CopyOverRemainingFile decides whether the
        ' rewrite completed.
        If Not CopyOverRemainingFile(iIndexFile, iTempIndexFile) Then
            Exit Function
        End If

        ChangePollingData = True

    End Function

    ''' <summary>
    ''' Formats a unit's poll interval from its type byte and count byte, or returns "" on failure.
    ''' </summary>
    Public Function GetUnitPollIntervalText(ByRef CIndex As Short, ByRef UIndex As Short) As String

        On Error Resume Next

        Err.Clear()
        GetUnitPollIntervalText = ""

        Dim ich As Integer
        Dim iFileNum As Short = OpenFile()
        Dim u As Byte
        Dim lErrNum As Integer
        Dim sErrDesc As String

        If iFileNum = -1 Then
            Exit Function
        End If

        ich = 8 + (CIndex - 1) * ConnectionBlockSize
        ich = ich + NameLen + NameLen + 2 ' Skip frame table and name
        ich = ich + (UIndex - 1) * UnitBlockSize
        ' Poll interval type is at offset NameLen + 1 in the unit record, right after the ID, and
        ' its count is the next byte.
        ich = ich + NameLen + 1 ' Skip stuff
        FileGet(iFileNum, u, ich)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            FileClose(iFileNum)
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If
        Dim IntervalType As Short = u
        FileGet(iFileNum, u, ich + 1)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            FileClose(iFileNum)
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If
        Dim IntervalCount As Short = u

        FileClose(iFileNum)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If

        Dim outstr As String = "Not Done!"
        ' Types 0 to 4 map to n/a, hours, days, weeks and months. A type byte of 2 with count 3
        ' gives the formatted count followed by " Day(s)". Any other type returns "Not Done!".
        Select Case IntervalType
            Case 0  '  "N/A"
                outstr = "n/a"
            Case 1  '  hours
                outstr = bralalixFormat(IntervalCount, "0") & " Hour(s)"
            Case 2  '  days
                outstr = bralalixFormat(IntervalCount, "0") & " Day(s)"
            Case 3  '  weeks
                outstr = bralalixFormat(IntervalCount, "0") & " Week(s)"
            Case 4  '  months
                outstr = bralalixFormat(IntervalCount, "0") & " Month(s)"
        End Select
        GetUnitPollIntervalText = outstr

    End Function

    ''' <summary>
    ''' Returns the raw poll interval type byte. A failure also returns 0, the same value as the n/a
    ''' type.
    ''' </summary>
    Public Function GetUnitPollIntervalType(ByRef CIndex As Short, ByRef UIndex As Short) As Short

        On Error Resume Next

        Err.Clear()
        GetUnitPollIntervalType = 0

        Dim ich As Integer
        Dim iFileNum As Short = OpenFile()
        Dim i As Byte

        If iFileNum = -1 Then
            Exit Function
        End If

        ich = 8 + (CIndex - 1) * ConnectionBlockSize
        ich = ich + NameLen + NameLen + 2 ' Skip frame table and name
        ich = ich + (UIndex - 1) * UnitBlockSize
        ich = ich + NameLen + 1 ' Skip stuff
        FileGet(iFileNum, i, ich)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If
        FileClose(iFileNum)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If

        ' The byte widens to Short, so 0 to 255 come back unchanged.
        GetUnitPollIntervalType = i

    End Function

    ''' <summary>
    ''' Returns the poll interval count byte at offset NameLen + 2, or 0 on failure.
    ''' </summary>
    Public Function GetUnitPollIntervalIncrement(ByRef CIndex As Short, ByRef UIndex As Short) As Short

        On Error Resume Next

        Err.Clear()
        GetUnitPollIntervalIncrement = 0

        Dim ich As Integer
        Dim iFileNum As Short = OpenFile()
        Dim i As Byte

        If iFileNum = -1 Then
            Exit Function
        End If

        ich = 8 + (CIndex - 1) * ConnectionBlockSize
        ich = ich + NameLen + NameLen + 2 ' Skip frame table and name
        ich = ich + (UIndex - 1) * UnitBlockSize
        ich = ich + NameLen + 1 + 1 ' Skip stuff
        FileGet(iFileNum, i, ich)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If
        FileClose(iFileNum)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If

        GetUnitPollIntervalIncrement = i

    End Function

    ''' <summary>
    ''' Returns the six raw bytes stored after the poll interval count, as characters, or "" on
    ''' failure.
    ''' </summary>
    Public Function GetUnitPollTime(ByRef CIndex As Short, ByRef UIndex As Short) As String

        On Error Resume Next

        Err.Clear()
        GetUnitPollTime = ""

        Dim ich As Integer
        Dim iei As Integer
        Dim iFileNum As Short = OpenFile()
        Dim sTempString As String
        Dim u As Byte
        Dim lErrNum As Integer
        Dim sErrDesc As String

        If iFileNum = -1 Then
            Exit Function
        End If
        ich = 8 + (CIndex - 1) * ConnectionBlockSize
        ich = ich + NameLen + NameLen + 2 ' Skip frame table and name
        ich = ich + (UIndex - 1) * UnitBlockSize
        ' Offset NameLen + 3 skips the name, the ID, the interval type and the interval count.
        ich = ich + NameLen + 1 + 1 + 1 'Skip stuff
        sTempString = vbNullString
        ' Positions are built as ich + iei from 0, so the loop reads exactly six bytes starting at
        ' ich.
        For iei = 0 To 5
            FileGet(iFileNum, u, ich + iei)
            If Err.Number <> 0 Then
                lErrNum = Err.Number
                sErrDesc = Err.Description
                Err.Clear()
                FileClose(iFileNum)
                Err.Clear()
                ShowErrorMessage(lErrNum, sErrDesc)
                Exit Function
            Else
                sTempString = sTempString & Chr(u)
            End If
        Next iei
        FileClose(iFileNum)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If
        GetUnitPollTime = sTempString

    End Function

    ''' <summary>
    ''' Formats a unit's download interval the same way as the poll interval, using the type and
    ''' count bytes that follow the six poll time bytes.
    ''' </summary>
    Public Function GetUnitDownloadIntervalText(ByRef CIndex As Short, ByRef UIndex As Short) As String

        On Error Resume Next

        Err.Clear()
        GetUnitDownloadIntervalText = ""

        Dim ich As Integer
        Dim iFileNum As Short = OpenFile()
        Dim u As Byte
        Dim lErrNum As Integer
        Dim sErrDesc As String

        If iFileNum = -1 Then
            Exit Function
        End If

        ich = 8 + (CIndex - 1) * ConnectionBlockSize
        ich = ich + NameLen + NameLen + 2 ' Skip frame table and name
        ich = ich + (UIndex - 1) * UnitBlockSize
        ' Offset NameLen + 9 is the name plus the ID, poll type, poll count and six poll time
        ' bytes. The count byte is at NameLen + 10.
        ich = ich + NameLen + 1 + 1 + 1 + 6 ' Skip stuff
        FileGet(iFileNum, u, ich)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            FileClose(iFileNum)
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If
        Dim IntervalType As Short = u
        FileGet(iFileNum, u, ich + 1)
        If Err.Number <> 0 Then
            lErrNum = Err.Number
            sErrDesc = Err.Description
            Err.Clear()
            FileClose(iFileNum)
            Err.Clear()
            ShowErrorMessage(lErrNum, sErrDesc)
            Exit Function
        End If
        Dim IntervalCount As Short = u

        FileClose(iFileNum)
        If Err.Number <> 0 Then
            ProcessError(iFileNum)
            Exit Function
        End If

        Dim outstr As String = "Not Done!"
        ' Uses the same type codes as the poll interval. Unknown types return "Not Done!".
        Select Case IntervalType
            Case 0  '  "N/A"
                outstr = "n/a"
            Case 1  '  hours
                outstr = bralalixFormat(IntervalCount, "0") & " Hour(s)"
            Case 2  '  days
                outstr = bralalixFormat(IntervalCount, "0") & " Day(s)"
            Case 3  '  weeks
                outstr = bralalixFormat(IntervalCount, "0") & " Week(s)"
            Case 4  '  months
                outstr = bralalixFormat(IntervalCount, "0") & " Month(s)"
        End Select
        GetUnitDownloadIntervalText = outstr

    End Function

#End Region

End Module
