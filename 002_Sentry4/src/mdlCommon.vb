' Holds shared settings and defaults, the error dialog that the file routines report through, and
' a helper that turns a two-character string into a 16-bit value.
Option Strict Off
Option Explicit On
Module mdlCommon
	
    Public SentryVersion As String
    Public PrintFont As String = ""
    Public PrintFontSize As Single = 0
    Public Const DefaultMode As Byte = 1
    Public Const DefaultProcess As Byte = 1
    Public Const DefaultPassword As String = "      "

    Public Sub ShowErrorMessage(ByRef Number As Integer, ByRef Message As String)
        Dim EM As String
        EM = "Sentry encountered the following error:" & vbCrLf
        EM = EM & "Error number: " & bralalixFormat(Number, "0") & vbCrLf
        EM = EM & "Error message: " & Message

        ' The message is cut to its first 1024 characters before it is shown, so a long
        ' description loses its end.
        If (Len(EM) > 1024) Then EM = Left(EM, 1024)
        MsgBox(EM, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.OkOnly, "Error Notification")
    End Sub

    ''' <summary>
    ''' S.Chars(1) is the high byte. A first character with code 1 and a second with code 2 give 2 *
    ''' 256 + 1 = 513, and any length other than 2 returns 0.
    ''' </summary>
    Public Function Str2Val_2Ch_Int(ByRef S As String) As Integer
        Const HighByteWeight As Integer = 256
        Str2Val_2Ch_Int = 0
        If (S.Length <> 2) Then Exit Function
        Str2Val_2Ch_Int = (HighByteWeight * Asc(S.Chars(1))) + Asc(S.Chars(0))
    End Function


End Module
