Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Module mdlLogs

    ' The decoded copy of an N300 (type 2) module has the layout of a type 5 .log: the 400-byte
    ' header CreateDefaultLogFile writes, a pad byte, the records from byte 402 (1-based) with a
    ' type byte at each end, and the end byte &H2. The module keeps its own header fields at
    ' other places (ExtractSN, ExtractUnitType/Mode, ExtractFWVer, ExtractPassword, ExtractCHour,
    ' ExtractHOUIvl and ExtractLocation for type 2) and its records, in the same form, one after
    ' another from &H4000, the first address DownloadMM reads after the skipped &H2000-&H3FFF, up
    ' to the diagnostic sections at &H13000 (WriteDiagCfgInfo).
    Private Const ModN300RecordStart As Integer = &H4000
    Private Const ModN300RecordEnd As Integer = &H13000
    Private Const LogN300HeaderLen As Integer = 400
    ' Header bytes of the unit's .log that the module does not hold: company, address, city,
    ' state, ZIP, model, odorant, the injection rate limits and the package type (bytes 42 to
    ' 400, 1-based), taken from exe\log\NNNNN.log when its serial number matches.
    Private Const LogN300CompanyStart As Integer = 41

    ' An N200 (type 1) module has the header of a type 4 .log (the Extract readers use the same
    ' places for types 1 and 4) and its records from byte 501 (1-based), the low nibble of each
    ' first byte giving the type; the copy keeps both and ends with the end nibble 15.
    Private Const ModN200HeaderLen As Integer = 500

    ''' <summary>
    ''' Loads a MOD file of type FileType (GetFileType's result) and lists its records. N400 files
    ''' (10) go to LoadMM400modFile. N300 (2) and N200 (1) files are decoded into curTempFilename,
    ''' in the layout of a type 5 or type 4 .log, which the list, the detail forms, the graphs and
    ''' the append read, and listed through ShowLogs.
    ''' </summary>
    Public Function LoadModFile(ByRef Filename As String, ByRef FileType As Short) As Boolean
        Dim TempName As String

        LoadModFile = False

        If FileType = ftypeMod4 Then
            Return LoadMM400modFile(Filename)
        End If

        MyModFile = Nothing

        If FileType <> ftypeMod2 And FileType <> ftypeMod3 Then Exit Function

        Try
            TempName = Path.GetTempFileName()
        Catch ex As Exception
            Exit Function
        End Try

        If FileType = ftypeMod3 Then
            If Not DecodeN300ModFile(Filename, TempName) Then
                DeleteModTempFile(TempName)
                Exit Function
            End If
            curTempFilename = TempName
            LoadModFile = ShowLogs(curTempFilename, ftypeLog3, 44, "", "")
        Else
            If Not DecodeN200ModFile(Filename, TempName) Then
                DeleteModTempFile(TempName)
                Exit Function
            End If
            curTempFilename = TempName
            LoadModFile = ShowLogs(curTempFilename, ftypeLog2, 44, "", "")
        End If

    End Function

    ''' <summary>
    ''' Writes the three parts one after the other into a new file TempName.
    ''' </summary>
    Private Function WriteModTempFile(ByVal TempName As String, ByVal Part1() As Byte, ByVal Part2() As Byte, ByVal Part3() As Byte) As Boolean
        Dim OutFile As FileStream = Nothing

        WriteModTempFile = False
        Try
            OutFile = New FileStream(TempName, FileMode.Create)
            If WriteBytesToFile(OutFile, Part1) AndAlso WriteBytesToFile(OutFile, Part2) AndAlso WriteBytesToFile(OutFile, Part3) Then
                WriteModTempFile = True
            End If
        Catch ex As Exception
            WriteModTempFile = False
        Finally
            If OutFile IsNot Nothing Then OutFile.Close()
        End Try
    End Function

    Private Sub DeleteModTempFile(ByVal TempName As String)
        Try
            If File.Exists(TempName) Then File.Delete(TempName)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the type 5 .log form of an N300 module to TempName. False when the module header or
    ''' the HOU interval cannot be read or the file cannot be written.
    ''' </summary>
    Private Function DecodeN300ModFile(ByVal Filename As String, ByVal TempName As String) As Boolean
        Dim ModData() As Byte
        Dim LogData() As Byte = Nothing
        Dim Header(LogN300HeaderLen - 1) As Byte
        Dim ModType As Short = ftypeMod3
        Dim SN As Integer
        Dim UnitType As Short
        Dim UnitMode As Short
        Dim CHour As Short
        Dim HOUIvl As Short
        Dim LogFilename As String
        Dim Limits As String
        Dim Records As New List(Of Byte)
        Dim Pos As Integer
        Dim RecLen As Integer
        Dim RecEnd As Integer
        Dim Tag As Byte
        Dim i As Integer

        DecodeN300ModFile = False

        Try
            ModData = File.ReadAllBytes(Filename)
        Catch ex As Exception
            Exit Function
        End Try
        If ModData.Length < ModN300RecordStart Then Exit Function

        SN = ExtractSN(Filename, ModType)
        If SN = -1 Then Exit Function
        UnitType = ExtractUnitType(Filename, ModType)
        UnitMode = ExtractUnitMode(Filename, ModType)
        If UnitMode = 0 Then Exit Function
        CHour = ExtractCHour(Filename, ModType)
        If CHour = -1 Then Exit Function
        HOUIvl = ExtractHOUIvl(Filename, ModType)
        ' The DOU record length follows the HOU interval; without it the records cannot be walked.
        If GetDOUBlkLen(HOUIvl) = -1 Then Exit Function
        curDOULen = GetDOUBlkLen(HOUIvl)

        ' Header fields, at the places the type 5 readers take them from.
        Header(0) = &HC3
        Header(1) = &H3C
        Header(2) = ModData(2)
        Header(3) = ModData(3)
        Header(4) = CByte(UnitType)
        Header(5) = CByte(UnitMode)
        Header(6) = ModData(9)
        Header(7) = ModData(10)
        For i = 0 To 5
            Header(8 + i) = ModData(16 + i)
        Next
        Header(14) = CByte(CHour)
        Header(15) = CByte(HOUIvl)
        For i = 0 To 24
            Header(16 + i) = ModData(32 + i)
        Next

        ' The rest comes from the unit's log when there is one for this serial number; otherwise
        ' the text fields are blank, the limits the mode's defaults and the package type is 2.
        LogFilename = My.Application.Info.DirectoryPath & "\log\" & bralalixFormat(SN, "00000") & ".log"
        If ValidLogFileExist(LogFilename) Then
            If ExtractSN(LogFilename, ftypeLog3) = SN Then
                Try
                    LogData = File.ReadAllBytes(LogFilename)
                Catch ex As Exception
                    LogData = Nothing
                End Try
            End If
        End If
        If LogData IsNot Nothing Then
            Array.Copy(LogData, LogN300CompanyStart, Header, LogN300CompanyStart, LogN300HeaderLen - LogN300CompanyStart)
        Else
            For i = LogN300CompanyStart To lptrMMType - 2
                Header(i) = 32
            Next
            Limits = Left(bralalixFormat(LoLimitDef(UnitMode), "0.000"), 5) & Left(bralalixFormat(HiLimitDef(UnitMode), "0.000"), 5)
            For i = 0 To 9
                Header(lptrLoLimit - 1 + i) = CByte(Asc(Mid(Limits, i + 1, 1)))
            Next
            Header(lptrMMType - 1) = 2
        End If

        ' The records the module holds, up to the end byte or the first byte that starts no
        ' whole record. The readers step over the record at 402 without looking at it, so the
        ' list starts with a two-byte start record when the module's does not.
        Pos = ModN300RecordStart
        RecEnd = Math.Min(ModN300RecordEnd, ModData.Length)
        Do While Pos < RecEnd
            Tag = ModData(Pos)
            Select Case Tag
                Case recLogStart
                    RecLen = reclLogStart
                Case recParm
                    RecLen = reclParm
                Case recEvent, recAlarm
                    RecLen = reclEvent
                Case recDOU
                    RecLen = curDOULen
                Case recLOU
                    RecLen = reclLOU
                Case Else
                    Exit Do
            End Select
            If Pos + RecLen > RecEnd Then Exit Do
            If ModData(Pos + RecLen - 1) <> Tag Then Exit Do
            If Records.Count = 0 And Tag <> recLogStart Then
                Records.Add(recLogStart)
                Records.Add(recLogStart)
            End If
            For i = Pos To Pos + RecLen - 1
                Records.Add(ModData(i))
            Next
            Pos = Pos + RecLen
        Loop
        If Records.Count = 0 Then
            Records.Add(recLogStart)
            Records.Add(recLogStart)
        End If
        Records.Add(recLogEnd)

        Dim Pad() As Byte = {0}
        DecodeN300ModFile = WriteModTempFile(TempName, Header, Pad, Records.ToArray)
    End Function

    ''' <summary>
    ''' Writes the type 4 .log form of an N200 module to TempName: the module's header and its
    ''' records up to the end nibble or the first record that does not fit, then the end nibble.
    ''' </summary>
    Private Function DecodeN200ModFile(ByVal Filename As String, ByVal TempName As String) As Boolean
        Dim ModData() As Byte
        Dim UnitMode As Short
        Dim Pos As Integer
        Dim RecLen As Integer

        DecodeN200ModFile = False

        Try
            ModData = File.ReadAllBytes(Filename)
        Catch ex As Exception
            Exit Function
        End Try
        If ModData.Length < ModN200HeaderLen Then Exit Function

        ' The OU record length follows the unit mode, as in FirstN200AlarmPtr.
        UnitMode = ExtractUnitMode(Filename, ftypeMod2)
        If UnitMode = 0 Then Exit Function

        Pos = ModN200HeaderLen
        Do While Pos < ModData.Length
            ' The end nibble (length 0) and an unknown type (-1) end the records.
            RecLen = N200RecordLength(ModData(Pos) And 15, UnitMode)
            If RecLen <= 0 Then Exit Do
            If Pos + RecLen > ModData.Length Then Exit Do
            Pos = Pos + RecLen
        Loop

        Dim Kept(Pos - 1) As Byte
        Dim EndRecord() As Byte = {nibLogEnd}
        Array.Copy(ModData, Kept, Pos)
        DecodeN200ModFile = WriteModTempFile(TempName, Kept, EndRecord, New Byte() {})
    End Function

End Module
