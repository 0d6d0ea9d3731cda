''' <summary>The program's start: the main form through its own constructor and Load.</summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowComesUpWithItsStartUpFilesAndTheEventLogView()
        Dim made() As String = {"Sentry_Utility.cfg", "Comm.cfg", "Mon.cfg", "ModemInit.txt", "AlarmLog.log"}
        OnUi(Sub()
                 ' A fresh start: no start-up files, and the main form not yet made.
                 Sentry4.My.MyProject.Forms.frmMain = Nothing
                 For Each name As String In made
                     File.Delete(Path.Combine(ProgramFolder, name))
                 Next

                 Dim main As Sentry4.frmMain = MainForm()

                 Assert.StartsWith("Sentry Utility V", main.Text)
                 Assert.True(main.fraEventLogView.Visible)
                 Assert.False(main.fraCommView.Visible)
                 Assert.Equal(3, main.lvEventLog.Columns.Count)
             End Sub)
        For Each name As String In made
            Assert.True(File.Exists(Path.Combine(ProgramFolder, name)), name)
        Next
        Assert.Equal(8, New FileInfo(Path.Combine(ProgramFolder, "Sentry_Utility.cfg")).Length)
        Assert.Equal(19407, New FileInfo(Path.Combine(ProgramFolder, "Comm.cfg")).Length)
    End Sub

End Class
