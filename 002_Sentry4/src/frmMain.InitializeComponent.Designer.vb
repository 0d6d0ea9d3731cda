Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim CBlendItems1 As ProgBar.cBlendItems = New ProgBar.cBlendItems()
        Dim CFocalPoints1 As ProgBar.cFocalPoints = New ProgBar.cFocalPoints()
        Dim CBlendItems2 As ProgBar.cBlendItems = New ProgBar.cBlendItems()
        Dim CFocalPoints2 As ProgBar.cFocalPoints = New ProgBar.cFocalPoints()
        Dim CBlendItems3 As ProgBar.cBlendItems = New ProgBar.cBlendItems()
        Dim CFocalPoints3 As ProgBar.cFocalPoints = New ProgBar.cFocalPoints()
        Dim CBlendItems4 As ProgBar.cBlendItems = New ProgBar.cBlendItems()
        Dim CFocalPoints4 As ProgBar.cFocalPoints = New ProgBar.cFocalPoints()
        Dim CBlendItems5 As ProgBar.cBlendItems = New ProgBar.cBlendItems()
        Dim CFocalPoints5 As ProgBar.cFocalPoints = New ProgBar.cFocalPoints()
        Dim CBlendItems6 As ProgBar.cBlendItems = New ProgBar.cBlendItems()
        Dim CFocalPoints6 As ProgBar.cFocalPoints = New ProgBar.cFocalPoints()
        Dim CBlendItems7 As ProgBar.cBlendItems = New ProgBar.cBlendItems()
        Dim CFocalPoints7 As ProgBar.cFocalPoints = New ProgBar.cFocalPoints()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDivider1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuDivider2_0 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewLogScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewRemoteMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewCommunications = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupParameterFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupCommunication = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModule = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.USBDownloadMM300ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModuleClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.USBDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestMM300ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowMM300DownloadCableInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.USBProgramMM300DownloadCableToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrProcessComm = New System.Windows.Forms.Timer(Me.components)
        Me.imgMainToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.tbMain = New System.Windows.Forms.ToolStrip()
        Me.Open = New System.Windows.Forms.ToolStripButton()
        Me.Save = New System.Windows.Forms.ToolStripButton()
        Me.Print = New System.Windows.Forms.ToolStripButton()
        Me.Log = New System.Windows.Forms.ToolStripButton()
        Me.CallLog = New System.Windows.Forms.ToolStripButton()
        Me.RealTime = New System.Windows.Forms.ToolStripButton()
        Me.Delete = New System.Windows.Forms.ToolStripButton()
        Me.SetRange = New System.Windows.Forms.ToolStripButton()
        Me.Alarms = New System.Windows.Forms.ToolStripButton()
        Me.Parameters = New System.Windows.Forms.ToolStripButton()
        Me.Graph = New System.Windows.Forms.ToolStripButton()
        Me.OMSToggle = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me._tbMain_Button3 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbMain_Button5 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbMain_Button9 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbMain_Button15 = New System.Windows.Forms.ToolStripSeparator()
        Me.commPort = New System.IO.Ports.SerialPort(Me.components)
        Me.fraCommView = New Sentry4.colorGroupBox()
        Me.fraGauges = New System.Windows.Forms.GroupBox()
        Me.cprgBattery = New ProgBar.ProgBarPlus()
        Me.cprgDiffPress = New ProgBar.ProgBarPlus()
        Me.cprgTankPress = New ProgBar.ProgBarPlus()
        Me.cprgTank = New ProgBar.ProgBarPlus()
        Me.cprgVerometer = New ProgBar.ProgBarPlus()
        Me.cprgFlow = New ProgBar.ProgBarPlus()
        Me.lblPressDiffVal = New System.Windows.Forms.Label()
        Me.lblBatteryVal = New System.Windows.Forms.Label()
        Me.lblTankPressVal = New System.Windows.Forms.Label()
        Me.lblPumpDisplacementVal = New System.Windows.Forms.Label()
        Me.cprgPumpDisp = New ProgBar.ProgBarPlus()
        Me.lbAlarms = New System.Windows.Forms.ListBox()
        Me.lblTankPressMid2 = New System.Windows.Forms.Label()
        Me.lblDiffPressMid2 = New System.Windows.Forms.Label()
        Me.lblPumpDispLow2 = New System.Windows.Forms.Label()
        Me.lblDiffPressMid = New System.Windows.Forms.Label()
        Me.lblPumpDispHigh = New System.Windows.Forms.Label()
        Me.lblPumpDispNom = New System.Windows.Forms.Label()
        Me.lblPumpDispLow = New System.Windows.Forms.Label()
        Me.lblPumpDispMin = New System.Windows.Forms.Label()
        Me.lblBatteryMax = New System.Windows.Forms.Label()
        Me.lblBatteryNom = New System.Windows.Forms.Label()
        Me.lblBatteryMid = New System.Windows.Forms.Label()
        Me.lblBatteryMin = New System.Windows.Forms.Label()
        Me.lblDiffPressMax = New System.Windows.Forms.Label()
        Me.lblDiffPressMin = New System.Windows.Forms.Label()
        Me.lblTankPressMax = New System.Windows.Forms.Label()
        Me.lblTankPressMid = New System.Windows.Forms.Label()
        Me.lblTankPressMin = New System.Windows.Forms.Label()
        Me.lblTankMax = New System.Windows.Forms.Label()
        Me.lblTankMid = New System.Windows.Forms.Label()
        Me.lblTankMin = New System.Windows.Forms.Label()
        Me.lblVerometerMax = New System.Windows.Forms.Label()
        Me.lblVerometerTop = New System.Windows.Forms.Label()
        Me.lblVerometerMid = New System.Windows.Forms.Label()
        Me.lblVerometerMin = New System.Windows.Forms.Label()
        Me.lblFlowMax = New System.Windows.Forms.Label()
        Me.lblFlowTop = New System.Windows.Forms.Label()
        Me.lblFlowMid = New System.Windows.Forms.Label()
        Me.lblFlowMin = New System.Windows.Forms.Label()
        Me.lblFlowH = New System.Windows.Forms.Label()
        Me.lblFlowVal = New System.Windows.Forms.Label()
        Me.lblAlarmsH = New System.Windows.Forms.Label()
        Me.lblPumpDisplacementH = New System.Windows.Forms.Label()
        Me.lblVerometerH = New System.Windows.Forms.Label()
        Me.lblVerometerVal = New System.Windows.Forms.Label()
        Me.lblTankH = New System.Windows.Forms.Label()
        Me.lblTankVal = New System.Windows.Forms.Label()
        Me.lblTankPressH = New System.Windows.Forms.Label()
        Me.lblPressDiffH = New System.Windows.Forms.Label()
        Me.lblBatteryH = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.lnTankPressMid2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnDiffPressMid2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnPumpDispLow2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnDiffPressMid = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnPumpDispHigh = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnPumpDispNom = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnPumpDispLow = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnPumpDispMin = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnBatteryMax = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnBatteryNom = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnBatteryMid = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnBatteryMin = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnDiffPressMax = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnDiffPressMin = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnTankPressMax = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnTankPressMid = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnTankPressMin = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnTankMax = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnTankMid = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnTankMin = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnVerometerMax = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnVerometerTop = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnVerometerMid = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnVerometerMin = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnFlowMid = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnFlowMax = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnFlowTop = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lnFlowMin = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.fraStats = New System.Windows.Forms.Panel()
        Me.cmdSwitch = New System.Windows.Forms.Button()
        Me.cmdStopFill = New System.Windows.Forms.Button()
        Me.cmdExitStandby = New System.Windows.Forms.Button()
        Me.cmdStartPump = New System.Windows.Forms.Button()
        Me.cmdDetails = New System.Windows.Forms.Button()
        Me.cmdModule = New System.Windows.Forms.Button()
        Me.cmdFill = New System.Windows.Forms.Button()
        Me.cmdStandby = New System.Windows.Forms.Button()
        Me.cmdStopPump = New System.Windows.Forms.Button()
        Me.cmdConnect = New System.Windows.Forms.Button()
        Me.cmdDisconnect = New System.Windows.Forms.Button()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.lblStrokeRate = New System.Windows.Forms.Label()
        Me.lblStrokeRateH = New System.Windows.Forms.Label()
        Me.lblUnitName = New System.Windows.Forms.Label()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.lblUnitNameH = New System.Windows.Forms.Label()
        Me.lblConnectionH = New System.Windows.Forms.Label()
        Me.lblSysLocation = New System.Windows.Forms.Label()
        Me.lblSysLocationH = New System.Windows.Forms.Label()
        Me.lblTimeToStroke = New System.Windows.Forms.Label()
        Me.lblTimeToStrokeH = New System.Windows.Forms.Label()
        Me.lblRemoteInhibit = New System.Windows.Forms.Label()
        Me.lblModulePresent = New System.Windows.Forms.Label()
        Me.lblSysStatusH = New System.Windows.Forms.Label()
        Me.lblSysStatus = New System.Windows.Forms.Label()
        Me.lblSysModelH = New System.Windows.Forms.Label()
        Me.lblSysModel = New System.Windows.Forms.Label()
        Me.lblSysSerNumH = New System.Windows.Forms.Label()
        Me.lblSysSerNum = New System.Windows.Forms.Label()
        Me.lblSysTimeH = New System.Windows.Forms.Label()
        Me.lblSysTime = New System.Windows.Forms.Label()
        Me.lblSysDate = New System.Windows.Forms.Label()
        Me.lblSysDateH = New System.Windows.Forms.Label()
        Me.lblSysStrokeCountH = New System.Windows.Forms.Label()
        Me.lblSysStrokeCount = New System.Windows.Forms.Label()
        Me.lblSysConfigH = New System.Windows.Forms.Label()
        Me.lblSysConfig = New System.Windows.Forms.Label()
        Me.lblTotOdorantInj = New System.Windows.Forms.Label()
        Me.lblTotOdorantInjH = New System.Windows.Forms.Label()
        Me.lblModulePresentH = New System.Windows.Forms.Label()
        Me.lblRemoteInhibitH = New System.Windows.Forms.Label()
        Me.fraEventLogView = New Sentry4.colorGroupBox()
        Me.lvEventLog = New System.Windows.Forms.ListView()
        Me.lblHiInjRate = New System.Windows.Forms.Label()
        Me.lblHiInjRateH = New System.Windows.Forms.Label()
        Me.lblLowInjRate = New System.Windows.Forms.Label()
        Me.lblLowInjRateH = New System.Windows.Forms.Label()
        Me.lblTotalOdorant = New System.Windows.Forms.Label()
        Me.lblTotalOdorantH = New System.Windows.Forms.Label()
        Me.lblAvgInjRate = New System.Windows.Forms.Label()
        Me.lblAvgInjRateH = New System.Windows.Forms.Label()
        Me.lblEventEnd = New System.Windows.Forms.Label()
        Me.lblEventEndH = New System.Windows.Forms.Label()
        Me.lblEventStart = New System.Windows.Forms.Label()
        Me.lblEventStartH = New System.Windows.Forms.Label()
        Me.lblAlarmCt = New System.Windows.Forms.Label()
        Me.lblAlarmCtH = New System.Windows.Forms.Label()
        Me.lblLogEnd = New System.Windows.Forms.Label()
        Me.lblLogEndH = New System.Windows.Forms.Label()
        Me.lblLogStart = New System.Windows.Forms.Label()
        Me.lblLogStartH = New System.Windows.Forms.Label()
        Me.lblSerNum = New System.Windows.Forms.Label()
        Me.lblSerNumH = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblLocationH = New System.Windows.Forms.Label()
        Me.fraMonitoringView = New Sentry4.colorGroupBox()
        Me.cmdClearLog = New System.Windows.Forms.Button()
        Me.lvMonitoringLog = New System.Windows.Forms.ListView()
        Me.lblLogTo = New System.Windows.Forms.Label()
        Me.lblLogToH = New System.Windows.Forms.Label()
        Me.lblLogFrom = New System.Windows.Forms.Label()
        Me.lblLogFromH = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.tbMain.SuspendLayout()
        Me.fraCommView.SuspendLayout()
        Me.fraGauges.SuspendLayout()
        Me.fraStats.SuspendLayout()
        Me.fraEventLogView.SuspendLayout()
        Me.fraMonitoringView.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MainMenu1.GripMargin = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuView, Me.mnuSetup, Me.mnuModule, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(8, 3, 0, 3)
        Me.MainMenu1.Size = New System.Drawing.Size(1176, 35)
        Me.MainMenu1.TabIndex = 104
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileClose, Me.mnuFileSaveAs, Me.mnuDivider1, Me.mnuFilePrint, Me._mnuDivider2_0, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(54, 29)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Size = New System.Drawing.Size(185, 34)
        Me.mnuFileOpen.Text = "Open"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Size = New System.Drawing.Size(185, 34)
        Me.mnuFileClose.Text = "Close"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(185, 34)
        Me.mnuFileSaveAs.Text = "Save as..."
        '
        'mnuDivider1
        '
        Me.mnuDivider1.Name = "mnuDivider1"
        Me.mnuDivider1.Size = New System.Drawing.Size(182, 6)
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Size = New System.Drawing.Size(185, 34)
        Me.mnuFilePrint.Text = "Print"
        '
        '_mnuDivider2_0
        '
        Me._mnuDivider2_0.Name = "_mnuDivider2_0"
        Me._mnuDivider2_0.Size = New System.Drawing.Size(182, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(185, 34)
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewLogScreen, Me.mnuViewRemoteMonitor, Me.mnuViewCommunications})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(65, 29)
        Me.mnuView.Text = "&View"
        '
        'mnuViewLogScreen
        '
        Me.mnuViewLogScreen.Name = "mnuViewLogScreen"
        Me.mnuViewLogScreen.Size = New System.Drawing.Size(293, 34)
        Me.mnuViewLogScreen.Text = "Event/Odorization Log"
        '
        'mnuViewRemoteMonitor
        '
        Me.mnuViewRemoteMonitor.Name = "mnuViewRemoteMonitor"
        Me.mnuViewRemoteMonitor.Size = New System.Drawing.Size(293, 34)
        Me.mnuViewRemoteMonitor.Text = "Performance Snapshot"
        '
        'mnuViewCommunications
        '
        Me.mnuViewCommunications.Name = "mnuViewCommunications"
        Me.mnuViewCommunications.Size = New System.Drawing.Size(293, 34)
        Me.mnuViewCommunications.Text = "Live Performance"
        '
        'mnuSetup
        '
        Me.mnuSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetupParameterFiles, Me.mnuSetupCommunication, Me.mnuSetupSystem})
        Me.mnuSetup.Name = "mnuSetup"
        Me.mnuSetup.Size = New System.Drawing.Size(74, 29)
        Me.mnuSetup.Text = "&Setup"
        '
        'mnuSetupParameterFiles
        '
        Me.mnuSetupParameterFiles.Name = "mnuSetupParameterFiles"
        Me.mnuSetupParameterFiles.Size = New System.Drawing.Size(251, 34)
        Me.mnuSetupParameterFiles.Text = "Parameter Files"
        '
        'mnuSetupCommunication
        '
        Me.mnuSetupCommunication.Name = "mnuSetupCommunication"
        Me.mnuSetupCommunication.Size = New System.Drawing.Size(251, 34)
        Me.mnuSetupCommunication.Text = "Communication"
        '
        'mnuSetupSystem
        '
        Me.mnuSetupSystem.Name = "mnuSetupSystem"
        Me.mnuSetupSystem.Size = New System.Drawing.Size(251, 34)
        Me.mnuSetupSystem.Text = "System Password"
        '
        'mnuModule
        '
        Me.mnuModule.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModuleSetup, Me.mnuModuleDownload, Me.USBDownloadMM300ToolStripMenuItem, Me.ToolStripMenuItem1, Me.mnuModuleClear})
        Me.mnuModule.Name = "mnuModule"
        Me.mnuModule.Size = New System.Drawing.Size(89, 29)
        Me.mnuModule.Text = "&Module"
        '
        'mnuModuleSetup
        '
        Me.mnuModuleSetup.Name = "mnuModuleSetup"
        Me.mnuModuleSetup.Size = New System.Drawing.Size(270, 34)
        Me.mnuModuleSetup.Text = "Setup"
        '
        'mnuModuleDownload
        '
        Me.mnuModuleDownload.Name = "mnuModuleDownload"
        Me.mnuModuleDownload.Size = New System.Drawing.Size(270, 34)
        Me.mnuModuleDownload.Text = "Download"
        Me.mnuModuleDownload.Visible = False
        '
        'USBDownloadMM300ToolStripMenuItem
        '
        Me.USBDownloadMM300ToolStripMenuItem.Name = "USBDownloadMM300ToolStripMenuItem"
        Me.USBDownloadMM300ToolStripMenuItem.Size = New System.Drawing.Size(270, 34)
        Me.USBDownloadMM300ToolStripMenuItem.Text = "USB Download"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(270, 34)
        Me.ToolStripMenuItem1.Text = "Remote Download"
        '
        'mnuModuleClear
        '
        Me.mnuModuleClear.Name = "mnuModuleClear"
        Me.mnuModuleClear.Size = New System.Drawing.Size(270, 34)
        Me.mnuModuleClear.Text = "Clear"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpHelp})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(65, 29)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpHelp
        '
        Me.mnuHelpHelp.Name = "mnuHelpHelp"
        Me.mnuHelpHelp.Size = New System.Drawing.Size(257, 34)
        Me.mnuHelpHelp.Text = "Operating Manual"
        '
        'USBDeviceToolStripMenuItem
        '
        Me.USBDeviceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestMM300ToolStripMenuItem, Me.ShowMM300DownloadCableInfoToolStripMenuItem, Me.USBProgramMM300DownloadCableToolStripMenuItem1})
        Me.USBDeviceToolStripMenuItem.Name = "USBDeviceToolStripMenuItem"
        Me.USBDeviceToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.USBDeviceToolStripMenuItem.Text = "USB Device"
        '
        'TestMM300ToolStripMenuItem
        '
        Me.TestMM300ToolStripMenuItem.Name = "TestMM300ToolStripMenuItem"
        Me.TestMM300ToolStripMenuItem.Size = New System.Drawing.Size(430, 34)
        Me.TestMM300ToolStripMenuItem.Text = "Test MM-300"
        '
        'ShowMM300DownloadCableInfoToolStripMenuItem
        '
        Me.ShowMM300DownloadCableInfoToolStripMenuItem.Name = "ShowMM300DownloadCableInfoToolStripMenuItem"
        Me.ShowMM300DownloadCableInfoToolStripMenuItem.Size = New System.Drawing.Size(430, 34)
        Me.ShowMM300DownloadCableInfoToolStripMenuItem.Text = "Show MM-300 Download Cable Info"
        '
        'USBProgramMM300DownloadCableToolStripMenuItem1
        '
        Me.USBProgramMM300DownloadCableToolStripMenuItem1.Name = "USBProgramMM300DownloadCableToolStripMenuItem1"
        Me.USBProgramMM300DownloadCableToolStripMenuItem1.Size = New System.Drawing.Size(430, 34)
        Me.USBProgramMM300DownloadCableToolStripMenuItem1.Text = "USB Program MM-300 Download Cable"
        '
        'tmrProcessComm
        '
        Me.tmrProcessComm.Interval = 1
        '
        'imgMainToolbar
        '
        Me.imgMainToolbar.ImageStream = CType(resources.GetObject("imgMainToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMainToolbar.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imgMainToolbar.Images.SetKeyName(0, "")
        Me.imgMainToolbar.Images.SetKeyName(1, "")
        Me.imgMainToolbar.Images.SetKeyName(2, "")
        Me.imgMainToolbar.Images.SetKeyName(3, "")
        Me.imgMainToolbar.Images.SetKeyName(4, "")
        Me.imgMainToolbar.Images.SetKeyName(5, "")
        Me.imgMainToolbar.Images.SetKeyName(6, "")
        Me.imgMainToolbar.Images.SetKeyName(7, "")
        Me.imgMainToolbar.Images.SetKeyName(8, "")
        Me.imgMainToolbar.Images.SetKeyName(9, "")
        Me.imgMainToolbar.Images.SetKeyName(10, "")
        Me.imgMainToolbar.Images.SetKeyName(11, "")
        '
        'tbMain
        '
        Me.tbMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.tbMain.CanOverflow = False
        Me.tbMain.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tbMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Open, Me.Save, Me.Print, Me.Log, Me.CallLog, Me.RealTime, Me.Delete, Me.SetRange, Me.Alarms, Me.Parameters, Me.Graph, Me.OMSToggle, Me.ToolStripButton1})
        Me.tbMain.Location = New System.Drawing.Point(0, 35)
        Me.tbMain.Name = "tbMain"
        Me.tbMain.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.tbMain.Size = New System.Drawing.Size(1176, 34)
        Me.tbMain.TabIndex = 11
        '
        'Open
        '
        Me.Open.AutoSize = False
        Me.Open.Image = My.Resources.OpenFileImg
        Me.Open.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Open.Name = "Open"
        Me.Open.Size = New System.Drawing.Size(31, 29)
        Me.Open.Tag = "1"
        Me.Open.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Open.ToolTipText = "Open File"
        '
        'Save
        '
        Me.Save.AutoSize = False
        Me.Save.Image = My.Resources.SaveFileImg
        Me.Save.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(31, 29)
        Me.Save.Tag = "2"
        Me.Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Save.ToolTipText = "Save File"
        '
        'Print
        '
        Me.Print.AutoSize = False
        Me.Print.Image = My.Resources.PrintImg
        Me.Print.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(31, 29)
        Me.Print.Tag = "3"
        Me.Print.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Print.ToolTipText = "Print"
        '
        'Log
        '
        Me.Log.AutoSize = False
        Me.Log.Image = My.Resources.EventLogImg
        Me.Log.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Log.Name = "Log"
        Me.Log.Size = New System.Drawing.Size(31, 29)
        Me.Log.Tag = "4"
        Me.Log.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Log.ToolTipText = "Event/Odorization Log"
        '
        'CallLog
        '
        Me.CallLog.AutoSize = False
        Me.CallLog.Image = My.Resources.CommMonitorImg
        Me.CallLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CallLog.Name = "CallLog"
        Me.CallLog.Size = New System.Drawing.Size(31, 29)
        Me.CallLog.Tag = "5"
        Me.CallLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CallLog.ToolTipText = "Performance Snapshot"
        '
        'RealTime
        '
        Me.RealTime.AutoSize = False
        Me.RealTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.RealTime.Image = My.Resources.LiveReportImg
        Me.RealTime.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RealTime.Name = "RealTime"
        Me.RealTime.Size = New System.Drawing.Size(31, 29)
        Me.RealTime.Tag = "6"
        Me.RealTime.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RealTime.ToolTipText = "Live Performance"
        '
        'Delete
        '
        Me.Delete.AutoSize = False
        Me.Delete.Image = My.Resources.DeleteRecordImg
        Me.Delete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Delete.Name = "Delete"
        Me.Delete.Size = New System.Drawing.Size(31, 29)
        Me.Delete.Tag = "7"
        Me.Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Delete.ToolTipText = "Delete Records"
        '
        'SetRange
        '
        Me.SetRange.AutoSize = False
        Me.SetRange.Image = My.Resources.SortRecordsImg
        Me.SetRange.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SetRange.Name = "SetRange"
        Me.SetRange.Size = New System.Drawing.Size(31, 29)
        Me.SetRange.Tag = "8"
        Me.SetRange.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SetRange.ToolTipText = "Filter Records"
        '
        'Alarms
        '
        Me.Alarms.AutoSize = False
        Me.Alarms.Image = My.Resources.AlarmLogImg
        Me.Alarms.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Alarms.Name = "Alarms"
        Me.Alarms.Size = New System.Drawing.Size(31, 29)
        Me.Alarms.Tag = "9"
        Me.Alarms.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Alarms.ToolTipText = "View Alarm Log"
        '
        'Parameters
        '
        Me.Parameters.AutoSize = False
        Me.Parameters.Image = My.Resources.ParameterLogImg
        Me.Parameters.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Parameters.Name = "Parameters"
        Me.Parameters.Size = New System.Drawing.Size(31, 29)
        Me.Parameters.Tag = "10"
        Me.Parameters.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Parameters.ToolTipText = "View Parameter Change Log"
        '
        'Graph
        '
        Me.Graph.AutoSize = False
        Me.Graph.Image = My.Resources.GenerateGraphImg
        Me.Graph.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Graph.Name = "Graph"
        Me.Graph.Size = New System.Drawing.Size(31, 29)
        Me.Graph.Tag = "11"
        Me.Graph.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Graph.ToolTipText = "Generate Graph"
        '
        'OMSToggle
        '
        Me.OMSToggle.AutoSize = False
        Me.OMSToggle.CheckOnClick = True
        Me.OMSToggle.Image = My.Resources.RemoteMonitoringImg
        Me.OMSToggle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OMSToggle.Name = "OMSToggle"
        Me.OMSToggle.Size = New System.Drawing.Size(31, 29)
        Me.OMSToggle.Tag = "12"
        Me.OMSToggle.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.OMSToggle.ToolTipText = "Remote Monitoring Toggle"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.locationsmall
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(34, 29)
        Me.ToolStripButton1.Text = "OpenFileLocation"
        '
        '_tbMain_Button3
        '
        Me._tbMain_Button3.AutoSize = False
        Me._tbMain_Button3.Name = "_tbMain_Button3"
        Me._tbMain_Button3.Size = New System.Drawing.Size(31, 29)
        '
        '_tbMain_Button5
        '
        Me._tbMain_Button5.AutoSize = False
        Me._tbMain_Button5.Name = "_tbMain_Button5"
        Me._tbMain_Button5.Size = New System.Drawing.Size(31, 29)
        '
        '_tbMain_Button9
        '
        Me._tbMain_Button9.AutoSize = False
        Me._tbMain_Button9.Name = "_tbMain_Button9"
        Me._tbMain_Button9.Size = New System.Drawing.Size(31, 29)
        '
        '_tbMain_Button15
        '
        Me._tbMain_Button15.AutoSize = False
        Me._tbMain_Button15.Name = "_tbMain_Button15"
        Me._tbMain_Button15.Size = New System.Drawing.Size(31, 29)
        '
        'commPort
        '
        Me.commPort.DtrEnable = True
        Me.commPort.PortName = "1"
        Me.commPort.ReadBufferSize = 1024
        Me.commPort.WriteBufferSize = 512
        '
        'fraCommView
        '
        Me.fraCommView.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraCommView.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.fraCommView.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.fraCommView.Controls.Add(Me.fraGauges)
        Me.fraCommView.Controls.Add(Me.fraStats)
        Me.fraCommView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCommView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCommView.Location = New System.Drawing.Point(88, 98)
        Me.fraCommView.Margin = New System.Windows.Forms.Padding(0)
        Me.fraCommView.Name = "fraCommView"
        Me.fraCommView.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCommView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCommView.Size = New System.Drawing.Size(926, 698)
        Me.fraCommView.TabIndex = 36
        Me.fraCommView.TabStop = False
        Me.fraCommView.Text = "Live Performance"
        '
        'fraGauges
        '
        Me.fraGauges.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.fraGauges.Controls.Add(Me.cprgBattery)
        Me.fraGauges.Controls.Add(Me.cprgDiffPress)
        Me.fraGauges.Controls.Add(Me.cprgTankPress)
        Me.fraGauges.Controls.Add(Me.cprgTank)
        Me.fraGauges.Controls.Add(Me.cprgVerometer)
        Me.fraGauges.Controls.Add(Me.cprgFlow)
        Me.fraGauges.Controls.Add(Me.lblPressDiffVal)
        Me.fraGauges.Controls.Add(Me.lblBatteryVal)
        Me.fraGauges.Controls.Add(Me.lblTankPressVal)
        Me.fraGauges.Controls.Add(Me.lblPumpDisplacementVal)
        Me.fraGauges.Controls.Add(Me.cprgPumpDisp)
        Me.fraGauges.Controls.Add(Me.lbAlarms)
        Me.fraGauges.Controls.Add(Me.lblTankPressMid2)
        Me.fraGauges.Controls.Add(Me.lblDiffPressMid2)
        Me.fraGauges.Controls.Add(Me.lblPumpDispLow2)
        Me.fraGauges.Controls.Add(Me.lblDiffPressMid)
        Me.fraGauges.Controls.Add(Me.lblPumpDispHigh)
        Me.fraGauges.Controls.Add(Me.lblPumpDispNom)
        Me.fraGauges.Controls.Add(Me.lblPumpDispLow)
        Me.fraGauges.Controls.Add(Me.lblPumpDispMin)
        Me.fraGauges.Controls.Add(Me.lblBatteryMax)
        Me.fraGauges.Controls.Add(Me.lblBatteryNom)
        Me.fraGauges.Controls.Add(Me.lblBatteryMid)
        Me.fraGauges.Controls.Add(Me.lblBatteryMin)
        Me.fraGauges.Controls.Add(Me.lblDiffPressMax)
        Me.fraGauges.Controls.Add(Me.lblDiffPressMin)
        Me.fraGauges.Controls.Add(Me.lblTankPressMax)
        Me.fraGauges.Controls.Add(Me.lblTankPressMid)
        Me.fraGauges.Controls.Add(Me.lblTankPressMin)
        Me.fraGauges.Controls.Add(Me.lblTankMax)
        Me.fraGauges.Controls.Add(Me.lblTankMid)
        Me.fraGauges.Controls.Add(Me.lblTankMin)
        Me.fraGauges.Controls.Add(Me.lblVerometerMax)
        Me.fraGauges.Controls.Add(Me.lblVerometerTop)
        Me.fraGauges.Controls.Add(Me.lblVerometerMid)
        Me.fraGauges.Controls.Add(Me.lblVerometerMin)
        Me.fraGauges.Controls.Add(Me.lblFlowMax)
        Me.fraGauges.Controls.Add(Me.lblFlowTop)
        Me.fraGauges.Controls.Add(Me.lblFlowMid)
        Me.fraGauges.Controls.Add(Me.lblFlowMin)
        Me.fraGauges.Controls.Add(Me.lblFlowH)
        Me.fraGauges.Controls.Add(Me.lblFlowVal)
        Me.fraGauges.Controls.Add(Me.lblAlarmsH)
        Me.fraGauges.Controls.Add(Me.lblPumpDisplacementH)
        Me.fraGauges.Controls.Add(Me.lblVerometerH)
        Me.fraGauges.Controls.Add(Me.lblVerometerVal)
        Me.fraGauges.Controls.Add(Me.lblTankH)
        Me.fraGauges.Controls.Add(Me.lblTankVal)
        Me.fraGauges.Controls.Add(Me.lblTankPressH)
        Me.fraGauges.Controls.Add(Me.lblPressDiffH)
        Me.fraGauges.Controls.Add(Me.lblBatteryH)
        Me.fraGauges.Controls.Add(Me.ShapeContainer1)
        Me.fraGauges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGauges.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGauges.Location = New System.Drawing.Point(12, 45)
        Me.fraGauges.Margin = New System.Windows.Forms.Padding(4)
        Me.fraGauges.Name = "fraGauges"
        Me.fraGauges.Padding = New System.Windows.Forms.Padding(0)
        Me.fraGauges.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGauges.Size = New System.Drawing.Size(902, 464)
        Me.fraGauges.TabIndex = 37
        Me.fraGauges.TabStop = False
        '
        'cprgBattery
        '
        CBlendItems1.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))}
        CBlendItems1.iPoint = New Single() {0.0!, 1.0!}
        Me.cprgBattery.BarColorBlend = CBlendItems1
        Me.cprgBattery.BarColorSolid = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cprgBattery.BarColorSolidB = System.Drawing.Color.White
        Me.cprgBattery.BarLengthValue = CType(25, Short)
        Me.cprgBattery.BarPadding = New System.Windows.Forms.Padding(0)
        Me.cprgBattery.BarStyleFill = ProgBar.ProgBarPlus.eBarStyle.Solid
        Me.cprgBattery.BarStyleLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cprgBattery.BarStyleTexture = Nothing
        Me.cprgBattery.BorderWidth = CType(1, Short)
        Me.cprgBattery.Corners.All = CType(0, Short)
        Me.cprgBattery.Corners.LowerLeft = CType(0, Short)
        Me.cprgBattery.Corners.LowerRight = CType(0, Short)
        Me.cprgBattery.Corners.UpperLeft = CType(0, Short)
        Me.cprgBattery.Corners.UpperRight = CType(0, Short)
        Me.cprgBattery.CylonInterval = CType(1, Short)
        Me.cprgBattery.CylonMove = 5.0!
        CFocalPoints1.CenterPoint = CType(resources.GetObject("CFocalPoints1.CenterPoint"), System.Drawing.PointF)
        CFocalPoints1.FocusScales = CType(resources.GetObject("CFocalPoints1.FocusScales"), System.Drawing.PointF)
        Me.cprgBattery.FocalPoints = CFocalPoints1
        Me.cprgBattery.Location = New System.Drawing.Point(600, 60)
        Me.cprgBattery.Margin = New System.Windows.Forms.Padding(4)
        Me.cprgBattery.Name = "cprgBattery"
        Me.cprgBattery.Orientation = ProgBar.ProgBarPlus.eOrientation.Vertical
        Me.cprgBattery.ShapeTextFont = New System.Drawing.Font("Arial Black", 30.0!)
        Me.cprgBattery.Size = New System.Drawing.Size(38, 182)
        Me.cprgBattery.TabIndex = 128
        Me.cprgBattery.TextFormat = "Process {1}% Done"
        '
        'cprgDiffPress
        '
        CBlendItems2.iColor = New System.Drawing.Color() {System.Drawing.Color.Navy, System.Drawing.Color.Blue}
        CBlendItems2.iPoint = New Single() {0.0!, 1.0!}
        Me.cprgDiffPress.BarColorBlend = CBlendItems2
        Me.cprgDiffPress.BarColorSolid = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cprgDiffPress.BarColorSolidB = System.Drawing.Color.White
        Me.cprgDiffPress.BarLengthValue = CType(25, Short)
        Me.cprgDiffPress.BarPadding = New System.Windows.Forms.Padding(0)
        Me.cprgDiffPress.BarStyleFill = ProgBar.ProgBarPlus.eBarStyle.Solid
        Me.cprgDiffPress.BarStyleLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cprgDiffPress.BarStyleTexture = Nothing
        Me.cprgDiffPress.BorderWidth = CType(1, Short)
        Me.cprgDiffPress.Corners.All = CType(0, Short)
        Me.cprgDiffPress.Corners.LowerLeft = CType(0, Short)
        Me.cprgDiffPress.Corners.LowerRight = CType(0, Short)
        Me.cprgDiffPress.Corners.UpperLeft = CType(0, Short)
        Me.cprgDiffPress.Corners.UpperRight = CType(0, Short)
        Me.cprgDiffPress.CylonInterval = CType(1, Short)
        Me.cprgDiffPress.CylonMove = 5.0!
        CFocalPoints2.CenterPoint = CType(resources.GetObject("CFocalPoints2.CenterPoint"), System.Drawing.PointF)
        CFocalPoints2.FocusScales = CType(resources.GetObject("CFocalPoints2.FocusScales"), System.Drawing.PointF)
        Me.cprgDiffPress.FocalPoints = CFocalPoints2
        Me.cprgDiffPress.Location = New System.Drawing.Point(504, 60)
        Me.cprgDiffPress.Margin = New System.Windows.Forms.Padding(4)
        Me.cprgDiffPress.Name = "cprgDiffPress"
        Me.cprgDiffPress.Orientation = ProgBar.ProgBarPlus.eOrientation.Vertical
        Me.cprgDiffPress.ShapeTextFont = New System.Drawing.Font("Arial Black", 30.0!)
        Me.cprgDiffPress.Size = New System.Drawing.Size(38, 182)
        Me.cprgDiffPress.TabIndex = 127
        Me.cprgDiffPress.TextFormat = "Process {1}% Done"
        '
        'cprgTankPress
        '
        CBlendItems3.iColor = New System.Drawing.Color() {System.Drawing.Color.Navy, System.Drawing.Color.Blue}
        CBlendItems3.iPoint = New Single() {0.0!, 1.0!}
        Me.cprgTankPress.BarColorBlend = CBlendItems3
        Me.cprgTankPress.BarColorSolid = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cprgTankPress.BarColorSolidB = System.Drawing.Color.White
        Me.cprgTankPress.BarLengthValue = CType(25, Short)
        Me.cprgTankPress.BarPadding = New System.Windows.Forms.Padding(0)
        Me.cprgTankPress.BarStyleFill = ProgBar.ProgBarPlus.eBarStyle.Solid
        Me.cprgTankPress.BarStyleLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cprgTankPress.BarStyleTexture = Nothing
        Me.cprgTankPress.BorderWidth = CType(1, Short)
        Me.cprgTankPress.Corners.All = CType(0, Short)
        Me.cprgTankPress.Corners.LowerLeft = CType(0, Short)
        Me.cprgTankPress.Corners.LowerRight = CType(0, Short)
        Me.cprgTankPress.Corners.UpperLeft = CType(0, Short)
        Me.cprgTankPress.Corners.UpperRight = CType(0, Short)
        Me.cprgTankPress.CylonInterval = CType(1, Short)
        Me.cprgTankPress.CylonMove = 5.0!
        CFocalPoints3.CenterPoint = CType(resources.GetObject("CFocalPoints3.CenterPoint"), System.Drawing.PointF)
        CFocalPoints3.FocusScales = CType(resources.GetObject("CFocalPoints3.FocusScales"), System.Drawing.PointF)
        Me.cprgTankPress.FocalPoints = CFocalPoints3
        Me.cprgTankPress.Location = New System.Drawing.Point(408, 60)
        Me.cprgTankPress.Margin = New System.Windows.Forms.Padding(4)
        Me.cprgTankPress.Name = "cprgTankPress"
        Me.cprgTankPress.Orientation = ProgBar.ProgBarPlus.eOrientation.Vertical
        Me.cprgTankPress.ShapeTextFont = New System.Drawing.Font("Arial Black", 30.0!)
        Me.cprgTankPress.Size = New System.Drawing.Size(38, 182)
        Me.cprgTankPress.TabIndex = 126
        Me.cprgTankPress.TextFormat = "Process {1}% Done"
        '
        'cprgTank
        '
        CBlendItems4.iColor = New System.Drawing.Color() {System.Drawing.Color.Navy, System.Drawing.Color.Blue}
        CBlendItems4.iPoint = New Single() {0.0!, 1.0!}
        Me.cprgTank.BarColorBlend = CBlendItems4
        Me.cprgTank.BarColorSolid = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cprgTank.BarColorSolidB = System.Drawing.Color.White
        Me.cprgTank.BarLengthValue = CType(25, Short)
        Me.cprgTank.BarPadding = New System.Windows.Forms.Padding(0)
        Me.cprgTank.BarStyleFill = ProgBar.ProgBarPlus.eBarStyle.Solid
        Me.cprgTank.BarStyleLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cprgTank.BarStyleTexture = Nothing
        Me.cprgTank.BorderWidth = CType(1, Short)
        Me.cprgTank.Corners.All = CType(0, Short)
        Me.cprgTank.Corners.LowerLeft = CType(0, Short)
        Me.cprgTank.Corners.LowerRight = CType(0, Short)
        Me.cprgTank.Corners.UpperLeft = CType(0, Short)
        Me.cprgTank.Corners.UpperRight = CType(0, Short)
        Me.cprgTank.CylonInterval = CType(1, Short)
        Me.cprgTank.CylonMove = 5.0!
        CFocalPoints4.CenterPoint = CType(resources.GetObject("CFocalPoints4.CenterPoint"), System.Drawing.PointF)
        CFocalPoints4.FocusScales = CType(resources.GetObject("CFocalPoints4.FocusScales"), System.Drawing.PointF)
        Me.cprgTank.FocalPoints = CFocalPoints4
        Me.cprgTank.Location = New System.Drawing.Point(312, 60)
        Me.cprgTank.Margin = New System.Windows.Forms.Padding(4)
        Me.cprgTank.Name = "cprgTank"
        Me.cprgTank.Orientation = ProgBar.ProgBarPlus.eOrientation.Vertical
        Me.cprgTank.ShapeTextFont = New System.Drawing.Font("Arial Black", 30.0!)
        Me.cprgTank.Size = New System.Drawing.Size(38, 182)
        Me.cprgTank.TabIndex = 125
        Me.cprgTank.TextFormat = "Process {1}% Done"
        '
        'cprgVerometer
        '
        CBlendItems5.iColor = New System.Drawing.Color() {System.Drawing.Color.Navy, System.Drawing.Color.Blue}
        CBlendItems5.iPoint = New Single() {0.0!, 1.0!}
        Me.cprgVerometer.BarColorBlend = CBlendItems5
        Me.cprgVerometer.BarColorSolid = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cprgVerometer.BarColorSolidB = System.Drawing.Color.White
        Me.cprgVerometer.BarLengthValue = CType(25, Short)
        Me.cprgVerometer.BarPadding = New System.Windows.Forms.Padding(0)
        Me.cprgVerometer.BarStyleFill = ProgBar.ProgBarPlus.eBarStyle.Solid
        Me.cprgVerometer.BarStyleLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cprgVerometer.BarStyleTexture = Nothing
        Me.cprgVerometer.BorderWidth = CType(1, Short)
        Me.cprgVerometer.Corners.All = CType(0, Short)
        Me.cprgVerometer.Corners.LowerLeft = CType(0, Short)
        Me.cprgVerometer.Corners.LowerRight = CType(0, Short)
        Me.cprgVerometer.Corners.UpperLeft = CType(0, Short)
        Me.cprgVerometer.Corners.UpperRight = CType(0, Short)
        Me.cprgVerometer.CylonInterval = CType(1, Short)
        Me.cprgVerometer.CylonMove = 5.0!
        CFocalPoints5.CenterPoint = CType(resources.GetObject("CFocalPoints5.CenterPoint"), System.Drawing.PointF)
        CFocalPoints5.FocusScales = CType(resources.GetObject("CFocalPoints5.FocusScales"), System.Drawing.PointF)
        Me.cprgVerometer.FocalPoints = CFocalPoints5
        Me.cprgVerometer.Location = New System.Drawing.Point(216, 60)
        Me.cprgVerometer.Margin = New System.Windows.Forms.Padding(4)
        Me.cprgVerometer.Name = "cprgVerometer"
        Me.cprgVerometer.Orientation = ProgBar.ProgBarPlus.eOrientation.Vertical
        Me.cprgVerometer.ShapeTextFont = New System.Drawing.Font("Arial Black", 30.0!)
        Me.cprgVerometer.Size = New System.Drawing.Size(38, 182)
        Me.cprgVerometer.TabIndex = 124
        Me.cprgVerometer.TextFormat = "Process {1}% Done"
        '
        'cprgFlow
        '
        CBlendItems6.iColor = New System.Drawing.Color() {System.Drawing.Color.Navy, System.Drawing.Color.Blue}
        CBlendItems6.iPoint = New Single() {0.0!, 1.0!}
        Me.cprgFlow.BarColorBlend = CBlendItems6
        Me.cprgFlow.BarColorSolid = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cprgFlow.BarColorSolidB = System.Drawing.Color.White
        Me.cprgFlow.BarLengthValue = CType(25, Short)
        Me.cprgFlow.BarPadding = New System.Windows.Forms.Padding(0)
        Me.cprgFlow.BarStyleFill = ProgBar.ProgBarPlus.eBarStyle.Solid
        Me.cprgFlow.BarStyleLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cprgFlow.BarStyleTexture = Nothing
        Me.cprgFlow.BorderWidth = CType(1, Short)
        Me.cprgFlow.Corners.All = CType(0, Short)
        Me.cprgFlow.Corners.LowerLeft = CType(0, Short)
        Me.cprgFlow.Corners.LowerRight = CType(0, Short)
        Me.cprgFlow.Corners.UpperLeft = CType(0, Short)
        Me.cprgFlow.Corners.UpperRight = CType(0, Short)
        Me.cprgFlow.CylonInterval = CType(1, Short)
        Me.cprgFlow.CylonMove = 5.0!
        CFocalPoints6.CenterPoint = CType(resources.GetObject("CFocalPoints6.CenterPoint"), System.Drawing.PointF)
        CFocalPoints6.FocusScales = CType(resources.GetObject("CFocalPoints6.FocusScales"), System.Drawing.PointF)
        Me.cprgFlow.FocalPoints = CFocalPoints6
        Me.cprgFlow.Location = New System.Drawing.Point(24, 60)
        Me.cprgFlow.Margin = New System.Windows.Forms.Padding(4)
        Me.cprgFlow.Name = "cprgFlow"
        Me.cprgFlow.Orientation = ProgBar.ProgBarPlus.eOrientation.Vertical
        Me.cprgFlow.ShapeTextFont = New System.Drawing.Font("Arial Black", 30.0!)
        Me.cprgFlow.Size = New System.Drawing.Size(38, 182)
        Me.cprgFlow.TabIndex = 123
        Me.cprgFlow.TextFormat = "Process {1}% Done"
        '
        'lblPressDiffVal
        '
        Me.lblPressDiffVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPressDiffVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressDiffVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPressDiffVal.Location = New System.Drawing.Point(492, 36)
        Me.lblPressDiffVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPressDiffVal.Name = "lblPressDiffVal"
        Me.lblPressDiffVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPressDiffVal.Size = New System.Drawing.Size(62, 26)
        Me.lblPressDiffVal.TabIndex = 40
        Me.lblPressDiffVal.Text = "XX PSI"
        Me.lblPressDiffVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBatteryVal
        '
        Me.lblBatteryVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblBatteryVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatteryVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryVal.Location = New System.Drawing.Point(588, 36)
        Me.lblBatteryVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBatteryVal.Name = "lblBatteryVal"
        Me.lblBatteryVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryVal.Size = New System.Drawing.Size(62, 26)
        Me.lblBatteryVal.TabIndex = 38
        Me.lblBatteryVal.Text = "XX.X V"
        Me.lblBatteryVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTankPressVal
        '
        Me.lblTankPressVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankPressVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankPressVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankPressVal.Location = New System.Drawing.Point(396, 36)
        Me.lblTankPressVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankPressVal.Name = "lblTankPressVal"
        Me.lblTankPressVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankPressVal.Size = New System.Drawing.Size(62, 26)
        Me.lblTankPressVal.TabIndex = 42
        Me.lblTankPressVal.Text = "XX PSI"
        Me.lblTankPressVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPumpDisplacementVal
        '
        Me.lblPumpDisplacementVal.AutoSize = True
        Me.lblPumpDisplacementVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPumpDisplacementVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPumpDisplacementVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPumpDisplacementVal.Location = New System.Drawing.Point(108, 36)
        Me.lblPumpDisplacementVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPumpDisplacementVal.Name = "lblPumpDisplacementVal"
        Me.lblPumpDisplacementVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPumpDisplacementVal.Size = New System.Drawing.Size(66, 20)
        Me.lblPumpDisplacementVal.TabIndex = 68
        Me.lblPumpDisplacementVal.Text = "X.XX cc"
        Me.lblPumpDisplacementVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cprgPumpDisp
        '
        CBlendItems7.iColor = New System.Drawing.Color() {System.Drawing.Color.Navy, System.Drawing.Color.Blue}
        CBlendItems7.iPoint = New Single() {0.0!, 1.0!}
        Me.cprgPumpDisp.BarColorBlend = CBlendItems7
        Me.cprgPumpDisp.BarColorSolid = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cprgPumpDisp.BarColorSolidB = System.Drawing.Color.White
        Me.cprgPumpDisp.BarLengthValue = CType(25, Short)
        Me.cprgPumpDisp.BarPadding = New System.Windows.Forms.Padding(0)
        Me.cprgPumpDisp.BarStyleFill = ProgBar.ProgBarPlus.eBarStyle.Solid
        Me.cprgPumpDisp.BarStyleLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cprgPumpDisp.BarStyleTexture = Nothing
        Me.cprgPumpDisp.BorderWidth = CType(1, Short)
        Me.cprgPumpDisp.Corners.All = CType(0, Short)
        Me.cprgPumpDisp.Corners.LowerLeft = CType(0, Short)
        Me.cprgPumpDisp.Corners.LowerRight = CType(0, Short)
        Me.cprgPumpDisp.Corners.UpperLeft = CType(0, Short)
        Me.cprgPumpDisp.Corners.UpperRight = CType(0, Short)
        Me.cprgPumpDisp.CylonInterval = CType(1, Short)
        Me.cprgPumpDisp.CylonMove = 5.0!
        CFocalPoints7.CenterPoint = CType(resources.GetObject("CFocalPoints7.CenterPoint"), System.Drawing.PointF)
        CFocalPoints7.FocusScales = CType(resources.GetObject("CFocalPoints7.FocusScales"), System.Drawing.PointF)
        Me.cprgPumpDisp.FocalPoints = CFocalPoints7
        Me.cprgPumpDisp.Location = New System.Drawing.Point(122, 60)
        Me.cprgPumpDisp.Margin = New System.Windows.Forms.Padding(4)
        Me.cprgPumpDisp.Name = "cprgPumpDisp"
        Me.cprgPumpDisp.Orientation = ProgBar.ProgBarPlus.eOrientation.Vertical
        Me.cprgPumpDisp.ShapeTextFont = New System.Drawing.Font("Arial Black", 30.0!)
        Me.cprgPumpDisp.Size = New System.Drawing.Size(38, 182)
        Me.cprgPumpDisp.TabIndex = 122
        Me.cprgPumpDisp.TextFormat = "Process {1}% Done"
        '
        'lbAlarms
        '
        Me.lbAlarms.BackColor = System.Drawing.SystemColors.Window
        Me.lbAlarms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAlarms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbAlarms.ItemHeight = 20
        Me.lbAlarms.Location = New System.Drawing.Point(696, 60)
        Me.lbAlarms.Margin = New System.Windows.Forms.Padding(4)
        Me.lbAlarms.Name = "lbAlarms"
        Me.lbAlarms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbAlarms.Size = New System.Drawing.Size(180, 64)
        Me.lbAlarms.Sorted = True
        Me.lbAlarms.TabIndex = 69
        Me.lbAlarms.TabStop = False
        '
        'lblTankPressMid2
        '
        Me.lblTankPressMid2.AutoSize = True
        Me.lblTankPressMid2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankPressMid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankPressMid2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankPressMid2.Location = New System.Drawing.Point(456, 108)
        Me.lblTankPressMid2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankPressMid2.Name = "lblTankPressMid2"
        Me.lblTankPressMid2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankPressMid2.Size = New System.Drawing.Size(57, 20)
        Me.lblTankPressMid2.TabIndex = 120
        Me.lblTankPressMid2.Text = "Label1"
        '
        'lblDiffPressMid2
        '
        Me.lblDiffPressMid2.AutoSize = True
        Me.lblDiffPressMid2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblDiffPressMid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiffPressMid2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDiffPressMid2.Location = New System.Drawing.Point(552, 108)
        Me.lblDiffPressMid2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDiffPressMid2.Name = "lblDiffPressMid2"
        Me.lblDiffPressMid2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDiffPressMid2.Size = New System.Drawing.Size(57, 20)
        Me.lblDiffPressMid2.TabIndex = 119
        Me.lblDiffPressMid2.Text = "Label1"
        '
        'lblPumpDispLow2
        '
        Me.lblPumpDispLow2.AutoSize = True
        Me.lblPumpDispLow2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPumpDispLow2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPumpDispLow2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPumpDispLow2.Location = New System.Drawing.Point(168, 180)
        Me.lblPumpDispLow2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPumpDispLow2.Name = "lblPumpDispLow2"
        Me.lblPumpDispLow2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPumpDispLow2.Size = New System.Drawing.Size(57, 20)
        Me.lblPumpDispLow2.TabIndex = 109
        Me.lblPumpDispLow2.Text = "Label1"
        Me.lblPumpDispLow2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDiffPressMid
        '
        Me.lblDiffPressMid.AutoSize = True
        Me.lblDiffPressMid.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblDiffPressMid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiffPressMid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDiffPressMid.Location = New System.Drawing.Point(546, 144)
        Me.lblDiffPressMid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDiffPressMid.Name = "lblDiffPressMid"
        Me.lblDiffPressMid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDiffPressMid.Size = New System.Drawing.Size(57, 20)
        Me.lblDiffPressMid.TabIndex = 88
        Me.lblDiffPressMid.Text = "Label1"
        Me.lblDiffPressMid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPumpDispHigh
        '
        Me.lblPumpDispHigh.AutoSize = True
        Me.lblPumpDispHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPumpDispHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPumpDispHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPumpDispHigh.Location = New System.Drawing.Point(168, 48)
        Me.lblPumpDispHigh.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPumpDispHigh.Name = "lblPumpDispHigh"
        Me.lblPumpDispHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPumpDispHigh.Size = New System.Drawing.Size(57, 20)
        Me.lblPumpDispHigh.TabIndex = 97
        Me.lblPumpDispHigh.Text = "Label1"
        Me.lblPumpDispHigh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPumpDispNom
        '
        Me.lblPumpDispNom.AutoSize = True
        Me.lblPumpDispNom.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPumpDispNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPumpDispNom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPumpDispNom.Location = New System.Drawing.Point(168, 96)
        Me.lblPumpDispNom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPumpDispNom.Name = "lblPumpDispNom"
        Me.lblPumpDispNom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPumpDispNom.Size = New System.Drawing.Size(57, 20)
        Me.lblPumpDispNom.TabIndex = 96
        Me.lblPumpDispNom.Text = "Label1"
        Me.lblPumpDispNom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPumpDispLow
        '
        Me.lblPumpDispLow.AutoSize = True
        Me.lblPumpDispLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPumpDispLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPumpDispLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPumpDispLow.Location = New System.Drawing.Point(168, 144)
        Me.lblPumpDispLow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPumpDispLow.Name = "lblPumpDispLow"
        Me.lblPumpDispLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPumpDispLow.Size = New System.Drawing.Size(57, 20)
        Me.lblPumpDispLow.TabIndex = 95
        Me.lblPumpDispLow.Text = "Label1"
        Me.lblPumpDispLow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPumpDispMin
        '
        Me.lblPumpDispMin.AutoSize = True
        Me.lblPumpDispMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPumpDispMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPumpDispMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPumpDispMin.Location = New System.Drawing.Point(168, 228)
        Me.lblPumpDispMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPumpDispMin.Name = "lblPumpDispMin"
        Me.lblPumpDispMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPumpDispMin.Size = New System.Drawing.Size(57, 20)
        Me.lblPumpDispMin.TabIndex = 94
        Me.lblPumpDispMin.Text = "Label1"
        Me.lblPumpDispMin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBatteryMax
        '
        Me.lblBatteryMax.AutoSize = True
        Me.lblBatteryMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblBatteryMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatteryMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryMax.Location = New System.Drawing.Point(642, 48)
        Me.lblBatteryMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBatteryMax.Name = "lblBatteryMax"
        Me.lblBatteryMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryMax.Size = New System.Drawing.Size(57, 20)
        Me.lblBatteryMax.TabIndex = 93
        Me.lblBatteryMax.Text = "Label1"
        Me.lblBatteryMax.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBatteryNom
        '
        Me.lblBatteryNom.AutoSize = True
        Me.lblBatteryNom.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblBatteryNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatteryNom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryNom.Location = New System.Drawing.Point(648, 96)
        Me.lblBatteryNom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBatteryNom.Name = "lblBatteryNom"
        Me.lblBatteryNom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryNom.Size = New System.Drawing.Size(57, 20)
        Me.lblBatteryNom.TabIndex = 92
        Me.lblBatteryNom.Text = "Label1"
        Me.lblBatteryNom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBatteryMid
        '
        Me.lblBatteryMid.AutoSize = True
        Me.lblBatteryMid.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblBatteryMid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatteryMid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryMid.Location = New System.Drawing.Point(648, 144)
        Me.lblBatteryMid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBatteryMid.Name = "lblBatteryMid"
        Me.lblBatteryMid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryMid.Size = New System.Drawing.Size(57, 20)
        Me.lblBatteryMid.TabIndex = 91
        Me.lblBatteryMid.Text = "Label1"
        Me.lblBatteryMid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBatteryMin
        '
        Me.lblBatteryMin.AutoSize = True
        Me.lblBatteryMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblBatteryMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatteryMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryMin.Location = New System.Drawing.Point(648, 228)
        Me.lblBatteryMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBatteryMin.Name = "lblBatteryMin"
        Me.lblBatteryMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryMin.Size = New System.Drawing.Size(57, 20)
        Me.lblBatteryMin.TabIndex = 90
        Me.lblBatteryMin.Text = "Label1"
        Me.lblBatteryMin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDiffPressMax
        '
        Me.lblDiffPressMax.AutoSize = True
        Me.lblDiffPressMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblDiffPressMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiffPressMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDiffPressMax.Location = New System.Drawing.Point(552, 48)
        Me.lblDiffPressMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDiffPressMax.Name = "lblDiffPressMax"
        Me.lblDiffPressMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDiffPressMax.Size = New System.Drawing.Size(57, 20)
        Me.lblDiffPressMax.TabIndex = 89
        Me.lblDiffPressMax.Text = "Label1"
        Me.lblDiffPressMax.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDiffPressMin
        '
        Me.lblDiffPressMin.AutoSize = True
        Me.lblDiffPressMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblDiffPressMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiffPressMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDiffPressMin.Location = New System.Drawing.Point(552, 228)
        Me.lblDiffPressMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDiffPressMin.Name = "lblDiffPressMin"
        Me.lblDiffPressMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDiffPressMin.Size = New System.Drawing.Size(57, 20)
        Me.lblDiffPressMin.TabIndex = 87
        Me.lblDiffPressMin.Text = "Label1"
        Me.lblDiffPressMin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTankPressMax
        '
        Me.lblTankPressMax.AutoSize = True
        Me.lblTankPressMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankPressMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankPressMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankPressMax.Location = New System.Drawing.Point(450, 48)
        Me.lblTankPressMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankPressMax.Name = "lblTankPressMax"
        Me.lblTankPressMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankPressMax.Size = New System.Drawing.Size(57, 20)
        Me.lblTankPressMax.TabIndex = 86
        Me.lblTankPressMax.Text = "Label1"
        Me.lblTankPressMax.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTankPressMid
        '
        Me.lblTankPressMid.AutoSize = True
        Me.lblTankPressMid.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankPressMid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankPressMid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankPressMid.Location = New System.Drawing.Point(456, 144)
        Me.lblTankPressMid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankPressMid.Name = "lblTankPressMid"
        Me.lblTankPressMid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankPressMid.Size = New System.Drawing.Size(57, 20)
        Me.lblTankPressMid.TabIndex = 85
        Me.lblTankPressMid.Text = "Label1"
        Me.lblTankPressMid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTankPressMin
        '
        Me.lblTankPressMin.AutoSize = True
        Me.lblTankPressMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankPressMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankPressMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankPressMin.Location = New System.Drawing.Point(450, 228)
        Me.lblTankPressMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankPressMin.Name = "lblTankPressMin"
        Me.lblTankPressMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankPressMin.Size = New System.Drawing.Size(57, 20)
        Me.lblTankPressMin.TabIndex = 84
        Me.lblTankPressMin.Text = "Label1"
        Me.lblTankPressMin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTankMax
        '
        Me.lblTankMax.AutoSize = True
        Me.lblTankMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankMax.Location = New System.Drawing.Point(372, 48)
        Me.lblTankMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankMax.Name = "lblTankMax"
        Me.lblTankMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankMax.Size = New System.Drawing.Size(57, 20)
        Me.lblTankMax.TabIndex = 83
        Me.lblTankMax.Text = "Label1"
        Me.lblTankMax.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTankMid
        '
        Me.lblTankMid.AutoSize = True
        Me.lblTankMid.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankMid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankMid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankMid.Location = New System.Drawing.Point(360, 144)
        Me.lblTankMid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankMid.Name = "lblTankMid"
        Me.lblTankMid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankMid.Size = New System.Drawing.Size(57, 20)
        Me.lblTankMid.TabIndex = 82
        Me.lblTankMid.Text = "Label1"
        Me.lblTankMid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTankMin
        '
        Me.lblTankMin.AutoSize = True
        Me.lblTankMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankMin.Location = New System.Drawing.Point(354, 228)
        Me.lblTankMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankMin.Name = "lblTankMin"
        Me.lblTankMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankMin.Size = New System.Drawing.Size(57, 20)
        Me.lblTankMin.TabIndex = 81
        Me.lblTankMin.Text = "Label1"
        Me.lblTankMin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVerometerMax
        '
        Me.lblVerometerMax.AutoSize = True
        Me.lblVerometerMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblVerometerMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerometerMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVerometerMax.Location = New System.Drawing.Point(258, 78)
        Me.lblVerometerMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerometerMax.Name = "lblVerometerMax"
        Me.lblVerometerMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVerometerMax.Size = New System.Drawing.Size(57, 20)
        Me.lblVerometerMax.TabIndex = 80
        Me.lblVerometerMax.Text = "Label4"
        Me.lblVerometerMax.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVerometerTop
        '
        Me.lblVerometerTop.AutoSize = True
        Me.lblVerometerTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblVerometerTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerometerTop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVerometerTop.Location = New System.Drawing.Point(270, 72)
        Me.lblVerometerTop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerometerTop.Name = "lblVerometerTop"
        Me.lblVerometerTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVerometerTop.Size = New System.Drawing.Size(57, 20)
        Me.lblVerometerTop.TabIndex = 79
        Me.lblVerometerTop.Text = "Label3"
        Me.lblVerometerTop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVerometerMid
        '
        Me.lblVerometerMid.AutoSize = True
        Me.lblVerometerMid.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblVerometerMid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerometerMid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVerometerMid.Location = New System.Drawing.Point(264, 144)
        Me.lblVerometerMid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerometerMid.Name = "lblVerometerMid"
        Me.lblVerometerMid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVerometerMid.Size = New System.Drawing.Size(57, 20)
        Me.lblVerometerMid.TabIndex = 78
        Me.lblVerometerMid.Text = "Label2"
        Me.lblVerometerMid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVerometerMin
        '
        Me.lblVerometerMin.AutoSize = True
        Me.lblVerometerMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblVerometerMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerometerMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVerometerMin.Location = New System.Drawing.Point(264, 228)
        Me.lblVerometerMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerometerMin.Name = "lblVerometerMin"
        Me.lblVerometerMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVerometerMin.Size = New System.Drawing.Size(57, 20)
        Me.lblVerometerMin.TabIndex = 77
        Me.lblVerometerMin.Text = "Label1"
        Me.lblVerometerMin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFlowMax
        '
        Me.lblFlowMax.AutoSize = True
        Me.lblFlowMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFlowMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowMax.Location = New System.Drawing.Point(84, 48)
        Me.lblFlowMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFlowMax.Name = "lblFlowMax"
        Me.lblFlowMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowMax.Size = New System.Drawing.Size(57, 20)
        Me.lblFlowMax.TabIndex = 76
        Me.lblFlowMax.Text = "Label4"
        Me.lblFlowMax.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFlowTop
        '
        Me.lblFlowTop.AutoSize = True
        Me.lblFlowTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFlowTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowTop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowTop.Location = New System.Drawing.Point(72, 108)
        Me.lblFlowTop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFlowTop.Name = "lblFlowTop"
        Me.lblFlowTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowTop.Size = New System.Drawing.Size(57, 20)
        Me.lblFlowTop.TabIndex = 75
        Me.lblFlowTop.Text = "Label3"
        Me.lblFlowTop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFlowMid
        '
        Me.lblFlowMid.AutoSize = True
        Me.lblFlowMid.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFlowMid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowMid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowMid.Location = New System.Drawing.Point(72, 168)
        Me.lblFlowMid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFlowMid.Name = "lblFlowMid"
        Me.lblFlowMid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowMid.Size = New System.Drawing.Size(57, 20)
        Me.lblFlowMid.TabIndex = 74
        Me.lblFlowMid.Text = "Label2"
        Me.lblFlowMid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFlowMin
        '
        Me.lblFlowMin.AutoSize = True
        Me.lblFlowMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFlowMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowMin.Location = New System.Drawing.Point(72, 228)
        Me.lblFlowMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFlowMin.Name = "lblFlowMin"
        Me.lblFlowMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowMin.Size = New System.Drawing.Size(57, 20)
        Me.lblFlowMin.TabIndex = 73
        Me.lblFlowMin.Text = "Label1"
        Me.lblFlowMin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFlowH
        '
        Me.lblFlowH.AutoSize = True
        Me.lblFlowH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFlowH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowH.Location = New System.Drawing.Point(24, 252)
        Me.lblFlowH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFlowH.Name = "lblFlowH"
        Me.lblFlowH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowH.Size = New System.Drawing.Size(42, 20)
        Me.lblFlowH.TabIndex = 72
        Me.lblFlowH.Text = "Flow"
        Me.lblFlowH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFlowVal
        '
        Me.lblFlowVal.AutoSize = True
        Me.lblFlowVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFlowVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowVal.Location = New System.Drawing.Point(26, 36)
        Me.lblFlowVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFlowVal.Name = "lblFlowVal"
        Me.lblFlowVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowVal.Size = New System.Drawing.Size(45, 20)
        Me.lblFlowVal.TabIndex = 71
        Me.lblFlowVal.Text = "XX%"
        Me.lblFlowVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAlarmsH
        '
        Me.lblAlarmsH.AutoSize = True
        Me.lblAlarmsH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblAlarmsH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmsH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmsH.Location = New System.Drawing.Point(734, 36)
        Me.lblAlarmsH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAlarmsH.Name = "lblAlarmsH"
        Me.lblAlarmsH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmsH.Size = New System.Drawing.Size(115, 20)
        Me.lblAlarmsH.TabIndex = 70
        Me.lblAlarmsH.Text = "Alarms (Active)"
        Me.lblAlarmsH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPumpDisplacementH
        '
        Me.lblPumpDisplacementH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPumpDisplacementH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPumpDisplacementH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPumpDisplacementH.Location = New System.Drawing.Point(84, 252)
        Me.lblPumpDisplacementH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPumpDisplacementH.Name = "lblPumpDisplacementH"
        Me.lblPumpDisplacementH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPumpDisplacementH.Size = New System.Drawing.Size(110, 50)
        Me.lblPumpDisplacementH.TabIndex = 67
        Me.lblPumpDisplacementH.Text = "Pump Displacement"
        Me.lblPumpDisplacementH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVerometerH
        '
        Me.lblVerometerH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblVerometerH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerometerH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVerometerH.Location = New System.Drawing.Point(192, 252)
        Me.lblVerometerH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerometerH.Name = "lblVerometerH"
        Me.lblVerometerH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVerometerH.Size = New System.Drawing.Size(80, 44)
        Me.lblVerometerH.TabIndex = 47
        Me.lblVerometerH.Text = "Verometer Level"
        Me.lblVerometerH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVerometerVal
        '
        Me.lblVerometerVal.AutoSize = True
        Me.lblVerometerVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblVerometerVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerometerVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVerometerVal.Location = New System.Drawing.Point(218, 36)
        Me.lblVerometerVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerometerVal.Name = "lblVerometerVal"
        Me.lblVerometerVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVerometerVal.Size = New System.Drawing.Size(45, 20)
        Me.lblVerometerVal.TabIndex = 46
        Me.lblVerometerVal.Text = "XX%"
        Me.lblVerometerVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTankH
        '
        Me.lblTankH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankH.Location = New System.Drawing.Point(300, 252)
        Me.lblTankH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankH.Name = "lblTankH"
        Me.lblTankH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankH.Size = New System.Drawing.Size(62, 50)
        Me.lblTankH.TabIndex = 45
        Me.lblTankH.Text = "Tank Level"
        Me.lblTankH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTankVal
        '
        Me.lblTankVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankVal.Location = New System.Drawing.Point(312, 36)
        Me.lblTankVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankVal.Name = "lblTankVal"
        Me.lblTankVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankVal.Size = New System.Drawing.Size(38, 26)
        Me.lblTankVal.TabIndex = 44
        Me.lblTankVal.Text = "XX%"
        Me.lblTankVal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTankPressH
        '
        Me.lblTankPressH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankPressH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankPressH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankPressH.Location = New System.Drawing.Point(396, 252)
        Me.lblTankPressH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTankPressH.Name = "lblTankPressH"
        Me.lblTankPressH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankPressH.Size = New System.Drawing.Size(62, 50)
        Me.lblTankPressH.TabIndex = 43
        Me.lblTankPressH.Text = "Tank Pressure"
        Me.lblTankPressH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPressDiffH
        '
        Me.lblPressDiffH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPressDiffH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressDiffH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPressDiffH.Location = New System.Drawing.Point(480, 252)
        Me.lblPressDiffH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPressDiffH.Name = "lblPressDiffH"
        Me.lblPressDiffH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPressDiffH.Size = New System.Drawing.Size(98, 50)
        Me.lblPressDiffH.TabIndex = 41
        Me.lblPressDiffH.Text = "Fill Valve Pressure"
        Me.lblPressDiffH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBatteryH
        '
        Me.lblBatteryH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblBatteryH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatteryH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBatteryH.Location = New System.Drawing.Point(588, 252)
        Me.lblBatteryH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBatteryH.Name = "lblBatteryH"
        Me.lblBatteryH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBatteryH.Size = New System.Drawing.Size(62, 26)
        Me.lblBatteryH.TabIndex = 39
        Me.lblBatteryH.Text = "Battery"
        Me.lblBatteryH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 19)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.lnTankPressMid2, Me.lnDiffPressMid2, Me.lnPumpDispLow2, Me.lnDiffPressMid, Me.lnPumpDispHigh, Me.lnPumpDispNom, Me.lnPumpDispLow, Me.lnPumpDispMin, Me.lnBatteryMax, Me.lnBatteryNom, Me.lnBatteryMid, Me.lnBatteryMin, Me.lnDiffPressMax, Me.lnDiffPressMin, Me.lnTankPressMax, Me.lnTankPressMid, Me.lnTankPressMin, Me.lnTankMax, Me.lnTankMid, Me.lnTankMin, Me.lnVerometerMax, Me.lnVerometerTop, Me.lnVerometerMid, Me.lnVerometerMin, Me.lnFlowMid, Me.lnFlowMax, Me.lnFlowTop, Me.lnFlowMin})
        Me.ShapeContainer1.Size = New System.Drawing.Size(902, 445)
        Me.ShapeContainer1.TabIndex = 121
        Me.ShapeContainer1.TabStop = False
        '
        'lnTankPressMid2
        '
        Me.lnTankPressMid2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnTankPressMid2.Name = "lnTankPressMid2"
        Me.lnTankPressMid2.X1 = 296
        Me.lnTankPressMid2.X2 = 304
        Me.lnTankPressMid2.Y1 = 67
        Me.lnTankPressMid2.Y2 = 67
        '
        'lnDiffPressMid2
        '
        Me.lnDiffPressMid2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnDiffPressMid2.Name = "lnDiffPressMid2"
        Me.lnDiffPressMid2.X1 = 360
        Me.lnDiffPressMid2.X2 = 368
        Me.lnDiffPressMid2.Y1 = 67
        Me.lnDiffPressMid2.Y2 = 67
        '
        'lnPumpDispLow2
        '
        Me.lnPumpDispLow2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnPumpDispLow2.Name = "lnPumpDispLow2"
        Me.lnPumpDispLow2.X1 = 104
        Me.lnPumpDispLow2.X2 = 120
        Me.lnPumpDispLow2.Y1 = 115
        Me.lnPumpDispLow2.Y2 = 115
        '
        'lnDiffPressMid
        '
        Me.lnDiffPressMid.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnDiffPressMid.Name = "lnDiffPressMid"
        Me.lnDiffPressMid.X1 = 360
        Me.lnDiffPressMid.X2 = 376
        Me.lnDiffPressMid.Y1 = 91
        Me.lnDiffPressMid.Y2 = 91
        '
        'lnPumpDispHigh
        '
        Me.lnPumpDispHigh.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnPumpDispHigh.Name = "lnPumpDispHigh"
        Me.lnPumpDispHigh.X1 = 104
        Me.lnPumpDispHigh.X2 = 120
        Me.lnPumpDispHigh.Y1 = 27
        Me.lnPumpDispHigh.Y2 = 27
        '
        'lnPumpDispNom
        '
        Me.lnPumpDispNom.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnPumpDispNom.Name = "lnPumpDispNom"
        Me.lnPumpDispNom.X1 = 104
        Me.lnPumpDispNom.X2 = 120
        Me.lnPumpDispNom.Y1 = 59
        Me.lnPumpDispNom.Y2 = 59
        '
        'lnPumpDispLow
        '
        Me.lnPumpDispLow.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnPumpDispLow.Name = "lnPumpDispLow"
        Me.lnPumpDispLow.X1 = 104
        Me.lnPumpDispLow.X2 = 120
        Me.lnPumpDispLow.Y1 = 91
        Me.lnPumpDispLow.Y2 = 91
        '
        'lnPumpDispMin
        '
        Me.lnPumpDispMin.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnPumpDispMin.Name = "lnPumpDispMin"
        Me.lnPumpDispMin.X1 = 104
        Me.lnPumpDispMin.X2 = 120
        Me.lnPumpDispMin.Y1 = 147
        Me.lnPumpDispMin.Y2 = 147
        '
        'lnBatteryMax
        '
        Me.lnBatteryMax.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnBatteryMax.Name = "lnBatteryMax"
        Me.lnBatteryMax.X1 = 424
        Me.lnBatteryMax.X2 = 440
        Me.lnBatteryMax.Y1 = 27
        Me.lnBatteryMax.Y2 = 27
        '
        'lnBatteryNom
        '
        Me.lnBatteryNom.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnBatteryNom.Name = "lnBatteryNom"
        Me.lnBatteryNom.X1 = 424
        Me.lnBatteryNom.X2 = 440
        Me.lnBatteryNom.Y1 = 59
        Me.lnBatteryNom.Y2 = 59
        '
        'lnBatteryMid
        '
        Me.lnBatteryMid.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnBatteryMid.Name = "lnBatteryMid"
        Me.lnBatteryMid.X1 = 424
        Me.lnBatteryMid.X2 = 440
        Me.lnBatteryMid.Y1 = 91
        Me.lnBatteryMid.Y2 = 91
        '
        'lnBatteryMin
        '
        Me.lnBatteryMin.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnBatteryMin.Name = "lnBatteryMin"
        Me.lnBatteryMin.X1 = 424
        Me.lnBatteryMin.X2 = 440
        Me.lnBatteryMin.Y1 = 147
        Me.lnBatteryMin.Y2 = 147
        '
        'lnDiffPressMax
        '
        Me.lnDiffPressMax.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnDiffPressMax.Name = "lnDiffPressMax"
        Me.lnDiffPressMax.X1 = 360
        Me.lnDiffPressMax.X2 = 376
        Me.lnDiffPressMax.Y1 = 27
        Me.lnDiffPressMax.Y2 = 27
        '
        'lnDiffPressMin
        '
        Me.lnDiffPressMin.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnDiffPressMin.Name = "lnDiffPressMin"
        Me.lnDiffPressMin.X1 = 360
        Me.lnDiffPressMin.X2 = 376
        Me.lnDiffPressMin.Y1 = 147
        Me.lnDiffPressMin.Y2 = 147
        '
        'lnTankPressMax
        '
        Me.lnTankPressMax.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnTankPressMax.Name = "lnTankPressMax"
        Me.lnTankPressMax.X1 = 296
        Me.lnTankPressMax.X2 = 312
        Me.lnTankPressMax.Y1 = 27
        Me.lnTankPressMax.Y2 = 27
        '
        'lnTankPressMid
        '
        Me.lnTankPressMid.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnTankPressMid.Name = "lnTankPressMid"
        Me.lnTankPressMid.X1 = 296
        Me.lnTankPressMid.X2 = 312
        Me.lnTankPressMid.Y1 = 91
        Me.lnTankPressMid.Y2 = 91
        '
        'lnTankPressMin
        '
        Me.lnTankPressMin.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnTankPressMin.Name = "lnTankPressMin"
        Me.lnTankPressMin.X1 = 296
        Me.lnTankPressMin.X2 = 312
        Me.lnTankPressMin.Y1 = 147
        Me.lnTankPressMin.Y2 = 147
        '
        'lnTankMax
        '
        Me.lnTankMax.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnTankMax.Name = "lnTankMax"
        Me.lnTankMax.X1 = 232
        Me.lnTankMax.X2 = 248
        Me.lnTankMax.Y1 = 27
        Me.lnTankMax.Y2 = 27
        '
        'lnTankMid
        '
        Me.lnTankMid.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnTankMid.Name = "lnTankMid"
        Me.lnTankMid.X1 = 232
        Me.lnTankMid.X2 = 240
        Me.lnTankMid.Y1 = 91
        Me.lnTankMid.Y2 = 91
        '
        'lnTankMin
        '
        Me.lnTankMin.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnTankMin.Name = "lnTankMin"
        Me.lnTankMin.X1 = 232
        Me.lnTankMin.X2 = 240
        Me.lnTankMin.Y1 = 147
        Me.lnTankMin.Y2 = 147
        '
        'lnVerometerMax
        '
        Me.lnVerometerMax.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnVerometerMax.Name = "lnVerometerMax"
        Me.lnVerometerMax.X1 = 168
        Me.lnVerometerMax.X2 = 184
        Me.lnVerometerMax.Y1 = 27
        Me.lnVerometerMax.Y2 = 27
        '
        'lnVerometerTop
        '
        Me.lnVerometerTop.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnVerometerTop.Name = "lnVerometerTop"
        Me.lnVerometerTop.X1 = 168
        Me.lnVerometerTop.X2 = 184
        Me.lnVerometerTop.Y1 = 43
        Me.lnVerometerTop.Y2 = 43
        '
        'lnVerometerMid
        '
        Me.lnVerometerMid.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnVerometerMid.Name = "lnVerometerMid"
        Me.lnVerometerMid.X1 = 168
        Me.lnVerometerMid.X2 = 184
        Me.lnVerometerMid.Y1 = 91
        Me.lnVerometerMid.Y2 = 91
        '
        'lnVerometerMin
        '
        Me.lnVerometerMin.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnVerometerMin.Name = "lnVerometerMin"
        Me.lnVerometerMin.X1 = 168
        Me.lnVerometerMin.X2 = 184
        Me.lnVerometerMin.Y1 = 147
        Me.lnVerometerMin.Y2 = 147
        '
        'lnFlowMid
        '
        Me.lnFlowMid.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnFlowMid.Name = "lnFlowMid"
        Me.lnFlowMid.X1 = 40
        Me.lnFlowMid.X2 = 56
        Me.lnFlowMid.Y1 = 107
        Me.lnFlowMid.Y2 = 107
        '
        'lnFlowMax
        '
        Me.lnFlowMax.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnFlowMax.Enabled = False
        Me.lnFlowMax.Name = "lnFlowMax"
        Me.lnFlowMax.Visible = False
        Me.lnFlowMax.X1 = 40
        Me.lnFlowMax.X2 = 56
        Me.lnFlowMax.Y1 = 27
        Me.lnFlowMax.Y2 = 27
        '
        'lnFlowTop
        '
        Me.lnFlowTop.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnFlowTop.Name = "lnFlowTop"
        Me.lnFlowTop.X1 = 40
        Me.lnFlowTop.X2 = 56
        Me.lnFlowTop.Y1 = 67
        Me.lnFlowTop.Y2 = 67
        '
        'lnFlowMin
        '
        Me.lnFlowMin.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lnFlowMin.Name = "lnFlowMin"
        Me.lnFlowMin.X1 = 40
        Me.lnFlowMin.X2 = 56
        Me.lnFlowMin.Y1 = 147
        Me.lnFlowMin.Y2 = 147
        '
        'fraStats
        '
        Me.fraStats.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.fraStats.Controls.Add(Me.cmdSwitch)
        Me.fraStats.Controls.Add(Me.cmdStopFill)
        Me.fraStats.Controls.Add(Me.cmdExitStandby)
        Me.fraStats.Controls.Add(Me.cmdStartPump)
        Me.fraStats.Controls.Add(Me.cmdDetails)
        Me.fraStats.Controls.Add(Me.cmdModule)
        Me.fraStats.Controls.Add(Me.cmdFill)
        Me.fraStats.Controls.Add(Me.cmdStandby)
        Me.fraStats.Controls.Add(Me.cmdStopPump)
        Me.fraStats.Controls.Add(Me.cmdConnect)
        Me.fraStats.Controls.Add(Me.cmdDisconnect)
        Me.fraStats.Controls.Add(Me.cmdReset)
        Me.fraStats.Controls.Add(Me.lblStrokeRate)
        Me.fraStats.Controls.Add(Me.lblStrokeRateH)
        Me.fraStats.Controls.Add(Me.lblUnitName)
        Me.fraStats.Controls.Add(Me.lblConnection)
        Me.fraStats.Controls.Add(Me.lblUnitNameH)
        Me.fraStats.Controls.Add(Me.lblConnectionH)
        Me.fraStats.Controls.Add(Me.lblSysLocation)
        Me.fraStats.Controls.Add(Me.lblSysLocationH)
        Me.fraStats.Controls.Add(Me.lblTimeToStroke)
        Me.fraStats.Controls.Add(Me.lblTimeToStrokeH)
        Me.fraStats.Controls.Add(Me.lblRemoteInhibit)
        Me.fraStats.Controls.Add(Me.lblModulePresent)
        Me.fraStats.Controls.Add(Me.lblSysStatusH)
        Me.fraStats.Controls.Add(Me.lblSysStatus)
        Me.fraStats.Controls.Add(Me.lblSysModelH)
        Me.fraStats.Controls.Add(Me.lblSysModel)
        Me.fraStats.Controls.Add(Me.lblSysSerNumH)
        Me.fraStats.Controls.Add(Me.lblSysSerNum)
        Me.fraStats.Controls.Add(Me.lblSysTimeH)
        Me.fraStats.Controls.Add(Me.lblSysTime)
        Me.fraStats.Controls.Add(Me.lblSysDate)
        Me.fraStats.Controls.Add(Me.lblSysDateH)
        Me.fraStats.Controls.Add(Me.lblSysStrokeCountH)
        Me.fraStats.Controls.Add(Me.lblSysStrokeCount)
        Me.fraStats.Controls.Add(Me.lblSysConfigH)
        Me.fraStats.Controls.Add(Me.lblSysConfig)
        Me.fraStats.Controls.Add(Me.lblTotOdorantInj)
        Me.fraStats.Controls.Add(Me.lblTotOdorantInjH)
        Me.fraStats.Controls.Add(Me.lblModulePresentH)
        Me.fraStats.Controls.Add(Me.lblRemoteInhibitH)
        Me.fraStats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStats.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStats.Location = New System.Drawing.Point(12, 420)
        Me.fraStats.Margin = New System.Windows.Forms.Padding(4)
        Me.fraStats.Name = "fraStats"
        Me.fraStats.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStats.Size = New System.Drawing.Size(902, 416)
        Me.fraStats.TabIndex = 48
        '
        'cmdSwitch
        '
        Me.cmdSwitch.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdSwitch.FlatAppearance.BorderSize = 0
        Me.cmdSwitch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSwitch.ForeColor = System.Drawing.Color.White
        Me.cmdSwitch.Location = New System.Drawing.Point(780, 24)
        Me.cmdSwitch.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSwitch.Name = "cmdSwitch"
        Me.cmdSwitch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSwitch.Size = New System.Drawing.Size(110, 50)
        Me.cmdSwitch.TabIndex = 118
        Me.cmdSwitch.Text = "Switch"
        Me.cmdSwitch.UseVisualStyleBackColor = False
        '
        'cmdStopFill
        '
        Me.cmdStopFill.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdStopFill.FlatAppearance.BorderSize = 0
        Me.cmdStopFill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStopFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStopFill.ForeColor = System.Drawing.Color.White
        Me.cmdStopFill.Location = New System.Drawing.Point(780, 84)
        Me.cmdStopFill.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdStopFill.Name = "cmdStopFill"
        Me.cmdStopFill.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStopFill.Size = New System.Drawing.Size(110, 50)
        Me.cmdStopFill.TabIndex = 8
        Me.cmdStopFill.Text = "Stop Fill"
        Me.cmdStopFill.UseVisualStyleBackColor = False
        '
        'cmdExitStandby
        '
        Me.cmdExitStandby.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdExitStandby.FlatAppearance.BorderSize = 0
        Me.cmdExitStandby.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExitStandby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExitStandby.ForeColor = System.Drawing.Color.White
        Me.cmdExitStandby.Location = New System.Drawing.Point(636, 144)
        Me.cmdExitStandby.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExitStandby.Name = "cmdExitStandby"
        Me.cmdExitStandby.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExitStandby.Size = New System.Drawing.Size(110, 51)
        Me.cmdExitStandby.TabIndex = 5
        Me.cmdExitStandby.Text = "Exit Standby"
        Me.cmdExitStandby.UseVisualStyleBackColor = False
        '
        'cmdStartPump
        '
        Me.cmdStartPump.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdStartPump.FlatAppearance.BorderSize = 0
        Me.cmdStartPump.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStartPump.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartPump.ForeColor = System.Drawing.Color.White
        Me.cmdStartPump.Location = New System.Drawing.Point(648, 84)
        Me.cmdStartPump.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdStartPump.Name = "cmdStartPump"
        Me.cmdStartPump.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStartPump.Size = New System.Drawing.Size(110, 50)
        Me.cmdStartPump.TabIndex = 2
        Me.cmdStartPump.Text = "Start Pump"
        Me.cmdStartPump.UseVisualStyleBackColor = False
        '
        'cmdDetails
        '
        Me.cmdDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdDetails.FlatAppearance.BorderSize = 0
        Me.cmdDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDetails.ForeColor = System.Drawing.Color.White
        Me.cmdDetails.Location = New System.Drawing.Point(768, 204)
        Me.cmdDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDetails.Name = "cmdDetails"
        Me.cmdDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDetails.Size = New System.Drawing.Size(110, 50)
        Me.cmdDetails.TabIndex = 10
        Me.cmdDetails.Text = "Params ->>"
        Me.cmdDetails.UseVisualStyleBackColor = False
        '
        'cmdModule
        '
        Me.cmdModule.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdModule.FlatAppearance.BorderSize = 0
        Me.cmdModule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModule.ForeColor = System.Drawing.Color.White
        Me.cmdModule.Location = New System.Drawing.Point(768, 144)
        Me.cmdModule.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdModule.Name = "cmdModule"
        Me.cmdModule.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModule.Size = New System.Drawing.Size(110, 50)
        Me.cmdModule.TabIndex = 9
        Me.cmdModule.Text = "Module"
        Me.cmdModule.UseVisualStyleBackColor = False
        '
        'cmdFill
        '
        Me.cmdFill.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdFill.FlatAppearance.BorderSize = 0
        Me.cmdFill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFill.ForeColor = System.Drawing.Color.White
        Me.cmdFill.Location = New System.Drawing.Point(768, 84)
        Me.cmdFill.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdFill.Name = "cmdFill"
        Me.cmdFill.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFill.Size = New System.Drawing.Size(110, 50)
        Me.cmdFill.TabIndex = 7
        Me.cmdFill.Text = "Fill Verom."
        Me.cmdFill.UseVisualStyleBackColor = False
        '
        'cmdStandby
        '
        Me.cmdStandby.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdStandby.FlatAppearance.BorderSize = 0
        Me.cmdStandby.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStandby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStandby.ForeColor = System.Drawing.Color.White
        Me.cmdStandby.Location = New System.Drawing.Point(648, 144)
        Me.cmdStandby.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdStandby.Name = "cmdStandby"
        Me.cmdStandby.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStandby.Size = New System.Drawing.Size(110, 50)
        Me.cmdStandby.TabIndex = 4
        Me.cmdStandby.Text = "Standby"
        Me.cmdStandby.UseVisualStyleBackColor = False
        '
        'cmdStopPump
        '
        Me.cmdStopPump.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdStopPump.FlatAppearance.BorderSize = 0
        Me.cmdStopPump.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStopPump.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStopPump.ForeColor = System.Drawing.Color.White
        Me.cmdStopPump.Location = New System.Drawing.Point(636, 84)
        Me.cmdStopPump.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdStopPump.Name = "cmdStopPump"
        Me.cmdStopPump.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStopPump.Size = New System.Drawing.Size(110, 50)
        Me.cmdStopPump.TabIndex = 3
        Me.cmdStopPump.Text = "Stop Pump"
        Me.cmdStopPump.UseVisualStyleBackColor = False
        '
        'cmdConnect
        '
        Me.cmdConnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdConnect.FlatAppearance.BorderSize = 0
        Me.cmdConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConnect.ForeColor = System.Drawing.Color.White
        Me.cmdConnect.Location = New System.Drawing.Point(660, 24)
        Me.cmdConnect.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdConnect.Size = New System.Drawing.Size(110, 50)
        Me.cmdConnect.TabIndex = 0
        Me.cmdConnect.Text = "Connect"
        Me.cmdConnect.UseVisualStyleBackColor = False
        '
        'cmdDisconnect
        '
        Me.cmdDisconnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdDisconnect.FlatAppearance.BorderSize = 0
        Me.cmdDisconnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDisconnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDisconnect.ForeColor = System.Drawing.Color.White
        Me.cmdDisconnect.Location = New System.Drawing.Point(648, 24)
        Me.cmdDisconnect.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDisconnect.Name = "cmdDisconnect"
        Me.cmdDisconnect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDisconnect.Size = New System.Drawing.Size(110, 50)
        Me.cmdDisconnect.TabIndex = 1
        Me.cmdDisconnect.Text = "Disconnect"
        Me.cmdDisconnect.UseVisualStyleBackColor = False
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdReset.FlatAppearance.BorderSize = 0
        Me.cmdReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.ForeColor = System.Drawing.Color.White
        Me.cmdReset.Location = New System.Drawing.Point(648, 204)
        Me.cmdReset.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.Size = New System.Drawing.Size(110, 50)
        Me.cmdReset.TabIndex = 6
        Me.cmdReset.Text = "Reset Item"
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'lblStrokeRate
        '
        Me.lblStrokeRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblStrokeRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStrokeRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrokeRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStrokeRate.Location = New System.Drawing.Point(456, 48)
        Me.lblStrokeRate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStrokeRate.Name = "lblStrokeRate"
        Me.lblStrokeRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStrokeRate.Size = New System.Drawing.Size(122, 26)
        Me.lblStrokeRate.TabIndex = 117
        '
        'lblStrokeRateH
        '
        Me.lblStrokeRateH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblStrokeRateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrokeRateH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStrokeRateH.Location = New System.Drawing.Point(324, 48)
        Me.lblStrokeRateH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStrokeRateH.Name = "lblStrokeRateH"
        Me.lblStrokeRateH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStrokeRateH.Size = New System.Drawing.Size(122, 26)
        Me.lblStrokeRateH.TabIndex = 116
        Me.lblStrokeRateH.Text = "Stroke Interval:"
        Me.lblStrokeRateH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnitName
        '
        Me.lblUnitName.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblUnitName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUnitName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnitName.Location = New System.Drawing.Point(156, 48)
        Me.lblUnitName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitName.Name = "lblUnitName"
        Me.lblUnitName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnitName.Size = New System.Drawing.Size(122, 26)
        Me.lblUnitName.TabIndex = 115
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblConnection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConnection.Location = New System.Drawing.Point(156, 24)
        Me.lblConnection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConnection.Size = New System.Drawing.Size(122, 26)
        Me.lblConnection.TabIndex = 114
        '
        'lblUnitNameH
        '
        Me.lblUnitNameH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblUnitNameH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitNameH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnitNameH.Location = New System.Drawing.Point(36, 48)
        Me.lblUnitNameH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitNameH.Name = "lblUnitNameH"
        Me.lblUnitNameH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnitNameH.Size = New System.Drawing.Size(110, 26)
        Me.lblUnitNameH.TabIndex = 113
        Me.lblUnitNameH.Text = "Unit Name:"
        Me.lblUnitNameH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblConnectionH
        '
        Me.lblConnectionH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblConnectionH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectionH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConnectionH.Location = New System.Drawing.Point(36, 24)
        Me.lblConnectionH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConnectionH.Name = "lblConnectionH"
        Me.lblConnectionH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConnectionH.Size = New System.Drawing.Size(110, 26)
        Me.lblConnectionH.TabIndex = 112
        Me.lblConnectionH.Text = "Connection:"
        Me.lblConnectionH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSysLocation
        '
        Me.lblSysLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysLocation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSysLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysLocation.Location = New System.Drawing.Point(156, 84)
        Me.lblSysLocation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysLocation.Name = "lblSysLocation"
        Me.lblSysLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysLocation.Size = New System.Drawing.Size(122, 26)
        Me.lblSysLocation.TabIndex = 111
        '
        'lblSysLocationH
        '
        Me.lblSysLocationH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysLocationH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysLocationH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysLocationH.Location = New System.Drawing.Point(48, 84)
        Me.lblSysLocationH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysLocationH.Name = "lblSysLocationH"
        Me.lblSysLocationH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysLocationH.Size = New System.Drawing.Size(98, 26)
        Me.lblSysLocationH.TabIndex = 110
        Me.lblSysLocationH.Text = "Location:"
        Me.lblSysLocationH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTimeToStroke
        '
        Me.lblTimeToStroke.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTimeToStroke.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTimeToStroke.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeToStroke.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeToStroke.Location = New System.Drawing.Point(456, 24)
        Me.lblTimeToStroke.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTimeToStroke.Name = "lblTimeToStroke"
        Me.lblTimeToStroke.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeToStroke.Size = New System.Drawing.Size(122, 26)
        Me.lblTimeToStroke.TabIndex = 101
        '
        'lblTimeToStrokeH
        '
        Me.lblTimeToStrokeH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTimeToStrokeH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeToStrokeH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeToStrokeH.Location = New System.Drawing.Point(324, 24)
        Me.lblTimeToStrokeH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTimeToStrokeH.Name = "lblTimeToStrokeH"
        Me.lblTimeToStrokeH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeToStrokeH.Size = New System.Drawing.Size(122, 26)
        Me.lblTimeToStrokeH.TabIndex = 100
        Me.lblTimeToStrokeH.Text = "Next Stroke:"
        Me.lblTimeToStrokeH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRemoteInhibit
        '
        Me.lblRemoteInhibit.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblRemoteInhibit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRemoteInhibit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemoteInhibit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRemoteInhibit.Location = New System.Drawing.Point(456, 228)
        Me.lblRemoteInhibit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRemoteInhibit.Name = "lblRemoteInhibit"
        Me.lblRemoteInhibit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRemoteInhibit.Size = New System.Drawing.Size(122, 26)
        Me.lblRemoteInhibit.TabIndex = 99
        Me.lblRemoteInhibit.Visible = False
        '
        'lblModulePresent
        '
        Me.lblModulePresent.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblModulePresent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblModulePresent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModulePresent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModulePresent.Location = New System.Drawing.Point(456, 204)
        Me.lblModulePresent.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblModulePresent.Name = "lblModulePresent"
        Me.lblModulePresent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModulePresent.Size = New System.Drawing.Size(122, 26)
        Me.lblModulePresent.TabIndex = 98
        '
        'lblSysStatusH
        '
        Me.lblSysStatusH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysStatusH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysStatusH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysStatusH.Location = New System.Drawing.Point(36, 168)
        Me.lblSysStatusH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysStatusH.Name = "lblSysStatusH"
        Me.lblSysStatusH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysStatusH.Size = New System.Drawing.Size(110, 26)
        Me.lblSysStatusH.TabIndex = 66
        Me.lblSysStatusH.Text = "System Status:"
        Me.lblSysStatusH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSysStatus
        '
        Me.lblSysStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSysStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysStatus.Location = New System.Drawing.Point(156, 168)
        Me.lblSysStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysStatus.Name = "lblSysStatus"
        Me.lblSysStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysStatus.Size = New System.Drawing.Size(122, 26)
        Me.lblSysStatus.TabIndex = 65
        Me.lblSysStatus.Text = "No connection"
        '
        'lblSysModelH
        '
        Me.lblSysModelH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysModelH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysModelH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysModelH.Location = New System.Drawing.Point(84, 108)
        Me.lblSysModelH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysModelH.Name = "lblSysModelH"
        Me.lblSysModelH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysModelH.Size = New System.Drawing.Size(62, 26)
        Me.lblSysModelH.TabIndex = 64
        Me.lblSysModelH.Text = "Model:"
        Me.lblSysModelH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSysModel
        '
        Me.lblSysModel.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysModel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSysModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysModel.Location = New System.Drawing.Point(156, 108)
        Me.lblSysModel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysModel.Name = "lblSysModel"
        Me.lblSysModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysModel.Size = New System.Drawing.Size(122, 26)
        Me.lblSysModel.TabIndex = 63
        '
        'lblSysSerNumH
        '
        Me.lblSysSerNumH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysSerNumH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysSerNumH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysSerNumH.Location = New System.Drawing.Point(72, 132)
        Me.lblSysSerNumH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysSerNumH.Name = "lblSysSerNumH"
        Me.lblSysSerNumH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysSerNumH.Size = New System.Drawing.Size(74, 26)
        Me.lblSysSerNumH.TabIndex = 62
        Me.lblSysSerNumH.Text = "Serial #:"
        Me.lblSysSerNumH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSysSerNum
        '
        Me.lblSysSerNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysSerNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSysSerNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysSerNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysSerNum.Location = New System.Drawing.Point(156, 132)
        Me.lblSysSerNum.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysSerNum.Name = "lblSysSerNum"
        Me.lblSysSerNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysSerNum.Size = New System.Drawing.Size(122, 26)
        Me.lblSysSerNum.TabIndex = 61
        '
        'lblSysTimeH
        '
        Me.lblSysTimeH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysTimeH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysTimeH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysTimeH.Location = New System.Drawing.Point(324, 144)
        Me.lblSysTimeH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysTimeH.Name = "lblSysTimeH"
        Me.lblSysTimeH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysTimeH.Size = New System.Drawing.Size(122, 26)
        Me.lblSysTimeH.TabIndex = 60
        Me.lblSysTimeH.Text = "Controller Time:"
        Me.lblSysTimeH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSysTime
        '
        Me.lblSysTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSysTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysTime.Location = New System.Drawing.Point(456, 144)
        Me.lblSysTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysTime.Name = "lblSysTime"
        Me.lblSysTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysTime.Size = New System.Drawing.Size(122, 26)
        Me.lblSysTime.TabIndex = 59
        '
        'lblSysDate
        '
        Me.lblSysDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSysDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysDate.Location = New System.Drawing.Point(456, 168)
        Me.lblSysDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysDate.Name = "lblSysDate"
        Me.lblSysDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysDate.Size = New System.Drawing.Size(122, 26)
        Me.lblSysDate.TabIndex = 58
        '
        'lblSysDateH
        '
        Me.lblSysDateH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysDateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysDateH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysDateH.Location = New System.Drawing.Point(408, 168)
        Me.lblSysDateH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysDateH.Name = "lblSysDateH"
        Me.lblSysDateH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysDateH.Size = New System.Drawing.Size(38, 26)
        Me.lblSysDateH.TabIndex = 57
        Me.lblSysDateH.Text = "Date:"
        Me.lblSysDateH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSysStrokeCountH
        '
        Me.lblSysStrokeCountH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysStrokeCountH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysStrokeCountH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysStrokeCountH.Location = New System.Drawing.Point(312, 84)
        Me.lblSysStrokeCountH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysStrokeCountH.Name = "lblSysStrokeCountH"
        Me.lblSysStrokeCountH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysStrokeCountH.Size = New System.Drawing.Size(134, 26)
        Me.lblSysStrokeCountH.TabIndex = 56
        Me.lblSysStrokeCountH.Text = "Strokes Signaled:"
        Me.lblSysStrokeCountH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSysStrokeCount
        '
        Me.lblSysStrokeCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysStrokeCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSysStrokeCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysStrokeCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysStrokeCount.Location = New System.Drawing.Point(456, 84)
        Me.lblSysStrokeCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysStrokeCount.Name = "lblSysStrokeCount"
        Me.lblSysStrokeCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysStrokeCount.Size = New System.Drawing.Size(122, 26)
        Me.lblSysStrokeCount.TabIndex = 55
        '
        'lblSysConfigH
        '
        Me.lblSysConfigH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysConfigH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysConfigH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysConfigH.Location = New System.Drawing.Point(36, 204)
        Me.lblSysConfigH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysConfigH.Name = "lblSysConfigH"
        Me.lblSysConfigH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysConfigH.Size = New System.Drawing.Size(122, 26)
        Me.lblSysConfigH.TabIndex = 54
        Me.lblSysConfigH.Text = "System Config:"
        Me.lblSysConfigH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSysConfig
        '
        Me.lblSysConfig.AutoSize = True
        Me.lblSysConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSysConfig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSysConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysConfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysConfig.Location = New System.Drawing.Point(156, 204)
        Me.lblSysConfig.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSysConfig.Name = "lblSysConfig"
        Me.lblSysConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysConfig.Size = New System.Drawing.Size(2, 22)
        Me.lblSysConfig.TabIndex = 53
        '
        'lblTotOdorantInj
        '
        Me.lblTotOdorantInj.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTotOdorantInj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotOdorantInj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotOdorantInj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotOdorantInj.Location = New System.Drawing.Point(456, 108)
        Me.lblTotOdorantInj.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotOdorantInj.Name = "lblTotOdorantInj"
        Me.lblTotOdorantInj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotOdorantInj.Size = New System.Drawing.Size(122, 26)
        Me.lblTotOdorantInj.TabIndex = 52
        '
        'lblTotOdorantInjH
        '
        Me.lblTotOdorantInjH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTotOdorantInjH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotOdorantInjH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotOdorantInjH.Location = New System.Drawing.Point(312, 108)
        Me.lblTotOdorantInjH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotOdorantInjH.Name = "lblTotOdorantInjH"
        Me.lblTotOdorantInjH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotOdorantInjH.Size = New System.Drawing.Size(134, 26)
        Me.lblTotOdorantInjH.TabIndex = 51
        Me.lblTotOdorantInjH.Text = "Odorant Injected:"
        Me.lblTotOdorantInjH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblModulePresentH
        '
        Me.lblModulePresentH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblModulePresentH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModulePresentH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModulePresentH.Location = New System.Drawing.Point(312, 204)
        Me.lblModulePresentH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblModulePresentH.Name = "lblModulePresentH"
        Me.lblModulePresentH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModulePresentH.Size = New System.Drawing.Size(134, 26)
        Me.lblModulePresentH.TabIndex = 50
        Me.lblModulePresentH.Text = "Module Present?"
        Me.lblModulePresentH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRemoteInhibitH
        '
        Me.lblRemoteInhibitH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblRemoteInhibitH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemoteInhibitH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRemoteInhibitH.Location = New System.Drawing.Point(324, 228)
        Me.lblRemoteInhibitH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRemoteInhibitH.Name = "lblRemoteInhibitH"
        Me.lblRemoteInhibitH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRemoteInhibitH.Size = New System.Drawing.Size(122, 26)
        Me.lblRemoteInhibitH.TabIndex = 49
        Me.lblRemoteInhibitH.Text = "Remote Inhibit?"
        Me.lblRemoteInhibitH.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblRemoteInhibitH.Visible = False
        '
        'fraEventLogView
        '
        Me.fraEventLogView.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraEventLogView.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.fraEventLogView.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.fraEventLogView.Controls.Add(Me.lvEventLog)
        Me.fraEventLogView.Controls.Add(Me.lblHiInjRate)
        Me.fraEventLogView.Controls.Add(Me.lblHiInjRateH)
        Me.fraEventLogView.Controls.Add(Me.lblLowInjRate)
        Me.fraEventLogView.Controls.Add(Me.lblLowInjRateH)
        Me.fraEventLogView.Controls.Add(Me.lblTotalOdorant)
        Me.fraEventLogView.Controls.Add(Me.lblTotalOdorantH)
        Me.fraEventLogView.Controls.Add(Me.lblAvgInjRate)
        Me.fraEventLogView.Controls.Add(Me.lblAvgInjRateH)
        Me.fraEventLogView.Controls.Add(Me.lblEventEnd)
        Me.fraEventLogView.Controls.Add(Me.lblEventEndH)
        Me.fraEventLogView.Controls.Add(Me.lblEventStart)
        Me.fraEventLogView.Controls.Add(Me.lblEventStartH)
        Me.fraEventLogView.Controls.Add(Me.lblAlarmCt)
        Me.fraEventLogView.Controls.Add(Me.lblAlarmCtH)
        Me.fraEventLogView.Controls.Add(Me.lblLogEnd)
        Me.fraEventLogView.Controls.Add(Me.lblLogEndH)
        Me.fraEventLogView.Controls.Add(Me.lblLogStart)
        Me.fraEventLogView.Controls.Add(Me.lblLogStartH)
        Me.fraEventLogView.Controls.Add(Me.lblSerNum)
        Me.fraEventLogView.Controls.Add(Me.lblSerNumH)
        Me.fraEventLogView.Controls.Add(Me.lblLocation)
        Me.fraEventLogView.Controls.Add(Me.lblLocationH)
        Me.fraEventLogView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEventLogView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEventLogView.Location = New System.Drawing.Point(1044, 142)
        Me.fraEventLogView.Margin = New System.Windows.Forms.Padding(30)
        Me.fraEventLogView.Name = "fraEventLogView"
        Me.fraEventLogView.Padding = New System.Windows.Forms.Padding(45)
        Me.fraEventLogView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEventLogView.Size = New System.Drawing.Size(938, 650)
        Me.fraEventLogView.TabIndex = 12
        Me.fraEventLogView.TabStop = False
        Me.fraEventLogView.Text = "Event/Odorization Log"
        '
        'lvEventLog
        '
        Me.lvEventLog.BackColor = System.Drawing.SystemColors.Window
        Me.lvEventLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvEventLog.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvEventLog.FullRowSelect = True
        Me.lvEventLog.HideSelection = False
        Me.lvEventLog.Location = New System.Drawing.Point(12, 108)
        Me.lvEventLog.Margin = New System.Windows.Forms.Padding(4)
        Me.lvEventLog.Name = "lvEventLog"
        Me.lvEventLog.OwnerDraw = True
        Me.lvEventLog.Size = New System.Drawing.Size(912, 384)
        Me.lvEventLog.TabIndex = 13
        Me.lvEventLog.UseCompatibleStateImageBehavior = False
        '
        'lblHiInjRate
        '
        Me.lblHiInjRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblHiInjRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHiInjRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHiInjRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHiInjRate.Location = New System.Drawing.Point(720, 576)
        Me.lblHiInjRate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHiInjRate.Name = "lblHiInjRate"
        Me.lblHiInjRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHiInjRate.Size = New System.Drawing.Size(206, 26)
        Me.lblHiInjRate.TabIndex = 35
        '
        'lblHiInjRateH
        '
        Me.lblHiInjRateH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblHiInjRateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHiInjRateH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHiInjRateH.Location = New System.Drawing.Point(564, 576)
        Me.lblHiInjRateH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHiInjRateH.Name = "lblHiInjRateH"
        Me.lblHiInjRateH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHiInjRateH.Size = New System.Drawing.Size(146, 26)
        Me.lblHiInjRateH.TabIndex = 34
        Me.lblHiInjRateH.Text = "High Injection Rate:"
        '
        'lblLowInjRate
        '
        Me.lblLowInjRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLowInjRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLowInjRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowInjRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLowInjRate.Location = New System.Drawing.Point(720, 540)
        Me.lblLowInjRate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLowInjRate.Name = "lblLowInjRate"
        Me.lblLowInjRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLowInjRate.Size = New System.Drawing.Size(206, 26)
        Me.lblLowInjRate.TabIndex = 33
        '
        'lblLowInjRateH
        '
        Me.lblLowInjRateH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLowInjRateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowInjRateH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLowInjRateH.Location = New System.Drawing.Point(564, 540)
        Me.lblLowInjRateH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLowInjRateH.Name = "lblLowInjRateH"
        Me.lblLowInjRateH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLowInjRateH.Size = New System.Drawing.Size(146, 26)
        Me.lblLowInjRateH.TabIndex = 32
        Me.lblLowInjRateH.Text = "Low Injection Rate:"
        '
        'lblTotalOdorant
        '
        Me.lblTotalOdorant.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTotalOdorant.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalOdorant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalOdorant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalOdorant.Location = New System.Drawing.Point(720, 612)
        Me.lblTotalOdorant.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotalOdorant.Name = "lblTotalOdorant"
        Me.lblTotalOdorant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalOdorant.Size = New System.Drawing.Size(206, 26)
        Me.lblTotalOdorant.TabIndex = 31
        '
        'lblTotalOdorantH
        '
        Me.lblTotalOdorantH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTotalOdorantH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalOdorantH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalOdorantH.Location = New System.Drawing.Point(540, 612)
        Me.lblTotalOdorantH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotalOdorantH.Name = "lblTotalOdorantH"
        Me.lblTotalOdorantH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalOdorantH.Size = New System.Drawing.Size(170, 26)
        Me.lblTotalOdorantH.TabIndex = 30
        Me.lblTotalOdorantH.Text = "Total Odorant Used:"
        '
        'lblAvgInjRate
        '
        Me.lblAvgInjRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblAvgInjRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAvgInjRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvgInjRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAvgInjRate.Location = New System.Drawing.Point(720, 504)
        Me.lblAvgInjRate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAvgInjRate.Name = "lblAvgInjRate"
        Me.lblAvgInjRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAvgInjRate.Size = New System.Drawing.Size(206, 26)
        Me.lblAvgInjRate.TabIndex = 29
        '
        'lblAvgInjRateH
        '
        Me.lblAvgInjRateH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblAvgInjRateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvgInjRateH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAvgInjRateH.Location = New System.Drawing.Point(540, 504)
        Me.lblAvgInjRateH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAvgInjRateH.Name = "lblAvgInjRateH"
        Me.lblAvgInjRateH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAvgInjRateH.Size = New System.Drawing.Size(170, 26)
        Me.lblAvgInjRateH.TabIndex = 28
        Me.lblAvgInjRateH.Text = "Avg. Injection Rate:"
        '
        'lblEventEnd
        '
        Me.lblEventEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblEventEnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEventEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEventEnd.Location = New System.Drawing.Point(492, 72)
        Me.lblEventEnd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEventEnd.Name = "lblEventEnd"
        Me.lblEventEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEventEnd.Size = New System.Drawing.Size(206, 26)
        Me.lblEventEnd.TabIndex = 27
        '
        'lblEventEndH
        '
        Me.lblEventEndH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblEventEndH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventEndH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEventEndH.Location = New System.Drawing.Point(446, 72)
        Me.lblEventEndH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEventEndH.Name = "lblEventEndH"
        Me.lblEventEndH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEventEndH.Size = New System.Drawing.Size(36, 20)
        Me.lblEventEndH.TabIndex = 26
        Me.lblEventEndH.Text = "To:"
        Me.lblEventEndH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEventStart
        '
        Me.lblEventStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblEventStart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEventStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEventStart.Location = New System.Drawing.Point(168, 72)
        Me.lblEventStart.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEventStart.Name = "lblEventStart"
        Me.lblEventStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEventStart.Size = New System.Drawing.Size(206, 26)
        Me.lblEventStart.TabIndex = 25
        '
        'lblEventStartH
        '
        Me.lblEventStartH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblEventStartH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventStartH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEventStartH.Location = New System.Drawing.Point(106, 72)
        Me.lblEventStartH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEventStartH.Name = "lblEventStartH"
        Me.lblEventStartH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEventStartH.Size = New System.Drawing.Size(51, 20)
        Me.lblEventStartH.TabIndex = 24
        Me.lblEventStartH.Text = "From:"
        Me.lblEventStartH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAlarmCt
        '
        Me.lblAlarmCt.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblAlarmCt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlarmCt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmCt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmCt.Location = New System.Drawing.Point(852, 72)
        Me.lblAlarmCt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAlarmCt.Name = "lblAlarmCt"
        Me.lblAlarmCt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmCt.Size = New System.Drawing.Size(74, 26)
        Me.lblAlarmCt.TabIndex = 23
        '
        'lblAlarmCtH
        '
        Me.lblAlarmCtH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblAlarmCtH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmCtH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmCtH.Location = New System.Drawing.Point(744, 72)
        Me.lblAlarmCtH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAlarmCtH.Name = "lblAlarmCtH"
        Me.lblAlarmCtH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmCtH.Size = New System.Drawing.Size(102, 20)
        Me.lblAlarmCtH.TabIndex = 22
        Me.lblAlarmCtH.Text = "Alarm Count:"
        Me.lblAlarmCtH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLogEnd
        '
        Me.lblLogEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLogEnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLogEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogEnd.Location = New System.Drawing.Point(120, 612)
        Me.lblLogEnd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogEnd.Name = "lblLogEnd"
        Me.lblLogEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogEnd.Size = New System.Drawing.Size(98, 26)
        Me.lblLogEnd.TabIndex = 21
        '
        'lblLogEndH
        '
        Me.lblLogEndH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLogEndH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogEndH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogEndH.Location = New System.Drawing.Point(36, 612)
        Me.lblLogEndH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogEndH.Name = "lblLogEndH"
        Me.lblLogEndH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogEndH.Size = New System.Drawing.Size(74, 26)
        Me.lblLogEndH.TabIndex = 20
        Me.lblLogEndH.Text = "Log End:"
        '
        'lblLogStart
        '
        Me.lblLogStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLogStart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLogStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogStart.Location = New System.Drawing.Point(120, 576)
        Me.lblLogStart.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogStart.Name = "lblLogStart"
        Me.lblLogStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogStart.Size = New System.Drawing.Size(98, 26)
        Me.lblLogStart.TabIndex = 19
        '
        'lblLogStartH
        '
        Me.lblLogStartH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLogStartH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogStartH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogStartH.Location = New System.Drawing.Point(24, 576)
        Me.lblLogStartH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogStartH.Name = "lblLogStartH"
        Me.lblLogStartH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogStartH.Size = New System.Drawing.Size(86, 26)
        Me.lblLogStartH.TabIndex = 18
        Me.lblLogStartH.Text = "Log Start:"
        '
        'lblSerNum
        '
        Me.lblSerNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSerNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSerNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSerNum.Location = New System.Drawing.Point(120, 540)
        Me.lblSerNum.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSerNum.Name = "lblSerNum"
        Me.lblSerNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSerNum.Size = New System.Drawing.Size(146, 26)
        Me.lblSerNum.TabIndex = 17
        '
        'lblSerNumH
        '
        Me.lblSerNumH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblSerNumH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerNumH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSerNumH.Location = New System.Drawing.Point(12, 540)
        Me.lblSerNumH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSerNumH.Name = "lblSerNumH"
        Me.lblSerNumH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSerNumH.Size = New System.Drawing.Size(98, 26)
        Me.lblSerNumH.TabIndex = 16
        Me.lblSerNumH.Text = "Serial No:"
        '
        'lblLocation
        '
        Me.lblLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLocation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLocation.Location = New System.Drawing.Point(120, 504)
        Me.lblLocation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLocation.Size = New System.Drawing.Size(314, 26)
        Me.lblLocation.TabIndex = 15
        '
        'lblLocationH
        '
        Me.lblLocationH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLocationH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocationH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLocationH.Location = New System.Drawing.Point(0, 504)
        Me.lblLocationH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLocationH.Name = "lblLocationH"
        Me.lblLocationH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLocationH.Size = New System.Drawing.Size(122, 26)
        Me.lblLocationH.TabIndex = 14
        Me.lblLocationH.Text = "Unit Location:"
        '
        'fraMonitoringView
        '
        Me.fraMonitoringView.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraMonitoringView.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.fraMonitoringView.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.fraMonitoringView.Controls.Add(Me.cmdClearLog)
        Me.fraMonitoringView.Controls.Add(Me.lvMonitoringLog)
        Me.fraMonitoringView.Controls.Add(Me.lblLogTo)
        Me.fraMonitoringView.Controls.Add(Me.lblLogToH)
        Me.fraMonitoringView.Controls.Add(Me.lblLogFrom)
        Me.fraMonitoringView.Controls.Add(Me.lblLogFromH)
        Me.fraMonitoringView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMonitoringView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMonitoringView.Location = New System.Drawing.Point(18, 188)
        Me.fraMonitoringView.Margin = New System.Windows.Forms.Padding(4)
        Me.fraMonitoringView.Name = "fraMonitoringView"
        Me.fraMonitoringView.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMonitoringView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMonitoringView.Size = New System.Drawing.Size(926, 686)
        Me.fraMonitoringView.TabIndex = 102
        Me.fraMonitoringView.TabStop = False
        Me.fraMonitoringView.Text = "Performance Snapshot"
        '
        'cmdClearLog
        '
        Me.cmdClearLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdClearLog.FlatAppearance.BorderSize = 0
        Me.cmdClearLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClearLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearLog.ForeColor = System.Drawing.Color.White
        Me.cmdClearLog.Location = New System.Drawing.Point(396, 612)
        Me.cmdClearLog.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClearLog.Name = "cmdClearLog"
        Me.cmdClearLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearLog.Size = New System.Drawing.Size(134, 50)
        Me.cmdClearLog.TabIndex = 104
        Me.cmdClearLog.Text = "Clear Log"
        Me.cmdClearLog.UseVisualStyleBackColor = False
        '
        'lvMonitoringLog
        '
        Me.lvMonitoringLog.BackColor = System.Drawing.SystemColors.Window
        Me.lvMonitoringLog.CausesValidation = False
        Me.lvMonitoringLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvMonitoringLog.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvMonitoringLog.FullRowSelect = True
        Me.lvMonitoringLog.HideSelection = False
        Me.lvMonitoringLog.Location = New System.Drawing.Point(24, 72)
        Me.lvMonitoringLog.Margin = New System.Windows.Forms.Padding(4)
        Me.lvMonitoringLog.Name = "lvMonitoringLog"
        Me.lvMonitoringLog.Size = New System.Drawing.Size(864, 516)
        Me.lvMonitoringLog.TabIndex = 103
        Me.lvMonitoringLog.UseCompatibleStateImageBehavior = False
        Me.lvMonitoringLog.View = System.Windows.Forms.View.Details
        '
        'lblLogTo
        '
        Me.lblLogTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLogTo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLogTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogTo.Location = New System.Drawing.Point(516, 36)
        Me.lblLogTo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogTo.Name = "lblLogTo"
        Me.lblLogTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogTo.Size = New System.Drawing.Size(110, 26)
        Me.lblLogTo.TabIndex = 108
        '
        'lblLogToH
        '
        Me.lblLogToH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLogToH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogToH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogToH.Location = New System.Drawing.Point(420, 36)
        Me.lblLogToH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogToH.Name = "lblLogToH"
        Me.lblLogToH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogToH.Size = New System.Drawing.Size(86, 26)
        Me.lblLogToH.TabIndex = 107
        Me.lblLogToH.Text = "To:"
        Me.lblLogToH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLogFrom
        '
        Me.lblLogFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLogFrom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLogFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogFrom.Location = New System.Drawing.Point(300, 36)
        Me.lblLogFrom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogFrom.Name = "lblLogFrom"
        Me.lblLogFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogFrom.Size = New System.Drawing.Size(110, 26)
        Me.lblLogFrom.TabIndex = 106
        '
        'lblLogFromH
        '
        Me.lblLogFromH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLogFromH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogFromH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogFromH.Location = New System.Drawing.Point(204, 36)
        Me.lblLogFromH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogFromH.Name = "lblLogFromH"
        Me.lblLogFromH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogFromH.Size = New System.Drawing.Size(86, 26)
        Me.lblLogFromH.TabIndex = 105
        Me.lblLogFromH.Text = "From:"
        Me.lblLogFromH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1176, 843)
        Me.Controls.Add(Me.tbMain)
        Me.Controls.Add(Me.fraCommView)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.fraEventLogView)
        Me.Controls.Add(Me.fraMonitoringView)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(12, 26)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(1189, 869)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sentry V4.03"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.tbMain.ResumeLayout(False)
        Me.tbMain.PerformLayout()
        Me.fraCommView.ResumeLayout(False)
        Me.fraGauges.ResumeLayout(False)
        Me.fraGauges.PerformLayout()
        Me.fraStats.ResumeLayout(False)
        Me.fraStats.PerformLayout()
        Me.fraEventLogView.ResumeLayout(False)
        Me.fraMonitoringView.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
End Class
