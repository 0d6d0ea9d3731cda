Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports

Partial Module mdlComm

    '------------------------------------------------------------------------------

    '------------------------------------------------------------------------------
    Public Function OpenMonitorPort(ByRef Port As Short) As Boolean

        Dim TheseTicks As Stopwatch = Stopwatch.StartNew()

        Dim ErrCode As Integer
        Dim ErrDes, cmd As String
        Dim Elapsed As Single
        Dim i As Short
        Dim barray() As Byte
        Dim buflen As Object
        Dim CommPort As Short

        buflen = Nothing
        ' Errors do not jump anywhere here. Each stage clears Err first and tests Err.Number
        ' afterwards, so that test has to follow each risky step.
        On Error Resume Next
        Err.Clear()
        OpenMonitorPort = False
        If (QueueStat = True) Then Exit Function

        QueueStat = True
        'Check if Port Number is Correct
        If (Port <> 0) And (Port <> 1) Then
            QueueStat = False
            Exit Function
        Else
            ' Port 0 selects the direct line and 1 the modem. Any other value, or a COM number of
            ' 0 or -1, fails before the port is touched.
            If (Port = 0) Then
                CommPort = ExtractPropCommPort()
            End If
            If (Port = 1) Then
                CommPort = ExtractModemCommPort()
            End If
        End If

        'Check if Com Port Number is Correct
        If CommPort = -1 Or CommPort = 0 Then
            QueueStat = False
            Exit Function
        End If

        'Close the Communication Port if it is already OPEN
        If (frmMain.commPort.IsOpen) Then
            ' SerialPort refuses a PortName change while open, so the port is closed before it is
            ' reconfigured.
            frmMain.commPort.Close()
        End If

        Err.Clear()

        With frmMain.commPort

            '--- COMMPORT -----------------------------------------------------------------
            '--- Set Default Serial values for the Meter device :
            '    BaudRate = 9600, Parity = None, Data bits = 8, Stop bits = 1

            If (Port = 0) Then
                ' Direct line: 9600 8N1, no flow control, DTR and RTS off.
                .BaudRate = ("9600")  'BaudRate
                .Parity = Parity.None 'Prty - Parity.None=0 , Odd = 1 , Even = 2, Mark= 3, Space = 4,
                .DataBits = ("8") ' Data bits
                .StopBits = StopBits.One     'Stop Bit
                .Handshake = Handshake.None 'Handshake = No Flow Control
                .DtrEnable = False
                .RtsEnable = False
            End If

            If (Port = 1) Then
                .BaudRate = ("9600")  'BaudRate
                .Parity = Parity.None 'Prty - Parity.None=0 , Odd = 1 , Even = 2, Mark= 3, Space = 4,
                .DataBits = ("8") ' Data bits
                .StopBits = StopBits.One     'Stop Bit
                ' Modem line: same framing, but RTS handshaking with DTR and RTS raised. The modem
                ' setup below depends on these settings.
                .Handshake = Handshake.RequestToSend    'RTS Flag
                .DtrEnable = True
                .RtsEnable = True
                CommShortWait = 50
            End If
        End With

        'Check for error / This section is for debugging
        If Err.Number <> 0 Then
            ErrCode = Err.Number
            ErrDes = Err.Description
            Err.Clear() 'Clear the Error
            If (frmMain.commPort.IsOpen) Then
                frmMain.commPort.Close()
            End If
            Err.Clear() 'Clear the Error
            ShowErrorMessage(ErrCode, ErrDes)
            QueueStat = False

            'Exit if there is Error 
            Exit Function
        End If

        'Set Port Number
        frmMain.commPort.PortName = "COM" & (CommPort)

        'Check for error / This section is for debugging
        If Err.Number <> 0 Then
            ErrCode = Err.Number
            ErrDes = Err.Description
            Err.Clear() 'Clear the Error
            If (frmMain.commPort.IsOpen) Then
                frmMain.commPort.Close()
            End If
            Err.Clear() 'Clear the Error
            ShowErrorMessage(ErrCode, ErrDes)
            QueueStat = False

            'Exit if there is Error 
            Exit Function
        End If

        'Open the ComPort for the device
        frmMain.commPort.Open()

        'Check for error / This section is for debugging
        If Err.Number <> 0 Then
            ErrCode = Err.Number
            ErrDes = Err.Description
            Err.Clear() 'Clear the Error
            If (frmMain.commPort.IsOpen) Then
                frmMain.commPort.Close()
            End If
            Err.Clear() 'Clear the Error
            ShowErrorMessage(ErrCode, ErrDes)
            QueueStat = False

            'Exit if there is Error 
            Exit Function
        End If

        ' Modem only: send a bare AT and require OK, then send the initialization string and
        ' require OK again, pausing 2 s after each.
        If (Port = 1) Then

            'Restore modem to factory defaults
            cmd = "AT" & vbCr
            ' ReDim gives Len(cmd)+1 elements, but only Len(cmd) bytes are written.
            ReDim barray(Len(cmd))
            For i = 1 To Len(cmd)
                barray(i - 1) = Asc(Mid(cmd, i, 1))
            Next

            Array.Copy(barray, buflen, barray.Length)

            'READ DATA.
            ibufInputData = ""
            Call frmMain.commPort.DiscardOutBuffer()
            Call frmMain.commPort.Write(barray, 0, Len(cmd))
            ' Deadline in seconds since the stopwatch started. With PollTimeout = 400 the modem
            ' gets 25 × 400 ms = 10 s to answer.
            Elapsed = TheseTicks.ElapsedMilliseconds() / 1000 + (25.0 * PollTimeout / 1000)
            If (Elapsed >= 86400) Then
                Elapsed = Elapsed - 86400
            End If
            Application.DoEvents()
            ' The match is case-insensitive, and "ok" anywhere in the buffer ends the wait.
            Do While (VB.InStr(LCase(ibufInputData), "ok") <= 0) And frmMain.commPort.IsOpen And (TheseTicks.ElapsedMilliseconds / 1000 < Elapsed)
                Application.DoEvents()
            Loop

            'WAIT FOR ANSWER FROM MODEM.

            If Not (frmMain.commPort.IsOpen) Then
                Err.Clear() 'Clear the Error
                QueueStat = False
                Exit Function
            End If

            If VB.InStr(LCase(ibufInputData), "ok") <= 0 Then
                Err.Clear() 'Clear the Error
                If (frmMain.commPort.IsOpen) Then
                    frmMain.commPort.Close()
                End If
                Err.Clear() 'Clear the Error
                QueueStat = False

                Exit Function
            End If

            Call mSecPause(2000)

            'SEND THE INITIALIZATION STRING.

            cmd = GetInitializationString()
            ' An empty initialization string skips the second exchange, and the open still
            ' succeeds after the AT check.
            If (cmd <> "") Then

                ReDim barray(Len(cmd))
                For i = 1 To Len(cmd)
                    barray(i - 1) = Asc(Mid(cmd, i, 1))
                Next

                Array.Copy(barray, buflen, barray.Length)

                ibufInputData = ""
                Call frmMain.commPort.DiscardOutBuffer()
                Call frmMain.commPort.Write(CType(cmd, Char()), 0, Len(cmd))
                Elapsed = TheseTicks.ElapsedMilliseconds() / 1000 + (25.0 * PollTimeout / 1000)
                If (Elapsed >= 86400) Then
                    Elapsed = Elapsed - 86400
                End If
                Application.DoEvents()
                Do While (VB.InStr(LCase(ibufInputData), "ok") <= 0) And frmMain.commPort.IsOpen And (TheseTicks.ElapsedMilliseconds / 1000 < Elapsed)
                    Application.DoEvents()
                Loop

                'WAIT FOR ANSWER FROM MODEM
                If Not (frmMain.commPort.IsOpen) Then
                    Err.Clear() 'Clear the Error
                    QueueStat = False
                    Exit Function
                End If

                If VB.InStr(LCase(ibufInputData), "ok") <= 0 Then
                    Err.Clear() 'Clear the Error
                    If (frmMain.commPort.IsOpen) Then
                        frmMain.commPort.Close()
                    End If
                    Err.Clear() 'Clear the Error

                    QueueStat = False

                    Exit Function
                End If

            End If

            Call mSecPause(2000)


        End If
        PortStat = 2
        OpenMonitorPort = True
        QueueStat = False

    End Function

    Public Function ClosePort() As Boolean
        Dim ErrCode As Integer
        Dim ErrDes As String

        On Error Resume Next
        Err.Clear()
        ClosePort = False

        'Close the Communication Port if it is already OPEN
        If (frmMain.commPort.IsOpen) Then
            frmMain.commPort.Close()
        End If

        'Check for error / This section is for debugging
        If Err.Number <> 0 Then
            ErrCode = Err.Number
            ErrDes = Err.Description
            Err.Clear() 'Clear the Error
            If (frmMain.commPort.IsOpen) Then
                frmMain.commPort.Close()
            End If
            Err.Clear() 'Clear the Error
            ShowErrorMessage(ErrCode, ErrDes)

            'Exit if there is Error 
        Else
            ClosePort = True
            CommStat = 0
            PortStat = 0
        End If

    End Function

    Public Function ReadRAM(ByRef Addr As Integer, ByRef ID As Short, ByRef Count As Short) As String

        Dim MsgData, RespData, ErrCode As String
        Dim ErrCnt As Short

        ReadRAM = ""
        'New   Error Checking
        If (Count < 1) Or (Count > ibufErrRxParity) Then
            Exit Function
        End If

        ' Low nibble holds the byte count, with 16 wrapping to 0 (16 And 15 = 0), so Count must
        ' stay within 1..16. Only address bits 8–9 are sent, so for 677 the bytes are 2 and 165.
        MsgData = Chr(96 + (Count And 15)) 'Send Command (Read RAM Mode)
        MsgData = MsgData & Chr(ID)
        MsgData = MsgData & Chr((Addr And 768) \ 256)
        MsgData = MsgData & Chr(Addr And 255)
        MsgData = MsgData & Chr(BCCcomp(MsgData))

        ErrCode = Chr(31) & Chr(225)


        ErrCnt = 0
        Do
            ' Up to 5 attempts, with the timeout growing 100 ms each time. An empty reply or the
            ' two-byte error reply triggers a retry.
            RespData = SendCommand(MsgData, PollTimeout + 100 * ErrCnt, 5 + Count)
            ErrCnt = ErrCnt + 1
        Loop While Not (RespData <> "" And RespData <> ErrCode) And ErrCnt <> 5

        ' Reply layout: 4 header bytes, then Count data bytes, then one BCC. The data therefore
        ' starts at position 5.
        If ((Len(RespData) = (Count + 5)) AndAlso (BCCcomp(Left(RespData, Len(RespData) - 1)) = Asc(Right(RespData, 1)))) Then
            ReadRAM = Mid(RespData, 5, Count)
        End If

    End Function

    Public Function ReadMM(ByRef Addr As Integer, ByRef ID As Short, ByRef Count As Short) As String

        Dim OpCmd, MsgData, ErrCode As String
        Dim ErrCnt As Short
        Dim i As Short
        Dim WpAddr As Integer
        ReadMM = ""
        ' Valid counts are 1..16, or exactly 256 for a whole block read.
        If ((Count < 1) Or (Count > ibufErrRxParity)) And (Count <> 256) Then
            Exit Function
        End If
        '--- ibufErrRxParity = Size of a page to program

        If (Count = 256) Then

            'Read Full 4kByte Block
            OpCmd = Chr(160 + ((Addr And 65536) \ 4096)) '(Read Flash Block Address - address in bits18:12)
        Else
            ' Address bit 16 moves into opcode bit 4 (65536 \ 4096 = 16), so addresses span 17
            ' bits. Bits 15..0 travel in the next two bytes.
            OpCmd = Chr(128 + ((Addr And 65536) \ 4096) + (Count And 15)) '(Read Flash secified number of bytes - 1 <= n <= 16)
        End If

        OpCmd = OpCmd & Chr(ID)
        OpCmd = OpCmd & Chr((Addr And 65280) \ 256)
        OpCmd = OpCmd & Chr(Addr And 255)
        OpCmd = OpCmd & Chr(BCCcomp(OpCmd)) 'BCC is calculated for the com port I/O command
        '--- Responce cmd = Issued Command & Data + BCC
        ErrCode = Chr(31) & Chr(225)

        If (Count <> 256) Then

            '-- Reading FLASH from Address (and xx bytes number)
            ErrCnt = 0
            Do
                MsgData = SendCommand(OpCmd, PollTimeout + 100 * ErrCnt, 5 + Count)
                ErrCnt = ErrCnt + 1
            Loop While Not (MsgData <> "" And MsgData <> ErrCode) And ErrCnt < 5

            If ((Len(MsgData) = (Count + 5)) _
                    AndAlso (BCCcomp(Left(MsgData, Len(MsgData) - 1)) = Asc(Right(MsgData, 1)))) Then
                ReadMM = Mid(MsgData, 5, Count)
            End If
        Else
            '--- Reading full Flash Block from Address

            Do
                ' A block reply is 16 chunks of 21 bytes (4 header, 16 data, 1 BCC) = 336. It gets
                ' PollTimeout + 1450 ms and up to 250 attempts, with retries counted on the
                ' download form.
                MsgData = SendCommand(OpCmd, 2200 + PollTimeout - 750, 336)
                ErrCnt = ErrCnt + 1

                If ErrCnt > 1 Then frmDownloadPrg.lblRetries.Tag = Val(frmDownloadPrg.lblRetries.Tag) + 1
                frmDownloadPrg.lblRetries.Text = Str(CDbl(frmDownloadPrg.lblRetries.Tag)) & " (" & bralalixFormat(ErrCnt - 1, "0") & ")"


            Loop While Not (MsgData <> "" And MsgData <> ErrCode) And ErrCnt < 250

            If ((Len(MsgData) = 336)) Then
                For i = 1 To 16
                    ' Chunk i starts at (i-1)*21+1. For i = 3, the header is bytes 43–46, the data
                    ' 47–62 and the BCC 63.
                    If (BCCcomp(Mid(MsgData, ((i - 1) * 21) + 1, 20)) <> Asc(Mid(MsgData, ((i - 1) * 21) + 21, 1))) Then
                        frmDownloadPrg.lblBadBlocks.Text = Val(frmDownloadPrg.lblBadBlocks.Text) + 1
                        ReadMM = ""
                        Exit For
                    Else
                        WpAddr = Addr + ((i - 1) * ibufErrRxParity)
                        ' Each chunk header must match a header rebuilt for Addr + (i-1)*16. Only
                        ' the sixteenth chunk is rebuilt with the 128-based opcode.
                        If i = ibufErrRxParity Then
                            OpCmd = Chr(128 + ((WpAddr And 65536) \ 4096)) '(Read Flash secified number of bytes - 1 <= n <= 16)
                        Else
                            OpCmd = Chr(160 + ((WpAddr And 65536) \ 4096)) '(Read Flash Block Address - address in bits18:12)
                        End If

                        OpCmd = OpCmd & Chr(ID)
                        OpCmd = OpCmd & Chr((WpAddr And 65280) \ 256)
                        OpCmd = OpCmd & Chr(WpAddr And 255)
                        ' Any BCC or header mismatch counts one bad block and discards the whole
                        ' 256-byte read.
                        If OpCmd <> Mid(MsgData, ((i - 1) * 21) + 1, 4) Then
                            frmDownloadPrg.lblBadBlocks.Text = Val(frmDownloadPrg.lblBadBlocks.Text) + 1
                            ReadMM = ""
                            Exit For
                        End If
                        ReadMM = ReadMM & Mid(MsgData, ((i - 1) * 21) + 5, ibufErrRxParity)
                    End If
                Next i
            End If
        End If

    End Function

    Public Function WriteMM(ByRef Addr As Integer, ByRef ID As Short, ByRef DataString As String) As Boolean

        Dim MsgData, RespData, ErrCode As String
        Dim ErrCnt As Short

        WriteMM = False
        'New Error Checking
        If (Len(DataString) < 1) Or (Len(DataString) > ibufErrRxParity) Then
            Exit Function
        End If

        ' Write opcode is 192 + address bit 16 + length, with 16 sent as 0. The length must stay
        ' within 1..16.
        MsgData = Chr(192 + ((Addr And 65536) \ 4096) + (Len(DataString) And 15))
        MsgData = MsgData & Chr(ID)
        MsgData = MsgData & Chr((Addr And 65280) \ 256)
        MsgData = MsgData & Chr(Addr And 255)
        MsgData = MsgData & DataString
        MsgData = MsgData & Chr(BCCcomp(MsgData))
        '--- Responce cmd = Issued Command & Data + BCC
        ErrCode = Chr(31) & Chr(225)

        ErrCnt = 0
        Do
            ' The device answers a write with 5 bytes (header plus BCC) and no data.
            RespData = SendCommand(MsgData, PollTimeout + 100 * ErrCnt, 5)
            ErrCnt = ErrCnt + 1

        Loop While Not (RespData <> "" And RespData <> ErrCode) And ErrCnt < 5

        If ((Len(RespData) = 5) AndAlso (BCCcomp(Left(RespData, Len(RespData) - 1)) = Asc(Right(RespData, 1)))) Then
            WriteMM = True
        End If

    End Function

    '------------------------------------------------------------------------------
    ' Check Sum
    '------------------------------------------------------------------------------
    Public Function BCCcomp(ByVal Message As String) As Byte
        'Calculates Check Sum Value
        Dim i As Short
        Dim BCC As Short

        BCCcomp = 0
        If (Len(Message) = 0) Then Exit Function

        BCC = 0
        For i = 1 To Len(Message)
            BCC = BCC + Asc(Mid(Message, i, 1))
        Next i
        ' The BCC is chosen so message plus BCC sums to 0 mod 256. Bytes summing to 300 give 44,
        ' so BCC = 212 and 300 + 212 = 512.
        BCC = BCC Mod 256
        ' A zero sum returns 0 rather than 256, which would not fit in a Byte. An empty message
        ' also yields 0.
        If (BCC = 0) Then Exit Function
        BCCcomp = 256 - BCC
    End Function


    Public Function SendCommand(ByVal Command_Renamed As String, ByRef tmout As Integer, ByRef RCount As Short) As String

        Dim i As Short
        Dim tmpCount As Short
        Dim ExitNow As Boolean
        Dim ReadStr As String
        Dim Elapsed As Single
        Dim endinSecs As Boolean

        Dim barray() As Byte
        Dim buflen As Object

        '-------------------meter TCP/IP type---------------------------------------
        If (3 = GetMonitorPortType()) Then
            SendCommand = mdltcpip.SendCommand(Command_Renamed, tmout, RCount)
            Exit Function
        End If
        '----------------------------------------------------------------------------

        Dim TheseTicks As Stopwatch = Stopwatch.StartNew()
        buflen = Nothing

        On Error GoTo err_port  ' On error go to ErrHan

        ReDim barray(VB.Len(Command_Renamed))
        For i = 1 To Len(Command_Renamed)
            barray(i - 1) = Asc(Mid(Command_Renamed, i, 1))
        Next

        buflen = barray

        ReadStr = Chr(31) & Chr(225)
        ' Raise DataReceived on every byte so the buffer fills as the reply arrives.
        frmMain.commPort.ReceivedBytesThreshold = 1 ' Characters in InputQueue before firing DataArrive
        Call frmMain.commPort.DiscardOutBuffer()
        ' Cleared before the write so only bytes from this reply are counted.
        ibufInputData = ""

        frmMain.commPort.Write(barray, 0, VB.Len(Command_Renamed))

        ' The extra 0.1 s keeps a zero tmout from expiring immediately.
        Elapsed = TheseTicks.ElapsedMilliseconds() / 1000 + ((tmout) / 1000) + 0.1

        endinSecs = False
        If (Elapsed >= 86400) Then
            Elapsed = Elapsed - 86400
            endinSecs = True
        End If

        Do
            Application.DoEvents()
            tmpCount = Len(ibufInputData)

            Select Case ibufInputData
                ' The two-byte error reply ends the wait at once instead of running to the
                ' timeout. Callers then compare against it and retry.
                Case ReadStr
                    tmpCount = RCount
            End Select
            If Not (endinSecs) Then
                ExitNow = (TheseTicks.ElapsedMilliseconds / 1000 > Elapsed)
            Else
                ExitNow = ((TheseTicks.ElapsedMilliseconds / 1000 < 10000) And (TheseTicks.ElapsedMilliseconds / 1000 > Elapsed))
            End If
        Loop Until tmpCount >= RCount Or ExitNow

        ' Without the midnight wrap, a timeout returns an empty string even if a partial reply
        ' arrived.
        If Not (endinSecs) Then
            If ExitNow Then
                SendCommand = ""
                Exit Function
            End If
        End If
        SendCommand = ibufInputData
        Exit Function

        'Error Handling
