''' <summary>
''' Builds history files in the layouts the program's readers take: an N300 module image (what
''' DownloadMM writes: header, records from &amp;H4000), the unit's N300 .log (the 400-byte header
''' CreateDefaultLogFile writes, records from byte 402) and an N400 module image (header, rings and
''' records where ModFileData and the LogFileItems_* parsers read them). An N200 module, .log
''' and .rpt share one layout (N200File).
''' </summary>
Friend Module HistoryFiles

    Friend Const DefaultPassword As String = "      "

    ''' <summary>The 7-byte N300 time stamp: day, month, year (two bytes), hour, minute, second, all BCD.</summary>
    Friend Function Stamp(ByVal t As Date) As Byte()
        Return {Bcd(t.Day), Bcd(t.Month), Bcd(t.Year \ 100), Bcd(t.Year Mod 100), Bcd(t.Hour), Bcd(t.Minute), Bcd(t.Second)}
    End Function

    Private Function Bcd(ByVal v As Integer) As Byte
        Return CByte((v \ 10) * 16 + v Mod 10)
    End Function

    Private Function Record(ByVal tag As Byte, ByVal t As Date, ByVal body() As Byte) As Byte()
        Dim r As New List(Of Byte)
        r.Add(tag)
        r.AddRange(Stamp(t))
        r.AddRange(body)
        r.Add(tag)
        Return r.ToArray()
    End Function

    Friend Function LogStart() As Byte()
        Return {1, 1}
    End Function

    ''' <summary>A 130-byte parameter record: config, mode, a spare byte, then the RAM parameters from &amp;H164 (injection rate x100 first).</summary>
    Friend Function Parm(ByVal t As Date, ByVal injRate As Integer) As Byte()
        Dim body(120) As Byte
        body(0) = &H1                   ' config byte (7300, prop to time)
        body(1) = 0                     ' mode GE
        body(3) = CByte(injRate \ 256) : body(4) = CByte(injRate Mod 256)
        body(6) = 100                   ' pump displacement
        body(8) = 85                    ' chemical density
        body(9) = 3 : body(10) = &HE8   ' max gas flow 1000
        Return Record(&H4, t, body)
    End Function

    ''' <summary>A 14-byte status record (&amp;H8 event or &amp;H10 alarm) with the four state bytes.</summary>
    Friend Function Status(ByVal tag As Byte, ByVal t As Date, ByVal b1 As Byte, ByVal b2 As Byte, ByVal b3 As Byte, ByVal b4 As Byte) As Byte()
        Return Record(tag, t, {b1, b2, b3, b4, 0})
    End Function

    ''' <summary>A DOU for the 1-hour interval (237 bytes): day totals, then 24 hours of flow count, odorant and flag.</summary>
    Friend Function DOU(ByVal t As Date, ByVal hourFlow As Integer, ByVal hourOdorant As Integer) As Byte()
        Dim body As New List(Of Byte)
        body.AddRange(BE32(hourFlow * 24))
        body.AddRange(BE32(hourOdorant * 24))
        body.AddRange(BE32(hourOdorant * 24))
        For h As Integer = 0 To 23
            body.AddRange(BE32(hourFlow))
            body.AddRange(BE32(hourOdorant))
            body.Add(0)
        Next
        Return Record(&H20, t, body.ToArray())
    End Function

    Private Function BE32(ByVal v As Integer) As Byte()
        Return {CByte((v >> 24) And 255), CByte((v >> 16) And 255), CByte((v >> 8) And 255), CByte(v And 255)}
    End Function

    Private Sub PutText(ByVal data() As Byte, ByVal pos As Integer, ByVal text As String, ByVal len As Integer)
        text = text.PadRight(len)
        For i As Integer = 0 To len - 1
            data(pos + i) = CByte(AscW(text.Chars(i)))
        Next
    End Sub

    ''' <summary>
    ''' An N300 module image of 131072 bytes: AA 55, serial (BE), mode GE, unit type code 1,
    ''' firmware "10", AA 55 at 14, password, contract hour 6 with the 1-hour interval, location,
    ''' and the records from &amp;H4000.
    ''' </summary>
    Friend Function N300Mod(ByVal sn As Integer, ByVal password As String, ByVal location As String, ByVal ParamArray records()() As Byte) As Byte()
        Return N300Mod(sn, password, location, "", records)
    End Function

    ''' <summary>
    ''' The same with a diagnostics setup (the 64 bytes WriteDiagCfgInfo stores at &amp;HC0) and
    ''' three samples in each of its four sections, the sample count in each group's index bytes
    ''' as the unit keeps it.
    ''' </summary>
    Friend Function N300Mod(ByVal sn As Integer, ByVal password As String, ByVal location As String, ByVal diagSetup As String, ByVal records()() As Byte) As Byte()
        Dim mm(131071) As Byte
        mm(0) = &HAA : mm(1) = &H55
        mm(2) = CByte(sn \ 256) : mm(3) = CByte(sn Mod 256)
        mm(4) = 0
        mm(8) = 1
        mm(9) = AscW("1"c) : mm(10) = AscW("0"c)
        mm(14) = &HAA : mm(15) = &H55
        PutText(mm, &H10, password, 6)
        mm(&H18) = 6
        PutText(mm, &H20, location, 25)
        Dim pos As Integer = &H4000
        For Each r As Byte() In records
            Array.Copy(r, 0, mm, pos, r.Length)
            pos += r.Length
        Next
        mm(pos) = 2
        If diagSetup <> "" Then
            For i As Integer = 0 To 63
                mm(&HC0 + i) = CByte(Asc(diagSetup.Chars(i)))
            Next
            For g As Integer = 0 To 3
                mm(&HC0 + 16 * g + 2) = 3
                Dim section As Integer = 4 * (mm(&HC0 + 16 * g + 4) * 256 + mm(&HC0 + 16 * g + 5))
                For k As Integer = 0 To 2
                    Dim smp As Integer = section + 16 * k
                    Array.Copy(Stamp(New Date(2024, 3, 4, 8 + k, 0, 0)), 0, mm, smp, 7)
                    For w As Integer = 0 To 3
                        mm(smp + 9 + 2 * w) = CByte(100 + 10 * w + 5 * k)
                    Next
                Next
            Next
        End If
        Return mm
    End Function

    ''' <summary>
    ''' The unit's N300 .log: the 400-byte header as CreateDefaultLogFile lays it out (with the
    ''' unit type an appended module leaves in byte 5), a pad byte, the records, and the end byte.
    ''' </summary>
    Friend Function N300Log(ByVal sn As Integer, ByVal password As String, ByVal location As String, ByVal ParamArray records()() As Byte) As Byte()
        Dim hdr(400) As Byte
        hdr(0) = &HC3 : hdr(1) = &H3C
        hdr(2) = CByte(sn \ 256) : hdr(3) = CByte(sn Mod 256)
        hdr(4) = 2                      ' unit type (module code 1)
        hdr(5) = 1                      ' mode GE
        hdr(6) = AscW("1"c) : hdr(7) = AscW("0"c)
        PutText(hdr, 8, password, 6)
        hdr(14) = 6                     ' contract hour
        hdr(15) = 1                     ' HOU interval 1 hour
        PutText(hdr, 16, location, 25)
        PutText(hdr, 41, "Test Gas Co", 25)
        PutText(hdr, 66, "1 Main St", 25)
        PutText(hdr, 91, "Springfield", 25)
        PutText(hdr, 116, "IL", 25)
        PutText(hdr, 141, "62701", 25)
        PutText(hdr, 166, "7300", 25)
        PutText(hdr, 191, "Mercaptan", 25)
        PutText(hdr, 216, "0.100", 5)
        PutText(hdr, 221, "2.000", 5)
        hdr(226) = 2
        Dim all As New List(Of Byte)(hdr)
        For Each r As Byte() In records
            all.AddRange(r)
        Next
        all.Add(2)
        Return all.ToArray()
    End Function

    ' N400 record areas and ring words (ModFileData, LogFileItems_*).
    Private Function N400Time(ByVal t As Date) As Byte()
        Return {CByte(t.Month), CByte(t.Day), CByte(t.Year Mod 100), CByte(t.Hour), CByte(t.Minute), CByte(t.Second)}
    End Function

    Private Sub PutLE16(ByVal data() As Byte, ByVal pos As Integer, ByVal v As Integer)
        data(pos) = CByte(v And 255) : data(pos + 1) = CByte((v >> 8) And 255)
    End Sub

    Private Sub PutLE32(ByVal data() As Byte, ByVal pos As Integer, ByVal v As Integer)
        PutLE16(data, pos, v And &HFFFF) : PutLE16(data, pos + 2, (v >> 16) And &HFFFF)
    End Sub

    ''' <summary>
    ''' An N400 gas module image (&amp;H80000 bytes): header (serial LE, firmware 1.1.0.2, password,
    ''' model Z7400, gas, contract hour 6, location), two parameter blocks, three event records
    ''' (power up and start; pump capacity low alarm on; off), 48 hourly OU records over two days
    ''' and two diagnostic records, their injection rates above 16 bits.
    ''' </summary>
    Friend Function N400Mod(ByVal sn As Integer, ByVal password As String, ByVal location As String, ByVal first As Date) As Byte()
        Dim mm(&H80000 - 1) As Byte
        mm(0) = &HAA : mm(1) = &H55
        PutLE32(mm, 2, sn)
        mm(6) = &H55 : mm(7) = &HAA
        mm(8) = 1 : mm(9) = 1 : mm(10) = 0 : mm(11) = 2
        mm(12) = 1 : mm(13) = 0 : mm(14) = 0 : mm(15) = 1
        PutText(mm, 16, password, 6)
        PutLE16(mm, 24, 1)
        PutLE16(mm, 26, 0)
        PutLE16(mm, 28, 6)
        PutText(mm, &H20, location, 64)
        PutText(mm, &H60, "Test Gas Co", 32)

        ' Parameters: two blocks, the second with another injection rate.
        For i As Integer = 0 To 1
            Dim p As Integer = &H20000 + i * 128
            Array.Copy(N400Time(first.AddHours(i * 26)), 0, mm, p, 6)
            PutLE16(mm, p + 14, 50 + i * 25)
        Next
        PutLE16(mm, &H1E0A, 2)

        ' Events: power cycle with the unit started, an alarm on, the alarm off.
        Dim e As Integer = &H10000
        Array.Copy(N400Time(first.AddMinutes(1)), 0, mm, e, 6) : mm(e + 15) = 1 : mm(e + 16) = 1
        e += 32
        Array.Copy(N400Time(first.AddHours(8)), 0, mm, e, 6) : mm(e + 16) = 1 : mm(e + 10) = 1
        e += 32
        Array.Copy(N400Time(first.AddHours(30)), 0, mm, e, 6) : mm(e + 16) = 1
        PutLE16(mm, &H1E02, 3)

        ' Hourly records: raw flow 20000 and 4536 g (10 lb) each.
        For h As Integer = 0 To 47
            Dim o As Integer = &H30000 + h * 16
            Array.Copy(N400Time(first.AddHours(h + 1)), 0, mm, o, 6)
            PutLE32(mm, o + 8, 20000)
            PutLE32(mm, o + 12, 4536)
        Next
        PutLE16(mm, &H1E12, 48)

        ' Diagnostics.
        For d As Integer = 0 To 1
            Dim o As Integer = &H50000 + d * 48
            Array.Copy(N400Time(first.AddHours(d * 12 + 2)), 0, mm, o, 6)
            PutLE16(mm, o + 8, 500 + d * 100)
            PutLE16(mm, o + 14, 75)
            PutLE32(mm, o + 22, 70000) : PutLE32(mm, o + 34, 70000)     ' injection rates of 700.00
        Next
        PutLE16(mm, &H1E1A, 2)
        Return mm
    End Function

    ' N200 records (ShowN200LogRecords, FillN200*, CreateN200RPTFile): a type byte, then the
    ' day, month, year, hour and minute in BCD and the body.
    Private Function N200Record(ByVal type As Byte, ByVal t As Date, ByVal length As Integer, ByVal body() As Byte) As Byte()
        Dim r(length - 1) As Byte
        r(0) = type
        Array.Copy({Bcd(t.Day), Bcd(t.Month), Bcd(t.Year Mod 100), Bcd(t.Hour), Bcd(t.Minute)}, 0, r, 1, 5)
        Array.Copy(body, 0, r, 6, body.Length)
        Return r
    End Function

    ''' <summary>A 49-byte N200 parameter record: config, enable bits, seconds, injection rate x100, pump displacement, density, max gas flow.</summary>
    Friend Function N200Parm(ByVal t As Date, ByVal injRate As Integer) As Byte()
        Return N200Record(3, t, 49, {&H10, 0, Bcd(t.Second), CByte(injRate \ 256), CByte(injRate Mod 256), 0, 100, 0, 85, 3, &HE8})
    End Function

    ''' <summary>A 9-byte N200 alarm record: standby and alarm switch (top bits), pump and flow, battery/tank/verometer.</summary>
    Friend Function N200Alarm(ByVal t As Date, ByVal b1 As Byte, ByVal b2 As Byte, ByVal b3 As Byte) As Byte()
        Return N200Record(2, t, 9, {b1, b2, b3})
    End Function

    ''' <summary>
    ''' A 137-byte N200 DOU (modes GE and GM), stamped at the contract hour of its day: the day's
    ''' odorant, odorant with flow and flow (3 bytes each from body byte 8), then 24 hours of
    ''' odorant, a flag byte and flow.
    ''' </summary>
    Friend Function N200DOU(ByVal t As Date, ByVal hourFlow As Integer, ByVal hourOdorant As Integer) As Byte()
        Dim body As New List(Of Byte)({0, 0})
        For Each v As Integer In {hourOdorant * 24, hourOdorant * 24, hourFlow * 24}
            body.AddRange(BE32(v).Skip(1))
        Next
        For h As Integer = 0 To 23
            body.AddRange({CByte(hourOdorant \ 256), CByte(hourOdorant Mod 256), 0, CByte(hourFlow \ 256), CByte(hourFlow Mod 256)})
        Next
        Return N200Record(4, t, 137, body.ToArray())
    End Function

    ''' <summary>
    ''' An N200 module, .log or .rpt (one layout): the 500-byte header (55 AA, serial (BE), mode
    ''' GE, unit type code 2 (8200), firmware "12", password at 33, AA 55 at 39, contract hour 6
    ''' at 71, location at 76, the company fields and limits at 101-285), a log start at 501,
    ''' the records, each type byte carrying the type before it in its high nibble, and the end.
    ''' </summary>
    Friend Function N200File(ByVal sn As Integer, ByVal password As String, ByVal location As String, ByVal ParamArray records()() As Byte) As Byte()
        Dim hdr(499) As Byte
        hdr(0) = &H55 : hdr(1) = &HAA
        hdr(2) = CByte(sn \ 256) : hdr(3) = CByte(sn Mod 256)
        hdr(5) = 2
        hdr(6) = AscW("1"c) : hdr(7) = AscW("2"c)
        PutText(hdr, 32, password, 6)
        hdr(38) = &HAA : hdr(39) = &H55
        hdr(70) = 6
        PutText(hdr, 75, location, 25)
        PutText(hdr, 100, "Test Gas Co", 175)
        PutText(hdr, 275, "0.100", 5)
        PutText(hdr, 280, "2.000", 5)
        Dim all As New List(Of Byte)(hdr)
        Dim prev As Byte = 0
        For Each r As Byte() In {New Byte() {0}}.Concat(records).Concat({New Byte() {15}})
            all.Add(CByte(prev * 16 + r(0)))
            all.AddRange(r.Skip(1))
            prev = r(0)
        Next
        Return all.ToArray()
    End Function

End Module
