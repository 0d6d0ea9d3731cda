Option Strict Off
Option Explicit On

Imports System.Net.Sockets

''' <summary>
''' The TCP/IP link to a unit, used when the monitor port type is 3. It keeps the serial
''' SendCommand contract: the frame goes out one byte per character (Asc), reply bytes come back
''' one character per byte (Chr), and the reply is returned once RCount bytes or the two-byte
''' error reply are in, or "" on time-out. A class with Shared members rather than a module, so
''' the unqualified CheckPortStatus and CheckPortEnabled calls still bind to mdlComm's.
''' </summary>
Friend NotInheritable Class mdltcpip

    Private Shared TCPServerAddress As String = ""
    Private Shared TCPServerPort As Integer = 0

    Private Shared Client As TcpClient
    ' A connect that has not finished by the end of one SendCommand is waited on by the next.
    Private Shared PendingConnect As IAsyncResult

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Stores the endpoint and drops any open connection, so the next SendCommand connects
    ''' afresh. The connection setup stores the address zero-padded ("127.000.000.001"), and each
    ''' part is read as a decimal number, so it reaches 127.0.0.1.
    ''' </summary>
    Public Shared Sub Set_TCPServer(ByVal Address As String, ByVal Port As Integer)
        Dim Parts() As String
        Dim Octet As Integer
        Dim i As Short
        Dim IsQuad As Boolean

        CloseClient()

        Address = Trim(Address)
        Parts = Address.Split("."c)
        IsQuad = (Parts.Length = 4)
        If IsQuad Then
            For i = 0 To 3
                If Not Integer.TryParse(Trim(Parts(i)), Octet) Or Octet < 0 Or Octet > 255 Then
                    IsQuad = False
                    Exit For
                End If
                Parts(i) = CStr(Octet)
            Next i
        End If
        ' Anything that is not a dotted quad is kept as a host name.
        If IsQuad Then Address = String.Join(".", Parts)

        TCPServerAddress = Address
        TCPServerPort = Port
    End Sub

    ''' <summary>
    ''' -1 for a port type this class does not handle; otherwise available. Nothing is opened
    ''' until the first command, so the link is never reported as in use.
    ''' </summary>
    Public Shared Function CheckPortStatus(ByRef PortType As Short) As Short
        If PortType <> prefTcpip Then
            CheckPortStatus = pstatError
        Else
            CheckPortStatus = pstatAvail
        End If
    End Function

    ''' <summary>
    ''' True when the network link is enabled in the Communications Setup (Comm.cfg).
    ''' </summary>
    Public Shared Function CheckPortEnabled(ByRef PortType As Short) As Boolean
        Dim Address As String = ""

        CheckPortEnabled = False
        If PortType <> prefTcpip Then Exit Function
        If ExtractTcpIpCommPort(Address) > 0 Then CheckPortEnabled = True
    End Function

    ''' <summary>
    ''' Sends one frame and waits up to tmout + 100 ms for the reply. Unread bytes of an earlier
    ''' reply are dropped before the frame goes out. On a time-out, a socket error or a closed
    ''' connection the result is "", and after an error the next call connects again.
    ''' </summary>
    Public Shared Function SendCommand(ByVal Command_Renamed As String, ByRef tmout As Integer, ByRef RCount As Short) As String
        Dim barray() As Byte
        Dim rarray() As Byte
        Dim i As Integer
        Dim n As Integer
        Dim ReadStr As String
        Dim ErrStr As String
        Dim Limit As Double
        Dim TheseTicks As Stopwatch
        Dim Stream As NetworkStream

        SendCommand = ""
        If TCPServerAddress = "" Or TCPServerPort < 1 Or TCPServerPort > 65535 Then Exit Function

        ErrStr = Chr(31) & Chr(225)
        Limit = tmout + 100

        Try
            TheseTicks = Stopwatch.StartNew()
            If Not WaitConnected(TheseTicks, Limit) Then Exit Function

            Stream = Client.GetStream()
            ReDim rarray(1023)
            ' Drop whatever is left of an earlier reply.
            Do While Client.Available > 0
                Stream.Read(rarray, 0, rarray.Length)
            Loop

            ReDim barray(Len(Command_Renamed) - 1)
            For i = 1 To Len(Command_Renamed)
                barray(i - 1) = Asc(Mid(Command_Renamed, i, 1))
            Next i
            Stream.Write(barray, 0, barray.Length)

            ReadStr = ""
            TheseTicks = Stopwatch.StartNew()
            Do
                Application.DoEvents()
                If Client.Available > 0 Then
                    n = Stream.Read(rarray, 0, rarray.Length)
                    For i = 0 To n - 1
                        ReadStr = ReadStr & Chr(rarray(i))
                    Next i
                    ' The error reply ends the wait at once, as on the serial line.
                    If ReadStr = ErrStr Then Exit Do
                ElseIf Client.Client.Poll(0, SelectMode.SelectRead) Then
                    ' Readable with nothing to read: the unit closed the connection.
                    CloseClient()
                    Exit Function
                Else
                    System.Threading.Thread.Sleep(1)
                End If
                If TheseTicks.ElapsedMilliseconds > Limit Then Exit Function
            Loop Until Len(ReadStr) >= RCount

            SendCommand = ReadStr

        Catch ex As Exception
            CloseClient()
            SendCommand = ""
        End Try

    End Function

    ''' <summary>
    ''' Connects if needed, waiting no longer than Limit ms on TheseTicks. A connect still running
    ''' at the limit is left pending for the next call.
    ''' </summary>
    Private Shared Function WaitConnected(ByVal TheseTicks As Stopwatch, ByVal Limit As Double) As Boolean
        Dim Pending As IAsyncResult

        WaitConnected = False

        If Client Is Nothing Then
            Client = New TcpClient()
            Client.NoDelay = True
            PendingConnect = Client.BeginConnect(TCPServerAddress, TCPServerPort, Nothing, Nothing)
        End If

        If Not (PendingConnect Is Nothing) Then
            Do Until PendingConnect.IsCompleted
                Application.DoEvents()
                System.Threading.Thread.Sleep(1)
                If TheseTicks.ElapsedMilliseconds > Limit Then Exit Function
            Loop
            Pending = PendingConnect
            PendingConnect = Nothing
            Try
                Client.EndConnect(Pending)
            Catch ex As Exception
                CloseClient()
                Exit Function
            End Try
        End If

        WaitConnected = Client.Connected
        If Not WaitConnected Then CloseClient()
    End Function

    Private Shared Sub CloseClient()
        If Not (Client Is Nothing) Then
            Try
                Client.Close()
            Catch ex As Exception
            End Try
        End If
        Client = Nothing
        PendingConnect = Nothing
    End Sub

End Class

Partial Module mdlComm

    ''' <summary>
    ''' Module-level entry for the connection setup: stores the unit's TCP/IP endpoint.
    ''' </summary>
    Public Sub Set_TCPServer(ByVal Address As String, ByVal Port As Integer)
        mdltcpip.Set_TCPServer(Address, Port)
    End Sub

End Module
