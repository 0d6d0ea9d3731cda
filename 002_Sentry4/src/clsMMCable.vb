Option Strict Off
Option Explicit On

Imports FTD2XX_NET

''' <summary>
''' The USB download cable (an FTDI device) with a memory module attached: checks, clears,
''' initializes and downloads N300 and N400 modules. The module's memory is reached through
''' three commands written to the cable: identify (9F, answers the module size in 3 bytes,
''' big-endian), read (03, 3 address bytes, 2 count bytes; answers the bytes) and write (02,
''' 3 address bytes, 2 count bytes, the data; answers 00 when done). The N300 holds 128 KB, the
''' N400 512 KB or more, which is how the two are told apart.
''' </summary>
Friend Class clsMMCable

    Public Enum YZMM_Type
        None = 0
        N300 = 1
        N400 = 2
    End Enum

    Public Enum YZMM_ReadWriteResults
        SUCCESS = 0
        READ_ERROR = 1
        WRITE_ERROR = 2
        FILE_ERROR = 3
    End Enum

    Public Enum MM_Initialization_Results
        OK = 0
        NoModule = 1
        WriteError = 2
    End Enum

    ''' <summary>
    ''' The N400 modes in the order of the setup form's list (G, L, LC).
    ''' </summary>
    Public Enum MM400_Process_Types
        Gas = 0
        Liquid = 1
        Liquid_Continuous = 2
    End Enum

    Public Structure MM300_Init_Data
        Dim Contract_Hour As Integer        ' 0 to 23
        Dim Location_Name As String         ' up to 25 characters
        Dim Logging_Interval As Integer     ' 0 to 3 for 1, 2, 4 and 6 hours
        Dim ModuleType As Integer           ' unit mode 1 to 4 (GE, GM, LE, LM)
        Dim Password As String              ' 6 characters, or "" for none
        Dim Serial_Number As UInt32         ' 1 to 65535
        Dim ParmFileName As String          ' .prm file, or ""
    End Structure

    Public Structure MM400_Init_Data
        Dim Contract_Hour As UInt32
        Dim Location_Name As String
        Dim Password As String
        Dim Process As MM400_Process_Types
        Dim Serial_Number As UInt32         ' up to 999999
        Dim Company_Name As String
        Dim Company_Address As String
        Dim Company_City As String
        Dim Company_State As String
        Dim Company_ZIP As String
        Dim Model_Number_Text As String
        Dim Odorant_Type As String
    End Structure

    Private Const MM300Size As Integer = &H20000
    Private Const MM400Size As Integer = &H80000

    ' Module commands
    Private Const cmdIdentify As Byte = &H9F
    Private Const cmdRead As Byte = &H3
    Private Const cmdWrite As Byte = &H2

    Private Const ReadBlockSize As Integer = 4096
    Private Const WritePageSize As Integer = 256

    ' N400 header: the text fields after the 64-character location, 32 characters each, and
    ' the control words of the four record rings (events, parameters, OU, diagnostics).
    Private Const N400Company As Integer = &H60
    Private Const N400Address As Integer = &H80
    Private Const N400City As Integer = &HA0
    Private Const N400State As Integer = &HC0
    Private Const N400ZIP As Integer = &HE0
    Private Const N400Model As Integer = &H100
    Private Const N400Odorant As Integer = &H120
    Private Const N400HeaderLen As Integer = &H140
    Private Const N400Rings As Integer = &H1E00
    Private Const N400RingsLen As Integer = 32

    Private Cable As FTDI

    ''' <summary>
    ''' Opens the first cable and puts it in bit-bang mode. When no cable is found it says so and
    ''' returns False.
    ''' </summary>
    Public Function Open_BitBang() As Boolean
        Open_BitBang = OpenCable()
        If Not Open_BitBang Then
            MessageBox.Show("USB Sentry Download cable not found.", "MM Error", MessageBoxButtons.OK)
        End If
    End Function

    Public Sub Close()
        If Cable Is Nothing Then Exit Sub
        If Cable.IsOpen Then
            Cable.SetBitMode(0, FTDI.FT_BIT_MODES.FT_BIT_MODE_RESET)
            Cable.Close()
        End If
        Cable = Nothing
    End Sub

    ''' <summary>
    ''' True when a module of the given type answers on the cable. The cable is opened here if it
    ''' is not open yet.
    ''' </summary>
    Public Function ValidMMConnected(ByVal MMType As YZMM_Type) As Boolean
        Dim Size As Integer

        ValidMMConnected = False
        If Not OpenCable() Then Exit Function
        Size = ModuleSize()
        Select Case MMType
            Case YZMM_Type.N300
                ValidMMConnected = (Size >= MM300Size And Size < MM400Size)
            Case YZMM_Type.N400
                ValidMMConnected = (Size >= MM400Size)
        End Select
    End Function

    ''' <summary>
    ''' Initialized means the module carries the header written by the setup: AA 55 at 0 (N300),
    ''' AA 55 at 0 and 55 AA at 6 (N400). Returns False when the header cannot be read.
    ''' </summary>
    Public Function Get_Initialization_Status(ByVal MMType As YZMM_Type, ByRef Initialized As Boolean) As Boolean
        Dim H() As Byte = Nothing

        Initialized = False
        Get_Initialization_Status = False
        If Not ReadModule(0, 16, H) Then Exit Function
        Select Case MMType
            Case YZMM_Type.N300
                Initialized = (H(0) = &HAA And H(1) = &H55)
            Case YZMM_Type.N400
                Initialized = (H(0) = &HAA And H(1) = &H55 And H(6) = &H55 And H(7) = &HAA)
            Case Else
                Exit Function
        End Select
        Get_Initialization_Status = True
    End Function

    ''' <summary>
    ''' N300: empty while bytes 8-15 (unit type, firmware version and the AA 55 at 14 that a .mod
    ''' file needs) have not been written by a controller, which is what a clear zeroes. N400:
    ''' empty while the control words of all four record rings are zero.
    ''' </summary>
    Public Function Get_Empty_Status(ByVal MMType As YZMM_Type, ByRef IsEmpty As Boolean) As Boolean
        Dim H() As Byte = Nothing
        Dim i As Integer

        IsEmpty = False
        Get_Empty_Status = False
        Select Case MMType
            Case YZMM_Type.N300
                If Not ReadModule(0, 16, H) Then Exit Function
                IsEmpty = Not (H(14) = &HAA And H(15) = &H55)
            Case YZMM_Type.N400
                If Not ReadModule(N400Rings, N400RingsLen, H) Then Exit Function
                IsEmpty = True
                For i = 0 To N400RingsLen - 1
                    If H(i) <> 0 Then IsEmpty = False
                Next i
            Case Else
                Exit Function
        End Select
        Get_Empty_Status = True
    End Function

    ''' <summary>
    ''' IsProtected is True when the module has a password (6 characters at 16) that differs from
    ''' the system password, the same rule the unit connection applies.
    ''' </summary>
    Public Function Get_Password_Protection_Status(ByVal MMType As YZMM_Type, ByRef IsProtected As Boolean) As Boolean
        Dim H() As Byte = Nothing
        Dim ModulePassword As String

        IsProtected = False
        Get_Password_Protection_Status = False
        If MMType <> YZMM_Type.N300 And MMType <> YZMM_Type.N400 Then Exit Function
        If Not ReadModule(16, 6, H) Then Exit Function
        ModulePassword = Trim(BytesToText(H, 0, 6))
        IsProtected = (ModulePassword <> "" And ModulePassword <> Trim(GetSysPassword()))
        Get_Password_Protection_Status = True
    End Function

    ''' <summary>
    ''' N300: 2 bytes at 2, high byte first. N400: 4 bytes at 2, low byte first.
    ''' </summary>
    Public Function Get_Serial_Number(ByVal MMType As YZMM_Type, ByRef SN As UInteger) As Boolean
        Dim H() As Byte = Nothing

        SN = 0
        Get_Serial_Number = False
        If Not ReadModule(0, 6, H) Then Exit Function
        Select Case MMType
            Case YZMM_Type.N300
                SN = H(2) * 256UI + H(3)
            Case YZMM_Type.N400
                SN = BitConverter.ToUInt32(H, 2)
            Case Else
                Exit Function
        End Select
        Get_Serial_Number = True
    End Function

    ''' <summary>
    ''' Zeroes bytes 8-15, as the clear over the unit link does, so the data no longer reads as a
    ''' .mod file and the module reads as empty.
    ''' </summary>
    Public Function Clear_MM300() As YZMM_ReadWriteResults
        Dim Zeros(7) As Byte

        If WriteModule(8, Zeros) Then
            Clear_MM300 = YZMM_ReadWriteResults.SUCCESS
        Else
            Clear_MM300 = YZMM_ReadWriteResults.WRITE_ERROR
        End If
    End Function

    ''' <summary>
    ''' Zeroes the control words of the four record rings, so no record is reachable any more.
    ''' </summary>
    Public Function Clear_MM400() As YZMM_ReadWriteResults
        Dim Zeros(N400RingsLen - 1) As Byte

        If WriteModule(N400Rings, Zeros) Then
            Clear_MM400 = YZMM_ReadWriteResults.SUCCESS
        Else
            Clear_MM400 = YZMM_ReadWriteResults.WRITE_ERROR
        End If
    End Function

    ''' <summary>
    ''' Writes the 131072-byte image the unit-link download writes: 0-&amp;H1FFF and
    ''' &amp;H4000-&amp;H1FFFF as read (122880 bytes, the range of frmDownloadStatus), zeros for
    ''' &amp;H2000-&amp;H3FFF, so file offsets equal module addresses.
    ''' </summary>
    Public Function Download_MPSSE_MM300(ByVal FilePath As String) As YZMM_ReadWriteResults
        Dim Image(MM300Size - 1) As Byte
        Dim Block() As Byte = Nothing
        Dim Addr As Integer
        Dim Done As Integer
        Dim Progress As New frmDownloadStatus

        Download_MPSSE_MM300 = YZMM_ReadWriteResults.READ_ERROR
        If Not StartMPSSE() Then Exit Function

        Progress.Show()
        Application.DoEvents()
        Done = 0
        For Addr = 0 To MM300Size - 1 Step ReadBlockSize
            If Addr < &H2000 Or Addr >= &H4000 Then
                If Not ReadModule(Addr, ReadBlockSize, Block) Then
                    Progress.Close()
                    StopMPSSE()
                    Exit Function
                End If
                Array.Copy(Block, 0, Image, Addr, ReadBlockSize)
                Done = Done + ReadBlockSize
                Progress.pbDownload.Value = Done
                Application.DoEvents()
            End If
        Next Addr
        Progress.Close()
        StopMPSSE()

        Download_MPSSE_MM300 = SaveImage(FilePath, Image)
    End Function

    ''' <summary>
    ''' Writes the whole module (at least &amp;H80000 bytes), the layout the N400 readers use.
    ''' </summary>
    Public Function Download_MPSSE_MM400(ByVal FilePath As String) As YZMM_ReadWriteResults
        Dim Size As Integer
        Dim Image() As Byte
        Dim Block() As Byte = Nothing
        Dim Addr As Integer
        Dim Count As Integer
        Dim Progress As New frmProgress

        Download_MPSSE_MM400 = YZMM_ReadWriteResults.READ_ERROR
        Size = ModuleSize()
        If Size < MM400Size Then Exit Function
        If Not StartMPSSE() Then Exit Function

        ReDim Image(Size - 1)
        Progress.Show()
        Application.DoEvents()
        For Addr = 0 To Size - 1 Step ReadBlockSize
            Count = Math.Min(ReadBlockSize, Size - Addr)
            If Not ReadModule(Addr, Count, Block) Then
                Progress.Close()
                StopMPSSE()
                Exit Function
            End If
            Array.Copy(Block, 0, Image, Addr, Count)
            Progress.pbProgress.Value = CInt((CLng(Addr + Count) * 100) \ Size)
            Application.DoEvents()
        Next Addr
        Progress.Close()
        StopMPSSE()

        Download_MPSSE_MM400 = SaveImage(FilePath, Image)
    End Function

    ''' <summary>
    ''' Writes the N300 header the .mod readers use: AA 55, serial number (high byte first),
    ''' unit-mode code at 4, password at 16, contract hour and HOU interval at 24, location at 32.
    ''' Bytes 8-15 are left zero: the controller writes unit type, firmware version and the second
    ''' AA 55 when it first logs, so a fresh module reads as initialized and empty.
    ''' </summary>
    Public Function Initialize_MM300(ByVal InitData As MM300_Init_Data) As MM_Initialization_Results
        Dim H(63) As Byte

        If Not ValidMMConnected(YZMM_Type.N300) Then
            Initialize_MM300 = MM_Initialization_Results.NoModule
            Exit Function
        End If

        With InitData
            H(0) = &HAA
            H(1) = &H55
            H(2) = CByte((.Serial_Number \ 256) And &HFF)
            H(3) = CByte(.Serial_Number And &HFF)
            ' The code the readers map back: 0 GE, 1 LE, 2 GM, 3 LM.
            Select Case .ModuleType
                Case UnitModeGE
                    H(4) = 0
                Case UnitModeLE
                    H(4) = 1
                Case UnitModeGM
                    H(4) = 2
                Case UnitModeLM
                    H(4) = 3
            End Select
            TextToBytes(.Password, H, 16, 6)
            H(24) = CByte((.Contract_Hour And &H3F) Or ((.Logging_Interval And 3) * 64))
            TextToBytes(.Location_Name, H, 32, 25)
        End With

        If WriteModule(0, H) Then
            Initialize_MM300 = MM_Initialization_Results.OK
        Else
            Initialize_MM300 = MM_Initialization_Results.WriteError
        End If
    End Function

    ''' <summary>
    ''' Writes the N400 header (AA 55, serial number low byte first, 55 AA, password at 16, mode
    ''' word at 26, contract hour word at 28, 64-character location at 32, then the company, model
    ''' and odorant texts) and empties the record rings. Bytes the setup does not own, such as the
    ''' firmware version, are kept. True on success.
    ''' </summary>
    Public Function Initialize_MM400(ByVal InitData As MM400_Init_Data) As Boolean
        Dim H() As Byte = Nothing
        Dim Rings(N400RingsLen - 1) As Byte

        Initialize_MM400 = False
        If Not ValidMMConnected(YZMM_Type.N400) Then Exit Function
        If Not ReadModule(0, N400HeaderLen, H) Then Exit Function

        With InitData
            H(0) = &HAA
            H(1) = &H55
            Array.Copy(BitConverter.GetBytes(.Serial_Number), 0, H, 2, 4)
            H(6) = &H55
            H(7) = &HAA
            TextToBytes(.Password, H, 16, 6)
            H(26) = CByte(.Process And &HFF)
            H(27) = 0
            H(28) = CByte(.Contract_Hour And &HFF)
            H(29) = 0
            TextToBytes(.Location_Name, H, 32, 64)
            TextToBytes(.Company_Name, H, N400Company, 32)
            TextToBytes(.Company_Address, H, N400Address, 32)
            TextToBytes(.Company_City, H, N400City, 32)
            TextToBytes(.Company_State, H, N400State, 32)
            TextToBytes(.Company_ZIP, H, N400ZIP, 32)
            TextToBytes(.Model_Number_Text, H, N400Model, 32)
            TextToBytes(.Odorant_Type, H, N400Odorant, 32)
        End With

        If Not WriteModule(0, H) Then Exit Function
        If Not WriteModule(N400Rings, Rings) Then Exit Function
        Initialize_MM400 = True
    End Function

    ' --- Cable ----------------------------------------------------------------

    Private Function OpenCable() As Boolean
        Dim Devices As UInt32

        OpenCable = False
        If Not (Cable Is Nothing) Then
            If Cable.IsOpen Then
                OpenCable = True
                Exit Function
            End If
        End If

        Cable = New FTDI
        If Cable.GetNumberOfDevices(Devices) <> FTDI.FT_STATUS.FT_OK Then Exit Function
        If Devices < 1 Then Exit Function
        If Cable.OpenByIndex(0) <> FTDI.FT_STATUS.FT_OK Then Exit Function
        If Cable.SetBitMode(&HFF, FTDI.FT_BIT_MODES.FT_BIT_MODE_ASYNC_BITBANG) <> FTDI.FT_STATUS.FT_OK Then
            Cable.Close()
            Exit Function
        End If
        OpenCable = True
    End Function

    ' Bulk reads run with the cable in MPSSE mode, then it goes back to bit-bang.
    Private Function StartMPSSE() As Boolean
        StartMPSSE = False
        If Cable Is Nothing Then Exit Function
        If Not Cable.IsOpen Then Exit Function
        StartMPSSE = (Cable.SetBitMode(0, FTDI.FT_BIT_MODES.FT_BIT_MODE_MPSSE) = FTDI.FT_STATUS.FT_OK)
    End Function

    Private Sub StopMPSSE()
        Cable.SetBitMode(&HFF, FTDI.FT_BIT_MODES.FT_BIT_MODE_ASYNC_BITBANG)
    End Sub

    Private Function SendToModule(ByVal Frame() As Byte) As Boolean
        Dim Written As UInt32

        SendToModule = False
        If Cable Is Nothing Then Exit Function
        If Not Cable.IsOpen Then Exit Function
        If Cable.Write(Frame, Frame.Length, Written) <> FTDI.FT_STATUS.FT_OK Then Exit Function
        SendToModule = (Written = Frame.Length)
    End Function

    ' Collects Count reply bytes; gives up after about a second with nothing arriving.
    Private Function ReceiveFromModule(ByVal Count As Integer, ByRef Data() As Byte) As Boolean
        Dim Part() As Byte
        Dim Got As Integer
        Dim n As UInt32
        Dim Idle As Integer

        ReceiveFromModule = False
        ReDim Data(Count - 1)
        Got = 0
        Idle = 0
        Do While Got < Count
            ReDim Part(Count - Got - 1)
            If Cable.Read(Part, CUInt(Part.Length), n) <> FTDI.FT_STATUS.FT_OK Then Exit Function
            If n = 0 Then
                Idle = Idle + 1
                If Idle > 100 Then Exit Function
                System.Threading.Thread.Sleep(10)
            Else
                Array.Copy(Part, 0, Data, Got, CInt(n))
                Got = Got + CInt(n)
                Idle = 0
            End If
        Loop
        ReceiveFromModule = True
    End Function

    Private Function Frame(ByVal Cmd As Byte, ByVal Addr As Integer, ByVal Count As Integer, ByVal DataLen As Integer) As Byte()
        Dim F(5 + DataLen) As Byte
        F(0) = Cmd
        F(1) = CByte((Addr >> 16) And &HFF)
        F(2) = CByte((Addr >> 8) And &HFF)
        F(3) = CByte(Addr And &HFF)
        F(4) = CByte((Count >> 8) And &HFF)
        F(5) = CByte(Count And &HFF)
        Frame = F
    End Function

    ' The module size in bytes, or 0 when no module answers.
    Private Function ModuleSize() As Integer
        Dim Reply() As Byte = Nothing

        ModuleSize = 0
        If Not SendToModule(New Byte() {cmdIdentify}) Then Exit Function
        If Not ReceiveFromModule(3, Reply) Then Exit Function
        ModuleSize = (CInt(Reply(0)) << 16) Or (CInt(Reply(1)) << 8) Or Reply(2)
    End Function

    Private Function ReadModule(ByVal Addr As Integer, ByVal Count As Integer, ByRef Data() As Byte) As Boolean
        Dim Part() As Byte = Nothing
        Dim Offset As Integer
        Dim n As Integer

        ReadModule = False
        ReDim Data(Count - 1)
        Offset = 0
        Do While Offset < Count
            n = Math.Min(ReadBlockSize, Count - Offset)
            If Not SendToModule(Frame(cmdRead, Addr + Offset, n, 0)) Then Exit Function
            If Not ReceiveFromModule(n, Part) Then Exit Function
            Array.Copy(Part, 0, Data, Offset, n)
            Offset = Offset + n
        Loop
        ReadModule = True
    End Function

    ' Writes page by page, waits for each page's done byte, then reads the data back to verify.
    Private Function WriteModule(ByVal Addr As Integer, ByVal Data() As Byte) As Boolean
        Dim F() As Byte
        Dim Reply() As Byte = Nothing
        Dim Check() As Byte = Nothing
        Dim Offset As Integer
        Dim n As Integer
        Dim i As Integer

        WriteModule = False
        Offset = 0
        Do While Offset < Data.Length
            n = Math.Min(WritePageSize, Data.Length - Offset)
            F = Frame(cmdWrite, Addr + Offset, n, n)
            Array.Copy(Data, Offset, F, 6, n)
            If Not SendToModule(F) Then Exit Function
            If Not ReceiveFromModule(1, Reply) Then Exit Function
            If Reply(0) <> 0 Then Exit Function
            Offset = Offset + n
        Loop

        If Not ReadModule(Addr, Data.Length, Check) Then Exit Function
        For i = 0 To Data.Length - 1
            If Check(i) <> Data(i) Then Exit Function
        Next i
        WriteModule = True
    End Function

    Private Function SaveImage(ByVal FilePath As String, ByVal Image() As Byte) As YZMM_ReadWriteResults
        Dim Cut As Integer

        SaveImage = YZMM_ReadWriteResults.FILE_ERROR
        Try
            ' Create the \mod folder if it is missing.
            Cut = Math.Max(InStrRev(FilePath, "\"), InStrRev(FilePath, "/"))
            If Cut > 1 Then System.IO.Directory.CreateDirectory(Left(FilePath, Cut - 1))
            System.IO.File.WriteAllBytes(FilePath, Image)
            SaveImage = YZMM_ReadWriteResults.SUCCESS
        Catch ex As Exception
        End Try
    End Function

    ' --- Text fields: one byte per character, padded with spaces -----------------

    Private Sub TextToBytes(ByVal Text As String, ByVal Buffer() As Byte, ByVal Pos As Integer, ByVal FieldLen As Integer)
        Dim i As Integer

        If Text Is Nothing Then Text = ""
        For i = 0 To FieldLen - 1
            If i < Len(Text) Then
                Buffer(Pos + i) = CByte(Asc(Text.Chars(i)) And &HFF)
            Else
                Buffer(Pos + i) = 32
            End If
        Next i
    End Sub

    Private Function BytesToText(ByVal Buffer() As Byte, ByVal Pos As Integer, ByVal FieldLen As Integer) As String
        Dim i As Integer

        BytesToText = ""
        For i = 0 To FieldLen - 1
            BytesToText = BytesToText & Chr(Buffer(Pos + i))
        Next i
    End Function

End Class
