Imports System.Drawing.Imaging
Imports System.IO
Imports WindowsFormsControlLibrary1

Partial Public Module mdlLogs

    Public Function ExtractHOUIvl(ByRef Filename As String, ByRef FileTypeS As Short) As Short
        Dim FN As Short
        Dim FileData As Byte
        Dim DataPtr As Integer

        ' The result stays -1 unless the byte is read and the file closes without error. Types 1,
        ' 4, 7, 10, 11 and 12 return 1 without opening the file.
        ExtractHOUIvl = -1 'Set error code just in case

        On Error Resume Next 'Handle errors from this point

        Err.Clear()

        If FileTypeS = 10 Then
            ExtractHOUIvl = 1
            Exit Function 'No History log
        ElseIf FileTypeS = 11 Or FileTypeS = 12 Then
            ExtractHOUIvl = 1
            Exit Function
        ElseIf FileTypeS = 1 Or FileTypeS = 4 Or FileTypeS = 7 Then
            ExtractHOUIvl = 1
            Exit Function 'No Historg log
        Else
            If FileTypeS = 2 Then
                DataPtr = 25
            End If

            If FileTypeS = 5 Or FileTypeS = 8 Then
                DataPtr = 16
            End If

            FN = FreeFile()

            If Err.Number Then
                Err.Clear()
                ' Err is cleared again after FileClose, so an error from closing a handle that
                ' never opened does not carry over into the return path.
                FileClose(FN) : Err.Clear()
                Exit Function
            End If

            FileOpen(FN, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

            If Err.Number Then
                Err.Clear()
                FileClose(FN) : Err.Clear()
                Exit Function
            End If

            FileGet(FN, FileData, DataPtr)

            If Err.Number Then
                Err.Clear()
                FileClose(FN) : Err.Clear()
                Exit Function
            End If

            FileClose(FN)

            If Err.Number Then
                Err.Clear()
                FileClose(FN) : Err.Clear()
                Exit Function
            End If

            If FileTypeS = 2 Then
                'High order bit is set, low order == 1 if Gague is disabled.
                FileData = FileData And &HC0 'mask out don't care bits
                ' After the &HC0 mask the byte can only be 0, 64, 128 or 192, so dividing by 64
                ' gives exactly 0 to 3 and converting back to Byte loses nothing. For example,
                ' &H41 masks to &H40, divides to 1, and is returned as 2.
                FileData = FileData / 64 'Isolate high order bit
                FileData = FileData + 1 '0 = Gague Disabled, 1 = Gague Enabled
            End If

            ExtractHOUIvl = FileData

        End If

    End Function

    Public Function ExtractFWVer(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim TmpString As String
        Dim Loc As Integer

        ExtractFWVer = "" 'Set error code just in case

        On Error Resume Next 'Handle errors from this point

        Err.Clear()

        ' Types 10 to 12 return a 4-character version read through MMLogsReader with no length check.
        ' All other types return exactly 2 characters or "".
        If FileTypeS = 10 Or FileTypeS = 11 Or FileTypeS = 12 Then
            TmpString = MMLogsReader.ExtractText(Filename, 8, 4)
            ExtractFWVer = TmpString
            Exit Function
        ElseIf FileTypeS = 1 Then
            Loc = 7
        ElseIf FileTypeS = 2 Then
            Loc = 10
        ElseIf FileTypeS = 5 Or FileTypeS = 8 Or FileTypeS = 4 Or FileTypeS = 7 Then
            Loc = 7
        End If

        TmpString = ExtractText(Filename, Loc, 2)

        If Len(TmpString) <> 2 Then TmpString = ""

        ExtractFWVer = TmpString

    End Function

    Public Function ExtractMMType(ByRef Filename As String, ByRef FileTypeS As Short) As Short
        Dim FN As Short
        Dim FileData As Byte
        Dim DataPtr As Integer

        ExtractMMType = -1 'Set error code just in case

        On Error Resume Next 'Handle errors from this point

        Err.Clear()

        ' Types 1 and 2 have a fixed model code. Every other type reads it from byte position 227.
        If FileTypeS = 1 Then
            ExtractMMType = 1
            Exit Function
        ElseIf FileTypeS = 2 Then
            ExtractMMType = 2
            Exit Function
        End If

        DataPtr = 227

        FN = FreeFile()

        If Err.Number Then
            Err.Clear() : FileClose(FN) : Err.Clear() : Exit Function
        End If

        FileOpen(FN, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

        If Err.Number Then
            Err.Clear() : FileClose(FN) : Err.Clear() : Exit Function
        End If

        FileGet(FN, FileData, DataPtr)

        If Err.Number Then
            Err.Clear() : FileClose(FN) : Err.Clear() : Exit Function
        End If

        FileClose(FN)

        If Err.Number Then
            Err.Clear() : FileClose(FN) : Err.Clear() : Exit Function
        End If

        ExtractMMType = FileData

    End Function

    Public Function ExtractText(ByRef Filename As String, ByRef Ptr As Integer, ByRef Cnt As Integer) As String
        Dim FileData As Byte
        Dim FN As Short 'User
        Dim i As Integer
        Dim j As Integer
        Dim TempData As String

        ExtractText = ""

        On Error Resume Next

        Err.Clear()

        FN = FreeFile() 'Gret file handle

        'open user cal for reading
        If Err.Number Then
            Err.Clear() : FileClose(FN) : Err.Clear() : Exit Function
        End If

        FileOpen(FN, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

        If Err.Number Then
            j = Err.Number : Err.Clear() : FileClose(FN) : Err.Clear() : Exit Function
        End If

        TempData = "" 'Clear temp data string

        ' Ptr is a 1-based byte position. Any read error returns "" for the whole field, never a
        ' partial string.
        For i = 0 To Cnt - 1 'Loop, pulling in Names
            'Get 1 char
            FileGet(FN, FileData, Ptr + i)

            If Err.Number Then
                Err.Clear()
                FileClose(FN)
                Err.Clear()
                Exit Function
            End If

            TempData = TempData & Chr(FileData) ' Bild name string
        Next

        FileClose(FN)  'close file

        If Err.Number Then
            Err.Clear()
            FileClose(FN)
            Err.Clear()
            Exit Function
        End If

        ExtractText = TempData

    End Function

    'Very similar to the similarly name function ExtractText.  This version takes in a File Number instead of the full path and name of a file.
    Public Function ExtractText2(ByRef FileNum As Short, ByRef Ptr As Integer, ByRef Cnt As Integer) As String
        Dim FileData As Byte
        Dim i As Integer
        Dim TempData As String

        ExtractText2 = ""

        On Error Resume Next

        Err.Clear()

        TempData = "" 'Clear temp data string

        For i = 0 To Cnt - 1 'Loop, pulling in characters
            'Get 1 char
            FileGet(FileNum, FileData, Ptr + i)

            If Err.Number Then
                Err.Clear()
                Exit Function
            End If

            TempData = TempData & Chr(FileData) ' Build byte string
        Next

        ExtractText2 = TempData

    End Function

    Public Function ExtractComName(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim TmpString As String
        Dim Loc As Integer

        ExtractComName = "" 'Set error code just in case

        ' Each text field is 25 bytes, and fields follow each other at 25-byte steps (101, 126,
        ' 151 …). The type 5/8 layout starts 59 bytes earlier than the type 4/7 layout.
        If FileTypeS = 4 Or FileTypeS = 7 Then Loc = 101
        If FileTypeS = 5 Or FileTypeS = 8 Then Loc = 42

        TmpString = ExtractText(Filename, Loc, 25)

        ' ExtractText returns "" on any error, so a length other than 25 also means the file is
        ' shorter than the field.
        If Len(TmpString) <> 25 Then TmpString = ""

        ExtractComName = TmpString

    End Function

    Public Function ExtractComAddress(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim TmpString As String
        Dim Loc As Integer

        ExtractComAddress = "" 'Set error code just in case

        If FileTypeS = 4 Or FileTypeS = 7 Then Loc = 126
        If FileTypeS = 5 Or FileTypeS = 8 Then Loc = 67

        TmpString = ExtractText(Filename, Loc, 25)

        If Len(TmpString) <> 25 Then TmpString = ""

        ExtractComAddress = TmpString

    End Function

    Public Function ExtractComCity(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim TmpString As String
        Dim Loc As Integer

        ExtractComCity = "" 'Set error code just in case

        If FileTypeS = 4 Or FileTypeS = 7 Then Loc = 151
        If FileTypeS = 5 Or FileTypeS = 8 Then Loc = 92

        TmpString = ExtractText(Filename, Loc, 25)

        If Len(TmpString) <> 25 Then TmpString = ""

        ExtractComCity = TmpString

    End Function

    Public Function ExtractComState(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim TmpString As String
        Dim Loc As Integer

        ExtractComState = "" 'Set error code just in case

        If FileTypeS = 4 Or FileTypeS = 7 Then Loc = 176
        If FileTypeS = 5 Or FileTypeS = 8 Then Loc = 117

        TmpString = ExtractText(Filename, Loc, 25)

        If Len(TmpString) <> 25 Then TmpString = ""

        ExtractComState = TmpString

    End Function

    Public Function ExtractComZip(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim TmpString As String
        Dim Loc As Integer

        ExtractComZip = "" 'Set error code just in case

        If FileTypeS = 4 Or FileTypeS = 7 Then Loc = 201
        If FileTypeS = 5 Or FileTypeS = 8 Then Loc = 142

        TmpString = ExtractText(Filename, Loc, 25)

        If Len(TmpString) <> 25 Then TmpString = ""

        ExtractComZip = TmpString

    End Function

    Public Function ExtractModNum(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim TmpString As String
        Dim Loc As Integer

        ExtractModNum = "" 'Set error code just in case

        If FileTypeS = 4 Or FileTypeS = 7 Then Loc = 226
        If FileTypeS = 5 Or FileTypeS = 8 Then Loc = 167

        TmpString = ExtractText(Filename, Loc, 25)

        If Len(TmpString) <> 25 Then TmpString = ""

        ExtractModNum = TmpString

    End Function

    Public Function ExtractOdorant(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim TmpString As String
        Dim Loc As Integer

        ExtractOdorant = "" 'Set error code just in case

        If FileTypeS = 4 Or FileTypeS = 7 Then Loc = 251
        If FileTypeS = 5 Or FileTypeS = 8 Then Loc = 192

        TmpString = ExtractText(Filename, Loc, 25)

        If Len(TmpString) <> 25 Then TmpString = ""

        ExtractOdorant = TmpString

    End Function

    Public Function ExtractLoLimit(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim TmpString As String
        Dim Loc As Integer

        ExtractLoLimit = "" 'Set error code just in case

        If FileTypeS = 4 Or FileTypeS = 7 Then Loc = 276
        If FileTypeS = 5 Or FileTypeS = 8 Then Loc = 217
        ' Types 11 and 12 use a different layout and are read through MMLogsReader, so MMLogsReader must
        ' be set first. This function has no On Error handler, so any failure from that call
        ' reaches the caller.
        If FileTypeS = 11 Or FileTypeS = 12 Then Loc = 261

        If FileTypeS = 11 Or FileTypeS = 12 Then
            TmpString = MMLogsReader.ExtractText(Filename, Loc, 5)
        Else
            TmpString = ExtractText(Filename, Loc, 5)
        End If

        If Len(TmpString) <> 5 Then TmpString = ""

        ' A 5-character field that is not numeric is still returned as "", the same as a failed
        ' read.
        If IsNumeric(TmpString) = False Then TmpString = ""

        ExtractLoLimit = TmpString

    End Function

    Public Function ExtractHiLimit(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim TmpString As String
        Dim Loc As Integer

        ExtractHiLimit = "" 'Set error code just in case

        If FileTypeS = 4 Or FileTypeS = 7 Then Loc = 281
        If FileTypeS = 5 Or FileTypeS = 8 Then Loc = 222
        If FileTypeS = 11 Or FileTypeS = 12 Then Loc = 266

        If FileTypeS = 11 Or FileTypeS = 12 Then
            TmpString = MMLogsReader.ExtractText(Filename, Loc, 5)
        Else
            TmpString = ExtractText(Filename, Loc, 5)
        End If

        If Len(TmpString) <> 5 Then TmpString = ""

        If IsNumeric(TmpString) = False Then TmpString = ""


        ExtractHiLimit = TmpString

    End Function

    Public Function ExtractTimeStamp(ByRef RawTimeStamp As String) As String
        Dim tmpCode As String
        Dim Month As String
        Dim Day As String
        Dim Year As String
        Dim Hour As String
        Dim Min_Renamed As String
        Dim Sec As String
        Dim TS2 As String

        On Error Resume Next
        ExtractTimeStamp = ""

        'Expecting a 7 char time stamp
        If Len(RawTimeStamp) <> 7 Then Exit Function

        'Extract month
        tmpCode = Chr(Asc(Mid(RawTimeStamp, 2, 1)) And &H1F)
        Month = ConvBcd2Long(tmpCode)

        'Extract day
        tmpCode = Chr(Asc(Mid(RawTimeStamp, 1, 1)) And &H3F)
        Day = ConvBcd2Long(tmpCode)

        'Extract year
        tmpCode = Mid(RawTimeStamp, 3, 2)
        Year = ConvBcd2Long(tmpCode)

        'Extract hour
        tmpCode = Mid(RawTimeStamp, 5, 1)
        Hour = ConvBcd2Long(tmpCode)

        'Extract min
        tmpCode = Mid(RawTimeStamp, 6, 1)
        Min_Renamed = ConvBcd2Long(tmpCode)

        'Extract sec
        tmpCode = Mid(RawTimeStamp, 7, 1)
        Sec = ConvBcd2Long(tmpCode)

        'Check if we had a valid date
        If MM_N400.DateFix.IsDate_US((Month & "/" & Day & "/" & Year)) = False Then
            ExtractTimeStamp = "" : Exit Function
        End If

        'Check if we had a good time
        If MM_N400.DateFix.IsDate_US((Hour & ":" & Min_Renamed & ":" & Sec)) = False Then
            ExtractTimeStamp = "" : Exit Function
        End If

        ' The time is placed before the date, and both are checked again as one combined string
        ' after formatting.
        TS2 = bralalixFormat(Hour & ":" & Min_Renamed & ":" & Sec, "HH:mm:ss") & " "
        TS2 = TS2 & bralalixFormat(Month & "/" & Day & "/" & Year, "MM/dd/yyyy")

        'Check if we had a valid date
        If MM_N400.DateFix.IsDate_US(TS2) = False Then
            ExtractTimeStamp = "" : Exit Function
        End If

        ExtractTimeStamp = TS2

    End Function

    Public Function ExtractTimeStampN400(ByRef RawTimeStamp As String) As String
        Dim Month As String
        Dim Day As String
        Dim Year As String
        Dim Hour As String
        Dim Min_Renamed As String
        Dim Sec As String
        Dim TS2 As String

        On Error Resume Next
        ExtractTimeStampN400 = ""

        'Expecting a 6 char time stamp
        If Len(RawTimeStamp) <> 6 Then Exit Function

        'Extract month
        Month = Asc(RawTimeStamp.Substring(0, 1)).ToString

        'Extract day
        Day = Asc(RawTimeStamp.Substring(1, 1)).ToString

        'Extract year
        Year = "20" & Asc(RawTimeStamp.Substring(2, 1)).ToString("00")

        'Extract hour
        Hour = Asc(RawTimeStamp.Substring(3, 1)).ToString

        'Extract min
        Min_Renamed = Asc(RawTimeStamp.Substring(4, 1)).ToString

        'Extract sec
        Sec = Asc(RawTimeStamp.Substring(5, 1)).ToString

        'Check if we had a valid date
        If MM_N400.DateFix.IsDate_US((Month & "/" & Day & "/" & Year)) = False Then
            ExtractTimeStampN400 = "" : Exit Function
        End If

        'Check if we had a good time
        If MM_N400.DateFix.IsDate_US((Hour & ":" & Min_Renamed & ":" & Sec)) = False Then
            ExtractTimeStampN400 = "" : Exit Function
        End If

        TS2 = bralalixFormat(Hour & ":" & Min_Renamed & ":" & Sec, "HH:mm:ss") & " "
        TS2 = TS2 & bralalixFormat(Month & "/" & Day & "/" & Year, "MM/dd/yyyy")

        'Check if we had a valid date
        If MM_N400.DateFix.IsDate_US(TS2) = False Then
            ExtractTimeStampN400 = "" : Exit Function
        End If

        ExtractTimeStampN400 = TS2

    End Function

    Private Function LoadMM400modFile(ByVal Filename As String) As Boolean
        MyModFile = New ModFileData

        If MyModFile.LoadModFile(Filename) = False Then
            Return False
        Else
            ' Parse_Records runs only after LoadModFile succeeds, and ShowRecords only after
            ' parsing.
            MyModFile.Parse_Records()

            MyModFile.ShowRecords(44, DateTime.MinValue, DateTime.MinValue)
            Return True
        End If

    End Function

    Private Function WriteBytesToFile(ByRef OutFileWriter As System.IO.FileStream, ByRef Data_to_Write() As Byte) As Boolean
        Dim i As Integer

        ' An empty array returns True without touching the stream.
        If Data_to_Write.Length = 0 Then Return True

        Try

            For i = 0 To Data_to_Write.Length - 1
                OutFileWriter.WriteByte(Data_to_Write(i))
            Next

        Catch ex As Exception 'didn't work
            Return False
        End Try

        Return True 'worked

    End Function

    Public Function LoadLogFile(ByRef Filename As String, ByRef FileType As Short) As Boolean
        LoadLogFile = False

        ' Any previously open file is closed first so ShowLogs starts without an open handle. It
        ' is closed again on failure because ShowLogs may have left one open.
        CloseFile()

        If ShowLogs(Filename, FileType, 44, "", "") = False Then
            CloseFile() 'make sure file is closed since we where unable to open it.
            Exit Function
        End If

        LoadLogFile = True

    End Function

End Module
