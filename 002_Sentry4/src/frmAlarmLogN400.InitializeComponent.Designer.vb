Partial Class frmAlarmLogN400
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlarmLogN400))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdBack = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblTo = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.ColorGroupBox4 = New Sentry4.colorGroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.ckTankLosN = New Sentry4.CheckBoxEx
        Me.ckTankLosY = New Sentry4.CheckBoxEx
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.ckTankLoN = New Sentry4.CheckBoxEx
        Me.ckTankHiY = New Sentry4.CheckBoxEx
        Me.ckTankLoY = New Sentry4.CheckBoxEx
        Me.ckTankHiN = New Sentry4.CheckBoxEx
        Me.ColorGroupBox3 = New Sentry4.colorGroupBox
        Me.ckInjRateHighY = New Sentry4.CheckBoxEx
        Me.ckInjRateHighN = New Sentry4.CheckBoxEx
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.LabelInjHigh = New System.Windows.Forms.Label
        Me.LabelInjLow = New System.Windows.Forms.Label
        Me.ckInjRateLowN = New Sentry4.CheckBoxEx
        Me.ckInjRateLowY = New Sentry4.CheckBoxEx
        Me.ColorGroupBox2 = New Sentry4.colorGroupBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.ckDiffLOSN = New Sentry4.CheckBoxEx
        Me.ckDiffLOSY = New Sentry4.CheckBoxEx
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.ckDiffLoN = New Sentry4.CheckBoxEx
        Me.ckDiffHiY = New Sentry4.CheckBoxEx
        Me.ckDiffLoY = New Sentry4.CheckBoxEx
        Me.ckDiffHiN = New Sentry4.CheckBoxEx
        Me.ColorGroupBox1 = New Sentry4.colorGroupBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.ckPCBEEPROMY = New Sentry4.CheckBoxEx
        Me.ckPCBEEPROMN = New Sentry4.CheckBoxEx
        Me.Label49 = New System.Windows.Forms.Label
        Me.ckParmSyncY = New Sentry4.CheckBoxEx
        Me.ckParmSyncN = New Sentry4.CheckBoxEx
        Me.Label48 = New System.Windows.Forms.Label
        Me.ckPCBRTCCY = New Sentry4.CheckBoxEx
        Me.ckPCBRTCCN = New Sentry4.CheckBoxEx
        Me.Label190 = New System.Windows.Forms.Label
        Me.ckISTBCableY = New Sentry4.CheckBoxEx
        Me.ckISTBCableN = New Sentry4.CheckBoxEx
        Me.Frame4 = New Sentry4.colorGroupBox
        Me.ckRInhibitN = New Sentry4.CheckBoxEx
        Me.ckRInhibitY = New Sentry4.CheckBoxEx
        Me.ckAlarmSwitchY = New Sentry4.CheckBoxEx
        Me.ckAlarmSwitchN = New Sentry4.CheckBoxEx
        Me.ckFailedOverY = New Sentry4.CheckBoxEx
        Me.ckFailedOverN = New Sentry4.CheckBoxEx
        Me.ckTookOverY = New Sentry4.CheckBoxEx
        Me.ckTookOverN = New Sentry4.CheckBoxEx
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Frame1 = New Sentry4.colorGroupBox
        Me.ckPumpCapacityCtrlY = New Sentry4.CheckBoxEx
        Me.ckPumpCapacityCtrlN = New Sentry4.CheckBoxEx
        Me.Label56 = New System.Windows.Forms.Label
        Me.ckPumpCapacityLoY = New Sentry4.CheckBoxEx
        Me.ckPumpCapacityLoN = New Sentry4.CheckBoxEx
        Me.Label55 = New System.Windows.Forms.Label
        Me.ckPumpCapacityHiY = New Sentry4.CheckBoxEx
        Me.ckPumpCapacityHiN = New Sentry4.CheckBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.ckACCCablePumpY = New Sentry4.CheckBoxEx
        Me.ckACCCablePumpN = New Sentry4.CheckBoxEx
        Me.ckDiaphragmFailureY = New Sentry4.CheckBoxEx
        Me.ckDiaphragmFailureN = New Sentry4.CheckBoxEx
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelACCCable = New System.Windows.Forms.Label
        Me.LabelDiaphragmFailure = New System.Windows.Forms.Label
        Me.Frame3 = New Sentry4.colorGroupBox
        Me.ckOverFlowNAY = New Sentry4.CheckBoxEx
        Me.ckOverFlowNAN = New Sentry4.CheckBoxEx
        Me.Label54 = New System.Windows.Forms.Label
        Me.ckFlowNoSignalNAY = New Sentry4.CheckBoxEx
        Me.ckFlowNoSignalNAN = New Sentry4.CheckBoxEx
        Me.Label53 = New System.Windows.Forms.Label
        Me.ckFlowNoSignalY = New Sentry4.CheckBoxEx
        Me.ckFlowNoSignalN = New Sentry4.CheckBoxEx
        Me.ckSignalLosY = New Sentry4.CheckBoxEx
        Me.ckSignalLosN = New Sentry4.CheckBoxEx
        Me.ckLowFlowShutoffN = New Sentry4.CheckBoxEx
        Me.ckOverFlowY = New Sentry4.CheckBoxEx
        Me.ckLowFlowShutoffY = New Sentry4.CheckBoxEx
        Me.ckOverFlowN = New Sentry4.CheckBoxEx
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Frame2 = New Sentry4.colorGroupBox
        Me.ckVeromLeakN = New Sentry4.CheckBoxEx
        Me.ckVeromLeakY = New Sentry4.CheckBoxEx
        Me.ckXferPumpLeakY = New Sentry4.CheckBoxEx
        Me.ckXferPumpLeakN = New Sentry4.CheckBoxEx
        Me.ckVeromLOSY = New Sentry4.CheckBoxEx
        Me.ckVeromLOSN = New Sentry4.CheckBoxEx
        Me.ckOverFillY = New Sentry4.CheckBoxEx
        Me.ckOverFillN = New Sentry4.CheckBoxEx
        Me.ckSlowFillY = New Sentry4.CheckBoxEx
        Me.ckSlowFillN = New Sentry4.CheckBoxEx
        Me.ckNoFillY = New Sentry4.CheckBoxEx
        Me.ckNoFillN = New Sentry4.CheckBoxEx
        Me.ckTempSensorLosY = New Sentry4.CheckBoxEx
        Me.ckTempSensorLosN = New Sentry4.CheckBoxEx
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ColorGroupBox4.SuspendLayout()
        Me.ColorGroupBox3.SuspendLayout()
        Me.ColorGroupBox2.SuspendLayout()
        Me.ColorGroupBox1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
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
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(82, 100)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(136, 17)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "No Flow (non-alarm)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(118, 120)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(97, 17)
        Me.Label15.TabIndex = 47
        Me.Label15.Text = "Loss of Signal"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(96, 440)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(56, 17)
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
        Me.Label39.Location = New System.Drawing.Point(109, 420)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(45, 17)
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
        Me.Label38.Location = New System.Drawing.Point(105, 400)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(49, 17)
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
        Me.Label37.Location = New System.Drawing.Point(45, 380)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(109, 17)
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
        Me.Label36.Location = New System.Drawing.Point(96, 300)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(56, 17)
        Me.Label36.TabIndex = 85
        Me.Label36.Text = "...Cable"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 23)
        Me.Label32.TabIndex = 0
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(130, 60)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(80, 17)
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
        Me.Label4.Location = New System.Drawing.Point(122, 80)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(88, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Under-Pump"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.FlatAppearance.BorderSize = 0
        Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.White
        Me.cmdNext.Location = New System.Drawing.Point(282, 526)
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
        Me.cmdBack.Location = New System.Drawing.Point(194, 526)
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
        Me.cmdClose.Location = New System.Drawing.Point(431, 526)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(73, 33)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lblTo
        '
        Me.lblTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo.Location = New System.Drawing.Point(305, 494)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo.Size = New System.Drawing.Size(122, 13)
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
        Me.Label28.Location = New System.Drawing.Point(282, 494)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(23, 13)
        Me.Label28.TabIndex = 70
        Me.Label28.Text = "To:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFrom
        '
        Me.lblFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFrom.Location = New System.Drawing.Point(153, 494)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrom.Size = New System.Drawing.Size(122, 13)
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
        Me.Label27.Location = New System.Drawing.Point(121, 494)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(33, 13)
        Me.Label27.TabIndex = 68
        Me.Label27.Text = "From:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ColorGroupBox4
        '
        Me.ColorGroupBox4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.ColorGroupBox4.Controls.Add(Me.Label41)
        Me.ColorGroupBox4.Controls.Add(Me.Label60)
        Me.ColorGroupBox4.Controls.Add(Me.ckTankLosN)
        Me.ColorGroupBox4.Controls.Add(Me.ckTankLosY)
        Me.ColorGroupBox4.Controls.Add(Me.Label61)
        Me.ColorGroupBox4.Controls.Add(Me.Label62)
        Me.ColorGroupBox4.Controls.Add(Me.Label63)
        Me.ColorGroupBox4.Controls.Add(Me.ckTankLoN)
        Me.ColorGroupBox4.Controls.Add(Me.ckTankHiY)
        Me.ColorGroupBox4.Controls.Add(Me.ckTankLoY)
        Me.ColorGroupBox4.Controls.Add(Me.ckTankHiN)
        Me.ColorGroupBox4.Location = New System.Drawing.Point(12, 384)
        Me.ColorGroupBox4.Name = "ColorGroupBox4"
        Me.ColorGroupBox4.Size = New System.Drawing.Size(249, 94)
        Me.ColorGroupBox4.TabIndex = 75
        Me.ColorGroupBox4.TabStop = False
        Me.ColorGroupBox4.Text = "Odorant Tank Alarms"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(194, 16)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(21, 13)
        Me.Label41.TabIndex = 116
        Me.Label41.Text = "Off"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(169, 16)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(21, 13)
        Me.Label60.TabIndex = 115
        Me.Label60.Text = "On"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ckTankLosN
        '
        Me.ckTankLosN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankLosN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankLosN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTankLosN.Enabled = False
        Me.ckTankLosN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTankLosN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTankLosN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTankLosN.Location = New System.Drawing.Point(196, 64)
        Me.ckTankLosN.Name = "ckTankLosN"
        Me.ckTankLosN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankLosN.Size = New System.Drawing.Size(33, 13)
        Me.ckTankLosN.TabIndex = 114
        Me.ckTankLosN.UseVisualStyleBackColor = False
        '
        'ckTankLosY
        '
        Me.ckTankLosY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankLosY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTankLosY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTankLosY.Enabled = False
        Me.ckTankLosY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTankLosY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTankLosY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTankLosY.Location = New System.Drawing.Point(172, 64)
        Me.ckTankLosY.Name = "ckTankLosY"
        Me.ckTankLosY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankLosY.Size = New System.Drawing.Size(17, 13)
        Me.ckTankLosY.TabIndex = 113
        Me.ckTankLosY.UseVisualStyleBackColor = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(69, 32)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(98, 13)
        Me.Label61.TabIndex = 108
        Me.Label61.Text = "Odorant Tank High"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(133, 64)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(34, 13)
        Me.Label62.TabIndex = 112
        Me.Label62.Text = "Cable"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(140, 48)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(27, 13)
        Me.Label63.TabIndex = 109
        Me.Label63.Text = "Low"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.ckTankLoN.Location = New System.Drawing.Point(196, 48)
        Me.ckTankLoN.Name = "ckTankLoN"
        Me.ckTankLoN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankLoN.Size = New System.Drawing.Size(33, 13)
        Me.ckTankLoN.TabIndex = 111
        Me.ckTankLoN.UseVisualStyleBackColor = False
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
        Me.ckTankHiY.Location = New System.Drawing.Point(172, 32)
        Me.ckTankHiY.Name = "ckTankHiY"
        Me.ckTankHiY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankHiY.Size = New System.Drawing.Size(17, 13)
        Me.ckTankHiY.TabIndex = 106
        Me.ckTankHiY.UseVisualStyleBackColor = False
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
        Me.ckTankLoY.Location = New System.Drawing.Point(172, 48)
        Me.ckTankLoY.Name = "ckTankLoY"
        Me.ckTankLoY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankLoY.Size = New System.Drawing.Size(17, 13)
        Me.ckTankLoY.TabIndex = 110
        Me.ckTankLoY.UseVisualStyleBackColor = False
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
        Me.ckTankHiN.Location = New System.Drawing.Point(196, 32)
        Me.ckTankHiN.Name = "ckTankHiN"
        Me.ckTankHiN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankHiN.Size = New System.Drawing.Size(33, 13)
        Me.ckTankHiN.TabIndex = 107
        Me.ckTankHiN.UseVisualStyleBackColor = False
        '
        'ColorGroupBox3
        '
        Me.ColorGroupBox3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.ColorGroupBox3.Controls.Add(Me.ckInjRateHighY)
        Me.ColorGroupBox3.Controls.Add(Me.ckInjRateHighN)
        Me.ColorGroupBox3.Controls.Add(Me.Label33)
        Me.ColorGroupBox3.Controls.Add(Me.Label59)
        Me.ColorGroupBox3.Controls.Add(Me.LabelInjHigh)
        Me.ColorGroupBox3.Controls.Add(Me.LabelInjLow)
        Me.ColorGroupBox3.Controls.Add(Me.ckInjRateLowN)
        Me.ColorGroupBox3.Controls.Add(Me.ckInjRateLowY)
        Me.ColorGroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.ColorGroupBox3.Name = "ColorGroupBox3"
        Me.ColorGroupBox3.Size = New System.Drawing.Size(249, 77)
        Me.ColorGroupBox3.TabIndex = 74
        Me.ColorGroupBox3.TabStop = False
        Me.ColorGroupBox3.Text = "Injection Rate Alarms"
        '
        'ckInjRateHighY
        '
        Me.ckInjRateHighY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInjRateHighY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInjRateHighY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInjRateHighY.Enabled = False
        Me.ckInjRateHighY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInjRateHighY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInjRateHighY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInjRateHighY.Location = New System.Drawing.Point(172, 32)
        Me.ckInjRateHighY.Name = "ckInjRateHighY"
        Me.ckInjRateHighY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInjRateHighY.Size = New System.Drawing.Size(17, 13)
        Me.ckInjRateHighY.TabIndex = 27
        Me.ckInjRateHighY.UseVisualStyleBackColor = False
        '
        'ckInjRateHighN
        '
        Me.ckInjRateHighN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInjRateHighN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInjRateHighN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInjRateHighN.Enabled = False
        Me.ckInjRateHighN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInjRateHighN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInjRateHighN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInjRateHighN.Location = New System.Drawing.Point(196, 32)
        Me.ckInjRateHighN.Name = "ckInjRateHighN"
        Me.ckInjRateHighN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInjRateHighN.Size = New System.Drawing.Size(33, 13)
        Me.ckInjRateHighN.TabIndex = 26
        Me.ckInjRateHighN.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(194, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(21, 13)
        Me.Label33.TabIndex = 86
        Me.Label33.Text = "Off"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(169, 16)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(21, 13)
        Me.Label59.TabIndex = 85
        Me.Label59.Text = "On"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelInjHigh
        '
        Me.LabelInjHigh.AutoSize = True
        Me.LabelInjHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LabelInjHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelInjHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInjHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelInjHigh.Location = New System.Drawing.Point(69, 32)
        Me.LabelInjHigh.Name = "LabelInjHigh"
        Me.LabelInjHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelInjHigh.Size = New System.Drawing.Size(98, 13)
        Me.LabelInjHigh.TabIndex = 83
        Me.LabelInjHigh.Text = "Injection Rate High"
        Me.LabelInjHigh.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelInjLow
        '
        Me.LabelInjLow.AutoSize = True
        Me.LabelInjLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LabelInjLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelInjLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInjLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelInjLow.Location = New System.Drawing.Point(140, 48)
        Me.LabelInjLow.Name = "LabelInjLow"
        Me.LabelInjLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelInjLow.Size = New System.Drawing.Size(27, 13)
        Me.LabelInjLow.TabIndex = 84
        Me.LabelInjLow.Text = "Low"
        Me.LabelInjLow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckInjRateLowN
        '
        Me.ckInjRateLowN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInjRateLowN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInjRateLowN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInjRateLowN.Enabled = False
        Me.ckInjRateLowN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInjRateLowN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInjRateLowN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInjRateLowN.Location = New System.Drawing.Point(196, 48)
        Me.ckInjRateLowN.Name = "ckInjRateLowN"
        Me.ckInjRateLowN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInjRateLowN.Size = New System.Drawing.Size(33, 13)
        Me.ckInjRateLowN.TabIndex = 26
        Me.ckInjRateLowN.UseVisualStyleBackColor = False
        '
        'ckInjRateLowY
        '
        Me.ckInjRateLowY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInjRateLowY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckInjRateLowY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInjRateLowY.Enabled = False
        Me.ckInjRateLowY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInjRateLowY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInjRateLowY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInjRateLowY.Location = New System.Drawing.Point(172, 48)
        Me.ckInjRateLowY.Name = "ckInjRateLowY"
        Me.ckInjRateLowY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInjRateLowY.Size = New System.Drawing.Size(17, 13)
        Me.ckInjRateLowY.TabIndex = 27
        Me.ckInjRateLowY.UseVisualStyleBackColor = False
        '
        'ColorGroupBox2
        '
        Me.ColorGroupBox2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.ColorGroupBox2.Controls.Add(Me.Label57)
        Me.ColorGroupBox2.Controls.Add(Me.Label58)
        Me.ColorGroupBox2.Controls.Add(Me.ckDiffLOSN)
        Me.ColorGroupBox2.Controls.Add(Me.ckDiffLOSY)
        Me.ColorGroupBox2.Controls.Add(Me.Label34)
        Me.ColorGroupBox2.Controls.Add(Me.Label47)
        Me.ColorGroupBox2.Controls.Add(Me.Label35)
        Me.ColorGroupBox2.Controls.Add(Me.ckDiffLoN)
        Me.ColorGroupBox2.Controls.Add(Me.ckDiffHiY)
        Me.ColorGroupBox2.Controls.Add(Me.ckDiffLoY)
        Me.ColorGroupBox2.Controls.Add(Me.ckDiffHiN)
        Me.ColorGroupBox2.Location = New System.Drawing.Point(288, 163)
        Me.ColorGroupBox2.Name = "ColorGroupBox2"
        Me.ColorGroupBox2.Size = New System.Drawing.Size(249, 88)
        Me.ColorGroupBox2.TabIndex = 73
        Me.ColorGroupBox2.TabStop = False
        Me.ColorGroupBox2.Text = "Odorant Inlet Pressure Alarms"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(194, 16)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(21, 13)
        Me.Label57.TabIndex = 105
        Me.Label57.Text = "Off"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(169, 16)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(21, 13)
        Me.Label58.TabIndex = 104
        Me.Label58.Text = "On"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ckDiffLOSN
        '
        Me.ckDiffLOSN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffLOSN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffLOSN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckDiffLOSN.Enabled = False
        Me.ckDiffLOSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDiffLOSN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckDiffLOSN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckDiffLOSN.Location = New System.Drawing.Point(196, 64)
        Me.ckDiffLOSN.Name = "ckDiffLOSN"
        Me.ckDiffLOSN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffLOSN.Size = New System.Drawing.Size(33, 13)
        Me.ckDiffLOSN.TabIndex = 103
        Me.ckDiffLOSN.UseVisualStyleBackColor = False
        '
        'ckDiffLOSY
        '
        Me.ckDiffLOSY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffLOSY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiffLOSY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckDiffLOSY.Enabled = False
        Me.ckDiffLOSY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDiffLOSY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckDiffLOSY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckDiffLOSY.Location = New System.Drawing.Point(172, 64)
        Me.ckDiffLOSY.Name = "ckDiffLOSY"
        Me.ckDiffLOSY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffLOSY.Size = New System.Drawing.Size(17, 13)
        Me.ckDiffLOSY.TabIndex = 102
        Me.ckDiffLOSY.UseVisualStyleBackColor = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(30, 32)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(137, 13)
        Me.Label34.TabIndex = 83
        Me.Label34.Text = "Odorant Inlet Pressure High"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(133, 64)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(34, 13)
        Me.Label47.TabIndex = 101
        Me.Label47.Text = "Cable"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(140, 48)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(27, 13)
        Me.Label35.TabIndex = 84
        Me.Label35.Text = "Low"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.ckDiffLoN.Location = New System.Drawing.Point(196, 48)
        Me.ckDiffLoN.Name = "ckDiffLoN"
        Me.ckDiffLoN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffLoN.Size = New System.Drawing.Size(33, 13)
        Me.ckDiffLoN.TabIndex = 87
        Me.ckDiffLoN.UseVisualStyleBackColor = False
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
        Me.ckDiffHiY.Location = New System.Drawing.Point(172, 32)
        Me.ckDiffHiY.Name = "ckDiffHiY"
        Me.ckDiffHiY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffHiY.Size = New System.Drawing.Size(17, 13)
        Me.ckDiffHiY.TabIndex = 81
        Me.ckDiffHiY.UseVisualStyleBackColor = False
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
        Me.ckDiffLoY.Location = New System.Drawing.Point(172, 48)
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
        Me.ckDiffHiN.Location = New System.Drawing.Point(196, 32)
        Me.ckDiffHiN.Name = "ckDiffHiN"
        Me.ckDiffHiN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiffHiN.Size = New System.Drawing.Size(33, 13)
        Me.ckDiffHiN.TabIndex = 82
        Me.ckDiffHiN.UseVisualStyleBackColor = False
        '
        'ColorGroupBox1
        '
        Me.ColorGroupBox1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.ColorGroupBox1.Controls.Add(Me.Label51)
        Me.ColorGroupBox1.Controls.Add(Me.Label52)
        Me.ColorGroupBox1.Controls.Add(Me.Label50)
        Me.ColorGroupBox1.Controls.Add(Me.ckPCBEEPROMY)
        Me.ColorGroupBox1.Controls.Add(Me.ckPCBEEPROMN)
        Me.ColorGroupBox1.Controls.Add(Me.Label49)
        Me.ColorGroupBox1.Controls.Add(Me.ckParmSyncY)
        Me.ColorGroupBox1.Controls.Add(Me.ckParmSyncN)
        Me.ColorGroupBox1.Controls.Add(Me.Label48)
        Me.ColorGroupBox1.Controls.Add(Me.ckPCBRTCCY)
        Me.ColorGroupBox1.Controls.Add(Me.ckPCBRTCCN)
        Me.ColorGroupBox1.Controls.Add(Me.Label190)
        Me.ColorGroupBox1.Controls.Add(Me.ckISTBCableY)
        Me.ColorGroupBox1.Controls.Add(Me.ckISTBCableN)
        Me.ColorGroupBox1.Location = New System.Drawing.Point(288, 262)
        Me.ColorGroupBox1.Name = "ColorGroupBox1"
        Me.ColorGroupBox1.Size = New System.Drawing.Size(249, 103)
        Me.ColorGroupBox1.TabIndex = 72
        Me.ColorGroupBox1.TabStop = False
        Me.ColorGroupBox1.Text = "Controller Alarms"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(194, 16)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(21, 13)
        Me.Label51.TabIndex = 122
        Me.Label51.Text = "Off"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(169, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(21, 13)
        Me.Label52.TabIndex = 121
        Me.Label52.Text = "On"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(90, 80)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(77, 13)
        Me.Label50.TabIndex = 118
        Me.Label50.Text = "PCB EEPROM"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckPCBEEPROMY
        '
        Me.ckPCBEEPROMY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPCBEEPROMY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPCBEEPROMY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPCBEEPROMY.Enabled = False
        Me.ckPCBEEPROMY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPCBEEPROMY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPCBEEPROMY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPCBEEPROMY.Location = New System.Drawing.Point(172, 80)
        Me.ckPCBEEPROMY.Name = "ckPCBEEPROMY"
        Me.ckPCBEEPROMY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPCBEEPROMY.Size = New System.Drawing.Size(17, 13)
        Me.ckPCBEEPROMY.TabIndex = 120
        Me.ckPCBEEPROMY.UseVisualStyleBackColor = False
        '
        'ckPCBEEPROMN
        '
        Me.ckPCBEEPROMN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPCBEEPROMN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPCBEEPROMN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPCBEEPROMN.Enabled = False
        Me.ckPCBEEPROMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPCBEEPROMN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPCBEEPROMN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPCBEEPROMN.Location = New System.Drawing.Point(196, 80)
        Me.ckPCBEEPROMN.Name = "ckPCBEEPROMN"
        Me.ckPCBEEPROMN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPCBEEPROMN.Size = New System.Drawing.Size(33, 13)
        Me.ckPCBEEPROMN.TabIndex = 119
        Me.ckPCBEEPROMN.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(58, 64)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(109, 13)
        Me.Label49.TabIndex = 115
        Me.Label49.Text = "ISTB Parameter Sync"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckParmSyncY
        '
        Me.ckParmSyncY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckParmSyncY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckParmSyncY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckParmSyncY.Enabled = False
        Me.ckParmSyncY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckParmSyncY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckParmSyncY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckParmSyncY.Location = New System.Drawing.Point(172, 64)
        Me.ckParmSyncY.Name = "ckParmSyncY"
        Me.ckParmSyncY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckParmSyncY.Size = New System.Drawing.Size(17, 13)
        Me.ckParmSyncY.TabIndex = 117
        Me.ckParmSyncY.UseVisualStyleBackColor = False
        '
        'ckParmSyncN
        '
        Me.ckParmSyncN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckParmSyncN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckParmSyncN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckParmSyncN.Enabled = False
        Me.ckParmSyncN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckParmSyncN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckParmSyncN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckParmSyncN.Location = New System.Drawing.Point(196, 64)
        Me.ckParmSyncN.Name = "ckParmSyncN"
        Me.ckParmSyncN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckParmSyncN.Size = New System.Drawing.Size(33, 13)
        Me.ckParmSyncN.TabIndex = 116
        Me.ckParmSyncN.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(107, 48)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(60, 13)
        Me.Label48.TabIndex = 112
        Me.Label48.Text = "PCB RTCC"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckPCBRTCCY
        '
        Me.ckPCBRTCCY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPCBRTCCY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPCBRTCCY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPCBRTCCY.Enabled = False
        Me.ckPCBRTCCY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPCBRTCCY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPCBRTCCY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPCBRTCCY.Location = New System.Drawing.Point(172, 48)
        Me.ckPCBRTCCY.Name = "ckPCBRTCCY"
        Me.ckPCBRTCCY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPCBRTCCY.Size = New System.Drawing.Size(17, 13)
        Me.ckPCBRTCCY.TabIndex = 114
        Me.ckPCBRTCCY.UseVisualStyleBackColor = False
        '
        'ckPCBRTCCN
        '
        Me.ckPCBRTCCN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPCBRTCCN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPCBRTCCN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPCBRTCCN.Enabled = False
        Me.ckPCBRTCCN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPCBRTCCN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPCBRTCCN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPCBRTCCN.Location = New System.Drawing.Point(196, 48)
        Me.ckPCBRTCCN.Name = "ckPCBRTCCN"
        Me.ckPCBRTCCN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPCBRTCCN.Size = New System.Drawing.Size(33, 13)
        Me.ckPCBRTCCN.TabIndex = 113
        Me.ckPCBRTCCN.UseVisualStyleBackColor = False
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label190.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label190.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label190.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label190.Location = New System.Drawing.Point(106, 32)
        Me.Label190.Name = "Label190"
        Me.Label190.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label190.Size = New System.Drawing.Size(61, 13)
        Me.Label190.TabIndex = 76
        Me.Label190.Text = "ISTB Cable"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckISTBCableY
        '
        Me.ckISTBCableY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckISTBCableY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckISTBCableY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckISTBCableY.Enabled = False
        Me.ckISTBCableY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckISTBCableY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckISTBCableY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckISTBCableY.Location = New System.Drawing.Point(172, 32)
        Me.ckISTBCableY.Name = "ckISTBCableY"
        Me.ckISTBCableY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckISTBCableY.Size = New System.Drawing.Size(17, 13)
        Me.ckISTBCableY.TabIndex = 111
        Me.ckISTBCableY.UseVisualStyleBackColor = False
        '
        'ckISTBCableN
        '
        Me.ckISTBCableN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckISTBCableN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckISTBCableN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckISTBCableN.Enabled = False
        Me.ckISTBCableN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckISTBCableN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckISTBCableN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckISTBCableN.Location = New System.Drawing.Point(196, 32)
        Me.ckISTBCableN.Name = "ckISTBCableN"
        Me.ckISTBCableN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckISTBCableN.Size = New System.Drawing.Size(33, 13)
        Me.ckISTBCableN.TabIndex = 110
        Me.ckISTBCableN.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame4.Controls.Add(Me.ckRInhibitN)
        Me.Frame4.Controls.Add(Me.ckRInhibitY)
        Me.Frame4.Controls.Add(Me.ckAlarmSwitchY)
        Me.Frame4.Controls.Add(Me.ckAlarmSwitchN)
        Me.Frame4.Controls.Add(Me.ckFailedOverY)
        Me.Frame4.Controls.Add(Me.ckFailedOverN)
        Me.Frame4.Controls.Add(Me.ckTookOverY)
        Me.Frame4.Controls.Add(Me.ckTookOverN)
        Me.Frame4.Controls.Add(Me.Label46)
        Me.Frame4.Controls.Add(Me.Label30)
        Me.Frame4.Controls.Add(Me.Label26)
        Me.Frame4.Controls.Add(Me.Label18)
        Me.Frame4.Controls.Add(Me.Label20)
        Me.Frame4.Controls.Add(Me.Label21)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(288, 370)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(249, 108)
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
        Me.ckRInhibitN.Location = New System.Drawing.Point(196, 32)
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
        Me.ckRInhibitY.Location = New System.Drawing.Point(172, 32)
        Me.ckRInhibitY.Name = "ckRInhibitY"
        Me.ckRInhibitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckRInhibitY.Size = New System.Drawing.Size(17, 13)
        Me.ckRInhibitY.TabIndex = 109
        Me.ckRInhibitY.UseVisualStyleBackColor = False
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
        Me.ckAlarmSwitchY.Location = New System.Drawing.Point(172, 48)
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
        Me.ckAlarmSwitchN.Location = New System.Drawing.Point(196, 48)
        Me.ckAlarmSwitchN.Name = "ckAlarmSwitchN"
        Me.ckAlarmSwitchN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckAlarmSwitchN.Size = New System.Drawing.Size(33, 13)
        Me.ckAlarmSwitchN.TabIndex = 59
        Me.ckAlarmSwitchN.UseVisualStyleBackColor = False
        '
        'ckFailedOverY
        '
        Me.ckFailedOverY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFailedOverY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFailedOverY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFailedOverY.Enabled = False
        Me.ckFailedOverY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFailedOverY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFailedOverY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFailedOverY.Location = New System.Drawing.Point(172, 64)
        Me.ckFailedOverY.Name = "ckFailedOverY"
        Me.ckFailedOverY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFailedOverY.Size = New System.Drawing.Size(17, 13)
        Me.ckFailedOverY.TabIndex = 58
        Me.ckFailedOverY.UseVisualStyleBackColor = False
        '
        'ckFailedOverN
        '
        Me.ckFailedOverN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFailedOverN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFailedOverN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFailedOverN.Enabled = False
        Me.ckFailedOverN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFailedOverN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFailedOverN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFailedOverN.Location = New System.Drawing.Point(196, 64)
        Me.ckFailedOverN.Name = "ckFailedOverN"
        Me.ckFailedOverN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFailedOverN.Size = New System.Drawing.Size(33, 13)
        Me.ckFailedOverN.TabIndex = 57
        Me.ckFailedOverN.UseVisualStyleBackColor = False
        '
        'ckTookOverY
        '
        Me.ckTookOverY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTookOverY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTookOverY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTookOverY.Enabled = False
        Me.ckTookOverY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTookOverY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTookOverY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTookOverY.Location = New System.Drawing.Point(172, 80)
        Me.ckTookOverY.Name = "ckTookOverY"
        Me.ckTookOverY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTookOverY.Size = New System.Drawing.Size(17, 13)
        Me.ckTookOverY.TabIndex = 56
        Me.ckTookOverY.UseVisualStyleBackColor = False
        '
        'ckTookOverN
        '
        Me.ckTookOverN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTookOverN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTookOverN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTookOverN.Enabled = False
        Me.ckTookOverN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTookOverN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTookOverN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTookOverN.Location = New System.Drawing.Point(196, 80)
        Me.ckTookOverN.Name = "ckTookOverN"
        Me.ckTookOverN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTookOverN.Size = New System.Drawing.Size(33, 13)
        Me.ckTookOverN.TabIndex = 55
        Me.ckTookOverN.UseVisualStyleBackColor = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(37, 32)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(130, 13)
        Me.Label46.TabIndex = 108
        Me.Label46.Text = "Remote Inhibit (non-alarm)"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(66, 80)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(101, 13)
        Me.Label30.TabIndex = 75
        Me.Label30.Text = "Redundancy Active"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(194, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(21, 13)
        Me.Label26.TabIndex = 67
        Me.Label26.Text = "Off"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(169, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(21, 13)
        Me.Label18.TabIndex = 66
        Me.Label18.Text = "On"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(99, 48)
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
        Me.Label21.Location = New System.Drawing.Point(37, 64)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(130, 13)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "Redundant System Online"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame1.Controls.Add(Me.ckPumpCapacityCtrlY)
        Me.Frame1.Controls.Add(Me.ckPumpCapacityCtrlN)
        Me.Frame1.Controls.Add(Me.Label56)
        Me.Frame1.Controls.Add(Me.ckPumpCapacityLoY)
        Me.Frame1.Controls.Add(Me.ckPumpCapacityLoN)
        Me.Frame1.Controls.Add(Me.Label55)
        Me.Frame1.Controls.Add(Me.ckPumpCapacityHiY)
        Me.Frame1.Controls.Add(Me.ckPumpCapacityHiN)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.ckACCCablePumpY)
        Me.Frame1.Controls.Add(Me.ckACCCablePumpN)
        Me.Frame1.Controls.Add(Me.ckDiaphragmFailureY)
        Me.Frame1.Controls.Add(Me.ckDiaphragmFailureN)
        Me.Frame1.Controls.Add(Me.Label23)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.LabelACCCable)
        Me.Frame1.Controls.Add(Me.LabelDiaphragmFailure)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 256)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(249, 122)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Pump Alarms"
        '
        'ckPumpCapacityCtrlY
        '
        Me.ckPumpCapacityCtrlY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityCtrlY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityCtrlY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpCapacityCtrlY.Enabled = False
        Me.ckPumpCapacityCtrlY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpCapacityCtrlY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityCtrlY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityCtrlY.Location = New System.Drawing.Point(172, 96)
        Me.ckPumpCapacityCtrlY.Name = "ckPumpCapacityCtrlY"
        Me.ckPumpCapacityCtrlY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpCapacityCtrlY.Size = New System.Drawing.Size(17, 13)
        Me.ckPumpCapacityCtrlY.TabIndex = 22
        Me.ckPumpCapacityCtrlY.UseVisualStyleBackColor = False
        '
        'ckPumpCapacityCtrlN
        '
        Me.ckPumpCapacityCtrlN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityCtrlN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityCtrlN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpCapacityCtrlN.Enabled = False
        Me.ckPumpCapacityCtrlN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpCapacityCtrlN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityCtrlN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityCtrlN.Location = New System.Drawing.Point(196, 96)
        Me.ckPumpCapacityCtrlN.Name = "ckPumpCapacityCtrlN"
        Me.ckPumpCapacityCtrlN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpCapacityCtrlN.Size = New System.Drawing.Size(33, 13)
        Me.ckPumpCapacityCtrlN.TabIndex = 21
        Me.ckPumpCapacityCtrlN.UseVisualStyleBackColor = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(53, 96)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(114, 13)
        Me.Label56.TabIndex = 23
        Me.Label56.Text = "Pump Capacity Control"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckPumpCapacityLoY
        '
        Me.ckPumpCapacityLoY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityLoY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityLoY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpCapacityLoY.Enabled = False
        Me.ckPumpCapacityLoY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpCapacityLoY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityLoY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityLoY.Location = New System.Drawing.Point(172, 80)
        Me.ckPumpCapacityLoY.Name = "ckPumpCapacityLoY"
        Me.ckPumpCapacityLoY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpCapacityLoY.Size = New System.Drawing.Size(17, 13)
        Me.ckPumpCapacityLoY.TabIndex = 19
        Me.ckPumpCapacityLoY.UseVisualStyleBackColor = False
        '
        'ckPumpCapacityLoN
        '
        Me.ckPumpCapacityLoN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityLoN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityLoN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpCapacityLoN.Enabled = False
        Me.ckPumpCapacityLoN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpCapacityLoN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityLoN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityLoN.Location = New System.Drawing.Point(196, 80)
        Me.ckPumpCapacityLoN.Name = "ckPumpCapacityLoN"
        Me.ckPumpCapacityLoN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpCapacityLoN.Size = New System.Drawing.Size(33, 13)
        Me.ckPumpCapacityLoN.TabIndex = 18
        Me.ckPumpCapacityLoN.UseVisualStyleBackColor = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(69, 80)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(98, 13)
        Me.Label55.TabIndex = 20
        Me.Label55.Text = "Pump CapacityLow"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckPumpCapacityHiY
        '
        Me.ckPumpCapacityHiY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityHiY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityHiY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpCapacityHiY.Enabled = False
        Me.ckPumpCapacityHiY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpCapacityHiY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityHiY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityHiY.Location = New System.Drawing.Point(172, 64)
        Me.ckPumpCapacityHiY.Name = "ckPumpCapacityHiY"
        Me.ckPumpCapacityHiY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpCapacityHiY.Size = New System.Drawing.Size(17, 13)
        Me.ckPumpCapacityHiY.TabIndex = 16
        Me.ckPumpCapacityHiY.UseVisualStyleBackColor = False
        '
        'ckPumpCapacityHiN
        '
        Me.ckPumpCapacityHiN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityHiN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpCapacityHiN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpCapacityHiN.Enabled = False
        Me.ckPumpCapacityHiN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpCapacityHiN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityHiN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpCapacityHiN.Location = New System.Drawing.Point(196, 64)
        Me.ckPumpCapacityHiN.Name = "ckPumpCapacityHiN"
        Me.ckPumpCapacityHiN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpCapacityHiN.Size = New System.Drawing.Size(33, 13)
        Me.ckPumpCapacityHiN.TabIndex = 15
        Me.ckPumpCapacityHiN.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(64, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(103, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Pump Capacity High"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckACCCablePumpY
        '
        Me.ckACCCablePumpY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckACCCablePumpY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckACCCablePumpY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckACCCablePumpY.Enabled = False
        Me.ckACCCablePumpY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckACCCablePumpY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckACCCablePumpY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckACCCablePumpY.Location = New System.Drawing.Point(172, 32)
        Me.ckACCCablePumpY.Name = "ckACCCablePumpY"
        Me.ckACCCablePumpY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckACCCablePumpY.Size = New System.Drawing.Size(17, 13)
        Me.ckACCCablePumpY.TabIndex = 5
        Me.ckACCCablePumpY.UseVisualStyleBackColor = False
        '
        'ckACCCablePumpN
        '
        Me.ckACCCablePumpN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckACCCablePumpN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckACCCablePumpN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckACCCablePumpN.Enabled = False
        Me.ckACCCablePumpN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckACCCablePumpN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckACCCablePumpN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckACCCablePumpN.Location = New System.Drawing.Point(196, 32)
        Me.ckACCCablePumpN.Name = "ckACCCablePumpN"
        Me.ckACCCablePumpN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckACCCablePumpN.Size = New System.Drawing.Size(33, 13)
        Me.ckACCCablePumpN.TabIndex = 4
        Me.ckACCCablePumpN.UseVisualStyleBackColor = False
        '
        'ckDiaphragmFailureY
        '
        Me.ckDiaphragmFailureY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiaphragmFailureY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiaphragmFailureY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckDiaphragmFailureY.Enabled = False
        Me.ckDiaphragmFailureY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDiaphragmFailureY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckDiaphragmFailureY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckDiaphragmFailureY.Location = New System.Drawing.Point(172, 48)
        Me.ckDiaphragmFailureY.Name = "ckDiaphragmFailureY"
        Me.ckDiaphragmFailureY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiaphragmFailureY.Size = New System.Drawing.Size(17, 13)
        Me.ckDiaphragmFailureY.TabIndex = 5
        Me.ckDiaphragmFailureY.UseVisualStyleBackColor = False
        '
        'ckDiaphragmFailureN
        '
        Me.ckDiaphragmFailureN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiaphragmFailureN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckDiaphragmFailureN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckDiaphragmFailureN.Enabled = False
        Me.ckDiaphragmFailureN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDiaphragmFailureN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckDiaphragmFailureN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckDiaphragmFailureN.Location = New System.Drawing.Point(196, 48)
        Me.ckDiaphragmFailureN.Name = "ckDiaphragmFailureN"
        Me.ckDiaphragmFailureN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckDiaphragmFailureN.Size = New System.Drawing.Size(33, 13)
        Me.ckDiaphragmFailureN.TabIndex = 4
        Me.ckDiaphragmFailureN.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(194, 16)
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
        'LabelACCCable
        '
        Me.LabelACCCable.AutoSize = True
        Me.LabelACCCable.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LabelACCCable.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelACCCable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelACCCable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelACCCable.Location = New System.Drawing.Point(109, 32)
        Me.LabelACCCable.Name = "LabelACCCable"
        Me.LabelACCCable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelACCCable.Size = New System.Drawing.Size(58, 13)
        Me.LabelACCCable.TabIndex = 10
        Me.LabelACCCable.Text = "ACC Cable"
        Me.LabelACCCable.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDiaphragmFailure
        '
        Me.LabelDiaphragmFailure.AutoSize = True
        Me.LabelDiaphragmFailure.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LabelDiaphragmFailure.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelDiaphragmFailure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDiaphragmFailure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDiaphragmFailure.Location = New System.Drawing.Point(75, 48)
        Me.LabelDiaphragmFailure.Name = "LabelDiaphragmFailure"
        Me.LabelDiaphragmFailure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelDiaphragmFailure.Size = New System.Drawing.Size(92, 13)
        Me.LabelDiaphragmFailure.TabIndex = 10
        Me.LabelDiaphragmFailure.Text = "Diaphragm Failure"
        Me.LabelDiaphragmFailure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame3.Controls.Add(Me.ckOverFlowNAY)
        Me.Frame3.Controls.Add(Me.ckOverFlowNAN)
        Me.Frame3.Controls.Add(Me.Label54)
        Me.Frame3.Controls.Add(Me.ckFlowNoSignalNAY)
        Me.Frame3.Controls.Add(Me.ckFlowNoSignalNAN)
        Me.Frame3.Controls.Add(Me.Label53)
        Me.Frame3.Controls.Add(Me.ckFlowNoSignalY)
        Me.Frame3.Controls.Add(Me.ckFlowNoSignalN)
        Me.Frame3.Controls.Add(Me.ckSignalLosY)
        Me.Frame3.Controls.Add(Me.ckSignalLosN)
        Me.Frame3.Controls.Add(Me.ckLowFlowShutoffN)
        Me.Frame3.Controls.Add(Me.ckOverFlowY)
        Me.Frame3.Controls.Add(Me.ckLowFlowShutoffY)
        Me.Frame3.Controls.Add(Me.ckOverFlowN)
        Me.Frame3.Controls.Add(Me.Label25)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.Controls.Add(Me.Label19)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Controls.Add(Me.Label14)
        Me.Frame3.Controls.Add(Me.Label31)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(288, 12)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(249, 143)
        Me.Frame3.TabIndex = 36
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Flow Input Alarms"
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
        Me.ckOverFlowNAY.Location = New System.Drawing.Point(172, 48)
        Me.ckOverFlowNAY.Name = "ckOverFlowNAY"
        Me.ckOverFlowNAY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverFlowNAY.Size = New System.Drawing.Size(17, 13)
        Me.ckOverFlowNAY.TabIndex = 83
        Me.ckOverFlowNAY.UseVisualStyleBackColor = False
        '
        'ckOverFlowNAN
        '
        Me.ckOverFlowNAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowNAN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckOverFlowNAN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOverFlowNAN.Enabled = False
        Me.ckOverFlowNAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverFlowNAN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckOverFlowNAN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckOverFlowNAN.Location = New System.Drawing.Point(196, 48)
        Me.ckOverFlowNAN.Name = "ckOverFlowNAN"
        Me.ckOverFlowNAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverFlowNAN.Size = New System.Drawing.Size(33, 13)
        Me.ckOverFlowNAN.TabIndex = 82
        Me.ckOverFlowNAN.UseVisualStyleBackColor = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(13, 48)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(154, 13)
        Me.Label54.TabIndex = 84
        Me.Label54.Text = "Over Flow >= 110% (non-alarm)"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckFlowNoSignalNAY
        '
        Me.ckFlowNoSignalNAY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFlowNoSignalNAY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFlowNoSignalNAY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFlowNoSignalNAY.Enabled = False
        Me.ckFlowNoSignalNAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFlowNoSignalNAY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFlowNoSignalNAY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFlowNoSignalNAY.Location = New System.Drawing.Point(172, 112)
        Me.ckFlowNoSignalNAY.Name = "ckFlowNoSignalNAY"
        Me.ckFlowNoSignalNAY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFlowNoSignalNAY.Size = New System.Drawing.Size(17, 13)
        Me.ckFlowNoSignalNAY.TabIndex = 80
        Me.ckFlowNoSignalNAY.UseVisualStyleBackColor = False
        '
        'ckFlowNoSignalNAN
        '
        Me.ckFlowNoSignalNAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFlowNoSignalNAN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFlowNoSignalNAN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFlowNoSignalNAN.Enabled = False
        Me.ckFlowNoSignalNAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFlowNoSignalNAN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFlowNoSignalNAN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFlowNoSignalNAN.Location = New System.Drawing.Point(196, 112)
        Me.ckFlowNoSignalNAN.Name = "ckFlowNoSignalNAN"
        Me.ckFlowNoSignalNAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFlowNoSignalNAN.Size = New System.Drawing.Size(33, 13)
        Me.ckFlowNoSignalNAN.TabIndex = 79
        Me.ckFlowNoSignalNAN.UseVisualStyleBackColor = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(34, 112)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(133, 13)
        Me.Label53.TabIndex = 81
        Me.Label53.Text = "Flow No Signal (non-alarm)"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckFlowNoSignalY
        '
        Me.ckFlowNoSignalY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFlowNoSignalY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFlowNoSignalY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFlowNoSignalY.Enabled = False
        Me.ckFlowNoSignalY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFlowNoSignalY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFlowNoSignalY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFlowNoSignalY.Location = New System.Drawing.Point(172, 80)
        Me.ckFlowNoSignalY.Name = "ckFlowNoSignalY"
        Me.ckFlowNoSignalY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFlowNoSignalY.Size = New System.Drawing.Size(17, 13)
        Me.ckFlowNoSignalY.TabIndex = 46
        Me.ckFlowNoSignalY.UseVisualStyleBackColor = False
        '
        'ckFlowNoSignalN
        '
        Me.ckFlowNoSignalN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFlowNoSignalN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckFlowNoSignalN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFlowNoSignalN.Enabled = False
        Me.ckFlowNoSignalN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFlowNoSignalN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFlowNoSignalN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFlowNoSignalN.Location = New System.Drawing.Point(196, 80)
        Me.ckFlowNoSignalN.Name = "ckFlowNoSignalN"
        Me.ckFlowNoSignalN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFlowNoSignalN.Size = New System.Drawing.Size(33, 13)
        Me.ckFlowNoSignalN.TabIndex = 45
        Me.ckFlowNoSignalN.UseVisualStyleBackColor = False
        '
        'ckSignalLosY
        '
        Me.ckSignalLosY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSignalLosY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSignalLosY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSignalLosY.Enabled = False
        Me.ckSignalLosY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSignalLosY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSignalLosY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSignalLosY.Location = New System.Drawing.Point(172, 64)
        Me.ckSignalLosY.Name = "ckSignalLosY"
        Me.ckSignalLosY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSignalLosY.Size = New System.Drawing.Size(17, 13)
        Me.ckSignalLosY.TabIndex = 44
        Me.ckSignalLosY.UseVisualStyleBackColor = False
        '
        'ckSignalLosN
        '
        Me.ckSignalLosN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSignalLosN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSignalLosN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSignalLosN.Enabled = False
        Me.ckSignalLosN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSignalLosN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSignalLosN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSignalLosN.Location = New System.Drawing.Point(196, 64)
        Me.ckSignalLosN.Name = "ckSignalLosN"
        Me.ckSignalLosN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSignalLosN.Size = New System.Drawing.Size(33, 13)
        Me.ckSignalLosN.TabIndex = 43
        Me.ckSignalLosN.UseVisualStyleBackColor = False
        '
        'ckLowFlowShutoffN
        '
        Me.ckLowFlowShutoffN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLowFlowShutoffN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLowFlowShutoffN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckLowFlowShutoffN.Enabled = False
        Me.ckLowFlowShutoffN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckLowFlowShutoffN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckLowFlowShutoffN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckLowFlowShutoffN.Location = New System.Drawing.Point(196, 96)
        Me.ckLowFlowShutoffN.Name = "ckLowFlowShutoffN"
        Me.ckLowFlowShutoffN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckLowFlowShutoffN.Size = New System.Drawing.Size(33, 13)
        Me.ckLowFlowShutoffN.TabIndex = 78
        Me.ckLowFlowShutoffN.UseVisualStyleBackColor = False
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
        Me.ckOverFlowY.Location = New System.Drawing.Point(172, 32)
        Me.ckOverFlowY.Name = "ckOverFlowY"
        Me.ckOverFlowY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverFlowY.Size = New System.Drawing.Size(17, 13)
        Me.ckOverFlowY.TabIndex = 42
        Me.ckOverFlowY.UseVisualStyleBackColor = False
        '
        'ckLowFlowShutoffY
        '
        Me.ckLowFlowShutoffY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLowFlowShutoffY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLowFlowShutoffY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckLowFlowShutoffY.Enabled = False
        Me.ckLowFlowShutoffY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckLowFlowShutoffY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckLowFlowShutoffY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckLowFlowShutoffY.Location = New System.Drawing.Point(172, 96)
        Me.ckLowFlowShutoffY.Name = "ckLowFlowShutoffY"
        Me.ckLowFlowShutoffY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckLowFlowShutoffY.Size = New System.Drawing.Size(17, 13)
        Me.ckLowFlowShutoffY.TabIndex = 77
        Me.ckLowFlowShutoffY.UseVisualStyleBackColor = False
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
        Me.ckOverFlowN.Location = New System.Drawing.Point(196, 32)
        Me.ckOverFlowN.Name = "ckOverFlowN"
        Me.ckOverFlowN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOverFlowN.Size = New System.Drawing.Size(33, 13)
        Me.ckOverFlowN.TabIndex = 41
        Me.ckOverFlowN.UseVisualStyleBackColor = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(194, 16)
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
        Me.Label12.Location = New System.Drawing.Point(169, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "On"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(89, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(78, 13)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "Flow No Signal"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(94, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Loss of Signal"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(68, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(99, 13)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Over Flow >= 125%"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(23, 96)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(144, 13)
        Me.Label31.TabIndex = 76
        Me.Label31.Text = "Low Flow Shutoff (non-alarm)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame2.Controls.Add(Me.ckVeromLeakN)
        Me.Frame2.Controls.Add(Me.ckVeromLeakY)
        Me.Frame2.Controls.Add(Me.ckXferPumpLeakY)
        Me.Frame2.Controls.Add(Me.ckXferPumpLeakN)
        Me.Frame2.Controls.Add(Me.ckVeromLOSY)
        Me.Frame2.Controls.Add(Me.ckVeromLOSN)
        Me.Frame2.Controls.Add(Me.ckOverFillY)
        Me.Frame2.Controls.Add(Me.ckOverFillN)
        Me.Frame2.Controls.Add(Me.ckSlowFillY)
        Me.Frame2.Controls.Add(Me.ckSlowFillN)
        Me.Frame2.Controls.Add(Me.ckNoFillY)
        Me.Frame2.Controls.Add(Me.ckNoFillN)
        Me.Frame2.Controls.Add(Me.ckTempSensorLosY)
        Me.Frame2.Controls.Add(Me.ckTempSensorLosN)
        Me.Frame2.Controls.Add(Me.Label29)
        Me.Frame2.Controls.Add(Me.Label24)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 96)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(249, 155)
        Me.Frame2.TabIndex = 15
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Verometer Alarms"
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
        Me.ckVeromLeakN.Location = New System.Drawing.Point(196, 32)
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
        Me.ckVeromLeakY.Location = New System.Drawing.Point(172, 32)
        Me.ckVeromLeakY.Name = "ckVeromLeakY"
        Me.ckVeromLeakY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckVeromLeakY.Size = New System.Drawing.Size(17, 13)
        Me.ckVeromLeakY.TabIndex = 73
        Me.ckVeromLeakY.UseVisualStyleBackColor = False
        '
        'ckXferPumpLeakY
        '
        Me.ckXferPumpLeakY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckXferPumpLeakY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckXferPumpLeakY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckXferPumpLeakY.Enabled = False
        Me.ckXferPumpLeakY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckXferPumpLeakY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckXferPumpLeakY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckXferPumpLeakY.Location = New System.Drawing.Point(172, 128)
        Me.ckXferPumpLeakY.Name = "ckXferPumpLeakY"
        Me.ckXferPumpLeakY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckXferPumpLeakY.Size = New System.Drawing.Size(17, 13)
        Me.ckXferPumpLeakY.TabIndex = 27
        Me.ckXferPumpLeakY.UseVisualStyleBackColor = False
        '
        'ckXferPumpLeakN
        '
        Me.ckXferPumpLeakN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckXferPumpLeakN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckXferPumpLeakN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckXferPumpLeakN.Enabled = False
        Me.ckXferPumpLeakN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckXferPumpLeakN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckXferPumpLeakN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckXferPumpLeakN.Location = New System.Drawing.Point(196, 128)
        Me.ckXferPumpLeakN.Name = "ckXferPumpLeakN"
        Me.ckXferPumpLeakN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckXferPumpLeakN.Size = New System.Drawing.Size(33, 13)
        Me.ckXferPumpLeakN.TabIndex = 26
        Me.ckXferPumpLeakN.UseVisualStyleBackColor = False
        '
        'ckVeromLOSY
        '
        Me.ckVeromLOSY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVeromLOSY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVeromLOSY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckVeromLOSY.Enabled = False
        Me.ckVeromLOSY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckVeromLOSY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckVeromLOSY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckVeromLOSY.Location = New System.Drawing.Point(172, 48)
        Me.ckVeromLOSY.Name = "ckVeromLOSY"
        Me.ckVeromLOSY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckVeromLOSY.Size = New System.Drawing.Size(17, 13)
        Me.ckVeromLOSY.TabIndex = 25
        Me.ckVeromLOSY.UseVisualStyleBackColor = False
        '
        'ckVeromLOSN
        '
        Me.ckVeromLOSN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVeromLOSN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVeromLOSN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckVeromLOSN.Enabled = False
        Me.ckVeromLOSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckVeromLOSN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckVeromLOSN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckVeromLOSN.Location = New System.Drawing.Point(196, 48)
        Me.ckVeromLOSN.Name = "ckVeromLOSN"
        Me.ckVeromLOSN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckVeromLOSN.Size = New System.Drawing.Size(33, 13)
        Me.ckVeromLOSN.TabIndex = 24
        Me.ckVeromLOSN.UseVisualStyleBackColor = False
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
        Me.ckOverFillY.Location = New System.Drawing.Point(172, 64)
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
        Me.ckOverFillN.Location = New System.Drawing.Point(196, 64)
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
        Me.ckSlowFillY.Location = New System.Drawing.Point(172, 80)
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
        Me.ckSlowFillN.Location = New System.Drawing.Point(196, 80)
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
        Me.ckNoFillY.Location = New System.Drawing.Point(172, 96)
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
        Me.ckNoFillN.Location = New System.Drawing.Point(196, 96)
        Me.ckNoFillN.Name = "ckNoFillN"
        Me.ckNoFillN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckNoFillN.Size = New System.Drawing.Size(33, 13)
        Me.ckNoFillN.TabIndex = 18
        Me.ckNoFillN.UseVisualStyleBackColor = False
        '
        'ckTempSensorLosY
        '
        Me.ckTempSensorLosY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTempSensorLosY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTempSensorLosY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTempSensorLosY.Enabled = False
        Me.ckTempSensorLosY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTempSensorLosY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTempSensorLosY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTempSensorLosY.Location = New System.Drawing.Point(172, 112)
        Me.ckTempSensorLosY.Name = "ckTempSensorLosY"
        Me.ckTempSensorLosY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTempSensorLosY.Size = New System.Drawing.Size(17, 13)
        Me.ckTempSensorLosY.TabIndex = 17
        Me.ckTempSensorLosY.UseVisualStyleBackColor = False
        '
        'ckTempSensorLosN
        '
        Me.ckTempSensorLosN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTempSensorLosN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckTempSensorLosN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTempSensorLosN.Enabled = False
        Me.ckTempSensorLosN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTempSensorLosN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTempSensorLosN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTempSensorLosN.Location = New System.Drawing.Point(196, 112)
        Me.ckTempSensorLosN.Name = "ckTempSensorLosN"
        Me.ckTempSensorLosN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTempSensorLosN.Size = New System.Drawing.Size(33, 13)
        Me.ckTempSensorLosN.TabIndex = 16
        Me.ckTempSensorLosN.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(103, 32)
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
        Me.Label24.Location = New System.Drawing.Point(194, 16)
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
        Me.Label5.Location = New System.Drawing.Point(169, 16)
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
        Me.Label6.Location = New System.Drawing.Point(64, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Transfer Pump Leak"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(94, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Loss of Signal"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(67, 64)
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
        Me.Label9.Location = New System.Drawing.Point(122, 80)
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
        Me.Label10.Location = New System.Drawing.Point(131, 96)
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
        Me.Label11.Location = New System.Drawing.Point(67, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(100, 13)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Temp Sensor Cable"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmAlarmLogN400
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(548, 572)
        Me.Controls.Add(Me.ColorGroupBox4)
        Me.Controls.Add(Me.ColorGroupBox3)
        Me.Controls.Add(Me.ColorGroupBox2)
        Me.Controls.Add(Me.ColorGroupBox1)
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
        Me.Name = "frmAlarmLogN400"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alarm Log"
        Me.ColorGroupBox4.ResumeLayout(False)
        Me.ColorGroupBox4.PerformLayout()
        Me.ColorGroupBox3.ResumeLayout(False)
        Me.ColorGroupBox3.PerformLayout()
        Me.ColorGroupBox2.ResumeLayout(False)
        Me.ColorGroupBox2.PerformLayout()
        Me.ColorGroupBox1.ResumeLayout(False)
        Me.ColorGroupBox1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
