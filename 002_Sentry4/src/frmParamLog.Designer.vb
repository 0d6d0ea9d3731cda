<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamLog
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
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblConfig As System.Windows.Forms.Label
    Public WithEvents lblModel As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Frame4 As colorGroupBox
    Public WithEvents lblExpTankLow As System.Windows.Forms.Label
    Public WithEvents lblExpTankHigh As System.Windows.Forms.Label
    Public WithEvents lblFVDiffLow As System.Windows.Forms.Label
    Public WithEvents lblFVDiffHigh As System.Windows.Forms.Label
    Public WithEvents lblTankLevelHigh As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblInjRate As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblMaxGasFlow As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblPumpDisplacement As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblOdorantDensity As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblFlowNoSignal As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lblLowFlowSO As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents lblTimeperStroke As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents lblOutPulse As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lblTankLevelLow As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents lblMaxStrokeTime As System.Windows.Forms.Label
    Public WithEvents Frame3 As colorGroupBox
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents lblExpTankZ As System.Windows.Forms.Label
    Public WithEvents lblFillValveZ As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents lblAnalogZero As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents lblAnalogSpan As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents lblPPSSpan As System.Windows.Forms.Label
    Public WithEvents lblPPM As System.Windows.Forms.Label
    Public WithEvents lblPPMSpan As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents lblVerometer As System.Windows.Forms.Label
    Public WithEvents Frame2 As colorGroupBox
    Public WithEvents ckBatteryEnN As CheckBoxEx
    Public WithEvents ckBatteryEnY As CheckBoxEx
    Public WithEvents ckPumpEnN As CheckBoxEx
    Public WithEvents ckPumpEnY As CheckBoxEx
    Public WithEvents ckVerometerEnN As CheckBoxEx
    Public WithEvents ckVerometerEnY As CheckBoxEx
    Public WithEvents ckSignalEnN As CheckBoxEx
    Public WithEvents ckSignalEnY As CheckBoxEx
    Public WithEvents ckSupplyTankEnN As CheckBoxEx
    Public WithEvents ckSupplyTankEnY As CheckBoxEx
    Public WithEvents Frame5 As System.Windows.Forms.Panel
    Public WithEvents lblDial2Ch As System.Windows.Forms.Label
    Public WithEvents lblDial1Ch As System.Windows.Forms.Label
    Public WithEvents lblContactDly As System.Windows.Forms.Label
    Public WithEvents lblCallOutDly As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents lblDial2 As System.Windows.Forms.Label
    Public WithEvents lblDial1 As System.Windows.Forms.Label
    Public WithEvents lblDial2H As System.Windows.Forms.Label
    Public WithEvents lblDial1H As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Frame1 As colorGroupBox
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdNext As System.Windows.Forms.Button
    Public WithEvents cmdBack As System.Windows.Forms.Button
    Public WithEvents lblTo As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblFrom As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
	Public cdiagFilesOpen As System.Windows.Forms.OpenFileDialog
	Public cdiagFilesSave As System.Windows.Forms.SaveFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cdiagFilesOpen = New System.Windows.Forms.OpenFileDialog
		Me.cdiagFilesSave = New System.Windows.Forms.SaveFileDialog
		Me.Frame4 = New colorGroupBox
		Me.lblConfig = New System.Windows.Forms.Label
		Me.lblModel = New System.Windows.Forms.Label
		Me.Label31 = New System.Windows.Forms.Label
		Me.Label30 = New System.Windows.Forms.Label
		Me.Frame3 = New colorGroupBox
		Me.lblExpTankLow = New System.Windows.Forms.Label
		Me.lblExpTankHigh = New System.Windows.Forms.Label
		Me.lblFVDiffLow = New System.Windows.Forms.Label
		Me.lblFVDiffHigh = New System.Windows.Forms.Label
		Me.lblTankLevelHigh = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label35 = New System.Windows.Forms.Label
		Me.Label37 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.lblInjRate = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.lblMaxGasFlow = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.lblPumpDisplacement = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.lblOdorantDensity = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.lblFlowNoSignal = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.lblLowFlowSO = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.lblTimeperStroke = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.lblOutPulse = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.lblTankLevelLow = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.lblMaxStrokeTime = New System.Windows.Forms.Label
		Me.Frame2 = New colorGroupBox
		Me.Label45 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.lblExpTankZ = New System.Windows.Forms.Label
		Me.lblFillValveZ = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.lblAnalogZero = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.lblAnalogSpan = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.lblPPSSpan = New System.Windows.Forms.Label
		Me.lblPPM = New System.Windows.Forms.Label
		Me.lblPPMSpan = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.lblVerometer = New System.Windows.Forms.Label
		Me.Frame1 = New colorGroupBox
		Me.Frame5 = New System.Windows.Forms.Panel
		Me.ckBatteryEnN = New CheckBoxEx
		Me.ckBatteryEnY = New CheckBoxEx
		Me.ckPumpEnN = New CheckBoxEx
		Me.ckPumpEnY = New CheckBoxEx
		Me.ckVerometerEnN = New CheckBoxEx
		Me.ckVerometerEnY = New CheckBoxEx
		Me.ckSignalEnN = New CheckBoxEx
		Me.ckSignalEnY = New CheckBoxEx
		Me.ckSupplyTankEnN = New CheckBoxEx
		Me.ckSupplyTankEnY = New CheckBoxEx
		Me.lblDial2Ch = New System.Windows.Forms.Label
		Me.lblDial1Ch = New System.Windows.Forms.Label
		Me.lblContactDly = New System.Windows.Forms.Label
		Me.lblCallOutDly = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.lblDial2 = New System.Windows.Forms.Label
		Me.lblDial1 = New System.Windows.Forms.Label
		Me.lblDial2H = New System.Windows.Forms.Label
		Me.lblDial1H = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label49 = New System.Windows.Forms.Label
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdNext = New System.Windows.Forms.Button
		Me.cmdBack = New System.Windows.Forms.Button
		Me.lblTo = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblFrom = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Frame4.BorderColor = System.Drawing.Color.Empty
		Me.Frame4.Controls.Add(Me.lblConfig)
		Me.Frame4.Controls.Add(Me.lblModel)
		Me.Frame4.Controls.Add(Me.Label31)
		Me.Frame4.Controls.Add(Me.Label30)
		Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(8, 8)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(281, 81)
		Me.Frame4.TabIndex = 48
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "System Configuration"
		'
		'lblConfig
		'
		Me.lblConfig.AutoSize = True
		Me.lblConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblConfig.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblConfig.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblConfig.Location = New System.Drawing.Point(104, 48)
		Me.lblConfig.Name = "lblConfig"
		Me.lblConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblConfig.Size = New System.Drawing.Size(47, 13)
		Me.lblConfig.TabIndex = 86
		Me.lblConfig.Text = "lblConfig"
		'
		'lblModel
		'
		Me.lblModel.AutoSize = True
		Me.lblModel.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblModel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblModel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblModel.Location = New System.Drawing.Point(104, 24)
		Me.lblModel.Name = "lblModel"
		Me.lblModel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblModel.Size = New System.Drawing.Size(46, 13)
		Me.lblModel.TabIndex = 85
		Me.lblModel.Text = "lblModel"
		'
		'Label31
		'
		Me.Label31.AutoSize = True
		Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(17, 48)
		Me.Label31.Name = "Label31"
		Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label31.Size = New System.Drawing.Size(86, 13)
		Me.Label31.TabIndex = 84
		Me.Label31.Text = "Operating Mode:"
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label30
		'
		Me.Label30.AutoSize = True
		Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label30.Location = New System.Drawing.Point(64, 24)
		Me.Label30.Name = "Label30"
		Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label30.Size = New System.Drawing.Size(39, 13)
		Me.Label30.TabIndex = 83
		Me.Label30.Text = "Model:"
		Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Frame3.BorderColor = System.Drawing.Color.Empty
		Me.Frame3.Controls.Add(Me.lblExpTankLow)
		Me.Frame3.Controls.Add(Me.lblExpTankHigh)
		Me.Frame3.Controls.Add(Me.lblFVDiffLow)
		Me.Frame3.Controls.Add(Me.lblFVDiffHigh)
		Me.Frame3.Controls.Add(Me.lblTankLevelHigh)
		Me.Frame3.Controls.Add(Me.Label27)
		Me.Frame3.Controls.Add(Me.Label35)
		Me.Frame3.Controls.Add(Me.Label37)
		Me.Frame3.Controls.Add(Me.Label26)
		Me.Frame3.Controls.Add(Me.Label25)
		Me.Frame3.Controls.Add(Me.Label3)
		Me.Frame3.Controls.Add(Me.lblInjRate)
		Me.Frame3.Controls.Add(Me.Label4)
		Me.Frame3.Controls.Add(Me.lblMaxGasFlow)
		Me.Frame3.Controls.Add(Me.Label5)
		Me.Frame3.Controls.Add(Me.lblPumpDisplacement)
		Me.Frame3.Controls.Add(Me.Label6)
		Me.Frame3.Controls.Add(Me.lblOdorantDensity)
		Me.Frame3.Controls.Add(Me.Label7)
		Me.Frame3.Controls.Add(Me.lblFlowNoSignal)
		Me.Frame3.Controls.Add(Me.Label8)
		Me.Frame3.Controls.Add(Me.lblLowFlowSO)
		Me.Frame3.Controls.Add(Me.Label9)
		Me.Frame3.Controls.Add(Me.lblTimeperStroke)
		Me.Frame3.Controls.Add(Me.Label10)
		Me.Frame3.Controls.Add(Me.lblOutPulse)
		Me.Frame3.Controls.Add(Me.Label11)
		Me.Frame3.Controls.Add(Me.lblTankLevelLow)
		Me.Frame3.Controls.Add(Me.Label12)
		Me.Frame3.Controls.Add(Me.lblMaxStrokeTime)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(8, 96)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(281, 273)
		Me.Frame3.TabIndex = 27
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Parameter Values"
		'
		'lblExpTankLow
		'
		Me.lblExpTankLow.AutoSize = True
		Me.lblExpTankLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblExpTankLow.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblExpTankLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblExpTankLow.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblExpTankLow.Location = New System.Drawing.Point(152, 248)
		Me.lblExpTankLow.Name = "lblExpTankLow"
		Me.lblExpTankLow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblExpTankLow.Size = New System.Drawing.Size(80, 13)
		Me.lblExpTankLow.TabIndex = 62
		Me.lblExpTankLow.Text = "lblExpTankLow"
		'
		'lblExpTankHigh
		'
		Me.lblExpTankHigh.AutoSize = True
		Me.lblExpTankHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblExpTankHigh.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblExpTankHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblExpTankHigh.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblExpTankHigh.Location = New System.Drawing.Point(152, 232)
		Me.lblExpTankHigh.Name = "lblExpTankHigh"
		Me.lblExpTankHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblExpTankHigh.Size = New System.Drawing.Size(82, 13)
		Me.lblExpTankHigh.TabIndex = 61
		Me.lblExpTankHigh.Text = "lblExpTankHigh"
		'
		'lblFVDiffLow
		'
		Me.lblFVDiffLow.AutoSize = True
		Me.lblFVDiffLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblFVDiffLow.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFVDiffLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFVDiffLow.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFVDiffLow.Location = New System.Drawing.Point(152, 216)
		Me.lblFVDiffLow.Name = "lblFVDiffLow"
		Me.lblFVDiffLow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFVDiffLow.Size = New System.Drawing.Size(66, 13)
		Me.lblFVDiffLow.TabIndex = 60
		Me.lblFVDiffLow.Text = "lblFVDiffLow"
		'
		'lblFVDiffHigh
		'
		Me.lblFVDiffHigh.AutoSize = True
		Me.lblFVDiffHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblFVDiffHigh.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFVDiffHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFVDiffHigh.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFVDiffHigh.Location = New System.Drawing.Point(152, 200)
		Me.lblFVDiffHigh.Name = "lblFVDiffHigh"
		Me.lblFVDiffHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFVDiffHigh.Size = New System.Drawing.Size(68, 13)
		Me.lblFVDiffHigh.TabIndex = 59
		Me.lblFVDiffHigh.Text = "lblFVDiffHigh"
		'
		'lblTankLevelHigh
		'
		Me.lblTankLevelHigh.AutoSize = True
		Me.lblTankLevelHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblTankLevelHigh.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTankLevelHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTankLevelHigh.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTankLevelHigh.Location = New System.Drawing.Point(152, 168)
		Me.lblTankLevelHigh.Name = "lblTankLevelHigh"
		Me.lblTankLevelHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTankLevelHigh.Size = New System.Drawing.Size(90, 13)
		Me.lblTankLevelHigh.TabIndex = 58
		Me.lblTankLevelHigh.Text = "lblTankLevelHigh"
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(18, 216)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(129, 13)
		Me.Label27.TabIndex = 57
		Me.Label27.Text = "Odorant Inlet Alarm (Low):"
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label35
		'
		Me.Label35.AutoSize = True
		Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label35.Location = New System.Drawing.Point(28, 232)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(119, 13)
		Me.Label35.TabIndex = 56
		Me.Label35.Text = "Exp. Tank Alarm (High):"
		Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label37
		'
		Me.Label37.AutoSize = True
		Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label37.Location = New System.Drawing.Point(30, 248)
		Me.Label37.Name = "Label37"
		Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label37.Size = New System.Drawing.Size(117, 13)
		Me.Label37.TabIndex = 55
		Me.Label37.Text = "Exp. Tank Alarm (Low):"
		Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(16, 200)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(131, 13)
		Me.Label26.TabIndex = 54
		Me.Label26.Text = "Odorant Inlet Alarm (High):"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(11, 168)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(136, 13)
		Me.Label25.TabIndex = 53
		Me.Label25.Text = "Odorant Tank Alarm (High):"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(71, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(76, 13)
		Me.Label3.TabIndex = 47
		Me.Label3.Text = "Injection Rate:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblInjRate
		'
		Me.lblInjRate.AutoSize = True
		Me.lblInjRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblInjRate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInjRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInjRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInjRate.Location = New System.Drawing.Point(152, 24)
		Me.lblInjRate.Name = "lblInjRate"
		Me.lblInjRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInjRate.Size = New System.Drawing.Size(51, 13)
		Me.lblInjRate.TabIndex = 46
		Me.lblInjRate.Text = "lblInjRate"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(46, 40)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(101, 13)
		Me.Label4.TabIndex = 45
		Me.Label4.Text = "Maximum Gas Flow:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblMaxGasFlow
		'
		Me.lblMaxGasFlow.AutoSize = True
		Me.lblMaxGasFlow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblMaxGasFlow.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMaxGasFlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMaxGasFlow.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMaxGasFlow.Location = New System.Drawing.Point(152, 40)
		Me.lblMaxGasFlow.Name = "lblMaxGasFlow"
		Me.lblMaxGasFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMaxGasFlow.Size = New System.Drawing.Size(78, 13)
		Me.lblMaxGasFlow.TabIndex = 44
		Me.lblMaxGasFlow.Text = "lblMaxGasFlow"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(43, 56)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(104, 13)
		Me.Label5.TabIndex = 43
		Me.Label5.Text = "Pump Displacement:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPumpDisplacement
		'
		Me.lblPumpDisplacement.AutoSize = True
		Me.lblPumpDisplacement.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblPumpDisplacement.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPumpDisplacement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPumpDisplacement.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPumpDisplacement.Location = New System.Drawing.Point(152, 56)
		Me.lblPumpDisplacement.Name = "lblPumpDisplacement"
		Me.lblPumpDisplacement.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPumpDisplacement.Size = New System.Drawing.Size(108, 13)
		Me.lblPumpDisplacement.TabIndex = 42
		Me.lblPumpDisplacement.Text = "lblPumpDisplacement"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(61, 72)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(86, 13)
		Me.Label6.TabIndex = 41
		Me.Label6.Text = "Odorant Density:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblOdorantDensity
		'
		Me.lblOdorantDensity.AutoSize = True
		Me.lblOdorantDensity.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblOdorantDensity.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOdorantDensity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOdorantDensity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOdorantDensity.Location = New System.Drawing.Point(152, 72)
		Me.lblOdorantDensity.Name = "lblOdorantDensity"
		Me.lblOdorantDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOdorantDensity.Size = New System.Drawing.Size(90, 13)
		Me.lblOdorantDensity.TabIndex = 40
		Me.lblOdorantDensity.Text = "lblOdorantDensity"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(62, 88)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(85, 13)
		Me.Label7.TabIndex = 39
		Me.Label7.Text = "Flow (No signal):"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblFlowNoSignal
		'
		Me.lblFlowNoSignal.AutoSize = True
		Me.lblFlowNoSignal.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblFlowNoSignal.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFlowNoSignal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFlowNoSignal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFlowNoSignal.Location = New System.Drawing.Point(152, 88)
		Me.lblFlowNoSignal.Name = "lblFlowNoSignal"
		Me.lblFlowNoSignal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFlowNoSignal.Size = New System.Drawing.Size(82, 13)
		Me.lblFlowNoSignal.TabIndex = 38
		Me.lblFlowNoSignal.Text = "lblFlowNoSignal"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(55, 104)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(92, 13)
		Me.Label8.TabIndex = 37
		Me.Label8.Text = "Low Flow Shutoff:"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblLowFlowSO
		'
		Me.lblLowFlowSO.AutoSize = True
		Me.lblLowFlowSO.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblLowFlowSO.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLowFlowSO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLowFlowSO.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLowFlowSO.Location = New System.Drawing.Point(152, 104)
		Me.lblLowFlowSO.Name = "lblLowFlowSO"
		Me.lblLowFlowSO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLowFlowSO.Size = New System.Drawing.Size(74, 13)
		Me.lblLowFlowSO.TabIndex = 36
		Me.lblLowFlowSO.Text = "lblLowFlowSO"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(27, 136)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(120, 13)
		Me.Label9.TabIndex = 35
		Me.Label9.Text = "Prop-to-Time Time/Strk:"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTimeperStroke
		'
		Me.lblTimeperStroke.AutoSize = True
		Me.lblTimeperStroke.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblTimeperStroke.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTimeperStroke.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTimeperStroke.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTimeperStroke.Location = New System.Drawing.Point(152, 136)
		Me.lblTimeperStroke.Name = "lblTimeperStroke"
		Me.lblTimeperStroke.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTimeperStroke.Size = New System.Drawing.Size(86, 13)
		Me.lblTimeperStroke.TabIndex = 34
		Me.lblTimeperStroke.Text = "lblTimeperStroke"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(50, 120)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(97, 13)
		Me.Label10.TabIndex = 33
		Me.Label10.Text = "Odorant Out Pulse:"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblOutPulse
		'
		Me.lblOutPulse.AutoSize = True
		Me.lblOutPulse.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblOutPulse.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOutPulse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOutPulse.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOutPulse.Location = New System.Drawing.Point(152, 120)
		Me.lblOutPulse.Name = "lblOutPulse"
		Me.lblOutPulse.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOutPulse.Size = New System.Drawing.Size(60, 13)
		Me.lblOutPulse.TabIndex = 32
		Me.lblOutPulse.Text = "lblOutPulse"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(13, 184)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(134, 13)
		Me.Label11.TabIndex = 31
		Me.Label11.Text = "Odorant Tank Alarm (Low):"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTankLevelLow
		'
		Me.lblTankLevelLow.AutoSize = True
		Me.lblTankLevelLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblTankLevelLow.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTankLevelLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTankLevelLow.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTankLevelLow.Location = New System.Drawing.Point(152, 184)
		Me.lblTankLevelLow.Name = "lblTankLevelLow"
		Me.lblTankLevelLow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTankLevelLow.Size = New System.Drawing.Size(88, 13)
		Me.lblTankLevelLow.TabIndex = 30
		Me.lblTankLevelLow.Text = "lblTankLevelLow"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(67, 152)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(80, 13)
		Me.Label12.TabIndex = 29
		Me.Label12.Text = "Max Time/Strk:"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblMaxStrokeTime
		'
		Me.lblMaxStrokeTime.AutoSize = True
		Me.lblMaxStrokeTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblMaxStrokeTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMaxStrokeTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMaxStrokeTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMaxStrokeTime.Location = New System.Drawing.Point(152, 152)
		Me.lblMaxStrokeTime.Name = "lblMaxStrokeTime"
		Me.lblMaxStrokeTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMaxStrokeTime.Size = New System.Drawing.Size(91, 13)
		Me.lblMaxStrokeTime.TabIndex = 28
		Me.lblMaxStrokeTime.Text = "lblMaxStrokeTime"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Frame2.BorderColor = System.Drawing.Color.Empty
		Me.Frame2.Controls.Add(Me.Label45)
		Me.Frame2.Controls.Add(Me.Label46)
		Me.Frame2.Controls.Add(Me.lblExpTankZ)
		Me.Frame2.Controls.Add(Me.lblFillValveZ)
		Me.Frame2.Controls.Add(Me.Label13)
		Me.Frame2.Controls.Add(Me.lblAnalogZero)
		Me.Frame2.Controls.Add(Me.Label14)
		Me.Frame2.Controls.Add(Me.lblAnalogSpan)
		Me.Frame2.Controls.Add(Me.Label15)
		Me.Frame2.Controls.Add(Me.lblPPSSpan)
		Me.Frame2.Controls.Add(Me.lblPPM)
		Me.Frame2.Controls.Add(Me.lblPPMSpan)
		Me.Frame2.Controls.Add(Me.Label17)
		Me.Frame2.Controls.Add(Me.lblVerometer)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(304, 224)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(249, 145)
		Me.Frame2.TabIndex = 16
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Ranging/Calibration"
		'
		'Label45
		'
		Me.Label45.AutoSize = True
		Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label45.Location = New System.Drawing.Point(34, 104)
		Me.Label45.Name = "Label45"
		Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label45.Size = New System.Drawing.Size(84, 13)
		Me.Label45.TabIndex = 52
		Me.Label45.Text = "Exp. Tank Zero:"
		Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label46
		'
		Me.Label46.AutoSize = True
		Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label46.Location = New System.Drawing.Point(22, 120)
		Me.Label46.Name = "Label46"
		Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label46.Size = New System.Drawing.Size(96, 13)
		Me.Label46.TabIndex = 51
		Me.Label46.Text = "Odorant Inlet Zero:"
		Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblExpTankZ
		'
		Me.lblExpTankZ.AutoSize = True
		Me.lblExpTankZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblExpTankZ.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblExpTankZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblExpTankZ.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblExpTankZ.Location = New System.Drawing.Point(123, 104)
		Me.lblExpTankZ.Name = "lblExpTankZ"
		Me.lblExpTankZ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblExpTankZ.Size = New System.Drawing.Size(67, 13)
		Me.lblExpTankZ.TabIndex = 50
		Me.lblExpTankZ.Text = "lblExpTankZ"
		'
		'lblFillValveZ
		'
		Me.lblFillValveZ.AutoSize = True
		Me.lblFillValveZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblFillValveZ.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFillValveZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFillValveZ.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFillValveZ.Location = New System.Drawing.Point(123, 120)
		Me.lblFillValveZ.Name = "lblFillValveZ"
		Me.lblFillValveZ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFillValveZ.Size = New System.Drawing.Size(63, 13)
		Me.lblFillValveZ.TabIndex = 49
		Me.lblFillValveZ.Text = "lblFillValveZ"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(50, 24)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(68, 13)
		Me.Label13.TabIndex = 26
		Me.Label13.Text = "Analog Zero:"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblAnalogZero
		'
		Me.lblAnalogZero.AutoSize = True
		Me.lblAnalogZero.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblAnalogZero.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAnalogZero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAnalogZero.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAnalogZero.Location = New System.Drawing.Point(123, 24)
		Me.lblAnalogZero.Name = "lblAnalogZero"
		Me.lblAnalogZero.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAnalogZero.Size = New System.Drawing.Size(72, 13)
		Me.lblAnalogZero.TabIndex = 25
		Me.lblAnalogZero.Text = "lblAnalogZero"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(47, 40)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(71, 13)
		Me.Label14.TabIndex = 24
		Me.Label14.Text = "Analog Span:"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblAnalogSpan
		'
		Me.lblAnalogSpan.AutoSize = True
		Me.lblAnalogSpan.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblAnalogSpan.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAnalogSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAnalogSpan.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAnalogSpan.Location = New System.Drawing.Point(123, 40)
		Me.lblAnalogSpan.Name = "lblAnalogSpan"
		Me.lblAnalogSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAnalogSpan.Size = New System.Drawing.Size(75, 13)
		Me.lblAnalogSpan.TabIndex = 23
		Me.lblAnalogSpan.Text = "lblAnalogSpan"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(59, 56)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(59, 13)
		Me.Label15.TabIndex = 22
		Me.Label15.Text = "PPS Span:"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPPSSpan
		'
		Me.lblPPSSpan.AutoSize = True
		Me.lblPPSSpan.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblPPSSpan.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPPSSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPPSSpan.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPPSSpan.Location = New System.Drawing.Point(123, 56)
		Me.lblPPSSpan.Name = "lblPPSSpan"
		Me.lblPPSSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPPSSpan.Size = New System.Drawing.Size(63, 13)
		Me.lblPPSSpan.TabIndex = 21
		Me.lblPPSSpan.Text = "lblPPSSpan"
		'
		'lblPPM
		'
		Me.lblPPM.AutoSize = True
		Me.lblPPM.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblPPM.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPPM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPPM.Location = New System.Drawing.Point(57, 72)
		Me.lblPPM.Name = "lblPPM"
		Me.lblPPM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPPM.Size = New System.Drawing.Size(61, 13)
		Me.lblPPM.TabIndex = 20
		Me.lblPPM.Text = "PPM Span:"
		Me.lblPPM.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPPMSpan
		'
		Me.lblPPMSpan.AutoSize = True
		Me.lblPPMSpan.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblPPMSpan.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPPMSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPPMSpan.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPPMSpan.Location = New System.Drawing.Point(123, 72)
		Me.lblPPMSpan.Name = "lblPPMSpan"
		Me.lblPPMSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPPMSpan.Size = New System.Drawing.Size(65, 13)
		Me.lblPPMSpan.TabIndex = 19
		Me.lblPPMSpan.Text = "lblPPMSpan"
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(60, 88)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(58, 13)
		Me.Label17.TabIndex = 18
		Me.Label17.Text = "Verometer:"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblVerometer
		'
		Me.lblVerometer.AutoSize = True
		Me.lblVerometer.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblVerometer.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVerometer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVerometer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVerometer.Location = New System.Drawing.Point(123, 88)
		Me.lblVerometer.Name = "lblVerometer"
		Me.lblVerometer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVerometer.Size = New System.Drawing.Size(65, 13)
		Me.lblVerometer.TabIndex = 17
		Me.lblVerometer.Text = "lblVerometer"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Frame1.BorderColor = System.Drawing.Color.Empty
		Me.Frame1.Controls.Add(Me.Frame5)
		Me.Frame1.Controls.Add(Me.lblDial2Ch)
		Me.Frame1.Controls.Add(Me.lblDial1Ch)
		Me.Frame1.Controls.Add(Me.lblContactDly)
		Me.Frame1.Controls.Add(Me.lblCallOutDly)
		Me.Frame1.Controls.Add(Me.Label29)
		Me.Frame1.Controls.Add(Me.Label28)
		Me.Frame1.Controls.Add(Me.lblDial2)
		Me.Frame1.Controls.Add(Me.lblDial1)
		Me.Frame1.Controls.Add(Me.lblDial2H)
		Me.Frame1.Controls.Add(Me.lblDial1H)
		Me.Frame1.Controls.Add(Me.Label18)
		Me.Frame1.Controls.Add(Me.Label19)
		Me.Frame1.Controls.Add(Me.Label20)
		Me.Frame1.Controls.Add(Me.Label21)
		Me.Frame1.Controls.Add(Me.Label22)
		Me.Frame1.Controls.Add(Me.Label23)
		Me.Frame1.Controls.Add(Me.Label24)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(304, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(249, 209)
		Me.Frame1.TabIndex = 8
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Alarm Control"
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Frame5.Controls.Add(Me.ckBatteryEnN)
		Me.Frame5.Controls.Add(Me.ckBatteryEnY)
		Me.Frame5.Controls.Add(Me.ckPumpEnN)
		Me.Frame5.Controls.Add(Me.ckPumpEnY)
		Me.Frame5.Controls.Add(Me.ckVerometerEnN)
		Me.Frame5.Controls.Add(Me.ckVerometerEnY)
		Me.Frame5.Controls.Add(Me.ckSignalEnN)
		Me.Frame5.Controls.Add(Me.ckSignalEnY)
		Me.Frame5.Controls.Add(Me.ckSupplyTankEnN)
		Me.Frame5.Controls.Add(Me.ckSupplyTankEnY)
		Me.Frame5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(152, 32)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(73, 77)
		Me.Frame5.TabIndex = 72
		'
		'ckBatteryEnN
		'
		Me.ckBatteryEnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckBatteryEnN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckBatteryEnN.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckBatteryEnN.Enabled = False
		Me.ckBatteryEnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckBatteryEnN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckBatteryEnN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
		Me.ckBatteryEnN.Location = New System.Drawing.Point(40, 64)
		Me.ckBatteryEnN.Name = "ckBatteryEnN"
		Me.ckBatteryEnN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckBatteryEnN.Size = New System.Drawing.Size(25, 13)
		Me.ckBatteryEnN.TabIndex = 82
		Me.ckBatteryEnN.UseVisualStyleBackColor = False
		'
		'ckBatteryEnY
		'
		Me.ckBatteryEnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckBatteryEnY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckBatteryEnY.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckBatteryEnY.Enabled = False
		Me.ckBatteryEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckBatteryEnY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckBatteryEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
		Me.ckBatteryEnY.Location = New System.Drawing.Point(0, 64)
		Me.ckBatteryEnY.Name = "ckBatteryEnY"
		Me.ckBatteryEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckBatteryEnY.Size = New System.Drawing.Size(25, 13)
		Me.ckBatteryEnY.TabIndex = 81
		Me.ckBatteryEnY.UseVisualStyleBackColor = False
		'
		'ckPumpEnN
		'
		Me.ckPumpEnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckPumpEnN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckPumpEnN.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckPumpEnN.Enabled = False
		Me.ckPumpEnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckPumpEnN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckPumpEnN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
		Me.ckPumpEnN.Location = New System.Drawing.Point(40, 48)
		Me.ckPumpEnN.Name = "ckPumpEnN"
		Me.ckPumpEnN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckPumpEnN.Size = New System.Drawing.Size(25, 13)
		Me.ckPumpEnN.TabIndex = 80
		Me.ckPumpEnN.UseVisualStyleBackColor = False
		'
		'ckPumpEnY
		'
		Me.ckPumpEnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckPumpEnY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckPumpEnY.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckPumpEnY.Enabled = False
		Me.ckPumpEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckPumpEnY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckPumpEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
		Me.ckPumpEnY.Location = New System.Drawing.Point(0, 48)
		Me.ckPumpEnY.Name = "ckPumpEnY"
		Me.ckPumpEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckPumpEnY.Size = New System.Drawing.Size(25, 13)
		Me.ckPumpEnY.TabIndex = 79
		Me.ckPumpEnY.UseVisualStyleBackColor = False
		'
		'ckVerometerEnN
		'
		Me.ckVerometerEnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckVerometerEnN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckVerometerEnN.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckVerometerEnN.Enabled = False
		Me.ckVerometerEnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckVerometerEnN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckVerometerEnN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
		Me.ckVerometerEnN.Location = New System.Drawing.Point(40, 32)
		Me.ckVerometerEnN.Name = "ckVerometerEnN"
		Me.ckVerometerEnN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckVerometerEnN.Size = New System.Drawing.Size(25, 13)
		Me.ckVerometerEnN.TabIndex = 78
		Me.ckVerometerEnN.UseVisualStyleBackColor = False
		'
		'ckVerometerEnY
		'
		Me.ckVerometerEnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckVerometerEnY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckVerometerEnY.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckVerometerEnY.Enabled = False
		Me.ckVerometerEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckVerometerEnY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckVerometerEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
		Me.ckVerometerEnY.Location = New System.Drawing.Point(0, 32)
		Me.ckVerometerEnY.Name = "ckVerometerEnY"
		Me.ckVerometerEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckVerometerEnY.Size = New System.Drawing.Size(25, 13)
		Me.ckVerometerEnY.TabIndex = 77
		Me.ckVerometerEnY.UseVisualStyleBackColor = False
		'
		'ckSignalEnN
		'
		Me.ckSignalEnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckSignalEnN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckSignalEnN.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckSignalEnN.Enabled = False
		Me.ckSignalEnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckSignalEnN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckSignalEnN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
		Me.ckSignalEnN.Location = New System.Drawing.Point(40, 16)
		Me.ckSignalEnN.Name = "ckSignalEnN"
		Me.ckSignalEnN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckSignalEnN.Size = New System.Drawing.Size(25, 13)
		Me.ckSignalEnN.TabIndex = 76
		Me.ckSignalEnN.UseVisualStyleBackColor = False
		'
		'ckSignalEnY
		'
		Me.ckSignalEnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckSignalEnY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckSignalEnY.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckSignalEnY.Enabled = False
		Me.ckSignalEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckSignalEnY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckSignalEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
		Me.ckSignalEnY.Location = New System.Drawing.Point(0, 16)
		Me.ckSignalEnY.Name = "ckSignalEnY"
		Me.ckSignalEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckSignalEnY.Size = New System.Drawing.Size(25, 13)
		Me.ckSignalEnY.TabIndex = 75
		Me.ckSignalEnY.UseVisualStyleBackColor = False
		'
		'ckSupplyTankEnN
		'
		Me.ckSupplyTankEnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckSupplyTankEnN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckSupplyTankEnN.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckSupplyTankEnN.Enabled = False
		Me.ckSupplyTankEnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckSupplyTankEnN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckSupplyTankEnN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
		Me.ckSupplyTankEnN.Location = New System.Drawing.Point(40, 0)
		Me.ckSupplyTankEnN.Name = "ckSupplyTankEnN"
		Me.ckSupplyTankEnN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckSupplyTankEnN.Size = New System.Drawing.Size(25, 13)
		Me.ckSupplyTankEnN.TabIndex = 74
		Me.ckSupplyTankEnN.UseVisualStyleBackColor = False
		'
		'ckSupplyTankEnY
		'
		Me.ckSupplyTankEnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckSupplyTankEnY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckSupplyTankEnY.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckSupplyTankEnY.Enabled = False
		Me.ckSupplyTankEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckSupplyTankEnY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckSupplyTankEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
		Me.ckSupplyTankEnY.Location = New System.Drawing.Point(0, 0)
		Me.ckSupplyTankEnY.Name = "ckSupplyTankEnY"
		Me.ckSupplyTankEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckSupplyTankEnY.Size = New System.Drawing.Size(25, 13)
		Me.ckSupplyTankEnY.TabIndex = 73
		Me.ckSupplyTankEnY.UseVisualStyleBackColor = False
		'
		'lblDial2Ch
		'
		Me.lblDial2Ch.AutoSize = True
		Me.lblDial2Ch.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblDial2Ch.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDial2Ch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDial2Ch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDial2Ch.Location = New System.Drawing.Point(232, 184)
		Me.lblDial2Ch.Name = "lblDial2Ch"
		Me.lblDial2Ch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDial2Ch.Size = New System.Drawing.Size(11, 13)
		Me.lblDial2Ch.TabIndex = 88
		Me.lblDial2Ch.Text = "*"
		'
		'lblDial1Ch
		'
		Me.lblDial1Ch.AutoSize = True
		Me.lblDial1Ch.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblDial1Ch.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDial1Ch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDial1Ch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDial1Ch.Location = New System.Drawing.Point(232, 168)
		Me.lblDial1Ch.Name = "lblDial1Ch"
		Me.lblDial1Ch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDial1Ch.Size = New System.Drawing.Size(11, 13)
		Me.lblDial1Ch.TabIndex = 87
		Me.lblDial1Ch.Text = "*"
		'
		'lblContactDly
		'
		Me.lblContactDly.AutoSize = True
		Me.lblContactDly.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblContactDly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblContactDly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblContactDly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblContactDly.Location = New System.Drawing.Point(144, 120)
		Me.lblContactDly.Name = "lblContactDly"
		Me.lblContactDly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblContactDly.Size = New System.Drawing.Size(69, 13)
		Me.lblContactDly.TabIndex = 71
		Me.lblContactDly.Text = "lblContactDly"
		'
		'lblCallOutDly
		'
		Me.lblCallOutDly.AutoSize = True
		Me.lblCallOutDly.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblCallOutDly.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCallOutDly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCallOutDly.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCallOutDly.Location = New System.Drawing.Point(144, 136)
		Me.lblCallOutDly.Name = "lblCallOutDly"
		Me.lblCallOutDly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCallOutDly.Size = New System.Drawing.Size(66, 13)
		Me.lblCallOutDly.TabIndex = 70
		Me.lblCallOutDly.Text = "lblCallOutDly"
		'
		'Label29
		'
		Me.Label29.AutoSize = True
		Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(40, 136)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(101, 13)
		Me.Label29.TabIndex = 69
		Me.Label29.Text = "Alarm Callout Delay:"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label28
		'
		Me.Label28.AutoSize = True
		Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(37, 120)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(106, 13)
		Me.Label28.TabIndex = 68
		Me.Label28.Text = "Alarm Contact Delay:"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblDial2
		'
		Me.lblDial2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblDial2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDial2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDial2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDial2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDial2.Location = New System.Drawing.Point(64, 184)
		Me.lblDial2.Name = "lblDial2"
		Me.lblDial2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDial2.Size = New System.Drawing.Size(161, 17)
		Me.lblDial2.TabIndex = 66
		'
		'lblDial1
		'
		Me.lblDial1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblDial1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDial1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDial1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDial1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDial1.Location = New System.Drawing.Point(64, 168)
		Me.lblDial1.Name = "lblDial1"
		Me.lblDial1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDial1.Size = New System.Drawing.Size(161, 17)
		Me.lblDial1.TabIndex = 65
		'
		'lblDial2H
		'
		Me.lblDial2H.AutoSize = True
		Me.lblDial2H.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblDial2H.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDial2H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDial2H.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDial2H.Location = New System.Drawing.Point(24, 184)
		Me.lblDial2H.Name = "lblDial2H"
		Me.lblDial2H.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDial2H.Size = New System.Drawing.Size(41, 13)
		Me.lblDial2H.TabIndex = 64
		Me.lblDial2H.Text = "Dial #2"
		Me.lblDial2H.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblDial1H
		'
		Me.lblDial1H.AutoSize = True
		Me.lblDial1H.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblDial1H.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDial1H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDial1H.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDial1H.Location = New System.Drawing.Point(24, 168)
		Me.lblDial1H.Name = "lblDial1H"
		Me.lblDial1H.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDial1H.Size = New System.Drawing.Size(41, 13)
		Me.lblDial1H.TabIndex = 63
		Me.lblDial1H.Text = "Dial #1"
		Me.lblDial1H.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(15, 32)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(128, 13)
		Me.Label18.TabIndex = 15
		Me.Label18.Text = "Supply Tank Level Alarm:"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(68, 48)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(73, 13)
		Me.Label19.TabIndex = 14
		Me.Label19.Text = "Signal Alarms:"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(48, 64)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(92, 13)
		Me.Label20.TabIndex = 13
		Me.Label20.Text = "Verometer Alarms:"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(71, 80)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(71, 13)
		Me.Label21.TabIndex = 12
		Me.Label21.Text = "Pump Alarms:"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(71, 96)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(72, 13)
		Me.Label22.TabIndex = 11
		Me.Label22.Text = "Battery Alarm:"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(132, 16)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(46, 13)
		Me.Label23.TabIndex = 10
		Me.Label23.Text = "Enabled"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(182, 16)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(48, 13)
		Me.Label24.TabIndex = 9
		Me.Label24.Text = "Disabled"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label49
		'
		Me.Label49.AutoSize = True
		Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label49.Location = New System.Drawing.Point(8, 0)
		Me.Label49.Name = "Label49"
		Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label49.Size = New System.Drawing.Size(69, 13)
		Me.Label49.TabIndex = 67
		Me.Label49.Text = "Alarm Control"
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.FlatAppearance.BorderSize = 0
		Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.Color.White
		Me.cmdSave.Location = New System.Drawing.Point(464, 384)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 33)
		Me.cmdSave.TabIndex = 3
		Me.cmdSave.Text = "Save..."
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.FlatAppearance.BorderSize = 0
		Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.Color.White
		Me.cmdClose.Location = New System.Drawing.Point(464, 424)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(81, 33)
		Me.cmdClose.TabIndex = 2
		Me.cmdClose.Text = "Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdNext
		'
		Me.cmdNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNext.FlatAppearance.BorderSize = 0
		Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNext.ForeColor = System.Drawing.Color.White
		Me.cmdNext.Location = New System.Drawing.Point(288, 424)
		Me.cmdNext.Name = "cmdNext"
		Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNext.Size = New System.Drawing.Size(81, 33)
		Me.cmdNext.TabIndex = 1
		Me.cmdNext.Text = "Next -->>"
		Me.cmdNext.UseVisualStyleBackColor = False
		'
		'cmdBack
		'
		Me.cmdBack.BackColor = System.Drawing.Color.DarkGray
		Me.cmdBack.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBack.FlatAppearance.BorderSize = 0
		Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBack.ForeColor = System.Drawing.Color.White
		Me.cmdBack.Location = New System.Drawing.Point(192, 424)
		Me.cmdBack.Name = "cmdBack"
		Me.cmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBack.Size = New System.Drawing.Size(81, 33)
		Me.cmdBack.TabIndex = 0
		Me.cmdBack.Text = "<<-- Back"
		Me.cmdBack.UseVisualStyleBackColor = False
		'
		'lblTo
		'
		Me.lblTo.AutoSize = True
		Me.lblTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTo.Location = New System.Drawing.Point(313, 392)
		Me.lblTo.Name = "lblTo"
		Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTo.Size = New System.Drawing.Size(30, 13)
		Me.lblTo.TabIndex = 7
		Me.lblTo.Text = "lblTo"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(290, 392)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(23, 13)
		Me.Label2.TabIndex = 6
		Me.Label2.Text = "To:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblFrom
		'
		Me.lblFrom.AutoSize = True
		Me.lblFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrom.Location = New System.Drawing.Point(177, 392)
		Me.lblFrom.Name = "lblFrom"
		Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrom.Size = New System.Drawing.Size(40, 13)
		Me.lblFrom.TabIndex = 5
		Me.lblFrom.Text = "lblFrom"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(144, 392)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(33, 13)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "From:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmParamLog
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(562, 474)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdNext)
		Me.Controls.Add(Me.cmdBack)
		Me.Controls.Add(Me.lblTo)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.lblFrom)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = My.Resources.YZ_logo
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmParamLog"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Parameter Log"
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
