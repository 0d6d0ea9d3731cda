Option Strict Off
Option Explicit On
' Stand-in for the Visual Basic run-time's file encoding: on Windows, files opened for Output,
' Append and Input are written and read in the ANSI code page (1252); Mono's run-time uses UTF-8,
' so Print of a character above 127 writes two bytes. This FileOpen, compiled into the Sentry4
' assembly, is found before Microsoft.VisualBasic.FileSystem.FileOpen for unqualified calls; it
' opens the file as usual and then gives the run-time's open file (its VB6File) a code page 1252
' writer or reader, so each character 0-255 is one byte. Only Mono's run-time is meant.
Module VBFileEncoding

    Public Sub FileOpen(ByVal FileNumber As Integer, ByVal FileName As String, ByVal Mode As OpenMode, Optional ByVal Access As OpenAccess = OpenAccess.Default, Optional ByVal Share As OpenShare = OpenShare.Default, Optional ByVal RecordLength As Integer = -1)
        Microsoft.VisualBasic.FileSystem.FileOpen(FileNumber, FileName, Mode, Access, Share, RecordLength)
        If Mode <> OpenMode.Output And Mode <> OpenMode.Append And Mode <> OpenMode.Input Then Exit Sub
        Dim flags As System.Reflection.BindingFlags = System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Instance
        Dim vbFile As Object = GetType(Microsoft.VisualBasic.FileSystem).GetMethod("GetStream", flags, Nothing, New System.Type() {GetType(System.Reflection.Assembly), GetType(Integer)}, Nothing).Invoke(Nothing, New Object() {System.Reflection.Assembly.GetExecutingAssembly(), FileNumber})
        Dim vb6File As System.Type = GetType(Microsoft.VisualBasic.FileSystem).Assembly.GetType("Microsoft.VisualBasic.CompilerServices.VB6File")
        Dim fs As System.IO.FileStream = vb6File.GetField("m_file", flags).GetValue(vbFile)
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)
        vb6File.GetField("m_Encoding", flags).SetValue(vbFile, enc)
        If Mode = OpenMode.Input Then
            vb6File.GetField("m_sr", flags).SetValue(vbFile, New System.IO.StreamReader(fs, enc, False, 128))
        Else
            Dim sw As New System.IO.StreamWriter(fs, enc)
            sw.AutoFlush = True
            sw.NewLine = vbCrLf
            vb6File.GetField("m_sw", flags).SetValue(vbFile, sw)
        End If
    End Sub

End Module
