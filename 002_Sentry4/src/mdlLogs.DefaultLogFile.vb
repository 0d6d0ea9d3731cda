Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Module mdlLogs

    Function CreateDefaultLogFile(ByRef SN As Integer, ByRef MMType As Short, ByRef UMode As Short, ByRef Password As String, ByRef CHour As Short, ByRef CIvl As Short, ByRef Loc_Renamed As String, ByRef Comp As String, ByRef Addr As String, ByRef City As String, ByRef State As String, ByRef ZIP As String, ByRef Unit As String, ByRef Odorant As String, ByRef LLim As Single, ByRef HLim As Single) As Boolean

        '*****************
        'PURPOSE: Creates a new data log (.log) file with empty data for the meter (SN)
        'REQUIRES: meter SN
        'RETURNS:  TRUE/FALSE based on success of operation
        '*****************

        Dim Path As String, tPath As String, fnum As Short, tStr As String

        '*****************
        'INITIALIZE
        '*****************

        tStr = ""

        'Exit if MMTYpe is not 2 or 3
        If Not ((MMType = 3) Or (MMType = 2)) Then
            CreateDefaultLogFile = False
            Exit Function
        End If

        CreateDefaultLogFile = False
        On Error Resume Next 'Fail quietly

        'Create \log folder if it doesn't exist
        tPath = My.Application.Info.DirectoryPath & "\log\"
        If Not Directory.Exists(tPath) Then
            Call Directory.CreateDirectory(tPath)
        End If

        'Make sure temp file doesn't exist
        Path = My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(SN, "00000") & ".tmp"
        fnum = FreeFile() 'Get a free file number
        Call Err.Clear()
        Kill(Path)
        Call Err.Clear()
        FileOpen(fnum, Path, OpenMode.Output) 'test if directory and file is writeable
        If Err.Number <> 0 Then
            Call Err.Clear()
            FileClose(fnum)
            Call Err.Clear()
            CreateDefaultLogFile = False
            Exit Function
        End If
        'PRINT # starts with file
        If MMType = 2 Then
            tStr = Chr(195) & "<"
        End If
        If MMType = 3 Then
            tStr = "U" & Chr(170)
        End If
        Print(fnum, tStr)
        If Err.Number <> 0 Then
            Call Err.Clear()
            FileClose(fnum)
            Call Err.Clear()
            CreateDefaultLogFile = False
            Exit Function
        End If
        'Serial number. For an N300, serial number is most-significant byte, then least-significant byte. For an M300, high-order byte is repeated 3 times, followed by the low-order byte.
        If MMType = 2 Then 'An N300, serial number is most significant byte, then least significant byte
            tStr = Chr(Int(SN / 256)) & Chr(SN Mod 256)
        End If
        If MMType = 3 Then 'for an M300, high-order byte is repeated 3 times, followed by low-order byte
            tStr = Chr(Int(SN / 256)) & Chr(Int(SN / 256)) & Chr(Int(SN / 256)) & Chr(SN Mod 256)
        End If
        Print(fnum, tStr)
        If Err.Number <> 0 Then
            Call Err.Clear()
            FileClose(fnum)
            Call Err.Clear()
            CreateDefaultLogFile = False
            Exit Function
        End If

        If MMType = 3 Then
            'U for M300
            tStr = "U" & Chr(170)
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        'Unit mode:  00=User-Defined or Optical Reset, 01=Time of Day
        If MMType = 2 Then
            tStr = Chr(0) & Chr(UMode)
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        'Skipped bytes
        If MMType = 2 Then tStr = Chr(0) & Chr(0)
        If MMType = 3 Then tStr = Chr(0) & Chr(0) & Chr(0) & Chr(0)
        Print(fnum, tStr)
        If Err.Number <> 0 Then
            Call Err.Clear()
            FileClose(fnum)
            Call Err.Clear()
            CreateDefaultLogFile = False
            Exit Function
        End If
        If MMType = 3 Then
            'Skipped bytes
            tStr = Chr(0) & Chr(0) & Chr(0) & Chr(0)
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 1 Then
            'Skipped bytes, 8 bytes
            tStr = ""
            Do While Len(tStr) < 8
                tStr = tStr & Chr(0)
            Loop
            tStr = tStr & Chr(6) & Chr(10) & Chr(12) & Chr(15) 'N400 used to be version 0.0.0 so these were converted and also sent to the meter, so we may as well leave them here anyway
            Do While Len(tStr) < 24 'This is NOT a byte it is an array position. DO NOT convert to byte size like above. Should stop upon entry of the 0x00 after the 0x0F!!!
                tStr = tStr & Chr(0)
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        'Password. Field is 6 bytes on N300, 8 bytes on M300, padded with spaces
        If MMType = 2 Then
            tStr = Password
            Do While Len(tStr) < 6
                tStr = tStr & " " 'ASCII 32
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 3 Then
            tStr = Password
            Do While Len(tStr) < 8
                tStr = tStr & " " 'ASCII 32
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 3 Then
            'Skipped bytes, 2 bytes on M300
            tStr = Chr(0) & Chr(0)
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 3 Then
            'Skipped bytes, 2 bytes on M300
            tStr = Chr(0) & Chr(0)
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 1 Then
            'Initiation Date + Install Date
            tStr = Chr(170) & "U"
            tStr = tStr & bralalixFormat(Now, "MM/dd/yy  ")
            tStr = tStr & bralalixFormat(Now, "MM/dd/yy  ")
            Do While Len(tStr) < 32 'Installation date, and skipped bytes to end
                tStr = tStr & Chr(0)
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'Calendar Log Start Date
            tStr = Chr(CHour) & Chr(CIvl) 'Calendar Log Start Time - Hour, Interval
        End If

        If MMType = 3 Then
            'Calendar Log Start Date
            tStr = Chr(CHour) & Chr(CIvl) 'Calendar Log Start Time - Hour, Interval
        End If
        Print(fnum, tStr)
        If Err.Number <> 0 Then
            Call Err.Clear()
            FileClose(fnum)
            Call Err.Clear()
            CreateDefaultLogFile = False
            Exit Function
        End If

        If MMType = 1 Then
            'Calendar Log Stop Date - Default info in the files will always be zero since that is not available
            tStr = Chr(0) & Chr(0) & Chr(0) & Chr(0)
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'Location Name
            tStr = Loc_Renamed 'N300
            Do While Len(tStr) < 25
                tStr = tStr & " "
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'Company Name
            tStr = Comp
            Do While Len(tStr) < 25
                tStr = tStr & " "
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'Street Address
            tStr = Addr
            Do While Len(tStr) < 25
                tStr = tStr & " "
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'City
            tStr = City
            Do While Len(tStr) < 25
                tStr = tStr & " "
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'State
            tStr = State
            Do While Len(tStr) < 25
                tStr = tStr & " "
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'Zip Code
            tStr = ZIP
            Do While Len(tStr) < 25
                tStr = tStr & " "
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'Unit
            tStr = Unit
            Do While Len(tStr) < 25
                tStr = tStr & " "
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'Odorant
            tStr = Odorant
            Do While Len(tStr) < 25
                tStr = tStr & " "
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If


        If MMType = 2 Then
            'Lower Detection Limit
            tStr = Left(bralalixFormat(LLim, "0.000"), 5)
            If Not Len(tStr) = 5 Then
                Exit Function
            End If
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'Upper Detection Limit
            tStr = Left(bralalixFormat(HLim, "0.000"), 5)
            If Not Len(tStr) = 5 Then
                Exit Function
            End If
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 3 Then
            'Skipped two bytes on M300
            tStr = Chr(0) & Chr(0)
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 3 Then
            'Location Name. 64 bytes.
            tStr = Loc_Renamed
            Do While Len(tStr) < 64
                tStr = tStr & " "
            Loop
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        Dim p As Integer

        If MMType = 3 Then
            'Package Type
            Print(fnum, Chr(MMType)) 'The type of package of the data
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
            For p = &H61 To 400
                Print(fnum, Chr(0)) 'Fill remaining space with zero characters
                If Err.Number <> 0 Then
                    Call Err.Clear()
                    FileClose(fnum)
                    Call Err.Clear()
                    CreateDefaultLogFile = False
                    Exit Function
                End If
            Next p
            tStr = ""
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        If MMType = 2 Then
            'Package Type
            Print(fnum, Chr(MMType)) 'The type of package of the data
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
            For p = &HE4 To 400
                Print(fnum, Chr(0)) 'Fill remaining space with zero characters
                If Err.Number <> 0 Then
                    Call Err.Clear()
                    FileClose(fnum)
                    Call Err.Clear()
                    CreateDefaultLogFile = False
                    Exit Function
                End If
            Next p
            tStr = Chr(0) & Chr(recLogStart) & Chr(recLogStart) & Chr(recLogEnd) 'Pad byte, then the empty record area the readers take from 402: start and end of log
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        'N400 CONFIRMED ONLY
        If MMType = 1 Then
            'Fill remaining array with zeros, then finish with 0x00, 0x0F
            For p = &H11D To 499
                Print(fnum, Chr(0)) 'Fill remaining space with zero characters
                If Err.Number <> 0 Then
                    Call Err.Clear()
                    FileClose(fnum)
                    Call Err.Clear()
                    CreateDefaultLogFile = False
                    Exit Function
                End If
            Next p
            tStr = Chr(0) & Chr(15)
            Print(fnum, tStr)
            If Err.Number <> 0 Then
                Call Err.Clear()
                FileClose(fnum)
                Call Err.Clear()
                CreateDefaultLogFile = False
                Exit Function
            End If
        End If

        '*****************
        'FINALIZE LOGFILE
        '*****************

        '-Close temp file
        FileClose(fnum)
        If Err.Number <> 0 Then
            Call Err.Clear()
            FileClose(fnum)
            Call Err.Clear()
            CreateDefaultLogFile = False
            Exit Function
        End If

        '-Delete old .LOG file if it exists
        Call Err.Clear()
        Kill((My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(SN, "00000") & ".log"))
        Call Err.Clear()

        '-Rename to .log
        Rename(Path, My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(SN, "00000") & ".log")

        '*****************
        'EXIT FUNCTION
        '*****************

        'If made this far, return success
        CreateDefaultLogFile = True

    End Function

    Function CreateDefaultN400LogFile() As Boolean

        '*****************
        'PURPOSE: Creates a default N400 log file
        'REQUIRES: N/a
        'RETURNS: TRUE/FALSE - Returns True if file is created successfully
        '*****************

    End Function


End Module
