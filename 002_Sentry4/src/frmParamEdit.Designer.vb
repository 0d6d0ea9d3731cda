Partial Friend Class frmParamEdit
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents lblFillValveZ As System.Windows.Forms.Label
	Public WithEvents lblExpTankZ As System.Windows.Forms.Label
	Public WithEvents Label46 As System.Windows.Forms.Label
	Public WithEvents Label45 As System.Windows.Forms.Label
	Public WithEvents lblNA As System.Windows.Forms.Label
	Public WithEvents Label43 As System.Windows.Forms.Label
	Public WithEvents lblAnalogZero As System.Windows.Forms.Label
	Public WithEvents Label42 As System.Windows.Forms.Label
	Public WithEvents lblAnalogSpan As System.Windows.Forms.Label
	Public WithEvents Label41 As System.Windows.Forms.Label
	Public WithEvents lblPPSSpan As System.Windows.Forms.Label
	Public WithEvents lblPPM As System.Windows.Forms.Label
	Public WithEvents lblPPMSpan As System.Windows.Forms.Label
	Public WithEvents Label39 As System.Windows.Forms.Label
	Public WithEvents lblVerometer As System.Windows.Forms.Label
	Public WithEvents Frame2 As colorGroupBox
	Public WithEvents cmdRefresh As System.Windows.Forms.Button
	Public WithEvents cmdWrite As System.Windows.Forms.Button
	Public WithEvents txtUnitMode As System.Windows.Forms.TextBox
	Public WithEvents txtUnitType As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame4 As colorGroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdOpen As System.Windows.Forms.Button
	Public WithEvents txtInjRate As System.Windows.Forms.TextBox
	Public WithEvents txtExpTankLow As System.Windows.Forms.TextBox
	Public WithEvents txtExpTankHigh As System.Windows.Forms.TextBox
	Public WithEvents txtFVDiffLow As System.Windows.Forms.TextBox
	Public WithEvents txtFVDiffHigh As System.Windows.Forms.TextBox
	Public WithEvents txtTankAlarmLow As System.Windows.Forms.TextBox
	Public WithEvents txtMaxTimeStroke As System.Windows.Forms.TextBox
	Public WithEvents txtTankAlarmHigh As System.Windows.Forms.TextBox
	Public WithEvents txtOdorLbPP As System.Windows.Forms.TextBox
	Public WithEvents txtTimePerStroke As System.Windows.Forms.TextBox
	Public WithEvents txtLowFlowSO As System.Windows.Forms.TextBox
	Public WithEvents txtFlowNoSig As System.Windows.Forms.TextBox
	Public WithEvents txtChemDensity As System.Windows.Forms.TextBox
	Public WithEvents txtPumpDisp As System.Windows.Forms.TextBox
	Public WithEvents txtMaxGasFlow As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblExpTankLow As System.Windows.Forms.Label
	Public WithEvents Label37 As System.Windows.Forms.Label
	Public WithEvents lblExpTankHigh As System.Windows.Forms.Label
	Public WithEvents Label35 As System.Windows.Forms.Label
	Public WithEvents lblFVDiffLow As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents lblFVDiffHigh As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents lblTankAlarmLow As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents lblMaxTimeStroke As System.Windows.Forms.Label
	Public WithEvents lblTankAlarmHigh As System.Windows.Forms.Label
	Public WithEvents lblOdorLbPP As System.Windows.Forms.Label
#End Region
End Class
