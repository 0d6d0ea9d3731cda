Option Strict On

Imports System.Text

Friend Module mdlByteOperations

    ''' <summary>
    ''' Negative values come out in two's complement: -2 gives {&amp;HFF, &amp;HFE}, and &amp;H1234
    ''' gives {&amp;H12, &amp;H34}.
    ''' </summary>
    Public Function GetBytesBE(ByVal Val As Short) As Byte()

        'Description: Create a byte array of 2 containing a short in big-endian format

        Dim Bytes(1) As Byte

        'First byte = MS Byte
        Bytes(0) = CByte((Val And &HFF00) >> 8)

        'Second Byte = LS Byte
        Bytes(1) = CByte(Val And &HFFS)

        Return Bytes

    End Function

    ''' <summary>
    ''' Lowest byte first: &amp;H12345678 gives {&amp;H78, &amp;H56, &amp;H34, &amp;H12}. Val is
    ''' ByVal, so the shifting leaves the caller's value untouched.
    ''' </summary>
    Public Function GetBytesLE(ByVal [Val] As UInteger) As Byte()

        'Description: Create a byte array of 4 containing a UInt32 in little-endian format

        Dim Bytes(3) As Byte
        Dim ByteNum As Integer

        For ByteNum = 0 To 3
            Bytes(ByteNum) = CByte([Val] And &HFF)
            [Val] = [Val] >> 8
        Next ByteNum

        Return Bytes

    End Function

    ''' <summary>
    ''' Lowest byte first: &amp;H1234 gives {&amp;H34, &amp;H12}.
    ''' </summary>
    Public Function GetBytesLE(ByVal [Val] As UShort) As Byte()

        'Description: Create a byte array of 2 containing a UInt16 in little-endian format

        Dim Bytes(1) As Byte
        Dim ByteNum As Integer

        For ByteNum = 0 To 1
            Bytes(ByteNum) = CByte([Val] And &HFF)
            [Val] = [Val] >> 8
        Next ByteNum

        Return Bytes

    End Function

    ''' <summary>
    ''' One byte per character, taken from Asc. An empty string gives an empty array. A character
    ''' whose Asc code lies outside 0-255 makes CByte throw OverflowException.
    ''' </summary>
    Public Function GetBytesASCII(ByVal [Val] As String) As Byte()

        'Description: Create a byte array from a string regardless of length

        Dim Bytes(Val.Length - 1) As Byte
        Dim i As Integer

        For i = 0 To Val.Length - 1
            Bytes(i) = CByte(Asc(Val.Substring(i, 1)))
        Next

        Return Bytes

    End Function

    ''' <summary>
    ''' Any length other than 2 returns 0, which cannot be told apart from a real zero. {&amp;H12,
    ''' &amp;H34} gives &amp;H1234.
    ''' </summary>
    Public Function GetDataValue16UBE(ByRef DataBytes() As Byte) As UShort

        'Module Assumes Big-Endian 2-Byte Input

        Dim Val As UShort = 0

        If DataBytes.Length = 2 Then
            'Most significant byte is first
            Val = DataBytes(0)
            Val <<= 8
            Val += DataBytes(1)
        End If

        Return Val

    End Function

    Public Function GetDataValue16ULE(ByRef DataBytes() As Byte) As UShort

        'Module Assumes Little-Endian 2-Byte Input
        'Converts Little-Endian Values into UShort

        Dim Val As UShort = 0

        ' Byte 1 is the high byte here, so {&H34, &H12} gives &H1234. A wrong length returns 0.
        If DataBytes.Length = 2 Then
            'Most significant byte is first
            Val = DataBytes(1)
            Val <<= 8
            Val += DataBytes(0)
        End If

        Return Val

    End Function

    Public Function GetDataValue16LE(ByRef DataBytes() As Byte) As Short

        'Module Assumes Little-Endian 2-Byte Input
        'Converts Little-Endian Values into Short

        Dim Val As Short = 0

        ' A high byte of &H80 or more gives a negative result, because the Short shift drops the
        ' overflowing bits: {&HFE, &HFF} gives -2.
        If DataBytes.Length = 2 Then
            'Most significant byte is first
            Val = DataBytes(1)
            Val <<= 8
            Val += DataBytes(0)
        End If

        Return Val

    End Function

    Public Function GetDataValue32ULE(ByRef DataBytes() As Byte) As UInteger

        'Module Assumes Little-Endian 4-Byte String
        'Converts Little-Endian Values into UInt32

        Dim Val As UInteger = 0
        Dim i As Integer

        ' Bytes are added from last to first, with a shift after each one except byte 0, so {&H78,
        ' &H56, &H34, &H12} gives &H12345678. A wrong length returns 0.
        If DataBytes.Length = 4 Then
            For i = 3 To 0 Step -1
                Val += DataBytes(i)
                If i > 0 Then Val <<= 8
            Next i
        End If

        Return Val

    End Function

    Public Function GetDataValueBool16LE(ByRef DataBytes() As Byte) As Boolean

        'Module Assumes Little-Endian 2-Byte Input
        'If input value = 1, then return true

        Dim result As Boolean = False

        ' Only exactly 1 counts as true, so 2 or &HFFFF read as false. GetDataValueBool8LE differs
        ' and accepts any non-zero byte.
        If GetDataValue16ULE(DataBytes) = &H1 Then result = True

        Return result

    End Function

    Public Function GetDataValueBool8LE(ByRef DataByte As Byte) As Boolean

        'Module Assumes Single-Byte Input
        'If input > 0, then return true

        Dim result As Boolean = False

        If DataByte > 0 Then result = True

        Return result

    End Function

    ''' <summary>
    ''' Returns NullDate when fewer than 6 bytes arrive or the fields do not form a valid date.
    ''' Bytes past the sixth are ignored.
    ''' </summary>
    Public Function GetLogBlockTimeStamp(ByRef DataBytes() As Byte) As DateTime

        Dim strTime As String
        Dim retDate As DateTime = NullDate

        ' {3, 15, 21, 14, 5, 9} becomes "3/15/21 14:5:9", which is 15 March 2021 14:05:09. A month
        ' byte of 13 fails the parse and gives NullDate.
        If DataBytes.Length >= 6 Then

            'Retrieves timestamp from current log block and returns time & date as DateTime object
            'Data block has month, day, year, hour, minute, second in bytes 1-6

            strTime = DataBytes(0).ToString & "/" & DataBytes(1).ToString & "/" & DataBytes(2).ToString & " " & _
                      DataBytes(3).ToString & ":" & DataBytes(4).ToString & ":" & DataBytes(5).ToString

            'Convert to date object assuming 2 digit year
            If (Not DateTime.TryParseExact(strTime, "M/d/y H:m:s", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, retDate)) Then
                retDate = NullDate
            End If

        End If

        GetLogBlockTimeStamp = retDate

    End Function

    ''' <summary>
    ''' Two empty arrays compare equal, and the loop stops at the first differing byte.
    ''' </summary>
    Public Function CompareByteArrays(ByRef byByteArray1 As Byte(), ByRef byByteArray2 As Byte()) As Boolean

        'Returns true if two byte arrays are equal

        Dim i As Integer

        'Must be same length and contain same data
        If byByteArray1.Length <> byByteArray2.Length Then
            CompareByteArrays = False
        Else
            For i = 0 To (byByteArray1.Length - 1)
                If byByteArray1(i) <> byByteArray2(i) Then
                    CompareByteArrays = False
                    Exit Function
                End If
            Next i
            CompareByteArrays = True
        End If

    End Function

    Public Function GetUnicodeTextString(ByRef DataBytes() As Byte) As String

        'Converts a Unicode-Text array into a string
        'Trim null from end of string

        Dim retVal As String = ""
        Dim i As Integer
        Dim NewChar As Char
        Dim MyString As StringBuilder

        If DataBytes.Length = 0 Then Return retVal

        'Must be even - therefore pairs of bytes
        If (DataBytes.Length Mod 2) = 1 Then Return retVal

        MyString = New StringBuilder()

        ' Pairs are read low byte first, so {&H41, &H00} gives "A". &HFFFF code units are dropped
        ' wherever they occur, not only at the end.
        For i = 0 To (DataBytes.Length - 1) Step 2

            NewChar = ChrW(DataBytes(i) + (256 * DataBytes(i + 1)))

            If NewChar = ChrW(65535) Then
                'Skip Null Char
            Else
                MyString.Append(NewChar)
            End If

        Next i

        ' Trim removes white space only, so &H0000 code units stay in the result.
        retVal = MyString.ToString().Trim

        Return retVal

    End Function

    Public Function GetASCIITextString(ByRef DataBytes() As Byte) As String

        'Converts a ASCII-Text array into a string
        'Trim null from end of string

        Dim retVal As String = ""
        Dim i As Integer
        Dim MyString As StringBuilder

        If DataBytes.Length = 0 Then Return retVal

        MyString = New StringBuilder()

        For i = 0 To (DataBytes.Length - 1)

            ' Chr maps bytes 128-255 through the system ANSI code page, so the same bytes can give
            ' different characters on different machines.
            MyString.Append(Chr(DataBytes(i)))

        Next i

        retVal = MyString.ToString().TrimEnd(ControlChars.NullChar).Trim

        Return retVal

    End Function

    ''' <summary>
    ''' Nothing for a DateTime is DateTime.MinValue. It is the "no timestamp" value that
    ''' GetLogBlockTimeStamp returns.
    ''' </summary>
    Public Const NullDate As DateTime = Nothing

End Module
