Partial Friend Class frmParamEdit
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamEdit))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New Sentry4.colorGroupBox
        Me.lblFillValveZ = New System.Windows.Forms.Label
        Me.lblExpTankZ = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblNA = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.lblAnalogZero = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.lblAnalogSpan = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblPPSSpan = New System.Windows.Forms.Label
        Me.lblPPM = New System.Windows.Forms.Label
        Me.lblPPMSpan = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblVerometer = New System.Windows.Forms.Label
        Me.cmdRefresh = New System.Windows.Forms.Button
        Me.cmdWrite = New System.Windows.Forms.Button
        Me.Frame4 = New Sentry4.colorGroupBox
        Me.updnUMode = New System.Windows.Forms.VScrollBar
        Me.updnUType = New System.Windows.Forms.VScrollBar
        Me.txtUnitMode = New System.Windows.Forms.TextBox
        Me.txtUnitType = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.Frame3 = New Sentry4.colorGroupBox
        Me.txtInjRate = New System.Windows.Forms.TextBox
        Me.txtExpTankLow = New System.Windows.Forms.TextBox
        Me.txtExpTankHigh = New System.Windows.Forms.TextBox
        Me.txtFVDiffLow = New System.Windows.Forms.TextBox
        Me.txtFVDiffHigh = New System.Windows.Forms.TextBox
        Me.txtTankAlarmLow = New System.Windows.Forms.TextBox
        Me.txtMaxTimeStroke = New System.Windows.Forms.TextBox
        Me.txtTankAlarmHigh = New System.Windows.Forms.TextBox
        Me.txtOdorLbPP = New System.Windows.Forms.TextBox
        Me.txtTimePerStroke = New System.Windows.Forms.TextBox
        Me.txtLowFlowSO = New System.Windows.Forms.TextBox
        Me.txtFlowNoSig = New System.Windows.Forms.TextBox
        Me.txtChemDensity = New System.Windows.Forms.TextBox
        Me.txtPumpDisp = New System.Windows.Forms.TextBox
        Me.txtMaxGasFlow = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblExpTankLow = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblExpTankHigh = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblFVDiffLow = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblFVDiffHigh = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblTankAlarmLow = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblMaxTimeStroke = New System.Windows.Forms.Label
        Me.lblTankAlarmHigh = New System.Windows.Forms.Label
        Me.lblOdorLbPP = New System.Windows.Forms.Label
        Me.lblTimePerStroke = New System.Windows.Forms.Label
        Me.lblLowFlowSO = New System.Windows.Forms.Label
        Me.lblFlowNoSig = New System.Windows.Forms.Label
        Me.lblChemDensity = New System.Windows.Forms.Label
        Me.lblPumpDisp = New System.Windows.Forms.Label
        Me.lblMaxGasFlow = New System.Windows.Forms.Label
        Me.lblInjRate = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Frame1 = New Sentry4.colorGroupBox
        Me.txtContactDelay = New System.Windows.Forms.TextBox
        Me.txtCallOutDelay = New System.Windows.Forms.TextBox
        Me.txtDial1 = New System.Windows.Forms.TextBox
        Me.txtDial2 = New System.Windows.Forms.TextBox
        Me.ckSupplyTankEnY = New Sentry4.CheckBoxEx
        Me.ckSupplyTankEnN = New Sentry4.CheckBoxEx
        Me.ckSignalEnY = New Sentry4.CheckBoxEx
        Me.ckSignalEnN = New Sentry4.CheckBoxEx
        Me.ckVerometerEnY = New Sentry4.CheckBoxEx
        Me.ckVerometerEnN = New Sentry4.CheckBoxEx
        Me.ckPumpEnY = New Sentry4.CheckBoxEx
        Me.ckPumpEnN = New Sentry4.CheckBoxEx
        Me.ckBatteryEnY = New Sentry4.CheckBoxEx
        Me.ckBatteryEnN = New Sentry4.CheckBoxEx
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cdiagFilesOpen = New System.Windows.Forms.OpenFileDialog
        Me.cdiagFilesSave = New System.Windows.Forms.SaveFileDialog
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame2.Controls.Add(Me.lblFillValveZ)
        Me.Frame2.Controls.Add(Me.lblExpTankZ)
        Me.Frame2.Controls.Add(Me.Label46)
        Me.Frame2.Controls.Add(Me.Label45)
        Me.Frame2.Controls.Add(Me.lblNA)
        Me.Frame2.Controls.Add(Me.Label43)
        Me.Frame2.Controls.Add(Me.lblAnalogZero)
        Me.Frame2.Controls.Add(Me.Label42)
        Me.Frame2.Controls.Add(Me.lblAnalogSpan)
        Me.Frame2.Controls.Add(Me.Label41)
        Me.Frame2.Controls.Add(Me.lblPPSSpan)
        Me.Frame2.Controls.Add(Me.lblPPM)
        Me.Frame2.Controls.Add(Me.lblPPMSpan)
        Me.Frame2.Controls.Add(Me.Label39)
        Me.Frame2.Controls.Add(Me.lblVerometer)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(304, 264)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(233, 201)
        Me.Frame2.TabIndex = 75
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Ranging/Calibration"
        '
        'lblFillValveZ
        '
        Me.lblFillValveZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFillValveZ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFillValveZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFillValveZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFillValveZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFillValveZ.Location = New System.Drawing.Point(115, 168)
        Me.lblFillValveZ.Name = "lblFillValveZ"
        Me.lblFillValveZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFillValveZ.Size = New System.Drawing.Size(105, 17)
        Me.lblFillValveZ.TabIndex = 90
        '
        'lblExpTankZ
        '
        Me.lblExpTankZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblExpTankZ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExpTankZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpTankZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpTankZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpTankZ.Location = New System.Drawing.Point(115, 144)
        Me.lblExpTankZ.Name = "lblExpTankZ"
        Me.lblExpTankZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpTankZ.Size = New System.Drawing.Size(105, 17)
        Me.lblExpTankZ.TabIndex = 89
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(23, 170)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(93, 13)
        Me.Label46.TabIndex = 88
        Me.Label46.Text = "Odorant Inlet Zero"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(35, 146)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(81, 13)
        Me.Label45.TabIndex = 87
        Me.Label45.Text = "Exp. Tank Zero"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNA
        '
        Me.lblNA.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblNA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNA.Location = New System.Drawing.Point(8, 88)
        Me.lblNA.Name = "lblNA"
        Me.lblNA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNA.Size = New System.Drawing.Size(217, 17)
        Me.lblNA.TabIndex = 86
        Me.lblNA.Text = "* Not Available *"
        Me.lblNA.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(48, 26)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(65, 13)
        Me.Label43.TabIndex = 85
        Me.Label43.Text = "Analog Zero"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAnalogZero
        '
        Me.lblAnalogZero.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblAnalogZero.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAnalogZero.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnalogZero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnalogZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAnalogZero.Location = New System.Drawing.Point(115, 24)
        Me.lblAnalogZero.Name = "lblAnalogZero"
        Me.lblAnalogZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnalogZero.Size = New System.Drawing.Size(105, 17)
        Me.lblAnalogZero.TabIndex = 84
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(45, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(68, 13)
        Me.Label42.TabIndex = 83
        Me.Label42.Text = "Analog Span"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAnalogSpan
        '
        Me.lblAnalogSpan.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblAnalogSpan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAnalogSpan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnalogSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnalogSpan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAnalogSpan.Location = New System.Drawing.Point(115, 48)
        Me.lblAnalogSpan.Name = "lblAnalogSpan"
        Me.lblAnalogSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnalogSpan.Size = New System.Drawing.Size(105, 17)
        Me.lblAnalogSpan.TabIndex = 82
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(58, 74)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(56, 13)
        Me.Label41.TabIndex = 81
        Me.Label41.Text = "PPS Span"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPPSSpan
        '
        Me.lblPPSSpan.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPPSSpan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPPSSpan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPPSSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPPSSpan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPPSSpan.Location = New System.Drawing.Point(115, 72)
        Me.lblPPSSpan.Name = "lblPPSSpan"
        Me.lblPPSSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPPSSpan.Size = New System.Drawing.Size(105, 17)
        Me.lblPPSSpan.TabIndex = 80
        '
        'lblPPM
        '
        Me.lblPPM.AutoSize = True
        Me.lblPPM.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPPM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPPM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPPM.Location = New System.Drawing.Point(56, 98)
        Me.lblPPM.Name = "lblPPM"
        Me.lblPPM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPPM.Size = New System.Drawing.Size(58, 13)
        Me.lblPPM.TabIndex = 79
        Me.lblPPM.Text = "PPM Span"
        Me.lblPPM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPPMSpan
        '
        Me.lblPPMSpan.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPPMSpan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPPMSpan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPPMSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPPMSpan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPPMSpan.Location = New System.Drawing.Point(115, 96)
        Me.lblPPMSpan.Name = "lblPPMSpan"
        Me.lblPPMSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPPMSpan.Size = New System.Drawing.Size(105, 17)
        Me.lblPPMSpan.TabIndex = 78
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(57, 122)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(55, 13)
        Me.Label39.TabIndex = 77
        Me.Label39.Text = "Verometer"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVerometer
        '
        Me.lblVerometer.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblVerometer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVerometer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVerometer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerometer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVerometer.Location = New System.Drawing.Point(115, 120)
        Me.lblVerometer.Name = "lblVerometer"
        Me.lblVerometer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVerometer.Size = New System.Drawing.Size(105, 17)
        Me.lblVerometer.TabIndex = 76
        '
        'cmdRefresh
        '
        Me.cmdRefresh.BackColor = System.Drawing.Color.DarkGray
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefresh.FlatAppearance.BorderSize = 0
        Me.cmdRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefresh.Location = New System.Drawing.Point(232, 512)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRefresh.Size = New System.Drawing.Size(89, 25)
        Me.cmdRefresh.TabIndex = 32
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = False
        '
        'cmdWrite
        '
        Me.cmdWrite.BackColor = System.Drawing.Color.DarkGray
        Me.cmdWrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWrite.FlatAppearance.BorderSize = 0
        Me.cmdWrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWrite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWrite.Location = New System.Drawing.Point(232, 480)
        Me.cmdWrite.Name = "cmdWrite"
        Me.cmdWrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWrite.Size = New System.Drawing.Size(89, 25)
        Me.cmdWrite.TabIndex = 31
        Me.cmdWrite.Text = "Write Params"
        Me.cmdWrite.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame4.Controls.Add(Me.updnUMode)
        Me.Frame4.Controls.Add(Me.updnUType)
        Me.Frame4.Controls.Add(Me.txtUnitMode)
        Me.Frame4.Controls.Add(Me.txtUnitType)
        Me.Frame4.Controls.Add(Me.Label2)
        Me.Frame4.Controls.Add(Me.Label1)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(10, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(273, 57)
        Me.Frame4.TabIndex = 53
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Unit Type"
        '
        'updnUMode
        '
        Me.updnUMode.LargeChange = 1
        Me.updnUMode.Location = New System.Drawing.Point(237, 24)
        Me.updnUMode.Maximum = 4
        Me.updnUMode.Minimum = 1
        Me.updnUMode.Name = "updnUMode"
        Me.updnUMode.Size = New System.Drawing.Size(13, 20)
        Me.updnUMode.TabIndex = 97
        Me.updnUMode.Value = 1
        '
        'updnUType
        '
        Me.updnUType.LargeChange = 1
        Me.updnUType.Location = New System.Drawing.Point(127, 24)
        Me.updnUType.Maximum = 3
        Me.updnUType.Minimum = 1
        Me.updnUType.Name = "updnUType"
        Me.updnUType.Size = New System.Drawing.Size(13, 20)
        Me.updnUType.TabIndex = 96
        Me.updnUType.Value = 1
        '
        'txtUnitMode
        '
        Me.txtUnitMode.AcceptsReturn = True
        Me.txtUnitMode.BackColor = System.Drawing.SystemColors.Window
        Me.txtUnitMode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUnitMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUnitMode.Location = New System.Drawing.Point(208, 24)
        Me.txtUnitMode.MaxLength = 0
        Me.txtUnitMode.Name = "txtUnitMode"
        Me.txtUnitMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUnitMode.Size = New System.Drawing.Size(28, 20)
        Me.txtUnitMode.TabIndex = 94
        Me.txtUnitMode.TabStop = False
        '
        'txtUnitType
        '
        Me.txtUnitType.AcceptsReturn = True
        Me.txtUnitType.BackColor = System.Drawing.SystemColors.Window
        Me.txtUnitType.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUnitType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUnitType.Location = New System.Drawing.Point(72, 24)
        Me.txtUnitType.MaxLength = 0
        Me.txtUnitType.Name = "txtUnitType"
        Me.txtUnitType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUnitType.Size = New System.Drawing.Size(52, 20)
        Me.txtUnitType.TabIndex = 91
        Me.txtUnitType.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(152, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "Unit Mode"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "UnitType"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatAppearance.BorderSize = 0
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Location = New System.Drawing.Point(352, 512)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(89, 25)
        Me.cmdClose.TabIndex = 34
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.FlatAppearance.BorderSize = 0
        Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.White
        Me.cmdClear.Location = New System.Drawing.Point(352, 480)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(89, 25)
        Me.cmdClear.TabIndex = 33
        Me.cmdClear.Text = "Use Defaults"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.FlatAppearance.BorderSize = 0
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.White
        Me.cmdSave.Location = New System.Drawing.Point(112, 512)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(89, 25)
        Me.cmdSave.TabIndex = 30
        Me.cmdSave.Text = "Save File"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.FlatAppearance.BorderSize = 0
        Me.cmdOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpen.ForeColor = System.Drawing.Color.White
        Me.cmdOpen.Location = New System.Drawing.Point(112, 480)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpen.Size = New System.Drawing.Size(89, 25)
        Me.cmdOpen.TabIndex = 29
        Me.cmdOpen.Text = "Open File"
        Me.cmdOpen.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame3.Controls.Add(Me.txtInjRate)
        Me.Frame3.Controls.Add(Me.txtExpTankLow)
        Me.Frame3.Controls.Add(Me.txtExpTankHigh)
        Me.Frame3.Controls.Add(Me.txtFVDiffLow)
        Me.Frame3.Controls.Add(Me.txtFVDiffHigh)
        Me.Frame3.Controls.Add(Me.txtTankAlarmLow)
        Me.Frame3.Controls.Add(Me.txtMaxTimeStroke)
        Me.Frame3.Controls.Add(Me.txtTankAlarmHigh)
        Me.Frame3.Controls.Add(Me.txtOdorLbPP)
        Me.Frame3.Controls.Add(Me.txtTimePerStroke)
        Me.Frame3.Controls.Add(Me.txtLowFlowSO)
        Me.Frame3.Controls.Add(Me.txtFlowNoSig)
        Me.Frame3.Controls.Add(Me.txtChemDensity)
        Me.Frame3.Controls.Add(Me.txtPumpDisp)
        Me.Frame3.Controls.Add(Me.txtMaxGasFlow)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.lblExpTankLow)
        Me.Frame3.Controls.Add(Me.Label37)
        Me.Frame3.Controls.Add(Me.lblExpTankHigh)
        Me.Frame3.Controls.Add(Me.Label35)
        Me.Frame3.Controls.Add(Me.lblFVDiffLow)
        Me.Frame3.Controls.Add(Me.Label17)
        Me.Frame3.Controls.Add(Me.lblFVDiffHigh)
        Me.Frame3.Controls.Add(Me.Label15)
        Me.Frame3.Controls.Add(Me.lblTankAlarmLow)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Controls.Add(Me.lblMaxTimeStroke)
        Me.Frame3.Controls.Add(Me.lblTankAlarmHigh)
        Me.Frame3.Controls.Add(Me.lblOdorLbPP)
        Me.Frame3.Controls.Add(Me.lblTimePerStroke)
        Me.Frame3.Controls.Add(Me.lblLowFlowSO)
        Me.Frame3.Controls.Add(Me.lblFlowNoSig)
        Me.Frame3.Controls.Add(Me.lblChemDensity)
        Me.Frame3.Controls.Add(Me.lblPumpDisp)
        Me.Frame3.Controls.Add(Me.lblMaxGasFlow)
        Me.Frame3.Controls.Add(Me.lblInjRate)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(10, 72)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(273, 393)
        Me.Frame3.TabIndex = 43
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Parameter Values"
        '
        'txtInjRate
        '
        Me.txtInjRate.AcceptsReturn = True
        Me.txtInjRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtInjRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInjRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInjRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInjRate.Location = New System.Drawing.Point(157, 24)
        Me.txtInjRate.MaxLength = 0
        Me.txtInjRate.Name = "txtInjRate"
        Me.txtInjRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInjRate.Size = New System.Drawing.Size(49, 20)
        Me.txtInjRate.TabIndex = 0
        '
        'txtExpTankLow
        '
        Me.txtExpTankLow.AcceptsReturn = True
        Me.txtExpTankLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtExpTankLow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExpTankLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpTankLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExpTankLow.Location = New System.Drawing.Point(157, 360)
        Me.txtExpTankLow.MaxLength = 0
        Me.txtExpTankLow.Name = "txtExpTankLow"
        Me.txtExpTankLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExpTankLow.Size = New System.Drawing.Size(49, 20)
        Me.txtExpTankLow.TabIndex = 14
        '
        'txtExpTankHigh
        '
        Me.txtExpTankHigh.AcceptsReturn = True
        Me.txtExpTankHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtExpTankHigh.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExpTankHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpTankHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExpTankHigh.Location = New System.Drawing.Point(157, 336)
        Me.txtExpTankHigh.MaxLength = 0
        Me.txtExpTankHigh.Name = "txtExpTankHigh"
        Me.txtExpTankHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExpTankHigh.Size = New System.Drawing.Size(49, 20)
        Me.txtExpTankHigh.TabIndex = 13
        '
        'txtFVDiffLow
        '
        Me.txtFVDiffLow.AcceptsReturn = True
        Me.txtFVDiffLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtFVDiffLow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFVDiffLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVDiffLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFVDiffLow.Location = New System.Drawing.Point(157, 312)
        Me.txtFVDiffLow.MaxLength = 0
        Me.txtFVDiffLow.Name = "txtFVDiffLow"
        Me.txtFVDiffLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFVDiffLow.Size = New System.Drawing.Size(49, 20)
        Me.txtFVDiffLow.TabIndex = 12
        '
        'txtFVDiffHigh
        '
        Me.txtFVDiffHigh.AcceptsReturn = True
        Me.txtFVDiffHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtFVDiffHigh.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFVDiffHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFVDiffHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFVDiffHigh.Location = New System.Drawing.Point(157, 288)
        Me.txtFVDiffHigh.MaxLength = 0
        Me.txtFVDiffHigh.Name = "txtFVDiffHigh"
        Me.txtFVDiffHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFVDiffHigh.Size = New System.Drawing.Size(49, 20)
        Me.txtFVDiffHigh.TabIndex = 11
        '
        'txtTankAlarmLow
        '
        Me.txtTankAlarmLow.AcceptsReturn = True
        Me.txtTankAlarmLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtTankAlarmLow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTankAlarmLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTankAlarmLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTankAlarmLow.Location = New System.Drawing.Point(157, 264)
        Me.txtTankAlarmLow.MaxLength = 0
        Me.txtTankAlarmLow.Name = "txtTankAlarmLow"
        Me.txtTankAlarmLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTankAlarmLow.Size = New System.Drawing.Size(49, 20)
        Me.txtTankAlarmLow.TabIndex = 10
        '
        'txtMaxTimeStroke
        '
        Me.txtMaxTimeStroke.AcceptsReturn = True
        Me.txtMaxTimeStroke.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxTimeStroke.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxTimeStroke.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxTimeStroke.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxTimeStroke.Location = New System.Drawing.Point(157, 216)
        Me.txtMaxTimeStroke.MaxLength = 0
        Me.txtMaxTimeStroke.Name = "txtMaxTimeStroke"
        Me.txtMaxTimeStroke.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxTimeStroke.Size = New System.Drawing.Size(49, 20)
        Me.txtMaxTimeStroke.TabIndex = 8
        '
        'txtTankAlarmHigh
        '
        Me.txtTankAlarmHigh.AcceptsReturn = True
        Me.txtTankAlarmHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtTankAlarmHigh.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTankAlarmHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTankAlarmHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTankAlarmHigh.Location = New System.Drawing.Point(157, 240)
        Me.txtTankAlarmHigh.MaxLength = 0
        Me.txtTankAlarmHigh.Name = "txtTankAlarmHigh"
        Me.txtTankAlarmHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTankAlarmHigh.Size = New System.Drawing.Size(49, 20)
        Me.txtTankAlarmHigh.TabIndex = 9
        '
        'txtOdorLbPP
        '
        Me.txtOdorLbPP.AcceptsReturn = True
        Me.txtOdorLbPP.BackColor = System.Drawing.SystemColors.Window
        Me.txtOdorLbPP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOdorLbPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOdorLbPP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOdorLbPP.Location = New System.Drawing.Point(157, 168)
        Me.txtOdorLbPP.MaxLength = 0
        Me.txtOdorLbPP.Name = "txtOdorLbPP"
        Me.txtOdorLbPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOdorLbPP.Size = New System.Drawing.Size(49, 20)
        Me.txtOdorLbPP.TabIndex = 6
        '
        'txtTimePerStroke
        '
        Me.txtTimePerStroke.AcceptsReturn = True
        Me.txtTimePerStroke.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimePerStroke.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimePerStroke.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimePerStroke.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimePerStroke.Location = New System.Drawing.Point(157, 192)
        Me.txtTimePerStroke.MaxLength = 0
        Me.txtTimePerStroke.Name = "txtTimePerStroke"
        Me.txtTimePerStroke.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTimePerStroke.Size = New System.Drawing.Size(49, 20)
        Me.txtTimePerStroke.TabIndex = 7
        '
        'txtLowFlowSO
        '
        Me.txtLowFlowSO.AcceptsReturn = True
        Me.txtLowFlowSO.BackColor = System.Drawing.SystemColors.Window
        Me.txtLowFlowSO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLowFlowSO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowFlowSO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLowFlowSO.Location = New System.Drawing.Point(157, 144)
        Me.txtLowFlowSO.MaxLength = 0
        Me.txtLowFlowSO.Name = "txtLowFlowSO"
        Me.txtLowFlowSO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLowFlowSO.Size = New System.Drawing.Size(49, 20)
        Me.txtLowFlowSO.TabIndex = 5
        '
        'txtFlowNoSig
        '
        Me.txtFlowNoSig.AcceptsReturn = True
        Me.txtFlowNoSig.BackColor = System.Drawing.SystemColors.Window
        Me.txtFlowNoSig.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFlowNoSig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFlowNoSig.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFlowNoSig.Location = New System.Drawing.Point(157, 120)
        Me.txtFlowNoSig.MaxLength = 0
        Me.txtFlowNoSig.Name = "txtFlowNoSig"
        Me.txtFlowNoSig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFlowNoSig.Size = New System.Drawing.Size(49, 20)
        Me.txtFlowNoSig.TabIndex = 4
        '
        'txtChemDensity
        '
        Me.txtChemDensity.AcceptsReturn = True
        Me.txtChemDensity.BackColor = System.Drawing.SystemColors.Window
        Me.txtChemDensity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtChemDensity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChemDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtChemDensity.Location = New System.Drawing.Point(157, 96)
        Me.txtChemDensity.MaxLength = 0
        Me.txtChemDensity.Name = "txtChemDensity"
        Me.txtChemDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtChemDensity.Size = New System.Drawing.Size(49, 20)
        Me.txtChemDensity.TabIndex = 3
        '
        'txtPumpDisp
        '
        Me.txtPumpDisp.AcceptsReturn = True
        Me.txtPumpDisp.BackColor = System.Drawing.SystemColors.Window
        Me.txtPumpDisp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPumpDisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPumpDisp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPumpDisp.Location = New System.Drawing.Point(157, 72)
        Me.txtPumpDisp.MaxLength = 0
        Me.txtPumpDisp.Name = "txtPumpDisp"
        Me.txtPumpDisp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPumpDisp.Size = New System.Drawing.Size(49, 20)
        Me.txtPumpDisp.TabIndex = 2
        '
        'txtMaxGasFlow
        '
        Me.txtMaxGasFlow.AcceptsReturn = True
        Me.txtMaxGasFlow.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxGasFlow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxGasFlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxGasFlow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxGasFlow.Location = New System.Drawing.Point(157, 48)
        Me.txtMaxGasFlow.MaxLength = 0
        Me.txtMaxGasFlow.Name = "txtMaxGasFlow"
        Me.txtMaxGasFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxGasFlow.Size = New System.Drawing.Size(49, 20)
        Me.txtMaxGasFlow.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(80, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "Injection Rate"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExpTankLow
        '
        Me.lblExpTankLow.AutoSize = True
        Me.lblExpTankLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblExpTankLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpTankLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpTankLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpTankLow.Location = New System.Drawing.Point(213, 363)
        Me.lblExpTankLow.Name = "lblExpTankLow"
        Me.lblExpTankLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpTankLow.Size = New System.Drawing.Size(11, 13)
        Me.lblExpTankLow.TabIndex = 74
        Me.lblExpTankLow.Text = "*"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(39, 364)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(114, 13)
        Me.Label37.TabIndex = 73
        Me.Label37.Text = "Exp. Tank Alarm (Low)"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExpTankHigh
        '
        Me.lblExpTankHigh.AutoSize = True
        Me.lblExpTankHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblExpTankHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpTankHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpTankHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpTankHigh.Location = New System.Drawing.Point(213, 339)
        Me.lblExpTankHigh.Name = "lblExpTankHigh"
        Me.lblExpTankHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpTankHigh.Size = New System.Drawing.Size(11, 13)
        Me.lblExpTankHigh.TabIndex = 72
        Me.lblExpTankHigh.Text = "*"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(36, 340)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(116, 13)
        Me.Label35.TabIndex = 71
        Me.Label35.Text = "Exp. Tank Alarm (High)"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFVDiffLow
        '
        Me.lblFVDiffLow.AutoSize = True
        Me.lblFVDiffLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFVDiffLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFVDiffLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFVDiffLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFVDiffLow.Location = New System.Drawing.Point(213, 315)
        Me.lblFVDiffLow.Name = "lblFVDiffLow"
        Me.lblFVDiffLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFVDiffLow.Size = New System.Drawing.Size(11, 13)
        Me.lblFVDiffLow.TabIndex = 70
        Me.lblFVDiffLow.Text = "*"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(27, 316)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(126, 13)
        Me.Label17.TabIndex = 69
        Me.Label17.Text = "Odorant Inlet Alarm (Low)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFVDiffHigh
        '
        Me.lblFVDiffHigh.AutoSize = True
        Me.lblFVDiffHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFVDiffHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFVDiffHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFVDiffHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFVDiffHigh.Location = New System.Drawing.Point(213, 291)
        Me.lblFVDiffHigh.Name = "lblFVDiffHigh"
        Me.lblFVDiffHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFVDiffHigh.Size = New System.Drawing.Size(11, 13)
        Me.lblFVDiffHigh.TabIndex = 68
        Me.lblFVDiffHigh.Text = "*"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(24, 292)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(128, 13)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = "Odorant Inlet Alarm (High)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTankAlarmLow
        '
        Me.lblTankAlarmLow.AutoSize = True
        Me.lblTankAlarmLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankAlarmLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTankAlarmLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankAlarmLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankAlarmLow.Location = New System.Drawing.Point(213, 267)
        Me.lblTankAlarmLow.Name = "lblTankAlarmLow"
        Me.lblTankAlarmLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankAlarmLow.Size = New System.Drawing.Size(11, 13)
        Me.lblTankAlarmLow.TabIndex = 66
        Me.lblTankAlarmLow.Text = "*"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(21, 268)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(131, 13)
        Me.Label13.TabIndex = 65
        Me.Label13.Text = "Odorant Tank Alarm (Low)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMaxTimeStroke
        '
        Me.lblMaxTimeStroke.AutoSize = True
        Me.lblMaxTimeStroke.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblMaxTimeStroke.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxTimeStroke.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxTimeStroke.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxTimeStroke.Location = New System.Drawing.Point(213, 219)
        Me.lblMaxTimeStroke.Name = "lblMaxTimeStroke"
        Me.lblMaxTimeStroke.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxTimeStroke.Size = New System.Drawing.Size(11, 13)
        Me.lblMaxTimeStroke.TabIndex = 64
        Me.lblMaxTimeStroke.Text = "*"
        '
        'lblTankAlarmHigh
        '
        Me.lblTankAlarmHigh.AutoSize = True
        Me.lblTankAlarmHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTankAlarmHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTankAlarmHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankAlarmHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankAlarmHigh.Location = New System.Drawing.Point(213, 243)
        Me.lblTankAlarmHigh.Name = "lblTankAlarmHigh"
        Me.lblTankAlarmHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankAlarmHigh.Size = New System.Drawing.Size(11, 13)
        Me.lblTankAlarmHigh.TabIndex = 63
        Me.lblTankAlarmHigh.Text = "*"
        '
        'lblOdorLbPP
        '
        Me.lblOdorLbPP.AutoSize = True
        Me.lblOdorLbPP.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblOdorLbPP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOdorLbPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOdorLbPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOdorLbPP.Location = New System.Drawing.Point(213, 171)
        Me.lblOdorLbPP.Name = "lblOdorLbPP"
        Me.lblOdorLbPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOdorLbPP.Size = New System.Drawing.Size(11, 13)
        Me.lblOdorLbPP.TabIndex = 62
        Me.lblOdorLbPP.Text = "*"
        '
        'lblTimePerStroke
        '
        Me.lblTimePerStroke.AutoSize = True
        Me.lblTimePerStroke.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblTimePerStroke.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimePerStroke.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimePerStroke.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimePerStroke.Location = New System.Drawing.Point(213, 195)
        Me.lblTimePerStroke.Name = "lblTimePerStroke"
        Me.lblTimePerStroke.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimePerStroke.Size = New System.Drawing.Size(11, 13)
        Me.lblTimePerStroke.TabIndex = 61
        Me.lblTimePerStroke.Text = "*"
        '
        'lblLowFlowSO
        '
        Me.lblLowFlowSO.AutoSize = True
        Me.lblLowFlowSO.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLowFlowSO.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLowFlowSO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowFlowSO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLowFlowSO.Location = New System.Drawing.Point(213, 147)
        Me.lblLowFlowSO.Name = "lblLowFlowSO"
        Me.lblLowFlowSO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLowFlowSO.Size = New System.Drawing.Size(11, 13)
        Me.lblLowFlowSO.TabIndex = 60
        Me.lblLowFlowSO.Text = "*"
        '
        'lblFlowNoSig
        '
        Me.lblFlowNoSig.AutoSize = True
        Me.lblFlowNoSig.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblFlowNoSig.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFlowNoSig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowNoSig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowNoSig.Location = New System.Drawing.Point(213, 123)
        Me.lblFlowNoSig.Name = "lblFlowNoSig"
        Me.lblFlowNoSig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowNoSig.Size = New System.Drawing.Size(11, 13)
        Me.lblFlowNoSig.TabIndex = 59
        Me.lblFlowNoSig.Text = "*"
        '
        'lblChemDensity
        '
        Me.lblChemDensity.AutoSize = True
        Me.lblChemDensity.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblChemDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblChemDensity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemDensity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblChemDensity.Location = New System.Drawing.Point(213, 99)
        Me.lblChemDensity.Name = "lblChemDensity"
        Me.lblChemDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblChemDensity.Size = New System.Drawing.Size(11, 13)
        Me.lblChemDensity.TabIndex = 58
        Me.lblChemDensity.Text = "*"
        '
        'lblPumpDisp
        '
        Me.lblPumpDisp.AutoSize = True
        Me.lblPumpDisp.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPumpDisp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPumpDisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPumpDisp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPumpDisp.Location = New System.Drawing.Point(213, 75)
        Me.lblPumpDisp.Name = "lblPumpDisp"
        Me.lblPumpDisp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPumpDisp.Size = New System.Drawing.Size(11, 13)
        Me.lblPumpDisp.TabIndex = 57
        Me.lblPumpDisp.Text = "*"
        '
        'lblMaxGasFlow
        '
        Me.lblMaxGasFlow.AutoSize = True
        Me.lblMaxGasFlow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblMaxGasFlow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxGasFlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxGasFlow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxGasFlow.Location = New System.Drawing.Point(213, 51)
        Me.lblMaxGasFlow.Name = "lblMaxGasFlow"
        Me.lblMaxGasFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxGasFlow.Size = New System.Drawing.Size(11, 13)
        Me.lblMaxGasFlow.TabIndex = 56
        Me.lblMaxGasFlow.Text = "*"
        '
        'lblInjRate
        '
        Me.lblInjRate.AutoSize = True
        Me.lblInjRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblInjRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInjRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInjRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInjRate.Location = New System.Drawing.Point(213, 27)
        Me.lblInjRate.Name = "lblInjRate"
        Me.lblInjRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInjRate.Size = New System.Drawing.Size(11, 13)
        Me.lblInjRate.TabIndex = 55
        Me.lblInjRate.Text = "*"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(52, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Maximum Gas Flow"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(48, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(101, 13)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Pump Displacement"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(68, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Odorant Density"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(68, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Flow (No signal)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(59, 148)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(89, 13)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "Low Flow Shutoff"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(32, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(117, 13)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Prop-to-Time Time/Strk"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(59, 172)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(94, 13)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "Odorant Out Pulse"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(18, 244)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(133, 13)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Odorant Tank Alarm (High)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(75, 220)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(77, 13)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Max Time/Strk"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame1.Controls.Add(Me.txtContactDelay)
        Me.Frame1.Controls.Add(Me.txtCallOutDelay)
        Me.Frame1.Controls.Add(Me.txtDial1)
        Me.Frame1.Controls.Add(Me.txtDial2)
        Me.Frame1.Controls.Add(Me.ckSupplyTankEnY)
        Me.Frame1.Controls.Add(Me.ckSupplyTankEnN)
        Me.Frame1.Controls.Add(Me.ckSignalEnY)
        Me.Frame1.Controls.Add(Me.ckSignalEnN)
        Me.Frame1.Controls.Add(Me.ckVerometerEnY)
        Me.Frame1.Controls.Add(Me.ckVerometerEnN)
        Me.Frame1.Controls.Add(Me.ckPumpEnY)
        Me.Frame1.Controls.Add(Me.ckPumpEnN)
        Me.Frame1.Controls.Add(Me.ckBatteryEnY)
        Me.Frame1.Controls.Add(Me.ckBatteryEnN)
        Me.Frame1.Controls.Add(Me.Label29)
        Me.Frame1.Controls.Add(Me.Label28)
        Me.Frame1.Controls.Add(Me.Label27)
        Me.Frame1.Controls.Add(Me.Label26)
        Me.Frame1.Controls.Add(Me.Label25)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Label16)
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
        Me.Frame1.Size = New System.Drawing.Size(233, 249)
        Me.Frame1.TabIndex = 35
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Alarm Control"
        '
        'txtContactDelay
        '
        Me.txtContactDelay.AcceptsReturn = True
        Me.txtContactDelay.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactDelay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactDelay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactDelay.Location = New System.Drawing.Point(128, 120)
        Me.txtContactDelay.MaxLength = 0
        Me.txtContactDelay.Name = "txtContactDelay"
        Me.txtContactDelay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactDelay.Size = New System.Drawing.Size(49, 20)
        Me.txtContactDelay.TabIndex = 25
        '
        'txtCallOutDelay
        '
        Me.txtCallOutDelay.AcceptsReturn = True
        Me.txtCallOutDelay.BackColor = System.Drawing.SystemColors.Window
        Me.txtCallOutDelay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCallOutDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCallOutDelay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCallOutDelay.Location = New System.Drawing.Point(128, 144)
        Me.txtCallOutDelay.MaxLength = 0
        Me.txtCallOutDelay.Name = "txtCallOutDelay"
        Me.txtCallOutDelay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCallOutDelay.Size = New System.Drawing.Size(49, 20)
        Me.txtCallOutDelay.TabIndex = 26
        '
        'txtDial1
        '
        Me.txtDial1.AcceptsReturn = True
        Me.txtDial1.BackColor = System.Drawing.SystemColors.Window
        Me.txtDial1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDial1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDial1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDial1.Location = New System.Drawing.Point(56, 192)
        Me.txtDial1.MaxLength = 0
        Me.txtDial1.Name = "txtDial1"
        Me.txtDial1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDial1.Size = New System.Drawing.Size(161, 20)
        Me.txtDial1.TabIndex = 27
        '
        'txtDial2
        '
        Me.txtDial2.AcceptsReturn = True
        Me.txtDial2.BackColor = System.Drawing.SystemColors.Window
        Me.txtDial2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDial2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDial2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDial2.Location = New System.Drawing.Point(56, 216)
        Me.txtDial2.MaxLength = 0
        Me.txtDial2.Name = "txtDial2"
        Me.txtDial2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDial2.Size = New System.Drawing.Size(161, 20)
        Me.txtDial2.TabIndex = 28
        '
        'ckSupplyTankEnY
        '
        Me.ckSupplyTankEnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSupplyTankEnY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSupplyTankEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSupplyTankEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSupplyTankEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSupplyTankEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSupplyTankEnY.Location = New System.Drawing.Point(152, 32)
        Me.ckSupplyTankEnY.Name = "ckSupplyTankEnY"
        Me.ckSupplyTankEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSupplyTankEnY.Size = New System.Drawing.Size(33, 13)
        Me.ckSupplyTankEnY.TabIndex = 15
        Me.ckSupplyTankEnY.Text = " "
        Me.ckSupplyTankEnY.UseVisualStyleBackColor = False
        '
        'ckSupplyTankEnN
        '
        Me.ckSupplyTankEnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSupplyTankEnN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSupplyTankEnN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSupplyTankEnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSupplyTankEnN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSupplyTankEnN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSupplyTankEnN.Location = New System.Drawing.Point(192, 32)
        Me.ckSupplyTankEnN.Name = "ckSupplyTankEnN"
        Me.ckSupplyTankEnN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSupplyTankEnN.Size = New System.Drawing.Size(33, 13)
        Me.ckSupplyTankEnN.TabIndex = 16
        Me.ckSupplyTankEnN.Text = " "
        Me.ckSupplyTankEnN.UseVisualStyleBackColor = False
        '
        'ckSignalEnY
        '
        Me.ckSignalEnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSignalEnY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSignalEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSignalEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSignalEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSignalEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSignalEnY.Location = New System.Drawing.Point(152, 48)
        Me.ckSignalEnY.Name = "ckSignalEnY"
        Me.ckSignalEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSignalEnY.Size = New System.Drawing.Size(33, 13)
        Me.ckSignalEnY.TabIndex = 17
        Me.ckSignalEnY.Text = " "
        Me.ckSignalEnY.UseVisualStyleBackColor = False
        '
        'ckSignalEnN
        '
        Me.ckSignalEnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSignalEnN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckSignalEnN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSignalEnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSignalEnN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSignalEnN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSignalEnN.Location = New System.Drawing.Point(192, 48)
        Me.ckSignalEnN.Name = "ckSignalEnN"
        Me.ckSignalEnN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSignalEnN.Size = New System.Drawing.Size(33, 13)
        Me.ckSignalEnN.TabIndex = 18
        Me.ckSignalEnN.Text = " "
        Me.ckSignalEnN.UseVisualStyleBackColor = False
        '
        'ckVerometerEnY
        '
        Me.ckVerometerEnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVerometerEnY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVerometerEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckVerometerEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckVerometerEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckVerometerEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckVerometerEnY.Location = New System.Drawing.Point(152, 64)
        Me.ckVerometerEnY.Name = "ckVerometerEnY"
        Me.ckVerometerEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckVerometerEnY.Size = New System.Drawing.Size(33, 13)
        Me.ckVerometerEnY.TabIndex = 19
        Me.ckVerometerEnY.Text = " "
        Me.ckVerometerEnY.UseVisualStyleBackColor = False
        '
        'ckVerometerEnN
        '
        Me.ckVerometerEnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVerometerEnN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckVerometerEnN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckVerometerEnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckVerometerEnN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckVerometerEnN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckVerometerEnN.Location = New System.Drawing.Point(192, 64)
        Me.ckVerometerEnN.Name = "ckVerometerEnN"
        Me.ckVerometerEnN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckVerometerEnN.Size = New System.Drawing.Size(33, 13)
        Me.ckVerometerEnN.TabIndex = 20
        Me.ckVerometerEnN.Text = " "
        Me.ckVerometerEnN.UseVisualStyleBackColor = False
        '
        'ckPumpEnY
        '
        Me.ckPumpEnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpEnY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpEnY.Location = New System.Drawing.Point(152, 80)
        Me.ckPumpEnY.Name = "ckPumpEnY"
        Me.ckPumpEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpEnY.Size = New System.Drawing.Size(33, 13)
        Me.ckPumpEnY.TabIndex = 21
        Me.ckPumpEnY.Text = " "
        Me.ckPumpEnY.UseVisualStyleBackColor = False
        '
        'ckPumpEnN
        '
        Me.ckPumpEnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpEnN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckPumpEnN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpEnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpEnN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpEnN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpEnN.Location = New System.Drawing.Point(192, 80)
        Me.ckPumpEnN.Name = "ckPumpEnN"
        Me.ckPumpEnN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpEnN.Size = New System.Drawing.Size(33, 13)
        Me.ckPumpEnN.TabIndex = 22
        Me.ckPumpEnN.Text = " "
        Me.ckPumpEnN.UseVisualStyleBackColor = False
        '
        'ckBatteryEnY
        '
        Me.ckBatteryEnY.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckBatteryEnY.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckBatteryEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckBatteryEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBatteryEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckBatteryEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckBatteryEnY.Location = New System.Drawing.Point(152, 96)
        Me.ckBatteryEnY.Name = "ckBatteryEnY"
        Me.ckBatteryEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckBatteryEnY.Size = New System.Drawing.Size(33, 13)
        Me.ckBatteryEnY.TabIndex = 23
        Me.ckBatteryEnY.Text = " "
        Me.ckBatteryEnY.UseVisualStyleBackColor = False
        '
        'ckBatteryEnN
        '
        Me.ckBatteryEnN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckBatteryEnN.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckBatteryEnN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckBatteryEnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBatteryEnN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckBatteryEnN.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckBatteryEnN.Location = New System.Drawing.Point(192, 96)
        Me.ckBatteryEnN.Name = "ckBatteryEnN"
        Me.ckBatteryEnN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckBatteryEnN.Size = New System.Drawing.Size(33, 13)
        Me.ckBatteryEnN.TabIndex = 24
        Me.ckBatteryEnN.Text = " "
        Me.ckBatteryEnN.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 168)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(223, 13)
        Me.Label29.TabIndex = 103
        Me.Label29.Text = "(Note: Value>240 = Callout/Contact Disabled)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(184, 124)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(26, 13)
        Me.Label28.TabIndex = 102
        Me.Label28.Text = "min."
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(24, 122)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(103, 13)
        Me.Label27.TabIndex = 101
        Me.Label27.Text = "Alarm Contact Delay"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(184, 148)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(26, 13)
        Me.Label26.TabIndex = 100
        Me.Label26.Text = "min."
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(16, 146)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(105, 17)
        Me.Label25.TabIndex = 99
        Me.Label25.Text = "Alarm Callout Delay"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 194)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(41, 17)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "Dial #1"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 218)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(41, 17)
        Me.Label16.TabIndex = 96
        Me.Label16.Text = "Dial #2"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(17, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(125, 13)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "Supply Tank Level Alarm"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(71, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "Signal Alarms"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(51, 64)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(89, 13)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "Verometer Alarms"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(73, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(68, 13)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "Pump Alarms"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(73, 96)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(69, 13)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Battery Alarm"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(128, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(46, 13)
        Me.Label23.TabIndex = 37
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
        Me.Label24.Location = New System.Drawing.Point(176, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(48, 13)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "Disabled"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmParamEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(553, 553)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdWrite)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 26)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParamEdit"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Parameter File Editor"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
