Option Strict Off
Option Explicit On

Imports System.IO

Imports MM_N400.MMLogs

Partial Module mdlLogs

    ''' <summary>
    ''' Reports whether FileLen can size Filename. Any error FileLen raises, such as a missing file,
    ''' is cleared and gives False. The size itself is not used further.
    ''' </summary>
    Public Function ValidModFileExist(ByRef Filename As String) As Boolean
        Dim FileSize As Long
        Dim ExistFlag As Boolean

        ExistFlag = False
        ' With Resume Next in effect, a failing FileLen sets Err instead of throwing, so
        ' Err.Number serves as the existence test below.
        On Error Resume Next

        FileSize = FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
        Else
            ExistFlag = True
        End If

        ValidModFileExist = ExistFlag

    End Function

    ''' <summary>
    ''' Loads a MOD file when FileType is Mod_Any, or a LOG/RPT file when it is Log_Any or Rpt_Any,
    ''' then sets the current-file globals and the toolbar state. Returns True only when the
    ''' matching loader succeeded. Any other FileType value still resets the screen and closes the
    ''' current file, then returns False.
    ''' </summary>
    Public Function LoadFile(ByRef Filename As String, ByRef FileType As Short) As Boolean
        Dim LoadFlag As Boolean
        Dim IntFileType As Short

        LoadFlag = False

        On Error Resume Next
        Err.Clear()

        'Initialize screen
        InitializeLogScreen()

        ' The previous file is closed and curFileOpen cleared before anything is validated, so a
        ' failed load leaves no file open rather than the old one.
        CloseFile()    ' Close existing file
        curFileOpen = False
        ' Only this MOD path runs the password check in ValidToLoad. The LOG/RPT path below goes
        ' straight to type detection.
        If FileType = FileTypeEnum.Mod_Any Then
            'See if file can be loaded based on password protection
            If Not ValidToLoad(Filename, FileType) Then
                LoadFile = LoadFlag
                Exit Function
            End If
            'Check for file type
            IntFileType = GetFileType(Filename, FileType)
            ' -1 from GetFileType means the header could not be read or matched no signature in
            ' the requested group.
            If IntFileType = -1 Then
                LoadFile = LoadFlag
                Exit Function
            End If
            ' The detected IntFileType, not the caller's group value, tells the loader which
            ' layout to read.
            LoadFlag = LoadModFile(Filename, IntFileType)
            If Not LoadFlag Then
                ' On failure the File Close menu handler is invoked to undo whatever the loader
                ' left on screen before the message is shown.
                frmMain.mnuFileClose_Click(Nothing, New EventArgs())
                MsgBox("Unable to load the MOD file.")
                LoadFile = LoadFlag
                Exit Function
            End If
            ' These globals are set only after a successful load. BRALALIX_Print_HOUSettings later
            ' chooses its extract offsets from curFileType, and the print header shows
            ' curFilename.
            curFilename = Filename
            curFileType = IntFileType
            curFileOpen = True

            ' Menu and Toolbars
            With frmMain
                ' Toolbar items are addressed by index, so these numbers must follow the order of
                ' tbMain's items. The trailing comments name each one.
                .tbMain.Items(2).Enabled = True    'Open Log File
                ' Rpt_400_ISS_CORR, Mod_400_CSS and Mod_400_SER9 hide communication, monitor and
                ' setup. In this path they enable diagnostics only when the loaded MyModFile
                ' reports Has_Diagnostics.
                If (IntFileType = LogFileType.Rpt_400_ISS_CORR) Or (IntFileType = LogFileType.Mod_400_CSS) Or (IntFileType = LogFileType.Mod_400_SER9) Then
                    'For N-400 ISS Programmers
                    .tbMain.Items(4).Enabled = False    'View Communication
                    .tbMain.Items(5).Enabled = False    'View Monitor
                    If MyModFile.Has_Diagnostics = True Then
                        .tbMain.Items(10).Enabled = True
                    Else
                        .tbMain.Items(10).Enabled = False
                    End If
                    .tbMain.Items(11).Enabled = False    'Configure Setup
                    .mnuViewCommunications.Visible = False
                    .mnuViewRemoteMonitor.Visible = False
                    .mnuSetupParameterFiles.Visible = False
                    .mnuSetupCommunication.Visible = False
                Else
                    .tbMain.Items(4).Enabled = True    'View Communication
                    .tbMain.Items(5).Enabled = True    'View Monitor
                    .tbMain.Items(10).Enabled = True    'View Diagnostics
                    .tbMain.Items(11).Enabled = True    'Configure Setup
                    .mnuViewCommunications.Visible = True
                    .mnuViewRemoteMonitor.Visible = True
                    .mnuSetupParameterFiles.Visible = True
                    .mnuSetupCommunication.Visible = True
                End If
                ' Printing stays disabled for every MOD file. Only the Log_Any case in the branch
                ' below enables it.
                .tbMain.Items(6).Enabled = False    'Print log
                .tbMain.Items(7).Enabled = True    'Compacted History / Interval History
                .tbMain.Items(8).Enabled = True    'Event History
                .tbMain.Items(9).Enabled = True    'Instrument Status

                ' Set Form position and size
                .frmMain_Resize(Nothing, Nothing)
            End With

        End If
        If FileType = FileTypeEnum.Log_Any Or FileType = FileTypeEnum.Rpt_Any Then
            IntFileType = GetFileType(Filename, FileType)
            If IntFileType = -1 Then
                LoadFile = LoadFlag
                Exit Function
            End If
            LoadFlag = LoadLogFile(Filename, IntFileType)
            If Not LoadFlag Then
                frmMain.mnuFileClose_Click(Nothing, New EventArgs())
                MsgBox("Unable to load the LOG/RPT file.")
                LoadFile = LoadFlag
                Exit Function
            End If
            curFilename = Filename
            curFileType = IntFileType
            curFileOpen = True

            ' Menu and Toolbars
            With frmMain
                .tbMain.Items(2).Enabled = True    'Open Log File
                ' Print log is enabled for Log_Any only, so RPT files load without it.
                If FileType = FileTypeEnum.Log_Any Then
                    .tbMain.Items(6).Enabled = True    'Print log
                Else
                    .tbMain.Items(6).Enabled = False
                End If
                ' This is the same three-type test as the MOD branch, but on this path diagnostics
                ' (item 10) is enabled for every type.
                If (IntFileType = LogFileType.Rpt_400_ISS_CORR) Or (IntFileType = LogFileType.Mod_400_CSS) Or (IntFileType = LogFileType.Mod_400_SER9) Then
                    .tbMain.Items(4).Enabled = False    'View Communication
                    .tbMain.Items(5).Enabled = False    'View Monitor
                    .tbMain.Items(11).Enabled = False    'Configure Setup
                    .mnuViewCommunications.Visible = False
                    .mnuViewRemoteMonitor.Visible = False
                    .mnuSetupParameterFiles.Visible = False
                    .mnuSetupCommunication.Visible = False
                Else
                    .tbMain.Items(4).Enabled = True    'View Communication
                    .tbMain.Items(5).Enabled = True    'View Monitor
                    .tbMain.Items(11).Enabled = True    'Configure Setup
                    .mnuViewCommunications.Visible = True
                    .mnuViewRemoteMonitor.Visible = True
                    .mnuSetupParameterFiles.Visible = True
                    .mnuSetupCommunication.Visible = True
                End If
                .tbMain.Items(7).Enabled = True    'Compacted History / Interval History
                .tbMain.Items(8).Enabled = True    'Event History
                .tbMain.Items(9).Enabled = True    'Instrument Status
                .tbMain.Items(10).Enabled = True    'View Diagnostics

                ' Set Form position and size
                .frmMain_Resize(Nothing, Nothing)
            End With
        End If

        ' Runs on every path that reaches the end, including an unmatched FileType, so the
        ' date/time column is refit to whatever the list now holds.
        frmMain.lvEventLog.AutoResizeColumn(2, Windows.Forms.ColumnHeaderAutoResizeStyle.ColumnContent)   ' Resize date/time column width

        LoadFile = LoadFlag

    End Function

    ''' <summary>
    ''' Turns a six-character password into its stored form by rotating its character pairs and
    ''' inverting every bit of each character. Any other length yields an empty string.
    ''' </summary>
    Public Function EncodePassword(ByRef Password As String) As String
        Dim EncPassword As String
        Dim TmpPassword As String
        Dim TmpWord As String
        Dim TmpByte As Byte
        Dim ByteCount As Short

        ' Encode password for system
        ' Switch digit pair
        ' Encrypt current numeric text
        ' Exit with encrypted password

        EncPassword = ""
        If Len(Password) <> 6 Then
            EncodePassword = EncPassword
            Exit Function
        End If
        TmpWord = ""

        ' The pairs are reordered as 5–6, 1–2, 3–4. For example, "123456" becomes "561234" before
        ' the XOR. DecodePassword undoes this with Mid(3, 4) & Mid(1, 2).
        TmpPassword = Mid(Password, 5, 2) & Mid(Password, 1, 2) & Mid(Password, 3, 2)
        For ByteCount = 1 To 6
            ' Xor 255 flips all eight bits and is its own inverse, so DecodePassword applies the
            ' same step to recover each character.
            TmpByte = Asc(Mid(TmpPassword, ByteCount, 1)) Xor 255
            TmpWord = TmpWord & Chr(TmpByte)
        Next ByteCount

        EncPassword = TmpWord
        EncodePassword = EncPassword

    End Function

    ''' <summary>
    ''' Reverses EncodePassword by XOR-ing each of the six characters with 255, then moving the
    ''' first pair to the end. For example, the XOR gives "561234", and "1234" &amp; "56" gives
    ''' "123456". Input that is not six characters long returns six spaces, not an empty string.
    ''' </summary>
    Public Function DecodePassword(ByRef HiddenPassword As String) As String
        Dim DecPassword As String
        Dim TmpPassword As String
        Dim TmpWord As String
        Dim TmpByte As Byte
        Dim ByteCount As Short

        ' Decode password for user
        ' Decrypt
        ' Switch digit pair
        ' Exit with plain numeric password

        DecPassword = "      "
        If Len(HiddenPassword) <> 6 Then
            DecodePassword = DecPassword
            Exit Function
        End If
        TmpWord = ""

        For ByteCount = 1 To 6
            TmpByte = Asc(Mid(HiddenPassword, ByteCount, 1)) Xor 255
            TmpWord = TmpWord & Chr(TmpByte)
        Next ByteCount

        TmpPassword = Mid(TmpWord, 3, 4) & Mid(TmpWord, 1, 2)

        DecPassword = TmpPassword
        DecodePassword = DecPassword

    End Function

    ''' <summary>
    ''' Reads the six encoded characters starting at position 3 of SentryCfgFile and decodes them.
    ''' Every failure path returns six spaces, which ValidToLoad trims before comparing.
    ''' </summary>
    Public Function GetSysPassword() As String
        Dim ExtractedPassword As String

        ' Returns password based on current syscfg.dat content
        ' Returns blank if not found

        On Error Resume Next
        Err.Clear()

        If ValidSentryCfgFileExist() = False Then
            GetSysPassword = "      "
            Exit Function
        End If

        ' Position 3 follows the mode and process characters that ChangeSysPassword and the Save
        ' functions write first. ExtractText therefore gets exactly the encoded password.
        ExtractedPassword = ExtractText(SentryCfgFile, 3, 6)
        If ExtractedPassword = "" Then
            GetSysPassword = "      "
            Exit Function
        End If

        ExtractedPassword = DecodePassword(ExtractedPassword)
        If Len(ExtractedPassword) <> 6 Then
            GetSysPassword = "      "
            Exit Function
        End If

        GetSysPassword = ExtractedPassword

    End Function

    ''' <summary>
    ''' Rewrites the config file as the current default mode character, then the current default
    ''' process character, then the encoded NewPassword. NewPassword must be six characters.
    ''' Otherwise EncodePassword returns an empty string and only the two setting characters are
    ''' written.
    ''' </summary>
    Public Function ChangeSysPassword(ByRef NewPassword As String) As Boolean

        ' Changes syscfg.dat password

        Dim TmpSysCfgFile As String
        Dim i As Short
        Dim OutputData As String

        TmpSysCfgFile = My.Application.Info.DirectoryPath & "\syscfg.tmp"

        ChangeSysPassword = False

        On Error Resume Next

        OutputData = EncodePassword(NewPassword)
        ' Both settings are read from the existing config file here, before it is deleted below,
        ' so they carry over unchanged.
        OutputData = Chr(ExtractDefaultMode) & Chr(ExtractDefaultProcess) & OutputData

        Err.Clear()

        If File.Exists(TmpSysCfgFile) Then
            File.Delete(TmpSysCfgFile)
        End If

        Err.Clear()
        'FileOpen lets you read or write to a file
        i = FreeFile()
        ' Each write step checks Err, closes the handle and returns False. The live config file is
        ' not touched until the temp file has been written and closed.
        FileOpen(i, TmpSysCfgFile, OpenMode.Output)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(i)
            Err.Clear()
            Exit Function
        End If
        Print(i, OutputData)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(i)
            Err.Clear()
            Exit Function
        End If
        FileClose(i)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(i)
            Err.Clear()
            Exit Function
        End If

        ' From here on, errors from the delete and the rename are cleared and not checked, so the
        ' function reports True once the temp file was written.
        Err.Clear()
        If File.Exists(SentryCfgFile) Then
            File.Delete(SentryCfgFile)
        End If
        Err.Clear()
        ' Rename moves syscfg.tmp to the config file name. It cannot overwrite an existing file,
        ' which is why the old file is deleted first.
        Rename(TmpSysCfgFile, SentryCfgFile)

        Err.Clear()

        ChangeSysPassword = True

    End Function

    ''' <summary>
    ''' Returns the default mode stored in the config file, held to the range 1 to 4. A missing file
    ''' is recreated with defaults, and so is one that cannot be read. In both cases
    ''' mdlCommon.DefaultMode is returned.
    ''' </summary>
    Public Function ExtractDefaultMode() As Byte
        Dim DefaultMode As Byte

        If ValidSentryCfgFileExist() = False Then
            CreateDefaultSentryCfgFile()
            ExtractDefaultMode = mdlCommon.DefaultMode
            Exit Function
        End If

        ' Retrieves program monitoring and display digit

        Try
            Dim data As Byte() = File.ReadAllBytes(SentryCfgFile)
            ' A file too short for the SyscfgMode index throws here and falls into the Catch,
            ' which recreates the defaults.
            DefaultMode = data(BytePosEnum.SyscfgMode)
        Catch ex As Exception
            CreateDefaultSentryCfgFile()
            ExtractDefaultMode = mdlCommon.DefaultMode
            Exit Function
        End Try
        ' For example, a stored 0 or 5 falls back to mdlCommon.DefaultMode. This keeps the result
        ' within the four modes the limit functions handle.
        If (DefaultMode < 1) Or (DefaultMode > 4) Then
            DefaultMode = mdlCommon.DefaultMode
        End If

        ExtractDefaultMode = DefaultMode

    End Function

    ''' <summary>
    ''' Works like ExtractDefaultMode but for the process byte, whose valid range is 1 to 3.
    ''' </summary>
    Public Function ExtractDefaultProcess() As Byte
        Dim DefaultProcess As Byte

        If ValidSentryCfgFileExist() = False Then
            CreateDefaultSentryCfgFile()
            ExtractDefaultProcess = mdlCommon.DefaultProcess
            Exit Function
        End If

        ' Retrieves program monitoring and display digit

        Try
            Dim data As Byte() = File.ReadAllBytes(SentryCfgFile)
            DefaultProcess = data(BytePosEnum.SyscfgProcess)
        Catch ex As Exception
            CreateDefaultSentryCfgFile()
            ExtractDefaultProcess = mdlCommon.DefaultProcess
            Exit Function
        End Try
        If (DefaultProcess < 1) Or (DefaultProcess > 3) Then
            DefaultProcess = mdlCommon.DefaultProcess
        End If

        ExtractDefaultProcess = DefaultProcess

    End Function

    ''' <summary>
    ''' Rewrites the config file only when UMode differs from the stored mode, keeping the stored
    ''' process and password. An unchanged mode returns True without touching the file.
    ''' </summary>
    Public Function SaveDefaultMode(ByRef UMode As Short) As Boolean
        Dim SysPassword As String
        Dim TmpSysCfgFile As String
        Dim i As Short
        Dim OutputData As String

        TmpSysCfgFile = My.Application.Info.DirectoryPath & "\syscfg.tmp"

        SaveDefaultMode = False

        On Error Resume Next

        Err.Clear()

        If Not ExtractDefaultMode() = UMode Then

            ' Change Default Mode Byte if different
            SysPassword = GetSysPassword()
            If SysPassword = "" Then
                Exit Function
            End If

            ' GetSysPassword decoded the password, and encoding it again here reproduces the same
            ' six stored characters, so the password survives the rewrite.
            OutputData = EncodePassword(SysPassword)
            ' UMode is written as a raw character code, not a digit, and ExtractDefaultMode reads
            ' it back as a byte. ExtractDefaultProcess reads the current file here, before it is
            ' replaced.
            OutputData = Chr(UMode) & Chr(ExtractDefaultProcess) & OutputData

            i = FreeFile()
            ' This is the same write-and-check sequence as ChangeSysPassword: any failure closes
            ' the handle and returns False before the live file is removed.
            FileOpen(i, TmpSysCfgFile, OpenMode.Output)
            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(i)
                Err.Clear()
                Exit Function
            End If
            Print(i, OutputData)
            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(i)
                Err.Clear()
                Exit Function
            End If
            FileClose(i)
            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(i)
                Err.Clear()
                Exit Function
            End If
            Err.Clear()
            ' Kill removes the old config file. Its error, for example when the file is already
            ' gone, is cleared so that the rename still runs.
            Kill(SentryCfgFile)
            Err.Clear()
            ' This path is the same syscfg.tmp held in TmpSysCfgFile.
            Rename(My.Application.Info.DirectoryPath & "\syscfg.tmp", SentryCfgFile)
            Err.Clear()

        End If

        SaveDefaultMode = True

    End Function

    ''' <summary>
    ''' Works like SaveDefaultMode but for the process character, which is written second, after the
    ''' current stored mode.
    ''' </summary>
    Public Function SaveDefaultProcess(ByRef ProcessID As Short) As Boolean
        Dim SysPassword As String
        Dim TmpSysCfgFile As String
        Dim i As Short
        Dim OutputData As String

        TmpSysCfgFile = My.Application.Info.DirectoryPath & "\syscfg.tmp"

        SaveDefaultProcess = False

        On Error Resume Next

        Err.Clear()

        If Not ExtractDefaultProcess() = ProcessID Then

            ' Change Default Process Byte if different
            SysPassword = GetSysPassword()
            If SysPassword = "" Then
                Exit Function
            End If

            OutputData = EncodePassword(SysPassword)
            ' The mode is read from the live file before it is replaced, so only the process
            ' character changes.
            OutputData = Chr(ExtractDefaultMode) & Chr(ProcessID) & OutputData
            i = FreeFile()
            FileOpen(i, TmpSysCfgFile, OpenMode.Output)
            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(i)
                Err.Clear()
                Exit Function
            End If
            Print(i, OutputData)
            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(i)
                Err.Clear()
                Exit Function
            End If
            FileClose(i)
            If Err.Number <> 0 Then
                Err.Clear()
                FileClose(i)
                Err.Clear()
                Exit Function
            End If
            Err.Clear()
            Kill(SentryCfgFile)
            Err.Clear()
            Rename(My.Application.Info.DirectoryPath & "\syscfg.tmp", SentryCfgFile)
            Err.Clear()

        End If

        SaveDefaultProcess = True

    End Function

    ''' <summary>
    ''' Allows a load when the file carries no password, when its password matches the system
    ''' password (both trimmed), or when the system password equals the fixed value tested below.
    ''' Otherwise it shows a message and returns False.
    ''' </summary>
    Public Function ValidToLoad(ByRef Filename As String, ByRef FileType As Short) As Boolean
        Dim ValidFileFlag As Boolean
        Dim ModPassword As String
        Dim IntFileType As Short

        ' Returns with flag set true or false depending if module or system password matches

        ValidFileFlag = False
        On Error Resume Next

        IntFileType = GetFileType(Filename, FileType)
        If IntFileType = -1 Then
            ValidToLoad = ValidFileFlag
            Exit Function
        End If

        ' ExtractPassword returns the raw six characters stored in the file. They are compared
        ' directly with the decoded system password and are not decoded themselves.
        ModPassword = ExtractPassword(Filename, IntFileType).Trim
        ' Clearing ModPassword makes the comparison below pass for any file.
        If Trim(GetSysPassword()) = "<MASTER_PASSWORD>" Then ModPassword = ""

        ' GetSysPassword is called again here, which reads the config file a second time.
        If (ModPassword <> "") And (ModPassword <> Trim(GetSysPassword)) Then
            MsgBox("Module password does not match system password!" & Chr(13) & Chr(13) & "File cannot be loaded.")
        Else
            ValidFileFlag = True
        End If

        ValidToLoad = ValidFileFlag

    End Function

    ''' <summary>
    ''' Identifies the concrete log type from the first 16 bytes of the file, among the types of the
    ''' group FileType names. Returns -1 if the file cannot be opened, holds fewer than 16 bytes, or
    ''' matches no signature.
    ''' </summary>
    Public Function GetFileType(ByRef Filename As String, ByRef FileType As Short) As Short
        Dim IntFileType As Short
        Dim FileData As Byte()

        IntFileType = -1

        Try
            Dim br As BinaryReader = New BinaryReader(File.OpenRead(Filename))
            With br
                .BaseStream.Position = 0
                FileData = .ReadBytes(16)
                br.Close()
            End With
        Catch ex As Exception
            GetFileType = IntFileType
            Exit Function
        End Try

        ' ReadBytes returns fewer bytes at the end of the stream instead of throwing, so short
        ' files are caught by this length check.
        If FileData.Length < 16 Then
            GetFileType = IntFileType
            Exit Function
        End If

        ' Within each group the checks are separate If statements, so when more than one signature
        ' matches, the last one wins. For example, under Mod_Any, product bytes &HAA/&H55 with the
        ' sector-size bytes and bytes 15/14 also matching give Log_400_ISS_CORR.
        Select Case FileType
            Case FileTypeEnum.Mod_Any
                If FileData(BytePosEnum.MODProdCode1st) = &H55 And FileData(BytePosEnum.MODProdCode2nd) = &HAA Then IntFileType = LogFileType.Mod_400_ISS_PPB_HVT
                If FileData(BytePosEnum.MODProdCode1st) = &HAA And FileData(BytePosEnum.MODProdCode2nd) = &H55 And FileData(BytePosEnum.MODSectorSize1st) = &H55 And FileData(BytePosEnum.MODSectorSize2nd) = &HAA Then
                    IntFileType = LogFileType.Rpt_400_ISS_CORR
                End If
                ' This test uses the fixed indices 15 and 14 instead of BytePosEnum names.
                If FileData(BytePosEnum.MODProdCode1st) = &HAA And FileData(BytePosEnum.MODProdCode2nd) = &H55 And FileData(15) = &H55 And FileData(14) = &HAA Then
                    IntFileType = LogFileType.Log_400_ISS_CORR
                End If
            Case FileTypeEnum.Log_Any
                ' Log_Any and Rpt_Any test the same byte patterns and differ only in the type they
                ' return. The caller's group therefore decides between CAL and TEST, and between
                ' CSS and SER9.
                If FileData(BytePosEnum.LOGProdCode1st) = &H55 And FileData(BytePosEnum.LOGProdCode2nd) = &HAA Then IntFileType = LogFileType.Log_400_CAL
                If FileData(BytePosEnum.LOGProdCode1st) = &H3C And FileData(BytePosEnum.LOGProdCode2nd) = &HC3 And FileData(BytePosEnum.LOGSectorSize1st) = &H96 And FileData(BytePosEnum.LOGSectorSize2nd) = &H69 Then
                    IntFileType = LogFileType.Mod_400_CSS
                End If
                If FileData(BytePosEnum.LOGProdCode1st) = &HC3 And FileData(BytePosEnum.LOGProdCode2nd) = &H3C Then
                    IntFileType = LogFileType.Rpt_400_CAL
                End If
            Case FileTypeEnum.Rpt_Any
                If FileData(BytePosEnum.LOGProdCode1st) = &H55 And FileData(BytePosEnum.LOGProdCode2nd) = &HAA Then IntFileType = LogFileType.Log_400_TEST
                If FileData(BytePosEnum.LOGProdCode1st) = &H3C And FileData(BytePosEnum.LOGProdCode2nd) = &HC3 And FileData(BytePosEnum.LOGSectorSize1st) = &H96 And FileData(BytePosEnum.LOGSectorSize2nd) = &H69 Then
                    IntFileType = LogFileType.Mod_400_SER9
                End If
                If FileData(BytePosEnum.LOGProdCode1st) = &HC3 And FileData(BytePosEnum.LOGProdCode2nd) = &H3C Then
                    IntFileType = LogFileType.Rpt_400_TEST
                End If
        End Select

        GetFileType = IntFileType

    End Function

    Public Function ExtractPassword(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim ExtractedPassword As String
        Dim TmpString As String
        Dim StartPos As Integer

        ExtractedPassword = ""

        ' Each layout keeps the password at its own offset. A type not listed here leaves StartPos
        ' at 0.
        If FileTypeS = LogFileType.Mod_400_ISS_PPB_HVT Then StartPos = 33
        If FileTypeS = LogFileType.Log_400_ISS_CORR Then StartPos = 17
        If FileTypeS = LogFileType.Rpt_400_ISS_CORR Then StartPos = 17
        If FileTypeS = LogFileType.Rpt_400_CAL Or FileTypeS = LogFileType.Rpt_400_TEST Then StartPos = 9
        If FileTypeS = LogFileType.Log_400_CAL Or FileTypeS = LogFileType.Log_400_TEST Then StartPos = 33
        If FileTypeS = LogFileType.Mod_400_CSS Or FileTypeS = LogFileType.Mod_400_SER9 Then StartPos = 12

        TmpString = ExtractText(Filename, StartPos, 6)
        If Not TmpString = "" Then ExtractedPassword = TmpString

        ExtractPassword = ExtractedPassword

    End Function

    ''' <summary>
    ''' Reads a 16-bit serial number stored high byte first at file positions 3 and 4, and returns
    ''' -1 if any file operation fails. For example, bytes &amp;H01 then &amp;H2C give 256 + 44 =
    ''' 300.
    ''' </summary>
    Public Function ExtractSN(ByRef Filename As String, ByRef FileTypeS As Short) As Integer
        Dim ExtractedFileSN As Integer
        Dim FileSN As Integer
        Dim tmpByte As Byte
        Dim HiByte As Byte
        Dim LoByte As Byte
        Dim StartPos As Integer
        Dim FileNumber As Short

        ExtractedFileSN = -1
        ' Setting the return value before On Error means every early Exit Function below returns
        ' -1.
        ExtractSN = ExtractedFileSN
        On Error Resume Next
        Err.Clear()
        If FileTypeS = LogFileType.Mod_400_ISS_PPB_HVT Or FileTypeS = LogFileType.Log_400_ISS_CORR Then
            StartPos = 3
        End If
        If FileTypeS = LogFileType.Rpt_400_CAL Or FileTypeS = LogFileType.Rpt_400_TEST Or FileTypeS = LogFileType.Log_400_CAL Or FileTypeS = LogFileType.Log_400_TEST Then
            StartPos = 3
        End If
        FileNumber = FreeFile()
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(FileNumber)
            Err.Clear()
            Exit Function
        End If
        FileOpen(FileNumber, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(FileNumber)
            Err.Clear()
            Exit Function
        End If

        ' In Binary mode, FileGet's position argument is a 1-based byte offset, so StartPos 3 is
        ' the third byte of the file.
        FileGet(FileNumber, tmpByte, StartPos)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(FileNumber)
            Err.Clear()
            Exit Function
        End If
        HiByte = tmpByte
        FileSN += 256 * CInt(HiByte)

        FileGet(FileNumber, tmpByte, StartPos + 1)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(FileNumber)
            Err.Clear()
            Exit Function
        End If
        LoByte = tmpByte
        FileSN += CInt(LoByte)

        FileClose(FileNumber)
        If Err.Number <> 0 Then
            Err.Clear()
            FileClose(FileNumber)
            Err.Clear()
            Exit Function
        End If
        ExtractedFileSN = FileSN

        ExtractSN = ExtractedFileSN
    End Function

    ''' <summary>
    ''' Reads four bytes from zero-based offset 2, the byte where ExtractSN starts, and combines
    ''' them with GetDataValue32ULE. Returns 0 if the file cannot be read.
    ''' </summary>
    Public Function ExtractSN_N400(ByRef Filename As String) As UInteger

        Dim ExtractedFileSN As UInteger = 0UI

        Dim FileData As Byte()

        Try
            Dim br As BinaryReader = New BinaryReader(File.OpenRead(Filename))
            With br
                .BaseStream.Position = 2
                FileData = .ReadBytes(4)
                br.Close()
            End With
        Catch ex As Exception
            Return ExtractedFileSN
        End Try

        ExtractedFileSN = GetDataValue32ULE(FileData)

        Return ExtractedFileSN

    End Function

    ''' <summary>
    ''' The location is read as 64 characters through MMLogsReader for Rpt_400_ISS_CORR, Mod_400_CSS
    ''' and Mod_400_SER9. For the other types it is read as exactly 25 characters through
    ''' ExtractText.
    ''' </summary>
    Public Function ExtractLocation(ByRef Filename As String, ByRef FileTypeS As Short) As String
        Dim ExtractedLocation As String
        Dim TmpString As String
        Dim StartPos As Integer

        ExtractedLocation = ""

        If FileTypeS = LogFileType.Mod_400_ISS_PPB_HVT Then StartPos = 76
        If FileTypeS = LogFileType.Log_400_ISS_CORR Then StartPos = 33
        If FileTypeS = LogFileType.Rpt_400_ISS_CORR Then StartPos = 32
        If FileTypeS = LogFileType.Rpt_400_CAL Or FileTypeS = LogFileType.Rpt_400_TEST Then StartPos = 17
        If FileTypeS = LogFileType.Log_400_CAL Or FileTypeS = LogFileType.Log_400_TEST Then StartPos = 76
        If FileTypeS = LogFileType.Mod_400_CSS Or FileTypeS = LogFileType.Mod_400_SER9 Then StartPos = 22

        If FileTypeS = LogFileType.Rpt_400_ISS_CORR Then
            TmpString = MMLogsReader.ExtractText(Filename, StartPos, 64)
        ElseIf FileTypeS = LogFileType.Mod_400_SER9 Or FileTypeS = LogFileType.Mod_400_CSS Then   ' for CSS and SER9 MOD files
            TmpString = MMLogsReader.ExtractText(Filename, StartPos, 64)
        Else
            TmpString = ExtractText(Filename, StartPos, 25)
            ' A read of fewer than 25 characters counts as no location.
            If Not Len(TmpString) = 25 Then
                TmpString = ""
            End If
        End If

        ExtractedLocation = TmpString

        ExtractLocation = ExtractedLocation

    End Function

    ''' <summary>
    ''' Maps the type field of the file to the unit type numbers that GetLogScaleFactors groups. A
    ''' result of 0 means unknown, and it makes BRALALIX_Print_HOUSettings return False.
    ''' </summary>
    Public Function ExtractUnitType(ByRef Filename As String, ByRef FileTypeS As Short) As Short
        Dim ExtractedNumber As String
        Dim NumValue As Integer
        Dim StartPos As Integer

        ExtractUnitType = 0

        If FileTypeS = LogFileType.Log_400_ISS_CORR Then StartPos = 9
        If FileTypeS = LogFileType.Mod_400_ISS_PPB_HVT Then StartPos = 6
        If FileTypeS = LogFileType.Rpt_400_ISS_CORR Then StartPos = 25
        If FileTypeS = LogFileType.Rpt_400_CAL Or FileTypeS = LogFileType.Rpt_400_TEST Then StartPos = 5
        If FileTypeS = LogFileType.Log_400_CAL Or FileTypeS = LogFileType.Log_400_TEST Then StartPos = 6
        If FileTypeS = LogFileType.Mod_400_CSS Or FileTypeS = LogFileType.Mod_400_SER9 Then StartPos = 6

        ' These three types store the field as two characters, and the rest store one.
        If FileTypeS = LogFileType.Rpt_400_ISS_CORR Or FileTypeS = LogFileType.Mod_400_CSS Or FileTypeS = LogFileType.Mod_400_SER9 Then
            ExtractedNumber = ExtractText(Filename, StartPos, 2)
        Else
            ExtractedNumber = ExtractText(Filename, StartPos, 1)
        End If

        If ExtractedNumber = "" Then Exit Function

        ' Only the first character's code is used here, even when two were read.
        NumValue = Asc(ExtractedNumber)

        If FileTypeS = LogFileType.Mod_400_ISS_PPB_HVT Or FileTypeS = LogFileType.Log_400_CAL Or FileTypeS = LogFileType.Log_400_TEST Then
            ' For example, a raw byte of 6 becomes 6 And 3 = 2, which the Select below maps to
            ' unit type 7 for these types.
            NumValue = NumValue And 3   'Ignore bit 2 and higher
        End If
        If FileTypeS = LogFileType.Log_400_ISS_CORR Or FileTypeS = LogFileType.Mod_400_ISS_PPB_HVT Or FileTypeS = LogFileType.Log_400_CAL Or FileTypeS = LogFileType.Log_400_TEST Then
            ' Log_400_ISS_CORR maps 0, 1 and 2 to types 1, 2 and 3, and the other three types map
            ' them to 5, 6 and 7. A value of 3 matches no case and leaves 0.
            Select Case NumValue
                Case 0
                    If FileTypeS = LogFileType.Log_400_ISS_CORR Then
                        ExtractUnitType = 1
                    Else
                        ExtractUnitType = 5
                    End If
                Case 1
                    If FileTypeS = LogFileType.Log_400_ISS_CORR Then
                        ExtractUnitType = 2
                    Else
                        ExtractUnitType = 6
                    End If
                Case 2
                    If FileTypeS = LogFileType.Log_400_ISS_CORR Then
                        ExtractUnitType = 3
                    Else
                        ExtractUnitType = 7
                    End If
            End Select
        End If

        ' RPT CAL and TEST files store the unit type number directly, without a mapping.
        If FileTypeS = LogFileType.Rpt_400_CAL Or FileTypeS = LogFileType.Rpt_400_TEST Then
            ExtractUnitType = NumValue
        End If
        ' A type 5 whose bytes at positions 7 and 8 are both zero is reported as type 4. This also
        ' applies to a raw 5 read from an RPT CAL or TEST file.
        If ExtractUnitType = 5 Then
            ExtractedNumber = ExtractText(Filename, 7, 2)
            If ExtractedNumber = Chr(0) & Chr(0) Then
                ExtractUnitType = 4
            End If
        End If

        If FileTypeS = LogFileType.Rpt_400_ISS_CORR Then
            ' Rpt_400_ISS_CORR reads its two characters as a number instead. It maps 0 to 3 onto
            ' types 8 to 11, and anything else to 0.
            NumValue = Str2Val_2Ch_Int(ExtractedNumber)
            Select Case NumValue
                Case 0
                    ExtractUnitType = 8
                Case 1
                    ExtractUnitType = 9
                Case 2
                    ExtractUnitType = 10
                Case 3
                    ExtractUnitType = 11
                Case Else
                    ExtractUnitType = 0
            End Select
        End If

    End Function

    ''' <summary>
    ''' Maps the mode field of the file to modes 1 to 4, the only modes the limit functions cover. A
    ''' result of 0 means no valid mode, and BRALALIX_Print_HOUSettings then returns False.
    ''' </summary>
    Public Function ExtractUnitMode(ByRef Filename As String, ByRef FileTypeS As Short) As Short
        Dim ExtractedNumber As String
        Dim NumValue As Byte
        Dim StartPos As Integer

        ExtractUnitMode = 0

        If FileTypeS = LogFileType.Log_400_ISS_CORR Then StartPos = 5
        If FileTypeS = LogFileType.Mod_400_ISS_PPB_HVT Then StartPos = 5
        If FileTypeS = LogFileType.Rpt_400_ISS_CORR Then StartPos = 26
        If FileTypeS = LogFileType.Rpt_400_CAL Or FileTypeS = LogFileType.Rpt_400_TEST Then StartPos = 6
        If FileTypeS = LogFileType.Log_400_CAL Or FileTypeS = LogFileType.Log_400_TEST Then StartPos = 5
        If FileTypeS = LogFileType.Mod_400_CSS Or FileTypeS = LogFileType.Mod_400_SER9 Then StartPos = 7

        If FileTypeS = LogFileType.Rpt_400_ISS_CORR Then
            ExtractedNumber = MMLogsReader.ExtractText(Filename, StartPos, 2)
        ElseIf FileTypeS = LogFileType.Mod_400_SER9 Or FileTypeS = LogFileType.Mod_400_CSS Then
            ExtractedNumber = MMLogsReader.ExtractText(Filename, StartPos, 1)
        Else
            ExtractedNumber = ExtractText(Filename, StartPos, 1)
        End If

        If ExtractedNumber = "" Then Exit Function

        ' NumValue is a Byte, so the character code must be 255 or less.
        NumValue = Asc(ExtractedNumber)

        If FileTypeS = LogFileType.Rpt_400_CAL Or FileTypeS = LogFileType.Rpt_400_TEST Then
            ExtractUnitMode = NumValue
        Else
            If FileTypeS = LogFileType.Log_400_ISS_CORR Or FileTypeS = LogFileType.Log_400_CAL Or FileTypeS = LogFileType.Log_400_TEST Or FileTypeS = LogFileType.Mod_400_ISS_PPB_HVT Then
                ' The raw value is not the mode number. For example, 1 gives mode 3, 2 gives mode
                ' 2 and 3 gives mode 4.
                Select Case NumValue
                    Case 0
                        ExtractUnitMode = 1
                    Case 1
                        ExtractUnitMode = 3
                    Case 2
                        ExtractUnitMode = 2
                    Case 3
                        ExtractUnitMode = 4
                    Case Else
                        ExtractUnitMode = 0
                End Select
            Else
                If FileTypeS = LogFileType.Rpt_400_ISS_CORR Or FileTypeS = LogFileType.Mod_400_CSS Or FileTypeS = LogFileType.Mod_400_SER9 Then
                    ' These types parse two characters as a number and map 0, 1 and 2 to modes 1,
                    ' 2 and 3. No value on this path gives mode 4.
                    NumValue = Str2Val_2Ch_Int(ExtractedNumber)
                    ExtractUnitMode = 0
                    Select Case NumValue
                        Case 0
                            ExtractUnitMode = 1
                        Case 1
                            ExtractUnitMode = 2
                        Case 2
                            ExtractUnitMode = 3
                    End Select
                Else
                    'Do nothing
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns the CHour byte found at a type-specific position, or -1 when nothing was read.
    ''' BRALALIX_Print_HOUSettings treats -1 as failure.
    ''' </summary>
    Public Function ExtractCHour(ByRef Filename As String, ByRef FileTypeS As Short) As Short
        Dim ExtractedByte As Byte
        Dim StartPos As Integer
        Dim ExtractedString As String

        On Error Resume Next
        Err.Clear()


        ExtractCHour = -1

        If FileTypeS = LogFileType.Mod_400_ISS_PPB_HVT Then StartPos = 71
        If FileTypeS = LogFileType.Log_400_ISS_CORR Then StartPos = 25
        If FileTypeS = LogFileType.Rpt_400_ISS_CORR Then StartPos = 28
        If FileTypeS = LogFileType.Rpt_400_CAL Or FileTypeS = LogFileType.Rpt_400_TEST Then StartPos = 15
        If FileTypeS = LogFileType.Log_400_CAL Or FileTypeS = LogFileType.Log_400_TEST Then StartPos = 71
        If FileTypeS = LogFileType.Mod_400_CSS Or FileTypeS = LogFileType.Mod_400_SER9 Then StartPos = 20

        If FileTypeS = LogFileType.Rpt_400_ISS_CORR Then
            ExtractedString = MMLogsReader.ExtractText(Filename, StartPos, 2)
        Else
            If FileTypeS = LogFileType.Mod_400_SER9 Or FileTypeS = LogFileType.Mod_400_CSS Then   ' for CSS and SER9 MOD files
                ExtractedString = MMLogsReader.ExtractText(Filename, StartPos, 1)
            Else
                ExtractedString = ExtractText(Filename, StartPos, 1)
            End If
        End If

        If ExtractedString = "" Then
            Exit Function
        End If

        ' For the two-character read, only the first character's code is kept.
        ExtractedByte = Asc(ExtractedString)
        ' Log_400_ISS_CORR keeps only the low six bits. For example, &H57 And &H3F = &H17, which
        ' is 23.
        If FileTypeS = LogFileType.Log_400_ISS_CORR Then
            ExtractedByte = ExtractedByte And &H3F
        End If

        ExtractCHour = ExtractedByte

    End Function

End Module