err_port:
        ShowErrorMessage(Err.Number, Err.Description)
        Err.Clear() 'Clear the Error
        SendCommand = ""

    End Function

    Public Function ReadRTC(ByRef ID As Short) As String
        'Read real time clock
        'reading returns 7 Hex bytes formated "YYMMDDWhhmmss"--
        '    Where YY = Year           
        'MM=Month( 1=Jan, 2 =Feb, ...)
        '   DD=Day
        '   W=Weekday(0= Sunday,1= Monday,...)
        '   hh=hours(0 to 23)
        '   mm=minutes
        'ss=seconds
        '------------------------------------------------------------------------------
        ReadRTC = ""
        Dim MsgData, RespData, ErrCode As String
        Dim ErrCnt As Short

        ' RTC request is ":" plus the ID and its BCC. The 10-byte reply carries 2 header bytes, 7
        ' clock bytes and the BCC.
        MsgData = ":" & Chr(ID)
        MsgData = MsgData & Chr(BCCcomp(MsgData))
        '--- Responce cmd = Issued Command & Data + BCC
        ErrCode = Chr(31) & Chr(225)

        ErrCnt = 0
        Do
            RespData = SendCommand(MsgData, PollTimeout + (100 * ErrCnt), 10)
            ErrCnt = ErrCnt + 1
        Loop While Not (RespData <> "" And RespData <> ErrCode) And ErrCnt <> 5

        ' Gives up only when every attempt was empty or an error reply.
        If (ErrCnt >= 5 And (RespData = "" Or RespData = ErrCode)) Then Exit Function

        If ((Len(RespData) = 10)) Then
            If (BCCcomp(Left(RespData, Len(RespData) - 1)) = Asc(Right(RespData, 1))) Then
                ' Returns bytes 3–9, the seven clock fields, without header or BCC.
                ReadRTC = Mid(RespData, 3, 7)
            End If
        End If

    End Function

    Public Function FillVerometer(ByRef ID As Short) As Boolean
        'Fill the "bright red" warning track
        'on the Verometer*.-----------------------------------------------------------
        'Parameters:     ID         The meter ID (Field address), usually 31
        'Returns:        True       If command is successful
        '                False      If command fails
        '------------------------------------------------------------------------------

        FillVerometer = False
        Dim MsgData, RespData, ErrCode As String
        Dim ErrCnt As Short

        MsgData = "5" & Chr(ID)
        MsgData = MsgData & Chr(BCCcomp(MsgData))
        '--- Responce cmd = Issued Command & Data + BCC
        ErrCode = Chr(31) & Chr(225)

        ErrCnt = 0
        Do
            ' Three attempts at a fixed timeout. The reply is 3 bytes with the BCC last.
            RespData = SendCommand(MsgData, PollTimeout, 3)
            ErrCnt = ErrCnt + 1

        Loop While Not (RespData <> "" And RespData <> ErrCode) And ErrCnt <> 3
        If (RespData <> "" And RespData <> ErrCode) Then

            If ((Len(RespData) = 3)) Then
                If (BCCcomp(Left(RespData, Len(RespData) - 1)) = Asc(Right(RespData, 1))) Then
                    FillVerometer = True
                End If
            End If
        End If

    End Function

End Module
