<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmCommConfig
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents TabCommConfig As System.Windows.Forms.TabControl
	Private WithEvents _fraCommConfig_1 As System.Windows.Forms.TabPage
	Public WithEvents groupBox1 As colorGroupBox
	Public WithEvents ckCOMlatencyEnabled As System.Windows.Forms.CheckBox
	Public WithEvents cmdApply As System.Windows.Forms.Button
	Private WithEvents _cmdClose_1 As System.Windows.Forms.Button
	Public WithEvents Frame3 As colorGroupBox
	Public WithEvents txtModemCOMPort As System.Windows.Forms.TextBox
	Public WithEvents ckModemCOMEnabled As System.Windows.Forms.CheckBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame1 As colorGroupBox
	Public WithEvents ckPropCOMEnabled As System.Windows.Forms.CheckBox
	Public WithEvents txtPropCOMPort As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Private WithEvents _fraCommConfig_2 As System.Windows.Forms.TabPage
	Public WithEvents groupBox2 As colorGroupBox
	Public WithEvents treeConnections As System.Windows.Forms.TreeView
	Public WithEvents cmdEdit As System.Windows.Forms.Button
	Private WithEvents _cmdClose_2 As System.Windows.Forms.Button
	Public WithEvents cmdRemove As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents lblConnectionsDefined As System.Windows.Forms.Label
	Private WithEvents _fraCommConfig_3 As System.Windows.Forms.TabPage
	Public WithEvents groupBox3 As colorGroupBox
	Private WithEvents _cmdMonApply_2 As System.Windows.Forms.Button
	Private WithEvents _cmdMonApply_1 As System.Windows.Forms.Button
	Private WithEvents _cmdConfigure_1 As System.Windows.Forms.Button
	Private WithEvents _cmdConfigure_2 As System.Windows.Forms.Button
	Private WithEvents _fraDownload_1 As colorGroupBox
	Private WithEvents _lblDownloadInterval_1 As System.Windows.Forms.Label
	Private WithEvents _Label6_1 As System.Windows.Forms.Label
	Private WithEvents _Label7_1 As System.Windows.Forms.Label
	Private WithEvents _lblNextDownloadTime_1 As System.Windows.Forms.Label
	Private WithEvents _fraDownload_2 As colorGroupBox
	Private WithEvents _lblDownloadInterval_2 As System.Windows.Forms.Label
	Private WithEvents _lblNextDownloadTime_2 As System.Windows.Forms.Label
	Private WithEvents _Label7_2 As System.Windows.Forms.Label
	Private WithEvents _Label6_2 As System.Windows.Forms.Label
	Public WithEvents cbSerialConnection As System.Windows.Forms.ComboBox
	Public WithEvents optModem As System.Windows.Forms.RadioButton
	Public WithEvents optHardWired As System.Windows.Forms.RadioButton
	Public WithEvents lvSerialMonitor As System.Windows.Forms.ListView
	Private WithEvents _cmdClose_3 As System.Windows.Forms.Button
	Public WithEvents lvModemMonitor As System.Windows.Forms.ListView
	Public WithEvents lblSelectConnectionH As System.Windows.Forms.Label
	Private WithEvents _fraPoll_2 As colorGroupBox
	Private WithEvents _lblPollInterval_2 As System.Windows.Forms.Label
	Private WithEvents _lblNextPollTime_2 As System.Windows.Forms.Label
	Private WithEvents _Label5_2 As System.Windows.Forms.Label
	Private WithEvents _Label3_2 As System.Windows.Forms.Label
	Private WithEvents _fraPoll_1 As colorGroupBox
	Private WithEvents _lblPollInterval_1 As System.Windows.Forms.Label
	Private WithEvents _lblNextPollTime_1 As System.Windows.Forms.Label
	Private WithEvents _Label3_1 As System.Windows.Forms.Label
	Private WithEvents _Label5_1 As System.Windows.Forms.Label
	Public WithEvents GroupBox4 As colorGroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents ckPropTCPIPEnabled As System.Windows.Forms.CheckBox
	Public WithEvents txtPropTCPIPPort As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents txtPropTCPIPAddr As System.Windows.Forms.TextBox
	Public WithEvents lvTCPIPMonitor As System.Windows.Forms.ListView
	Public WithEvents optTcpIp As System.Windows.Forms.RadioButton
	Private WithEvents _lblPollInterval_3 As System.Windows.Forms.Label
	Private WithEvents _lblNextPollTime_3 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Private WithEvents _lblDownloadInterval_3 As System.Windows.Forms.Label
	Private WithEvents _lblNextDownloadTime_3 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Private WithEvents _cmdMonApply_3 As System.Windows.Forms.Button
	Private WithEvents _cmdConfigure_3 As System.Windows.Forms.Button
	Public WithEvents cbTcpipConnection As System.Windows.Forms.ComboBox
	Private WithEvents _fraPoll_3 As colorGroupBox
	Private WithEvents _fraDownload_3 As colorGroupBox
#End Region
	Private fraCommConfig() As System.Windows.Forms.GroupBox
	Public fraDownload() As System.Windows.Forms.GroupBox
	Public fraPoll() As System.Windows.Forms.GroupBox
	Private lblDownloadInterval() As System.Windows.Forms.Label
	Private lblNextDownloadTime() As System.Windows.Forms.Label
	Private lblNextPollTime() As System.Windows.Forms.Label
	Private lblPollInterval() As System.Windows.Forms.Label
	Public cmdClose() As System.Windows.Forms.Button
	Public cmdConfigure() As System.Windows.Forms.Button
	Public cmdMonApply() As System.Windows.Forms.Button
	Private CurTab As Short
	Private PropComEnStat As Boolean
	Private ModemComEnStat As Boolean
	Private TCPIPComEnStat As Boolean
	Private FormLoaded As Boolean
	Public UpdateList As Boolean
	Private StartTime(2) As String
	Private Interval(2) As Short
	Private IValue(2) As Short
End Class
