Option Strict Off
Option Explicit On

Imports FTD2XX_NET
Imports FTD2XX_NET.FTDI
Imports MccDaq
Imports System.Threading
Imports System.IO.Ports

Partial Module mdlComm

#Region "                                                     SERIAL ALARM POLL SECTION                          "
    'Process Incoming Alarm Reported by serial ACK/NAK
    Private Sub ProcessIncomingAlarm()
        ' Each path through this routine queues exactly one monitor message. On success the status
        ' byte is 1 and the poll data follows. On failure it is 2, or a one-character poll result.
        ' The port is closed on every path that finds it open.
        Dim retstring As String
        Dim CrntChkSum As Byte
        Dim BcastString As String
        Dim i As Short
        Dim tmrStart As Single
        Dim retChar As String
        Dim NakString As String
        Dim RiU As Short
        Dim String1 As String
        Dim String2 As String
        Dim stopWatch1 As Stopwatch
        Dim outstr As String
        Dim outarray() As Byte

        stopWatch1 = Stopwatch.StartNew 'replaces VB Timer function which doesn't work for > 24 hrs
        outstr = "ATA" & Chr(13)
        ' ReDim gives Len(outstr)+1 elements, but only the first Len(outstr) bytes are written to
        ' the port, so the extra element is never sent.
        ReDim outarray(Len(outstr))
        For i = 1 To Len(outstr)
            outarray(i - 1) = CByte(Asc(Mid(outstr, i, 1)))
        Next

        ' Cleared before the ATA is sent so that text left from an earlier exchange cannot satisfy
        ' the "connect" test below.
        ibufInputData = ""

        'send the ATA<CR>
        frmMain.commPort.DiscardOutBuffer()
        frmMain.commPort.Write(outarray, 0, Len(outstr))

        ' Deadline in seconds from the stopwatch start. PollTimeout is scaled by 60, so
        ' PollTimeout 500 gives a 30 second wait.
        tmrStart = stopWatch1.ElapsedMilliseconds / 1000 + 60.0 * PollTimeout / 1000
        If tmrStart >= 86400 Then tmrStart = tmrStart - 86400
        Application.DoEvents()
        ' DoEvents lets the serial receive handler append to ibufInputData. The match is
        ' case-insensitive and at any position, so "CONNECT" or "connecting" both end the wait.
        Do Until InStr(LCase(ibufInputData), "connect") > 0 Or Not frmMain.commPort.IsOpen Or stopWatch1.ElapsedMilliseconds / 1000 >= tmrStart

            'wait until "CONNECTING" received or serial port closed or end of timeout
            Application.DoEvents()
        Loop

        'Exit if serial port was closed.
        If Not frmMain.commPort.IsOpen Then
            'Serial port was closed.
            Call Err.Clear()
            ' Message layout is Chr(3), a status byte, then six bytes whose codes are hour,
            ' minute, month, day, the first two year digits and the last two year digits. The Mid
            ' offsets depend on the fixed-width "HH:mm MM/dd/yyyy" layout. At 14:05 the first two
            ' time bytes are Chr(14) and Chr(5).
            String1 = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
            '----------------------------------------------------------------------
            String2 = Chr(3) & Chr(2)
            ' Val turns the two digit characters into a number, so the byte carries the value, not
            ' the digit text.
            String2 = String2 & Chr(Val(Left(String1, 2)))
            String2 = String2 & Chr(Val(Mid(String1, 4, 2)))
            String2 = String2 & Chr(Val(Mid(String1, 7, 2)))
            String2 = String2 & Chr(Val(Mid(String1, 10, 2)))
            String2 = String2 & Chr(Val(Mid(String1, 13, 2)))
            String2 = String2 & Chr(Val(Right(String1, 2)))
            BcastString = String2
            Call AddToMonitorMsgQueue(BcastString)
            Exit Sub
        Else
            'Did we get "CONNECTING"?

            If InStr(LCase(ibufInputData), "connect") > 0 Then
                '-----------------------------------------------------
                'a bug in GarreVel MMNA card stops the card from working after a
                'portalert set or normal condition monitor command sequence. 
                'Still haven't solved it, so here's a workaround:
                Call mSecPause(2000)
                '-----------------------------------------------------

                'yes, good. ready to start polling
                NakString = Chr(31) & Chr(225)
                ' Up to 10 tries, with the second argument growing by 100 per try. PollTimeout 500
                ' gives 1000, 1100 and so on up to 1900.
                i = 0
                'end any previous alarm polling sequence
                retChar = "6" & Chr(0)
                retChar = retChar & Chr(BCCcomp(retChar))
                Do
                    'now actually send the command to the serial port
                    retstring = SendCommand(retChar, 2 * PollTimeout + 100 * i, 3)
                    i = i + 1
                Loop Until retstring <> "" And retstring <> NakString Or i = 10
                ' A NAK on the last try is not caught here. Its two characters fail the length
                ' test below.
                If i >= 10 And retstring = "" Then
                    '--------------------------------------------------
                    'didn't get response to disable alarm polling request
                    'close communications and go on to next comm. interface
                    Call Err.Clear()
                    If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                    Call Err.Clear()
                    String1 = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                    '----------------------------------------------------------------------
                    String2 = Chr(3) & Chr(2)
                    String2 = String2 & Chr(Val(Left(String1, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 4, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 7, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 10, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 13, 2)))
                    String2 = String2 & Chr(Val(Right(String1, 2)))
                    BcastString = String2
                    Call AddToMonitorMsgQueue(BcastString)
                    Exit Sub
                End If
                ' A valid reply is three characters: "7", the unit address, and one more byte.
                If Len(retstring) <> 3 Then
                    '-----------------------------------------------------------------
                    'this should never happen. received a stuck character or corrupted string
                    'from the card (not 2 seconds after the ACK that says we broke it into CONNECTING mode.
                    'Bypass and try it again next time through the main loop
                    Call Err.Clear()
                    If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                    Call Err.Clear()
                    String1 = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                    '----------------------------------------------------------------------
                    String2 = Chr(3) & Chr(2)
                    String2 = String2 & Chr(Val(Left(String1, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 4, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 7, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 10, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 13, 2)))
                    String2 = String2 & Chr(Val(Right(String1, 2)))
                    BcastString = String2
                    Call AddToMonitorMsgQueue(BcastString)
                    Exit Sub
                End If
                If Left(retstring, 1) <> "7" Then
                    '-----------------------------------------------------------------
                    'this should never happen. received an invalid response from the 
                    'alarm polling request string
                    'Bypass and try it again next time through the main loop
                    Call Err.Clear()
                    If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                    Call Err.Clear()
                    String1 = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                    '----------------------------------------------------------------------
                    String2 = Chr(3) & Chr(2)
                    String2 = String2 & Chr(Val(Left(String1, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 4, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 7, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 10, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 13, 2)))
                    String2 = String2 & Chr(Val(Right(String1, 2)))
                    BcastString = String2
                    Call AddToMonitorMsgQueue(BcastString)
                    Exit Sub
                End If
                ' The address taken from the reply, not a configured unit ID, is used for the poll
                ' and for the closing "7" command.
                RiU = Asc(Mid(retstring, 2, 1))
                i = 0
                ' AlarmPoll is tried up to four times.
                Do 'get flag/chan byte(s)
                    '-------------------------------------------
                    'encountered a bug with GarreVel serial card - encrypted looks like a unit address.
                    'so added code to allow ack byte to be an encrypted condition
                    BcastString = AlarmPoll(RiU)
                    i = i + 1
                Loop Until BcastString <> "" Or i > 3
                ' A one-character poll result is reported in the status position instead of 2.
                If Len(BcastString) <= 1 Then
                    '------------------------------------------------
                    'didn't get a response to the alarm poll request.
                    'dump the channel and go on to the next comm. interface
                    Call Err.Clear()
                    If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                    Call Err.Clear()
                    String1 = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                    '----------------------------------------------------------------------
                    String2 = Chr(3)
                    If Len(BcastString) = 1 Then
                        String2 = String2 & BcastString
                    Else
                        String2 = String2 & Chr(2)
                    End If
                    String2 = String2 & Chr(Val(Left(String1, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 4, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 7, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 10, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 13, 2)))
                    String2 = String2 & Chr(Val(Right(String1, 2)))
                    BcastString = String2
                    Call AddToMonitorMsgQueue(BcastString)
                    Exit Sub
                End If
                '----------------------------------------------------------------
                'end alarm polling via serial port with the 7 RiU<checksum>

                retChar = "7" & Chr(RiU)
                retChar = retChar & Chr(BCCcomp(retChar))
                ' The closing command sends the reply's address back with its check byte. Up to
                ' five tries, the second argument being PollTimeout plus 100 per try.
                i = 0
                Do 'try to end polling sequence
                    'now actually send the command to the serial port
                    retstring = SendCommand(retChar, PollTimeout + 100 * i, 3)
                    i = i + 1
                Loop Until retstring <> "" And retstring <> NakString Or i = 5
                If retstring = "" Or retstring = NakString Then
                    '-------------------------------------------------------------------------
                    'didn't get a response to this the disable polling request
                    'bypass this channel and go on to the next comm interface
                    Call Err.Clear()
                    If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                    Call Err.Clear()
                    String1 = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                    '----------------------------------------------------------------------
                    String2 = Chr(3) & Chr(2)
                    String2 = String2 & Chr(Val(Left(String1, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 4, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 7, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 10, 2)))
                    String2 = String2 & Chr(Val(Mid(String1, 13, 2)))
                    String2 = String2 & Chr(Val(Right(String1, 2)))
                    BcastString = String2
                    Call AddToMonitorMsgQueue(BcastString)
                    Exit Sub
                End If
                Call Err.Clear()
                If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                Call Err.Clear()
                String1 = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                '----------------------------------------------------------------------
                String2 = Chr(3) & Chr(1)
                String2 = String2 & Chr(Val(Left(String1, 2)))
                String2 = String2 & Chr(Val(Mid(String1, 4, 2)))
                String2 = String2 & Chr(Val(Mid(String1, 7, 2)))
                String2 = String2 & Chr(Val(Mid(String1, 10, 2)))
                String2 = String2 & Chr(Val(Mid(String1, 13, 2)))
                String2 = String2 & Chr(Val(Right(String1, 2)))
                ' BcastString still holds the AlarmPoll result here and is appended after the
                ' timestamp, so nothing between the poll and this line may reuse it.
                BcastString = String2 & BcastString
                Call AddToMonitorMsgQueue(BcastString)
            Else
                '------------------------------------------------
                'no "CONNECTING" before the timeout.
                'close communications and go on to next comm. interface
                Call Err.Clear()
                If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                Call Err.Clear()
                String1 = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                '----------------------------------------------------------------------
                String2 = Chr(3) & Chr(2)
                String2 = String2 & Chr(Val(Left(String1, 2)))
                String2 = String2 & Chr(Val(Mid(String1, 4, 2)))
                String2 = String2 & Chr(Val(Mid(String1, 7, 2)))
                String2 = String2 & Chr(Val(Mid(String1, 10, 2)))
                String2 = String2 & Chr(Val(Mid(String1, 13, 2)))
                String2 = String2 & Chr(Val(Right(String1, 2)))
                BcastString = String2
                Call AddToMonitorMsgQueue(BcastString)
            End If
        End If
    End Sub
    'Poll a serial communication card and report changes in alarm input states
    '   change in any alarm input state is reported to the PC
    '   change in any number of alarm input status bits forces the PC to post message regarding all biPAX units
    Public Sub SerialAlarmPoll(ByRef CIx As Short)


        ' Queues at most one message per alarming unit. Units with no ID, no valid reply, or a
        ' reply other than "7" produce nothing. This routine does not close the port.
        Dim CrntChkSum As Byte
        Dim RiUCtr As Short
        Dim UnitIdx As Short
        Dim retstring As String
        Dim retChar As String
        Dim NakString As String
        Dim BcastString As String
        Dim utility As String
        Dim RiU As Short
        Dim i As Short
        Dim t1 As String


        NakString = Chr(31) & Chr(225)
        'get the number of units on this circuit
        'if it's -1, then user has deleted all the units attached to this interface,
        'so quit out to another function
        RiUCtr = GetUnitCount(CIx)
        If RiUCtr = -1 Then Exit Sub
        'this was giving way too many false alarms and not reporting true alarms at all.
        'COMM_WAIT_FACTOR seems to be wrong, so need to take another look at it someday.
        'this version (with the nested loop for central sentry 411 cards) has never been tested.
        For UnitIdx = 1 To RiUCtr
            RiU = GetUnitID(CIx, UnitIdx)
            retstring = ""

            ' An ID of -1 leaves retstring empty, so the unit is skipped.
            If RiU <> -1 Then
                'end any previous alarm polling sequence
                retChar = "6" & CStr(Chr(RiU))
                retChar = retChar & CStr(Chr(BCCcomp(retChar)))
                i = 0
                Do
                    'now actually send the command to the serial port
                    retstring = SendCommand(retChar, PollTimeout + 100 * i, 3)
                    i = i + 1
                Loop Until retstring <> "" And retstring <> NakString Or i = 5
                ' Anything other than a three-character, non-NAK reply clears retstring so the
                ' unit is skipped.
                If Len(retstring) <> 3 Or retstring = NakString Then
                    retstring = ""
                End If
            End If
            If retstring <> "" Then
                ' 55 is "7", the same alarming reply tested in the connect sequence.
                If Asc(Left(retstring, 1)) = 55 Then
                    'device is alarming. try once to read alarm input status
                    i = 0
                    ' Up to three AlarmPoll attempts.
                    Do
                        retstring = AlarmPoll(RiU)
                        i = i + 1
                    Loop Until retstring <> "" Or i = 3
                    ' If every poll came back empty, no closing "7" is sent and nothing is queued
                    ' for this unit.
                    If Len(retstring) > 0 Then
                        ' Kept aside because retstring is reused for the closing command's reply.
                        utility = retstring
                        retChar = "7" & CStr(Chr(RiU))
                        retChar = retChar & Chr(BCCcomp(retChar))
                        i = 0
                        Do
                            'now actually send the command to the serial port
                            retstring = SendCommand(retChar, PollTimeout + 100 * i, 3)
                            i = i + 1
                        Loop Until retstring <> "" And retstring <> NakString Or i = 5
                        ' Any non-NAK reply of any length counts as acknowledged. A one-character
                        ' poll result is always reported this way, carrying that character as the
                        ' status byte.
                        If (i >= 5 And (retstring = "" Or retstring = NakString)) Or Len(utility) = 1 Then
                            t1 = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                            BcastString = Chr(3)
                            If Len(utility) = 1 Then
                                BcastString = BcastString & utility
                            Else
                                BcastString = BcastString & Chr(2)
                            End If
                            BcastString = BcastString & CStr(Chr(Val(Left(t1, 2))))
                            BcastString = BcastString & CStr(Chr(Val(Mid(t1, 4, 2))))
                            BcastString = BcastString & CStr(Chr(Val(Mid(t1, 7, 2))))
                            BcastString = BcastString & CStr(Chr(Val(Mid(t1, 10, 2))))
                            BcastString = BcastString & CStr(Chr(Val(Mid(t1, 13, 2))))
                            BcastString = BcastString & CStr(Chr(Val(Right(t1, 2))))
                        Else
                            ' Status 1, timestamp, then the poll data.
                            t1 = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                            BcastString = Chr(3)
                            BcastString = BcastString & Chr(1)
                            BcastString = BcastString & CStr(Chr(Val(Left(t1, 2))))
                            BcastString = BcastString & CStr(Chr(Val(Mid(t1, 4, 2))))
                            BcastString = BcastString & CStr(Chr(Val(Mid(t1, 7, 2))))
                            BcastString = BcastString & CStr(Chr(Val(Mid(t1, 10, 2))))
                            BcastString = BcastString & CStr(Chr(Val(Mid(t1, 13, 2))))
                            BcastString = BcastString & CStr(Chr(Val(Right(t1, 2))))
                            BcastString = BcastString & utility
                        End If
                        Call AddToMonitorMsgQueue(BcastString)
                    End If
                End If
            End If
        Next
    End Sub

#End Region

End Module
