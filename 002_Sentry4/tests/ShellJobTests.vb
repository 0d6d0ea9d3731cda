' Exercises the main window's shell commands end to end by clicking the program's own menu items,
' toolbar buttons and editor buttons, with each step that touches forms run on the shared UI
' thread through OnUi or Dialogs. Dialogs answers each modal dialog a click opens, and Steps does
' the same inside a dialog's answer, where the outer watcher's timer cannot tick. N400Image and
' RemoteDownload feed a built module image to the download dialog, and InParamEditor wraps the
' parameter editor. Program state the tests change, such as the comm queue, the last saved file
' name, the config file, the explorer log variable and the current folder, is put back in Finally
' blocks because the other job classes share it.
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The shell jobs: closing, the operating manual, the views, the file
''' location, the parameter file editor, the remote download and the system password.
''' </summary>
Public Class ShellJobTests

    ''' <summary>
    ''' The comm module is reached by name through reflection so that its non-public fields
    ''' QueueStat and CommQueue can be read and set; if the name were not found, GetType would
    ''' return Nothing and the first GetField call would fail.
    ''' </summary>
    Private Shared ReadOnly Comm As Type = GetType(Sentry4.frmMain).Assembly.GetType("Sentry4.mdlComm")

    ' A data folder beside the program, which the build makes beside Sentry4.exe (the tests run it
    ' from a shadow copy).
    Private Shared Function Folder(ByVal name As String) As String
        ' CreateDirectory does nothing when the folder already exists and returns it either way,
        ' so every call yields the full path.
        Return Directory.CreateDirectory(Path.Combine(ProgramFolder, name)).FullName
    End Function

    ' An N400 module image as a unit writes it: AA 55, the serial number, 55 AA, the password
    ' (six characters, blanks for none) at 16 and the location at 32, the rest empty.
    Private Shared Function N400Image(ByVal serial As Integer, ByVal password As String) As String
        ' The image is 0x80000 (524,288) bytes and all zero except the bytes written below; the
        ' bound is the length minus one because VB array bounds are inclusive.
        Dim image(&H80000 - 1) As Byte
        image(0) = &HAA : image(1) = &H55 : image(6) = &H55 : image(7) = &HAA
        ' BitConverter writes the Int32 serial in the machine's byte order into bytes 2 to 5,
        ' between the markers at 0–1 and 6–7.
        BitConverter.GetBytes(serial).CopyTo(image, 2)
        ' PadRight(6) turns an empty password into six spaces, while "abc123" fills bytes 16 to 21
        ' unchanged.
        Text.Encoding.ASCII.GetBytes(password.PadRight(6)).CopyTo(image, 16)
        Text.Encoding.ASCII.GetBytes("Test Site").CopyTo(image, 32)
        ' Putting the serial in the temp name keeps the two images of the password test apart;
        ' callers delete the file in their Finally blocks.
        Dim name As String = Path.Combine(Path.GetTempPath(), "shelljobs-" & serial & ".bin")
        File.WriteAllBytes(name, image)
        Return name
    End Function

    ' Runs the remote download from the Module menu; Download gives the stand-in dialog the image.
    ' Returns the messages after that dialog.
    Private Shared Function RemoteDownload(ByVal image As String, ByVal download As Boolean) As String()
        ' Skip(1) drops the first message Dialogs records, the download dialog's own name, so
        ' callers see only what follows it, such as the success box.
        Return Dialogs(Sub() MainForm().ToolStripMenuItem1.PerformClick(),
                       Sub(f, text)
                           ' Only the download dialog is filled in here; any other modal dialog,
                           ' such as the result box, is left to Dialogs, which closes it with OK.
                           If TypeOf f Is WindowsFormsControlLibrary1.RemoteDownload Then
                               ' Single throws unless the dialog holds exactly one text box and
                               ' exactly one button with the wanted caption, so a change to its
                               ' layout fails here.
                               f.Controls.OfType(Of TextBox)().Single().Text = image
                               f.Controls.OfType(Of Button)().Single(Function(b) b.Text = If(download, "Download", "Cancel")).PerformClick()
                           End If
                       End Sub).Skip(1).ToArray()
    End Function

    ' Runs a user's steps inside a dialog's answer, where the shared watcher does not tick again:
    ' each dialog the steps open is given to answer and then closed with OK. Returns the message
    ' boxes' texts.
    Private Shared Function Steps(ByVal run As Action, ByVal answer As Action(Of Form)) As List(Of String)
        ' Only message box texts are collected; other dialogs go to answer and are not recorded,
        ' unlike in Dialogs, which records form names as well.
        Dim texts As New List(Of String)
        ' Dialogs used before stay loaded, hidden, and are answered when they show again.
        Dim handled As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible))
        ' A Windows Forms timer ticks on this thread's message loop, which the modal loop started
        ' by run keeps pumping; this is why a second timer works while the outer tick is blocked.
        Using watch As New Timer()
            watch.Interval = 50
            AddHandler watch.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           ' handled.Add returns False for a form already
                                           ' answered, so each dialog is handled once; forms that
                                           ' were visible when Steps began, including the one
                                           ' whose answer is running, were seeded into the set and
                                           ' are never closed here.
                                           If f.Modal AndAlso f.Visible AndAlso handled.Add(f) Then
                                               Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                               ' A caller passing Nothing as answer expects only
                                               ' message boxes, because any other dialog would call
                                               ' Nothing.
                                               If text IsNot Nothing Then texts.Add(CStr(text.GetValue(f))) Else answer(f)
                                               ' Setting DialogResult on a modal form ends its
                                               ' ShowDialog; the checks leave alone a dialog that
                                               ' the answer already closed.
                                               If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.OK
                                           End If
                                       Next
                                   End Sub
            watch.Start()
            ' run executes on this same thread, and the timer is disposed only after it returns,
            ' so dialogs opened after run ends are not answered.
            run()
        End Using
        Return texts
    End Function

    <Fact>
    Public Sub ClosingTheWindowWithTheQueueBusyQueuesTheShutDownAndStaysOpen()
        Dim busy As FieldInfo = Comm.GetField("QueueStat", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim queue As FieldInfo = Comm.GetField("CommQueue", BindingFlags.NonPublic Or BindingFlags.Static)
        OnUi(Sub()
                 Dim main As Sentry4.frmMain = MainForm()
                 ' Clearing first makes the shutdown command the queue's only entry, so the size
                 ' must be 1 with the command at index 0.
                 Sentry4.mdlComm.ClearQueue()
                 busy.SetValue(Nothing, True)
                 Try
                     ' With QueueStat True, closing is expected to queue the shutdown instead of
                     ' closing, so the form is still visible afterward.
                     main.Close()
                     Assert.True(main.Visible)
                     Assert.Equal(1S, Sentry4.mdlComm.GetQueueSize())
                     Assert.Equal(Sentry4.mdlComm.queShutDown, CType(queue.GetValue(Nothing), Short())(0))
                 Finally
                     ' The queued shutdown would end the test host.
                     Sentry4.mdlComm.ClearQueue()
                     ' Resetting QueueStat lets the later tests' queue work and closes proceed
                     ' normally.
                     busy.SetValue(Nothing, False)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub OperatingManualIsBesideTheProgramAndHelpOpensItFromTheWorkingFolder()
        ' The build copies the manual beside Sentry4.exe; the tests' own output is such a folder.
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        ' ReadAllText is enough here because a PDF file begins with the ASCII header "%PDF"; this
        ' checks the content and not just the name.
        Assert.StartsWith("%PDF", File.ReadAllText(Path.Combine(folder, "IO-Sentry-Utility.pdf")))
        Dim before As String = Environment.CurrentDirectory
        ' The test expects Help to find the manual from the current folder, so it switches there
        ' and restores the previous folder in Finally.
        Environment.CurrentDirectory = folder
        Try
            Dim seen As List(Of String) = Dialogs(Sub() MainForm().mnuHelpHelp.PerformClick())
            ' Mono's shell execute hands no document to an opener: the code's own message shows.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                Assert.Equal({"Error loading Operating Manual!"}, seen)
            Else
                ' On other runtimes the shell open succeeds without any modal dialog, so nothing
                ' is recorded.
                Assert.Empty(seen)
            End If
        Finally
            Environment.CurrentDirectory = before
        End Try
    End Sub

    <Fact>
    Public Sub ViewMenuAndToolbarButtonsSwitchPanels()
        OnUi(Sub()
                 Dim main As Sentry4.frmMain = MainForm()
                 ' shows asserts that exactly one of the three panels is visible, the given one,
                 ' with the other two hidden.
                 Dim shows = Sub(panel As Control)
                                 For Each p As Control In {main.fraEventLogView, main.fraMonitoringView, main.fraCommView}
                                     Assert.Equal(p Is panel, p.Visible)
                                 Next
                             End Sub
                 main.mnuViewCommunications.PerformClick()
                 shows(main.fraCommView)
                 main.mnuViewRemoteMonitor.PerformClick()
                 shows(main.fraMonitoringView)
                 main.mnuViewLogScreen.PerformClick()
                 shows(main.fraEventLogView)
                 ' The toolbar buttons are expected to map to the same panels as the menus, in the
                 ' same order: communications, monitoring, event log.
                 main.RealTime.PerformClick()
                 shows(main.fraCommView)
                 main.CallLog.PerformClick()
                 shows(main.fraMonitoringView)
                 main.Log.PerformClick()
                 shows(main.fraEventLogView)
             End Sub)
    End Sub

    <Fact>
    Public Sub FileLocationButtonAsksExplorerToSelectTheLastSavedFileOrShowTheModFolder()
        Dim log As String = Path.GetTempFileName()
        Dim saved As String = Path.Combine(Folder("mod"), "shelljobs-saved.mod")
        File.WriteAllText(saved, "")
        ' EXPLORER_LOG names a file that receives one line per explorer request, such as
        ' "explorer: open folder …", and the asserts read those lines back.
        Environment.SetEnvironmentVariable("EXPLORER_LOG", log)
        Try
            Dim asked = Function(lines As Integer) As String()
                            Dim waited As Integer = 0
                            ' The line may arrive later than the click, so this polls every 100 ms
                            ' for up to 10 s until the log holds the wanted count, then returns
                            ' whatever is there.
                            Do While File.ReadAllLines(log).Length < lines AndAlso waited < 10000
                                Threading.Thread.Sleep(100)
                                waited += 100
                            Loop
                            Return File.ReadAllLines(log)
                        End Function

            ' An empty last saved name makes the button fall back to the mod folder beside the
            ' MM_N400 library.
            MM_N400.filedialog_help.last_saved_file_name = ""
            OnUi(Sub() MainForm().ToolStripButton1.PerformClick())
            Dim fallback As String = Path.Combine(Path.GetDirectoryName(GetType(MM_N400.filedialog_help).Assembly.Location), "mod")
            ' asked(1) waits for the first line, and Last takes the newest, so the second request
            ' is checked with asked(2).
            Assert.Equal("explorer: open folder " & fallback, asked(1).Last())

            MM_N400.filedialog_help.last_saved_file_name = saved
            OnUi(Sub() MainForm().ToolStripButton1.PerformClick())
            Assert.Equal("explorer: select file " & saved, asked(2).Last())
        Finally
            Environment.SetEnvironmentVariable("EXPLORER_LOG", Nothing)
            MM_N400.filedialog_help.last_saved_file_name = ""
            File.Delete(saved)
            File.Delete(log)
        End Try
    End Sub

    ' Setup ▸ Parameter Files: runs the user's steps in the editor, each file dialog picking prm, and
    ' returns the message boxes' texts. A fresh editor follows, with its own file dialogs, as a new
    ' start has.
    Private Shared Function InParamEditor(ByVal prm As String, ByVal run As Action(Of Sentry4.frmParamEdit)) As List(Of String)
        ' messages stays Nothing if the editor never shows, so the caller's asserts would then
        ' fail.
        Dim messages As List(Of String) = Nothing
        Try
            Dialogs(Sub() Sentry4.mdlParameters.ShowParamEditForm(Sentry4.mdlParameters.prmscrnGenEdit),
                    Sub(f, text)
                        ' The editor is the My.Forms default instance; every other modal dialog
                        ' passing through here is left to Dialogs.
                        Dim editor As Sentry4.frmParamEdit = Sentry4.My.MyProject.Forms.frmParamEdit
                        If f IsNot editor Then Exit Sub
                        ' The steps run inside this answer, so the editor is still open and modal
                        ' while run clicks its buttons.
                        messages = Steps(Sub() run(editor),
                                         Sub(dialog)
                                             ' A file dialog: the name the user picks.
                                             editor.cdiagFilesSave.FileName = prm
                                             editor.cdiagFilesOpen.FileName = prm
                                         End Sub)
                    End Sub)
        Finally
            ' Setting the default instance to Nothing disposes the editor, so the next call builds
            ' a new one with fresh file dialogs; this runs in Finally so that a failing step
            ' leaves no editor behind.
            OnUi(Sub() Sentry4.My.MyProject.Forms.frmParamEdit = Nothing)
        End Try
        Return messages
    End Function

    <Fact>
    Public Sub ParameterFileEditorStartsWithDefaultsSavesReopensAndRefusesAnOutOfRangeValue()
        Dim prm As String = Path.Combine(Folder("prm"), "shelljobs.prm")
        ' Deleting first makes the editor start from its defaults and not from an earlier run's
        ' file.
        File.Delete(prm)
        Dim shown As New List(Of String)
        Try
            Dim messages As List(Of String) = InParamEditor(prm, Sub(editor)
                                                                     ' What the user sees: an editor that takes input, with the defaults.
                                                                     shown.Add(editor.Enabled & " " & editor.txtInjRate.Text)
                                                                     editor.txtInjRate.Text = "2.50"
                                                                     editor.txtTimePerStroke.Text = "0.01" ' the shortest time per stroke
                                                                     editor.cmdSave.PerformClick()
                                                                     editor.cmdClear.PerformClick()
                                                                     shown.Add(editor.txtInjRate.Text)
                                                                     editor.cmdOpen.PerformClick()
                                                                     shown.Add(editor.txtInjRate.Text & " " & editor.txtTimePerStroke.Text)
                                                                     editor.txtInjRate.Text = "999"
                                                                     editor.cmdSave.PerformClick()
                                                                     editor.cmdClose.PerformClick()
                                                                 End Sub)
            ' The three snapshots are: enabled with the default 1.00, cleared back to 1.00, and
            ' reopened with the saved 2.50 and 0.01.
            Assert.Equal({"True 1.00", "1.00", "2.50 0.01"}, shown)
            ' Line index 2 of the file holds the injection rate, and it still reads 2.50 because
            ' the later save of 999 was refused.
            Assert.Equal("2.50", File.ReadAllLines(prm)(2))
            ' The refusal for 999 is the only message box; the successful save and open show none.
            Assert.Equal({"Value is outside the valid range!"}, messages)
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterEditorKeepsADecimalThatAlsoReadsAsADateWhenTheFieldIsLeftAndSavesIt()
        Dim prm As String = Path.Combine(Folder("prm"), "shelljobs.prm")
        File.Delete(prm)
        Dim shown As String = Nothing
        Try
            Dim messages As List(Of String) = InParamEditor(prm, Sub(editor)
                                                                     ' "7.15" parses as 15 July too; the user types it and moves on.
                                                                     editor.txtChemDensity.Select()
                                                                     editor.txtChemDensity.Text = "7.15"
                                                                     editor.txtInjRate.Select()
                                                                     shown = editor.txtChemDensity.Text
                                                                     editor.cmdSave.PerformClick()
                                                                     editor.cmdClose.PerformClick()
                                                                 End Sub)
            Assert.Equal("7.15", shown)
            ' Line index 5 of the saved file holds the chemical density.
            Assert.Equal("7.15", File.ReadAllLines(prm)(5))
            Assert.Empty(messages)
        Finally
            File.Delete(prm)
        End Try
    End Sub

    <Fact>
    Public Sub RemoteDownloadMovesTheModuleIntoModUnderItsSerialAndDateAndOpensIt()
        Dim image As String = N400Image(987654, "")
        ' The format " yyyy_MM_dd" puts a space before the date, which matches the "987654 *"
        ' pattern used for cleanup.
        Dim name As String = Path.Combine(Folder("mod"), "987654" & Now.ToString(" yyyy_MM_dd"))
        ' Removing files from earlier runs on the same day keeps the first download from getting
        ' the (1) suffix.
        For Each f As String In Directory.GetFiles(Path.Combine(ProgramFolder, "mod"), "987654 *")
            File.Delete(f)
        Next
        Try
            Dim before As String() = Directory.GetFiles(Path.Combine(ProgramFolder, "mod"))
            ' Cancel must show no message and must leave the mod folder's file list exactly as it
            ' was.
            Assert.Empty(RemoteDownload(image, False))
            Assert.Equal(before, Directory.GetFiles(Path.Combine(ProgramFolder, "mod")))

            Assert.Equal({"File Downloaded Successfully"}, RemoteDownload(image, True))
            Assert.True(File.Exists(name & ".mod"))
            OnUi(Sub()
                     Assert.Equal("Module Newly Initialized - No Data To Show", MainForm().lvEventLog.Items(0).Text)
                     Assert.Equal("987654", MainForm().lblSerNum.Text.Trim())
                 End Sub)

            ' A second download of the same image on the same day finds the name taken and is
            ' saved with "(1)" before the extension.
            RemoteDownload(image, True)
            Assert.True(File.Exists(name & "(1).mod"))
        Finally
            ' The downloaded module was opened, so its file is closed before the cleanup deletes
            ' it.
            OnUi(Sub() Sentry4.mdlLogs.CloseFile())
            MM_N400.filedialog_help.last_saved_file_name = ""
            File.Delete(image)
            For Each f As String In Directory.GetFiles(Path.Combine(ProgramFolder, "mod"), "987654 *")
                File.Delete(f)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub SystemPasswordIsStoredInTheConfigFileAndOpeningAProtectedModuleComparesAgainstIt()
        Dim cfg As String = Path.Combine(ProgramFolder, "Sentry_Utility.cfg")
        Dim ours As String = N400Image(111111, "abc123")
        Dim theirs As String = N400Image(222222, "xyz789")
        ' ExtractDefaultMode is called first so that the config file exists before its bytes are
        ' saved for restoring.
        OnUi(Sub() Sentry4.mdlLogs.ExtractDefaultMode())
        Dim original As Byte() = File.ReadAllBytes(cfg)
        Try
            Dim changed As List(Of String) = Nothing
            Dim seen As List(Of String) = Dialogs(Sub() MainForm().mnuSetupSystem.PerformClick(),
                Sub(f, text)
                    If TypeOf f Is Sentry4.frmSysPassword Then
                        Dim form As Sentry4.frmSysPassword = DirectCast(f, Sentry4.frmSysPassword)
                        form.txtPassword.Text = "abc123"
                        ' The key release is what lets Change through.
                        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.txtPassword, {New KeyEventArgs(Keys.D3)})
                        ' The Dialogs tick is blocked while this answer runs, so Steps answers the
                        ' confirmation box; passing Nothing means only message boxes are expected.
                        changed = Steps(Sub() form.cmdChange.PerformClick(), Nothing)
                    End If
                End Sub)
            ' seen holds only the password form's name, because the confirmation box was answered
            ' through Steps.
            Assert.Equal({"frmSysPassword"}, seen)
            Assert.Equal({"The System Password has been changed."}, changed)
            ' Mode and process bytes kept; the password swapped in pairs ("23abc1") and inverted.
            Dim expected As Byte() = original.Take(2).Concat("23abc1".Select(Function(c) CByte(AscW(c) Xor 255))).ToArray()
            Assert.Equal(expected, File.ReadAllBytes(cfg))

            ' The start values are the opposite of the expected results, so the final assert also
            ' proves that both calls assigned.
            Dim loads As Boolean() = {False, True}
            ' ours carries the stored password abc123 and loads with no message, while theirs
            ' carries xyz789 and is refused with one message box.
            Assert.Empty(Dialogs(Sub() loads(0) = Sentry4.mdlLogs.ValidToLoad(ours, Sentry4.mdlLogs.FileTypeEnum.Mod_Any)))
            Assert.Equal({"Module password does not match system password!" & vbCr & vbCr & "File cannot be loaded."},
                         Dialogs(Sub() loads(1) = Sentry4.mdlLogs.ValidToLoad(theirs, Sentry4.mdlLogs.FileTypeEnum.Mod_Any)))
            Assert.Equal({True, False}, loads)
        Finally
            ' The default password: six blanks, inverted.
            File.WriteAllBytes(cfg, original.Take(2).Concat(Enumerable.Repeat(CByte(&HDF), 6)).ToArray())
            File.Delete(ours)
            File.Delete(theirs)
        End Try
    End Sub

End Class
