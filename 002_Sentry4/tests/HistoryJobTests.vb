Imports System.Reflection
Imports System.Windows.Forms
Imports Sentry4
Imports Sentry4.mdlLogs

''' <summary>
''' The history-file jobs through the program's own code, on files HistoryFiles builds
''' in the program's mod, log and rpt folders.
''' </summary>
Public Class HistoryJobTests

    ''' <summary>
    ''' The test files are named 04321.log and 04321.mod, the serial written as five digits, and the
    ''' module test expects lblSerNum to show "04321".
    ''' </summary>
    Private Const SN As Integer = 4321
    Private Const Location As String = "North Gate Station"
    ''' <summary>
    ''' Every record time in these tests is an offset from this midnight, 03/04/2024. The module's
    ''' records fall on 03/04 to 03/06, and LogRecords starts three days earlier, on 03/01.
    ''' </summary>
    Private Shared ReadOnly Day1 As New Date(2024, 3, 4)

    ''' <summary>
    ''' Writes the bytes under ProgramFolder\folder, creating the folder if needed and overwriting
    ''' any file of that name, and returns the full path. Several tests pass an empty array and then
    ''' delete the file, only to get a path to type into a save dialog.
    ''' </summary>
    Private Shared Function Put(ByVal folder As String, ByVal name As String, ByVal data() As Byte) As String
        Dim dir As String = Path.Combine(ProgramFolder, folder)
        Directory.CreateDirectory(dir)
        Dim f As String = Path.Combine(dir, name)
        File.WriteAllBytes(f, data)
        Return f
    End Function

    ''' <summary>The unit's module: log start, parameters, events, an alarm on and off, two DOUs and a parameter change.</summary>
    Private Shared Function ModRecords() As Byte()()
        ' The record order is the row order the first test expects. Parm with 50 becomes "0.50
        ' lbs/MMCF". Status &H8 with &H84 gives both "System Power Up" and "System Started". The
        ' &H10 pair with &H80 in the second byte, then 0, turns the pump failure alarm on and off.
        ' Each DOU's day total is hourOdorant x 24: 5000 gives 120000, shown as 12.0000 Lbs., and
        ' 6000 gives 144000, shown as 14.4000 Lbs.
        Return {LogStart(),
                Parm(Day1.AddHours(8), 50),
                Status(&H8, Day1.AddHours(8).AddSeconds(5), &H84, 0, 0, 0),
                Status(&H10, Day1.AddHours(14), &H80, &H80, 0, 0),
                DOU(Day1.AddDays(1).AddHours(6), 10000, 5000),
                Status(&H10, Day1.AddDays(1).AddHours(9), &H80, 0, 0, 0),
                Parm(Day1.AddDays(1).AddHours(10), 75),
                DOU(Day1.AddDays(2).AddHours(6), 10000, 6000)}
    End Function

    ''' <summary>The unit's .log: the three days before the module's.</summary>
    Private Shared Function LogRecords() As Byte()()
        ' d0 is 03/01/2024. The DOUs land on 03/02 and 03/03 at 06:00. The alarm with &H40 in its
        ' fourth state byte is the "Odorant Tank Low Alarm On" row at 12:00 on 03/02. LogStart
        ' produces no row, so the six records show as six rows.
        Dim d0 As Date = Day1.AddDays(-3)
        Return {LogStart(),
                Parm(d0.AddHours(8), 50),
                Status(&H8, d0.AddHours(8).AddSeconds(5), &H84, 0, 0, 0),
                DOU(d0.AddDays(1).AddHours(6), 10000, 4000),
                Status(&H10, d0.AddDays(1).AddHours(12), &H80, 0, 0, &H40),
                DOU(d0.AddDays(2).AddHours(6), 10000, 4500)}
    End Function

    ''' <summary>
    ''' The log carries the module's serial and location, so it is the unit log that the module's
    ''' Save offers to append to. Tests that open the N300 module write it first; the 05555 test
    ''' deletes its own log to get the case where no unit log exists.
    ''' </summary>
    Private Shared Function MakeLog() As String
        Return Put("log", "04321.log", N300Log(SN, DefaultPassword, Location, LogRecords()))
    End Function

    ''' <summary>
    ''' Unlike the 05555 and 06666 modules, this one gets the default diagnostics setup. N300Mod
    ''' therefore fills the &amp;HC0 block and three samples in each of its four sections.
    ''' </summary>
    Private Shared Function MakeMod() As String
        Return Put("mod", "04321.mod", N300Mod(SN, DefaultPassword, Location, GetDefaultDiagSetup(), ModRecords()))
    End Function

    ''' <summary>
    ''' The N400 serial 123456 does not fit the two bytes an N300 header holds. N400Mod stores it in
    ''' four little-endian bytes, and the tests expect lblSerNum to show it whole.
    ''' </summary>
    Private Shared Function MakeN400() As String
        Return Put("mod", "123456 2024_03_04.mod", N400Mod(123456, DefaultPassword, "Zeo Station", Day1))
    End Function

    ''' <summary>Opens a file as frmOpenFile does, with the main form up and the default system password.</summary>
    Private Shared Function Open(ByVal f As String, ByVal kind As Short) As List(Of String)
        ' On the UI thread, makes sure the main form exists and writes the default configuration,
        ' whose system password a module's must match. The list that comes back holds the dialogs
        ' LoadFile raised; the tests treat an empty list as a load with no messages.
        OnUi(Sub()
                 MainForm()
                 CreateDefaultSentryCfgFile()
             End Sub)
        ' LoadFile runs inside Dialogs, so any message box it raises is recorded and answered
        ' instead of blocking the test.
        Return Dialogs(Sub() LoadFile(f, kind))
    End Function

    ''' <summary>
    ''' Returns the Tag of the first event-log row whose text starts with the given prefix, or
    ''' Nothing if no row matches. Because it matches a prefix, "DOU - 12.0000" finds the first DOU
    ''' without its time and date. The list is read on the UI thread because it is a control.
    ''' </summary>
    Private Shared Function RowTag(ByVal text As String) As String
        Dim tag As String = Nothing
        OnUi(Sub()
                 For Each item As ListViewItem In MainForm().lvEventLog.Items
                     If item.Text.StartsWith(text) Then tag = CStr(item.Tag) : Exit For
                 Next
             End Sub)
        Return tag
    End Function

    ''' <summary>A button press as the user makes it: the control's Click.</summary>
    Private Shared Sub Press(ByVal c As Control)
        ' Calls the protected OnClick through reflection, which raises Click directly.
        ' Button.PerformClick does nothing unless the button can be selected, that is, visible and
        ' enabled.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs an action from inside a dialog's answer while its own timer answers the dialogs the
    ''' action opens (closing any left open with OK), and returns their names or message texts.
    ''' </summary>
    Private Shared Function Nested(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        ' seen collects one entry for each dialog the action opens, in the order they appear.
        Dim seen As New List(Of String)
        ' Forms already open before the action are put in before, so they are never answered.
        ' before.Add also returns False for a form already handled, so each new dialog is recorded
        ' once.
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        ' This is a Windows Forms timer, so its ticks run on the UI thread. They fire while the
        ' action sits in a modal dialog's message loop; without that, the nested dialog would
        ' never be answered.
        Using watch As New Timer()
            watch.Interval = 50
            AddHandler watch.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.Modal AndAlso f.Visible AndAlso before.Add(f) Then
                                               ' A form with a private msgbox_text field is
                                               ' recorded by its message text, and any other form
                                               ' by its Name. That is why the results mix texts
                                               ' such as "Date field has invalid date value." with
                                               ' names such as "frmParamLog".
                                               Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                               seen.Add(If(field Is Nothing, f.Name, CStr(field.GetValue(f))))
                                               If answer IsNot Nothing Then answer(f)
                                               ' A dialog that the answer left visible with no
                                               ' result is given OK, which ends its modal loop, so
                                               ' the action can always return.
                                               If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.OK
                                           End If
                                       Next
                                   End Sub
            watch.Start()
            ' action runs synchronously. Leaving the Using block disposes the timer, so no tick
            ' fires after the action has returned.
            action()
        End Using
        Return seen
    End Function

    ''' <summary>The user types a full file name into the file dialog and presses Save/Open.</summary>
    Private Shared Sub AnswerFileDialog(ByVal f As Form, ByVal fileName As String, ByVal dialog As FileDialog)
        ' Turns off the create and overwrite prompts, so pressing Save opens no further dialog for
        ' a new or an existing target. The tests delete the target beforehand.
        If TypeOf dialog Is SaveFileDialog Then
            CType(dialog, SaveFileDialog).CreatePrompt = False
            CType(dialog, SaveFileDialog).OverwritePrompt = False
        End If
        ' Collects every control under the dialog form, depth first. The walk lambda calls itself
        ' through its own variable.
        Dim all As New List(Of Control)
        Dim walk As Action(Of Control) = Sub(c)
                                             all.Add(c)
                                             For Each child As Control In c.Controls
                                                 walk(child)
                                             Next
                                         End Sub
        walk(f)
        ' The first combo box that accepts typed text is taken as the file-name box and given the
        ' full path. First throws if the form has no such box.
        all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
        ' Presses the button labelled Save or Open, whichever this dialog shows.
        Press(all.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open"))
    End Sub

    ''' <summary>True when the dialog closed itself; a dialog left open is closed so the job can end.</summary>
    Private Shared Function ClosedItself(ByVal f As Form) As Boolean
        ' A dialog no longer visible has closed itself after the job. One still open is enabled
        ' again before Close, so the test can go on, and the False return lets the test assert
        ' that it should not have stayed open.
        If Not f.Visible Then Return True
        f.Enabled = True
        f.Close()
        Return False
    End Function

    ''' <summary>
    ''' Mono's X11 driver drops the input of every window under the top of its modal-window stack,
    ''' so a dialog left on it makes the main window deaf.
    ''' </summary>
    Private Shared Function MainWindowTakesInput() As Boolean
        ' An empty modal-window stack means no dialog stands above the main window, so the main
        ' window receives input again.
        Return ModalWindows().Count = 0
    End Function

    Private Shared Function ModalWindows() As Collections.Stack
        ' Reads the static ModalWindows stack of the XplatUIX11 type through reflection. That type
        ' exists only in a System.Windows.Forms build with the X11 driver; elsewhere x11 is
        ' Nothing, so tests that call this need that driver.
        Dim x11 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        Return CType(x11.GetField("ModalWindows", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Collections.Stack)
    End Function

    ''' <summary>The dialog is shown, enabled and on top of that stack, so it takes the user's input.</summary>
    Private Shared Function TakesInput(ByVal f As Form) As Boolean
        ' The dialog takes input only when it is shown, enabled and its handle is the top entry of
        ' the modal stack.
        Return f.Visible AndAlso f.Enabled AndAlso ModalWindows().Count > 0 AndAlso CType(ModalWindows().Peek(), IntPtr) = f.Handle
    End Function

    <Fact>
    Public Sub OpensAModuleALogAndAReportWithTheirEventsAndSummary()
        MakeLog()
        ' Type 2 is the N300 module. The expected rows follow ModRecords, one record after
        ' another, with the &H84 event record giving two rows at the same time.
        Assert.Empty(Open(MakeMod(), FileTypeEnum.Mod_Any))
        Assert.Equal(CShort(2), curFileType)
        Assert.Equal({"----- Parameters Logged -----|08:00:00|03/04/2024",
                      "System Power Up|08:00:05|03/04/2024",
                      "System Started|08:00:05|03/04/2024",
                      "Pump Failure Alarm On|14:00:00|03/04/2024",
                      "DOU - 12.0000 Lbs. @ 0.500 lbs/MMCF|06:00:00|03/05/2024",
                      "Pump Failure Alarm Off|09:00:00|03/05/2024",
                      "----- Parameter Change -----|10:00:00|03/05/2024",
                      "DOU - 14.4000 Lbs. @ 0.600 lbs/MMCF|06:00:00|03/06/2024"}, Rows())
        OnUi(Sub()
                 Dim m As frmMain = MainForm()
                 Assert.EndsWith("04321.mod", m.Text)
                 ' The log start and end come from the first parameter record and the last DOU.
                 ' The alarm count is 1 for the pump alarm's on and off pair. The total is 12.0 +
                 ' 14.4 = 26.4 Lbs over two days of equal flow, so the average rate is the mean of
                 ' 0.500 and 0.600, which is 0.550.
                 Assert.Equal({Location, "04321", "03/04/2024 (08:00)", "03/06/2024 (06:00)", "1", "26.4000 Lbs.", "0.550 lbs/MMCF"},
                              {m.lblLocation.Text, m.lblSerNum.Text, m.lblLogStart.Text, m.lblLogEnd.Text, m.lblAlarmCt.Text, m.lblTotalOdorant.Text, m.lblAvgInjRate.Text})
             End Sub)

        ' The same records in the .log layout open as type 5 with six rows.
        Assert.Empty(Open(MakeLog(), FileTypeEnum.Log_Any))
        Assert.Equal(CShort(5), curFileType)
        Assert.Equal(6, Rows().Count)
        Assert.Equal("Odorant Tank Low Alarm On|12:00:00|03/02/2024", Rows()(4))

        ' The identical .log bytes, placed in the rpt folder and opened as a report, give type 8
        ' and the same six rows.
        Assert.Empty(Open(Put("rpt", "04321.rpt", N300Log(SN, DefaultPassword, Location, LogRecords())), FileTypeEnum.Rpt_Any))
        Assert.Equal(CShort(8), curFileType)
        Assert.Equal(6, Rows().Count)

        ' Type 10 is the N400 module. Its first hourly records start at 01:00, so the 06:00 DOU on
        ' 03/04 covers six of the 4536 g hours, 27216 g, which is expected as "60.001 Lb". The
        ' 08:00 event with byte 10 set is the pump capacity alarm.
        Assert.Empty(Open(MakeN400(), FileTypeEnum.Mod_Any))
        Assert.Equal(CShort(10), curFileType)
        Assert.Contains("Pump Capacity Low Alarm On|08:00:00|03/04/2024", Rows())
        Assert.Equal("DOU - 60.001 Lb @ 0.50 Lb/MMCF|06:00:00|03/04/2024", Rows().First(Function(r) r.StartsWith("DOU")))
        OnUi(Sub() Assert.Equal("123456", MainForm().lblSerNum.Text))

        ' A module and a log that another program holds open for reading open all the same.
        For Each held In {(Path:=MakeMod(), Kind:=FileTypeEnum.Mod_Any, Count:=8), (Path:=MakeLog(), Kind:=FileTypeEnum.Log_Any, Count:=6)}
            Using reader As New IO.FileStream(held.Path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                Assert.Empty(Open(held.Path, held.Kind))
                Assert.Equal(held.Count, Rows().Count)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub EachFileFamilyHasItsType()
        Dim n300 As String = MakeMod()
        Dim n400 As String = MakeN400()
        Dim log As String = MakeLog()
        ' A 500-byte header that holds only the N200 markers, 55 AA at 0 and AA 55 at 38, is
        ' enough for type 1.
        Dim n200(499) As Byte
        n200(0) = &H55 : n200(1) = &HAA : n200(38) = &HAA : n200(39) = &H55
        Dim n200Mod As String = Put("mod", "00777.mod", n200)
        Dim junk As String = Put("mod", "junk.mod", Text.Encoding.ASCII.GetBytes("not a module file at all"))
        ' The expected codes are 2 for an N300 module, 10 for N400, 5 for a log, 8 for the same
        ' log asked as a report, and 1 for N200. The result is -1 for a file of no known layout,
        ' and also for a real file asked as the wrong family.
        Assert.Equal(CShort(2), GetFileType(n300, FileTypeEnum.Mod_Any))
        Assert.Equal(CShort(10), GetFileType(n400, FileTypeEnum.Mod_Any))
        Assert.Equal(CShort(5), GetFileType(log, FileTypeEnum.Log_Any))
        Assert.Equal(CShort(8), GetFileType(log, FileTypeEnum.Rpt_Any))
        Assert.Equal(CShort(1), GetFileType(n200Mod, FileTypeEnum.Mod_Any))
        Assert.Equal(CShort(-1), GetFileType(junk, FileTypeEnum.Mod_Any))
        Assert.Equal(CShort(-1), GetFileType(n300, FileTypeEnum.Log_Any))
        Assert.Equal(CShort(-1), GetFileType(log, FileTypeEnum.Mod_Any))
    End Sub

    <Fact>
    Public Sub RefusesAModuleWithAnotherPasswordAndAFileOfNoKnownType()
        ' The only difference from the usable module is a password other than DefaultPassword.
        ' Exactly one message box is expected, no file is left open and the list stays empty.
        Dim locked As String = Put("mod", "05555.mod", N300Mod(5555, "123456", "Locked Unit", ModRecords()))
        Dim msgs As List(Of String) = Open(locked, FileTypeEnum.Mod_Any)
        Assert.Equal({"Module password does not match system password!" & vbCr & vbCr & "File cannot be loaded."}, msgs)
        Assert.False(curFileOpen)
        Assert.Empty(Rows())

        ' A log with no header is refused without any message.
        Assert.Empty(Open(Put("log", "junk.log", Text.Encoding.ASCII.GetBytes("no log header here, just text")), FileTypeEnum.Log_Any))
        Assert.False(curFileOpen)
        Assert.Empty(Rows())
    End Sub

    <Fact>
    Public Sub CloseEmptiesTheViewAndDropsTheDecodedCopy()
        MakeLog()
        Open(MakeMod(), FileTypeEnum.Mod_Any)
        ' While a file is open, a decoded copy exists at curTempFilename. Closing must delete it,
        ' clear the rows and set the labels back to "n/a".
        Dim temp As String = curTempFilename
        Assert.True(File.Exists(temp))
        OnUi(Sub() MainForm().mnuFileClose_Click(Nothing, EventArgs.Empty))
        Assert.False(File.Exists(temp))
        Assert.False(curFileOpen)
        Assert.Empty(Rows())
        OnUi(Sub() Assert.Equal("n/a", MainForm().lblSerNum.Text))
    End Sub

    <Fact>
    Public Sub EachKindOfN300RowShowsItsDetails()
        MakeLog()
        Open(MakeMod(), FileTypeEnum.Mod_Any)
        Dim seen As New List(Of String)
        ' These are tags of the second parameter record, the pump alarm and the first DOU. They
        ' are collected before Dialogs starts because ShowDetails takes a tag.
        Dim tags() As String = {RowTag("----- Parameter Change"), RowTag("Pump Failure Alarm On"), RowTag("DOU - 12.0000")}
        Dim msgs = Dialogs(Sub()
                               For Each tag As String In tags
                                   ShowDetails(tag)
                               Next
                           End Sub,
                           Sub(f, t)
                               Select Case True
                                   Case TypeOf f Is frmParamLog
                                       Dim p As frmParamLog = f
                                       seen.Add(p.lblFrom.Text & " " & p.lblInjRate.Text & " back=" & p.cmdBack.Enabled)
                                       Press(p.cmdClose)
                                   Case TypeOf f Is frmAlarmLog
                                       Dim a As frmAlarmLog = f
                                       seen.Add(a.lblFrom.Text & " pump fail on=" & a.ckPumpFailureY.Checked)
                                       Press(a.cmdClose)
                                   Case TypeOf f Is frmHOU
                                       Dim h As frmHOU = f
                                       seen.Add(h.lvHOU.Items.Count & " " & h.lvHOU.Items(0).Text & " " & h.lblTotOdorant.Text & " enabled=" & h.Enabled)
                                       Press(h.cmdClose)
                               End Select
                           End Sub)
        Assert.Equal({"frmParamLog", "frmAlarmLog", "frmHOU"}, msgs)
        ' The changed injection rate is shown between asterisks. Back is enabled because an
        ' earlier parameter record exists. The HOU list has 24 hours of 5000 each, shown as 0.5000
        ' Lbs., and together they make the day's 12.0000.
        Assert.Equal({"03/05/2024 (10:00:00) * 0.75 lbs/MMCF * back=True",
                      "03/04/2024 (14:00:00) pump fail on=True",
                      "24 HOU  -  0.5000 Lbs. @ 0.500 lbs/MMCF 12.0000 Lbs. enabled=True"}, seen)
    End Sub

    <Fact>
    Public Sub AModuleWithoutItsUnitsLogHasUsageDetailsAgainstTheDefaultLimits()
        ' Deleting 05555.log means the module has no unit log. The test expects the HOU form's
        ' low-rate limit to read 0.500 lbs/MMCF in that case.
        File.Delete(Path.Combine(ProgramFolder, "log", "05555.log"))
        Open(Put("mod", "05555.mod", N300Mod(5555, DefaultPassword, Location, ModRecords())), FileTypeEnum.Mod_Any)
        Dim hou As String = ""
        Dim tag As String = RowTag("DOU - 12.0000")
        Dim msgs = Dialogs(Sub() ShowDetails(tag),
                           Sub(f, t)
                               Dim h As frmHOU = TryCast(f, frmHOU)
                               If h Is Nothing Then Exit Sub
                               hou = h.lvHOU.Items.Count & " " & h.lvHOU.Items(0).Text & " " & h.lblLoInjRate.Text
                               Press(h.cmdClose)
                           End Sub)
        Assert.Equal({"frmHOU"}, msgs)
        Assert.Equal("24 HOU  -  0.5000 Lbs. @ 0.500 lbs/MMCF 0.500 lbs/MMCF", hou)
    End Sub

    <Fact>
    Public Sub N400RowsShowTheirDetails()
        ' The second N400 parameter block is stamped 26 hours after 03/04 00:00, so at 02:00 on
        ' 03/05, and holds the rate 75, shown as 0.75. "DOU - 240" is the first full day: 24 hours
        ' of 4536 g, 108864 g, shown as 240.004 Lb.
        Open(MakeN400(), FileTypeEnum.Mod_Any)
        Dim seen As New List(Of String)
        Dim tags() As String = {RowTag("----- Parameter Change"), RowTag("Pump Capacity Low Alarm On"), RowTag("DOU - 240")}
        Dim msgs = Dialogs(Sub()
                               For Each tag As String In tags
                                   ShowDetails(tag)
                               Next
                           End Sub,
                           Sub(f, t)
                               Select Case True
                                   Case TypeOf f Is frmParamLogN400
                                       seen.Add(CType(f, frmParamLogN400).lblFrom.Text & " " & CType(f, frmParamLogN400).lblInjRate.Text)
                                       Press(CType(f, frmParamLogN400).cmdClose)
                                   Case TypeOf f Is frmAlarmLogN400
                                       seen.Add(CType(f, frmAlarmLogN400).lblFrom.Text)
                                       Press(CType(f, frmAlarmLogN400).cmdClose)
                                   Case TypeOf f Is frmHOU
                                       seen.Add(CType(f, frmHOU).lvHOU.Items.Count & " " & CType(f, frmHOU).lblTotOdorant.Text & " enabled=" & f.Enabled)
                                       Press(CType(f, frmHOU).cmdClose)
                               End Select
                           End Sub)
        Assert.Equal({"frmParamLogN400", "frmAlarmLogN400", "frmHOU"}, msgs)
        Assert.Equal({"03/05/2024 (02:00:00) * 0.75 Lb/MMCF *", "03/04/2024 (08:00:00)", "24 240.004 Lb enabled=True"}, seen)
    End Sub

    <Fact>
    Public Sub FiltersByKindAndDateAndRefusesABadDate()
        Open(MakeLog(), FileTypeEnum.Log_Any)
        Dim left As String = Nothing
        Dim msgs = Dialogs(Sub()
                               ' A day of 45 in month 13 raises exactly one message box, and the
                               ' filter is not applied.
                               Sentry4.My.MyProject.Forms.frmFilter.txtFrom.Text = "13/45/2024"
                               Press(Sentry4.My.MyProject.Forms.frmFilter.cmdApply)
                               ' On a day-first machine a typed US date is still read month first when the field is left.
                               Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                               ' With a day-first culture in force, "3/15/2024" typed and then
                               ' left by moving to txtTo must stay month first and be shown as
                               ' 03/15/2024. The culture is put back in Finally even if a step
                               ' throws.
                               Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
                               Try
                                   Sentry4.My.MyProject.Forms.frmFilter.txtFrom.Select()
                                   Sentry4.My.MyProject.Forms.frmFilter.txtFrom.Text = "3/15/2024"
                                   Sentry4.My.MyProject.Forms.frmFilter.txtTo.Select()
                                   left = Sentry4.My.MyProject.Forms.frmFilter.txtFrom.Text
                               Finally
                                   Threading.Thread.CurrentThread.CurrentCulture = culture
                               End Try
                               ' Only 03/02, with DOUs unchecked, leaves only the odorant tank
                               ' alarm. The parameter record and the two DOUs fall outside the day
                               ' or the kinds chosen.
                               Sentry4.My.MyProject.Forms.frmFilter.txtFrom.Text = "3/2/2024"
                               Sentry4.My.MyProject.Forms.frmFilter.txtTo.Text = "3/2/2024"
                               Sentry4.My.MyProject.Forms.frmFilter.ckDOUs.Checked = False
                               Sentry4.My.MyProject.Forms.frmFilter.ckParams.Checked = True
                               Sentry4.My.MyProject.Forms.frmFilter.ckAlarms.Checked = True
                               Press(Sentry4.My.MyProject.Forms.frmFilter.cmdApply)
                           End Sub)
        Assert.Equal({"Date field has invalid date value."}, msgs)
        Assert.Equal({"Odorant Tank Low Alarm On|12:00:00|03/02/2024"}, Rows())
        Assert.Equal("03/15/2024", left)
    End Sub

    <Fact>
    Public Sub DateRangeTakesWholeDaysAndRefusesAReversedRange()
        Open(MakeLog(), FileTypeEnum.Log_Any)
        ' From and To the same day keep that day's records, the first and the last day included.
        OnUi(Sub() ShowLogs(curFilename, 5, 44, "03/01/2024", "03/01/2024"))
        Assert.Equal(3, Rows().Count)
        OnUi(Sub() ShowLogs(curFilename, 5, 44, "03/03/2024", ""))
        Assert.Equal({"DOU - 10.8000 Lbs. @ 0.450 lbs/MMCF|06:00:00|03/03/2024"}, Rows())
        Dim msgs = Dialogs(Sub()
                               Sentry4.My.MyProject.Forms.frmFilter.txtFrom.Text = "3/3/2024"
                               Sentry4.My.MyProject.Forms.frmFilter.txtTo.Text = "3/2/2024"
                               Press(Sentry4.My.MyProject.Forms.frmFilter.cmdApply)
                           End Sub)
        ' A To date earlier than From gives this message box.
        Assert.Equal({"'To' date cannot be earlier than 'From' date."}, msgs)
    End Sub

    <Fact>
    Public Sub AlarmLogStepsWithBackAndNext()
        MakeLog()
        Open(MakeMod(), FileTypeEnum.Mod_Any)
        Dim seen As New List(Of String)
        Dim msgs = Dialogs(Sub() MainForm().Alarms.PerformClick(),
                           Sub(f, t)
                               Dim a As frmAlarmLog = f
                               seen.Add(a.lblFrom.Text & " back=" & a.cmdBack.Enabled & " next=" & a.cmdNext.Enabled)
                               ' Next runs under Nested because it is pressed inside this dialog's
                               ' own answer. Any dialog it opens is answered by Nested's timer, so
                               ' the answer can read the labels and go on.
                               Nested(Sub() Press(a.cmdNext))
                               seen.Add(a.lblFrom.Text & " back=" & a.cmdBack.Enabled & " next=" & a.cmdNext.Enabled)
                               Nested(Sub() Press(a.cmdBack))
                               seen.Add(a.lblFrom.Text)
                               Press(a.cmdClose)
                           End Sub)
        Assert.Equal({"frmAlarmLog"}, msgs)
        ' The module has two alarm records. On the first, Back is disabled; on the last, Next is
        ' disabled; and Back returns to the first.
        Assert.Equal({"03/04/2024 (14:00:00) back=False next=True", "03/05/2024 (09:00:00) back=True next=False", "03/04/2024 (14:00:00)"}, seen)
    End Sub

    <Fact>
    Public Sub ParameterLogStepsAndSavesASetAsPrm()
        ' After an N200 parameter log, whose set cannot be saved.
        Open(MakeN200Mod(), FileTypeEnum.Mod_Any)
        ' An N200 parameter log is shown and closed first, so the N300 log that follows opens
        ' after it.
        Dialogs(Sub() MainForm().Parameters.PerformClick(), Sub(f, t) Press(CType(f, frmParamLog).cmdClose))
        MakeLog()
        Open(MakeMod(), FileTypeEnum.Mod_Any)
        ' Put followed by Delete gives the prm path with no file at it, so the save creates the
        ' file and no overwrite question can arise.
        Dim prm As String = Put("prm", "change75.prm", {})
        File.Delete(prm)
        Dim seen As New List(Of String)
        Dim inner As New List(Of String)
        Dim msgs = Dialogs(Sub() MainForm().Parameters.PerformClick(),
                           Sub(f, t)
                               If Not TypeOf f Is frmParamLog Then Return
                               Dim p As frmParamLog = f
                               seen.Add(p.lblInjRate.Text)
                               Nested(Sub() Press(p.cmdNext))
                               seen.Add(p.lblInjRate.Text & " save=" & p.cmdSave.Enabled)
                               ' The single inner entry is the save file dialog, which
                               ' AnswerFileDialog fills in. The .prm written holds the logged rate
                               ' 75 as "0.75" on its third line.
                               inner = Nested(Sub() Press(p.cmdSave), Sub(d) AnswerFileDialog(d, prm, p.cdiagFilesSave))
                               Press(p.cmdClose)
                           End Sub)
        Assert.Equal({"frmParamLog"}, msgs)
        Assert.Equal({"0.50 lbs/MMCF", "* 0.75 lbs/MMCF * save=True"}, seen)
        Assert.Single(inner)
        Assert.Equal({" 2", " 1", "0.75", "1.000"}, File.ReadAllText(prm).Split(ChrW(10)).Take(4))
    End Sub

    <Fact>
    Public Sub SavesTheListAsTextWithAndWithoutHOUs()
        MakeLog()
        Open(MakeMod(), FileTypeEnum.Mod_Any)
        Dim douTxt As String = Put("txt", "dou.txt", {})
        Dim houTxt As String = Put("txt", "hou.txt", {})
        Dim closed As Boolean
        ' Two passes over the same Save form. The first writes DOUs only and the second writes
        ' DOU's with HOU's; each target is deleted beforehand.
        For Each pass As String In {douTxt, houTxt}
            File.Delete(pass)
            Dim target As String = pass
            Dim msgs = Dialogs(Sub() MainForm().Save.PerformClick(),
                               Sub(f, t)
                                   Dim s As frmSave = f
                                   s.optText.Checked = True
                                   s.optHOU.Checked = (target = houTxt)
                                   s.optDOU.Checked = (target = douTxt)
                                   Nested(Sub() Press(s.cmdSave), Sub(d) AnswerFileDialog(d, target, s.cdiagFilesSave))
                                   closed = ClosedItself(s)
                               End Sub)
            Assert.Equal({"frmSave"}, msgs)
            Assert.True(closed)
        Next
        Dim dou() As String = File.ReadAllLines(douTxt)
        Dim hou() As String = File.ReadAllLines(houTxt)
        ' A text line starts with the DOU text and ends with the time and date separated by two
        ' spaces.
        Assert.Contains(dou, Function(l) l.StartsWith("DOU - 12.0000 Lbs. @ 0.500 lbs/MMCF") And l.EndsWith("06:00:00  03/05/2024"))
        Assert.DoesNotContain(dou, Function(l) l.StartsWith(" HOU"))
        ' Two DOUs of 24 hours give 48 HOU lines. The HOU file is exactly the DOU file plus those
        ' 48 lines.
        Assert.Equal(48, hou.Count(Function(l) l.StartsWith(" HOU - ")))
        Assert.Equal(hou.Length - 48, dou.Length)

        ' An N400 module with its HOUs, which ModFileData writes.
        Open(MakeN400(), FileTypeEnum.Mod_Any)
        Dim n400Txt As String = Put("txt", "n400.txt", {})
        File.Delete(n400Txt)
        Dim inner As New List(Of String)
        Dialogs(Sub() MainForm().Save.PerformClick(),
                Sub(f, t)
                    Dim s As frmSave = f
                    s.optHOU.Checked = True
                    inner = Nested(Sub() Press(s.cmdSave), Sub(d) AnswerFileDialog(d, n400Txt, s.cdiagFilesSave))
                    closed = ClosedItself(s)
                End Sub)
        ' Exactly one dialog is expected here, the file dialog, and it is recorded with empty
        ' text.
        Assert.Equal({""}, inner)
        Assert.True(closed)
        ' The N400 text file must hold at least 48 lines with HOU, one for each hourly record.
        Assert.True(File.ReadAllLines(n400Txt).Count(Function(l) l.Contains("HOU")) >= 48)
    End Sub

    <Fact>
    Public Sub CreatesAReportFromAnOpenLogThatOpensAgain()
        Open(MakeLog(), FileTypeEnum.Log_Any)
        Dim rpt As String = Put("rpt", "04321.rpt", {})
        Dim closed As Boolean
        File.Delete(rpt)
        Dim msgs = Dialogs(Sub() MainForm().Save.PerformClick(),
                           Sub(f, t)
                               Dim s As frmSave = f
                               ' The Save form proposes the log's first and last days, 03/01 and
                               ' 03/03, as its range.
                               Assert.Equal({"03/01/2024", "03/03/2024"}, {s.txtFrom.Text, s.txtTo.Text})
                               s.optReport.Checked = True
                               Nested(Sub() Press(s.cmdSave), Sub(d) AnswerFileDialog(d, rpt, s.cdiagFilesSave))
                               closed = ClosedItself(s)
                           End Sub)
        Assert.Equal({"frmSave"}, msgs)
        Assert.True(closed)
        Assert.True(File.Exists(rpt))
        Dim logRows As List(Of String) = Rows()
        Assert.Empty(Open(rpt, FileTypeEnum.Rpt_Any))
        Assert.Equal(CShort(8), curFileType)
        ' The report must open as type 8 with exactly the rows the log showed.
        Assert.Equal(logRows, Rows())
    End Sub

    <Fact>
    Public Sub AppendsAModuleToItsUnitsLog()
        Dim log As String = MakeLog()
        ' Any old .bak is deleted first, so the .bak found afterwards must come from this append.
        File.Delete(Path.ChangeExtension(log, ".bak"))
        Open(MakeMod(), FileTypeEnum.Mod_Any)
        Dim inner As New List(Of String)
        Dim closed As Boolean
        Dim msgs = Dialogs(Sub() MainForm().Save.PerformClick(),
                           Sub(f, t)
                               Dim s As frmSave = f
                               ' The unit's log exists with the same serial and location, so
                               ' Append is offered and chosen by default. The save then completes
                               ' without any further dialog.
                               Assert.True(s.optAppend.Enabled And s.optAppend.Checked)
                               inner = Nested(Sub() Press(s.cmdSave))
                               closed = ClosedItself(s)
                           End Sub)
        Assert.Equal({"frmSave"}, msgs)
        Assert.Empty(inner)
        Assert.True(closed)
        ' After the append, the .bak holds the log's bytes as they were before it. The log itself
        ' now runs from the 03/01 parameters to the module's 03/06 DOU.
        Assert.Equal(N300Log(SN, DefaultPassword, Location, LogRecords()), File.ReadAllBytes(Path.ChangeExtension(log, ".bak")))
        Open(log, FileTypeEnum.Log_Any)
        Dim rows As List(Of String) = TestSupport.Rows()
        Assert.Equal("----- Parameters Logged -----|08:00:00|03/01/2024", rows.First())
        Assert.Equal("DOU - 14.4000 Lbs. @ 0.600 lbs/MMCF|06:00:00|03/06/2024", rows.Last())
        Assert.Contains("Pump Failure Alarm Off|09:00:00|03/05/2024", rows)
    End Sub

    <Fact>
    Public Sub AppendIsNotOfferedForAModuleOfAnotherUnit()
        ' A log under this serial number whose header is another unit's (another location).
        Put("log", "06666.log", N300Log(6666, DefaultPassword, "West Yard", LogRecords()))
        Open(Put("mod", "06666.mod", N300Mod(6666, DefaultPassword, "East Yard", ModRecords())), FileTypeEnum.Mod_Any)
        Dim offered As Boolean = True
        Dialogs(Sub() MainForm().Save.PerformClick(),
                Sub(f, t)
                    offered = CType(f, frmSave).optAppend.Enabled
                    Press(CType(f, frmSave).cmdCancel)
                End Sub)
        Assert.False(offered)
    End Sub

    <Fact>
    Public Sub DeletesTheRecordsUpToADateFromALog()
        Dim log As String = MakeLog()
        Open(log, FileTypeEnum.Log_Any)
        Dim msgs = Dialogs(Sub()
                               ' An impossible date gives one message box. Then 03/02 deletes
                               ' every record up to and including that day, so the log now starts
                               ' with the 03/03 DOU and the file on disk is shorter.
                               Sentry4.My.MyProject.Forms.frmDelete.txtDate.Text = "99/99/2024"
                               Press(Sentry4.My.MyProject.Forms.frmDelete.cmdDelete)
                               Sentry4.My.MyProject.Forms.frmDelete.txtDate.Text = "03/02/2024"
                               Press(Sentry4.My.MyProject.Forms.frmDelete.cmdDelete)
                           End Sub)
        Assert.Equal({"Date field has invalid date value."}, msgs)
        Assert.True(curFileOpen)
        Dim rows As List(Of String) = TestSupport.Rows()
        Assert.Equal("DOU - 10.8000 Lbs. @ 0.450 lbs/MMCF|06:00:00|03/03/2024", rows.First())
        Assert.DoesNotContain(rows, Function(r) r.EndsWith("03/01/2024") Or r.EndsWith("03/02/2024"))
        Assert.True(File.ReadAllBytes(log).Length < N300Log(SN, DefaultPassword, Location, LogRecords()).Length)
    End Sub

    <Fact>
    Public Sub PrintsTheOpenLog()
        Open(MakeLog(), FileTypeEnum.Log_Any)
        Dim inner As New List(Of String)
        Dim msgs = Dialogs(Sub() MainForm().mnuFilePrint_Click(Nothing, EventArgs.Empty),
                           Sub(f, t)
                               Dim p As frmPrint = f
                               ' The print form opens with a font already selected.
                               Assert.NotEqual(-1, p.cbFont.SelectedIndex)
                               inner = Nested(Sub() Press(p.cmdPrint))
                           End Sub)
        Assert.Equal({"frmPrint"}, msgs)
        ' Needs a printer (see the README); without one the job ends in "An error occurred while printing."
        Assert.Empty(inner)
    End Sub

    ''' <summary>
    ''' Prints the open file with DOU's + HOU's and reads the pages back from the PDF printer's
    ''' output in ~/PDF (README) with pdftotext: the text lines of the new PDF whose header names
    ''' the file, spaces collapsed and the "ff" ligature spelt out.
    ''' </summary>
    Private Shared Function PrintedLines(ByVal modFile As String) As String()
        ' The print output is looked for under the user profile's PDF folder. Files there
        ' beforehand are left out, so only a PDF written by this print is read.
        Dim outDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before() As String = If(Directory.Exists(outDir), Directory.GetFiles(outDir), {})
        Dialogs(Sub() MainForm().mnuFilePrint_Click(Nothing, EventArgs.Empty),
                Sub(f, t)
                    CType(f, frmPrint).optHOU.Checked = True
                    Assert.Empty(Nested(Sub() Press(CType(f, frmPrint).cmdPrint)))
                End Sub)
        ' Polls up to 120 times at 500 ms, about a minute. A PDF whose text does not end in %%EOF
        ' is skipped for now because it is still being written.
        For tries As Integer = 1 To 120
            Threading.Thread.Sleep(500)
            If Not Directory.Exists(outDir) Then Continue For
            For Each pdf As String In Directory.GetFiles(outDir).Except(before)
                If Not File.ReadAllText(pdf).TrimEnd().EndsWith("%%EOF") Then Continue For
                Dim reader As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                ' pdftotext writes the layout text to standard output. Lines are split on CR, LF
                ' and form feed, empty ones dropped, the U+FB00 ligature spelt out and runs of
                ' spaces collapsed by Words.
                Dim lines() As String = reader.StandardOutput.ReadToEnd().Split({vbCr, vbLf, vbFormFeed}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) Words(l.Replace(ChrW(&HFB00), "ff"))).ToArray()
                ' A PDF counts only if a line names the file by the first 30 characters of its
                ' path. If none appears within the polling time, an empty array is returned.
                If lines.Any(Function(l) l.StartsWith("File: " & Left(modFile, 30))) Then Return lines
            Next
        Next
        Return {}
    End Function

    <Fact>
    Public Sub PrintedPagesHoldEveryColumnTheFooterAndEachHOULineOnce()
        MakeLog()
        Dim modFile As String = MakeMod()
        Open(modFile, FileTypeEnum.Mod_Any)
        Dim pages() As String = PrintedLines(modFile)
        For Each row As String In Rows()
            ' Every list row, with its | separators and spaces collapsed to single spaces, must
            ' appear as a printed line.
            Assert.Contains(String.Join(" ", row.Split({"|"c, " "c}, StringSplitOptions.RemoveEmptyEntries)), pages)
        Next
        ' Two DOUs of 24 hours across the page break, each hour once; a footer on both pages.
        Assert.Equal(48, pages.Where(Function(l) l.StartsWith("HOU - ")).Distinct().Count())
        Assert.Equal(48, pages.Count(Function(l) l.StartsWith("HOU - ")))
        Assert.Equal(2, pages.Count(Function(l) l.StartsWith("Alarm Count: ")))
        Assert.Contains("Page 2", pages)
    End Sub

    <Fact>
    Public Sub PrintsTheHOULinesOfAnN400Module()
        Dim modFile As String = MakeN400()
        Open(modFile, FileTypeEnum.Mod_Any)
        Dim pages() As String = PrintedLines(modFile)
        ' The 48 hourly records under their three DOUs, each once with its period, across the page break.
        Assert.Equal(48, pages.Count(Function(l) Text.RegularExpressions.Regex.IsMatch(l, "^HOU - .* \d\d:\d\d - \d\d:\d\d \(\d\d/\d\d\)$")))
    End Sub

    <Fact>
    Public Sub EachOfferedGraphIsShownAndTheProgramGoesOn()
        MakeLog()
        Dim titles As New List(Of String)
        For Each modFile As String In {MakeMod(), MakeN400()}
            Open(modFile, FileTypeEnum.Mod_Any)
            ' Each of the five graph kinds is tried for each module. A kind whose option button is
            ' disabled is not offered, and the selector is left with Exit.
            For kind As Integer = 0 To 4
                Dim k As Integer = kind
                Dialogs(Sub() MainForm().Graph.PerformClick(),
                        Sub(f, t)
                            If TypeOf f Is frmGraphSel Then
                                Dim g As frmGraphSel = f
                                ' optGraphType is a private array of option buttons, read through
                                ' reflection and indexed by kind.
                                Dim opt As RadioButton = CType(g.GetType().GetField("optGraphType", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(g), RadioButton())(k)
                                If opt.Enabled Then
                                    opt.Checked = True
                                    ' The plot form raised by the Graph button is answered by
                                    ' recording its main title and point count, then closed with
                                    ' OK.
                                    Nested(Sub() Press(g.cmdGraph), Sub(p) titles.Add(CType(p, frmPlot).psgoGraph.PeString.MainTitle & ":" & CType(p, frmPlot).psgoGraph.PeData.Points))
                                Else
                                    Press(g.cmdExit)
                                End If
                            End If
                        End Sub)
                ' After each graph, no task may still be running and the main window must take
                ' input again.
                OnUi(Sub() Assert.False(MainForm().TaskIsRunning))
                Assert.True(MainWindowTakesInput())
            Next
        Next
        ' The N300 module offers all five graphs, its DOU graph with its two DOUs. The N400 module
        ' offers four, its DOU graph with the three DOUs its 48 hours fall under.
        Assert.Equal({"Odorant Usage (DOU):2", "Running Status:3", "Tank Status:3", "Pump Performance:3", "Verometer Performance:3",
                      "Odorant Usage (DOU):3", "Running Status:2", "Tank Status:2", "Pump Status:2"}, titles)
    End Sub

    ''' <summary>An N200 unit's module: parameters, pump failure on, a DOU, pump failure off, a parameter change, a DOU.</summary>
    Private Shared Function MakeN200Mod() As String
        ' The N200 DOUs are stamped at midnight, yet the expected rows show them at 06:00, the
        ' contract hour in the header. The odorant 500 per hour gives 12000 a day, shown as 12.000
        ' Lbs.
        Return Put("mod", "02468.mod", N200File(2468, DefaultPassword, Location,
                   N200Parm(Day1.AddHours(8), 50), N200Alarm(Day1.AddHours(14), 0, &H80, 0), N200DOU(Day1.AddDays(1), 1000, 500),
                   N200Alarm(Day1.AddDays(1).AddHours(9), 0, 0, 0), N200Parm(Day1.AddDays(1).AddHours(10), 75), N200DOU(Day1.AddDays(2), 1000, 600)))
    End Function

    ''' <summary>The unit's N200 .log: a day three days before the module's, odorant tank low on.</summary>
    Private Shared Function MakeN200Log() As String
        Dim d0 As Date = Day1.AddDays(-3)
        ' The &H40 in the third alarm byte turns the odorant tank low alarm on, and no record in
        ' this log turns it off.
        Return Put("log", "02468.log", N200File(2468, DefaultPassword, Location, N200Parm(d0.AddHours(8), 50), N200Alarm(d0.AddHours(12), 0, 0, &H40), N200DOU(d0.AddDays(1), 1000, 500)))
    End Function

    <Fact>
    Public Sub N200_ModuleOpensWithItsDetailsItsAlarmAndParameterLogsAndAsText()
        Assert.Empty(Open(MakeN200Mod(), FileTypeEnum.Mod_Any))
        Assert.Equal(CShort(1), curFileType)
        Assert.Equal({"----- Parameters Logged -----|08:00:00|03/04/2024",
                      "Pump Failure Alarm On|14:00:00|03/04/2024",
                      "DOU - 12.000 Lbs. @ 0.500 lbs/MMCF|06:00:00|03/05/2024",
                      "Pump Failure Alarm Off|09:00:00|03/05/2024",
                      "----- Parameter Change -----|10:00:00|03/05/2024",
                      "DOU - 14.400 Lbs. @ 0.600 lbs/MMCF|06:00:00|03/06/2024"}, Rows())
        ' The N200 rows and totals show three decimals: 12.000 + 14.400 = 26.400 Lbs, with one
        ' pump alarm.
        OnUi(Sub() Assert.Equal({"02468", "1", "26.400 Lbs."}, {MainForm().lblSerNum.Text, MainForm().lblAlarmCt.Text, MainForm().lblTotalOdorant.Text}))

        ' Each kind of row, in a detail form that takes input.
        Dim seen As New List(Of String)
        Dim houLines As New List(Of String)
        Dim tags() As String = {RowTag("----- Parameter Change"), RowTag("Pump Failure Alarm On"), RowTag("DOU - 12.000")}
        Dim msgs = Dialogs(Sub() Array.ForEach(tags, Sub(tag) ShowDetails(tag)),
                           Sub(f, t)
                               ' Each form adds its entry before the shared line below appends "
                               ' enabled=", which modifies the last entry.
                               If TypeOf f Is frmParamLog Then seen.Add(CType(f, frmParamLog).lblFrom.Text & " " & CType(f, frmParamLog).lblInjRate.Text)
                               If TypeOf f Is frmAlarmLog Then seen.Add(CType(f, frmAlarmLog).lblTo.Text & " pump fail on=" & CType(f, frmAlarmLog).ckPumpFailureY.Checked)
                               ' Item 23 is the last hour before the 06:00 DOU on 03/05, covering
                               ' 05:00 to 05:59. The whole list is kept, spaces collapsed, to
                               ' compare with the text file later.
                               If TypeOf f Is frmHOU Then seen.Add(CType(f, frmHOU).lvHOU.Items.Count & " " & CType(f, frmHOU).lvHOU.Items(23).Text & " " & CType(f, frmHOU).lvHOU.Items(23).SubItems(1).Text)
                               If TypeOf f Is frmHOU Then houLines = CType(f, frmHOU).lvHOU.Items.Cast(Of ListViewItem)().Select(Function(i) Words(i.Text & " " & i.SubItems(1).Text)).ToList()
                               seen(seen.Count - 1) &= " enabled=" & f.Enabled
                           End Sub)
        Assert.Equal({"frmParamLog", "frmAlarmLog", "frmHOU"}, msgs)
        ' The pump alarm is on until 08:59, one minute before its off record at 09:00.
        Assert.Equal({"03/05/2024 (10:00:00) * 0.75 lbs/MMCF * enabled=True",
                      "03/05/2024 (08:59) pump fail on=True enabled=True",
                      "24 HOU - 0.500 Lbs. @ 0.500 lbs/MMCF 05:00 - 05:59 (03/05) enabled=True"}, seen)

        ' The alarm and parameter logs step with Next and Back; a logged N200 set is not saved.
        seen.Clear()
        ' The toolbar items are found by name. log is typed Object so the same steps work for both
        ' frmAlarmLog and frmParamLog through late binding.
        For Each button As String In {"Alarms", "Parameters"}
            Dialogs(Sub() MainForm().tbMain.Items(button).PerformClick(),
                    Sub(f, t)
                        Dim log As Object = f
                        seen.Add(log.lblFrom.Text & " back=" & log.cmdBack.Enabled & " next=" & log.cmdNext.Enabled)
                        Nested(Sub() Press(log.cmdNext))
                        seen.Add(log.lblFrom.Text & " back=" & log.cmdBack.Enabled & " next=" & log.cmdNext.Enabled & " input=" & TakesInput(f))
                        Nested(Sub() Press(log.cmdBack))
                        seen.Add(log.lblFrom.Text & " input=" & TakesInput(f) & If(TypeOf f Is frmParamLog, " save=" & log.cmdSave.Enabled, ""))
                    End Sub)
            Assert.True(MainWindowTakesInput())
        Next
        ' N200 alarm times show no seconds, since N200Record stamps only up to the minute.
        ' Parameter times show seconds, which N200Parm puts in its body. After Back, the first
        ' N200 parameter set cannot be saved.
        Assert.Equal({"03/04/2024 (14:00) back=False next=True", "03/05/2024 (09:00) back=True next=False input=True", "03/04/2024 (14:00) input=True",
                      "03/04/2024 (08:00:00) back=False next=True", "03/05/2024 (10:00:00) back=True next=False input=True", "03/04/2024 (08:00:00) input=True save=False"}, seen)

        ' The list as text, with DOU's only and with DOU's + HOU's: the HOU lines under a DOU are those its details show.
        Dim txt As String = Put("txt", "02468.txt", {})
        Dim houTxt As String = Put("txt", "02468hou.txt", {})
        For Each target As String In {txt, houTxt}
            File.Delete(target)
            Dialogs(Sub() MainForm().Save.PerformClick(),
                    Sub(f, t)
                        Dim s As frmSave = f
                        s.optText.Checked = True
                        s.optHOU.Checked = (target = houTxt)
                        s.optDOU.Checked = (target = txt)
                        ' Only the save file dialog may open, so everything after the first
                        ' recorded dialog must be empty.
                        Assert.Empty(Nested(Sub() Press(s.cmdSave), Sub(d) AnswerFileDialog(d, target, s.cdiagFilesSave)).Skip(1))
                        ClosedItself(s)
                    End Sub)
        Next
        Assert.Contains(File.ReadAllLines(txt), Function(l) l.StartsWith("DOU - 14.400 Lbs. @ 0.600 lbs/MMCF") And l.EndsWith("06:00:00  03/06/2024"))
        Dim lines() As String = File.ReadAllLines(houTxt)
        Dim dou As Integer = Array.FindIndex(lines, Function(l) l.StartsWith("DOU - 12.000"))
        ' The 24 lines after the first DOU in the HOU file must equal the lines its detail form
        ' showed, with spaces collapsed on both sides.
        Assert.Equal(houLines, lines.Skip(dou + 1).Take(24).Select(Function(l) Words(l)))
        Assert.Equal(48, lines.Count(Function(l) l.StartsWith(" HOU - ")))
        ' The HOU text save must leave no .tlg file beside the .txt.
        Assert.False(File.Exists(Path.ChangeExtension(houTxt, ".tlg")))
    End Sub

    ''' <summary>
    ''' Collapses runs of spaces into single spaces and drops leading and trailing ones, so that
    ''' layouts of different widths can be compared.
    ''' </summary>
    Private Shared Function Words(ByVal line As String) As String
        Return String.Join(" ", line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
    End Function

    <Fact>
    Public Sub N200_ModuleAppendsToItsUnitsLogWhoseReportOpensAgain()
        Dim log As String = MakeN200Log()
        ' The log's bytes are read before the append, and the .bak afterwards must equal them.
        Dim before() As Byte = File.ReadAllBytes(log)
        File.Delete(Path.ChangeExtension(log, ".bak"))
        Open(MakeN200Mod(), FileTypeEnum.Mod_Any)
        Dim inner As New List(Of String)
        Dialogs(Sub() MainForm().Save.PerformClick(),
                Sub(f, t)
                    Dim s As frmSave = f
                    Assert.True(s.optAppend.Enabled And s.optAppend.Checked)
                    inner = Nested(Sub() Press(s.cmdSave))
                    Assert.True(ClosedItself(s))
                End Sub)
        Assert.Empty(inner)
        Assert.Equal(before, File.ReadAllBytes(Path.ChangeExtension(log, ".bak")))
        Assert.Empty(Open(log, FileTypeEnum.Log_Any))
        ' The appended N200 log opens as type 4.
        Assert.Equal(CShort(4), curFileType)
        Dim logRows As List(Of String) = Rows()
        ' After the append, the log's odorant tank alarm, still on, is turned off at the module's
        ' first alarm record, 14:00 on 03/04, whose third byte is 0.
        Assert.Equal({"----- Parameters Logged -----|08:00:00|03/01/2024",
                      "Odorant Tank Low Alarm On|12:00:00|03/01/2024",
                      "DOU - 12.000 Lbs. @ 0.500 lbs/MMCF|06:00:00|03/02/2024",
                      "Pump Failure Alarm On|14:00:00|03/04/2024",
                      "Odorant Tank Low Alarm Off|14:00:00|03/04/2024",
                      "DOU - 12.000 Lbs. @ 0.500 lbs/MMCF|06:00:00|03/05/2024",
                      "Pump Failure Alarm Off|09:00:00|03/05/2024",
                      "----- Parameter Change -----|10:00:00|03/05/2024",
                      "DOU - 14.400 Lbs. @ 0.600 lbs/MMCF|06:00:00|03/06/2024"}, logRows)

        ' A report of the whole log, which opens as an N200 report with the same rows.
        Dim rpt As String = Put("rpt", "02468.rpt", {})
        File.Delete(rpt)
        Dialogs(Sub() MainForm().Save.PerformClick(),
                Sub(f, t)
                    Dim s As frmSave = f
                    ' The report range the Save form proposes runs from the log's 03/01 to the
                    ' appended 03/06.
                    Assert.Equal({"03/01/2024", "03/06/2024"}, {s.txtFrom.Text, s.txtTo.Text})
                    s.optReport.Checked = True
                    Nested(Sub() Press(s.cmdSave), Sub(d) AnswerFileDialog(d, rpt, s.cdiagFilesSave))
                    Assert.True(ClosedItself(s))
                End Sub)
        Assert.Empty(Open(rpt, FileTypeEnum.Rpt_Any))
        ' The report opens as type 7, an N200 report, with the same nine rows as the log.
        Assert.Equal(CShort(7), curFileType)
        Assert.Equal(logRows, Rows())
    End Sub

End Class
