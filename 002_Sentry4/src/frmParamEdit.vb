' Declares a Windows Forms dialog's designer-held controls, including file open/save dialogs and
' two scroll bars, plus private flag fields; Option Strict Off permits implicit narrowing
' conversions and late binding here.
Option Strict Off
Option Explicit On

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmParamEdit
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public cdiagFilesOpen As System.Windows.Forms.OpenFileDialog
	Public cdiagFilesSave As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' WithEvents lets Handles clauses attach directly to these scroll bars' events.
    ''' </summary>
    Friend WithEvents updnUType As System.Windows.Forms.VScrollBar
    Friend WithEvents updnUMode As System.Windows.Forms.VScrollBar
    Dim components As System.ComponentModel.IContainer
#End Region
	
	Private FileOpen_Renamed As Boolean
	Private UnitType As Short
	Private Processing As Boolean
	Private ClearCommPopupFlag As Boolean
	Public Popup As Boolean
	
End Class
