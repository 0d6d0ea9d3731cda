' Declares the controls and state of a Windows Forms dialog that shows polled readings: a tooltip,
' open and save file dialogs, and arrays of group boxes, labels, line shapes, progress bars, list
' boxes and close buttons. Each array is declared with empty parentheses and no bound, so it stays
' Nothing until code creates it and fills its elements. Reading any element before then throws a
' NullReferenceException. Option Strict Off permits late binding and implicit narrowing
' conversions anywhere in this file.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmMonitorPollData
	Inherits System.Windows.Forms.Form
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Both file dialogs are Public, so any code that holds a reference to the form can set their
	''' filters, paths or titles before showing them.
	''' </summary>
	Public cdiagFilesOpen As System.Windows.Forms.OpenFileDialog
	Public cdiagFilesSave As System.Windows.Forms.SaveFileDialog
	''' <summary>
	''' Dim at class level makes this field private to the class. As a Short it holds -32768 to
	''' 32767 and starts at 0, so a fresh form reads as tab 0.
	''' </summary>
	Dim CurTab As Short
	''' <summary>
	''' Starts as False on every new instance. Being private, only this class can set or clear it,
	''' so any guard built on it has to be kept consistent inside the class.
	''' </summary>
	Dim BusyFlag As Boolean
	''' <summary>
	''' Every control array here follows the same pattern: it must be created with a size before any
	''' element is assigned, or indexing throws.
	''' </summary>
	Public fraPollData() As System.Windows.Forms.GroupBox
	Public Label20() As System.Windows.Forms.Label
	Public lblBattMax() As System.Windows.Forms.Label
	Public lblBattMid() As System.Windows.Forms.Label
	Public lblBattMin() As System.Windows.Forms.Label
	Public lblBattNom() As System.Windows.Forms.Label
	Public lblBattV() As System.Windows.Forms.Label
	Public lblBattVH() As System.Windows.Forms.Label
	Public lblBulkLevel() As System.Windows.Forms.Label
	Public lblBulkLevelH() As System.Windows.Forms.Label
	Public lblExpTank() As System.Windows.Forms.Label
	Public lblExpTankH() As System.Windows.Forms.Label
	Public lblFVDiff() As System.Windows.Forms.Label
	Public lblFVDiffH() As System.Windows.Forms.Label
	Public lblFVDiffMax() As System.Windows.Forms.Label
	Public lblFVDiffMid() As System.Windows.Forms.Label
	Public lblFVDiffMid2() As System.Windows.Forms.Label
	Public lblFVDiffMin() As System.Windows.Forms.Label
	Public lblFlow() As System.Windows.Forms.Label
	Public lblFlowH() As System.Windows.Forms.Label
	Public lblFlowMax() As System.Windows.Forms.Label
	Public lblFlowMid() As System.Windows.Forms.Label
	Public lblFlowMin() As System.Windows.Forms.Label
	Public lblFlowTop() As System.Windows.Forms.Label
	Public lblPumpDisp() As System.Windows.Forms.Label
	Public lblPumpDispH() As System.Windows.Forms.Label
	Public lblPumpDispHigh() As System.Windows.Forms.Label
	Public lblPumpDispLow() As System.Windows.Forms.Label
	Public lblPumpDispLow2() As System.Windows.Forms.Label
	Public lblPumpDispMin() As System.Windows.Forms.Label
	Public lblPumpDispNom() As System.Windows.Forms.Label
	Public lblTankMax() As System.Windows.Forms.Label
	Public lblTankMid() As System.Windows.Forms.Label
	Public lblTankMin() As System.Windows.Forms.Label
	Public lblTankPressMax() As System.Windows.Forms.Label
	Public lblTankPressMid() As System.Windows.Forms.Label
	Public lblTankPressMid2() As System.Windows.Forms.Label
	Public lblTankPressMin() As System.Windows.Forms.Label
	Public lblTotOdorant() As System.Windows.Forms.Label
	Public lblTotOdorantH() As System.Windows.Forms.Label
	Public lblTotStrokes() As System.Windows.Forms.Label
	Public lblTotStrokesH() As System.Windows.Forms.Label
	Public lblVerLevel() As System.Windows.Forms.Label
	Public lblVerLevelH() As System.Windows.Forms.Label
	Public lblVerMax() As System.Windows.Forms.Label
	Public lblVerMid() As System.Windows.Forms.Label
	Public lblVerMin() As System.Windows.Forms.Label
	Public lblVerTop() As System.Windows.Forms.Label
	''' <summary>
	''' Unlike the neighbouring arrays, this one is declared with Dim, so it is private and code
	''' outside the class cannot reach the close buttons.
	''' </summary>
	Dim cmdClose() As System.Windows.Forms.Button
	Public lbAlarms() As System.Windows.Forms.ListBox
	''' <summary>
	''' Power Packs LineShape objects appear only when placed in a ShapeContainer, so each element
	''' needs a container as well as its array slot.
	''' </summary>
	Public lnBattMax() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnBattMid() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnBattMin() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnBattNom() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnFVDiffMax() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnFVDiffMid() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnFVDiffMid2() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnFVDiffMin() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnFlowMax() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnFlowMid() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnFlowMin() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnFlowTop() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnPumpDispHigh() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnPumpDispLow() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnPumpDispLow2() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnPumpDispMin() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnPumpDispNom() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnTankMax() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnTankMid() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnTankMin() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnTankPressMax() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnTankPressMid() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnTankPressMid2() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnTankPressMin() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnVerMax() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnVerMid() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnVerMin() As Microsoft.VisualBasic.PowerPacks.LineShape
	Public lnVerTop() As Microsoft.VisualBasic.PowerPacks.LineShape
	''' <summary>
	''' These arrays hold the ProgBarPlus type from the ProgBar namespace rather than the standard
	''' Windows Forms ProgressBar, so that type's members apply to them.
	''' </summary>
	Public prgBatt() As ProgBar.ProgBarPlus
	Public prgFVDiff() As ProgBar.ProgBarPlus
	Public prgFlow() As ProgBar.ProgBarPlus
	Public prgPumpDisp() As ProgBar.ProgBarPlus
	Public prgTank() As ProgBar.ProgBarPlus
	Public prgTankPress() As ProgBar.ProgBarPlus
	Public prgVer() As ProgBar.ProgBarPlus
End Class
