' Builds the main window object and declares the menu, toolbar, timer, alarm list and label fields
' that its event handlers use. The constructor clears the TaskIsRunning flag first, then holds
' IsInitializing True while designer setup and Form_Initialize_Renamed run. Dispose releases the
' components container before the base form cleans up. Every control field is declared WithEvents,
' so Handles clauses elsewhere in the class attach to whatever control the field currently holds.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		' TaskIsRunning is set to False before any control is created, so code that runs during
		' setup reads it as False.
		TaskIsRunning = False
		' IsInitializing stays True across both setup calls below. If either call throws, the
		' assignment after them is skipped and the flag stays True.
		IsInitializing = True
		InitializeComponent()
		Form_Initialize_Renamed()
		' IsInitializing is cleared only after InitializeComponent and Form_Initialize_Renamed
		' have both returned.
		IsInitializing = False
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on an explicit Dispose (Disposing True), not when
		' the finalizer path passes False.
		If Disposing Then
			' The components container may never have been created, so it is checked for Nothing
			' before disposal.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form's cleanup runs on both paths, after the container is released.
		MyBase.Dispose(Disposing)
	End Sub

#Region "Control Declarations"
	''' <summary>
	''' Because these fields are WithEvents, assigning a new control to one moves its Handles-bound
	''' event handlers to that control.
	''' </summary>
	Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDivider1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuDivider2_0 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewLogScreen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewRemoteMonitor As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewCommunications As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSetupParameterFiles As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSetupCommunication As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSetupSystem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSetup As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuModuleSetup As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuModuleDownload As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuModuleClear As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuModule As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
#End Region

	''' <summary>
	''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these controls
	''' directly.
	''' </summary>
	Public WithEvents tmrProcessComm As System.Windows.Forms.Timer
	Public WithEvents imgMainToolbar As System.Windows.Forms.ImageList
	Public WithEvents Open As System.Windows.Forms.ToolStripButton
	Public WithEvents Save As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbMain_Button3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents Print As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbMain_Button5 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents Log As System.Windows.Forms.ToolStripButton
	Public WithEvents CallLog As System.Windows.Forms.ToolStripButton
	Public WithEvents RealTime As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbMain_Button9 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents Delete As System.Windows.Forms.ToolStripButton
	Public WithEvents SetRange As System.Windows.Forms.ToolStripButton
	Public WithEvents Alarms As System.Windows.Forms.ToolStripButton
	Public WithEvents Parameters As System.Windows.Forms.ToolStripButton
	Public WithEvents Graph As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbMain_Button15 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents OMSToggle As System.Windows.Forms.ToolStripButton
	Public WithEvents tbMain As System.Windows.Forms.ToolStrip
	Public WithEvents lbAlarms As System.Windows.Forms.ListBox
	Public WithEvents lblTankPressMid2 As System.Windows.Forms.Label
    Public WithEvents lblDiffPressMid2 As System.Windows.Forms.Label
    Public WithEvents lblPumpDispLow2 As System.Windows.Forms.Label
    Public WithEvents lblDiffPressMid As System.Windows.Forms.Label
    Public WithEvents lblPumpDispHigh As System.Windows.Forms.Label
    Public WithEvents lblPumpDispNom As System.Windows.Forms.Label
    Public WithEvents lblPumpDispLow As System.Windows.Forms.Label
    Public WithEvents lblPumpDispMin As System.Windows.Forms.Label
   Public WithEvents lblBatteryMax As System.Windows.Forms.Label
   Public WithEvents lblBatteryNom As System.Windows.Forms.Label
   Public WithEvents lblBatteryMid As System.Windows.Forms.Label
   Public WithEvents lblBatteryMin As System.Windows.Forms.Label
End Class
