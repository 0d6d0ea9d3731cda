<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamLogN400
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamLogN400))
        Me.lblExpTankLow = New System.Windows.Forms.Label()
        Me.lblExpTankHigh = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblOdorantTemp = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame4 = New colorGroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblISTBFW = New System.Windows.Forms.Label()
        Me.lblControllerFW = New System.Windows.Forms.Label()
        Me.lblConfig = New System.Windows.Forms.Label()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.lblNjexUnit = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.lblNjexRedundancy = New System.Windows.Forms.Label()
        Me.lblPowerLoss = New System.Windows.Forms.Label()
        Me.Frame3 = New colorGroupBox()
        Me.ckOdorantOutputPulseEnY = New CheckBoxEx()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.ckFlowNoSignalEnY = New CheckBoxEx()
        Me.lblNjexMode = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.ckLowFlowShutoffEnY = New CheckBoxEx()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblFlowNoSignal = New System.Windows.Forms.Label()
        Me.lblLowFlowSO = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblOutPulse = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblManualModeSetpoint = New System.Windows.Forms.Label()
        Me.lblOdorantDensity = New System.Windows.Forms.Label()
        Me.lblPumpDisplacement = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblMaxGasFlow = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblInjRate = New System.Windows.Forms.Label()
        Me.Frame2 = New colorGroupBox()
        Me.lblCalBackpressure = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblFlowSignalType = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ckPumpCalEnY = New CheckBoxEx()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ckInletZeroEnY = New CheckBoxEx()
        Me.ckBulkZeroEnY = New CheckBoxEx()
        Me.ckBulkSpanEnY = New CheckBoxEx()
        Me.ckSignalZeroEnY = New CheckBoxEx()
        Me.ckSignalSpanEnY = New CheckBoxEx()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.lblBulkZero = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblBulkSpan = New System.Windows.Forms.Label()
        Me.lblCalPumpCapacity = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lblFillValveZ = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblFlowSignalZero = New System.Windows.Forms.Label()
        Me.lblBulkTankSignal = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.lblFlowSignalSpan = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblPPSSpan = New System.Windows.Forms.Label()
        Me.lblPPM = New System.Windows.Forms.Label()
        Me.lblPPMSpan = New System.Windows.Forms.Label()
        Me.Frame1 = New colorGroupBox()
        Me.ckControllerEnY = New CheckBoxEx()
        Me.ckInletPressHighEnY = New CheckBoxEx()
        Me.ckPumpEnY = New CheckBoxEx()
        Me.lblFVDiffHigh = New System.Windows.Forms.Label()
        Me.lblFVDiffLow = New System.Windows.Forms.Label()
        Me.ckVerometerEnY = New CheckBoxEx()
        Me.ckInletPressLowEnY = New CheckBoxEx()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ckSignalEnY = New CheckBoxEx()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ckTankLowEnY = New CheckBoxEx()
        Me.lblOutputDly = New System.Windows.Forms.Label()
        Me.ckAlarmOutputDelayEnY = New CheckBoxEx()
        Me.ckTankHighEnY = New CheckBoxEx()
        Me.lblTankLevelHigh = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ckInjectionRateHighEnY = New CheckBoxEx()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTankLevelLow = New System.Windows.Forms.Label()
        Me.ckInjectionRateLowEnY = New CheckBoxEx()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblInjRateHigh = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblInjRateLow = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblLoadCycleMode = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblTypicalFlowPCT = New System.Windows.Forms.Label()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblExpTankLow
        '
        Me.lblExpTankLow.AutoSize = True
        Me.lblExpTankLow.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblExpTankLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpTankLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpTankLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpTankLow.Location = New System.Drawing.Point(152, 250)
        Me.lblExpTankLow.Name = "lblExpTankLow"
        Me.lblExpTankLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpTankLow.Size = New System.Drawing.Size(80, 13)
        Me.lblExpTankLow.TabIndex = 62
        Me.lblExpTankLow.Text = "lblExpTankLow"
        '
        'lblExpTankHigh
        '
        Me.lblExpTankHigh.AutoSize = True
        Me.lblExpTankHigh.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblExpTankHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpTankHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpTankHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpTankHigh.Location = New System.Drawing.Point(152, 234)
        Me.lblExpTankHigh.Name = "lblExpTankHigh"
        Me.lblExpTankHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpTankHigh.Size = New System.Drawing.Size(82, 13)
        Me.lblExpTankHigh.TabIndex = 61
        Me.lblExpTankHigh.Text = "lblExpTankHigh"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(28, 234)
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
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(30, 250)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(117, 13)
        Me.Label37.TabIndex = 55
        Me.Label37.Text = "Exp. Tank Alarm (Low):"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(20, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(58, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Odorant Temp Offset:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOdorantTemp
        '
        Me.lblOdorantTemp.AutoSize = True
        Me.lblOdorantTemp.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblOdorantTemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOdorantTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOdorantTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOdorantTemp.Location = New System.Drawing.Point(123, 88)
        Me.lblOdorantTemp.Name = "lblOdorantTemp"
        Me.lblOdorantTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOdorantTemp.Size = New System.Drawing.Size(65, 13)
        Me.lblOdorantTemp.TabIndex = 17
        Me.lblOdorantTemp.Text = "lblOdorantTemp"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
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
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(48, 124, 141)
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatAppearance.BorderSize = 0
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Location = New System.Drawing.Point(464, 495)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(81, 33)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.Color.FromArgb(48, 124, 141)
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.FlatAppearance.BorderSize = 0
        Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.White
        Me.cmdNext.Location = New System.Drawing.Point(346, 495)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(81, 33)
        Me.cmdNext.TabIndex = 1
        Me.cmdNext.Text = "Next -->>"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.Color.FromArgb(48, 124, 141)
        Me.cmdBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBack.FlatAppearance.BorderSize = 0
        Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.ForeColor = System.Drawing.Color.White
        Me.cmdBack.Location = New System.Drawing.Point(250, 495)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBack.Size = New System.Drawing.Size(81, 33)
        Me.cmdBack.TabIndex = 0
        Me.cmdBack.Text = "<<-- Back"
        Me.cmdBack.UseVisualStyleBackColor = False
        '
        'lblTo
        '
        Me.lblTo.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo.Location = New System.Drawing.Point(375, 467)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo.Size = New System.Drawing.Size(122, 14)
        Me.lblTo.TabIndex = 7
        Me.lblTo.Text = "lblTo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(352, 467)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "To:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFrom
        '
        Me.lblFrom.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFrom.Location = New System.Drawing.Point(214, 467)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrom.Size = New System.Drawing.Size(122, 14)
        Me.lblFrom.TabIndex = 5
        Me.lblFrom.Text = "lblFrom"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(178, 467)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "From:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Frame4.BorderColor = System.Drawing.Color.FromArgb(48, 124, 141)
        Me.Frame4.Controls.Add(Me.Label33)
        Me.Frame4.Controls.Add(Me.lblLoadCycleMode)
        Me.Frame4.Controls.Add(Me.Label22)
        Me.Frame4.Controls.Add(Me.Label24)
        Me.Frame4.Controls.Add(Me.lblISTBFW)
        Me.Frame4.Controls.Add(Me.lblControllerFW)
        Me.Frame4.Controls.Add(Me.lblConfig)
        Me.Frame4.Controls.Add(Me.lblModel)
        Me.Frame4.Controls.Add(Me.Label31)
        Me.Frame4.Controls.Add(Me.Label30)
        Me.Frame4.Controls.Add(Me.Label80)
        Me.Frame4.Controls.Add(Me.lblNjexUnit)
        Me.Frame4.Controls.Add(Me.Label82)
        Me.Frame4.Controls.Add(Me.Label83)
        Me.Frame4.Controls.Add(Me.lblNjexRedundancy)
        Me.Frame4.Controls.Add(Me.lblPowerLoss)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(291, 163)
        Me.Frame4.TabIndex = 48
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "System Configuration"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(33, 132)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(102, 13)
        Me.Label22.TabIndex = 99
        Me.Label22.Text = "ISTB Firmware Rev:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(13, 116)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(122, 13)
        Me.Label24.TabIndex = 101
        Me.Label24.Text = "Controller Firmware Rev:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblISTBFW
        '
        Me.lblISTBFW.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblISTBFW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblISTBFW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblISTBFW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblISTBFW.Location = New System.Drawing.Point(145, 132)
        Me.lblISTBFW.Name = "lblISTBFW"
        Me.lblISTBFW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblISTBFW.Size = New System.Drawing.Size(131, 14)
        Me.lblISTBFW.TabIndex = 100
        Me.lblISTBFW.Text = "lblISTBFW"
        '
        'lblControllerFW
        '
        Me.lblControllerFW.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblControllerFW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblControllerFW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControllerFW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblControllerFW.Location = New System.Drawing.Point(145, 116)
        Me.lblControllerFW.Name = "lblControllerFW"
        Me.lblControllerFW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblControllerFW.Size = New System.Drawing.Size(131, 14)
        Me.lblControllerFW.TabIndex = 102
        Me.lblControllerFW.Text = "lblControllerFW"
        '
        'lblConfig
        '
        Me.lblConfig.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblConfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfig.Location = New System.Drawing.Point(145, 36)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConfig.Size = New System.Drawing.Size(131, 14)
        Me.lblConfig.TabIndex = 86
        Me.lblConfig.Text = "lblConfig"
        '
        'lblModel
        '
        Me.lblModel.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModel.Location = New System.Drawing.Point(145, 20)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModel.Size = New System.Drawing.Size(131, 14)
        Me.lblModel.TabIndex = 85
        Me.lblModel.Text = "lblModel"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(52, 36)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(83, 13)
        Me.Label31.TabIndex = 84
        Me.Label31.Text = "NJEX Processs:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(96, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(39, 13)
        Me.Label30.TabIndex = 83
        Me.Label30.Text = "Model:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label80.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(71, 52)
        Me.Label80.Name = "Label80"
        Me.Label80.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label80.Size = New System.Drawing.Size(64, 13)
        Me.Label80.TabIndex = 88
        Me.Label80.Text = "NJEX Units:"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNjexUnit
        '
        Me.lblNjexUnit.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblNjexUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNjexUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNjexUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNjexUnit.Location = New System.Drawing.Point(145, 52)
        Me.lblNjexUnit.Name = "lblNjexUnit"
        Me.lblNjexUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNjexUnit.Size = New System.Drawing.Size(131, 14)
        Me.lblNjexUnit.TabIndex = 89
        Me.lblNjexUnit.Text = "lblNjexUnit"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(34, 100)
        Me.Label82.Name = "Label82"
        Me.Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label82.Size = New System.Drawing.Size(101, 13)
        Me.Label82.TabIndex = 88
        Me.Label82.Text = "NJEX Redundancy:"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(13, 84)
        Me.Label83.Name = "Label83"
        Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label83.Size = New System.Drawing.Size(122, 13)
        Me.Label83.TabIndex = 98
        Me.Label83.Text = "Resume on Power Loss:"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNjexRedundancy
        '
        Me.lblNjexRedundancy.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblNjexRedundancy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNjexRedundancy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNjexRedundancy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNjexRedundancy.Location = New System.Drawing.Point(145, 100)
        Me.lblNjexRedundancy.Name = "lblNjexRedundancy"
        Me.lblNjexRedundancy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNjexRedundancy.Size = New System.Drawing.Size(131, 14)
        Me.lblNjexRedundancy.TabIndex = 97
        Me.lblNjexRedundancy.Text = "lblNjexRedundancy"
        '
        'lblPowerLoss
        '
        Me.lblPowerLoss.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblPowerLoss.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPowerLoss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerLoss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPowerLoss.Location = New System.Drawing.Point(145, 84)
        Me.lblPowerLoss.Name = "lblPowerLoss"
        Me.lblPowerLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPowerLoss.Size = New System.Drawing.Size(131, 14)
        Me.lblPowerLoss.TabIndex = 98
        Me.lblPowerLoss.Text = "lblPowerLoss"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Frame3.BorderColor = System.Drawing.Color.FromArgb(48, 124, 141)
        Me.Frame3.Controls.Add(Me.Label38)
        Me.Frame3.Controls.Add(Me.lblTypicalFlowPCT)
        Me.Frame3.Controls.Add(Me.ckOdorantOutputPulseEnY)
        Me.Frame3.Controls.Add(Me.Label101)
        Me.Frame3.Controls.Add(Me.ckFlowNoSignalEnY)
        Me.Frame3.Controls.Add(Me.lblNjexMode)
        Me.Frame3.Controls.Add(Me.Label81)
        Me.Frame3.Controls.Add(Me.ckLowFlowShutoffEnY)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.lblFlowNoSignal)
        Me.Frame3.Controls.Add(Me.lblLowFlowSO)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.lblOutPulse)
        Me.Frame3.Controls.Add(Me.Label84)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.lblManualModeSetpoint)
        Me.Frame3.Controls.Add(Me.lblOdorantDensity)
        Me.Frame3.Controls.Add(Me.lblPumpDisplacement)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.lblMaxGasFlow)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.lblInjRate)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 184)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(291, 213)
        Me.Frame3.TabIndex = 27
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Odorization Settings"
        '
        'ckOdorantOutputPulseEnY
        '
        Me.ckOdorantOutputPulseEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckOdorantOutputPulseEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckOdorantOutputPulseEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOdorantOutputPulseEnY.Enabled = False
        Me.ckOdorantOutputPulseEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOdorantOutputPulseEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckOdorantOutputPulseEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckOdorantOutputPulseEnY.Location = New System.Drawing.Point(245, 182)
        Me.ckOdorantOutputPulseEnY.Name = "ckOdorantOutputPulseEnY"
        Me.ckOdorantOutputPulseEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckOdorantOutputPulseEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckOdorantOutputPulseEnY.TabIndex = 76
        Me.ckOdorantOutputPulseEnY.UseVisualStyleBackColor = False
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label101.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label101.Location = New System.Drawing.Point(228, 22)
        Me.Label101.Name = "Label101"
        Me.Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label101.Size = New System.Drawing.Size(46, 13)
        Me.Label101.TabIndex = 10
        Me.Label101.Text = "Enabled"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ckFlowNoSignalEnY
        '
        Me.ckFlowNoSignalEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckFlowNoSignalEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckFlowNoSignalEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckFlowNoSignalEnY.Enabled = False
        Me.ckFlowNoSignalEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFlowNoSignalEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckFlowNoSignalEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckFlowNoSignalEnY.Location = New System.Drawing.Point(245, 150)
        Me.ckFlowNoSignalEnY.Name = "ckFlowNoSignalEnY"
        Me.ckFlowNoSignalEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckFlowNoSignalEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckFlowNoSignalEnY.TabIndex = 75
        Me.ckFlowNoSignalEnY.UseVisualStyleBackColor = False
        '
        'lblNjexMode
        '
        Me.lblNjexMode.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblNjexMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNjexMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNjexMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNjexMode.Location = New System.Drawing.Point(131, 38)
        Me.lblNjexMode.Name = "lblNjexMode"
        Me.lblNjexMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNjexMode.Size = New System.Drawing.Size(148, 13)
        Me.lblNjexMode.TabIndex = 90
        Me.lblNjexMode.Text = "lblNjexMode"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label81.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label81.Location = New System.Drawing.Point(39, 38)
        Me.Label81.Name = "Label81"
        Me.Label81.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label81.Size = New System.Drawing.Size(86, 13)
        Me.Label81.TabIndex = 87
        Me.Label81.Text = "Operating Mode:"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckLowFlowShutoffEnY
        '
        Me.ckLowFlowShutoffEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckLowFlowShutoffEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckLowFlowShutoffEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckLowFlowShutoffEnY.Enabled = False
        Me.ckLowFlowShutoffEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckLowFlowShutoffEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckLowFlowShutoffEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckLowFlowShutoffEnY.Location = New System.Drawing.Point(245, 166)
        Me.ckLowFlowShutoffEnY.Name = "ckLowFlowShutoffEnY"
        Me.ckLowFlowShutoffEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckLowFlowShutoffEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckLowFlowShutoffEnY.TabIndex = 73
        Me.ckLowFlowShutoffEnY.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Flow (No signal):"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(33, 166)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(92, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Low Flow Shutoff:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFlowNoSignal
        '
        Me.lblFlowNoSignal.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblFlowNoSignal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFlowNoSignal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowNoSignal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowNoSignal.Location = New System.Drawing.Point(131, 150)
        Me.lblFlowNoSignal.Name = "lblFlowNoSignal"
        Me.lblFlowNoSignal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowNoSignal.Size = New System.Drawing.Size(108, 13)
        Me.lblFlowNoSignal.TabIndex = 38
        Me.lblFlowNoSignal.Text = "lblFlowNoSignal"
        '
        'lblLowFlowSO
        '
        Me.lblLowFlowSO.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblLowFlowSO.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLowFlowSO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowFlowSO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLowFlowSO.Location = New System.Drawing.Point(131, 166)
        Me.lblLowFlowSO.Name = "lblLowFlowSO"
        Me.lblLowFlowSO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLowFlowSO.Size = New System.Drawing.Size(108, 13)
        Me.lblLowFlowSO.TabIndex = 36
        Me.lblLowFlowSO.Text = "lblLowFlowSO"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(39, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Odorant Density:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(28, 182)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(97, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Odorant Out Pulse:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOutPulse
        '
        Me.lblOutPulse.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblOutPulse.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOutPulse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutPulse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutPulse.Location = New System.Drawing.Point(131, 182)
        Me.lblOutPulse.Name = "lblOutPulse"
        Me.lblOutPulse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutPulse.Size = New System.Drawing.Size(108, 13)
        Me.lblOutPulse.TabIndex = 32
        Me.lblOutPulse.Text = "lblOutPulse"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label84.Location = New System.Drawing.Point(17, 70)
        Me.Label84.Name = "Label84"
        Me.Label84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label84.Size = New System.Drawing.Size(108, 13)
        Me.Label84.TabIndex = 33
        Me.Label84.Text = "Injection Rate (Time):"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(21, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Max Pump Capacity:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblManualModeSetpoint
        '
        Me.lblManualModeSetpoint.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblManualModeSetpoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblManualModeSetpoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManualModeSetpoint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblManualModeSetpoint.Location = New System.Drawing.Point(131, 70)
        Me.lblManualModeSetpoint.Name = "lblManualModeSetpoint"
        Me.lblManualModeSetpoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblManualModeSetpoint.Size = New System.Drawing.Size(148, 13)
        Me.lblManualModeSetpoint.TabIndex = 32
        Me.lblManualModeSetpoint.Text = "lblManualModeSetpoint"
        '
        'lblOdorantDensity
        '
        Me.lblOdorantDensity.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblOdorantDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOdorantDensity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOdorantDensity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOdorantDensity.Location = New System.Drawing.Point(131, 134)
        Me.lblOdorantDensity.Name = "lblOdorantDensity"
        Me.lblOdorantDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOdorantDensity.Size = New System.Drawing.Size(148, 13)
        Me.lblOdorantDensity.TabIndex = 40
        Me.lblOdorantDensity.Text = "lblOdorantDensity"
        '
        'lblPumpDisplacement
        '
        Me.lblPumpDisplacement.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblPumpDisplacement.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPumpDisplacement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPumpDisplacement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPumpDisplacement.Location = New System.Drawing.Point(131, 86)
        Me.lblPumpDisplacement.Name = "lblPumpDisplacement"
        Me.lblPumpDisplacement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPumpDisplacement.Size = New System.Drawing.Size(148, 13)
        Me.lblPumpDisplacement.TabIndex = 42
        Me.lblPumpDisplacement.Text = "lblPumpDisplacement"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(120, 13)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Maximum Process Flow:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMaxGasFlow
        '
        Me.lblMaxGasFlow.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblMaxGasFlow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxGasFlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxGasFlow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxGasFlow.Location = New System.Drawing.Point(131, 102)
        Me.lblMaxGasFlow.Name = "lblMaxGasFlow"
        Me.lblMaxGasFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxGasFlow.Size = New System.Drawing.Size(148, 13)
        Me.lblMaxGasFlow.TabIndex = 44
        Me.lblMaxGasFlow.Text = "lblMaxGasFlow"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(18, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Injection Rate (Flow):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInjRate
        '
        Me.lblInjRate.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblInjRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInjRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInjRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInjRate.Location = New System.Drawing.Point(131, 54)
        Me.lblInjRate.Name = "lblInjRate"
        Me.lblInjRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInjRate.Size = New System.Drawing.Size(148, 13)
        Me.lblInjRate.TabIndex = 46
        Me.lblInjRate.Text = "lblInjRate"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Frame2.BorderColor = System.Drawing.Color.FromArgb(48, 124, 141)
        Me.Frame2.Controls.Add(Me.lblCalBackpressure)
        Me.Frame2.Controls.Add(Me.Label36)
        Me.Frame2.Controls.Add(Me.lblFlowSignalType)
        Me.Frame2.Controls.Add(Me.Label34)
        Me.Frame2.Controls.Add(Me.Label32)
        Me.Frame2.Controls.Add(Me.ckPumpCalEnY)
        Me.Frame2.Controls.Add(Me.Label29)
        Me.Frame2.Controls.Add(Me.ckInletZeroEnY)
        Me.Frame2.Controls.Add(Me.ckBulkZeroEnY)
        Me.Frame2.Controls.Add(Me.ckBulkSpanEnY)
        Me.Frame2.Controls.Add(Me.ckSignalZeroEnY)
        Me.Frame2.Controls.Add(Me.ckSignalSpanEnY)
        Me.Frame2.Controls.Add(Me.Label95)
        Me.Frame2.Controls.Add(Me.Label96)
        Me.Frame2.Controls.Add(Me.lblBulkZero)
        Me.Frame2.Controls.Add(Me.Label16)
        Me.Frame2.Controls.Add(Me.lblBulkSpan)
        Me.Frame2.Controls.Add(Me.lblCalPumpCapacity)
        Me.Frame2.Controls.Add(Me.Label46)
        Me.Frame2.Controls.Add(Me.lblFillValveZ)
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.Controls.Add(Me.lblFlowSignalZero)
        Me.Frame2.Controls.Add(Me.lblBulkTankSignal)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Controls.Add(Me.Label100)
        Me.Frame2.Controls.Add(Me.lblFlowSignalSpan)
        Me.Frame2.Controls.Add(Me.Label15)
        Me.Frame2.Controls.Add(Me.lblPPSSpan)
        Me.Frame2.Controls.Add(Me.lblPPM)
        Me.Frame2.Controls.Add(Me.lblPPMSpan)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(312, 234)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(364, 221)
        Me.Frame2.TabIndex = 16
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Ranging/Calibration"
        '
        'lblCalBackpressure
        '
        Me.lblCalBackpressure.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblCalBackpressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCalBackpressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalBackpressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCalBackpressure.Location = New System.Drawing.Point(131, 54)
        Me.lblCalBackpressure.Name = "lblCalBackpressure"
        Me.lblCalBackpressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCalBackpressure.Size = New System.Drawing.Size(183, 14)
        Me.lblCalBackpressure.TabIndex = 498
        Me.lblCalBackpressure.Text = "lblCalBackpressure"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(20, 54)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(104, 13)
        Me.Label36.TabIndex = 499
        Me.Label36.Text = " ... @ Backpressure:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFlowSignalType
        '
        Me.lblFlowSignalType.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblFlowSignalType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFlowSignalType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowSignalType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowSignalType.Location = New System.Drawing.Point(131, 69)
        Me.lblFlowSignalType.Name = "lblFlowSignalType"
        Me.lblFlowSignalType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowSignalType.Size = New System.Drawing.Size(183, 14)
        Me.lblFlowSignalType.TabIndex = 496
        Me.lblFlowSignalType.Text = "lblFlowSignalType"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(33, 69)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(91, 13)
        Me.Label34.TabIndex = 497
        Me.Label34.Text = "Flow Signal Type:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(37, 181)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(87, 13)
        Me.Label32.TabIndex = 495
        Me.Label32.Text = "Bulk Tank Span:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckPumpCalEnY
        '
        Me.ckPumpCalEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckPumpCalEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckPumpCalEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpCalEnY.Enabled = False
        Me.ckPumpCalEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpCalEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpCalEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpCalEnY.Location = New System.Drawing.Point(320, 38)
        Me.ckPumpCalEnY.Name = "ckPumpCalEnY"
        Me.ckPumpCalEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpCalEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckPumpCalEnY.TabIndex = 494
        Me.ckPumpCalEnY.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(301, 18)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(54, 13)
        Me.Label29.TabIndex = 493
        Me.Label29.Text = "Calibrated"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ckInletZeroEnY
        '
        Me.ckInletZeroEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckInletZeroEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckInletZeroEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInletZeroEnY.Enabled = False
        Me.ckInletZeroEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInletZeroEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInletZeroEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInletZeroEnY.Location = New System.Drawing.Point(320, 197)
        Me.ckInletZeroEnY.Name = "ckInletZeroEnY"
        Me.ckInletZeroEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInletZeroEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckInletZeroEnY.TabIndex = 97
        Me.ckInletZeroEnY.UseVisualStyleBackColor = False
        '
        'ckBulkZeroEnY
        '
        Me.ckBulkZeroEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckBulkZeroEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckBulkZeroEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckBulkZeroEnY.Enabled = False
        Me.ckBulkZeroEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBulkZeroEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckBulkZeroEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckBulkZeroEnY.Location = New System.Drawing.Point(320, 165)
        Me.ckBulkZeroEnY.Name = "ckBulkZeroEnY"
        Me.ckBulkZeroEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckBulkZeroEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckBulkZeroEnY.TabIndex = 72
        Me.ckBulkZeroEnY.UseVisualStyleBackColor = False
        '
        'ckBulkSpanEnY
        '
        Me.ckBulkSpanEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckBulkSpanEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckBulkSpanEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckBulkSpanEnY.Enabled = False
        Me.ckBulkSpanEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBulkSpanEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckBulkSpanEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckBulkSpanEnY.Location = New System.Drawing.Point(320, 181)
        Me.ckBulkSpanEnY.Name = "ckBulkSpanEnY"
        Me.ckBulkSpanEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckBulkSpanEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckBulkSpanEnY.TabIndex = 95
        Me.ckBulkSpanEnY.UseVisualStyleBackColor = False
        '
        'ckSignalZeroEnY
        '
        Me.ckSignalZeroEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckSignalZeroEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckSignalZeroEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSignalZeroEnY.Enabled = False
        Me.ckSignalZeroEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSignalZeroEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSignalZeroEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSignalZeroEnY.Location = New System.Drawing.Point(320, 85)
        Me.ckSignalZeroEnY.Name = "ckSignalZeroEnY"
        Me.ckSignalZeroEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSignalZeroEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckSignalZeroEnY.TabIndex = 72
        Me.ckSignalZeroEnY.UseVisualStyleBackColor = False
        '
        'ckSignalSpanEnY
        '
        Me.ckSignalSpanEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckSignalSpanEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckSignalSpanEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSignalSpanEnY.Enabled = False
        Me.ckSignalSpanEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSignalSpanEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSignalSpanEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSignalSpanEnY.Location = New System.Drawing.Point(320, 101)
        Me.ckSignalSpanEnY.Name = "ckSignalSpanEnY"
        Me.ckSignalSpanEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSignalSpanEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckSignalSpanEnY.TabIndex = 95
        Me.ckSignalSpanEnY.UseVisualStyleBackColor = False
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label95.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label95.Location = New System.Drawing.Point(40, 165)
        Me.Label95.Name = "Label95"
        Me.Label95.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label95.Size = New System.Drawing.Size(84, 13)
        Me.Label95.TabIndex = 15
        Me.Label95.Text = "Bulk Tank Zero:"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label96.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(37, 165)
        Me.Label96.Name = "Label96"
        Me.Label96.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label96.Size = New System.Drawing.Size(87, 13)
        Me.Label96.TabIndex = 14
        Me.Label96.Text = "Bulk Tank Span:"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBulkZero
        '
        Me.lblBulkZero.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblBulkZero.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBulkZero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBulkZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBulkZero.Location = New System.Drawing.Point(131, 165)
        Me.lblBulkZero.Name = "lblBulkZero"
        Me.lblBulkZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBulkZero.Size = New System.Drawing.Size(183, 14)
        Me.lblBulkZero.TabIndex = 21
        Me.lblBulkZero.Text = "lblBulkZero"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(20, 38)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(104, 13)
        Me.Label16.TabIndex = 492
        Me.Label16.Text = "Max Pump Capacity:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBulkSpan
        '
        Me.lblBulkSpan.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblBulkSpan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBulkSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBulkSpan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBulkSpan.Location = New System.Drawing.Point(131, 181)
        Me.lblBulkSpan.Name = "lblBulkSpan"
        Me.lblBulkSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBulkSpan.Size = New System.Drawing.Size(183, 14)
        Me.lblBulkSpan.TabIndex = 19
        Me.lblBulkSpan.Text = "lblBulkSpan"
        '
        'lblCalPumpCapacity
        '
        Me.lblCalPumpCapacity.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblCalPumpCapacity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCalPumpCapacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalPumpCapacity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCalPumpCapacity.Location = New System.Drawing.Point(131, 38)
        Me.lblCalPumpCapacity.Name = "lblCalPumpCapacity"
        Me.lblCalPumpCapacity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCalPumpCapacity.Size = New System.Drawing.Size(183, 14)
        Me.lblCalPumpCapacity.TabIndex = 491
        Me.lblCalPumpCapacity.Text = "lblCalPumpCapacity"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(28, 197)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(96, 13)
        Me.Label46.TabIndex = 51
        Me.Label46.Text = "Odorant Inlet Zero:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFillValveZ
        '
        Me.lblFillValveZ.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblFillValveZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFillValveZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFillValveZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFillValveZ.Location = New System.Drawing.Point(131, 197)
        Me.lblFillValveZ.Name = "lblFillValveZ"
        Me.lblFillValveZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFillValveZ.Size = New System.Drawing.Size(183, 14)
        Me.lblFillValveZ.TabIndex = 49
        Me.lblFillValveZ.Text = "lblFillValveZ"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(35, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(89, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Flow Signal Zero:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFlowSignalZero
        '
        Me.lblFlowSignalZero.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblFlowSignalZero.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFlowSignalZero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowSignalZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowSignalZero.Location = New System.Drawing.Point(131, 85)
        Me.lblFlowSignalZero.Name = "lblFlowSignalZero"
        Me.lblFlowSignalZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowSignalZero.Size = New System.Drawing.Size(183, 14)
        Me.lblFlowSignalZero.TabIndex = 25
        Me.lblFlowSignalZero.Text = "lblFlowSignalZero"
        '
        'lblBulkTankSignal
        '
        Me.lblBulkTankSignal.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblBulkTankSignal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBulkTankSignal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBulkTankSignal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBulkTankSignal.Location = New System.Drawing.Point(131, 149)
        Me.lblBulkTankSignal.Name = "lblBulkTankSignal"
        Me.lblBulkTankSignal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBulkTankSignal.Size = New System.Drawing.Size(183, 14)
        Me.lblBulkTankSignal.TabIndex = 98
        Me.lblBulkTankSignal.Text = "lblBulkTankSignal"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(32, 101)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(92, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Flow Signal Span:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.Location = New System.Drawing.Point(6, 149)
        Me.Label100.Name = "Label100"
        Me.Label100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label100.Size = New System.Drawing.Size(118, 13)
        Me.Label100.TabIndex = 98
        Me.Label100.Text = "Bulk Tank Signal Type:"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFlowSignalSpan
        '
        Me.lblFlowSignalSpan.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblFlowSignalSpan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFlowSignalSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlowSignalSpan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowSignalSpan.Location = New System.Drawing.Point(131, 101)
        Me.lblFlowSignalSpan.Name = "lblFlowSignalSpan"
        Me.lblFlowSignalSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowSignalSpan.Size = New System.Drawing.Size(183, 14)
        Me.lblFlowSignalSpan.TabIndex = 23
        Me.lblFlowSignalSpan.Text = "lblFlowSignalSpan"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(65, 117)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(59, 13)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "PPS Span:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPPSSpan
        '
        Me.lblPPSSpan.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblPPSSpan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPPSSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPPSSpan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPPSSpan.Location = New System.Drawing.Point(131, 117)
        Me.lblPPSSpan.Name = "lblPPSSpan"
        Me.lblPPSSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPPSSpan.Size = New System.Drawing.Size(183, 14)
        Me.lblPPSSpan.TabIndex = 21
        Me.lblPPSSpan.Text = "lblPPSSpan"
        '
        'lblPPM
        '
        Me.lblPPM.AutoSize = True
        Me.lblPPM.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblPPM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPPM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPPM.Location = New System.Drawing.Point(63, 133)
        Me.lblPPM.Name = "lblPPM"
        Me.lblPPM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPPM.Size = New System.Drawing.Size(61, 13)
        Me.lblPPM.TabIndex = 20
        Me.lblPPM.Text = "PPM Span:"
        Me.lblPPM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPPMSpan
        '
        Me.lblPPMSpan.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblPPMSpan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPPMSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPPMSpan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPPMSpan.Location = New System.Drawing.Point(131, 133)
        Me.lblPPMSpan.Name = "lblPPMSpan"
        Me.lblPPMSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPPMSpan.Size = New System.Drawing.Size(183, 14)
        Me.lblPPMSpan.TabIndex = 19
        Me.lblPPMSpan.Text = "lblPPMSpan"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Frame1.BorderColor = System.Drawing.Color.FromArgb(48, 124, 141)
        Me.Frame1.Controls.Add(Me.ckControllerEnY)
        Me.Frame1.Controls.Add(Me.ckInletPressHighEnY)
        Me.Frame1.Controls.Add(Me.ckPumpEnY)
        Me.Frame1.Controls.Add(Me.lblFVDiffHigh)
        Me.Frame1.Controls.Add(Me.lblFVDiffLow)
        Me.Frame1.Controls.Add(Me.ckVerometerEnY)
        Me.Frame1.Controls.Add(Me.ckInletPressLowEnY)
        Me.Frame1.Controls.Add(Me.Label26)
        Me.Frame1.Controls.Add(Me.ckSignalEnY)
        Me.Frame1.Controls.Add(Me.Label27)
        Me.Frame1.Controls.Add(Me.ckTankLowEnY)
        Me.Frame1.Controls.Add(Me.lblOutputDly)
        Me.Frame1.Controls.Add(Me.ckAlarmOutputDelayEnY)
        Me.Frame1.Controls.Add(Me.ckTankHighEnY)
        Me.Frame1.Controls.Add(Me.lblTankLevelHigh)
        Me.Frame1.Controls.Add(Me.Label28)
        Me.Frame1.Controls.Add(Me.Label18)
        Me.Frame1.Controls.Add(Me.Label25)
        Me.Frame1.Controls.Add(Me.ckInjectionRateHighEnY)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.lblTankLevelLow)
        Me.Frame1.Controls.Add(Me.ckInjectionRateLowEnY)
        Me.Frame1.Controls.Add(Me.Label19)
        Me.Frame1.Controls.Add(Me.Label20)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.lblInjRateHigh)
        Me.Frame1.Controls.Add(Me.Label21)
        Me.Frame1.Controls.Add(Me.Label23)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.lblInjRateLow)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(312, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(364, 220)
        Me.Frame1.TabIndex = 8
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Alarm Control"
        '
        'ckControllerEnY
        '
        Me.ckControllerEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckControllerEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckControllerEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckControllerEnY.Enabled = False
        Me.ckControllerEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckControllerEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckControllerEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckControllerEnY.Location = New System.Drawing.Point(320, 198)
        Me.ckControllerEnY.Name = "ckControllerEnY"
        Me.ckControllerEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckControllerEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckControllerEnY.TabIndex = 73
        Me.ckControllerEnY.UseVisualStyleBackColor = False
        '
        'ckInletPressHighEnY
        '
        Me.ckInletPressHighEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckInletPressHighEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckInletPressHighEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInletPressHighEnY.Enabled = False
        Me.ckInletPressHighEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInletPressHighEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInletPressHighEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInletPressHighEnY.Location = New System.Drawing.Point(320, 118)
        Me.ckInletPressHighEnY.Name = "ckInletPressHighEnY"
        Me.ckInletPressHighEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInletPressHighEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckInletPressHighEnY.TabIndex = 491
        Me.ckInletPressHighEnY.UseVisualStyleBackColor = False
        '
        'ckPumpEnY
        '
        Me.ckPumpEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckPumpEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckPumpEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckPumpEnY.Enabled = False
        Me.ckPumpEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPumpEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckPumpEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckPumpEnY.Location = New System.Drawing.Point(320, 182)
        Me.ckPumpEnY.Name = "ckPumpEnY"
        Me.ckPumpEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckPumpEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckPumpEnY.TabIndex = 79
        Me.ckPumpEnY.UseVisualStyleBackColor = False
        '
        'lblFVDiffHigh
        '
        Me.lblFVDiffHigh.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblFVDiffHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFVDiffHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFVDiffHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFVDiffHigh.Location = New System.Drawing.Point(197, 118)
        Me.lblFVDiffHigh.Name = "lblFVDiffHigh"
        Me.lblFVDiffHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFVDiffHigh.Size = New System.Drawing.Size(117, 13)
        Me.lblFVDiffHigh.TabIndex = 59
        Me.lblFVDiffHigh.Text = "lblFVDiffHigh"
        '
        'lblFVDiffLow
        '
        Me.lblFVDiffLow.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblFVDiffLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFVDiffLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFVDiffLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFVDiffLow.Location = New System.Drawing.Point(197, 102)
        Me.lblFVDiffLow.Name = "lblFVDiffLow"
        Me.lblFVDiffLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFVDiffLow.Size = New System.Drawing.Size(117, 13)
        Me.lblFVDiffLow.TabIndex = 60
        Me.lblFVDiffLow.Text = "lblFVDiffLow"
        '
        'ckVerometerEnY
        '
        Me.ckVerometerEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckVerometerEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckVerometerEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckVerometerEnY.Enabled = False
        Me.ckVerometerEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckVerometerEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckVerometerEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckVerometerEnY.Location = New System.Drawing.Point(320, 166)
        Me.ckVerometerEnY.Name = "ckVerometerEnY"
        Me.ckVerometerEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckVerometerEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckVerometerEnY.TabIndex = 77
        Me.ckVerometerEnY.UseVisualStyleBackColor = False
        '
        'ckInletPressLowEnY
        '
        Me.ckInletPressLowEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckInletPressLowEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckInletPressLowEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInletPressLowEnY.Enabled = False
        Me.ckInletPressLowEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInletPressLowEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInletPressLowEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInletPressLowEnY.Location = New System.Drawing.Point(320, 102)
        Me.ckInletPressLowEnY.Name = "ckInletPressLowEnY"
        Me.ckInletPressLowEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInletPressLowEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckInletPressLowEnY.TabIndex = 493
        Me.ckInletPressLowEnY.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(44, 118)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(146, 13)
        Me.Label26.TabIndex = 54
        Me.Label26.Text = "Odorant Inlet Pressure (High):"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckSignalEnY
        '
        Me.ckSignalEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckSignalEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckSignalEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSignalEnY.Enabled = False
        Me.ckSignalEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSignalEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSignalEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckSignalEnY.Location = New System.Drawing.Point(320, 150)
        Me.ckSignalEnY.Name = "ckSignalEnY"
        Me.ckSignalEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSignalEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckSignalEnY.TabIndex = 75
        Me.ckSignalEnY.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(46, 102)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(144, 13)
        Me.Label27.TabIndex = 57
        Me.Label27.Text = "Odorant Inlet Pressure (Low):"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckTankLowEnY
        '
        Me.ckTankLowEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckTankLowEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckTankLowEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTankLowEnY.Enabled = False
        Me.ckTankLowEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTankLowEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTankLowEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTankLowEnY.Location = New System.Drawing.Point(320, 70)
        Me.ckTankLowEnY.Name = "ckTankLowEnY"
        Me.ckTankLowEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankLowEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckTankLowEnY.TabIndex = 77
        Me.ckTankLowEnY.UseVisualStyleBackColor = False
        '
        'lblOutputDly
        '
        Me.lblOutputDly.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblOutputDly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOutputDly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputDly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutputDly.Location = New System.Drawing.Point(197, 134)
        Me.lblOutputDly.Name = "lblOutputDly"
        Me.lblOutputDly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOutputDly.Size = New System.Drawing.Size(117, 13)
        Me.lblOutputDly.TabIndex = 71
        Me.lblOutputDly.Text = "lblOutputDly"
        '
        'ckAlarmOutputDelayEnY
        '
        Me.ckAlarmOutputDelayEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckAlarmOutputDelayEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckAlarmOutputDelayEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAlarmOutputDelayEnY.Enabled = False
        Me.ckAlarmOutputDelayEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAlarmOutputDelayEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckAlarmOutputDelayEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckAlarmOutputDelayEnY.Location = New System.Drawing.Point(320, 134)
        Me.ckAlarmOutputDelayEnY.Name = "ckAlarmOutputDelayEnY"
        Me.ckAlarmOutputDelayEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckAlarmOutputDelayEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckAlarmOutputDelayEnY.TabIndex = 75
        Me.ckAlarmOutputDelayEnY.UseVisualStyleBackColor = False
        '
        'ckTankHighEnY
        '
        Me.ckTankHighEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckTankHighEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckTankHighEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTankHighEnY.Enabled = False
        Me.ckTankHighEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTankHighEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckTankHighEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckTankHighEnY.Location = New System.Drawing.Point(320, 86)
        Me.ckTankHighEnY.Name = "ckTankHighEnY"
        Me.ckTankHighEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckTankHighEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckTankHighEnY.TabIndex = 79
        Me.ckTankHighEnY.UseVisualStyleBackColor = False
        '
        'lblTankLevelHigh
        '
        Me.lblTankLevelHigh.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblTankLevelHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTankLevelHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankLevelHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankLevelHigh.Location = New System.Drawing.Point(197, 86)
        Me.lblTankLevelHigh.Name = "lblTankLevelHigh"
        Me.lblTankLevelHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankLevelHigh.Size = New System.Drawing.Size(117, 13)
        Me.lblTankLevelHigh.TabIndex = 58
        Me.lblTankLevelHigh.Text = "lblTankLevelHigh"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(89, 134)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(101, 13)
        Me.Label28.TabIndex = 68
        Me.Label28.Text = "Alarm Output Delay:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(102, 198)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(88, 13)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "Controller Alarms:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(54, 86)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(136, 13)
        Me.Label25.TabIndex = 53
        Me.Label25.Text = "Odorant Tank Level (High):"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckInjectionRateHighEnY
        '
        Me.ckInjectionRateHighEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckInjectionRateHighEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckInjectionRateHighEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInjectionRateHighEnY.Enabled = False
        Me.ckInjectionRateHighEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInjectionRateHighEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInjectionRateHighEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInjectionRateHighEnY.Location = New System.Drawing.Point(320, 54)
        Me.ckInjectionRateHighEnY.Name = "ckInjectionRateHighEnY"
        Me.ckInjectionRateHighEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInjectionRateHighEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckInjectionRateHighEnY.TabIndex = 75
        Me.ckInjectionRateHighEnY.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(56, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(134, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Odorant Tank Level (Low):"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTankLevelLow
        '
        Me.lblTankLevelLow.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblTankLevelLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTankLevelLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTankLevelLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTankLevelLow.Location = New System.Drawing.Point(197, 70)
        Me.lblTankLevelLow.Name = "lblTankLevelLow"
        Me.lblTankLevelLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTankLevelLow.Size = New System.Drawing.Size(117, 13)
        Me.lblTankLevelLow.TabIndex = 30
        Me.lblTankLevelLow.Text = "lblTankLevelLow"
        '
        'ckInjectionRateLowEnY
        '
        Me.ckInjectionRateLowEnY.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckInjectionRateLowEnY.BackColorDisabled = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ckInjectionRateLowEnY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckInjectionRateLowEnY.Enabled = False
        Me.ckInjectionRateLowEnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInjectionRateLowEnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckInjectionRateLowEnY.ForeColorDisabled = System.Drawing.SystemColors.ControlText
        Me.ckInjectionRateLowEnY.Location = New System.Drawing.Point(320, 38)
        Me.ckInjectionRateLowEnY.Name = "ckInjectionRateLowEnY"
        Me.ckInjectionRateLowEnY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckInjectionRateLowEnY.Size = New System.Drawing.Size(25, 13)
        Me.ckInjectionRateLowEnY.TabIndex = 75
        Me.ckInjectionRateLowEnY.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(117, 150)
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
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(98, 166)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(92, 13)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "Verometer Alarms:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(83, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(107, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Injection Rate (High):"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInjRateHigh
        '
        Me.lblInjRateHigh.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblInjRateHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInjRateHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInjRateHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInjRateHigh.Location = New System.Drawing.Point(197, 54)
        Me.lblInjRateHigh.Name = "lblInjRateHigh"
        Me.lblInjRateHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInjRateHigh.Size = New System.Drawing.Size(117, 13)
        Me.lblInjRateHigh.TabIndex = 34
        Me.lblInjRateHigh.Text = "lblInjRateHigh"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(119, 182)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(71, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Pump Alarms:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(306, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(46, 13)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Enabled"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(85, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(105, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Injection Rate (Low):"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInjRateLow
        '
        Me.lblInjRateLow.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblInjRateLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInjRateLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInjRateLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInjRateLow.Location = New System.Drawing.Point(197, 38)
        Me.lblInjRateLow.Name = "lblInjRateLow"
        Me.lblInjRateLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInjRateLow.Size = New System.Drawing.Size(117, 13)
        Me.lblInjRateLow.TabIndex = 28
        Me.lblInjRateLow.Text = "lblInjRateLow"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(42, 68)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(93, 13)
        Me.Label33.TabIndex = 103
        Me.Label33.Text = "Load Cycle Mode:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLoadCycleMode
        '
        Me.lblLoadCycleMode.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblLoadCycleMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoadCycleMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadCycleMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoadCycleMode.Location = New System.Drawing.Point(145, 68)
        Me.lblLoadCycleMode.Name = "lblLoadCycleMode"
        Me.lblLoadCycleMode.Size = New System.Drawing.Size(131, 14)
        Me.lblLoadCycleMode.TabIndex = 104
        Me.lblLoadCycleMode.Text = "lblLoadCycleMode"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(56, 118)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(69, 13)
        Me.Label38.TabIndex = 92
        Me.Label38.Text = "Typical Flow:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTypicalFlowPCT
        '
        Me.lblTypicalFlowPCT.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.lblTypicalFlowPCT.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTypicalFlowPCT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTypicalFlowPCT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTypicalFlowPCT.Location = New System.Drawing.Point(131, 118)
        Me.lblTypicalFlowPCT.Name = "lblTypicalFlowPCT"
        Me.lblTypicalFlowPCT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTypicalFlowPCT.Size = New System.Drawing.Size(148, 13)
        Me.lblTypicalFlowPCT.TabIndex = 91
        Me.lblTypicalFlowPCT.Text = "lblTypicalFlowPCT"
        '
        'frmParamLogN400
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(239, 236, 225)
        Me.ClientSize = New System.Drawing.Size(695, 538)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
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
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParamLogN400"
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents lblConfig As System.Windows.Forms.Label
	Public WithEvents lblModel As System.Windows.Forms.Label
	Public WithEvents Label31 As System.Windows.Forms.Label
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents lblNjexUnit As System.Windows.Forms.Label
	Public WithEvents lblNjexMode As System.Windows.Forms.Label
	Public WithEvents lblNjexRedundancy As System.Windows.Forms.Label
	Public WithEvents lblPowerLoss As System.Windows.Forms.Label
	Public WithEvents Label80 As System.Windows.Forms.Label
	Public WithEvents lblBulkTankSignal As System.Windows.Forms.Label
	Public WithEvents Label100 As System.Windows.Forms.Label
	Public WithEvents Label81 As System.Windows.Forms.Label
	Public WithEvents Label82 As System.Windows.Forms.Label
	Public WithEvents Label83 As System.Windows.Forms.Label
	Public WithEvents Frame4 As colorGroupBox
	Public WithEvents lblExpTankLow As System.Windows.Forms.Label
	Public WithEvents lblExpTankHigh As System.Windows.Forms.Label
	Public WithEvents Label35 As System.Windows.Forms.Label
	Public WithEvents Label37 As System.Windows.Forms.Label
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
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents lblOutPulse As System.Windows.Forms.Label
	Public WithEvents Label84 As System.Windows.Forms.Label
	Public WithEvents lblManualModeSetpoint As System.Windows.Forms.Label
	Public WithEvents Frame3 As colorGroupBox
	Public WithEvents Label46 As System.Windows.Forms.Label
	Public WithEvents lblFillValveZ As System.Windows.Forms.Label
	Public WithEvents Label101 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents lblFlowSignalZero As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents lblFlowSignalSpan As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents lblPPSSpan As System.Windows.Forms.Label
	Public WithEvents lblPPM As System.Windows.Forms.Label
	Public WithEvents lblPPMSpan As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents lblOdorantTemp As System.Windows.Forms.Label
	Public WithEvents Frame2 As colorGroupBox
	Public WithEvents Label49 As System.Windows.Forms.Label
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdNext As System.Windows.Forms.Button
	Public WithEvents cmdBack As System.Windows.Forms.Button
	Public WithEvents lblTo As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblFrom As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents ckBulkZeroEnY As CheckBoxEx
    Public WithEvents ckBulkSpanEnY As CheckBoxEx
    Public WithEvents Label95 As System.Windows.Forms.Label
    Public WithEvents Label96 As System.Windows.Forms.Label
    Public WithEvents lblBulkZero As System.Windows.Forms.Label
    Public WithEvents lblBulkSpan As System.Windows.Forms.Label
    Public WithEvents ckSignalZeroEnY As CheckBoxEx
    Public WithEvents ckSignalSpanEnY As CheckBoxEx
    Public WithEvents ckInletZeroEnY As CheckBoxEx
    Public WithEvents ckLowFlowShutoffEnY As CheckBoxEx
    Public WithEvents ckFlowNoSignalEnY As CheckBoxEx
    Public WithEvents ckOdorantOutputPulseEnY As CheckBoxEx
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents lblCalPumpCapacity As System.Windows.Forms.Label
    Public WithEvents lblInjRateLow As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents lblInjRateHigh As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents ckInjectionRateLowEnY As CheckBoxEx
    Public WithEvents lblTankLevelLow As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents ckInjectionRateHighEnY As CheckBoxEx
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents lblTankLevelHigh As System.Windows.Forms.Label
    Public WithEvents ckTankHighEnY As CheckBoxEx
    Public WithEvents ckAlarmOutputDelayEnY As CheckBoxEx
    Public WithEvents lblOutputDly As System.Windows.Forms.Label
    Public WithEvents ckTankLowEnY As CheckBoxEx
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents ckSignalEnY As CheckBoxEx
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents ckInletPressLowEnY As CheckBoxEx
    Public WithEvents ckVerometerEnY As CheckBoxEx
    Public WithEvents lblFVDiffLow As System.Windows.Forms.Label
    Public WithEvents lblFVDiffHigh As System.Windows.Forms.Label
    Public WithEvents ckPumpEnY As CheckBoxEx
    Public WithEvents ckInletPressHighEnY As CheckBoxEx
    Public WithEvents ckControllerEnY As CheckBoxEx
    Public WithEvents Frame1 As colorGroupBox
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents ckPumpCalEnY As CheckBoxEx
    Public WithEvents lblCalBackpressure As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents lblFlowSignalType As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents lblISTBFW As System.Windows.Forms.Label
    Public WithEvents lblControllerFW As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents lblLoadCycleMode As System.Windows.Forms.Label
	Public WithEvents Label38 As System.Windows.Forms.Label
	Public WithEvents lblTypicalFlowPCT As System.Windows.Forms.Label
End Class
