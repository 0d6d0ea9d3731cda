' Sends single commands to one addressed unit over the serial link and polls its memory. Every
' exchange builds a frame of one command character, the unit ID as a character and a trailing
' BCCcomp check byte, then sends it through SendCommand with a timeout and an expected reply
' length. The exchange is repeated while the reply is Nothing or the two-byte error reply, and the
' result is accepted only if it has the expected length and its last byte matches BCCcomp of the
' bytes before it. StartPump chains four such exchanges in a fixed order, with CommShortWait
' pauses between them and each step depending on the previous one succeeding. FullPoll joins many
' ReadRAM, ReadRTC and ReadMM results into one 166-character record and hands it to FullUpdate.
Imports FTD2XX_NET
Imports FTD2XX_NET.FTDI

Partial Module mdlComm


    Public Function StopFillVerometer(ByRef ID As Short) As Boolean

        ' Stays False on every early GoTo getOut, so any failed check reports failure to the
        ' caller.
        Dim AnOK As Boolean = False
        Dim theCommand As String
        Dim holdData As String
        Dim RetryCount As Short
        Dim ErrReply As String

        ' The frame is command character plus ID character, and BCCcomp of those two is appended
        ' as a third character.
        theCommand = "4" & Chr(ID)
        theCommand = theCommand & Chr(BCCcomp(theCommand))
        RetryCount = 0
        ' This two-character reply is handled the same as no reply: it triggers another attempt
        ' rather than being parsed.
        ErrReply = Chr(31) & Chr(225)

        Do
            ' At most three sends are made, each with the same PollTimeout; the 3 passed in
            ' matches the reply length checked below.
            holdData = SendCommand(theCommand, PollTimeout, 3)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 3

        ' The loop can also end on the third try with a good reply, so the count alone is not
        ' enough; both the count and the reply are tested before giving up.
        If RetryCount >= 3 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut

        If Len(holdData) <> 3 Then GoTo getOut
        ' The reply's last byte must equal BCCcomp of everything before it; for a 3-character
        ' reply that is the first two characters.
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut
        AnOK = True

getOut:
        StopFillVerometer = AnOK

    End Function

    Public Function ResetStrokes(ByRef ID As Short) As Boolean

        Dim AnOK As Boolean = False
        Dim theCommand As String
        Dim holdData As String
        Dim RetryCount As Short
        Dim ErrReply As String

        ' Same single-exchange pattern as StopFillVerometer, differing only in the command
        ' character.
        theCommand = "<" & Chr(ID)
        theCommand = theCommand & Chr(BCCcomp(theCommand))
        RetryCount = 0
        ErrReply = Chr(31) & Chr(225)

        Do
            holdData = SendCommand(theCommand, PollTimeout, 3)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 3

        If RetryCount >= 3 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut

        If Len(holdData) <> 3 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut
        AnOK = True

getOut:
        ResetStrokes = AnOK

    End Function

    Public Function ResetOdorant(ByRef ID As Short) As Boolean

        Dim AnOK As Boolean = False
        Dim theCommand As String
        Dim holdData As String
        Dim RetryCount As Short
        Dim ErrReply As String

        ' Same single-exchange pattern, with three attempts at a fixed timeout.
        theCommand = "=" & Chr(ID)
        theCommand = theCommand & Chr(BCCcomp(theCommand))


        RetryCount = 0
        ErrReply = Chr(31) & Chr(225)

        Do
            holdData = SendCommand(theCommand, PollTimeout, 3)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 3

        If RetryCount >= 3 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut

        If Len(holdData) <> 3 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut

        AnOK = True

getOut:
        ResetOdorant = AnOK

    End Function

    Public Function StandbyOn(ByRef ID As Short) As Boolean

        Dim AnOK As Boolean = False
        Dim theCommand As String
        Dim holdData As String
        Dim RetryCount As Short
        Dim ErrReply As String

        theCommand = "3" & Chr(ID)
        theCommand = theCommand & Chr(BCCcomp(theCommand))

        RetryCount = 0
        ErrReply = Chr(31) & Chr(225)

        Do
            ' The timeout grows by 100 on each retry: PollTimeout, then PollTimeout+100, and so on
            ' up to PollTimeout+400 on the fifth and last attempt.
            holdData = SendCommand(theCommand, PollTimeout + (100 * RetryCount), 3)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 5

        ' Five attempts here instead of three, so the give-up test uses 5 to match the loop limit.
        If RetryCount >= 5 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut

        If Len(holdData) <> 3 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut
        AnOK = True

getOut:
        StandbyOn = AnOK

    End Function

    Public Function StandbyOff(ByRef ID As Short) As Boolean

        Dim AnOK As Boolean = False
        Dim theCommand As String
        Dim holdData As String
        Dim RetryCount As Short
        Dim ErrReply As String
        theCommand = "2" & Chr(ID)
        theCommand = theCommand & Chr(BCCcomp(theCommand))

        RetryCount = 0
        ErrReply = Chr(31) & Chr(225)

        Do
            holdData = SendCommand(theCommand, PollTimeout + (100 * RetryCount), 3)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 5

        If RetryCount >= 5 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut

        If Len(holdData) <> 3 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut
        AnOK = True

