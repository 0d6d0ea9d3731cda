' Runs scheduled call-out tasks for a monitor, either over a directly attached port or by dialing
' out through a modem. MonTaskReady supplies the due task as a string: byte 1 holds the port or
' state, byte 2 the pause and byte 9 the task type (1 poll, 2 download). The result of MonitorPoll
' or MonitorDownload is packed into a result record and passed to AddToMonitorMsgQueue, and
' RescheduleMonTask is then told what to do with the task. The shared MonCounter throttles the
' whole routine to one pass in every 75 calls.
Partial Module mdlComm

    'Call Outs

    Private Sub CallOutMonitor()

        ' Each failing statement is skipped rather than raised, so a bad poll, dial or lookup
        ' cannot stop the routine; later lines simply see whatever the variables last held.
        On Error Resume Next

        Dim Temp As String
        Dim Msg, FullMsg, TimeStamp, TelNum As String
        Dim UseModem As Boolean
        Dim Port, Pause, State, I As Short
        Call Err.Clear()

        'Reduce Call Out Count
        MonCounter = MonCounter - 1

        'Check for port 75 seconds
        If (MonCounter <= 0 Or MonCounter > 75) Then

            ' Work happens only when the countdown reaches zero, or when it is found above 75. For
            ' example, a counter of 1 becomes 0, the task runs and the counter is reset, so the
            ' next 74 calls only count down.
            MonCounter = 75

            'Get Monitor MonTaskReady Return State, Port, Pause
            Temp = MonTaskReady()
            ' An empty string means no task is due and nothing else happens on this pass.
            If Temp <> "" Then
                'MonPortType = 0 If using COM Port 1
                'MonPortType = 1 If using Modem
                If MonPortType = 0 Then
                    ' Direct-port mode: a type 1 task is a poll. Byte 1 is passed as the state and
                    ' byte 2 as the pause.
                    If Asc(Mid(Temp, 9, 1)) = 1 Then
                        State = Asc(Left(Temp, 1))
                        Pause = Asc(Mid(Temp, 2, 1))
                        Msg = MonitorPoll(State, Pause)
                        ' A reply longer than one character is poll data. A single character is a
                        ' result code from the poll, and an empty reply means no answer.
                        If Len(Msg) > 1 Then
                            TimeStamp = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                            ' Each record is laid out as task type, result code (1 for success),
                            ' then six bytes read by position from the "HH:mm MM/dd/yyyy" text:
                            ' hour, minute, month, day, the first two year digits and the last
                            ' two. A time of 09:30 gives Chr(9) and Chr(30) as the first two of
                            ' these bytes. Poll data follows only on success.
                            FullMsg = Chr(1) & Chr(1)
                            FullMsg = FullMsg & Chr(Val(Left$(TimeStamp, 2))) & Chr(Val(Mid$(TimeStamp, 4, 2)))
                            FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 7, 2))) & Chr(Val(Mid$(TimeStamp, 10, 2)))
                            FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 13, 2))) & Chr(Val(Right$(TimeStamp, 2)))
                            Call AddToMonitorMsgQueue(FullMsg & Msg)
                            Pause = 0
                            State = 2
                            ' In this direct branch the first argument is always 0. The second is
                            ' 2 whenever the device answered and 1 only when nothing came back.
                            Call RescheduleMonTask(Pause, State)
                        Else
                            TimeStamp = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                            FullMsg = Chr(1)
                            ' The single returned character becomes the result code itself. An
                            ' empty reply is recorded as code 2.
                            If Len(Msg) = 1 Then
                                FullMsg = FullMsg & Msg
                            Else
                                FullMsg = FullMsg & Chr(2)
                            End If
                            FullMsg = FullMsg & Chr(Val(Left$(TimeStamp, 2))) & Chr(Val(Mid$(TimeStamp, 4, 2)))
                            FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 7, 2))) & Chr(Val(Mid$(TimeStamp, 10, 2)))
                            FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 13, 2))) & Chr(Val(Right$(TimeStamp, 2)))
                            Call AddToMonitorMsgQueue(FullMsg)
                            If Len(Msg) = 1 Then
                                State = 0
                                Pause = 2
                                Call RescheduleMonTask(State, Pause)
                            Else
                                Pause = 0
                                State = 1
                                Call RescheduleMonTask(Pause, State)
                            End If
                        End If
                    End If
                    ' Both type checks read the same byte of the unchanged Temp, so at most one of
                    ' them runs on a pass.
                    If Asc(Mid(Temp, 9, 1)) = 2 Then
                        State = Asc(Left(Temp, 1))
                        Pause = Asc(Mid(Temp, 2, 1))
                        Msg = MonitorDownload(State, Pause)
                        ' The words ABORT, MISSING and PASSWORD are failure markers, not download
                        ' data, so they are excluded from the success path.
                        If Msg <> "" And Msg <> "ABORT" And Msg <> "MISSING" And Msg <> "PASSWORD" Then
                            TimeStamp = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                            FullMsg = Chr(2) & Chr(1)
                            FullMsg = FullMsg & Chr(Val(Left$(TimeStamp, 2))) & Chr(Val(Mid$(TimeStamp, 4, 2)))
                            FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 7, 2))) & Chr(Val(Mid$(TimeStamp, 10, 2)))
                            FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 13, 2))) & Chr(Val(Right$(TimeStamp, 2)))
                            Call AddToMonitorMsgQueue(FullMsg & Msg)
                            Pause = 0
                            State = 2
                            Call RescheduleMonTask(Pause, State)
                        Else
                            TimeStamp = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                            FullMsg = Chr(2)
                            ' Failure codes are 3 for ABORT, 4 for MISSING and 5 for PASSWORD. An
                            ' empty result falls through to code 2.
                            Select Case Msg
                                Case "ABORT"
                                    FullMsg = FullMsg & Chr(3)
                                Case "MISSING"
                                    FullMsg = FullMsg & Chr(4)
                                Case "PASSWORD"
                                    FullMsg = FullMsg & Chr(5)
                                Case Else
                                    FullMsg = FullMsg & Chr(2)
                            End Select
                            FullMsg = FullMsg & Chr(Val(Left$(TimeStamp, 2))) & Chr(Val(Mid$(TimeStamp, 4, 2)))
                            FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 7, 2))) & Chr(Val(Mid$(TimeStamp, 10, 2)))
                            FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 13, 2))) & Chr(Val(Right$(TimeStamp, 2)))
                            Call AddToMonitorMsgQueue(FullMsg)
                            ' Only an empty download result leads to 0 and 1. Any of the named
                            ' failures still leads to 0 and 2.
                            If Msg = "" Then
                                State = 0
                                Pause = 1
                                Call RescheduleMonTask(State, Pause)
                            Else
                                Pause = 0
                                State = 2
                                Call RescheduleMonTask(Pause, State)
                            End If
                        End If
                    End If
                End If
                ' Modem mode dials the connection for the task's port and can handle several tasks
                ' on that one call.
                If MonPortType = 1 Then
                    ' The port is closed first so that OpenPort can reopen it for dialing.
                    If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                    ' Byte 1 of the task string selects which dial string is used.
                    TelNum = Trim(GetConnectionDialString(Asc(Mid(Temp, 1, 1))))
                    If OpenPort(1, Nothing, TelNum, True) = False Then
                        'Error Connecting
                        TimeStamp = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                        ' When dialing fails, the record copies the task type from byte 9 and uses
                        ' result code 2, with no data attached.
                        FullMsg = Chr(Asc(Mid(Temp, 9, 1))) & Chr(2)
                        FullMsg = FullMsg & Chr(Val(Left$(TimeStamp, 2))) & Chr(Val(Mid$(TimeStamp, 4, 2)))
                        FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 7, 2))) & Chr(Val(Mid$(TimeStamp, 10, 2)))
                        FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 13, 2))) & Chr(Val(Right$(TimeStamp, 2)))
                        Call AddToMonitorMsgQueue(FullMsg)
                        'Set Call Out To Fail
                        State = 0
                        Pause = 1
                        Call RescheduleMonTask(State, Pause)
                        ' Leaving here skips the task loop, so no task on this port is attempted
                        ' on this pass.
                        Exit Sub
                    End If
                    ' UseModem serves only as the loop's exit flag in this branch.
                    UseModem = False
                    Port = Asc(Mid(Temp, 1, 1))
                    I = 0
                    Do
                        Msg = ""
                        ' The type and pause are read from Temp again on every pass, so each task
                        ' on the connection is dispatched by its own bytes.
                        If Asc(Mid(Temp, 9, 1)) = 1 Then
                            Pause = Asc(Mid(Temp, 2, 1))
                            ' In modem mode the port number from byte 1 takes the place of the
                            ' state argument that the direct branch passes.
                            Msg = MonitorPoll(Port, Pause)
                            If Len(Msg) > 1 Then
                                'Good Poll Send Msg and Set Call Out To OK
                                TimeStamp = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                                FullMsg = Chr(1) & Chr(1)
                                FullMsg = FullMsg & Chr(Val(Left$(TimeStamp, 2))) & Chr(Val(Mid$(TimeStamp, 4, 2)))
                                FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 7, 2))) & Chr(Val(Mid$(TimeStamp, 10, 2)))
                                FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 13, 2))) & Chr(Val(Right$(TimeStamp, 2)))
                                Call AddToMonitorMsgQueue(FullMsg & Msg)
                                Pause = 2
                                ' In this loop the second argument is 2 for a good poll or a
                                ' single-character code, and 1 for an empty reply.
                                Call RescheduleMonTask(I, Pause)
                            Else
                                'Bad poll
                                TimeStamp = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                                FullMsg = Chr(1)
                                If Len(Msg) = 1 Then
                                    FullMsg = FullMsg & Msg
                                Else
                                    FullMsg = FullMsg & Chr(2)
                                End If
                                FullMsg = FullMsg & Chr(Val(Left$(TimeStamp, 2))) & Chr(Val(Mid$(TimeStamp, 4, 2)))
                                FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 7, 2))) & Chr(Val(Mid$(TimeStamp, 10, 2)))
                                FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 13, 2))) & Chr(Val(Right$(TimeStamp, 2)))
                                Call AddToMonitorMsgQueue(FullMsg)
                                If Len(Msg) = 1 Then
                                    Pause = 2
                                    Call RescheduleMonTask(I, Pause)
                                Else
                                    Pause = 1
                                    Call RescheduleMonTask(I, Pause)
                                End If
                            End If
                        End If
                        If Asc(Mid(Temp, 9, 1)) = 2 Then
                            Pause = Asc(Mid(Temp, 2, 1))
                            Msg = MonitorDownload(Port, Pause)
                            ' The same failure markers as in the direct branch decide between the
                            ' data record and the failure record.
                            If Msg <> "" And Msg <> "ABORT" And Msg <> "MISSING" And Msg <> "PASSWORD" Then
                                TimeStamp = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                                FullMsg = Chr(2) & Chr(1)
                                FullMsg = FullMsg & Chr(Val(Left$(TimeStamp, 2))) & Chr(Val(Mid$(TimeStamp, 4, 2)))
                                FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 7, 2))) & Chr(Val(Mid$(TimeStamp, 10, 2)))
                                FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 13, 2))) & Chr(Val(Right$(TimeStamp, 2)))
                                Call AddToMonitorMsgQueue(FullMsg & Msg)
                                Pause = 2
                                Call RescheduleMonTask(I, Pause)
                            Else
                                'Bad poll
                                TimeStamp = bralalixFormat(Now, "HH:mm MM/dd/yyyy")
                                FullMsg = Chr(2)
                                Select Case Msg
                                    Case "ABORT"
                                        FullMsg = FullMsg & Chr(3)
                                    Case "MISSING"
                                        FullMsg = FullMsg & Chr(4)
                                    Case "PASSWORD"
                                        FullMsg = FullMsg & Chr(5)
                                    Case Else
                                        FullMsg = FullMsg & Chr(2)
                                End Select
                                FullMsg = FullMsg & Chr(Val(Left$(TimeStamp, 2))) & Chr(Val(Mid$(TimeStamp, 4, 2)))
                                FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 7, 2))) & Chr(Val(Mid$(TimeStamp, 10, 2)))
                                FullMsg = FullMsg & Chr(Val(Mid$(TimeStamp, 13, 2))) & Chr(Val(Right$(TimeStamp, 2)))
                                Call AddToMonitorMsgQueue(FullMsg)
                                ' Any named failure reschedules with 2, and only an empty result
                                ' reschedules with 1.
                                If Msg <> "" Then
                                    Pause = 2
                                    Call RescheduleMonTask(I, Pause)
                                Else
                                    Pause = 1
                                    Call RescheduleMonTask(I, Pause)
                                End If
                            End If
                        End If
                        ' A return of 0 or less ends the loop. Otherwise another task runs on the
                        ' same connection without redialing. An error in the lookup is skipped by
                        ' Resume Next and leaves -1, which also ends it.
                        I = -1
                        I = ModemMonTaskReady(Port, Temp) - 1
                        If I < 0 Then UseModem = True
                    Loop Until UseModem = True
                    ' The connection is closed once the loop ends, whether it ended through the
                    ' lookup's return value or through an error in the lookup.
                    If frmMain.commPort.IsOpen Then frmMain.commPort.Close()
                End If
            End If
        End If

    End Sub

End Module
