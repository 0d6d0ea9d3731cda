Imports System.Reflection
Imports System.Windows.Forms
Imports Sentry4

''' <summary>
''' The memory module on the USB download cable: Module ▸ Setup (frmMMConfig), Module ▸
''' USB Download and Module ▸ Clear. The cable stand-in answers from the module image file that
''' SENTRY_MM_IMAGE names, and reports no cable when it is unset.
''' </summary>
Public Class ModuleCableJobTests
    Implements IDisposable

    ''' <summary>
    ''' Environment variable that the cable code reads to find the module image file; Plug sets it
    ''' and Dispose clears it, so an unset value means no cable is attached.
    ''' </summary>
    Private Const ImageVariable As String = "SENTRY_MM_IMAGE"
    ''' <summary>
    ''' The single message a successful Init Module shows; each successful Setup call is asserted to
    ''' return exactly this one message.
    ''' </summary>
    Private Const Done As String = "Initialization Complete - It is now safe to remove the Memory Module."

    ''' <summary>
    ''' Per-instance scratch folder with a unique hex GUID suffix, so parallel or leftover runs
    ''' never share the image, parameter or module files.
    ''' </summary>
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "mmcable-" & Guid.NewGuid().ToString("N"))
    ' Files the jobs write beside the program, removed afterwards.
    Private ReadOnly Made As New List(Of String)

    ''' <summary>
    ''' Creates the scratch folder and, through OnUi, obtains the main form and calls CloseFile, so
    ''' every test begins from the main form with CloseFile already applied.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Work)
        OnUi(Sub()
                 MainForm()
                 CloseFile()
             End Sub)
    End Sub

    ''' <summary>
    ''' Unplugs the module first so no later code finds this test's image, then runs CloseFile,
    ''' deletes the registered files (File.Delete ignores a missing file) and removes the scratch
    ''' folder recursively.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable(ImageVariable, Nothing)
        OnUi(Sub() CloseFile())
        For Each f As String In Made
            File.Delete(f)
        Next
        Directory.Delete(Work, True)
    End Sub

    <Fact>
    Public Sub SetupMM300WritesTheHeaderTheReadersExpectAndCreatesThenRevisesTheUnitLog()
        ' New Byte(&H1FFFF) has an upper bound, not a length: 131072 zero bytes, the N300 size,
        ' which Plug saves as module131072.bin.
        Dim image As String = Plug(New Byte(&H1FFFF) {})
        Dim log As String = Beside("log", "31001.log")
        Dim prm As String = Path.Combine(Work, "unit.prm")
        ' The parameter file must be saved before Setup because ckLoadParms makes Init Module read
        ' it through txtFileName.
        OnUi(Sub() Assert.True(SaveParamFile(prm, "6300" & vbLf & "GE" & vbLf)))

        Dim fill As Action(Of frmMMConfig) =
            Sub(cfg)
                ' The combo indexes are chosen so the module stores different numbers: mode index
                ' 2 is read back as 3 and interval index 2 as 3, while contract hour index 7 is
                ' read back as 7.
                cfg.optN300.Checked = True
                cfg.updnSerialNumber.Value = 31001
                cfg.cbMode.SelectedIndex = 2
                cfg.cbContractHour.SelectedIndex = 7
                cfg.cbOUInterval.SelectedIndex = 2
                cfg.txtUnitLocation.Text = "North Gate"
                cfg.txtCompanyName.Text = "Acme Gas"
                cfg.ckUseSysPswd.Checked = True
                cfg.ckLoadParms.Checked = True
                cfg.txtFileName.Text = prm
            End Sub
        ' Setup only returns the message boxes raised while Init Module runs, so an empty or
        ' longer array means Init failed or warned.
        Assert.Equal({Done}, Setup(fill))

        OnUi(Sub()
                 Assert.Equal(31001, ExtractSN(image, ftypeMod3))
                 Assert.Equal(3S, ExtractUnitMode(image, ftypeMod3))
                 Assert.Equal(7S, ExtractCHour(image, ftypeMod3))
                 Assert.Equal(3S, ExtractHOUIvl(image, ftypeMod3))
                 ' With ckUseSysPswd set, the password written into the module is compared with
                 ' the system password rather than with any typed value.
                 Assert.Equal(GetSysPassword(), ExtractPassword(image, ftypeMod3))
                 Assert.Equal("North Gate", Trim(ExtractLocation(image, ftypeMod3)))
                 ' The unit log named after the serial number is created by Init Module itself;
                 ' the same serial and the company name land in its header.
                 Assert.Equal(31001, ExtractSN(log, ftypeLog3))
                 Assert.Equal("Acme Gas", Trim(ExtractComName(log, ftypeLog3)))
             End Sub)

        ' Setting the module up again with a new company name revises the log's header.
        Assert.Equal({Done}, Setup(Sub(cfg)
                                       ' Reuses every field from the first setup so that only the
                                       ' company name differs, isolating the header revision.
                                       fill(cfg)
                                       cfg.txtCompanyName.Text = "Acme Gas Co"
                                   End Sub))
        OnUi(Sub() Assert.Equal("Acme Gas Co", Trim(ExtractComName(log, ftypeLog3))))
    End Sub

    <Fact>
    Public Sub SetupMM300RefusesAUnitLocationOtherThanTheUnitLogsAndLeavesLogAndModule()
        Dim image As String = Plug(New Byte(&H1FFFF) {})
        Dim log As String = Beside("log", "31006.log")
        Dim fill As Action(Of frmMMConfig) = N300Setup(31006, "North Gate")
        ' The first setup creates the log with North Gate; the second setup is compared against
        ' that log.
        Assert.Equal({Done}, Setup(fill))

        ' A different location for an existing log is refused with this one message, and the
        ' following checks show that neither the log nor the module image was rewritten.
        Assert.Equal({"The Unit Location does not match - This field cannot be modified!"},
                     Setup(Sub(cfg)
                               fill(cfg)
                               cfg.txtUnitLocation.Text = "South Gate"
                           End Sub))
        OnUi(Sub()
                 Assert.Equal("North Gate", Trim(ExtractLocation(log, ftypeLog3)))
                 Assert.Equal("North Gate", Trim(ExtractLocation(image, ftypeMod3)))
             End Sub)
    End Sub

    <Fact>
    Public Sub SetupMM400WritesTheN400HeaderThatTheDownloadedModPreFillsTheFormWith()
        ' 524288 zero bytes, the N400 size; the returned path is not needed because the checks go
        ' through the downloaded .mod file.
        Plug(New Byte(&H7FFFF) {})
        Assert.Equal({Done}, Setup(Sub(cfg)
                                       cfg.updnSerialNumber.Value = 777001
                                       cfg.cbMode.SelectedIndex = 1
                                       cfg.cbContractHour.SelectedIndex = 7
                                       cfg.txtUnitLocation.Text = "East Station"
                                       cfg.txtCompanyName.Text = "Acme Gas"
                                       cfg.txtCompanyAddress.Text = "1 Main St"
                                       cfg.txtCompanyCity.Text = "Springfield"
                                       cfg.txtCompanyState.Text = "IL"
                                       cfg.txtCompanyZip.Text = "62701"
                                       cfg.txtModelNum.Text = "Z7400"
                                       cfg.txtOdorantType.Text = "TBM"
                                   End Sub))

        ' The N400 .mod name is the serial, a space and today's date as year_month_day; Beside
        ' deletes any earlier file of that name first.
        Dim modFile As String = Beside("mod", "777001" & Now.ToString(" yyyy_MM_dd") & ".mod")
        Assert.Empty(Download())
        Assert.True(File.Exists(modFile))

        ' Opening Module ▸ Setup again after the download shows the form pre-filled from the open
        ' .mod; the callback records its fields instead of pressing Init.
        Dim seen As frmMMConfig = Nothing
        Dim texts As New List(Of String)
        ' The callback is invoked with each form the action opens; forms other than frmMMConfig
        ' are skipped.
        Dialogs(Sub() MainForm().mnuModuleSetup_Click(Nothing, EventArgs.Empty),
                Sub(f, text)
                    seen = TryCast(f, frmMMConfig)
                    If seen Is Nothing Then Exit Sub
                    texts.AddRange({seen.txtCompanyName.Text, seen.txtCompanyAddress.Text, seen.txtCompanyCity.Text,
                                    seen.txtCompanyState.Text, seen.txtCompanyZip.Text, seen.txtModelNum.Text,
                                    seen.txtOdorantType.Text, seen.txtUnitLocation.Text, CStr(seen.updnSerialNumber.Value),
                                    CStr(seen.cbMode.SelectedIndex), seen.cbContractHour.Text, CStr(seen.optN400.Checked)})
                End Sub)
        ' The contract hour is read as the combo's text, "7", while the mode is read as its index,
        ' so the two checks use different representations.
        Assert.Equal({"Acme Gas", "1 Main St", "Springfield", "IL", "62701", "Z7400", "TBM", "East Station", "777001", "1", "7", "True"}, texts)
    End Sub

    <Fact>
    Public Sub UsbDownloadWritesTheModuleAsItsModFileOpensItAndSetupPreFillsFromIt()
        ' A six-space password is written into the N300 image, and the expected no-message
        ' download shows it passes the password check.
        Dim image As String = Plug(N300(31002, "      "))
        Dim modFile As String = Beside("mod", "31002.mod")

        Assert.Empty(Download())

        ' The downloaded .mod file is a byte-for-byte copy of the module image.
        Assert.Equal(File.ReadAllBytes(image), File.ReadAllBytes(modFile))
        OnUi(Sub()
                 Dim main As frmMain = MainForm()
                 ' After the download the main form shows the .mod as the open file and fills its
                 ' labels from the module header.
                 Assert.EndsWith("31002.mod", main.Text)
                 Assert.Equal("Cable unit", Trim(main.lblLocation.Text))
                 Assert.Equal("31002", main.lblSerNum.Text)
             End Sub)

        Dim texts As New List(Of String)
        Dialogs(Sub() MainForm().mnuModuleSetup_Click(Nothing, EventArgs.Empty),
                Sub(f, text)
                    Dim cfg As frmMMConfig = TryCast(f, frmMMConfig)
                    If cfg Is Nothing Then Exit Sub
                    texts.AddRange({CStr(cfg.optN300.Checked), CStr(cfg.updnSerialNumber.Value), cfg.txtUnitLocation.Text,
                                    cfg.cbContractHour.Text, CStr(cfg.cbOUInterval.SelectedIndex)})
                End Sub)
        ' N300 writes contract hour 6 and interval code 1 into byte 24, which the form shows as
        ' contract hour text "6" and interval index 1.
        Assert.Equal({"True", "31002", "Cable unit", "6", "1"}, texts)

        ' Again, the module pulled out once the overwrite is confirmed: the failed download is
        ' shown, and the earlier .mod is not opened in its place.
        Assert.Equal({"The file '31002.mod' will be overwritten." & vbCr & vbCr & "Continue?", "Error downloading the memory module."},
                     Download(Sub(f, text) If text.StartsWith("The file") Then File.Delete(image)))
    End Sub

    <Fact>
    Public Sub UsbDownloadRefusesNoCableAnUninitializedOrEmptyModuleAndAnotherPassword()
        ' Two copies of a valid N300 image: blank loses the first AA 55 marker and empty loses the
        ' second one at bytes 14 and 15.
        Dim blank() As Byte = N300(31003, "      ")
        blank(0) = 0
        blank(1) = 0
        Dim empty() As Byte = N300(31003, "      ")
        empty(14) = 0
        empty(15) = 0

        ' The refusals are checked in order: no cable, no first marker, no second marker, then a
        ' password other than the system one.
        Environment.SetEnvironmentVariable(ImageVariable, Nothing)
        Assert.Equal({"USB Sentry Download cable not found."}, Download())
        Plug(blank)
        Assert.Equal({"Memory Module not initialized."}, Download())
        Plug(empty)
        Assert.Equal({"The Memory Module has been cleared.  There is no data to download."}, Download())
        Plug(N300(31003, "ZZ9XQ7"))
        Assert.Equal({"The Memory Module password does not match the System password.  The Memory Module cannot be downloaded."}, Download())

        ' None of the refused downloads left a .mod file behind.
        Assert.False(File.Exists(Beside("mod", "31003.mod")))
    End Sub

    <Fact>
    Public Sub SetupRefusesInvalidEntriesAndAMissingModuleBeforeTouchingTheLog()
        Dim image As String = Plug(New Byte(&H1FFFF) {})
        Dim log As String = Beside("log", "31004.log")
        Dim fill As Action(Of frmMMConfig) = N300Setup(31004, "West Gate")

        Assert.Equal({"'Unit Location' field cannot be left blank!"},
                     Setup(Sub(cfg)
                               fill(cfg)
                               ' A whitespace-only location counts as blank, so the check trims
                               ' before testing.
                               cfg.txtUnitLocation.Text = "  "
                           End Sub))
        Assert.Equal({"Invalid value in the 'High Injection Rate Alarm Limit' field!" & vbCr & vbCr & "Valid range is 0.100 - 9.999."},
                     Setup(Sub(cfg)
                               fill(cfg)
                               ' 0.05 lies below the 0.100 lower bound named in the message.
                               cfg.txtHighInjRateAlarm.Text = "0.05"
                           End Sub))
        Assert.Equal({"Parameter File not specified."},
                     Setup(Sub(cfg)
                               fill(cfg)
                               ' Checking Load Parameters without a file name is rejected before
                               ' the cable is consulted.
                               cfg.ckLoadParms.Checked = True
                           End Sub))
        ' With the variable cleared, the otherwise valid fill fails on the missing cable and
        ' module.
        Environment.SetEnvironmentVariable(ImageVariable, Nothing)
        Assert.Equal({"Please ensure that a valid USB Sentry Download cable and Memory Module are attached and then try again."},
                     Setup(fill))

        Assert.False(File.Exists(log))
        ' xUnit compares the byte arrays element by element, so this proves the image is still all
        ' zero.
        Assert.Equal(New Byte(&H1FFFF) {}, File.ReadAllBytes(image))
    End Sub

    <Fact>
    Public Sub ClearLeavesMM300AndMM400ModulesEmpty()
        Dim mm300 As String = Plug(N300(31005, "      "))
        Assert.Equal({"The Memory Module has been cleared."}, Clear())
        Assert.True(ReadsEmpty(clsMMCable.YZMM_Type.N300))
        ' Clearing keeps the first marker byte &HAA, so the module still reads as initialized but
        ' empty.
        Assert.Equal(CByte(&HAA), File.ReadAllBytes(mm300)(0))

        Dim n400(&H7FFFF) As Byte
        ' A hand-built N400 image with both marker pairs and a space-filled password; the bytes at
        ' &H1E00, &H1E02 and &H1E08 make it read as not empty before the clear.
        n400(0) = &HAA : n400(1) = &H55 : n400(6) = &H55 : n400(7) = &HAA
        For i As Integer = 0 To 5
            n400(16 + i) = 32
        Next
        n400(&H1E00) = &H10 : n400(&H1E02) = &H20 : n400(&H1E08) = 5
        Plug(n400)
        Assert.False(ReadsEmpty(clsMMCable.YZMM_Type.N400))
        Assert.Equal({"The Memory Module has been cleared."}, Clear())
        Assert.True(ReadsEmpty(clsMMCable.YZMM_Type.N400))
    End Sub

    <Fact>
    Public Sub AModulesDownloadsAppendToTheLogSetupMadeEachRecordOnce()
        Dim image As String = Plug(New Byte(&H1FFFF) {})
        Dim log As String = Beside("log", "31007.log")
        ' Deletes any existing 31007.bak and registers it, so Dispose also removes one left by the
        ' test.
        Beside("log", "31007.bak")
        Dim modFile As String = Beside("mod", "31007.mod")
        Dim fill As Action(Of frmMMConfig) = Sub(cfg)
                                                 N300Setup(31007, "North Gate")(cfg)
                                                 ' Interval index 0 is used here in place of
                                                 ' N300Setup's default.
                                                 cfg.cbOUInterval.SelectedIndex = 0
                                             End Sub
        Assert.Equal({Done}, Setup(fill))

        ' The unit logs to the module: power up and start, parameters, an alarm on, a DOU.
        Dim day1 As New Date(2024, 3, 4)
        ' Records are kept in a list so the later download can repeat them and add more, as a unit
        ' keeps logging to the same module.
        Dim records As New List(Of Byte())({LogStart(), Status(&H8, day1.AddHours(8), &H84, 0, 0, 0), Parm(day1.AddHours(8), 50),
                                            Status(&H10, day1.AddHours(14), &H80, &H80, 0, 0), DOU(day1.AddDays(1).AddHours(6), 10000, 5000)})
        ' Each call rewrites the module after the Setup-written header, downloads it and returns
        ' the rows shown for the downloaded .mod.
        Dim logged As Func(Of String) =
            Function()
                Dim mm() As Byte = File.ReadAllBytes(image)
                ' Writes the unit type, firmware digits and second marker as N300 does, on top of
                ' the header Setup wrote.
                mm(8) = 1 : mm(9) = Asc("1") : mm(10) = Asc("0") : mm(14) = &HAA : mm(15) = &H55
                ' The records are concatenated in order and followed by one byte of value 2.
                Dim all() As Byte = records.SelectMany(Function(r) r).Concat({CByte(2)}).ToArray()
                ' The records start at offset &H4000, 16384 bytes into the image.
                all.CopyTo(mm, &H4000)
                File.WriteAllBytes(image, mm)
                Download()
                Return String.Join(vbLf, Rows())
            End Function

        Dim modRows As String = logged()
        ' Appending the open .mod to the log raises no messages, and the log then shows the same
        ' rows as the module.
        Assert.Empty(Append())
        Assert.Equal(modRows, LogRows(log))

        ' The same download again adds nothing.
        Dim once() As Byte = File.ReadAllBytes(log)
        ' Reopens the same .mod so the second Append offers identical records; the log bytes must
        ' not change.
        OnUi(Sub() LoadFile(modFile, FileTypeEnum.Mod_Any))
        Append()
        Assert.Equal(once, File.ReadAllBytes(log))

        ' A later download holds the earlier records too; only the new ones are added.
        records.AddRange({Status(&H10, day1.AddDays(1).AddHours(9), &H80, 0, 0, 0), DOU(day1.AddDays(2).AddHours(6), 10000, 6000)})
        ' The new download repeats all earlier records; the log must end up matching it, so only
        ' the two new records are added.
        modRows = logged()
        Assert.Empty(Append())
        Assert.Equal(modRows, LogRows(log))

        ' Setting the module up again revises the log's header and keeps its records.
        Assert.Equal({Done}, Setup(Sub(cfg)
                                       fill(cfg)
                                       cfg.txtCompanyName.Text = "Acme Gas"
                                   End Sub))
        ' The revised header leaves every appended record in place.
        Assert.Equal(modRows, LogRows(log))
    End Sub

    ' --- The jobs, as the menus start them -------------------------------------------------------

    ' Module ▸ Setup: fill sets the form's fields, then Init Module is pressed; returns the messages.
    Private Function Setup(ByVal fill As Action(Of frmMMConfig)) As String()
        ' Only messages raised while Init is pressed are collected; messages from opening the form
        ' are not.
        Dim said As New List(Of String)
        Dialogs(Sub() MainForm().mnuModuleSetup_Click(Nothing, EventArgs.Empty),
                Sub(f, text)
                    Dim cfg As frmMMConfig = TryCast(f, frmMMConfig)
                    If cfg Is Nothing Then Exit Sub
                    fill(cfg)
                    said.AddRange(Answered(Sub() cfg.cmdInit.PerformClick()))
                End Sub)
        Return said.ToArray()
    End Function

    ' File ▸ Save as with "Append to the LOG file", which must be offered; returns the messages.
    Private Function Append() As String()
        Dim said As New List(Of String)
        Dialogs(Sub() MainForm().Save.PerformClick(),
                Sub(f, text)
                    Dim s As frmSave = TryCast(f, frmSave)
                    If s Is Nothing Then Exit Sub
                    ' Append to the LOG file must be enabled for the open file; the test fails
                    ' here otherwise.
                    Assert.True(s.optAppend.Enabled)
                    s.optAppend.Checked = True
                    said.AddRange(Answered(Sub() s.cmdSave.PerformClick()))
                End Sub)
        Return said.ToArray()
    End Function

    Private Function LogRows(ByVal log As String) As String
        ' Opening the log must raise no message boxes; the rows then come from the open log.
        Assert.Empty(Dialogs(Sub() LoadFile(log, FileTypeEnum.Log_Any)))
        Return String.Join(vbLf, Rows())
    End Function

    ' The least an N300 setup takes: the module type, a serial number and a unit location.
    Private Shared Function N300Setup(ByVal serial As Integer, ByVal location As String) As Action(Of frmMMConfig)
        ' The returned action can be combined with further field changes inside the tests' own
        ' fill lambdas.
        Return Sub(cfg)
                   cfg.optN300.Checked = True
                   cfg.updnSerialNumber.Value = serial
                   cfg.txtUnitLocation.Text = location
               End Sub
    End Function

    ''' <summary>
    ''' The optional answer callback is passed on as given, so without one no extra handling is done
    ''' for the forms opened.
    ''' </summary>
    Private Function Download(Optional ByVal answer As Action(Of Form, String) = Nothing) As String()
        Return Dialogs(Sub() MainForm().USBDownloadMM300ToolStripMenuItem.PerformClick(), answer).ToArray()
    End Function

    Private Function Clear() As String()
        Return Dialogs(Sub() MainForm().mnuModuleClear_Click(Nothing, EventArgs.Empty)).ToArray()
    End Function

    Private Function ReadsEmpty(ByVal kind As clsMMCable.YZMM_Type) As Boolean
        ' Filled through ByRef by Get_Empty_Status inside the OnUi call and read only after it
        ' returns.
        Dim isEmpty As Boolean
        OnUi(Sub()
                 Dim cable As New clsMMCable
                 ' A cable object is opened just for this check and closed afterwards, after
                 ' asserting that a valid module of the given kind is attached.
                 Assert.True(cable.ValidMMConnected(kind))
                 Assert.True(cable.Get_Empty_Status(kind, isEmpty))
                 cable.Close()
             End Sub)
        Return isEmpty
    End Function

    ' Runs act inside a dialog's answer, closing each message box it opens with OK through a
    ' timer of its own (the answering timer does not tick again until its answer returns).
    Private Function Answered(ByVal act As Action) As List(Of String)
        Dim seen As New List(Of String)
        Using watch As New Timer()
            ' Polls every 50 ms for message boxes opened by act.
            watch.Interval = 50
            AddHandler watch.Tick, Sub()
                                       ' OpenForms is copied with ToList because setting
                                       ' DialogResult closes forms and would change the collection
                                       ' being enumerated.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           ' The Setup and Save forms are excluded because they
                                           ' are the dialogs being driven, and DialogResult None
                                           ' skips a box already answered but not yet closed, so
                                           ' each message is recorded once.
                                           If f.Modal AndAlso f.Visible AndAlso TypeOf f IsNot frmMMConfig AndAlso TypeOf f IsNot frmSave AndAlso f.DialogResult = DialogResult.None Then
                                               ' The message text is read from the box's non-public
                                               ' instance field msgbox_text through reflection.
                                               seen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                               f.DialogResult = DialogResult.OK
                                           End If
                                       Next
                                   End Sub
            ' The timer is started before act, because act blocks in the modal box until the timer
            ' answers it; leaving Using disposes the timer, so boxes opened afterwards are not
            ' answered here.
            watch.Start()
            act()
        End Using
        Return seen
    End Function

    ' --- Module images ---------------------------------------------------------------------------

    ' Puts the module on the cable: the image file the stand-in reads and writes.
    Private Function Plug(ByVal image() As Byte) As String
        ' The file name carries the image length, so N300 and N400 images get separate files and
        ' plugging the same size again overwrites the earlier one.
        Dim name As String = Path.Combine(Work, "module" & image.Length & ".bin")
        File.WriteAllBytes(name, image)
        Environment.SetEnvironmentVariable(ImageVariable, name)
        Return name
    End Function

    ' An N300 module a unit has logged to: AA 55, serial number, mode GE, unit type, firmware "10"
    ' and the second AA 55, the password, contract hour 6 with HOU interval code 1, location.
    Private Shared Function N300(ByVal serial As Integer, ByVal password As String) As Byte()
        Dim mm(&H1FFFF) As Byte
        mm(0) = &HAA : mm(1) = &H55
        ' The serial is stored big-endian in two bytes: 31002 gives 121 and 26; a serial above
        ' 65535 would overflow CByte.
        mm(2) = CByte(serial \ 256) : mm(3) = CByte(serial And 255)
        mm(8) = 1 : mm(9) = Asc("1") : mm(10) = Asc("0")
        mm(14) = &HAA : mm(15) = &H55
        Text.Encoding.ASCII.GetBytes(password).CopyTo(mm, 16)
        ' Contract hour 6 and &H40 share one byte; the download test reads them back as contract
        ' hour 6 and interval index 1.
        mm(24) = 6 Or &H40
        ' The location is padded to 25 characters, so readers trim before comparing it with "Cable
        ' unit".
        Text.Encoding.ASCII.GetBytes("Cable unit".PadRight(25)).CopyTo(mm, 32)
        Return mm
    End Function

    ' A file the program writes under its own folder, removed after the test.
    Private Function Beside(ByVal folder As String, ByVal name As String) As String
        ' Path under the program's folder, where the program writes logs and .mod files.
        Dim f As String = Path.Combine(ProgramFolder, folder, name)
        ' Deleting first keeps a file from an earlier run from satisfying the existence checks.
        File.Delete(f)
        Made.Add(f)
        Return f
    End Function

End Class
