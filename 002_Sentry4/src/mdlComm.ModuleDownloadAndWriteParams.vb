Partial Module mdlComm


    'DOWNLOAD MODEMMASTER UNIT
    Public Function DownloadMM(ByRef ID As Short, Optional ByRef MsgSuppress As Object = Nothing) As Short

        ' No reason to error trap this, but leaving it just in case...
        On Error Resume Next

        ' Error return code = 2
        DownloadMM = 2

        ' Local variables...
        Dim TrysMade As Integer
        Dim Filename As String
        Dim LReadData As String
        Dim OutFileNum As Short
        Dim Data As String
        Dim Address As Integer
        Dim ReadAddress As Integer
        Dim BytesRead As Short
        Dim StandbyOn As Boolean

        ' Returns 1 on success, 2 on any failure and 3 when AssocData is set to "Abort". Under On
        ' Error Resume Next every file step is checked through Err.Number.
        StandbyOn = False

        ' Make up to 4 attempts to put the MM in standby mode
        TrysMade = 0
        ' Up to 4 standby attempts, waiting 500 after each failed one.
        Do
            ' Send soft standby command
            If SoftStandbyOn(ID) Then StandbyOn = True
            If Not (StandbyOn) Then
                ' Wait
                mSecPause(500)
            End If
            TrysMade = TrysMade + 1
        Loop While (TrysMade < 4) And Not (StandbyOn)
        ' Unable to get the MM into standby
        If Not (StandbyOn) Then
            DownloadMM = 2
            Exit Function
        End If

        ' Read the first page containing the name of the association table.
        ' It contains a zero followed by the LSB and MSB of the association table number
        ' followed by some strings of blanks.
        Data = ReadMM(2, ID, 2)
        ' An empty reply leaves the return value at 2.
        If Data = "" Then
            Beep()
            SoftStandbyOff(ID)
            Exit Function
        End If

        ' Get the LSB and MSB of the association table number and make an integer out of it.
        BytesRead = CommShortWait
        mSecPause(BytesRead)
        ' Builds the table number from two bytes, high byte first; e.g. bytes 1 and 44 give 300,
        ' which names the file.
        Address = (Asc(Left(Data, 1)) * &H100) + Asc(Right(Data, 1))

        ' Build a path for the binary file that will be created.
        Filename = My.Application.Info.DirectoryPath & "\mod\" _
                   & bralalixFormat(Address, "00000") & ".tmd"
        ' Make sure file does not exist
        Kill(Filename)
        ' Clear error just in case the Kill failed (file did not exist)
        Err.Clear()

        ' Get a spare file number
        OutFileNum = FreeFile()

        ' Set up destination file
        FileOpen(OutFileNum, Filename, OpenMode.Output)
        ' The file is written under a temporary .tmd name, so an existing .mod file is kept
        ' whenever the download fails or is aborted.
        If Err.Number <> Nothing Then
            ' Clear error before clean-up
            Err.Clear()
            ' Error creating file - clean up, set error and exit
            FileClose(OutFileNum)
            Err.Clear()
            SoftStandbyOff(ID)
            If IsNothing(MsgSuppress) Then
                MsgBox("Error creating .mod file!")
            End If
            Exit Function
        End If

        ' Display progress bar while download is taking place
        frmDownloadPrg.Show()          'display progress bar on MODEMMASTER OPTIONS form
        frmDownloadPrg.prgDownload.Min = 0
        ' The bar covers addresses 0 to 131071, the full range copied into the file.
        frmDownloadPrg.prgDownload.Max = 131071
        Application.DoEvents()

        ' There are two buffers being transferred at the top of memory around 00E000 and 010000
        AssocData = ""
        Dim LTotalBytesReceived As Integer
        LTotalBytesReceived = 0

        ' Read bytes 0 - 8191 from the MM though port 2
        For ReadAddress = 0 To 8191 Step 256
            ' Retry until a full block of 256 bytes has arrived
            TrysMade = 0
            ' A block is retried until exactly 256 bytes arrive or about 150 tries pass. Empty
            ' replies wait 700 each, so one block can take over 100 seconds.
            Do
                ' Read it.  We don't seem to need to pause between commands when reading data.
                LReadData = ReadMM(ReadAddress, ID, 256)
                TrysMade = TrysMade + 1
                ' DoEvents lets the form run between blocks, which is the only way AssocData can
                ' become "Abort" during the download.
                If LReadData <> "" Then
                    ' Wait for a bit before asking for more data
                    System.Threading.Thread.Sleep(10)
                    Application.DoEvents()
                Else
                    ' Waiting a little longer than the minimum before trying again can be beneficial
                    System.Threading.Thread.Sleep(700)
                End If
                'If all data has arrived, exit the retry loop
                'This is to solve poor cell connection issues
            Loop While Not (Len(LReadData) = 256) And (TrysMade <= 150)
            ' See if we got all the data
            If Len(LReadData) <> 256 Then
                ' Clear any stray error
                Err.Clear()
                ' Error creating file - clean up, set error and exit
                FileClose(OutFileNum)
                Err.Clear()
                SoftStandbyOff(ID)
                If IsNothing(MsgSuppress) Then
                    MsgBox("Error downloading .mod file!")
                End If
                frmDownloadPrg.Close() 'close progress bar form
                Return 2
            Else
                ' Write it to the file
                Print(OutFileNum, LReadData)
                If Err.Number <> Nothing Then
                    ' Clear error before clean-up
                    Err.Clear()
                    ' Error creating file - clean up, set error and exit
                    FileClose(OutFileNum)
                    Err.Clear()
                    SoftStandbyOff(ID)
                    If IsNothing(MsgSuppress) Then
                        MsgBox("Error writing .mod file!")
                    End If
                    frmDownloadPrg.Close() 'close progress bar form
                    Return 2
                End If
            End If
            ' Check for the abort string
            If AssocData = "Abort" Then
                ' An abort leaves a partial .tmd file, but the .mod file is untouched.
                FileClose(OutFileNum)
                Err.Clear()
                SoftStandbyOff(ID)
                DownloadMM = 3
                frmDownloadPrg.Close() 'close progress bar form
                Exit Function
            End If
            'UPDATE PROGRESS BAR BELOW
            LTotalBytesReceived += 256
            frmDownloadPrg.prgDownload.Value = LTotalBytesReceived
        Next ReadAddress

        ' Now read the stuff past the end of the association table.  This is typically a
        ' "char zero" but could be anything.  We need to read it so the offset is right
        ' when we read the data that starts at 00E000
        Err.Clear()
        For ReadAddress = 8192 To 16383
            ' Writes 8192 zero bytes instead of reading, so that from 16384 on, file offsets equal
            ' unit addresses. The finished file is 131072 bytes.
            LReadData = Chr(0)
            Print(OutFileNum, LReadData)
            If Err.Number <> Nothing Then
                ' Clear error before clean-up
                Err.Clear()
                ' Error creating file - clean up, set error and exit
                FileClose(OutFileNum)
                Err.Clear()
                SoftStandbyOff(ID)
                If IsNothing(MsgSuppress) Then
                    MsgBox("Error downloading .mod file!")
                End If
                frmDownloadPrg.Close() 'close progress bar form
                Return 2
            End If
            ' Check for the abort string
            If AssocData = "Abort" Then
                FileClose(OutFileNum)
                Err.Clear()
                DownloadMM = 3
                SoftStandbyOff(ID)
                frmDownloadPrg.Close() 'close progress bar form
                Exit Function
            End If
            'UPDATE PROGRESS BAR
            If (ReadAddress Mod 256 = 0) Then
                frmDownloadPrg.prgDownload.Value = ReadAddress
            End If
        Next ReadAddress

        ' Read bytes 16384 - 131071 from the MM though port 2
        For ReadAddress = 16384 To 131071 Step 256
            ' Refer to notes above regarding pauses and cell phone connections
            TrysMade = 0
            Do
                ' Retry until a full block of 256 bytes has arrived
                LReadData = ReadMM(ReadAddress, ID, 256)
                TrysMade = TrysMade + 1
                If LReadData <> "" Then
                    ' Wait for a bit before asking for more data
                    System.Threading.Thread.Sleep(10)
                    Application.DoEvents()
                Else
                    ' Waiting a little longer than the minimum before trying again can be beneficial
                    System.Threading.Thread.Sleep(700)
                End If
            Loop While Not (Len(LReadData) = 256) And (TrysMade <= 150)
            ' See if we got all the data
            If Len(LReadData) <> 256 Then
                ' Clear any stray error
                Err.Clear()
                ' Error creating file - clean up, set error and exit
                FileClose(OutFileNum)
                Err.Clear()
                SoftStandbyOff(ID)
                If IsNothing(MsgSuppress) Then
                    MsgBox("Error downloading .mod file!")
                End If
                frmDownloadPrg.Close() 'close progress bar form
                Return 2
            End If
            Print(OutFileNum, LReadData)
            If Err.Number <> Nothing Then
                ' Clear error before clean-up
                Err.Clear()
                ' Error creating file - clean up, set error and exit
                FileClose(OutFileNum)
                Err.Clear()
                SoftStandbyOff(ID)
                If IsNothing(MsgSuppress) Then
                    MsgBox("Error downloading .mod file!")
                End If
                frmDownloadPrg.Close() 'close progress bar form
                Return 2
            Else
                ' Check for the abort string
                If AssocData = "Abort" Then
                    FileClose(OutFileNum)
                    Err.Clear()
                    SoftStandbyOff(ID)
                    DownloadMM = 3
                    frmDownloadPrg.Close() 'close progress bar form
                    Exit Function
                End If
            End If
            'UPDATE PROGRESS BAR BELOW
            frmDownloadPrg.prgDownload.Value = ReadAddress + 255
        Next ReadAddress

        ' Close the file
        FileClose(OutFileNum)
        Err.Clear()

        frmDownloadPrg.Close() 'close progress bar form

        ' Get a valid file name
        Filename = My.Application.Info.DirectoryPath & "\mod\" _
                   & bralalixFormat(Address, "00000") & ".mod"
        ' Make sure no MOD file already exists
        Kill(Filename)
        ' Clear error just in case the Kill failed (file did not exist)
        Err.Clear()
        ' Copy temp file to .mod file
        LReadData = My.Application.Info.DirectoryPath & "\mod\" _
                    & bralalixFormat(Address, "00000") & ".tmd"
        ' The old .mod is removed only just before the copy. The temp file is deleted only when
        ' the copy raised no error.
        FileCopy(LReadData, Filename)
        If Err.Number <> Nothing Then
            Err.Clear()
            SoftStandbyOff(ID)
            Return 2
        End If
        ' Delete temp file
        If Err.Number = Nothing Then Kill(LReadData)
        Err.Clear()
        SoftStandbyOff(ID)
        ' Return success
        DownloadMM = 1

        System.Threading.Thread.Sleep(1000)

    End Function

    ''' <summary>
    ''' AssocData holds the parameter payload for WriteParams and WriteDiagCfgInfo, and also the
    ''' "Abort" signal checked by DownloadMM.
    ''' </summary>
    Public Sub SetAssocData(ByRef Data As String)
        AssocData = Data
    End Sub

    Public Function GetAssocData() As String
        GetAssocData = AssocData
    End Function

    Public Sub SetDeviceID(ByRef ID As Short)
        DeviceID = ID
    End Sub

    Public Function GetDeviceID() As Short
        GetDeviceID = DeviceID
    End Function

    Public Sub SetConnectionIx(ByRef Ix As Short)
        ConnectionIx = Ix
    End Sub

    Public Function GetConnectionIx() As Short
        GetConnectionIx = ConnectionIx
    End Function

    Public Sub SetDeviceIx(ByRef Ix As Short)
        DeviceIx = Ix
    End Sub

    Public Function GetDeviceIx() As Short
        GetDeviceIx = DeviceIx
    End Function

    Public Function SetRTConnectionName(ByRef CName As String)
        SetRTConnectionName = ""
        RTConnectionName = CName
    End Function

    Public Function GetRTConnectionName() As String
        GetRTConnectionName = RTConnectionName
    End Function

    Public Function SetRTUnitName(ByRef UName As String)
        SetRTUnitName = ""
        RTUnitName = UName
    End Function

    Public Function GetRTUnitName() As String
        GetRTUnitName = RTUnitName
    End Function

    Public Function SetRTLocationName(ByRef LName As String)
        SetRTLocationName = ""
        RTLocation = LName
    End Function

    Public Function GetRTLocationName() As String
        GetRTLocationName = RTLocation
    End Function

    Public Function SetSwitchButtonEnabled(ByRef EN As Boolean)
        SetSwitchButtonEnabled = ""
        SwitchButtonEnabled = EN
    End Function

    Public Function GetSwitchButtonEnabled() As Boolean
        GetSwitchButtonEnabled = SwitchButtonEnabled
    End Function

    'WRITE ONSITE PARAMATERS TO MODEMMASTER UNIT
    Public Function WriteParams(ByRef ID As Short) As Boolean

        Dim ComString, RetString As String
        Dim Cnt As Short
        Dim Cmd_mNextSect As String

        ' Returns True only when every command was acknowledged with a valid checksum. Any failure
        ' returns False, and commands already sent stay applied.
        WriteParams = False

        ' Validate the data that is about to be written to the modem
        If Len(AssocData) <> 99 Then
            ' The 99 characters map as follows: 1 goes with "b", 2 to 17 with "d", 18 to 19 with
            ' "t", and 20 to 31 with Chr(126). 32 to 95 are the four 16-byte blocks written with
            ' WriteMM, and 96 to 99 go with Chr(148).
            Exit Function
        End If

        ' Stop the pump
        If Not StopPump(DeviceID) Then
            ' StopPump is given the stored DeviceID, not the ID argument, so SetDeviceID must
            ' already hold this unit.
            Beep()
            MsgBox("Could not stop pump!")
            Exit Function
        End If

        ' Wait
        mSecPause(CommShortWait)

        ' This code has been added to ensure that the association number is only written to the
        ' modem at the end of function.  This is because we want to make sure that nothing else
        ' gets written to the modem after the association number because the main menu code 
        ' assumes that if the association number has changed, everything is sorted out.
        '
        ' Note that the association number is still being written into the data that is being
        ' sent to the modem.  It just gets written to the real modem at the end.

        ' Send the command string
        ComString = "q" & Chr(ID) & "" & Chr(0) & "b" & Mid(AssocData, 1, 1)
        ' The last byte of every command is BCCcomp of all the bytes before it.
        ComString = ComString & Chr(BCCcomp(ComString))
        Cnt = 0
        ' A reply equal to this sequence is treated like no reply and the command is sent again.
        Cmd_mNextSect = Chr(&H1F) & Chr(&HE1)
        Do
            ' The timeout grows by 100 per try, from PollTimeout up to PollTimeout + 400 on the
            ' fifth.
            RetString = SendCommand(ComString, PollTimeout + (100 * Cnt), 5)
            Cnt = Cnt + 1
            ' Check for success
        Loop Until (RetString <> "" And RetString <> Cmd_mNextSect) Or Cnt = 5
        ' Nested IF statements added to ensure that checksum is checked on received ACK
        ' and is copied correctly.  Structure retained for indentation...
        If RetString <> "" And RetString <> Cmd_mNextSect Then
            ' An accepted reply is exactly 5 bytes, and its last byte must equal BCCcomp of the
            ' first four.
            If Len(RetString) = 5 Then
                If BCCcomp((Left(RetString, (Len(RetString) - 1)))) = Asc(Right(RetString, 1)) Then

                    ' Wait
                    mSecPause(CommShortWait)

                    ' Send the command string
                    ComString = "p" & Chr(ID) & "" & Chr(1) & "d" & Mid(AssocData, 2, 16)
                    ComString = ComString & Chr(BCCcomp(ComString))
                    Cnt = 0
                    Do
                        RetString = SendCommand(ComString, PollTimeout + (100 * Cnt), 5)
                        Cnt = Cnt + 1
                        ' Check for success
                    Loop Until (RetString <> "" And RetString <> Cmd_mNextSect) Or Cnt = 5
                    ' Nested IF statements added to ensure that checksum is checked on received ACK
                    ' and is copied correctly.  Structure retained for indentation...
                    If RetString <> "" And RetString <> Cmd_mNextSect Then
                        If Len(RetString) = 5 Then
                            If BCCcomp((Left(RetString, (Len(RetString) - 1)))) = Asc(Right(RetString, 1)) Then

                                ' Wait
                                mSecPause(CommShortWait)

                                ' Send the command string
                                ComString = "r" & Chr(ID) & "" & Chr(1) & "t" & Mid(AssocData, 18, 2)
                                ComString = ComString & Chr(BCCcomp(ComString))
                                Cnt = 0
                                Do
                                    RetString = SendCommand(ComString, PollTimeout + (100 * Cnt), 5)
                                    Cnt = Cnt + 1
                                    ' Check for success
                                Loop Until (RetString <> "" And RetString <> Cmd_mNextSect) Or Cnt = 5
                                ' Nested IF statements added to ensure that checksum is checked on received ACK
                                ' and is copied correctly.  Structure retained for indentation...
                                If RetString <> "" And RetString <> Cmd_mNextSect Then
                                    If Len(RetString) = 5 Then
                                        If BCCcomp((Left(RetString, (Len(RetString) - 1)))) = Asc(Right(RetString, 1)) Then

                                            ' Wait
                                            mSecPause(CommShortWait)

                                            ' Send the command string
                                            ComString = "|" & Chr(ID) & "" & Chr(1) & Chr(126) & Mid(AssocData, 20, 12)
                                            ComString = ComString & Chr(BCCcomp(ComString))
                                            Cnt = 0
                                            Do
                                                RetString = SendCommand(ComString, PollTimeout + (100 * Cnt), 5)
                                                Cnt = Cnt + 1
                                                ' Check for success
                                            Loop Until (RetString <> "" And RetString <> Cmd_mNextSect) Or Cnt = 5
                                            ' Nested IF statements added to ensure that checksum is checked on received ACK
                                            ' and is copied correctly.  Structure retained for indentation...
                                            If RetString <> "" And RetString <> Cmd_mNextSect Then
                                                If Len(RetString) = 5 Then
                                                    If BCCcomp((Left(RetString, (Len(RetString) - 1)))) = Asc(Right(RetString, 1)) Then

                                                        ' Wait
                                                        mSecPause(CommShortWait)

                                                        ' Send the command string
                                                        ComString = "t" & Chr(ID) & "" & Chr(1) & Chr(148) & Right(AssocData, 4)
                                                        ComString = ComString & Chr(BCCcomp(ComString))
                                                        Cnt = 0
                                                        Do
                                                            RetString = SendCommand(ComString, PollTimeout + (100 * Cnt), 5)
                                                            Cnt = Cnt + 1
                                                            ' Check for success
                                                        Loop Until (RetString <> "" And RetString <> Cmd_mNextSect) Or Cnt = 5
                                                        ' Nested IF statements added to ensure that checksum is checked on received ACK
                                                        ' and is copied correctly.  Structure retained for indentation...
                                                        If RetString <> "" And RetString <> Cmd_mNextSect Then
                                                            If Len(RetString) = 5 Then
                                                                If BCCcomp((Left(RetString, (Len(RetString) - 1)))) = Asc(Right(RetString, 1)) Then

                                                                    ' Wait
                                                                    mSecPause(CommShortWait)

                                                                    ' Send the command string
                                                                    ComString = ">" & Chr(ID)
                                                                    ComString = ComString & Chr(BCCcomp(ComString))
                                                                    Cnt = 0
                                                                    Do
                                                                        ' This command expects a 3-byte reply instead of 5,
                                                                        ' checked the same way below.
                                                                        RetString = SendCommand(ComString, PollTimeout + (100 * Cnt), 3)
                                                                        Cnt = Cnt + 1
                                                                        ' Check for success
                                                                    Loop Until (RetString <> "" And RetString <> Cmd_mNextSect) Or Cnt = 5
                                                                    ' Nested IF statements added to ensure that checksum is checked on received ACK
                                                                    ' and is copied correctly.  Structure retained for indentation...
                                                                    If RetString <> "" And RetString <> Cmd_mNextSect Then
                                                                        If Len(RetString) = 3 Then
                                                                            If BCCcomp((Left(RetString, (Len(RetString) - 1)))) = Asc(Right(RetString, 1)) Then

                                                                                ' Write Modbus bridge parameters
                                                                                If GetModulePresent() Then

                                                                                    ' Wait
                                                                                    mSecPause(CommShortWait)

                                                                                    ' Send the Modbus Polling rates
                                                                                    If Not WriteMM(64, ID, Mid(AssocData, 32, 16)) Then
                                                                                        Exit Function
                                                                                    End If

                                                                                    ' Wait
                                                                                    mSecPause(CommShortWait)

                                                                                    ' Send the Modbus Register Numbers
                                                                                    If Not WriteMM(80, ID, Mid(AssocData, 48, 16)) Then
                                                                                        Exit Function
                                                                                    End If

                                                                                    ' Wait
                                                                                    mSecPause(CommShortWait)

                                                                                    ' Send the Modbus Info
                                                                                    If Not WriteMM(96, ID, Mid(AssocData, 64, 16)) Then
                                                                                        Exit Function
                                                                                    End If

                                                                                    ' Wait
                                                                                    mSecPause(CommShortWait)

                                                                                    ' Send the Modbus Threshold levels
                                                                                    If Not WriteMM(112, ID, Mid(AssocData, 80, 16)) Then
                                                                                        Exit Function
                                                                                    End If

                                                                                End If

                                                                                ' Success
                                                                                WriteParams = True

                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Function

    Public Function AddToBuffer(ByRef DataString As String) As Boolean
        ibufInputData = ibufInputData & DataString
        ' Keeps only the newest 1024 characters; e.g. 1000 held plus 100 added drops the oldest
        ' 76. The return value is never set, so it is always False.
        If Len(ibufInputData) > 1024 Then
            ibufInputData = Right(ibufInputData, 1024)
        End If
    End Function

    ''' <summary>
    ''' Sends four diagnostic groups, 13 bytes each (52 in AssocData), while the unit is in standby.
    ''' Standby is switched off again on every return after it was entered.
    ''' </summary>
    Public Function WriteDiagCfgInfo(ByRef ID As Short) As Boolean

        Const mOffst As Integer = 77824
        Dim ComString, RetString As String
        Dim Cnt, CntL As Short
        Dim PrevSectAdd As Integer, SectLen As Short
        Dim DataSB As Short
        Dim Writes(4) As Integer

        ' Error return code
        WriteDiagCfgInfo = False

        ' Validate the data that is about to be written to the modem
        If Len(AssocData) <> 52 Then
            Exit Function
        End If

        ' Put the modem into standby
        If Not SoftStandbyOn(ID) Then
            Exit Function
        End If

        Dim Cmd_mNextSect As String = Chr(&H1F) & Chr(&HE1)
        PrevSectAdd = mOffst
        For Cnt = 0 To 3
            ' Groups 0 to 3 go to C0, D0, E0 and F0, 16 bytes apart, to match the 16-byte payload
            ' built below.
            ComString = Chr(&HC0) & Chr(ID) & Chr(0) & Chr(&HC0 + (16 * Cnt))
            ' Is this group blank ?	
            If Asc(Mid(AssocData, ((Cnt * 13) + 1), 1)) = 0 Then
                ' Empty group, so skip it.
                For CntL = 1 To 16
                    ' A blank group still sends 16 zero bytes, so every group packet has the same
                    ' length. PrevSectAdd is not advanced, so the next group starts at the same
                    ' address.
                    ComString = ComString & Chr(0)
                Next
            Else
                ' Non-empty group, add it to the buffer.
                ' Get the offset and length for each write in this Group.
                DataSB = 0
                For CntL = 0 To 3
                    ' Bytes 6 to 13 of a group hold four big-endian 16-bit write entries; e.g.
                    ' bytes 1 and 44 give 300. 65535 (both bytes 255) marks an unused entry and is
                    ' not counted in DataSB.
                    Writes(CntL) = (256 * Asc(Mid(AssocData, ((Cnt * 13) + 6 + (2 * CntL)), 1))) + Asc(Mid(AssocData, ((Cnt * 13) + 7 + (2 * CntL)), 1))
                    ' Is this write blank ?	
                    If Writes(CntL) <> &HFFFF Then
                        ' No, add it .	
                        DataSB = DataSB + 1
                    End If
                Next
                ' The payload is 16 bytes: the count byte, two zeros, one type byte, two address
                ' bytes, two length bytes and eight write bytes.
                ComString = ComString & Chr(8 + (DataSB * 2)) & Chr(0) & Chr(0)
                ' Type SPECxx * 2 ^ x	
                Select Case Asc(Mid(AssocData, ((Cnt * 13) + 2), 1))
                ' Only types 0 to 3 add a type byte; the 16-byte payload layout depends on the
                ' type falling in this range.
                Case 3
                    ComString = ComString & Chr(&H80)
                Case 1
                    ' The sub-value is incremented and kept to 3 bits; e.g. type 1 with sub-value
                    ' 2 gives &H43, and sub-value 7 wraps to 0.
                    ComString = ComString & Chr(&H40 Or ((Asc(Mid(AssocData, ((Cnt * 13) + 3), 1)) + 1) And 7))
                Case 2
                    ComString = ComString & Chr(&H20 Or ((Asc(Mid(AssocData, ((Cnt * 13) + 3), 1)) + 1) And 7))
                Case 0
                    ComString = ComString & Chr((Asc(Mid(AssocData, ((Cnt * 13) + 3), 1)) + 1) And 7)
                End Select
                ' LSB / MSB of low 14 bits of next section(Sector) address.	
                ComString = ComString & Chr(((PrevSectAdd \ 4) And &HFF00) \ &H100)
                ComString = ComString & Chr((PrevSectAdd \ 4) And &HFF)
                ' Section length in bits.	
                SectLen = (256 * Asc(Mid(AssocData, ((13 * Cnt) + 4), 1))) + Asc(Mid(AssocData, ((13 * Cnt) + 5), 1))
                ComString = ComString & Chr((SectLen And &HFF00) \ &H100)
                ComString = ComString & Chr(SectLen And &HFF)
                ' Each section takes (8 + 2*DataSB) * SectLen units. E.g. from 77824 with DataSB 1
                ' and SectLen 5 this gives 77874, which is then rounded up to 77876.
                PrevSectAdd = PrevSectAdd + ((8 + (2 * DataSB)) * SectLen)
                ' Does the next Section start on the next word boundary ?
                If PrevSectAdd Mod 4 <> 0 Then
                    ' Start the next Section on the next word boundary.	
                    PrevSectAdd = 4 * ((PrevSectAdd + 4) \ 4)
                End If
                ' Add the offsets and lengths for each write in the Group.	
                For CntL = 0 To 3
                    ComString = ComString & Chr((Writes(CntL) And &HFF00) \ &H100)
                    ComString = ComString & Chr(Writes(CntL) And &HFF)
                Next
            End If
            ComString = ComString & Chr(BCCcomp(ComString))
            ' Send the command string	
            CntL = 0
            ' Each group gets up to 3 tries with a fixed PollTimeout. A reply equal to
            ' Cmd_mNextSect counts as no reply.
            Do
                RetString = SendCommand(ComString, PollTimeout, 5)
                CntL = CntL + 1
            Loop Until (RetString <> "" And RetString <> Cmd_mNextSect) Or CntL = 3
            ' Nested IF statements added to ensure that checksum is checked on received ACK
            ' and is copied correctly.  Structure retained for indentation...
            If RetString = "" Or RetString = Cmd_mNextSect Then
                ' Groups already accepted stay written when a later group fails; the function
                ' still returns False.
                SoftStandbyOff(ID)
                Exit Function
            Else
                If Len(RetString) <> 5 Then
                    SoftStandbyOff(ID)
                    Exit Function
                Else
                    If BCCcomp((Left(RetString, (Len(RetString) - 1)))) <> Asc(Right(RetString, 1)) Then
                        SoftStandbyOff(ID)
                        Exit Function
                    Else
                        ' Wait
                        mSecPause(CommShortWait)
                    End If
                End If
            End If
        Next

        ' Now get out of standby
        SoftStandbyOff(ID)
        WriteDiagCfgInfo = True

    End Function

End Module
