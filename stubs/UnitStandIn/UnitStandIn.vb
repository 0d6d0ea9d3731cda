Option Strict Off
Option Explicit On

Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

' Stand-in for the field unit (the odorant controller with its memory module) at the far end of
' the program's unit link. It answers the unit protocol that mdlComm builds (ReadRAM, ReadMM,
' WriteMM, ReadRTC, the hand-built RAM writes of WriteParams/StartPump and the one-byte commands)
' over TCP on 127.0.0.1, so the program's TCP/IP connection type (mdltcpip) can run without a
' unit. The unit's 1 KB RAM and 128 KB memory module are byte images loaded from files; writes
' are applied to them and saved back to the same files. Nothing else of the unit is modelled.
Module mdlUnitStandIn

    Const RamSize As Integer = 1024
    Const MMSize As Integer = 131072

    ' Bits of RAM 0x040 (BkgrndStat) that the commands set and clear (mdlController
    ' GetControllerStatus, GetVerometerFilling).
    Const stRunning As Byte = &H80
    Const stStandby As Byte = &H40
    Const stFilling As Byte = &H8

    Dim RamImage(RamSize - 1) As Byte
    Dim MMImage(MMSize - 1) As Byte
    Dim RamFile As String
    Dim MMFile As String
    Dim UnitIDs(255) As Boolean
    Dim ImageLock As New Object

    Function Main(ByVal args() As String) As Integer

        Dim Port, i As Integer

        If args.Length = 4 AndAlso args(0) = "--make-images" Then
            MakeImages(args(1), args(2), CInt(args(3)))
            Return 0
        End If

        If args.Length < 4 Then
            Console.Error.WriteLine("usage: mono UnitStandIn.exe <port> <ram-image> <mm-image> <id> [<id> ...]")
            Console.Error.WriteLine("         Answers the unit protocol on 127.0.0.1:<port> for the unit IDs given (1..254),")
            Console.Error.WriteLine("         all sharing one 1 KB RAM image and one 128 KB memory-module image.")
            Console.Error.WriteLine("         RAM/MM writes and the status bits set by the commands are saved back")
            Console.Error.WriteLine("         into <ram-image> and <mm-image>.")
            Console.Error.WriteLine("       mono UnitStandIn.exe --make-images <ram-image> <mm-image> <serial>")
            Console.Error.WriteLine("         Writes a minimal consistent RAM and N300 memory-module image.")
            Return 2
        End If

        Port = CInt(args(0))
        RamFile = args(1)
        MMFile = args(2)
        LoadImage(RamFile, RamImage)
        LoadImage(MMFile, MMImage)
        For i = 3 To args.Length - 1
            UnitIDs(CInt(args(i)) And 255) = True
        Next

        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.Out.WriteLine("listening on 127.0.0.1:" & Port)
        Console.Out.Flush()

        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Dim Worker As New Thread(AddressOf ServeClient)
            Worker.IsBackground = True
            Worker.Start(Client)
        Loop

    End Function

    ' A shorter file fills the start of the image and leaves the rest zero.
    Sub LoadImage(ByVal Filename As String, ByVal Image() As Byte)
        Dim Data() As Byte = File.ReadAllBytes(Filename)
        Array.Copy(Data, Image, Math.Min(Data.Length, Image.Length))
    End Sub

    Sub ServeClient(ByVal State As Object)

        Dim Client As TcpClient = State
        Dim Stream As NetworkStream
        Dim RxBuf(511) As Byte
        Dim Pending As New List(Of Byte)
        Dim n, i, FrameLen As Integer
        Dim Frame(), Reply() As Byte

        Client.NoDelay = True
        Stream = Client.GetStream()
        Try
            Do
                n = Stream.Read(RxBuf, 0, RxBuf.Length)
                If n <= 0 Then Exit Do
                For i = 0 To n - 1
                    Pending.Add(RxBuf(i))
                Next
                ' No delimiters or length field on the wire: the opcode gives the frame length.
                Do While Pending.Count > 0
                    FrameLen = GetFrameLength(Pending(0))
                    If FrameLen = 0 Then
                        ' Unknown opcode: drop what has arrived, no reply.
                        Pending.Clear()
                        Exit Do
                    End If
                    If Pending.Count < FrameLen Then Exit Do
                    Frame = Pending.GetRange(0, FrameLen).ToArray()
                    Pending.RemoveRange(0, FrameLen)
                    Reply = AnswerFrame(Frame)
                    If Reply IsNot Nothing Then Stream.Write(Reply, 0, Reply.Length)
                Loop
            Loop
        Catch ex As IOException
        End Try
        Client.Close()

    End Sub

    ' Data count in the low nibble of a RAM/MM opcode, 0 standing for 16 (mdlComm ReadRAM/ReadMM/WriteMM).
    Function GetCount(ByVal OpCode As Byte) As Integer
        GetCount = OpCode And 15
        If GetCount = 0 Then GetCount = 16
    End Function

    Function GetFrameLength(ByVal OpCode As Byte) As Integer
        Select Case OpCode
            Case &H20, &H21, &H30 To &H37, &H3A, &H3C, &H3D, &H3E
                Return 3                        ' opcode, ID, BCC
            Case &H60 To &H6F, &H80 To &H9F, &HA0, &HB0
                Return 5                        ' opcode, ID, addr hi, addr lo, BCC
            Case &H70 To &H7F, &HC0 To &HDF
                Return 5 + GetCount(OpCode)     ' plus the data written
            Case Else
                Return 0
        End Select
    End Function

    ' Message plus BCC sums to 0 mod 256 (mdlComm BCCcomp).
    Function BCCcomp(ByVal Data As List(Of Byte)) As Byte
        Dim Sum As Integer = 0
        For Each b As Byte In Data
            Sum = Sum + b
        Next
        Return CByte((256 - (Sum Mod 256)) Mod 256)
    End Function

    Function ToBCD(ByVal Value As Integer) As Byte
        Return CByte((Value \ 10) * 16 + (Value Mod 10))
    End Function

    Function AnswerFrame(ByVal Frame() As Byte) As Byte()

        Dim OpCode As Byte = Frame(0)
        Dim ID As Byte = Frame(1)
        Dim Reply As New List(Of Byte)
        Dim Addr, Count, i, k, ChunkAddr As Integer
        Dim Sum As Integer = 0
        Dim Chunk As List(Of Byte)
        Dim Clock As Date

        ' Another unit's address: stay silent, as on a shared line.
        If Not UnitIDs(ID) Then Return Nothing

        For i = 0 To Frame.Length - 1
            Sum = Sum + Frame(i)
        Next
        ' Bad checksum: the two-byte error reply every caller retries on.
        If (Sum Mod 256) <> 0 Then Return New Byte() {&H1F, &HE1}

        SyncLock ImageLock
            Select Case OpCode

                Case &H60 To &H6F
                    ' Read RAM: only address bits 0-9 travel. Reply = request header, data, BCC.
                    Addr = (Frame(2) And 3) * 256 + Frame(3)
                    Count = GetCount(OpCode)
                    Reply.AddRange(New Byte() {Frame(0), Frame(1), Frame(2), Frame(3)})
                    For i = 0 To Count - 1
                        Reply.Add(RamImage((Addr + i) And (RamSize - 1)))
                    Next

                Case &H70 To &H7F
                    ' Write RAM (WriteParams, StartPump). Reply = request header, BCC.
                    Addr = (Frame(2) And 3) * 256 + Frame(3)
                    Count = GetCount(OpCode)
                    For i = 0 To Count - 1
                        RamImage((Addr + i) And (RamSize - 1)) = Frame(4 + i)
                    Next
                    File.WriteAllBytes(RamFile, RamImage)
                    Reply.AddRange(New Byte() {Frame(0), Frame(1), Frame(2), Frame(3)})

                Case &H80 To &H9F
                    ' Read MM, 1..16 bytes: opcode bit 4 is address bit 16.
                    Addr = (OpCode And &H10) * 4096 + Frame(2) * 256 + Frame(3)
                    Count = GetCount(OpCode)
                    Reply.AddRange(New Byte() {Frame(0), Frame(1), Frame(2), Frame(3)})
                    For i = 0 To Count - 1
                        Reply.Add(MMImage((Addr + i) And (MMSize - 1)))
                    Next

                Case &HA0, &HB0
                    ' Read a 256-byte MM block: 16 chunks of header, 16 data bytes, BCC (336 bytes).
                    ' Chunks 1-15 carry the block opcode, chunk 16 the read-16 opcode, each with
                    ' its own address (the check in mdlComm ReadMM).
                    Addr = (OpCode And &H10) * 4096 + Frame(2) * 256 + Frame(3)
                    For k = 0 To 15
                        ChunkAddr = (Addr + 16 * k) And (MMSize - 1)
                        Chunk = New List(Of Byte)
                        If k = 15 Then
                            Chunk.Add(CByte(&H80 + (ChunkAddr And &H10000) \ 4096))
                        Else
                            Chunk.Add(CByte(&HA0 + (ChunkAddr And &H10000) \ 4096))
                        End If
                        Chunk.Add(ID)
                        Chunk.Add(CByte((ChunkAddr And &HFF00) \ 256))
                        Chunk.Add(CByte(ChunkAddr And &HFF))
                        For i = 0 To 15
                            Chunk.Add(MMImage((ChunkAddr + i) And (MMSize - 1)))
                        Next
                        Chunk.Add(BCCcomp(Chunk))
                        Reply.AddRange(Chunk)
                    Next
                    Return Reply.ToArray()

                Case &HC0 To &HDF
                    ' Write MM (WriteMM, ClearMM, WriteDiagCfgInfo). Reply = request header, BCC.
                    Addr = (OpCode And &H10) * 4096 + Frame(2) * 256 + Frame(3)
                    Count = GetCount(OpCode)
                    For i = 0 To Count - 1
                        MMImage((Addr + i) And (MMSize - 1)) = Frame(4 + i)
                    Next
                    File.WriteAllBytes(MMFile, MMImage)
                    Reply.AddRange(New Byte() {Frame(0), Frame(1), Frame(2), Frame(3)})

                Case &H3A
                    ' Read clock: ':', ID, then BCD day, month, year hi, year lo, hour, minute,
                    ' second (mdlController ExtractSysDate / ExtractSysTime).
                    Clock = Now
                    Reply.AddRange(New Byte() {Frame(0), Frame(1)})
                    Reply.Add(ToBCD(Clock.Day))
                    Reply.Add(ToBCD(Clock.Month))
                    Reply.Add(ToBCD(Clock.Year \ 100))
                    Reply.Add(ToBCD(Clock.Year Mod 100))
                    Reply.Add(ToBCD(Clock.Hour))
                    Reply.Add(ToBCD(Clock.Minute))
                    Reply.Add(ToBCD(Clock.Second))

                Case Else
                    ' One-byte commands: reply = echo of opcode and ID, BCC. The stand-in never
                    ' alarms, so '6' is echoed too. '!', ' ', '>', '7' change nothing here.
                    Select Case OpCode
                        Case &H30 : RamImage(&H40) = RamImage(&H40) And Not stRunning   ' '0' stop pump
                        Case &H31 : RamImage(&H40) = RamImage(&H40) Or stRunning        ' '1' start
                        Case &H32 : RamImage(&H40) = RamImage(&H40) And Not stStandby   ' '2' standby off
                        Case &H33 : RamImage(&H40) = RamImage(&H40) Or stStandby        ' '3' standby on
                        Case &H34 : RamImage(&H40) = RamImage(&H40) And Not stFilling   ' '4' stop fill
                        Case &H35 : RamImage(&H40) = RamImage(&H40) Or stFilling        ' '5' fill verometer
                        Case &H3C : Array.Clear(RamImage, &H250, 4)                     ' '<' strokes (BCD)
                        Case &H3D : Array.Clear(RamImage, &H254, 4)                     ' '=' odorant (BCD)
                    End Select
                    Select Case OpCode
                        Case &H30 To &H35, &H3C, &H3D
                            File.WriteAllBytes(RamFile, RamImage)
                    End Select
                    Reply.AddRange(New Byte() {Frame(0), Frame(1)})

            End Select
        End SyncLock

        Reply.Add(BCCcomp(Reply))
        Return Reply.ToArray()

    End Function

    Sub Put16(ByVal Image() As Byte, ByVal Addr As Integer, ByVal Value As Integer)
        Image(Addr) = CByte((Value \ 256) And 255)
        Image(Addr + 1) = CByte(Value And 255)
    End Sub

    ' Minimal consistent images: RAM as FullPoll decodes it (big-endian values), MM with an N300
    ' header as the .mod readers and the Connect checks expect.
    Sub MakeImages(ByVal RamName As String, ByVal MMName As String, ByVal Serial As Integer)

        Dim Ram(RamSize - 1) As Byte
        Dim MM(MMSize - 1) As Byte
        Dim i As Integer
        Dim Location As String = "Stand-in unit".PadRight(25)

        Ram(&H40) = stRunning Or &H4    ' running, memory module present
        Ram(&H162) = &H1                ' unit type 7300
        Ram(&H163) = 0                  ' GE
        Put16(Ram, &H164, 50)           ' injection rate x100
        Put16(Ram, &H166, 100)          ' pump displacement
        Put16(Ram, &H168, 680)          ' chemical density x100
        Put16(Ram, &H16A, 1000)         ' max gas flow
        Put16(Ram, &H16C, 50)           ' low-flow shut-off % x10
        Put16(Ram, &H16E, 20)           ' flow-no-signal % x10
        Put16(Ram, &H170, 60)           ' max time per stroke
        Put16(Ram, &H172, 100)          ' odorant per stroke
        Put16(Ram, &H174, 1000)         ' time per stroke x100
        Put16(Ram, &H17A, Serial)       ' serial number
        Put16(Ram, &H17E, 10)           ' tank low %
        Put16(Ram, &H180, 90)           ' tank high %
        Ram(&H252) = &H23 : Ram(&H253) = &H45   ' strokes 00012345 (BCD)
        Ram(&H251) = &H1
        Ram(&H256) = &H12 : Ram(&H257) = &H34   ' odorant 00001234 (BCD)
        Put16(Ram, &H280, 500)          ' flow % x10
        Put16(Ram, &H282, 75)           ' tank %
        Put16(Ram, &H284, 600)          ' verometer % x10
        Put16(Ram, &H286, 128)          ' battery V x10
        Put16(Ram, &H28A, 100)          ' exp-tank pressure x10
        Put16(Ram, &H28C, 50)           ' fill-valve pressure x10
        Put16(Ram, &H28E, 20)           ' diff pressure
        Put16(Ram, &H290, 150)          ' pump displacement

        MM(0) = &HAA : MM(1) = &H55
        Put16(MM, 2, Serial)            ' serial number
        MM(4) = 0                       ' unit mode GE
        MM(8) = 1                       ' unit type
        MM(9) = Asc("1") : MM(10) = Asc("0")    ' firmware "10"
        MM(14) = &HAA : MM(15) = &H55
        For i = 0 To 5
            MM(&H10 + i) = &H20         ' password: six spaces (none)
        Next
        MM(&H18) = 6                    ' contract hour 6, HOU interval code 1
        For i = 0 To 24
            MM(&H20 + i) = CByte(AscW(Location.Chars(i)))
        Next

        File.WriteAllBytes(RamName, Ram)
        File.WriteAllBytes(MMName, MM)

    End Sub

End Module
