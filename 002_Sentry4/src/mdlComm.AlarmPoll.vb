' Polls one unit through the comm read routines and builds a fixed-layout record from its RAM, its
' measurement module and its real-time clock. It first reads a status byte and the measurement
' module password, and returns the one-character code Chr(4) or Chr(5) when the module bit is
' clear or the password does not match. It then reads a fixed sequence of blocks and appends them
' in order, pausing briefly between reads. Each block has its own retry loop that accepts only a
' reply of the exact expected length. If any block is still short after its retries, the function
' exits with an empty string.
Option Strict Off
Option Explicit On

Partial Module mdlComm

#Region "Retrieve Poll Data"


    ''' <summary>
    ''' Callers can tell the outcomes apart by the result: an empty string for a failed read or a
    ''' wrong total length, Chr(4) for the module-bit case, Chr(5) for a password mismatch, and
    ''' otherwise the 687-character record.
    ''' </summary>
    Public Function AlarmPoll(ByRef ID As Int16) As String
        AlarmPoll = ""
        Dim Retries As Int16 = 0
        Dim Tmp As Int16
        Dim Tmp2 As Int16
        Dim Tmp3 As Int32
        Dim Tmp5 As String
        Dim PollData As String
        Dim BGnData As String

        Retries = 0
        ' This loop backs off by 100 ms times the retry count before each retry, so the pauses are
        ' 100, 200, ... up to 1400 ms. That allows up to 15 attempts in total.
        Do
            If Retries > 0 Then
                Tmp2 = 100 * Retries
                mSecPause(Tmp2)
            End If

            Tmp = ibufErrDCB
            Tmp5 = ReadRAM(Tmp, ID, 1)

            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 1) And Retries < 15
        ' The loop ends either on a good length or on the retry cap, so both conditions must be
        ' checked together. A reply that arrives correctly on the last attempt is still accepted.
        If Retries >= 15 And Len(Tmp5) <> 1 Then
            Exit Function
        End If

        '4. Check to see if module is present by checking bit 2
        If (Asc(Tmp5) And &H4) = 0 Then
            ' The status byte is not kept; only its bit 2 decides this early return.
            AlarmPoll = Chr(4)
            Exit Function
        End If

        'Read 6 bytes of the Measurement Module password
        Retries = 0
        ' The module password gets only five attempts, with backoff pauses of 100, 200, 300 and
        ' 400 ms between them.
        Do
            If Retries > 0 Then
                Tmp2 = 100 * Retries
                mSecPause(Tmp2)
            End If
            Tmp = ibufErrRxParity
            Tmp5 = ReadMM(Tmp, ID, 6)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 6) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> 6 Then
            Exit Function
        End If
        ' A blank password from the module passes. Otherwise both sides are trimmed before
        ' comparing, so trailing spaces on either side do not cause a mismatch.
        If Trim(Tmp5) <> "" And Trim(Tmp5) <> Trim(GetSysPassword()) Then
            AlarmPoll = Chr(5)
            Exit Function
        End If

        'Read 6 bytes of Measurement Module
        '   Protection Status (Meas Module Fault checks)
        ' Must read all 6 bytes in order: Protection status 0 thru 5
        Retries = 0
        ' Unlike the earlier loops, each retry here waits a flat 500 ms rather than a growing
        ' delay.
        Do
            If Retries > 0 Then
                Tmp2 = 500
                mSecPause(Tmp2)
            End If
            Tmp = ibufErrDCB
            Tmp5 = ReadRAM(Tmp, ID, 6)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 6) And Retries < 15
        If Retries >= 15 And Len(Tmp5) <> 6 Then
            Exit Function
        End If
        ' The six protection-status bytes become the head of the record. All later blocks are
        ' appended after them, so their position is fixed at the start.
        BGnData = Tmp5

        Tmp2 = 50
        mSecPause(Tmp2)

        'Read 14 bytes from mPosFirePoint
        Retries = 0
        ' From here on the retry loops pause only between blocks, not between attempts. A failed
        ' read is retried immediately, up to five times.
        Do
            Tmp = 354
            Tmp5 = ReadRAM(Tmp, ID, 14)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 14) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> 14 Then
            Exit Function
        End If
        ' PollData starts from the protection-status bytes followed by this block. Each later
        ' append extends it in the order the reads happen, and that order defines the record
        ' layout the caller receives.
        PollData = BGnData + Tmp5
        BGnData = ""
        Tmp2 = 50
        mSecPause(Tmp2)

        'Read 16 bytes from mNegFirePoint
        Retries = 0
        Do
            Tmp = 368
            ' The expected length is the same ibufErrRxParity value that is passed as the count,
            ' so the reply must match the requested size exactly.
            Tmp5 = ReadRAM(Tmp, ID, ibufErrRxParity)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = ibufErrRxParity) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> ibufErrRxParity Then
            Exit Function
        End If
        PollData = PollData + Tmp5
        Tmp2 = 50
        mSecPause(Tmp2)

        'Read 16 bytes from mAlarmCtrl
        Retries = 0
        Do
            Tmp = 384
            Tmp5 = ReadRAM(Tmp, ID, ibufErrRxParity)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = ibufErrRxParity) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> ibufErrRxParity Then
            Exit Function
        End If
        PollData = PollData + Tmp5
        Tmp2 = 50
        mSecPause(Tmp2)

        'Read 8 bytes from mBlankCtrl
        Retries = 0
        Do
            Tmp = 400
            Tmp5 = ReadRAM(Tmp, ID, 8)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 8) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> 8 Then
            Exit Function
        End If
        PollData = PollData + Tmp5
        Tmp2 = 50
        mSecPause(Tmp2)

        'Read 8 bytes from mPresIncr
        Retries = 0
        Do
            Tmp = 592
            Tmp5 = ReadRAM(Tmp, ID, 8)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 8) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> 8 Then
            Exit Function
        End If
        PollData = PollData + Tmp5
        Tmp2 = 50
        mSecPause(Tmp2)

        'Read 4 bytes from mNumIter
        Retries = 0
        Do
            Tmp = 432
            Tmp5 = ReadRAM(Tmp, ID, 4)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 4) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> 4 Then
            Exit Function
        End If
        PollData = PollData + Tmp5
        Tmp2 = 50
        mSecPause(Tmp2)

        'Read 4 bytes from mTestNum
        Retries = 0
        Do
            Tmp = 444
            Tmp5 = ReadRAM(Tmp, ID, 4)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 4) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> 4 Then
            Exit Function
        End If
        PollData = PollData + Tmp5
        Tmp2 = 50
        mSecPause(Tmp2)

        'Read 16 bytes from mTimeOnHr
        Retries = 0
        Do
            Tmp = 640
            Tmp5 = ReadRAM(Tmp, ID, ibufErrRxParity)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = ibufErrRxParity) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> ibufErrRxParity Then
            Exit Function
        End If
        PollData = PollData + Tmp5
        Tmp2 = 50
        mSecPause(Tmp2)

        'Read 2 bytes from mPersistErr
        Retries = 0
        Do
            Tmp = 656
            Tmp5 = ReadRAM(Tmp, ID, 2)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 2) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> 2 Then
            Exit Function
        End If
        PollData = PollData + Tmp5
        Tmp2 = 50
        mSecPause(Tmp2)

        'Read 1 byte from mLastCmnd
        Retries = 0
        Do
            ' A single byte is read here, and it is appended like the other blocks.
            Tmp = 98
            Tmp5 = ReadRAM(Tmp, ID, 1)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 1) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> 1 Then
            Exit Function
        End If
        PollData = PollData + Tmp5
        Tmp2 = 50
        mSecPause(Tmp2)

        'Calculate RTC
        Retries = 0
        ' The clock reply must be exactly 7 characters long before it is appended.
        Do
            Tmp5 = ReadRTC(ID)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = 7) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> 7 Then
            Exit Function
        End If
        PollData = PollData + Tmp5

        'Now read the mConfig data
        'Based on state of Module missing bit
        If (ExtractBkgrndStat(PollData) And &H4) = 0 Then
            'Fill in the space with nulls if the module is not present
            For Tmp = 1 To ibufErrDCB
                ' The module bit is tested again on the assembled data. When it is clear, nulls
                ' and fixed text fill the space that the configuration blocks occupy in the other
                ' branch.
                PollData = PollData + Chr(0)
            Next Tmp
            ' This text keeps its trailing spaces as part of the padding, so trimming it would
            ' change the record length.
            PollData = PollData & "Module Missing           "
        Else

            'Read 16 bytes from mBaud
            '---------------------------------------------------------------------
            '           This is the first part of the mConfig read, 89 bytes long
            '---------------------------------------------------------------------
            Retries = 0
            Do
                Tmp = ibufErrDCB
                ' The configuration blocks in this branch come from ReadMM, not ReadRAM, and the
                ' pauses between them use CommShortWait instead of 50 ms.
                Tmp5 = ReadMM(Tmp, ID, ibufErrRxParity)
                Retries = Retries + 1
            Loop While Not (Len(Tmp5) = ibufErrRxParity) And Retries < 5
            If Retries >= 5 And Len(Tmp5) <> ibufErrRxParity Then
                Exit Function
            End If
            PollData = PollData + Tmp5
            Tmp2 = CommShortWait
            mSecPause(Tmp2)

            'Read 16 bytes from mNumber
            Retries = 0
            Do
                Tmp = 80
                Tmp5 = ReadMM(Tmp, ID, ibufErrRxParity)
                Retries = Retries + 1
            Loop While Not (Len(Tmp5) = ibufErrRxParity) And Retries < 5
            If Retries >= 5 And Len(Tmp5) <> ibufErrRxParity Then
                Exit Function
            End If
            PollData = PollData + Tmp5
            Tmp2 = CommShortWait
            mSecPause(Tmp2)

            'Read 16 bytes from mScanDelay
            Retries = 0
            Do
                Tmp = 96
                Tmp5 = ReadMM(Tmp, ID, ibufErrRxParity)
                Retries = Retries + 1
            Loop While Not (Len(Tmp5) = ibufErrRxParity) And Retries < 5
            If Retries >= 5 And Len(Tmp5) <> ibufErrRxParity Then
                Exit Function
            End If
            PollData = PollData + Tmp5
            Tmp2 = CommShortWait
            mSecPause(Tmp2)

            'Read 16 bytes from mExtrnModStat
            Retries = 0
            Do
                Tmp = 112
                Tmp5 = ReadMM(Tmp, ID, ibufErrRxParity)
                Retries = Retries + 1
            Loop While Not (Len(Tmp5) = ibufErrRxParity) And Retries < 5
            If Retries >= 5 And Len(Tmp5) <> ibufErrRxParity Then
                Exit Function
            End If
            PollData = PollData + Tmp5
            Tmp2 = CommShortWait
            mSecPause(Tmp2)

            'Read 16 bytes from mForm1Addr
            Retries = 0
            Do
                Tmp = ibufErrTxFull
                Tmp5 = ReadMM(Tmp, ID, ibufErrRxParity)
                Retries = Retries + 1
            Loop While Not (Len(Tmp5) = ibufErrRxParity) And Retries < 5
            If Retries >= 5 And Len(Tmp5) <> ibufErrRxParity Then
                Exit Function
            End If
            PollData = PollData + Tmp5
            Tmp2 = CommShortWait
            mSecPause(Tmp2)

            'Read 9 bytes from mPhone1n
            Retries = 0
            Do
                Tmp = 48
                Tmp5 = ReadMM(Tmp, ID, 9)
                Retries = Retries + 1
            Loop While Not (Len(Tmp5) = 9) And Retries < 5
            If Retries >= 5 And Len(Tmp5) <> 9 Then
                Exit Function
            End If
            PollData = PollData + Tmp5
        End If
        ' Everything from here on runs in both branches, so the mMaxIter block always follows
        ' either the configuration data or the padding.
        Tmp2 = CommShortWait
        mSecPause(Tmp2)

        'Read 16 bytes from mMaxIter
        Retries = 0
        Do
            Tmp = 128
            Tmp5 = ReadMM(Tmp, ID, ibufErrRxParity)
            Retries = Retries + 1
        Loop While Not (Len(Tmp5) = ibufErrRxParity) And Retries < 5
        If Retries >= 5 And Len(Tmp5) <> ibufErrRxParity Then
            Exit Function
        End If
        PollData = PollData + Tmp5

        'Read mBarCodes data
        '---------------------------------------------------------------------
        '           This is the second part of the mConfig variable read.
        '           The record is 687 bytes long, each iteration retrieves 16 bytes.
        '           There is a short pause before each read
        Tmp3 = 130592 'ABSOLUTE ADDRESS (location in scanner)
        ' Tmp3 is an Int32 because the absolute addresses here exceed the Int16 range used by Tmp.
        ' Each pass reads one block and advances by the same length, and the loop stops once the
        ' address reaches 131072.
        Do While Tmp3 < 131072
            'The scanner memory goes up to 131072
            Tmp2 = CommShortWait
            mSecPause(Tmp2)

            Retries = 0
            Do
                ' The absolute address goes straight to ReadMM. The pause before each block comes
                ' at the top of the outer loop, not inside this retry loop.
                Tmp5 = ReadMM(Tmp3, ID, ibufErrRxParity)
                Retries = Retries + 1
            Loop While Not (Len(Tmp5) = ibufErrRxParity) And Retries < 5
            If Retries >= 5 And Len(Tmp5) <> ibufErrRxParity Then
                Exit Function
            End If

            PollData = PollData + Tmp5

            ' The step equals the block length, so consecutive reads cover adjacent memory without
            ' gaps or overlap.
            Tmp3 = Tmp3 + ibufErrRxParity
        Loop

        ' Every block passed its own length check, so this final check guards only the total. Any
        ' other total leaves the result as the empty string set at the start.
        If Len(PollData) = 687 Then
            AlarmPoll = PollData
        End If
    End Function

#End Region

End Module
