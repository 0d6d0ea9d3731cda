' Declares fields for a Windows Forms partial class: a tooltip, a component container, custom
' progress bars and tool-strip items declared WithEvents, public Boolean flags and a private Short
' counter.
Option Explicit On

Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Like the other Boolean flags here, this starts as False until code sets it.
    ''' </summary>
    Public IsInitializing As Boolean

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Because these fields are WithEvents, methods whose Handles clauses name them follow
    ''' whichever control is currently assigned, so assigning a new control moves those handlers to
    ''' it.
    ''' </summary>
    Friend WithEvents cprgPumpDisp As ProgBar.ProgBarPlus
    Friend WithEvents USBDeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowMM300DownloadCableInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestMM300ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USBDownloadMM300ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USBProgramMM300DownloadCableToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cprgBattery As ProgBar.ProgBarPlus
    Friend WithEvents cprgDiffPress As ProgBar.ProgBarPlus
    Friend WithEvents cprgTankPress As ProgBar.ProgBarPlus
    Friend WithEvents cprgTank As ProgBar.ProgBarPlus
    Friend WithEvents cprgVerometer As ProgBar.ProgBarPlus
    Friend WithEvents cprgFlow As ProgBar.ProgBarPlus
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Public TaskIsRunning As Boolean
    Public CommandPopup As Boolean

    Public TcpipMode As Boolean

    ''' <summary>
    ''' A Short starts at zero and holds values from -32768 to 32767.
    ''' </summary>
    Private OpenRetries As Short

End Class
