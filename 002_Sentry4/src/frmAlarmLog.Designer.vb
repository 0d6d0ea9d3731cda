<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlarmLog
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
    Public WithEvents ckRInhibitN As CheckBoxEx
    Public WithEvents ckRInhibitY As CheckBoxEx
    Public WithEvents ckInhibitN As CheckBoxEx
    Public WithEvents ckInhibitY As CheckBoxEx
    Public WithEvents ckTankLoN As CheckBoxEx
    Public WithEvents ckTankLoY As CheckBoxEx
    Public WithEvents ckStandbyY As CheckBoxEx
    Public WithEvents ckStandbyN As CheckBoxEx
    Public WithEvents ckAlarmSwitchY As CheckBoxEx
    Public WithEvents ckAlarmSwitchN As CheckBoxEx
    Public WithEvents ckBatteryY As CheckBoxEx
    Public WithEvents ckBatteryN As CheckBoxEx
    Public WithEvents ckTankHiY As CheckBoxEx
    Public WithEvents ckTankHiN As CheckBoxEx
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Frame4 As colorGroupBox
    Public WithEvents ckOverFlowY As CheckBoxEx
    Public WithEvents ckOverFlowN As CheckBoxEx
    Public WithEvents ckOverFlowNAY As CheckBoxEx
    Public WithEvents ckOverFlowNAN As CheckBoxEx
    Public WithEvents ckLowFlowY As CheckBoxEx
    Public WithEvents ckLowFlowN As CheckBoxEx
    Public WithEvents ckNoFlowY As CheckBoxEx
    Public WithEvents ckNoFlowN As CheckBoxEx
    Public WithEvents ckLosY As CheckBoxEx
    Public WithEvents ckLosN As CheckBoxEx
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Frame3 As colorGroupBox
    Public WithEvents ckExpCableN As CheckBoxEx
    Public WithEvents ckExpCableY As CheckBoxEx
    Public WithEvents ckExpLoN As CheckBoxEx
    Public WithEvents ckExpLoY As CheckBoxEx
    Public WithEvents ckExpHiN As CheckBoxEx
    Public WithEvents ckExpHiY As CheckBoxEx
    Public WithEvents ckDiffCableN As CheckBoxEx
    Public WithEvents ckDiffCableY As CheckBoxEx
    Public WithEvents ckDiffLoN As CheckBoxEx
    Public WithEvents ckDiffLoY As CheckBoxEx
    Public WithEvents ckDiffHiN As CheckBoxEx
    Public WithEvents ckDiffHiY As CheckBoxEx
    Public WithEvents ckVeromLeakN As CheckBoxEx
    Public WithEvents ckVeromLeakY As CheckBoxEx
    Public WithEvents ckFillValveY As CheckBoxEx
    Public WithEvents ckFillValveN As CheckBoxEx
    Public WithEvents ckFillRateY As CheckBoxEx
    Public WithEvents ckFillRateN As CheckBoxEx
    Public WithEvents ckOverFillY As CheckBoxEx
    Public WithEvents ckOverFillN As CheckBoxEx
    Public WithEvents ckSlowFillY As CheckBoxEx
    Public WithEvents ckSlowFillN As CheckBoxEx
    Public WithEvents ckNoFillY As CheckBoxEx
    Public WithEvents ckNoFillN As CheckBoxEx
    Public WithEvents ckCableY As CheckBoxEx
    Public WithEvents ckCableN As CheckBoxEx
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Frame2 As colorGroupBox
    Public WithEvents ckPumpFailureY As CheckBoxEx
    Public WithEvents ckPumpFailureN As CheckBoxEx
    Public WithEvents ckOverPumpY As CheckBoxEx
    Public WithEvents ckOverPumpN As CheckBoxEx
    Public WithEvents ckUnderPumpY As CheckBoxEx
    Public WithEvents ckUnderPumpN As CheckBoxEx
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame1 As colorGroupBox
    Public WithEvents cmdNext As System.Windows.Forms.Button
    Public WithEvents cmdBack As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lblTo As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents lblFrom As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlarmLog))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame4 = New Sentry4.colorGroupBox()
        Me.ckRInhibitN = New Sentry4.CheckBoxEx()
        Me.ckRInhibitY = New Sentry4.CheckBoxEx()
        Me.ckInhibitN = New Sentry4.CheckBoxEx()
        Me.ckInhibitY = New Sentry4.CheckBoxEx()
        Me.ckTankLoN = New Sentry4.CheckBoxEx()
        Me.ckTankLoY = New Sentry4.CheckBoxEx()
        Me.ckStandbyY = New Sentry4.CheckBoxEx()
        Me.ckStandbyN = New Sentry4.CheckBoxEx()
        Me.ckAlarmSwitchY = New Sentry4.CheckBoxEx()
        Me.ckAlarmSwitchN = New Sentry4.CheckBoxEx()
        Me.ckBatteryY = New Sentry4.CheckBoxEx()
        Me.ckBatteryN = New Sentry4.CheckBoxEx()
        Me.ckTankHiY = New Sentry4.CheckBoxEx()
        Me.ckTankHiN = New Sentry4.CheckBoxEx()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Frame3 = New Sentry4.colorGroupBox()
        Me.ckOverFlowY = New Sentry4.CheckBoxEx()
        Me.ckOverFlowN = New Sentry4.CheckBoxEx()
        Me.ckOverFlowNAY = New Sentry4.CheckBoxEx()
        Me.ckOverFlowNAN = New Sentry4.CheckBoxEx()
        Me.ckLowFlowY = New Sentry4.CheckBoxEx()
        Me.ckLowFlowN = New Sentry4.CheckBoxEx()
        Me.ckNoFlowY = New Sentry4.CheckBoxEx()
        Me.ckNoFlowN = New Sentry4.CheckBoxEx()
        Me.ckLosY = New Sentry4.CheckBoxEx()
        Me.ckLosN = New Sentry4.CheckBoxEx()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Frame2 = New Sentry4.colorGroupBox()
        Me.ckExpCableN = New Sentry4.CheckBoxEx()
        Me.ckExpCableY = New Sentry4.CheckBoxEx()
        Me.ckExpLoN = New Sentry4.CheckBoxEx()
        Me.ckExpLoY = New Sentry4.CheckBoxEx()
        Me.ckExpHiN = New Sentry4.CheckBoxEx()
        Me.ckExpHiY = New Sentry4.CheckBoxEx()
        Me.ckDiffCableN = New Sentry4.CheckBoxEx()
        Me.ckDiffCableY = New Sentry4.CheckBoxEx()
        Me.ckDiffLoN = New Sentry4.CheckBoxEx()
        Me.ckDiffLoY = New Sentry4.CheckBoxEx()
        Me.ckDiffHiN = New Sentry4.CheckBoxEx()
        Me.ckDiffHiY = New Sentry4.CheckBoxEx()
        Me.ckVeromLeakN = New Sentry4.CheckBoxEx()
        Me.ckVeromLeakY = New Sentry4.CheckBoxEx()
        Me.ckFillValveY = New Sentry4.CheckBoxEx()
        Me.ckFillValveN = New Sentry4.CheckBoxEx()
        Me.ckFillRateY = New Sentry4.CheckBoxEx()
        Me.ckFillRateN = New Sentry4.CheckBoxEx()
        Me.ckOverFillY = New Sentry4.CheckBoxEx()
        Me.ckOverFillN = New Sentry4.CheckBoxEx()
        Me.ckSlowFillY = New Sentry4.CheckBoxEx()
        Me.ckSlowFillN = New Sentry4.CheckBoxEx()
        Me.ckNoFillY = New Sentry4.CheckBoxEx()
        Me.ckNoFillN = New Sentry4.CheckBoxEx()
        Me.ckCableY = New Sentry4.CheckBoxEx()
        Me.ckCableN = New Sentry4.CheckBoxEx()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Frame1 = New Sentry4.colorGroupBox()
        Me.ckPumpFailureY = New Sentry4.CheckBoxEx()
        Me.ckPumpFailureN = New Sentry4.CheckBoxEx()
        Me.ckOverPumpY = New Sentry4.CheckBoxEx()
        Me.ckOverPumpN = New Sentry4.CheckBoxEx()
        Me.ckUnderPumpY = New Sentry4.CheckBoxEx()
        Me.ckUnderPumpN = New Sentry4.CheckBoxEx()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame4.Controls.Add(Me.ckRInhibitN)
        Me.Frame4.Controls.Add(Me.ckRInhibitY)
        Me.Frame4.Controls.Add(Me.ckInhibitN)
        Me.Frame4.Controls.Add(Me.ckInhibitY)
        Me.Frame4.Controls.Add(Me.ckTankLoN)
        Me.Frame4.Controls.Add(Me.ckTankLoY)
        Me.Frame4.Controls.Add(Me.ckStandbyY)
        Me.Frame4.Controls.Add(Me.ckStandbyN)
        Me.Frame4.Controls.Add(Me.ckAlarmSwitchY)
        Me.Frame4.Controls.Add(Me.ckAlarmSwitchN)
        Me.Frame4.Controls.Add(Me.ckBatteryY)
        Me.Frame4.Controls.Add(Me.ckBatteryN)
        Me.Frame4.Controls.Add(Me.ckTankHiY)
        Me.Frame4.Controls.Add(Me.ckTankHiN)
        Me.Frame4.Controls.Add(Me.Label46)
        Me.Frame4.Controls.Add(Me.Label45)
        Me.Frame4.Controls.Add(Me.Label31)
        Me.Frame4.Controls.Add(Me.Label30)
        Me.Frame4.Controls.Add(Me.Label26)
        Me.Frame4.Controls.Add(Me.Label18)
        Me.Frame4.Controls.Add(Me.Label17)
        Me.Frame4.Controls.Add(Me.Label20)
        Me.Frame4.Controls.Add(Me.Label21)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(224, 216)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(249, 145)
        Me.Frame4.TabIndex = 54
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Miscellaneous"
        '
        'ckRInhibitN
        '
        Me.ckRInhibitN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckRInhibitN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckRInhibitN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckRInhibitN.Enabled = False
        Me.ckRInhibitN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRInhibitN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckRInhibitN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckRInhibitN.Location = New System.Drawing.Point(197, 48)
        Me.ckRInhibitN.Name = "ckRInhibitN"
        Me.ckRInhibitN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckRInhibitN.Size = New System.Drawing.Size(33, 13)
        Me.ckRInhibitN.TabIndex = 110
        Me.ckRInhibitN.UseVisualStyleBackColor = False
        '
        'ckRInhibitY
        '
        Me.ckRInhibitY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckRInhibitY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckRInhibitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckRInhibitY.Enabled = False
        Me.ckRInhibitY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRInhibitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckRInhibitY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckRInhibitY.Location = New System.Drawing.Point(173, 48)
        Me.ckRInhibitY.Name = "ckRInhibitY"
        Me.ckRInhibitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckRInhibitY.Size = New System.Drawing.Size(17, 13)
        Me.ckRInhibitY.TabIndex = 109
        Me.ckRInhibitY.UseVisualStyleBackColor = False
        '
        'ckInhibitN
        '
        Me.ckInhibitN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInhibitN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInhibitN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInhibitN.Enabled = False
        Me.ckInhibitN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInhibitN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInhibitN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInhibitN.Location = New System.Drawing.Point(197, 64)
        Me.ckInhibitN.Name = "ckInhibitN"
        Me.ckInhibitN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInhibitN.Size = New System.Drawing.Size(33, 13)
        Me.ckInhibitN.TabIndex = 107
        Me.ckInhibitN.UseVisualStyleBackColor = False
        '
        'ckInhibitY
        '
        Me.ckInhibitY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInhibitY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInhibitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInhibitY.Enabled = False
        Me.ckInhibitY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInhibitY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInhibitY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInhibitY.Location = New System.Drawing.Point(173, 64)
        Me.ckInhibitY.Name = "ckInhibitY"
        Me.ckInhibitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInhibitY.Size = New System.Drawing.Size(17, 13)
        Me.ckInhibitY.TabIndex = 106
        Me.ckInhibitY.UseVisualStyleBackColor = False
        '
        'ckTankLoN
        '
        Me.ckTankLoN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankLoN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankLoN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTankLoN.Enabled = False
        Me.ckTankLoN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTankLoN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTankLoN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTankLoN.Location = New System.Drawing.Point(197, 128)
        Me.ckTankLoN.Name = "ckTankLoN"
        Me.ckTankLoN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankLoN.Size = New System.Drawing.Size(33, 13)
        Me.ckTankLoN.TabIndex = 78
        Me.ckTankLoN.UseVisualStyleBackColor = False
        '
        'ckTankLoY
        '
        Me.ckTankLoY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankLoY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankLoY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTankLoY.Enabled = False
        Me.ckTankLoY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTankLoY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTankLoY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTankLoY.Location = New System.Drawing.Point(173, 128)
        Me.ckTankLoY.Name = "ckTankLoY"
        Me.ckTankLoY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankLoY.Size = New System.Drawing.Size(17, 13)
        Me.ckTankLoY.TabIndex = 77
        Me.ckTankLoY.UseVisualStyleBackColor = False
        '
        'ckStandbyY
        '
        Me.ckStandbyY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckStandbyY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckStandbyY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStandbyY.Enabled = False
        Me.ckStandbyY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckStandbyY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckStandbyY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckStandbyY.Location = New System.Drawing.Point(173, 32)
        Me.ckStandbyY.Name = "ckStandbyY"
        Me.ckStandbyY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckStandbyY.Size = New System.Drawing.Size(17, 13)
        Me.ckStandbyY.TabIndex = 62
        Me.ckStandbyY.UseVisualStyleBackColor = False
        '
        'ckStandbyN
        '
        Me.ckStandbyN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckStandbyN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckStandbyN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStandbyN.Enabled = False
        Me.ckStandbyN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckStandbyN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckStandbyN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckStandbyN.Location = New System.Drawing.Point(197, 32)
        Me.ckStandbyN.Name = "ckStandbyN"
        Me.ckStandbyN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckStandbyN.Size = New System.Drawing.Size(33, 13)
        Me.ckStandbyN.TabIndex = 61
        Me.ckStandbyN.UseVisualStyleBackColor = False
        '
        'ckAlarmSwitchY
        '
        Me.ckAlarmSwitchY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckAlarmSwitchY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckAlarmSwitchY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAlarmSwitchY.Enabled = False
        Me.ckAlarmSwitchY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAlarmSwitchY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckAlarmSwitchY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckAlarmSwitchY.Location = New System.Drawing.Point(173, 80)
        Me.ckAlarmSwitchY.Name = "ckAlarmSwitchY"
        Me.ckAlarmSwitchY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckAlarmSwitchY.Size = New System.Drawing.Size(17, 13)
        Me.ckAlarmSwitchY.TabIndex = 60
        Me.ckAlarmSwitchY.UseVisualStyleBackColor = False
        '
        'ckAlarmSwitchN
        '
        Me.ckAlarmSwitchN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckAlarmSwitchN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckAlarmSwitchN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAlarmSwitchN.Enabled = False
        Me.ckAlarmSwitchN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAlarmSwitchN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckAlarmSwitchN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckAlarmSwitchN.Location = New System.Drawing.Point(197, 80)
        Me.ckAlarmSwitchN.Name = "ckAlarmSwitchN"
        Me.ckAlarmSwitchN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckAlarmSwitchN.Size = New System.Drawing.Size(33, 13)
        Me.ckAlarmSwitchN.TabIndex = 59
        Me.ckAlarmSwitchN.UseVisualStyleBackColor = False
        '
        'ckBatteryY
        '
        Me.ckBatteryY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckBatteryY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckBatteryY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckBatteryY.Enabled = False
        Me.ckBatteryY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBatteryY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckBatteryY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckBatteryY.Location = New System.Drawing.Point(173, 96)
        Me.ckBatteryY.Name = "ckBatteryY"
        Me.ckBatteryY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckBatteryY.Size = New System.Drawing.Size(17, 13)
        Me.ckBatteryY.TabIndex = 58
        Me.ckBatteryY.UseVisualStyleBackColor = False
        '
        'ckBatteryN
        '
        Me.ckBatteryN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckBatteryN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckBatteryN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckBatteryN.Enabled = False
        Me.ckBatteryN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBatteryN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckBatteryN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckBatteryN.Location = New System.Drawing.Point(197, 96)
        Me.ckBatteryN.Name = "ckBatteryN"
        Me.ckBatteryN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckBatteryN.Size = New System.Drawing.Size(33, 13)
        Me.ckBatteryN.TabIndex = 57
        Me.ckBatteryN.UseVisualStyleBackColor = False
        '
        'ckTankHiY
        '
        Me.ckTankHiY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankHiY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankHiY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTankHiY.Enabled = False
        Me.ckTankHiY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTankHiY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTankHiY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTankHiY.Location = New System.Drawing.Point(173, 112)
        Me.ckTankHiY.Name = "ckTankHiY"
        Me.ckTankHiY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankHiY.Size = New System.Drawing.Size(17, 13)
        Me.ckTankHiY.TabIndex = 56
        Me.ckTankHiY.UseVisualStyleBackColor = False
        '
        'ckTankHiN
        '
        Me.ckTankHiN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankHiN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankHiN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTankHiN.Enabled = False
        Me.ckTankHiN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTankHiN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTankHiN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTankHiN.Location = New System.Drawing.Point(197, 112)
        Me.ckTankHiN.Name = "ckTankHiN"
        Me.ckTankHiN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankHiN.Size = New System.Drawing.Size(33, 13)
        Me.ckTankHiN.TabIndex = 55
        Me.ckTankHiN.UseVisualStyleBackColor = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(36, 48)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(130, 13)
        Me.Label46.TabIndex = 108
        Me.Label46.Text = "Remote Inhibit (non-alarm)"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(19, 64)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(147, 13)
        Me.Label45.TabIndex = 105
        Me.Label45.Text = "Remote MM Lock (non-alarm)"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(130, 128)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(36, 13)
        Me.Label31.TabIndex = 76
        Me.Label31.Text = "...Low"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(33, 112)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(133, 13)
        Me.Label30.TabIndex = 75
        Me.Label30.Text = "Odorant Tank Level...High"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(192, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(25, 17)
        Me.Label26.TabIndex = 67
        Me.Label26.Text = "Off"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(163, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(33, 17)
        Me.Label18.TabIndex = 66
        Me.Label18.Text = "On"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(65, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(101, 13)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "Standby (non-alarm)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(98, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(68, 13)
        Me.Label20.TabIndex = 64
        Me.Label20.Text = "Alarm Switch"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(97, 96)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(69, 13)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "Battery Alarm"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(10, 0)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(97, 17)
        Me.Label43.TabIndex = 103
        Me.Label43.Text = "Miscellaneous"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame3.Controls.Add(Me.ckOverFlowY)
        Me.Frame3.Controls.Add(Me.ckOverFlowN)
        Me.Frame3.Controls.Add(Me.ckOverFlowNAY)
        Me.Frame3.Controls.Add(Me.ckOverFlowNAN)
        Me.Frame3.Controls.Add(Me.ckLowFlowY)
        Me.Frame3.Controls.Add(Me.ckLowFlowN)
        Me.Frame3.Controls.Add(Me.ckNoFlowY)
        Me.Frame3.Controls.Add(Me.ckNoFlowN)
        Me.Frame3.Controls.Add(Me.ckLosY)
        Me.Frame3.Controls.Add(Me.ckLosN)
        Me.Frame3.Controls.Add(Me.Label25)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.Controls.Add(Me.Label16)
        Me.Frame3.Controls.Add(Me.Label19)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Controls.Add(Me.Label14)
        Me.Frame3.Controls.Add(Me.Label15)
        Me.Frame3.Enabled = False
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(224, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(249, 113)
        Me.Frame3.TabIndex = 36
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Flow Input Alarms"
        '
        'ckOverFlowY
        '
        Me.ckOverFlowY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOverFlowY.Enabled = False
        Me.ckOverFlowY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverFlowY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckOverFlowY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckOverFlowY.Location = New System.Drawing.Point(175, 32)
        Me.ckOverFlowY.Name = "ckOverFlowY"
        Me.ckOverFlowY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverFlowY.Size = New System.Drawing.Size(17, 13)
        Me.ckOverFlowY.TabIndex = 46
        Me.ckOverFlowY.UseVisualStyleBackColor = False
        '
        'ckOverFlowN
        '
        Me.ckOverFlowN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOverFlowN.Enabled = False
        Me.ckOverFlowN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverFlowN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckOverFlowN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckOverFlowN.Location = New System.Drawing.Point(199, 32)
        Me.ckOverFlowN.Name = "ckOverFlowN"
        Me.ckOverFlowN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverFlowN.Size = New System.Drawing.Size(33, 13)
        Me.ckOverFlowN.TabIndex = 45
        Me.ckOverFlowN.UseVisualStyleBackColor = False
        '
        'ckOverFlowNAY
        '
        Me.ckOverFlowNAY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowNAY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowNAY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOverFlowNAY.Enabled = False
        Me.ckOverFlowNAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverFlowNAY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckOverFlowNAY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckOverFlowNAY.Location = New System.Drawing.Point(175, 48)
        Me.ckOverFlowNAY.Name = "ckOverFlowNAY"
        Me.ckOverFlowNAY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverFlowNAY.Size = New System.Drawing.Size(17, 13)
        Me.ckOverFlowNAY.TabIndex = 44
        Me.ckOverFlowNAY.UseVisualStyleBackColor = False
        '
        'ckOverFlowNAN
        '
        Me.ckOverFlowNAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowNAN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowNAN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOverFlowNAN.Enabled = False
        Me.ckOverFlowNAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverFlowNAN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowNAN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckOverFlowNAN.Location = New System.Drawing.Point(199, 48)
        Me.ckOverFlowNAN.Name = "ckOverFlowNAN"
        Me.ckOverFlowNAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverFlowNAN.Size = New System.Drawing.Size(33, 13)
        Me.ckOverFlowNAN.TabIndex = 43
        Me.ckOverFlowNAN.UseVisualStyleBackColor = False
        '
        'ckLowFlowY
        '
        Me.ckLowFlowY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLowFlowY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLowFlowY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckLowFlowY.Enabled = False
        Me.ckLowFlowY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckLowFlowY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckLowFlowY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckLowFlowY.Location = New System.Drawing.Point(175, 64)
        Me.ckLowFlowY.Name = "ckLowFlowY"
        Me.ckLowFlowY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckLowFlowY.Size = New System.Drawing.Size(17, 13)
        Me.ckLowFlowY.TabIndex = 42
        Me.ckLowFlowY.UseVisualStyleBackColor = False
        '
        'ckLowFlowN
        '
        Me.ckLowFlowN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLowFlowN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLowFlowN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckLowFlowN.Enabled = False
        Me.ckLowFlowN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckLowFlowN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckLowFlowN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckLowFlowN.Location = New System.Drawing.Point(199, 64)
        Me.ckLowFlowN.Name = "ckLowFlowN"
        Me.ckLowFlowN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckLowFlowN.Size = New System.Drawing.Size(33, 13)
        Me.ckLowFlowN.TabIndex = 41
        Me.ckLowFlowN.UseVisualStyleBackColor = False
        '
        'ckNoFlowY
        '
        Me.ckNoFlowY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckNoFlowY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckNoFlowY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckNoFlowY.Enabled = False
        Me.ckNoFlowY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckNoFlowY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckNoFlowY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckNoFlowY.Location = New System.Drawing.Point(175, 80)
        Me.ckNoFlowY.Name = "ckNoFlowY"
        Me.ckNoFlowY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckNoFlowY.Size = New System.Drawing.Size(17, 13)
        Me.ckNoFlowY.TabIndex = 40
        Me.ckNoFlowY.UseVisualStyleBackColor = False
        '
        'ckNoFlowN
        '
        Me.ckNoFlowN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckNoFlowN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckNoFlowN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckNoFlowN.Enabled = False
        Me.ckNoFlowN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckNoFlowN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckNoFlowN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckNoFlowN.Location = New System.Drawing.Point(199, 80)
        Me.ckNoFlowN.Name = "ckNoFlowN"
        Me.ckNoFlowN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckNoFlowN.Size = New System.Drawing.Size(33, 13)
        Me.ckNoFlowN.TabIndex = 39
        Me.ckNoFlowN.UseVisualStyleBackColor = False
        '
        'ckLosY
        '
        Me.ckLosY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLosY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLosY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckLosY.Enabled = False
        Me.ckLosY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckLosY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckLosY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckLosY.Location = New System.Drawing.Point(175, 96)
        Me.ckLosY.Name = "ckLosY"
        Me.ckLosY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckLosY.Size = New System.Drawing.Size(17, 13)
        Me.ckLosY.TabIndex = 38
        Me.ckLosY.UseVisualStyleBackColor = False
        '
        'ckLosN
        '
        Me.ckLosN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLosN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLosN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckLosN.Enabled = False
        Me.ckLosN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckLosN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckLosN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckLosN.Location = New System.Drawing.Point(199, 96)
        Me.ckLosN.Name = "ckLosN"
        Me.ckLosN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckLosN.Size = New System.Drawing.Size(33, 13)
        Me.ckLosN.TabIndex = 37
        Me.ckLosN.UseVisualStyleBackColor = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(197, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(21, 13)
        Me.Label25.TabIndex = 53
        Me.Label25.Text = "Off"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(173, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "On"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(66, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(101, 13)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "No Flow (non-alarm)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(71, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(96, 13)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "Over Flow >=125%"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(19, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(148, 13)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Over Flow  >110% (non-alarm)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(60, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(107, 13)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Low Flow (non-alarm)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(94, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 47
        Me.Label15.Text = "Loss of Signal"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(10, 0)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(118, 17)
        Me.Label42.TabIndex = 102
        Me.Label42.Text = "Flow Input Alarms"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame2.Controls.Add(Me.ckExpCableN)
        Me.Frame2.Controls.Add(Me.ckExpCableY)
        Me.Frame2.Controls.Add(Me.ckExpLoN)
        Me.Frame2.Controls.Add(Me.ckExpLoY)
        Me.Frame2.Controls.Add(Me.ckExpHiN)
        Me.Frame2.Controls.Add(Me.ckExpHiY)
        Me.Frame2.Controls.Add(Me.ckDiffCableN)
        Me.Frame2.Controls.Add(Me.ckDiffCableY)
        Me.Frame2.Controls.Add(Me.ckDiffLoN)
        Me.Frame2.Controls.Add(Me.ckDiffLoY)
        Me.Frame2.Controls.Add(Me.ckDiffHiN)
        Me.Frame2.Controls.Add(Me.ckDiffHiY)
        Me.Frame2.Controls.Add(Me.ckVeromLeakN)
        Me.Frame2.Controls.Add(Me.ckVeromLeakY)
        Me.Frame2.Controls.Add(Me.ckFillValveY)
        Me.Frame2.Controls.Add(Me.ckFillValveN)
        Me.Frame2.Controls.Add(Me.ckFillRateY)
        Me.Frame2.Controls.Add(Me.ckFillRateN)
        Me.Frame2.Controls.Add(Me.ckOverFillY)
        Me.Frame2.Controls.Add(Me.ckOverFillN)
        Me.Frame2.Controls.Add(Me.ckSlowFillY)
        Me.Frame2.Controls.Add(Me.ckSlowFillN)
        Me.Frame2.Controls.Add(Me.ckNoFillY)
        Me.Frame2.Controls.Add(Me.ckNoFillN)
        Me.Frame2.Controls.Add(Me.ckCableY)
        Me.Frame2.Controls.Add(Me.ckCableN)
        Me.Frame2.Controls.Add(Me.Label41)
        Me.Frame2.Controls.Add(Me.Label40)
        Me.Frame2.Controls.Add(Me.Label39)
        Me.Frame2.Controls.Add(Me.Label38)
        Me.Frame2.Controls.Add(Me.Label37)
        Me.Frame2.Controls.Add(Me.Label36)
        Me.Frame2.Controls.Add(Me.Label35)
        Me.Frame2.Controls.Add(Me.Label34)
        Me.Frame2.Controls.Add(Me.Label33)
        Me.Frame2.Controls.Add(Me.Label32)
        Me.Frame2.Controls.Add(Me.Label29)
        Me.Frame2.Controls.Add(Me.Label24)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Enabled = False
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(201, 353)
        Me.Frame2.TabIndex = 15
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Verometer Alarms"
        '
        'ckExpCableN
        '
        Me.ckExpCableN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpCableN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpCableN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckExpCableN.Enabled = False
        Me.ckExpCableN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExpCableN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckExpCableN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckExpCableN.Location = New System.Drawing.Point(152, 312)
        Me.ckExpCableN.Name = "ckExpCableN"
        Me.ckExpCableN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckExpCableN.Size = New System.Drawing.Size(33, 13)
        Me.ckExpCableN.TabIndex = 99
        Me.ckExpCableN.UseVisualStyleBackColor = False
        '
        'ckExpCableY
        '
        Me.ckExpCableY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpCableY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpCableY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckExpCableY.Enabled = False
        Me.ckExpCableY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExpCableY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckExpCableY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckExpCableY.Location = New System.Drawing.Point(128, 312)
        Me.ckExpCableY.Name = "ckExpCableY"
        Me.ckExpCableY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckExpCableY.Size = New System.Drawing.Size(17, 13)
        Me.ckExpCableY.TabIndex = 98
        Me.ckExpCableY.UseVisualStyleBackColor = False
        '
        'ckExpLoN
        '
        Me.ckExpLoN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpLoN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpLoN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckExpLoN.Enabled = False
        Me.ckExpLoN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExpLoN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckExpLoN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckExpLoN.Location = New System.Drawing.Point(152, 296)
        Me.ckExpLoN.Name = "ckExpLoN"
        Me.ckExpLoN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckExpLoN.Size = New System.Drawing.Size(33, 13)
        Me.ckExpLoN.TabIndex = 97
        Me.ckExpLoN.UseVisualStyleBackColor = False
        '
        'ckExpLoY
        '
        Me.ckExpLoY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpLoY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpLoY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckExpLoY.Enabled = False
        Me.ckExpLoY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExpLoY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckExpLoY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckExpLoY.Location = New System.Drawing.Point(128, 296)
        Me.ckExpLoY.Name = "ckExpLoY"
        Me.ckExpLoY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckExpLoY.Size = New System.Drawing.Size(17, 13)
        Me.ckExpLoY.TabIndex = 96
        Me.ckExpLoY.UseVisualStyleBackColor = False
        '
        'ckExpHiN
        '
        Me.ckExpHiN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpHiN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpHiN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckExpHiN.Enabled = False
        Me.ckExpHiN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExpHiN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckExpHiN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckExpHiN.Location = New System.Drawing.Point(152, 280)
        Me.ckExpHiN.Name = "ckExpHiN"
        Me.ckExpHiN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckExpHiN.Size = New System.Drawing.Size(33, 13)
        Me.ckExpHiN.TabIndex = 95
        Me.ckExpHiN.UseVisualStyleBackColor = False
        '
        'ckExpHiY
        '
        Me.ckExpHiY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpHiY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckExpHiY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckExpHiY.Enabled = False
        Me.ckExpHiY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExpHiY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckExpHiY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckExpHiY.Location = New System.Drawing.Point(128, 280)
        Me.ckExpHiY.Name = "ckExpHiY"
        Me.ckExpHiY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckExpHiY.Size = New System.Drawing.Size(17, 13)
        Me.ckExpHiY.TabIndex = 94
        Me.ckExpHiY.UseVisualStyleBackColor = False
        '
        'ckDiffCableN
        '
        Me.ckDiffCableN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffCableN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffCableN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckDiffCableN.Enabled = False
        Me.ckDiffCableN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDiffCableN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckDiffCableN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckDiffCableN.Location = New System.Drawing.Point(152, 240)
        Me.ckDiffCableN.Name = "ckDiffCableN"
        Me.ckDiffCableN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffCableN.Size = New System.Drawing.Size(33, 13)
        Me.ckDiffCableN.TabIndex = 89
        Me.ckDiffCableN.UseVisualStyleBackColor = False
        '
        'ckDiffCableY
        '
        Me.ckDiffCableY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffCableY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffCableY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckDiffCableY.Enabled = False
        Me.ckDiffCableY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDiffCableY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckDiffCableY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckDiffCableY.Location = New System.Drawing.Point(128, 240)
        Me.ckDiffCableY.Name = "ckDiffCableY"
        Me.ckDiffCableY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffCableY.Size = New System.Drawing.Size(17, 13)
        Me.ckDiffCableY.TabIndex = 88
        Me.ckDiffCableY.UseVisualStyleBackColor = False
        '
        'ckDiffLoN
        '
        Me.ckDiffLoN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffLoN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffLoN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckDiffLoN.Enabled = False
        Me.ckDiffLoN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDiffLoN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckDiffLoN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckDiffLoN.Location = New System.Drawing.Point(152, 224)
        Me.ckDiffLoN.Name = "ckDiffLoN"
        Me.ckDiffLoN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffLoN.Size = New System.Drawing.Size(33, 13)
        Me.ckDiffLoN.TabIndex = 87
        Me.ckDiffLoN.UseVisualStyleBackColor = False
        '
        'ckDiffLoY
        '
        Me.ckDiffLoY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffLoY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffLoY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckDiffLoY.Enabled = False
        Me.ckDiffLoY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDiffLoY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckDiffLoY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckDiffLoY.Location = New System.Drawing.Point(128, 224)
        Me.ckDiffLoY.Name = "ckDiffLoY"
        Me.ckDiffLoY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffLoY.Size = New System.Drawing.Size(17, 13)
        Me.ckDiffLoY.TabIndex = 86
        Me.ckDiffLoY.UseVisualStyleBackColor = False
        '
        'ckDiffHiN
        '
        Me.ckDiffHiN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffHiN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffHiN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckDiffHiN.Enabled = False
        Me.ckDiffHiN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDiffHiN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckDiffHiN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckDiffHiN.Location = New System.Drawing.Point(152, 208)
        Me.ckDiffHiN.Name = "ckDiffHiN"
        Me.ckDiffHiN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffHiN.Size = New System.Drawing.Size(33, 13)
        Me.ckDiffHiN.TabIndex = 82
        Me.ckDiffHiN.UseVisualStyleBackColor = False
        '
        'ckDiffHiY
        '
        Me.ckDiffHiY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffHiY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffHiY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckDiffHiY.Enabled = False
        Me.ckDiffHiY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDiffHiY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckDiffHiY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckDiffHiY.Location = New System.Drawing.Point(128, 208)
        Me.ckDiffHiY.Name = "ckDiffHiY"
        Me.ckDiffHiY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffHiY.Size = New System.Drawing.Size(17, 13)
        Me.ckDiffHiY.TabIndex = 81
        Me.ckDiffHiY.UseVisualStyleBackColor = False
        '
        'ckVeromLeakN
        '
        Me.ckVeromLeakN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVeromLeakN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVeromLeakN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckVeromLeakN.Enabled = False
        Me.ckVeromLeakN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckVeromLeakN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckVeromLeakN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckVeromLeakN.Location = New System.Drawing.Point(152, 48)
        Me.ckVeromLeakN.Name = "ckVeromLeakN"
        Me.ckVeromLeakN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckVeromLeakN.Size = New System.Drawing.Size(33, 13)
        Me.ckVeromLeakN.TabIndex = 74
        Me.ckVeromLeakN.UseVisualStyleBackColor = False
        '
        'ckVeromLeakY
        '
        Me.ckVeromLeakY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVeromLeakY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVeromLeakY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckVeromLeakY.Enabled = False
        Me.ckVeromLeakY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckVeromLeakY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckVeromLeakY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckVeromLeakY.Location = New System.Drawing.Point(128, 48)
        Me.ckVeromLeakY.Name = "ckVeromLeakY"
        Me.ckVeromLeakY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckVeromLeakY.Size = New System.Drawing.Size(17, 13)
        Me.ckVeromLeakY.TabIndex = 73
        Me.ckVeromLeakY.UseVisualStyleBackColor = False
        '
        'ckFillValveY
        '
        Me.ckFillValveY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFillValveY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFillValveY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFillValveY.Enabled = False
        Me.ckFillValveY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFillValveY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFillValveY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFillValveY.Location = New System.Drawing.Point(128, 168)
        Me.ckFillValveY.Name = "ckFillValveY"
        Me.ckFillValveY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFillValveY.Size = New System.Drawing.Size(17, 13)
        Me.ckFillValveY.TabIndex = 27
        Me.ckFillValveY.UseVisualStyleBackColor = False
        '
        'ckFillValveN
        '
        Me.ckFillValveN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFillValveN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFillValveN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFillValveN.Enabled = False
        Me.ckFillValveN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFillValveN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFillValveN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFillValveN.Location = New System.Drawing.Point(152, 168)
        Me.ckFillValveN.Name = "ckFillValveN"
        Me.ckFillValveN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFillValveN.Size = New System.Drawing.Size(33, 13)
        Me.ckFillValveN.TabIndex = 26
        Me.ckFillValveN.UseVisualStyleBackColor = False
        '
        'ckFillRateY
        '
        Me.ckFillRateY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFillRateY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFillRateY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFillRateY.Enabled = False
        Me.ckFillRateY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFillRateY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFillRateY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFillRateY.Location = New System.Drawing.Point(128, 64)
        Me.ckFillRateY.Name = "ckFillRateY"
        Me.ckFillRateY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFillRateY.Size = New System.Drawing.Size(17, 13)
        Me.ckFillRateY.TabIndex = 25
        Me.ckFillRateY.UseVisualStyleBackColor = False
        '
        'ckFillRateN
        '
        Me.ckFillRateN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFillRateN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFillRateN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFillRateN.Enabled = False
        Me.ckFillRateN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFillRateN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFillRateN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFillRateN.Location = New System.Drawing.Point(152, 64)
        Me.ckFillRateN.Name = "ckFillRateN"
        Me.ckFillRateN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFillRateN.Size = New System.Drawing.Size(33, 13)
        Me.ckFillRateN.TabIndex = 24
        Me.ckFillRateN.UseVisualStyleBackColor = False
        '
        'ckOverFillY
        '
        Me.ckOverFillY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFillY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFillY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOverFillY.Enabled = False
        Me.ckOverFillY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverFillY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckOverFillY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckOverFillY.Location = New System.Drawing.Point(128, 80)
        Me.ckOverFillY.Name = "ckOverFillY"
        Me.ckOverFillY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverFillY.Size = New System.Drawing.Size(17, 13)
        Me.ckOverFillY.TabIndex = 23
        Me.ckOverFillY.UseVisualStyleBackColor = False
        '
        'ckOverFillN
        '
        Me.ckOverFillN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFillN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFillN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOverFillN.Enabled = False
        Me.ckOverFillN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverFillN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckOverFillN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckOverFillN.Location = New System.Drawing.Point(152, 80)
        Me.ckOverFillN.Name = "ckOverFillN"
        Me.ckOverFillN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverFillN.Size = New System.Drawing.Size(33, 13)
        Me.ckOverFillN.TabIndex = 22
        Me.ckOverFillN.UseVisualStyleBackColor = False
        '
        'ckSlowFillY
        '
        Me.ckSlowFillY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSlowFillY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSlowFillY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSlowFillY.Enabled = False
        Me.ckSlowFillY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSlowFillY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSlowFillY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSlowFillY.Location = New System.Drawing.Point(128, 96)
        Me.ckSlowFillY.Name = "ckSlowFillY"
        Me.ckSlowFillY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSlowFillY.Size = New System.Drawing.Size(17, 13)
        Me.ckSlowFillY.TabIndex = 21
        Me.ckSlowFillY.UseVisualStyleBackColor = False
        '
        'ckSlowFillN
        '
        Me.ckSlowFillN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSlowFillN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSlowFillN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSlowFillN.Enabled = False
        Me.ckSlowFillN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSlowFillN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSlowFillN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSlowFillN.Location = New System.Drawing.Point(152, 96)
        Me.ckSlowFillN.Name = "ckSlowFillN"
        Me.ckSlowFillN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSlowFillN.Size = New System.Drawing.Size(33, 13)
        Me.ckSlowFillN.TabIndex = 20
        Me.ckSlowFillN.UseVisualStyleBackColor = False
        '
        'ckNoFillY
        '
        Me.ckNoFillY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckNoFillY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckNoFillY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckNoFillY.Enabled = False
        Me.ckNoFillY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckNoFillY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckNoFillY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckNoFillY.Location = New System.Drawing.Point(128, 112)
        Me.ckNoFillY.Name = "ckNoFillY"
        Me.ckNoFillY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckNoFillY.Size = New System.Drawing.Size(17, 13)
        Me.ckNoFillY.TabIndex = 19
        Me.ckNoFillY.UseVisualStyleBackColor = False
        '
        'ckNoFillN
        '
        Me.ckNoFillN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckNoFillN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckNoFillN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckNoFillN.Enabled = False
        Me.ckNoFillN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckNoFillN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckNoFillN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckNoFillN.Location = New System.Drawing.Point(152, 112)
        Me.ckNoFillN.Name = "ckNoFillN"
        Me.ckNoFillN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckNoFillN.Size = New System.Drawing.Size(33, 13)
        Me.ckNoFillN.TabIndex = 18
        Me.ckNoFillN.UseVisualStyleBackColor = False
        '
        'ckCableY
        '
        Me.ckCableY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckCableY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckCableY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckCableY.Enabled = False
        Me.ckCableY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckCableY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckCableY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckCableY.Location = New System.Drawing.Point(128, 128)
        Me.ckCableY.Name = "ckCableY"
        Me.ckCableY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckCableY.Size = New System.Drawing.Size(17, 13)
        Me.ckCableY.TabIndex = 17
        Me.ckCableY.UseVisualStyleBackColor = False
        '
        'ckCableN
        '
        Me.ckCableN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckCableN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckCableN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckCableN.Enabled = False
        Me.ckCableN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckCableN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckCableN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckCableN.Location = New System.Drawing.Point(152, 128)
        Me.ckCableN.Name = "ckCableN"
        Me.ckCableN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckCableN.Size = New System.Drawing.Size(33, 13)
        Me.ckCableN.TabIndex = 16
        Me.ckCableN.UseVisualStyleBackColor = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(76, 32)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(44, 13)
        Me.Label41.TabIndex = 100
        Me.Label41.Text = "General"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(77, 312)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(43, 13)
        Me.Label40.TabIndex = 93
        Me.Label40.Text = "...Cable"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(87, 296)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(36, 13)
        Me.Label39.TabIndex = 92
        Me.Label39.Text = "...Low"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(84, 280)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(38, 13)
        Me.Label38.TabIndex = 91
        Me.Label38.Text = "...High"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(36, 264)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(84, 13)
        Me.Label37.TabIndex = 90
        Me.Label37.Text = "Expansion Tank"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(77, 240)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(43, 13)
        Me.Label36.TabIndex = 85
        Me.Label36.Text = "...Cable"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(87, 224)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(36, 13)
        Me.Label35.TabIndex = 84
        Me.Label35.Text = "...Low"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(84, 208)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(38, 13)
        Me.Label34.TabIndex = 83
        Me.Label34.Text = "...High"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(52, 192)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(71, 13)
        Me.Label33.TabIndex = 80
        Me.Label33.Text = " Odorant Inlet"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(72, 152)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(49, 13)
        Me.Label32.TabIndex = 79
        Me.Label32.Text = "Fill Valve"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(55, 48)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(64, 13)
        Me.Label29.TabIndex = 72
        Me.Label29.Text = "Verom Leak"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(153, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(21, 13)
        Me.Label24.TabIndex = 35
        Me.Label24.Text = "Off"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(125, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(21, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "On"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(74, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = " - Failure"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(18, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Fill Rate (non-alarm)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(18, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Over Fill (non-alarm)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(75, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Slow Fill"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(83, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "No Fill"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(85, 128)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Cable"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(10, 0)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(121, 17)
        Me.Label22.TabIndex = 101
        Me.Label22.Text = "Verometer Alarms"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame1.Controls.Add(Me.ckPumpFailureY)
        Me.Frame1.Controls.Add(Me.ckPumpFailureN)
        Me.Frame1.Controls.Add(Me.ckOverPumpY)
        Me.Frame1.Controls.Add(Me.ckOverPumpN)
        Me.Frame1.Controls.Add(Me.ckUnderPumpY)
        Me.Frame1.Controls.Add(Me.ckUnderPumpN)
        Me.Frame1.Controls.Add(Me.Label23)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Enabled = False
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(224, 128)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(249, 81)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Pump Alarms"
        '
        'ckPumpFailureY
        '
        Me.ckPumpFailureY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpFailureY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpFailureY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpFailureY.Enabled = False
        Me.ckPumpFailureY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpFailureY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpFailureY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpFailureY.Location = New System.Drawing.Point(172, 32)
        Me.ckPumpFailureY.Name = "ckPumpFailureY"
        Me.ckPumpFailureY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpFailureY.Size = New System.Drawing.Size(17, 13)
        Me.ckPumpFailureY.TabIndex = 9
        Me.ckPumpFailureY.UseVisualStyleBackColor = False
        '
        'ckPumpFailureN
        '
        Me.ckPumpFailureN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpFailureN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpFailureN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpFailureN.Enabled = False
        Me.ckPumpFailureN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpFailureN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpFailureN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpFailureN.Location = New System.Drawing.Point(196, 32)
        Me.ckPumpFailureN.Name = "ckPumpFailureN"
        Me.ckPumpFailureN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpFailureN.Size = New System.Drawing.Size(33, 13)
        Me.ckPumpFailureN.TabIndex = 8
        Me.ckPumpFailureN.UseVisualStyleBackColor = False
        '
        'ckOverPumpY
        '
        Me.ckOverPumpY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverPumpY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverPumpY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOverPumpY.Enabled = False
        Me.ckOverPumpY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverPumpY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckOverPumpY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckOverPumpY.Location = New System.Drawing.Point(172, 48)
        Me.ckOverPumpY.Name = "ckOverPumpY"
        Me.ckOverPumpY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverPumpY.Size = New System.Drawing.Size(17, 13)
        Me.ckOverPumpY.TabIndex = 7
        Me.ckOverPumpY.UseVisualStyleBackColor = False
        '
        'ckOverPumpN
        '
        Me.ckOverPumpN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverPumpN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverPumpN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOverPumpN.Enabled = False
        Me.ckOverPumpN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverPumpN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckOverPumpN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckOverPumpN.Location = New System.Drawing.Point(196, 48)
        Me.ckOverPumpN.Name = "ckOverPumpN"
        Me.ckOverPumpN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverPumpN.Size = New System.Drawing.Size(33, 13)
        Me.ckOverPumpN.TabIndex = 6
        Me.ckOverPumpN.UseVisualStyleBackColor = False
        '
        'ckUnderPumpY
        '
        Me.ckUnderPumpY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckUnderPumpY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckUnderPumpY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckUnderPumpY.Enabled = False
        Me.ckUnderPumpY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckUnderPumpY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckUnderPumpY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckUnderPumpY.Location = New System.Drawing.Point(172, 64)
        Me.ckUnderPumpY.Name = "ckUnderPumpY"
        Me.ckUnderPumpY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckUnderPumpY.Size = New System.Drawing.Size(17, 13)
        Me.ckUnderPumpY.TabIndex = 5
        Me.ckUnderPumpY.UseVisualStyleBackColor = False
        '
        'ckUnderPumpN
        '
        Me.ckUnderPumpN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckUnderPumpN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckUnderPumpN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckUnderPumpN.Enabled = False
        Me.ckUnderPumpN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckUnderPumpN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckUnderPumpN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckUnderPumpN.Location = New System.Drawing.Point(196, 64)
        Me.ckUnderPumpN.Name = "ckUnderPumpN"
        Me.ckUnderPumpN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckUnderPumpN.Size = New System.Drawing.Size(33, 13)
        Me.ckUnderPumpN.TabIndex = 4
        Me.ckUnderPumpN.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(197, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(21, 13)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "Off"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(169, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "On"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(96, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Pump Failure"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(104, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Over-Pump"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(98, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Under-Pump"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(10, 0)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(91, 17)
        Me.Label44.TabIndex = 104
        Me.Label44.Text = "Pump Alarms"
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.FlatAppearance.BorderSize = 0
        Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.White
        Me.cmdNext.Location = New System.Drawing.Point(248, 408)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(73, 33)
        Me.cmdNext.TabIndex = 2
        Me.cmdNext.Text = "Next -->>"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBack.FlatAppearance.BorderSize = 0
        Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.ForeColor = System.Drawing.Color.White
        Me.cmdBack.Location = New System.Drawing.Point(160, 408)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBack.Size = New System.Drawing.Size(73, 33)
        Me.cmdBack.TabIndex = 1
        Me.cmdBack.Text = "<<-- Back"
        Me.cmdBack.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatAppearance.BorderSize = 0
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Location = New System.Drawing.Point(384, 408)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(73, 33)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo.Location = New System.Drawing.Point(296, 376)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo.Size = New System.Drawing.Size(30, 13)
        Me.lblTo.TabIndex = 71
        Me.lblTo.Text = "lblTo"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(273, 376)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(23, 13)
        Me.Label28.TabIndex = 70
        Me.Label28.Text = "To:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFrom.Location = New System.Drawing.Point(160, 376)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrom.Size = New System.Drawing.Size(40, 13)
        Me.lblFrom.TabIndex = 69
        Me.lblFrom.Text = "lblFrom"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(128, 376)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(33, 13)
        Me.Label27.TabIndex = 68
        Me.Label27.Text = "From:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmAlarmLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(481, 450)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 26)
        Me.MaximizeBox = False
        Me.Name = "frmAlarmLog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alarm Log"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