getOut:
        StandbyOff = AnOK

    End Function

    Public Function SoftStandbyOn(ByRef ID As Short) As Boolean

        Dim AnOK As Boolean = False
        Dim theCommand As String
        Dim holdData As String
        Dim RetryCount As Short
        Dim ErrReply As String
        theCommand = "!" & Chr(ID)
        theCommand = theCommand & Chr(BCCcomp(theCommand))

        RetryCount = 0
        ErrReply = Chr(31) & Chr(225)

        Do
            holdData = SendCommand(theCommand, PollTimeout + (100 * RetryCount), 3)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 5

        If RetryCount >= 5 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut

        If Len(holdData) <> 3 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut
        ' Beyond length and check byte, the reply's first byte must be "!", the same character
        ' this command was sent with.
        If Asc(Left(holdData, 1)) <> Asc("!") Then GoTo getOut
        AnOK = True

getOut:
        SoftStandbyOn = AnOK

    End Function

    Public Function SoftStandbyOff(ByRef ID As Short) As Boolean

        Dim AnOK As Boolean = False
        Dim theCommand As String
        Dim holdData As String
        Dim RetryCount As Short
        Dim ErrReply As String
        theCommand = " " & Chr(ID)
        theCommand = theCommand & Chr(BCCcomp(theCommand))
        RetryCount = 0
        ErrReply = Chr(31) & Chr(225)

        Do
            holdData = SendCommand(theCommand, PollTimeout + (100 * RetryCount), 3)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 5

        If RetryCount >= 5 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut

        If Len(holdData) <> 3 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut
        ' The reply's first byte must equal ibufErrTxFull; a correctly framed reply with any other
        ' first byte still returns False.
        If Asc(Left(holdData, 1)) <> ibufErrTxFull Then GoTo getOut
        AnOK = True

getOut:
        SoftStandbyOff = AnOK

    End Function

    Public Function StopPump(ByRef ID As Short) As Boolean

        Dim AnOK As Boolean = False
        Dim theCommand As String
        Dim holdData As String
        Dim RetryCount As Short
        Dim ErrReply As String

        ' Same three-attempt single exchange as StopFillVerometer, with its own command character.
        theCommand = "0" & Chr(ID)
        theCommand = theCommand & Chr(BCCcomp(theCommand))
        RetryCount = 0
        ErrReply = Chr(31) & Chr(225)

        Do
            holdData = SendCommand(theCommand, PollTimeout, 3)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 3

        If RetryCount >= 3 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut

        If Len(holdData) <> 3 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut
        AnOK = True

getOut:
        StopPump = AnOK

    End Function

    Public Function StartPump(ByRef ID As Short) As Boolean

        Dim AnOK As Boolean = False
        Dim theCommand As String
        Dim holdData As String
        Dim RetryCount As Short
        Dim holdByte As Byte
        Dim ErrReply As String
        ' Left(AssocData, 1) is used further down, so an empty AssocData ends here and the
        ' function returns its default False.
        If Len(AssocData) = 0 Then Exit Function
        'pick the proper pots value based on the config flags
        'Write to the pots
        theCommand = "a" & Chr(ID) & Chr(1) & "b"
        ' First step: an "a" request whose reply is 6 characters long; its fifth character becomes
        ' the base of the value written in the next step.
        theCommand = theCommand & Chr(BCCcomp(theCommand))
        RetryCount = 0
        ErrReply = Chr(31) & Chr(225)
        Do
            holdData = SendCommand(theCommand, PollTimeout + (RetryCount * 100), 6)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 3

        ' A failure at any of the four steps skips every later step, so the later registers are
        ' written only after the earlier ones succeeded.
        If RetryCount >= 3 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut

        If Len(holdData) <> 6 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut

        ' CommShortWait pauses separate each exchange from the next.
        mSecPause(CommShortWait)

        'Write to the Q register
        holdByte = Asc(Mid(holdData, 5, 1))
        ' Clears bit 4 (&H10) of the byte read back, then ORs in the first character of AssocData;
        ' for example &H3F becomes &H2F, and an AssocData byte of &H10 turns it back into &H3F.
        holdByte = holdByte And &HEF
        holdByte = holdByte Or Asc(Left(AssocData, 1))
        theCommand = "q" & Chr(ID) & Chr(1) & "b" & Chr(holdByte)
        theCommand = theCommand & Chr(BCCcomp(theCommand))
        RetryCount = 0
        Do
            ' The "q" write echoes a 5-character reply, so 5 is both the expected length here and
            ' the length checked below.
            holdData = SendCommand(theCommand, PollTimeout + (RetryCount * 100), 5)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 5

        If RetryCount >= 5 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut
        If Len(holdData) <> 5 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut

        mSecPause(CommShortWait)

        'Write to the X register
        theCommand = ">" & Chr(ID)
        theCommand = theCommand & Chr(BCCcomp(theCommand))
        RetryCount = 0

        Do
            ' RetryCount was reset before this loop, so the growing timeout starts again from
            ' PollTimeout.
            holdData = SendCommand(theCommand, PollTimeout + (100 * RetryCount), 3)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 5

        If RetryCount >= 5 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut
        If Len(holdData) <> 3 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut

        mSecPause(CommShortWait)

        'Write to the N register
        theCommand = "1" & Chr(ID)
        theCommand = theCommand & Chr(BCCcomp(theCommand))
        RetryCount = 0

        Do
            ' This step waits much longer than the others: PollTimeout*5 on the first attempt,
            ' plus 200 more on each retry, up to PollTimeout*5+800.
            holdData = SendCommand(theCommand, PollTimeout * 5 + (200 * RetryCount), 3)
            RetryCount = RetryCount + 1
        Loop While (holdData = Nothing Or holdData = ErrReply) And RetryCount < 5

        If RetryCount >= 5 And (holdData = Nothing Or holdData = ErrReply) Then GoTo getOut
        If Len(holdData) <> 3 Then GoTo getOut
        If BCCcomp(Left(holdData, Len(holdData) - 1)) <> Asc(Right(holdData, 1)) Then GoTo getOut
        ' Success also needs bit 0 of the reply's first byte set; a valid frame with that bit
        ' clear makes StartPump return False.
        If (Asc(Left(holdData, 1)) And &H1) = 0 Then GoTo getOut
        AnOK = True

