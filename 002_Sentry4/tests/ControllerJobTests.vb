Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Sentry4

''' <summary>
''' The jobs on a controller over the program's TCP/IP link. Each test starts the unit
''' stand-in (stubs/UnitStandIn) on a free loopback port, from a RAM and a module image made by
''' its --make-images and patched here, and stops it when done. The jobs run as the program joins
''' them: the buttons and dialogs queue a command, and the timer's ProcessQueue sends it, then
''' polls.
''' </summary>
Public Class ControllerJobTests
    Implements IDisposable

    Private Const Refused As String = "Error - Could not retrieve system data.  Connection refused!"
    Private Const Changed As String = "Making changes to the 'Connections' database requires that any Communications Monitoring settings be re-applied."

    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "unitlink-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Ram As String = Path.Combine(Work, "ram.bin")
    Private ReadOnly MM As String = Path.Combine(Work, "mm.bin")
    ' The program's files the jobs rewrite, put back afterwards.
    Private ReadOnly Saved As New Dictionary(Of String, Byte())
    Private Port As Integer

    Public Sub New()
        Directory.CreateDirectory(Work)
        StandIn("--make-images", Ram, MM, "1234").WaitForExit()
        OnUi(Sub() MainForm().mnuViewCommunications_Click(Nothing, EventArgs.Empty))
        For Each name As String In {"Comm.cfg", "Mon.cfg", "Sentry_Utility.cfg"}
            Dim f As String = Path.Combine(ProgramFolder, name)
            If File.Exists(f) Then Saved(f) = File.ReadAllBytes(f)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub() MainForm().mnuViewLogScreen_Click(Nothing, EventArgs.Empty))
        For Each kept As KeyValuePair(Of String, Byte()) In Saved
            File.WriteAllBytes(kept.Key, kept.Value)
        Next
        Directory.Delete(Work, True)
    End Sub

    <Fact>
    Public Sub CommunicationsSetupEnablesTheNetworkKeepsTcpIpConnectionsAndSavesAUnitsSchedule()
        Dim unitPort As Integer = FreePort()
        File.WriteAllBytes(Path.Combine(ProgramFolder, "Comm.cfg"), New Byte(19406) {})
        Dim said As New List(Of String)
        OnUi(Sub()
                 Answering(Sub() MainForm().mnuSetupCommunication_Click(Nothing, EventArgs.Empty),
                           Sub(f) If TypeOf f Is frmCommConfig Then said = SetUp(DirectCast(f, frmCommConfig), unitPort))
                 Dim address As String = ""
                 Assert.Equal(3, ExtractTcpIpCommPort(address))
                 Assert.Equal(1S, ConnectionCount())
                 Assert.Equal("Link A edited", Trim(GetConnectionName(1)))
                 Assert.Equal("127.000.000.001:" & unitPort.ToString("00000"), Trim(GetConnectionTCPIPString(1)))
                 Assert.Equal({2S, 1S, 2S}, {GetUnitCount(1), GetUnitID(1, 1), GetUnitID(1, 2)})
                 Assert.Equal({4S, 6S}, {GetUnitPollIntervalType(1, 1), GetUnitPollIntervalIncrement(1, 1)})
             End Sub)
        Assert.Equal({Changed, Changed, Changed, Changed}, said)
    End Sub

    <Fact>
    Public Sub ConnectShowsTheUnitsValuesAndAlarmsAndEachPollRefreshesThem()
        Patch(Ram, &H41, 1, 0, &H80, 0, &H80)     ' alarms: battery, pump failure, tank high
        Against(Sub()
                    Assert.Empty(Connect())
                    Dim main As frmMain = MainForm()
                    Assert.Equal({"Running", "7300GE", "01234", "Stand-in unit", "12345", "1.234 Lbs", "50.0%", "75.0%", "12.8V", Now.ToString("MM/dd/yy")},
                                 {main.lblSysStatus.Text, main.lblSysModel.Text, main.lblSysSerNum.Text, main.lblSysLocation.Text,
                                  main.lblSysStrokeCount.Text, main.lblTotOdorantInj.Text, main.lblFlowVal.Text, main.lblTankVal.Text,
                                  main.lblBatteryVal.Text, main.lblSysDate.Text})
                    ' Alarms are shown once two polls in a row have them.
                    NextPoll()
                                Assert.Equal({"Bat - Low Battery", "Pmp - Pump Failure", "Tnk - Tank High"}, main.lbAlarms.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                    Dim shown As String = main.lblSysTime.Text
                    Thread.Sleep(1100)
                    NextPoll()
                    Assert.NotEqual(shown, main.lblSysTime.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub ConnectRefusesAnotherModulePasswordAndReportsAUnitThatIsNotThere()
        Patch(MM, &H10, Text.Encoding.ASCII.GetBytes("SECRET").Select(Function(b) CInt(b)).ToArray())
        Against(Sub()
                    Assert.Equal({"Error - Passwords do not match.  Connection refused!"}, Connect())
                    Assert.Equal("No Connection", MainForm().lblSysStatus.Text)
                    ' No system password lets a unit with another password through.
                    ChangeSysPassword("yzYZyz")
                    Assert.Equal({"Error - Passwords do not match.  Connection refused!"}, Connect())
                End Sub)

        ' Nothing listens on the port: the connection error once the polls have failed, no hang.
        Dim took As Stopwatch = Stopwatch.StartNew()
        OnUi(Sub()
                 Configure(FreePort())
                 Assert.Equal({Refused}, Connect())
             End Sub)
        Assert.InRange(took.Elapsed.TotalSeconds, 0, 30)
    End Sub

    <Fact>
    Public Sub DisconnectClosesTheLinkAndClearsThePanel()
        Against(Sub()
                    Assert.Empty(Connect())
                    Dim main As frmMain = MainForm()
                    main.cmdDisconnect.PerformClick()
                    NextPoll()
                    Assert.Equal({"No Connection", "n/a", "True"}, {main.lblSysStatus.Text, main.lblSysSerNum.Text, CStr(main.cmdConnect.Visible)})
                End Sub)
    End Sub

    <Fact>
    Public Sub SwitchMovesTheLinkToTheConnectionsOtherUnit()
        Patch(MM, &H10, Text.Encoding.ASCII.GetBytes("SECRET").Select(Function(b) CInt(b)).ToArray())
        Against(Sub()
                    ChangeSysPassword("SECRET")
                    Assert.Empty(Connect())
                    Dim main As frmMain = MainForm()
                    NextPoll()                             ' Switch is enabled from the first poll on
                    Assert.Empty(SwitchToTheListedUnit())
                    NextPoll()
                    Assert.Equal({"Unit Two", "2", "Running", "False"}, {main.lblUnitName.Text, CStr(GetDeviceID()), main.lblSysStatus.Text, CStr(main.CommandPopup)})

                    ' With another system password the switch back is refused and unit 2 stays.
                    ChangeSysPassword("yzYZyz")
                    Assert.Equal({"Unable to Switch - Passwords do not match.", "Will reconnect with original Controller/Unit."},
                                 SwitchToTheListedUnit())
                    NextPoll()
                    Assert.Equal({"Unit Two", "2", "Running", "False"}, {main.lblUnitName.Text, CStr(GetDeviceID()), main.lblSysStatus.Text, CStr(main.CommandPopup)})
                End Sub)
    End Sub

    <Fact>
    Public Sub StartPumpRunsAStoppedUnitProportionalToFlow()
        Patch(Ram, &H40, &H4)                      ' stopped, module present
        Against(Sub()
                    Assert.Empty(Connect())
                    Dim main As frmMain = MainForm()
                    Assert.Equal("Stopped", main.lblSysStatus.Text)
                    main.cmdStartPump.PerformClick()
                    Program.frmStartPump.optPropFlow.Checked = True
                    Program.frmStartPump.cmdStart.PerformClick()
                    NextPoll()
                    Assert.Equal("Running", main.lblSysStatus.Text)
                    Assert.StartsWith("Prop-to-Flow", main.lblSysConfig.Text)
                End Sub)
        Assert.Equal(CByte(&H11), File.ReadAllBytes(Ram)(&H162))
    End Sub

    <Fact>
    Public Sub StopPumpStopsARunningUnit()
        Against(Sub()
                    Assert.Empty(Connect())
                    Dim main As frmMain = MainForm()
                    main.cmdStopPump.PerformClick()
                    Program.frmStopPump.cmdStop.PerformClick()
                    NextPoll()
                    Assert.Equal({"Stopped", "True"}, {main.lblSysStatus.Text, CStr(main.cmdStartPump.Visible)})
                End Sub)
    End Sub

    <Fact>
    Public Sub StandbyAndExitStandbyShowOnTheNextPolls()
        Against(Sub()
                    Assert.Empty(Connect())
                    Dim main As frmMain = MainForm()
                    main.cmdStandby.PerformClick()
                    NextPoll()
                    Assert.Equal({"Standby", "True"}, {main.lblSysStatus.Text, CStr(main.cmdExitStandby.Visible)})
                    main.cmdExitStandby.PerformClick()
                    NextPoll()
                    Assert.Equal({"Running", "True"}, {main.lblSysStatus.Text, CStr(main.cmdStandby.Visible)})
                End Sub)
    End Sub

    <Fact>
    Public Sub FillVerometerThenStopFill()
        Against(Sub()
                    Assert.Empty(Connect())
                    Dim main As frmMain = MainForm()
                    main.cmdFill.PerformClick()
                    Program.frmFillVerometer.cmdFill.PerformClick()
                    NextPoll()
                    Assert.Equal({"* Fill *", "True"}, {main.lblVerometerVal.Text, CStr(main.cmdStopFill.Visible)})
                    main.cmdStopFill.PerformClick()
                    Program.frmStopFillVerometer.cmdStopFill.PerformClick()
                    NextPoll()
                    Assert.Equal({"60.0%", "True"}, {main.lblVerometerVal.Text, CStr(main.cmdFill.Visible)})
                End Sub)
    End Sub

    <Fact>
    Public Sub ResetZeroesStrokesAndOdorant()
        Against(Sub()
                    Assert.Empty(Connect())
                    Dim main As frmMain = MainForm()
                    main.cmdReset.PerformClick()
                    Program.frmResetItem.cmdReset.PerformClick()
                    NextPoll()
                    Assert.Equal({"0", "0.000 Lbs"}, {main.lblSysStrokeCount.Text, main.lblTotOdorantInj.Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub ParametersRefreshSaveOpenAndWriteToTheUnit()
        Patch(Ram, &H168, 2, &HA8)                 ' chemical density 6.80, inside the editor's range
        Dim prm As String = Path.Combine(Work, "unit.prm")
        Dim said As New List(Of String)
        Against(Sub()
                    Assert.Empty(Connect())
                    Dim main As frmMain = MainForm()
                    main.cmdDetails.PerformClick()
                    Dim edit As frmParamEdit = Program.frmParamEdit
                    edit.txtInjRate.Text = "0.99"
                    edit.cmdRefresh.PerformClick()
                    Assert.Equal("0.50", edit.txtInjRate.Text)

                    said.AddRange(Answering(Sub() edit.cmdSave.PerformClick(), Sub(f) edit.cdiagFilesSave.FileName = prm))
                    edit.txtInjRate.Text = "0.99"
                    said.AddRange(Answering(Sub() edit.cmdOpen.PerformClick(), Sub(f) edit.cdiagFilesOpen.FileName = prm))
                    Assert.Equal("0.50", edit.txtInjRate.Text)

                    edit.txtInjRate.Text = "0.75"
                    edit.txtMaxTimeStroke.Text = "45"
                    said.AddRange(Answering(Sub() edit.cmdWrite.PerformClick()))
                    Program.frmWriteParams.cmdContinue.PerformClick()
                    NextPoll()
                    Assert.Equal("Stopped", main.lblSysStatus.Text)
                End Sub)
        Assert.Empty(said)
        Assert.Equal({"0.50", "6.80", "60"}, File.ReadAllLines(prm).Skip(2).Where(Function(l, i) i = 0 Or i = 3 Or i = 8))
        Dim unit() As Byte = File.ReadAllBytes(Ram)
        Assert.Equal(New Byte() {0, 75, 0, 45}, {unit(&H164), unit(&H165), unit(&H170), unit(&H171)})
    End Sub

    <Fact>
    Public Sub ModuleDownloadWritesTheModuleAsItsModFileWhichOpens()
        Dim image() As Byte = Patterned()
        Dim modFile As String = Path.Combine(ProgramFolder, "mod", "01234.mod")
        Directory.CreateDirectory(Path.GetDirectoryName(modFile))
        File.Delete(modFile)
        Try
            Against(Sub()
                        Assert.Empty(Connect())
                        MainForm().cmdModule.PerformClick()
                        Program.frmModule.optDownload.Checked = True
                        Program.frmModule.cmdOK.PerformClick()
                        NextPoll()
                    End Sub)
            Array.Clear(image, &H2000, &H2000)        ' DownloadMM writes zeros for 0x2000-0x3FFF
            Assert.Equal(image, File.ReadAllBytes(modFile))
            OnUi(Sub()
                     Assert.True(LoadFile(modFile, 0S))
                     Assert.Equal({"Stand-in unit", "01234"}, {Trim(MainForm().lblLocation.Text), MainForm().lblSerNum.Text})
                     CloseFile()
                 End Sub)
        Finally
            File.Delete(modFile)
        End Try
    End Sub

    <Fact>
    Public Sub ModuleClearZeroesTheModulesTypeVersionAndSignature()
        Dim before() As Byte = File.ReadAllBytes(MM)
        Against(Sub()
                    Assert.Empty(Connect())
                    MainForm().cmdModule.PerformClick()
                    Program.frmModule.optClear.Checked = True
                    Program.frmModule.cmdOK.PerformClick()
                    NextPoll()
                End Sub)
        Array.Clear(before, 8, 8)
        Assert.Equal(before, File.ReadAllBytes(MM))
    End Sub

    <Fact>
    Public Sub ConfigureDiagnosticsWritesTheN3dGroupsToTheModule()
        ' Two groups used: type 1 sub 2, 5 long, one write at 0x0100; type 3, 16 long, two writes.
        Dim n3d As String = Path.Combine(Work, "diag.n3d")
        Dim groups(51) As Byte
        Dim given() As Byte = {1, 1, 2, 0, 5, 1, 0, 255, 255, 255, 255, 255, 255,
                               1, 3, 0, 0, 16, 0, 1, 0, 2, 255, 255, 255, 255}
        given.CopyTo(groups, 0)
        File.WriteAllBytes(n3d, groups)
        Dim said As New List(Of String)
        Against(Sub()
                    Assert.Empty(Connect())
                    MainForm().cmdModule.PerformClick()
                    Dim options As frmModule = Program.frmModule
                    options.optDiagCfg.Checked = True      ' the designer hides this choice
                    said = Answering(Sub() options.cmdOK.PerformClick(), Sub(f) options.cdiagFilesOpen.FileName = n3d)
                    NextPoll()
                End Sub)
        Assert.Equal({"Configure MM with the following file:" & vbCr & n3d}, said)
        ' Sections from 0x13000 (0x4C00 in words); the first, 10 x 5 long, moves the next to 0x4C0D.
        Dim expected(63) As Byte
        Dim written() As Byte = {10, 0, 0, &H43, &H4C, 0, 0, 5, 1, 0, 255, 255, 255, 255, 255, 255,
                                 12, 0, 0, &H80, &H4C, &HD, 0, 16, 0, 1, 0, 2, 255, 255, 255, 255}
        written.CopyTo(expected, 0)
        Assert.Equal(expected, File.ReadAllBytes(MM).Skip(&HC0).Take(64).ToArray())
    End Sub

    <Fact>
    Public Sub FramesCarryTheirChecksumAndABadOneGetsTheErrorReplyAtOnce()
        Against(Sub()
                    Link()
                    Dim frame As String = Chr(&H66) & Chr(1) & Chr(0) & Chr(&H40)
                    Assert.Equal(CByte(&H59), BCCcomp(frame))
                    Dim took As Stopwatch = Stopwatch.StartNew()
                    Assert.Equal(Chr(31) & Chr(225), SendCommand(frame & Chr(&H58), 3000, 11S))
                    Assert.InRange(took.ElapsedMilliseconds, 0, 2000)
                    Assert.Equal(New Byte() {&H84, 0, 0, 0, 0, 0}, Bytes(ReadRAM(&H40, 1, 6)))
                End Sub)
    End Sub

    <Fact>
    Public Sub AShortSilentOrRefusedReplyComesBackEmpty()
        Against(Sub()
                    Link()
                    ' The clock's reply is 10 bytes; waiting for 12, the ten are dropped at the time-out.
                    Dim clock As String = Chr(&H3A) & Chr(1)
                    Assert.Equal("", SendCommand(clock & Chr(BCCcomp(clock)), 300, 12S))
                    ' Unit 9 is not on the line: five tries, then nothing.
                    Assert.Equal("", ReadRAM(&H40, 9, 6))
                End Sub)
        OnUi(Sub()
                 Set_TCPServer("127.0.0.1", FreePort())
                 Assert.Equal("", ReadRAM(&H40, 1, 6))
             End Sub)
    End Sub

    <Fact>
    Public Sub ABlockReadChecksEachChunksHeaderAndChecksum()
        Dim image() As Byte = Patterned()
        Against(Sub()
                    Link()
                    Assert.Equal(image.Skip(&H10000).Take(256).ToArray(), Bytes(ReadMM(&H10000, 1, 256)))

                    ' The same reply with the last chunk claiming the next address, its checksum made to fit.
                    Dim ask As String = Chr(&HB0) & Chr(1) & Chr(0) & Chr(0)
                    Dim reply As String = SendCommand(ask & Chr(BCCcomp(ask)), 3000, 336S)
                    Mid(reply, 15 * 21 + 4, 1) = Chr(Asc(Mid(reply, 15 * 21 + 4, 1)) + 1)
                    Mid(reply, 16 * 21, 1) = Chr((Asc(Mid(reply, 16 * 21, 1)) + 255) Mod 256)
                    Set_TCPServer("127.0.0.1", OneShot(reply))
                    Program.frmDownloadPrg.lblBadBlocks.Text = "0"
                    Assert.Equal("", ReadMM(&H10000, 1, 256))
                    Assert.Equal("1", Program.frmDownloadPrg.lblBadBlocks.Text)
                End Sub)
    End Sub

    ' --- The link and the jobs, as the program joins them ----------------------------------------

    ' Runs job on the UI thread with the stand-in answering units 1 and 2 on a free loopback port
    ' and Comm.cfg holding a Tcp/Ip connection to it; then disconnects and stops the stand-in.
    Private Sub Against(ByVal job As Action)
        Port = FreePort()
        Dim unit As Process = StandIn(CStr(Port), Ram, MM, "1", "2")
        Try
            Assert.StartsWith("listening on 127.0.0.1:", unit.StandardOutput.ReadLine())
            OnUi(Sub()
                     Configure(Port)
                     job()
                 End Sub)
        Finally
            OnUi(Sub()
                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                         If TypeOf f IsNot frmMain Then f.Close()
                     Next
                     ClearQueue()
                     AddCommandToQueue(queDisconnect)
                     ProcessQueue()
                 End Sub)
            If Not unit.HasExited Then unit.Kill()
            unit.WaitForExit()
            unit.Dispose()
        End Try
    End Sub

    ' Comm.cfg as Communications Setup leaves it: the network link on, and one Tcp/Ip connection
    ' "Link" to 127.000.000.001 and the port, with units 1 and 2.
    Private Shared Sub Configure(ByVal port As Integer)
        File.WriteAllBytes(Path.Combine(ProgramFolder, "Comm.cfg"), New Byte(19406) {})
        Assert.True(WriteCommCfgFileParams(Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(1) & Chr(3)))
        Dim record As String = "Link".PadRight(25) & Chr(3) & ("127.000.000.001:" & port.ToString("00000")).PadRight(25) & Chr(2)
        For u As Integer = 1 To 8
            record &= If(u = 1, "Unit One", If(u = 2, "Unit Two", "")).PadRight(25) & Chr(If(u <= 2, u, 0)) & New String(Chr(0), 16)
        Next
        Assert.True(AddConnection(record))
    End Sub

    ' Connect, picking unit 1 of the connection in Connect to Unit; returns the messages shown.
    Private Shared Function Connect() As List(Of String)
        Return Answering(Sub() MainForm().cmdConnect.PerformClick(),
                         Sub(f)
                             Dim pick As frmConnect = TryCast(f, frmConnect)
                             If pick Is Nothing Then Exit Sub
                             pick.treeUnits.SelectedNode = pick.treeUnits.Nodes.Find("001-001", True)(0)
                             pick.cmdConnect.PerformClick()
                         End Sub)
    End Function

    ' Switch, picking the one other unit in Switch Controller/Unit, then OK; returns the messages shown.
    Private Shared Function SwitchToTheListedUnit() As List(Of String)
        MainForm().cmdSwitch.PerformClick()
        Dim switch As frmSwitchUnit = Program.frmSwitchUnit
        ' A click on the unit: the list is entered before the item has the focus.
        Raise(switch.lvUnits, "OnEnter", EventArgs.Empty)
        switch.lvUnits.Items(0).Focused = True
        switch.lvUnits.Items(0).Selected = True
        Raise(switch.lvUnits, "OnClick", EventArgs.Empty)
        Return Answering(Sub() switch.cmdOK.PerformClick())
    End Function

    ' The link as Connect sets it up for a Tcp/Ip connection.
    Private Sub Link()
        SetMonitorPortType(3)
        Set_TCPServer("127.0.0.1", Port)
    End Sub

    ' What the timer does next: the queued commands, then (while connected) a poll shown on the
    ' panel; none of it may bring up a message.
    Private Shared Sub NextPoll()
        Assert.Empty(Answering(Sub()
                                   For i As Integer = 1 To 3
                                       ProcessQueue()
                                   Next
                                   If GetComStat() = 1 Then
                                       AddCommandToQueue(queFullPoll)
                                       ProcessQueue()
                                   End If
                               End Sub))
    End Sub

    ' On the open Communications Setup: network link on (Apply); connections "Link A" (units 1
    ' and 2) and "Link B" added; A renamed by Edit; B removed; unit 1's poll set to every 7 hours,
    ' then to months, which holds the count at 6.
    Private Shared Function SetUp(ByVal cfg As frmCommConfig, ByVal port As Integer) As List(Of String)
        Dim said As New List(Of String)
        cfg.ckPropTCPIPEnabled.CheckState = CheckState.Checked     ' as a click sets it (Checked raises no CheckStateChanged on Mono)
        cfg.cmdApply.PerformClick()
        cfg.TabCommConfig.SelectedIndex = 1
        said.AddRange(Answering(Sub() cfg.cmdAdd.PerformClick(), Sub(f) Fill(f, "Link A", port, "Unit One", "Unit Two")))
        said.AddRange(Answering(Sub() cfg.cmdAdd.PerformClick(), Sub(f) Fill(f, "Link B", port, "Unit Nine")))
        cfg.treeConnections.SelectedNode = cfg.treeConnections.Nodes.Find("001-001", True)(0)
        said.AddRange(Answering(Sub() cfg.cmdEdit.PerformClick(), Sub(f) Fill(f, "Link A edited", port)))
        cfg.treeConnections.SelectedNode = cfg.treeConnections.Nodes.Find("002-001", True)(0)
        said.AddRange(Answering(Sub() cfg.cmdRemove.PerformClick()))

        cfg.TabCommConfig.SelectedIndex = 2
        cfg.optTcpIp.Checked = True
        cfg.cbTcpipConnection.SelectedIndex = 0
        cfg.lvTCPIPMonitor.Items(0).Focused = True
        cfg.lvTCPIPMonitor.Items(0).Selected = True
        Raise(cfg.lvTCPIPMonitor, "OnClick", EventArgs.Empty)
        said.AddRange(Answering(Sub() cfg.cmdConfigure(3).PerformClick(),
                                Sub(f)
                                    Dim poll As frmPoll = TryCast(f, frmPoll)
                                    If poll Is Nothing Then Exit Sub
                                    Scroll(poll._updnInterval_1, 1)      ' Hour(s)
                                    For i As Integer = 1 To 6
                                        Scroll(poll._updnValue_1, 3)     ' six more: 7
                                    Next
                                    Scroll(poll._updnInterval_1, 4)      ' Month(s): at most 6
                                    Assert.Equal("6", poll._txtValue_1.Text)
                                    poll.cmdApply.PerformClick()
                                End Sub))
        Return said
    End Function

    ' Add/Edit Connection: name, Tcp/Ip to 127.0.0.1 and the port, the units through Add
    ' Controller/Unit (IDs 1, 2, ...), Done.
    Private Shared Sub Fill(ByVal f As Form, ByVal name As String, ByVal port As Integer, ByVal ParamArray units() As String)
        Dim add As frmAddConnection = TryCast(f, frmAddConnection)
        If add Is Nothing Then Exit Sub
        add.txtConnection.Text = name
        add.optTcpIp.Checked = True
        add.updnIP1.Value = 127
        add.updnIP2.Value = 0
        add.updnIP3.Value = 0
        add.updnIP4.Value = 1
        add.updnPort.Value = port
        If units.Length > 0 Then
            Answering(Sub() add.cmdAddUnit.PerformClick(),
                      Sub(g)
                          Dim unit As frmAddUnit = TryCast(g, frmAddUnit)
                          If unit Is Nothing Then Exit Sub
                          For i As Integer = 0 To units.Length - 1
                              unit.txtUnitID.Text = CStr(i + 1)
                              unit.txtUnitName.Text = units(i)
                              unit.cmdOK.PerformClick()
                          Next
                          unit.cmdCancel.PerformClick()
                      End Sub)
        End If
        add.cmdDone.PerformClick()
    End Sub

    ' The program's default form instances.
    Private Shared ReadOnly Property Program As Sentry4.My.MyProject.MyForms
        Get
            Return Sentry4.My.MyProject.Forms
        End Get
    End Property

    ' --- Helpers ---------------------------------------------------------------------------------

    ' Runs act on the UI thread; each modal form it opens is answered on a timer of this call
    ' (so an answer may open dialogs of its own): message boxes with OK, their texts returned;
    ' other dialogs, once shown, by answer, then closed with OK if still open.
    Private Shared Function Answering(ByVal act As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim said As New List(Of String)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim failure As Exception = Nothing
        Using watch As New System.Windows.Forms.Timer()
            watch.Interval = 50
            AddHandler watch.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If Not f.Modal OrElse Not f.Visible OrElse seen.Contains(f) Then Continue For
                                           Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           ' A dialog is answered once shown: its Load may pump the timer first.
                                           If text Is Nothing AndAlso Not CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)) Then Continue For
                                           seen.Add(f)
                                           Try
                                               If text IsNot Nothing Then
                                                   said.Add(CStr(text.GetValue(f)))
                                               ElseIf answer IsNot Nothing Then
                                                   answer(f)
                                               End If
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                           If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.OK
                                       Next
                                   End Sub
            watch.Start()
            act()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Return said
    End Function

    ' mono <repo>/stubs/UnitStandIn/bin/.../UnitStandIn.exe with the arguments given.
    Private Shared Function StandIn(ByVal ParamArray args() As String) As Process
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(folder, "stubs", "UnitStandIn"))
            folder = Path.GetDirectoryName(folder)
        Loop
        Dim exe As String = Directory.GetFiles(Path.Combine(folder, "stubs", "UnitStandIn", "bin"), "UnitStandIn.exe", SearchOption.AllDirectories).
            OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Last()
        Dim start As New ProcessStartInfo("mono", String.Join(" ", {exe}.Concat(args).Select(Function(a) """" & a & """")))
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        Return Process.Start(start)
    End Function

    Private Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ' A unit on a free loopback port that answers one frame with reply, as it stands.
    Private Shared Function OneShot(ByVal reply As String) As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim answer As New Thread(Sub()
                                     Using client As TcpClient = listener.AcceptTcpClient()
                                         Dim frame(4) As Byte
                                         client.GetStream().Read(frame, 0, frame.Length)
                                         client.GetStream().Write(Bytes(reply), 0, Len(reply))
                                         Thread.Sleep(500)
                                     End Using
                                     listener.Stop()
                                 End Sub)
        answer.IsBackground = True
        answer.Start()
        Return CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function

    ' A link string as bytes: one character a byte, as the program builds them.
    Private Shared Function Bytes(ByVal s As String) As Byte()
        Return s.Select(Function(c) CByte(Asc(c))).ToArray()
    End Function

    Private Shared Sub Patch(ByVal image As String, ByVal address As Integer, ByVal ParamArray values() As Integer)
        Dim data() As Byte = File.ReadAllBytes(image)
        For i As Integer = 0 To values.Length - 1
            data(address + i) = CByte(values(i))
        Next
        File.WriteAllBytes(image, data)
    End Sub

    ' The module image with every byte value in it past its header; returns the image.
    Private Function Patterned() As Byte()
        Dim data() As Byte = File.ReadAllBytes(MM)
        For i As Integer = &H100 To data.Length - 1
            data(i) = CByte((i * 7 + 3) And 255)
        Next
        File.WriteAllBytes(MM, data)
        Return data
    End Function

    ' A click on a step arrow: the bar takes the value and raises Scroll.
    Private Shared Sub Scroll(ByVal bar As ScrollBar, ByVal value As Integer)
        bar.Value = value
        Raise(bar, "OnScroll", New ScrollEventArgs(ScrollEventType.SmallIncrement, value))
    End Sub

    ' Raises a control's event as the user's action does (OnClick, OnEnter, OnScroll).
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        Try
            c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

End Class
