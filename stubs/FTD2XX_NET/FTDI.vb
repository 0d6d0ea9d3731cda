' Stands in for FTDI's managed D2XX wrapper (FTD2XX_NET.dll over the Windows driver FTD2XX.DLL),
' which can't be had here, together with what hangs on it: the USB memory-module download cable
' with a memory module plugged in. The module is a file: the cable is present (one device) only
' when the environment variable SENTRY_MM_IMAGE names an existing module image file, and the
' module's memory is that file, byte for byte (its length is the module's size). Only the members
' clsMMCable calls.
'
' Once a bit mode other than reset is set, bytes written to the cable are commands to the module
' and the replies are read back:
'   9F                          identify: 3 bytes, the module size, big-endian
'   03 A2 A1 A0 N1 N0           read N bytes at address A (big-endian): N bytes, FF past the end
'   02 A2 A1 A0 N1 N0 d1 .. dN  write N bytes at address A: 1 byte, 00 done, 01 outside the module
' The file is opened for each command, so it can be swapped or inspected between operations.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.IO

Public Class FTDI

    Public Enum FT_STATUS
        FT_OK = 0
        FT_INVALID_HANDLE = 1
        FT_DEVICE_NOT_FOUND = 2
        FT_DEVICE_NOT_OPENED = 3
        FT_IO_ERROR = 4
        FT_INVALID_PARAMETER = 6
    End Enum

    Public Class FT_BIT_MODES
        Public Const FT_BIT_MODE_RESET As Byte = &H0
        Public Const FT_BIT_MODE_ASYNC_BITBANG As Byte = &H1
        Public Const FT_BIT_MODE_MPSSE As Byte = &H2
    End Class

    Private Const ImageVariable As String = "SENTRY_MM_IMAGE"

    Private ImagePath As String = ""
    Private BitMode As Byte = FT_BIT_MODES.FT_BIT_MODE_RESET
    Private ReadOnly ToModule As New List(Of Byte)
    Private ReadOnly FromModule As New Queue(Of Byte)

    Private Shared Function FindImage() As String
        Dim Path As String = Environment.GetEnvironmentVariable(ImageVariable)
        If String.IsNullOrEmpty(Path) OrElse Not File.Exists(Path) Then Return ""
        Return Path
    End Function

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return ImagePath <> ""
        End Get
    End Property

    Public Function GetNumberOfDevices(ByRef devcount As UInt32) As FT_STATUS
        devcount = If(FindImage() = "", 0UI, 1UI)
        Return FT_STATUS.FT_OK
    End Function

    Public Function OpenByIndex(ByVal index As UInt32) As FT_STATUS
        Dim Path As String = FindImage()
        If index <> 0 OrElse Path = "" Then Return FT_STATUS.FT_DEVICE_NOT_FOUND
        ImagePath = Path
        BitMode = FT_BIT_MODES.FT_BIT_MODE_RESET
        ToModule.Clear()
        FromModule.Clear()
        Return FT_STATUS.FT_OK
    End Function

    Public Function SetBitMode(ByVal ucMask As Byte, ByVal ucBitMode As Byte) As FT_STATUS
        If Not IsOpen Then Return FT_STATUS.FT_DEVICE_NOT_OPENED
        BitMode = ucBitMode
        Return FT_STATUS.FT_OK
    End Function

    Public Function Write(ByVal dataBuffer() As Byte, ByVal numBytesToWrite As Int32, ByRef numBytesWritten As UInt32) As FT_STATUS
        numBytesWritten = 0
        If Not IsOpen Then Return FT_STATUS.FT_DEVICE_NOT_OPENED
        If numBytesToWrite < 0 OrElse numBytesToWrite > dataBuffer.Length Then Return FT_STATUS.FT_INVALID_PARAMETER
        For i As Integer = 0 To numBytesToWrite - 1
            ToModule.Add(dataBuffer(i))
        Next
        numBytesWritten = CUInt(numBytesToWrite)
        ' In reset mode the pins are a plain UART with nothing answering on it.
        If BitMode = FT_BIT_MODES.FT_BIT_MODE_RESET Then
            ToModule.Clear()
            Return FT_STATUS.FT_OK
        End If
        Try
            RunCommands()
        Catch ex As IOException
            ToModule.Clear()
            Return FT_STATUS.FT_IO_ERROR
        End Try
        Return FT_STATUS.FT_OK
    End Function

    Public Function Read(ByVal dataBuffer() As Byte, ByVal numBytesToRead As UInt32, ByRef numBytesRead As UInt32) As FT_STATUS
        numBytesRead = 0
        If Not IsOpen Then Return FT_STATUS.FT_DEVICE_NOT_OPENED
        If numBytesToRead > dataBuffer.Length Then Return FT_STATUS.FT_INVALID_PARAMETER
        Do While numBytesRead < numBytesToRead AndAlso FromModule.Count > 0
            dataBuffer(CInt(numBytesRead)) = FromModule.Dequeue()
            numBytesRead += 1UI
        Loop
        Return FT_STATUS.FT_OK
    End Function

    Public Function Close() As FT_STATUS
        If Not IsOpen Then Return FT_STATUS.FT_DEVICE_NOT_OPENED
        ImagePath = ""
        ToModule.Clear()
        FromModule.Clear()
        Return FT_STATUS.FT_OK
    End Function

    ' Runs every complete command waiting in ToModule; a partial one waits for more bytes.
    Private Sub RunCommands()
        Do While ToModule.Count > 0
            Select Case ToModule(0)
                Case &H9F
                    Dim Size As Long = New FileInfo(ImagePath).Length
                    FromModule.Enqueue(CByte((Size >> 16) And &HFF))
                    FromModule.Enqueue(CByte((Size >> 8) And &HFF))
                    FromModule.Enqueue(CByte(Size And &HFF))
                    ToModule.RemoveAt(0)
                Case &H3
                    If ToModule.Count < 6 Then Exit Sub
                    ReadImage(Address(), Count())
                    ToModule.RemoveRange(0, 6)
                Case &H2
                    If ToModule.Count < 6 OrElse ToModule.Count < 6 + Count() Then Exit Sub
                    WriteImage(Address(), ToModule.GetRange(6, Count()).ToArray())
                    ToModule.RemoveRange(0, 6 + Count())
                Case Else
                    ' Not a module command: dropped, as the module would ignore it.
                    ToModule.RemoveAt(0)
            End Select
        Loop
    End Sub

    Private Function Address() As Integer
        Return (CInt(ToModule(1)) << 16) Or (CInt(ToModule(2)) << 8) Or ToModule(3)
    End Function

    Private Function Count() As Integer
        Return (CInt(ToModule(4)) << 8) Or ToModule(5)
    End Function

    Private Sub ReadImage(ByVal Addr As Integer, ByVal N As Integer)
        Dim Data(N - 1) As Byte
        Dim Got As Integer = 0
        Using fs As New FileStream(ImagePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            If Addr < fs.Length Then
                fs.Position = Addr
                Do While Got < N
                    Dim r As Integer = fs.Read(Data, Got, N - Got)
                    If r <= 0 Then Exit Do
                    Got += r
                Loop
            End If
        End Using
        For i As Integer = 0 To N - 1
            FromModule.Enqueue(If(i < Got, Data(i), CByte(&HFF)))
        Next
    End Sub

    Private Sub WriteImage(ByVal Addr As Integer, ByVal Data() As Byte)
        Using fs As New FileStream(ImagePath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
            If CLng(Addr) + Data.Length > fs.Length Then
                FromModule.Enqueue(CByte(1))
                Exit Sub
            End If
            fs.Position = Addr
            fs.Write(Data, 0, Data.Length)
        End Using
        FromModule.Enqueue(CByte(0))
    End Sub

End Class
