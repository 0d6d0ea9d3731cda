''' <summary>
''' Stateless helpers that resize a font, take characters from either end of a string, format values
''' as date, number or text, and convert between twips and pixels using fixed 96-DPI constants
''' shared by all four converters.
''' </summary>
Module mdlBRALALIX

    '   For use in converting LOGFONT structures to twips, pixels, and points, 
    '   x- and y-coordinates have to be converted separately.

    Private Const DpiX = 96
    Private Const DpiY = 96

    ''' <summary>
    ''' Keeps the family and style but takes the new size in points, since the constructor's unit
    ''' defaults to points.
    ''' </summary>
    Public Function FontChangeSize(mFont As System.Drawing.Font, mSize As Integer) As System.Drawing.Font

        FontChangeSize = New Font(mFont.FontFamily, mSize, mFont.Style)

    End Function

    '============================================================================================================
    Public Function bralalixLeft(str As String, Length As Integer) As String

        ' Throws when Length exceeds the string's length.
        bralalixLeft = str.Substring(0, Length)
    End Function

    '============================================================================================================
    Public Function bralalixRight(str As String, Length As Integer) As String

        ' Start is the length minus Length, so "ABCDE" with 2 starts at 3 and gives "DE".
        bralalixRight = str.Substring(str.Length - Length)
    End Function

    '============================================================================================================
    Public Function bralalixFormat(source As Object, Optional formatStr As String = "") As String

        ' A number is formatted as a number, though text such as "7.1" also reads as a date.
        If Not IsNumeric(source) AndAlso MM_N400.DateFix.IsDate_US(source) Then
            ' Non-numeric text that reads as a US date is parsed and formatted as a date.
            Dim dateObj As Date = MM_N400.DateFix.CDate_US(source)
            bralalixFormat = Format(dateObj, formatStr)
        ElseIf IsNumeric(source) Then
            ' Numbers pass through Decimal before Double.
            bralalixFormat = CDbl(CDec(source)).ToString(formatStr)
        Else
            ' Anything else is formatted as given, with surrounding spaces trimmed.
            bralalixFormat = Format(source, formatStr).Trim
        End If
    End Function

    '============================================================================================================
    Public Function TwipsToPixelsX(twips As Integer) As Integer
        ' The division is floating, then rounded to Integer: 100 twips gives 6.67, then 7.
        Return twips * DpiX / 1440
    End Function

    '============================================================================================================
    Public Function PixelsToTwipsX(pixels As Integer) As Integer
        ' At 96 DPI, 7 pixels give 7 * 15 = 105 twips.
        Return pixels * 1440 / DpiX
    End Function

    '============================================================================================================
    Public Function TwipsToPixelsY(twips As Integer) As Integer
        Return twips * DpiY / 1440
    End Function

    '============================================================================================================
    Public Function PixelsToTwipsY(pixels As Integer) As Integer
        Return pixels * 1440 / DpiY
    End Function

End Module
