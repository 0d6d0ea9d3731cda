' Opens the single shared serial port on frmMain for one of three serial roles (0, 1 or 2), or
' hands role 3 to Set_TCPServer instead. The COM number comes from the caller or from the stored
' setup for that role, and role-specific line settings are applied before the port is opened. For
' role 1 with no explicit port number, the routine talks to the modem over the open port: an
' attention check, an optional init string, then dialing, each waiting for a reply in the shared
' ibufInputData. On success it marks the link in PortStat, resets PollFails and returns True;
' every failure path returns False, showing a message unless MsgSuppress was passed.
Option Strict Off
Option Explicit On
Imports System.IO.Ports
Imports VB = Microsoft.VisualBasic
Partial Module mdlComm

	'**********************************************************************************
	' Module:  mdlComm()
	'
	' Description:  This module contains process related to the establishement of Serial Communications
	'               port either as a PC Tower Comm Port or as a connection to a modem.
	'
	'**********************************************************************************

    '**********************************************************************************
    ' Function:  OpenPort()
    '
    ' Description:  This routine will open the specified communications port based
    '               on the information contained in the Inifile(s)
    '
    ' Parameters:   Port = Port Number to be opened (Prop Port No. / Modem)
    '               PhoneNum = Phone Number to be dialed  (Optional)
    '               MsgSuppress = Any message will be suppressed if passed (Optional)
    '
    ' Return:       True if the Port was successfully Opened
    '**********************************************************************************
    Public Function OpenPort(ByRef Port As Short, Optional ByRef PortNumber As Object = Nothing, Optional ByRef PhoneNum As Object = Nothing, Optional ByRef MsgSuppress As Object = Nothing) As Boolean
        Dim sPorts As Short

        Dim iErrorNum As Integer
        Dim strErrMsg As String
        Dim strResponse As String
        Dim iLen            As Short
        Dim TimeLimit As Single
        Dim ErrorString As String
        Dim Write_Buffer() As Byte
        Dim lTemp As Object = Nothing
        Dim CodeTimer As Stopwatch
        CodeTimer = Stopwatch.StartNew

        ' Errors never raise here; instead Err.Number is tested after each group of port calls, so
        ' any new port call must be followed by such a check or its failure goes unnoticed.
        On Error Resume Next
        Err.Clear()

        OpenPort = False
        ' Only roles 0 to 3 are accepted; any other value fails at once with a generic message.
        If Port <> 0 And Port <> 1 And Port <> 2 And Port <> 3 Then
            If IsNothing(MsgSuppress) Then MsgBox("Error while processing request", MsgBoxStyle.OkOnly)
            Exit Function
        End If

        If Port <> 3 Then
            ' A caller-supplied PortNumber overrides the stored setup; otherwise role 0 and role 1
            ' ask their extract routines and role 2 reads the saved setting.
            If IsNothing(PortNumber) Then
                If Port = 0 Then sPorts = ExtractPropCommPort()
                If Port = 1 Then sPorts = ExtractModemCommPort()
                If Port = 2 Then
                    ' For role 2 an unset or "0" setting ends the call silently with False, unlike
                    ' roles 0 and 1, whose 0 result shows the not-enabled message below.
                    If GetSetting(My.Application.Info.Title, "Settings_MM_Port", "Comm_Number", "0") = "0" Then Exit Function
                    sPorts = Val(GetSetting(My.Application.Info.Title, "Settings_MM_Port", "Comm_Number", "0"))
                End If
                ' A result of -1 from the lookup ends the call silently, while 0 means the port
                ' was never enabled and tells the user so.
                If sPorts = -1 Then Exit Function
                If sPorts = 0 Then
                    If IsNothing(MsgSuppress) Then MsgBox("The required port has not yet been enabled - use the Communications Setup window to enable the port.", MsgBoxStyle.OkOnly)
                    Exit Function
                End If
            Else
                sPorts = CShort(PortNumber)
            End If
        Else
            ' Role 3 leaves sPorts at 0 and skips the serial open below, but still reaches the
            ' success flags at the end.
            Set_TCPServer(PhoneNum, PortNumber)
        End If
        ' If comm port is still open, close it
        If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
        ' The port is closed before reconfiguring because several of these settings cannot change
        ' on an open port; clearing Err here keeps a failed close from being reported as a
        ' configuration error.
        Err.Clear()
        With frmMain.commPort
            ' Role 0 runs 9600 8N1 with no handshake or control lines and no CommShortWait delay.
            If Port = 0 Then
                .BaudRate = "9600"
                .Parity = Parity.None
                .DataBits = "8"
                .StopBits = StopBits.One
                .Handshake = Handshake.None
                .DtrEnable = False
                .RtsEnable = False

                .ReceivedBytesThreshold = 1
                CommShortWait = 0
            End If
            ' Role 1 is the modem link: same framing, but RTS/CTS handshaking with DTR and RTS
            ' raised, and CommShortWait set to 50 for the shared code that uses it.
            If Port = 1 Then
                .BaudRate = "9600"
                .Parity = Parity.None
                .DataBits = "8"
                .StopBits = StopBits.One
                .Handshake = Handshake.RequestToSend
                .DtrEnable = True
                .RtsEnable = True
                CommShortWait = 50
            End If
            ' Role 2 uses 115200 baud with no handshake.
            If Port = 2 Then
                .BaudRate = "115200"
                .Parity = Parity.None
                .DataBits = "8"
                .StopBits = StopBits.One
                .Handshake = Handshake.None
                .DtrEnable = False
                .RtsEnable = False
                CommShortWait = 0
            End If

        End With
        ' A single check covers the whole With block, so a failure in any one setting aborts the
        ' open and closes the port.
        If Err.Number <> 0 Then
            iErrorNum = Err.Number
            strErrMsg = Err.Description
            Err.Clear()
            If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
            Err.Clear()
            If IsNothing(MsgSuppress) Then ShowErrorMessage(iErrorNum, strErrMsg)
            Exit Function
        End If

        ' The name is built from the number, e.g. sPorts 4 gives "COM4".
        frmMain.commPort.PortName = "COM" & CStr(sPorts)

        If Err.Number <> 0 Then
            iErrorNum = Err.Number
            strErrMsg = Err.Description
            Err.Clear()
            If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
            Err.Clear()

            If IsNothing(MsgSuppress) Then ShowErrorMessage(iErrorNum, strErrMsg)
            Exit Function
        End If

        ' Open Port for Communications
        If Port <> 3 Then
            frmMain.commPort.Open()

            If Err.Number <> 0 Then
                iErrorNum = Err.Number
                strErrMsg = Err.Description
                Err.Clear()
                If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                Err.Clear()

                If IsNothing(MsgSuppress) Then ShowErrorMessage(iErrorNum, strErrMsg)
                Exit Function
            End If

            ' Dialing happens only for role 1 when no explicit port number was given; a role 1
            ' call with a PortNumber gets modem line settings but no AT exchange.
            If Port = 1 And IsNothing(PortNumber) Then
                If IsNothing(MsgSuppress) Then frmConnect.lblStatus.Text = "Establishing contact with Modem"

                ' Modem should respond with "OK"
                ErrorString = "AT" & Chr(13)
                ' ReDim with Len gives one byte more than the text; for "AT"+CR that is 4 bytes,
                ' but only the first 3 are written below.
                ReDim Write_Buffer(Len(ErrorString))
                For iLen = 1 To Len(ErrorString)
                    Write_Buffer(iLen - 1) = Asc(Mid(ErrorString, iLen, 1))
                Next
                Array.Copy(Write_Buffer, lTemp, Write_Buffer.Length)
                ibufInputData = ""
                frmMain.commPort.DiscardOutBuffer()
                frmMain.commPort.Write(Write_Buffer, 0, Len(ErrorString))

                ' The wait is 25 times PollTimeout milliseconds, added to the seconds elapsed
                ' since the call began; e.g. PollTimeout 200 gives 5 seconds.
                TimeLimit = CodeTimer.ElapsedMilliseconds / 1000 + ((2500 / 100) * PollTimeout / 1000)
                ' Keeps the limit inside a 24-hour count of seconds by subtracting 86400.
                If TimeLimit >= 86400 Then TimeLimit = TimeLimit - 86400
                System.Windows.Forms.Application.DoEvents()
                ' The reply is noticed only if ibufInputData grows while DoEvents handles pending
                ' events; the loop also ends if the port was closed meanwhile or the time limit
                ' passes.
                Do Until InStr(LCase(ibufInputData), "ok") > 0 Or Not frmMain.commPort.IsOpen Or _
                    CodeTimer.ElapsedMilliseconds / 1000 >= TimeLimit
                    System.Windows.Forms.Application.DoEvents()
                Loop
                ' A port closed during the wait counts as an abort: False is returned without a
                ' message or a close.
                If Not frmMain.commPort.IsOpen Then
                    Err.Clear()
                    Exit Function   ' Abort detected - bail out
                End If

                ' Verify that modem's response was ok
                If InStr(LCase(ibufInputData), "ok") <= 0 Then
                    Err.Clear()
                    If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                    Err.Clear()
                    If IsNothing(MsgSuppress) Then MsgBox("Error establishing connection with modem!" & vbCrLf _
                        & "Modem Resonse: " & ibufInputData, MsgBoxStyle.OkOnly)
                    Exit Function
                End If

                ' A fixed 2-second pause follows each successful exchange before the next command.
                mSecPause(2000) ' Give the modem time to settle


                ' Send the modem initialization string (if any)
                If IsNothing(MsgSuppress) Then frmConnect.lblStatus.Text = "Initializing Modem"
                ' An empty init string skips the whole init exchange and goes straight to the
                ' pause and dialing.
                ErrorString = GetInitializationString()
                If ErrorString <> "" Then
                    ReDim Write_Buffer(Len(ErrorString))
                    For iLen = 1 To Len(ErrorString)
                        Write_Buffer(iLen - 1) = Asc(Mid(ErrorString, iLen, 1))
                    Next
                    Array.Copy(Write_Buffer, lTemp, Write_Buffer.Length)
                    ibufInputData = ""
                    frmMain.commPort.DiscardOutBuffer()
                    frmMain.commPort.Write(Write_Buffer, 0, Len(ErrorString))

                    TimeLimit = CodeTimer.ElapsedMilliseconds / 1000 + ((2500 / 100) * PollTimeout / 1000)
                    If TimeLimit >= 86400 Then TimeLimit = TimeLimit - 86400
                    System.Windows.Forms.Application.DoEvents()
                    Do Until InStr(LCase(ibufInputData), "ok") > 0 Or Not frmMain.commPort.IsOpen Or _
                        CodeTimer.ElapsedMilliseconds / 1000 >= TimeLimit
                        System.Windows.Forms.Application.DoEvents()
                    Loop
                    If Not frmMain.commPort.IsOpen Then
                        Err.Clear()
                        Exit Function   ' Abort detected - bail out
                    End If

                    ' Verify that modem's response was ok
                    If InStr(LCase(ibufInputData), "ok") <= 0 Then
                        Err.Clear()
                        If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                        Err.Clear()
                        strResponse = ""
                        ' On a failed init the reply is shown as comma-separated hex codes, e.g.
                        ' CR, LF, "E" becomes "D,A,45", so control characters become visible.
                        For iLen = 1 To VB.Len(ibufInputData)
                            strResponse = strResponse + Hex(Asc(VB.Mid(ibufInputData, iLen, 1)))
                            If iLen <> VB.Len(ibufInputData) Then strResponse = strResponse & ","
                        Next iLen
                        If IsNothing(MsgSuppress) Then MsgBox("Error establishing connection with modem!" & vbCrLf _
                            & "Modem Resonse: " & vbCr & strResponse, MsgBoxStyle.OkOnly)
                        Exit Function
                    End If
                End If
                mSecPause(2000) ' Give the modem time to settle

                ' Send the dialing sequence
                If IsNothing(MsgSuppress) Then frmConnect.lblStatus.Text = "Dialing Phone Number"
                ' A "p" anywhere in PhoneNum, either case, selects plain ATD so the number's own
                ' prefix decides the dial mode; e.g. "P123" sends "ATDP123" and "123" sends
                ' "ATDT123", each ending in CR.
                If InStr(1, PhoneNum, "p", CompareMethod.Text) <= 0 Then
                    ErrorString = "ATDT" & PhoneNum + Chr(13)
                Else
                    ErrorString = "ATD" & PhoneNum + Chr(13)
                End If
                ReDim Write_Buffer(Len(ErrorString))
                For iLen = 1 To Len(ErrorString)
                    Write_Buffer(iLen - 1) = Asc(Mid(ErrorString, iLen, 1))
                Next
                Array.Copy(Write_Buffer, lTemp, Write_Buffer.Length)
                ibufInputData = ""
                frmMain.commPort.DiscardOutBuffer()
                frmMain.commPort.Write(Write_Buffer, 0, Len(ErrorString))

                ' Use Time-Limit to avoid possible endless loop
                TimeLimit = CodeTimer.ElapsedMilliseconds / 1000 + 75
                ' Dialing allows a fixed 75 seconds rather than a PollTimeout-based wait, with the
                ' same 24-hour wrap.
                If TimeLimit > 86400 Then TimeLimit = TimeLimit - 86400
                System.Windows.Forms.Application.DoEvents()
                ' The remote side is taken as answered once the text "connect" appears anywhere in
                ' the reply, in any case.
                Do Until InStr(LCase(ibufInputData), "connect") > 0 Or Not frmMain.commPort.IsOpen Or CodeTimer.ElapsedMilliseconds / 1000 >= TimeLimit
                    System.Windows.Forms.Application.DoEvents()
                Loop
                If Not frmMain.commPort.IsOpen Then
                    ' Abort detected - bail out
                    Err.Clear()
                    Exit Function
                End If
                ' No "connect" before the deadline closes the port and shows whatever the modem
                ' returned.
                If InStr(LCase(ibufInputData), "connect") <= 0 Then
                    Err.Clear()
                    If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                    Err.Clear()
                    If IsNothing(MsgSuppress) Then MsgBox("Error establishing connection with remote modem!" & vbCrLf _
                        & "Modem Resonse: " & ibufInputData, MsgBoxStyle.OkOnly)
                    Exit Function
                End If
            End If ' Port = modem
        End If

        ' PortStat 2 and a zeroed PollFails are set only on this success path; every failure exits
        ' before reaching them.
        PortStat = 2
        PollFails = 0
        OpenPort = True
    End Function

End Module