getOut:
        StartPump = AnOK

    End Function

    ''' <summary>
    ''' Any non-Nothing UpdateFlag suppresses the FullUpdate call while still letting the poll
    ''' report success.
    ''' </summary>
    Public Function FullPoll(ByRef ID As Short, Optional ByRef UpdateFlag As Object = Nothing) As Boolean

        Dim returnVal As Boolean = False
        Dim holdData As String  'A long string to hold the data being returned by this poll
        Dim tempString As String
        Dim cs As Short  'A generic counter/stepper
        ' Each block read below is appended in a fixed order, so FullUpdate depends on this order
        ' for where each field sits in the record.
        holdData = ""

        'read in the binary data
        tempString = ReadRAM(ibufErrDCB, ID, 6)
        ' Every read follows the same rule: a Nothing result beeps and aborts with False,
        ' discarding whatever was already gathered.
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        ' A 50 ms pause separates each read from the next.
        mSecPause(50)

        tempString = ReadRAM(&H162, ID, 14)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        mSecPause(50)

        tempString = ReadRAM(&H170, ID, ibufErrRxParity)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        mSecPause(50)

        tempString = ReadRAM(&H180, ID, ibufErrRxParity)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        mSecPause(50)

        tempString = ReadRAM(&H190, ID, 8)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        mSecPause(50)

        tempString = ReadRAM(&H250, ID, 8)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        mSecPause(50)

        tempString = ReadRAM(&H1B0, ID, 4)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If
        mSecPause(50)

        tempString = ReadRAM(&H1BC, ID, 4)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        mSecPause(50)

        tempString = ReadRAM(&H280, ID, ibufErrRxParity)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        mSecPause(50)

        tempString = ReadRAM(&H290, ID, 2)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        mSecPause(50)

        ' A one-byte read from a low address, added as the last RAM block before the clock data.
        tempString = ReadRAM(&H62, ID, 1)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        mSecPause(50)

        ' The ReadRTC result is appended after the RAM blocks and before the final MM section.
        tempString = ReadRTC(ID)
        If tempString = Nothing Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        ' Bit 2 (&H4) of the first byte of the first block decides whether the MM section is
        ' really read or filled with ibufErrDCB zero characters, so the record length is the same
        ' either way.
        If (Asc(Left(holdData, 1)) And &H4) = 0 Then
            tempString = ""
            For cs = 1 To ibufErrDCB
                tempString = tempString & Chr(0)
            Next cs
        Else
            ' Four ReadMM calls are joined into one string; if any returns short or empty, the
            ' length test below rejects the whole result.
            tempString = ReadMM(ibufErrDCB, ID, ibufErrRxParity) & ReadMM(&H50, ID, ibufErrRxParity) & ReadMM(&H60, ID, ibufErrRxParity) & ReadMM(&H70, ID, ibufErrRxParity)
        End If

        ' The MM section must be exactly ibufErrDCB characters, which holds for the zero-filled
        ' case and catches short ReadMM results.
        If Len(tempString) <> ibufErrDCB Then
            Beep() : GoTo getOut
        Else : holdData = holdData & tempString
        End If

        ' The full record must be exactly 166 characters; any other total beeps and returns False
        ' without updating.
        If Len(holdData) = 166 Then
            ' The update is skipped when a caller supplied UpdateFlag or when IgnoreLastPoll is
            ' set, but the poll is still reported as successful.
            If IsNothing(UpdateFlag) And Not IgnoreLastPoll Then FullUpdate(holdData)
            returnVal = True
        Else : Beep()
        End If

getOut:
        FullPoll = returnVal

    End Function

End Module
