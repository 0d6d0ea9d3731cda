' Declares the fields of a Windows Forms window that shows alarm conditions, mostly as pairs of
' CheckBoxEx boxes whose names end in Y and N, with Label captions and colorGroupBox frames.
' WithEvents lets Handles clauses in the class attach to these controls' events, and reassigning
' such a field moves those handlers to the new object. Besides the controls, the class keeps only
' two public integers. Option Strict Off allows late binding and implicit narrowing conversions
' anywhere in this class, so type errors of that kind surface at run time rather than at compile
' time.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmAlarmLogN400
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' ToolTip1 is Public while the controls are Friend, but because the class itself is Friend,
	''' both can be reached only from code in the same assembly.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' The Y and N boxes of a condition share only a name stem. Nothing in these declarations ties
	''' them together, so keeping the stems identical is what lets a reader match each pair.
	''' </summary>
	Friend WithEvents ckRInhibitN As CheckBoxEx
	Friend WithEvents ckRInhibitY As CheckBoxEx
	Friend WithEvents ckLowFlowShutoffN As CheckBoxEx
	Friend WithEvents ckLowFlowShutoffY As CheckBoxEx
	Friend WithEvents ckISTBCableN As CheckBoxEx
	Friend WithEvents ckISTBCableY As CheckBoxEx
	Friend WithEvents ckAlarmSwitchY As CheckBoxEx
	Friend WithEvents ckAlarmSwitchN As CheckBoxEx
	Friend WithEvents ckFailedOverY As CheckBoxEx
	Friend WithEvents ckFailedOverN As CheckBoxEx
	Friend WithEvents ckTookOverY As CheckBoxEx
	Friend WithEvents ckTookOverN As CheckBoxEx
	Friend WithEvents Label46 As System.Windows.Forms.Label
	Friend WithEvents Label43 As System.Windows.Forms.Label
	Friend WithEvents Label31 As System.Windows.Forms.Label
	Friend WithEvents Label190 As System.Windows.Forms.Label
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	''' <summary>
	''' Frame2, Frame3 and Frame4 follow a numbered Frame naming, while ColorGroupBox1 to
	''' ColorGroupBox4 use the type-name pattern. All seven are the same colorGroupBox type.
	''' </summary>
	Friend WithEvents Frame4 As colorGroupBox
	Friend WithEvents ckFlowNoSignalY As CheckBoxEx
	Friend WithEvents ckFlowNoSignalN As CheckBoxEx
	Friend WithEvents ckSignalLosY As CheckBoxEx
	Friend WithEvents ckSignalLosN As CheckBoxEx
	Friend WithEvents ckOverFlowY As CheckBoxEx
	Friend WithEvents ckOverFlowN As CheckBoxEx
	Friend WithEvents Label42 As System.Windows.Forms.Label
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Frame3 As colorGroupBox
	Friend WithEvents ckDiffLoN As CheckBoxEx
	Friend WithEvents ckDiffLoY As CheckBoxEx
	Friend WithEvents ckDiffHiN As CheckBoxEx
	Friend WithEvents ckDiffHiY As CheckBoxEx
	Friend WithEvents ckVeromLeakN As CheckBoxEx
	Friend WithEvents ckVeromLeakY As CheckBoxEx
	Friend WithEvents ckXferPumpLeakY As CheckBoxEx
	Friend WithEvents ckXferPumpLeakN As CheckBoxEx
	Friend WithEvents ckInjRateHighY As CheckBoxEx
	Friend WithEvents ckInjRateHighN As CheckBoxEx
	Friend WithEvents ckInjRateLowY As CheckBoxEx
	Friend WithEvents ckInjRateLowN As CheckBoxEx
	Friend WithEvents ckVeromLOSY As CheckBoxEx
	Friend WithEvents ckVeromLOSN As CheckBoxEx
	Friend WithEvents ckOverFillY As CheckBoxEx
	Friend WithEvents ckOverFillN As CheckBoxEx
	Friend WithEvents ckSlowFillY As CheckBoxEx
	Friend WithEvents ckSlowFillN As CheckBoxEx
	Friend WithEvents ckNoFillY As CheckBoxEx
	Friend WithEvents ckNoFillN As CheckBoxEx
	Friend WithEvents ckTempSensorLosY As CheckBoxEx
	Friend WithEvents ckTempSensorLosN As CheckBoxEx
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label40 As System.Windows.Forms.Label
	Friend WithEvents Label39 As System.Windows.Forms.Label
	Friend WithEvents Label38 As System.Windows.Forms.Label
	Friend WithEvents Label37 As System.Windows.Forms.Label
	Friend WithEvents Label36 As System.Windows.Forms.Label
	Friend WithEvents Label35 As System.Windows.Forms.Label
	Friend WithEvents Label34 As System.Windows.Forms.Label
	Friend WithEvents LabelInjLow As System.Windows.Forms.Label
	Friend WithEvents LabelInjHigh As System.Windows.Forms.Label
	Friend WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Frame2 As colorGroupBox
	''' <summary>
	''' ckACCCablePumpY is declared without an N partner, unlike every other condition box in this
	''' class. Code that loops over Y and N pairs has to allow for this single box.
	''' </summary>
	Friend WithEvents ckACCCablePumpY As CheckBoxEx
	Friend WithEvents ColorGroupBox1 As colorGroupBox
	Friend WithEvents ColorGroupBox2 As colorGroupBox
	Friend WithEvents ColorGroupBox3 As colorGroupBox
	Friend WithEvents ColorGroupBox4 As colorGroupBox
#End Region 

	''' <summary>
	''' Back_Idx and Next_Idx are public fields with no property wrapper, so any code holding the
	''' form can change them. Both start at 0 until they are assigned.
	''' </summary>
	Public Back_Idx As Integer
	Public Next_Idx As Integer

End Class
