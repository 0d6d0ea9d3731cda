Partial Class frmCommConfig
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommConfig))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.TabCommConfig = New System.Windows.Forms.TabControl
		Me._fraCommConfig_1 = New System.Windows.Forms.TabPage
		Me.groupBox1 = New Sentry4.colorGroupBox
		Me.GroupBox4 = New Sentry4.colorGroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.txtPropTCPIPAddr = New System.Windows.Forms.TextBox
		Me.ckPropTCPIPEnabled = New System.Windows.Forms.CheckBox
		Me.txtPropTCPIPPort = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.ckCOMlatencyEnabled = New System.Windows.Forms.CheckBox
		Me.cmdApply = New System.Windows.Forms.Button
		Me._cmdClose_1 = New System.Windows.Forms.Button
		Me.Frame3 = New Sentry4.colorGroupBox
		Me.txtModemCOMPort = New System.Windows.Forms.TextBox
		Me.ckModemCOMEnabled = New System.Windows.Forms.CheckBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Frame1 = New Sentry4.colorGroupBox
		Me.ckPropCOMEnabled = New System.Windows.Forms.CheckBox
		Me.txtPropCOMPort = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me._fraCommConfig_2 = New System.Windows.Forms.TabPage
		Me.groupBox2 = New Sentry4.colorGroupBox
		Me.treeConnections = New System.Windows.Forms.TreeView
		Me.cmdEdit = New System.Windows.Forms.Button
		Me._cmdClose_2 = New System.Windows.Forms.Button
		Me.cmdRemove = New System.Windows.Forms.Button
		Me.cmdAdd = New System.Windows.Forms.Button
		Me.lblConnectionsDefined = New System.Windows.Forms.Label
		Me._fraCommConfig_3 = New System.Windows.Forms.TabPage
		Me.groupBox3 = New Sentry4.colorGroupBox
		Me._fraDownload_3 = New Sentry4.colorGroupBox
		Me._lblDownloadInterval_3 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me._lblNextDownloadTime_3 = New System.Windows.Forms.Label
		Me._fraDownload_1 = New Sentry4.colorGroupBox
		Me._lblDownloadInterval_1 = New System.Windows.Forms.Label
		Me._Label6_1 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me._Label7_1 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me._lblNextDownloadTime_1 = New System.Windows.Forms.Label
		Me._fraPoll_3 = New Sentry4.colorGroupBox
		Me._lblPollInterval_3 = New System.Windows.Forms.Label
		Me._lblNextPollTime_3 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me._fraDownload_2 = New Sentry4.colorGroupBox
		Me._lblDownloadInterval_2 = New System.Windows.Forms.Label
		Me._lblNextDownloadTime_2 = New System.Windows.Forms.Label
		Me._Label7_2 = New System.Windows.Forms.Label
		Me._Label6_2 = New System.Windows.Forms.Label
		Me.cbTcpipConnection = New System.Windows.Forms.ComboBox
		Me._cmdMonApply_3 = New System.Windows.Forms.Button
		Me._cmdConfigure_3 = New System.Windows.Forms.Button
		Me.optTcpIp = New System.Windows.Forms.RadioButton
		Me.lvTCPIPMonitor = New System.Windows.Forms.ListView
		Me._cmdMonApply_2 = New System.Windows.Forms.Button
		Me._cmdMonApply_1 = New System.Windows.Forms.Button
		Me._cmdConfigure_1 = New System.Windows.Forms.Button
		Me._cmdConfigure_2 = New System.Windows.Forms.Button
		Me.cbSerialConnection = New System.Windows.Forms.ComboBox
		Me.optModem = New System.Windows.Forms.RadioButton
		Me.optHardWired = New System.Windows.Forms.RadioButton
		Me.lvSerialMonitor = New System.Windows.Forms.ListView
		Me._cmdClose_3 = New System.Windows.Forms.Button
		Me.lvModemMonitor = New System.Windows.Forms.ListView
		Me.lblSelectConnectionH = New System.Windows.Forms.Label
		Me._fraPoll_1 = New Sentry4.colorGroupBox
		Me._lblPollInterval_1 = New System.Windows.Forms.Label
		Me._lblNextPollTime_1 = New System.Windows.Forms.Label
		Me._Label3_1 = New System.Windows.Forms.Label
		Me._Label5_1 = New System.Windows.Forms.Label
		Me._fraPoll_2 = New Sentry4.colorGroupBox
		Me._lblPollInterval_2 = New System.Windows.Forms.Label
		Me._lblNextPollTime_2 = New System.Windows.Forms.Label
		Me._Label5_2 = New System.Windows.Forms.Label
		Me._Label3_2 = New System.Windows.Forms.Label
		Me.TabCommConfig.SuspendLayout()
		Me._fraCommConfig_1.SuspendLayout()
		Me.groupBox1.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me._fraCommConfig_2.SuspendLayout()
		Me.groupBox2.SuspendLayout()
		Me._fraCommConfig_3.SuspendLayout()
		Me.groupBox3.SuspendLayout()
		Me._fraDownload_3.SuspendLayout()
		Me._fraDownload_1.SuspendLayout()
		Me._fraPoll_3.SuspendLayout()
		Me._fraDownload_2.SuspendLayout()
		Me._fraPoll_1.SuspendLayout()
		Me._fraPoll_2.SuspendLayout()
		Me.SuspendLayout()
		'
		'TabCommConfig
		'
		Me.TabCommConfig.Controls.Add(Me._fraCommConfig_1)
		Me.TabCommConfig.Controls.Add(Me._fraCommConfig_2)
		Me.TabCommConfig.Controls.Add(Me._fraCommConfig_3)
		Me.TabCommConfig.Location = New System.Drawing.Point(9, 8)
		Me.TabCommConfig.Name = "TabCommConfig"
		Me.TabCommConfig.Padding = New System.Drawing.Point(0, 0)
		Me.TabCommConfig.SelectedIndex = 0
		Me.TabCommConfig.Size = New System.Drawing.Size(449, 352)
		Me.TabCommConfig.TabIndex = 11
		'
		'_fraCommConfig_1
		'
		Me._fraCommConfig_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._fraCommConfig_1.Controls.Add(Me.groupBox1)
		Me._fraCommConfig_1.Location = New System.Drawing.Point(4, 22)
		Me._fraCommConfig_1.Name = "_fraCommConfig_1"
		Me._fraCommConfig_1.Size = New System.Drawing.Size(441, 326)
		Me._fraCommConfig_1.TabIndex = 0
		Me._fraCommConfig_1.Text = "Ports"
		'
		'groupBox1
		'
		Me.groupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.groupBox1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.groupBox1.Controls.Add(Me.GroupBox4)
		Me.groupBox1.Controls.Add(Me.ckCOMlatencyEnabled)
		Me.groupBox1.Controls.Add(Me.cmdApply)
		Me.groupBox1.Controls.Add(Me._cmdClose_1)
		Me.groupBox1.Controls.Add(Me.Frame3)
		Me.groupBox1.Controls.Add(Me.Frame1)
		Me.groupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.groupBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.groupBox1.Location = New System.Drawing.Point(4, 3)
		Me.groupBox1.Name = "groupBox1"
		Me.groupBox1.Padding = New System.Windows.Forms.Padding(0)
		Me.groupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.groupBox1.Size = New System.Drawing.Size(433, 321)
		Me.groupBox1.TabIndex = 13
		Me.groupBox1.TabStop = False
		Me.groupBox1.Text = "Serial/Modem Port Config"
		'
		'GroupBox4
		'
		Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.GroupBox4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.GroupBox4.Controls.Add(Me.Label3)
		Me.GroupBox4.Controls.Add(Me.txtPropTCPIPAddr)
		Me.GroupBox4.Controls.Add(Me.ckPropTCPIPEnabled)
		Me.GroupBox4.Controls.Add(Me.txtPropTCPIPPort)
		Me.GroupBox4.Controls.Add(Me.Label1)
		Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox4.Location = New System.Drawing.Point(80, 50)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox4.Size = New System.Drawing.Size(225, 58)
		Me.GroupBox4.TabIndex = 53
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "Network"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(165, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(44, 13)
		Me.Label3.TabIndex = 16
		Me.Label3.Text = "Host/IP"
		Me.Label3.Visible = False
		'
		'txtPropTCPIPAddr
		'
		Me.txtPropTCPIPAddr.AcceptsReturn = True
		Me.txtPropTCPIPAddr.Location = New System.Drawing.Point(184, 24)
		Me.txtPropTCPIPAddr.Name = "txtPropTCPIPAddr"
		Me.txtPropTCPIPAddr.Size = New System.Drawing.Size(33, 20)
		Me.txtPropTCPIPAddr.TabIndex = 15
		Me.txtPropTCPIPAddr.Visible = False
		'
		'ckPropTCPIPEnabled
		'
		Me.ckPropTCPIPEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckPropTCPIPEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckPropTCPIPEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckPropTCPIPEnabled.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckPropTCPIPEnabled.Location = New System.Drawing.Point(16, 24)
		Me.ckPropTCPIPEnabled.Name = "ckPropTCPIPEnabled"
		Me.ckPropTCPIPEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckPropTCPIPEnabled.Size = New System.Drawing.Size(65, 17)
		Me.ckPropTCPIPEnabled.TabIndex = 4
		Me.ckPropTCPIPEnabled.Text = "Enabled"
		Me.ckPropTCPIPEnabled.UseVisualStyleBackColor = False
		'
		'txtPropTCPIPPort
		'
		Me.txtPropTCPIPPort.AcceptsReturn = True
		Me.txtPropTCPIPPort.BackColor = System.Drawing.SystemColors.Window
		Me.txtPropTCPIPPort.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPropTCPIPPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPropTCPIPPort.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPropTCPIPPort.Location = New System.Drawing.Point(61, 70)
		Me.txtPropTCPIPPort.MaxLength = 5
		Me.txtPropTCPIPPort.Name = "txtPropTCPIPPort"
		Me.txtPropTCPIPPort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPropTCPIPPort.Size = New System.Drawing.Size(33, 20)
		Me.txtPropTCPIPPort.TabIndex = 5
		Me.txtPropTCPIPPort.Visible = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(0, 72)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(57, 17)
		Me.Label1.TabIndex = 14
		Me.Label1.Text = "Port"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label1.Visible = False
		'
		'ckCOMlatencyEnabled
		'
		Me.ckCOMlatencyEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckCOMlatencyEnabled.Checked = True
		Me.ckCOMlatencyEnabled.CheckState = System.Windows.Forms.CheckState.Checked
		Me.ckCOMlatencyEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckCOMlatencyEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckCOMlatencyEnabled.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckCOMlatencyEnabled.Location = New System.Drawing.Point(96, 291)
		Me.ckCOMlatencyEnabled.Name = "ckCOMlatencyEnabled"
		Me.ckCOMlatencyEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckCOMlatencyEnabled.Size = New System.Drawing.Size(201, 17)
		Me.ckCOMlatencyEnabled.TabIndex = 52
		Me.ckCOMlatencyEnabled.Text = "Allow very high latency connection"
		Me.ckCOMlatencyEnabled.UseVisualStyleBackColor = False
		'
		'cmdApply
		'
		Me.cmdApply.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdApply.ForeColor = System.Drawing.Color.White
		Me.cmdApply.Location = New System.Drawing.Point(344, 117)
		Me.cmdApply.Name = "cmdApply"
		Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdApply.Size = New System.Drawing.Size(73, 33)
		Me.cmdApply.TabIndex = 8
		Me.cmdApply.Text = "Apply"
		Me.cmdApply.UseVisualStyleBackColor = False
		'
		'_cmdClose_1
		'
		Me._cmdClose_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._cmdClose_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdClose_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdClose_1.ForeColor = System.Drawing.Color.White
		Me._cmdClose_1.Location = New System.Drawing.Point(344, 173)
		Me._cmdClose_1.Name = "_cmdClose_1"
		Me._cmdClose_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdClose_1.Size = New System.Drawing.Size(73, 33)
		Me._cmdClose_1.TabIndex = 9
		Me._cmdClose_1.Text = "Close"
		Me._cmdClose_1.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Frame3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.Frame3.Controls.Add(Me.txtModemCOMPort)
		Me.Frame3.Controls.Add(Me.ckModemCOMEnabled)
		Me.Frame3.Controls.Add(Me.Label2)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(80, 219)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(225, 65)
		Me.Frame3.TabIndex = 15
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Modem COM Port"
		'
		'txtModemCOMPort
		'
		Me.txtModemCOMPort.AcceptsReturn = True
		Me.txtModemCOMPort.BackColor = System.Drawing.SystemColors.Window
		Me.txtModemCOMPort.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtModemCOMPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtModemCOMPort.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtModemCOMPort.Location = New System.Drawing.Point(168, 24)
		Me.txtModemCOMPort.MaxLength = 0
		Me.txtModemCOMPort.Name = "txtModemCOMPort"
		Me.txtModemCOMPort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtModemCOMPort.Size = New System.Drawing.Size(33, 20)
		Me.txtModemCOMPort.TabIndex = 7
		'
		'ckModemCOMEnabled
		'
		Me.ckModemCOMEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckModemCOMEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckModemCOMEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckModemCOMEnabled.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckModemCOMEnabled.Location = New System.Drawing.Point(16, 24)
		Me.ckModemCOMEnabled.Name = "ckModemCOMEnabled"
		Me.ckModemCOMEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckModemCOMEnabled.Size = New System.Drawing.Size(65, 17)
		Me.ckModemCOMEnabled.TabIndex = 6
		Me.ckModemCOMEnabled.Text = "Enabled"
		Me.ckModemCOMEnabled.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(104, 25)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(57, 17)
		Me.Label2.TabIndex = 16
		Me.Label2.Text = "COM Port"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Frame1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.Frame1.Controls.Add(Me.ckPropCOMEnabled)
		Me.Frame1.Controls.Add(Me.txtPropCOMPort)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(80, 131)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(225, 65)
		Me.Frame1.TabIndex = 13
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Serial COM Port"
		'
		'ckPropCOMEnabled
		'
		Me.ckPropCOMEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ckPropCOMEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckPropCOMEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckPropCOMEnabled.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckPropCOMEnabled.Location = New System.Drawing.Point(16, 24)
		Me.ckPropCOMEnabled.Name = "ckPropCOMEnabled"
		Me.ckPropCOMEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckPropCOMEnabled.Size = New System.Drawing.Size(65, 17)
		Me.ckPropCOMEnabled.TabIndex = 4
		Me.ckPropCOMEnabled.Text = "Enabled"
		Me.ckPropCOMEnabled.UseVisualStyleBackColor = False
		'
		'txtPropCOMPort
		'
		Me.txtPropCOMPort.AcceptsReturn = True
		Me.txtPropCOMPort.BackColor = System.Drawing.SystemColors.Window
		Me.txtPropCOMPort.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPropCOMPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPropCOMPort.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPropCOMPort.Location = New System.Drawing.Point(168, 24)
		Me.txtPropCOMPort.MaxLength = 0
		Me.txtPropCOMPort.Name = "txtPropCOMPort"
		Me.txtPropCOMPort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPropCOMPort.Size = New System.Drawing.Size(33, 20)
		Me.txtPropCOMPort.TabIndex = 5
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(104, 25)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(57, 17)
		Me.Label4.TabIndex = 14
		Me.Label4.Text = "COM Port"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_fraCommConfig_2
		'
		Me._fraCommConfig_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._fraCommConfig_2.Controls.Add(Me.groupBox2)
		Me._fraCommConfig_2.Location = New System.Drawing.Point(4, 22)
		Me._fraCommConfig_2.Name = "_fraCommConfig_2"
		Me._fraCommConfig_2.Padding = New System.Windows.Forms.Padding(3)
		Me._fraCommConfig_2.Size = New System.Drawing.Size(441, 326)
		Me._fraCommConfig_2.TabIndex = 1
		Me._fraCommConfig_2.Text = "Connections"
		'
		'groupBox2
		'
		Me.groupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.groupBox2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.groupBox2.Controls.Add(Me.treeConnections)
		Me.groupBox2.Controls.Add(Me.cmdEdit)
		Me.groupBox2.Controls.Add(Me._cmdClose_2)
		Me.groupBox2.Controls.Add(Me.cmdRemove)
		Me.groupBox2.Controls.Add(Me.cmdAdd)
		Me.groupBox2.Controls.Add(Me.lblConnectionsDefined)
		Me.groupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.groupBox2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.groupBox2.Location = New System.Drawing.Point(4, 3)
		Me.groupBox2.Name = "groupBox2"
		Me.groupBox2.Padding = New System.Windows.Forms.Padding(0)
		Me.groupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.groupBox2.Size = New System.Drawing.Size(433, 241)
		Me.groupBox2.TabIndex = 12
		Me.groupBox2.TabStop = False
		Me.groupBox2.Text = "Connection Setup"
		'
		'treeConnections
		'
		Me.treeConnections.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.treeConnections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.treeConnections.Location = New System.Drawing.Point(24, 40)
		Me.treeConnections.Name = "treeConnections"
		Me.treeConnections.Size = New System.Drawing.Size(297, 185)
		Me.treeConnections.Sorted = True
		Me.treeConnections.TabIndex = 18
		'
		'cmdEdit
		'
		Me.cmdEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEdit.ForeColor = System.Drawing.Color.White
		Me.cmdEdit.Location = New System.Drawing.Point(344, 136)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit.Size = New System.Drawing.Size(73, 33)
		Me.cmdEdit.TabIndex = 2
		Me.cmdEdit.Text = "Edit"
		Me.cmdEdit.UseVisualStyleBackColor = False
		'
		'_cmdClose_2
		'
		Me._cmdClose_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._cmdClose_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdClose_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdClose_2.ForeColor = System.Drawing.Color.White
		Me._cmdClose_2.Location = New System.Drawing.Point(344, 192)
		Me._cmdClose_2.Name = "_cmdClose_2"
		Me._cmdClose_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdClose_2.Size = New System.Drawing.Size(73, 33)
		Me._cmdClose_2.TabIndex = 3
		Me._cmdClose_2.Text = "Close"
		Me._cmdClose_2.UseVisualStyleBackColor = False
		'
		'cmdRemove
		'
		Me.cmdRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRemove.ForeColor = System.Drawing.Color.White
		Me.cmdRemove.Location = New System.Drawing.Point(344, 96)
		Me.cmdRemove.Name = "cmdRemove"
		Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRemove.Size = New System.Drawing.Size(73, 33)
		Me.cmdRemove.TabIndex = 1
		Me.cmdRemove.Text = "Remove"
		Me.cmdRemove.UseVisualStyleBackColor = False
		'
		'cmdAdd
		'
		Me.cmdAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAdd.ForeColor = System.Drawing.Color.White
		Me.cmdAdd.Location = New System.Drawing.Point(344, 56)
		Me.cmdAdd.Name = "cmdAdd"
		Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAdd.Size = New System.Drawing.Size(73, 33)
		Me.cmdAdd.TabIndex = 0
		Me.cmdAdd.Text = "Add"
		Me.cmdAdd.UseVisualStyleBackColor = False
		'
		'lblConnectionsDefined
		'
		Me.lblConnectionsDefined.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblConnectionsDefined.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblConnectionsDefined.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblConnectionsDefined.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblConnectionsDefined.Location = New System.Drawing.Point(24, 24)
		Me.lblConnectionsDefined.Name = "lblConnectionsDefined"
		Me.lblConnectionsDefined.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblConnectionsDefined.Size = New System.Drawing.Size(297, 17)
		Me.lblConnectionsDefined.TabIndex = 17
		Me.lblConnectionsDefined.Text = "Connections Defined - 0/50"
		Me.lblConnectionsDefined.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_fraCommConfig_3
		'
		Me._fraCommConfig_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._fraCommConfig_3.Controls.Add(Me.groupBox3)
		Me._fraCommConfig_3.Location = New System.Drawing.Point(4, 22)
		Me._fraCommConfig_3.Name = "_fraCommConfig_3"
		Me._fraCommConfig_3.Padding = New System.Windows.Forms.Padding(3)
		Me._fraCommConfig_3.Size = New System.Drawing.Size(441, 326)
		Me._fraCommConfig_3.TabIndex = 2
		Me._fraCommConfig_3.Text = "Monitoring Setup"
		'
		'groupBox3
		'
		Me.groupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.groupBox3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.groupBox3.Controls.Add(Me._fraDownload_3)
		Me.groupBox3.Controls.Add(Me._fraDownload_1)
		Me.groupBox3.Controls.Add(Me._fraPoll_3)
		Me.groupBox3.Controls.Add(Me._fraDownload_2)
		Me.groupBox3.Controls.Add(Me.cbTcpipConnection)
		Me.groupBox3.Controls.Add(Me._cmdMonApply_3)
		Me.groupBox3.Controls.Add(Me._cmdConfigure_3)
		Me.groupBox3.Controls.Add(Me.optTcpIp)
		Me.groupBox3.Controls.Add(Me.lvTCPIPMonitor)
		Me.groupBox3.Controls.Add(Me._cmdMonApply_2)
		Me.groupBox3.Controls.Add(Me._cmdMonApply_1)
		Me.groupBox3.Controls.Add(Me._cmdConfigure_1)
		Me.groupBox3.Controls.Add(Me._cmdConfigure_2)
		Me.groupBox3.Controls.Add(Me.cbSerialConnection)
		Me.groupBox3.Controls.Add(Me.optModem)
		Me.groupBox3.Controls.Add(Me.optHardWired)
		Me.groupBox3.Controls.Add(Me.lvSerialMonitor)
		Me.groupBox3.Controls.Add(Me._cmdClose_3)
		Me.groupBox3.Controls.Add(Me.lvModemMonitor)
		Me.groupBox3.Controls.Add(Me.lblSelectConnectionH)
		Me.groupBox3.Controls.Add(Me._fraPoll_1)
		Me.groupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.groupBox3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.groupBox3.Location = New System.Drawing.Point(4, 3)
		Me.groupBox3.Name = "groupBox3"
		Me.groupBox3.Padding = New System.Windows.Forms.Padding(0)
		Me.groupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.groupBox3.Size = New System.Drawing.Size(433, 241)
		Me.groupBox3.TabIndex = 20
		Me.groupBox3.TabStop = False
		Me.groupBox3.Text = "Active Monitoring Setup"
		'
		'_fraDownload_3
		'
		Me._fraDownload_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._fraDownload_3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._fraDownload_3.Controls.Add(Me._lblDownloadInterval_3)
		Me._fraDownload_3.Controls.Add(Me.Label10)
		Me._fraDownload_3.Controls.Add(Me.Label11)
		Me._fraDownload_3.Controls.Add(Me._lblNextDownloadTime_3)
		Me._fraDownload_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraDownload_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraDownload_3.Location = New System.Drawing.Point(248, 82)
		Me._fraDownload_3.Name = "_fraDownload_3"
		Me._fraDownload_3.Padding = New System.Windows.Forms.Padding(0)
		Me._fraDownload_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraDownload_3.Size = New System.Drawing.Size(169, 65)
		Me._fraDownload_3.TabIndex = 43
		Me._fraDownload_3.TabStop = False
		Me._fraDownload_3.Text = "Download"
		'
		'_lblDownloadInterval_3
		'
		Me._lblDownloadInterval_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblDownloadInterval_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblDownloadInterval_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDownloadInterval_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDownloadInterval_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblDownloadInterval_3.Location = New System.Drawing.Point(56, 40)
		Me._lblDownloadInterval_3.Name = "_lblDownloadInterval_3"
		Me._lblDownloadInterval_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDownloadInterval_3.Size = New System.Drawing.Size(105, 17)
		Me._lblDownloadInterval_3.TabIndex = 42
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 24)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(49, 17)
		Me.Label10.TabIndex = 42
		Me.Label10.Text = "Next"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(8, 41)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(49, 17)
		Me.Label11.TabIndex = 41
		Me.Label11.Text = "Interval"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblNextDownloadTime_3
		'
		Me._lblNextDownloadTime_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblNextDownloadTime_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblNextDownloadTime_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNextDownloadTime_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNextDownloadTime_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNextDownloadTime_3.Location = New System.Drawing.Point(56, 24)
		Me._lblNextDownloadTime_3.Name = "_lblNextDownloadTime_3"
		Me._lblNextDownloadTime_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNextDownloadTime_3.Size = New System.Drawing.Size(105, 17)
		Me._lblNextDownloadTime_3.TabIndex = 41
		'
		'_fraDownload_1
		'
		Me._fraDownload_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._fraDownload_1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._fraDownload_1.Controls.Add(Me._lblDownloadInterval_1)
		Me._fraDownload_1.Controls.Add(Me._Label6_1)
		Me._fraDownload_1.Controls.Add(Me.Label7)
		Me._fraDownload_1.Controls.Add(Me._Label7_1)
		Me._fraDownload_1.Controls.Add(Me.Label8)
		Me._fraDownload_1.Controls.Add(Me._lblNextDownloadTime_1)
		Me._fraDownload_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraDownload_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraDownload_1.Location = New System.Drawing.Point(248, 82)
		Me._fraDownload_1.Name = "_fraDownload_1"
		Me._fraDownload_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraDownload_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraDownload_1.Size = New System.Drawing.Size(169, 65)
		Me._fraDownload_1.TabIndex = 38
		Me._fraDownload_1.TabStop = False
		Me._fraDownload_1.Text = "Download"
		'
		'_lblDownloadInterval_1
		'
		Me._lblDownloadInterval_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblDownloadInterval_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblDownloadInterval_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDownloadInterval_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDownloadInterval_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblDownloadInterval_1.Location = New System.Drawing.Point(56, 40)
		Me._lblDownloadInterval_1.Name = "_lblDownloadInterval_1"
		Me._lblDownloadInterval_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDownloadInterval_1.Size = New System.Drawing.Size(105, 17)
		Me._lblDownloadInterval_1.TabIndex = 39
		'
		'_Label6_1
		'
		Me._Label6_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._Label6_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label6_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label6_1.Location = New System.Drawing.Point(8, 24)
		Me._Label6_1.Name = "_Label6_1"
		Me._Label6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_1.Size = New System.Drawing.Size(49, 17)
		Me._Label6_1.TabIndex = 42
		Me._Label6_1.Text = "Next"
		Me._Label6_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 41)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(49, 17)
		Me.Label7.TabIndex = 40
		Me.Label7.Text = "Interval"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label7_1
		'
		Me._Label7_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._Label7_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label7_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label7_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label7_1.Location = New System.Drawing.Point(8, 40)
		Me._Label7_1.Name = "_Label7_1"
		Me._Label7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label7_1.Size = New System.Drawing.Size(46, 17)
		Me._Label7_1.TabIndex = 41
		Me._Label7_1.Text = "Interval"
		Me._Label7_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(8, 25)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(41, 17)
		Me.Label8.TabIndex = 39
		Me.Label8.Text = "Next"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblNextDownloadTime_1
		'
		Me._lblNextDownloadTime_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblNextDownloadTime_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblNextDownloadTime_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNextDownloadTime_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNextDownloadTime_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNextDownloadTime_1.Location = New System.Drawing.Point(56, 24)
		Me._lblNextDownloadTime_1.Name = "_lblNextDownloadTime_1"
		Me._lblNextDownloadTime_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNextDownloadTime_1.Size = New System.Drawing.Size(105, 17)
		Me._lblNextDownloadTime_1.TabIndex = 40
		'
		'_fraPoll_3
		'
		Me._fraPoll_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._fraPoll_3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._fraPoll_3.Controls.Add(Me._lblPollInterval_3)
		Me._fraPoll_3.Controls.Add(Me._lblNextPollTime_3)
		Me._fraPoll_3.Controls.Add(Me.Label13)
		Me._fraPoll_3.Controls.Add(Me.Label14)
		Me._fraPoll_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraPoll_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraPoll_3.Location = New System.Drawing.Point(248, 8)
		Me._fraPoll_3.Name = "_fraPoll_3"
		Me._fraPoll_3.Padding = New System.Windows.Forms.Padding(0)
		Me._fraPoll_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraPoll_3.Size = New System.Drawing.Size(169, 65)
		Me._fraPoll_3.TabIndex = 28
		Me._fraPoll_3.TabStop = False
		Me._fraPoll_3.Text = "Poll"
		'
		'_lblPollInterval_3
		'
		Me._lblPollInterval_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblPollInterval_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPollInterval_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPollInterval_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPollInterval_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPollInterval_3.Location = New System.Drawing.Point(56, 40)
		Me._lblPollInterval_3.Name = "_lblPollInterval_3"
		Me._lblPollInterval_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPollInterval_3.Size = New System.Drawing.Size(105, 17)
		Me._lblPollInterval_3.TabIndex = 34
		'
		'_lblNextPollTime_3
		'
		Me._lblNextPollTime_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblNextPollTime_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblNextPollTime_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNextPollTime_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNextPollTime_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNextPollTime_3.Location = New System.Drawing.Point(56, 24)
		Me._lblNextPollTime_3.Name = "_lblNextPollTime_3"
		Me._lblNextPollTime_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNextPollTime_3.Size = New System.Drawing.Size(105, 17)
		Me._lblNextPollTime_3.TabIndex = 33
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(8, 40)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(46, 17)
		Me.Label13.TabIndex = 29
		Me.Label13.Text = "Interval"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(8, 24)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(46, 17)
		Me.Label14.TabIndex = 28
		Me.Label14.Text = "Next"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_fraDownload_2
		'
		Me._fraDownload_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._fraDownload_2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._fraDownload_2.Controls.Add(Me._lblDownloadInterval_2)
		Me._fraDownload_2.Controls.Add(Me._lblNextDownloadTime_2)
		Me._fraDownload_2.Controls.Add(Me._Label7_2)
		Me._fraDownload_2.Controls.Add(Me._Label6_2)
		Me._fraDownload_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraDownload_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraDownload_2.Location = New System.Drawing.Point(248, 82)
		Me._fraDownload_2.Name = "_fraDownload_2"
		Me._fraDownload_2.Padding = New System.Windows.Forms.Padding(0)
		Me._fraDownload_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraDownload_2.Size = New System.Drawing.Size(169, 65)
		Me._fraDownload_2.TabIndex = 30
		Me._fraDownload_2.TabStop = False
		Me._fraDownload_2.Text = "Download"
		'
		'_lblDownloadInterval_2
		'
		Me._lblDownloadInterval_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblDownloadInterval_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblDownloadInterval_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDownloadInterval_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDownloadInterval_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblDownloadInterval_2.Location = New System.Drawing.Point(56, 40)
		Me._lblDownloadInterval_2.Name = "_lblDownloadInterval_2"
		Me._lblDownloadInterval_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDownloadInterval_2.Size = New System.Drawing.Size(105, 17)
		Me._lblDownloadInterval_2.TabIndex = 36
		'
		'_lblNextDownloadTime_2
		'
		Me._lblNextDownloadTime_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblNextDownloadTime_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblNextDownloadTime_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNextDownloadTime_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNextDownloadTime_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNextDownloadTime_2.Location = New System.Drawing.Point(56, 24)
		Me._lblNextDownloadTime_2.Name = "_lblNextDownloadTime_2"
		Me._lblNextDownloadTime_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNextDownloadTime_2.Size = New System.Drawing.Size(105, 17)
		Me._lblNextDownloadTime_2.TabIndex = 35
		'
		'_Label7_2
		'
		Me._Label7_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._Label7_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label7_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label7_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label7_2.Location = New System.Drawing.Point(8, 41)
		Me._Label7_2.Name = "_Label7_2"
		Me._Label7_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label7_2.Size = New System.Drawing.Size(49, 17)
		Me._Label7_2.TabIndex = 32
		Me._Label7_2.Text = "Interval"
		Me._Label7_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label6_2
		'
		Me._Label6_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._Label6_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label6_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label6_2.Location = New System.Drawing.Point(8, 24)
		Me._Label6_2.Name = "_Label6_2"
		Me._Label6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_2.Size = New System.Drawing.Size(49, 17)
		Me._Label6_2.TabIndex = 31
		Me._Label6_2.Text = "Next"
		Me._Label6_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cbTcpipConnection
		'
		Me.cbTcpipConnection.BackColor = System.Drawing.SystemColors.Window
		Me.cbTcpipConnection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbTcpipConnection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbTcpipConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbTcpipConnection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbTcpipConnection.Location = New System.Drawing.Point(16, 40)
		Me.cbTcpipConnection.Name = "cbTcpipConnection"
		Me.cbTcpipConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbTcpipConnection.Size = New System.Drawing.Size(209, 21)
		Me.cbTcpipConnection.Sorted = True
		Me.cbTcpipConnection.TabIndex = 26
		'
		'_cmdMonApply_3
		'
		Me._cmdMonApply_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._cmdMonApply_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMonApply_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMonApply_3.ForeColor = System.Drawing.Color.White
		Me._cmdMonApply_3.Location = New System.Drawing.Point(248, 192)
		Me._cmdMonApply_3.Name = "_cmdMonApply_3"
		Me._cmdMonApply_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMonApply_3.Size = New System.Drawing.Size(73, 33)
		Me._cmdMonApply_3.TabIndex = 53
		Me._cmdMonApply_3.Text = "Apply"
		Me._cmdMonApply_3.UseVisualStyleBackColor = False
		'
		'_cmdConfigure_3
		'
		Me._cmdConfigure_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._cmdConfigure_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdConfigure_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdConfigure_3.ForeColor = System.Drawing.Color.White
		Me._cmdConfigure_3.Location = New System.Drawing.Point(248, 153)
		Me._cmdConfigure_3.Name = "_cmdConfigure_3"
		Me._cmdConfigure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdConfigure_3.Size = New System.Drawing.Size(73, 33)
		Me._cmdConfigure_3.TabIndex = 52
		Me._cmdConfigure_3.Text = "Configure..."
		Me._cmdConfigure_3.UseVisualStyleBackColor = False
		'
		'optTcpIp
		'
		Me.optTcpIp.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.optTcpIp.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTcpIp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optTcpIp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTcpIp.Location = New System.Drawing.Point(167, 16)
		Me.optTcpIp.Name = "optTcpIp"
		Me.optTcpIp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTcpIp.Size = New System.Drawing.Size(58, 17)
		Me.optTcpIp.TabIndex = 25
		Me.optTcpIp.TabStop = True
		Me.optTcpIp.Text = "Tcp/Ip"
		Me.optTcpIp.UseVisualStyleBackColor = False
		'
		'lvTCPIPMonitor
		'
		Me.lvTCPIPMonitor.BackColor = System.Drawing.SystemColors.Window
		Me.lvTCPIPMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvTCPIPMonitor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvTCPIPMonitor.FullRowSelect = True
		Me.lvTCPIPMonitor.HideSelection = False
		Me.lvTCPIPMonitor.Location = New System.Drawing.Point(16, 80)
		Me.lvTCPIPMonitor.Name = "lvTCPIPMonitor"
		Me.lvTCPIPMonitor.Size = New System.Drawing.Size(209, 145)
		Me.lvTCPIPMonitor.TabIndex = 22
		Me.lvTCPIPMonitor.UseCompatibleStateImageBehavior = False
		Me.lvTCPIPMonitor.View = System.Windows.Forms.View.Details
		'
		'_cmdMonApply_2
		'
		Me._cmdMonApply_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._cmdMonApply_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMonApply_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMonApply_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMonApply_2.Location = New System.Drawing.Point(248, 192)
		Me._cmdMonApply_2.Name = "_cmdMonApply_2"
		Me._cmdMonApply_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMonApply_2.Size = New System.Drawing.Size(73, 33)
		Me._cmdMonApply_2.TabIndex = 51
		Me._cmdMonApply_2.Text = "Apply"
		Me._cmdMonApply_2.UseVisualStyleBackColor = False
		'
		'_cmdMonApply_1
		'
		Me._cmdMonApply_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._cmdMonApply_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdMonApply_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdMonApply_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdMonApply_1.Location = New System.Drawing.Point(248, 192)
		Me._cmdMonApply_1.Name = "_cmdMonApply_1"
		Me._cmdMonApply_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdMonApply_1.Size = New System.Drawing.Size(73, 33)
		Me._cmdMonApply_1.TabIndex = 50
		Me._cmdMonApply_1.Text = "Apply"
		Me._cmdMonApply_1.UseVisualStyleBackColor = False
		'
		'_cmdConfigure_1
		'
		Me._cmdConfigure_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._cmdConfigure_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdConfigure_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdConfigure_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdConfigure_1.Location = New System.Drawing.Point(248, 153)
		Me._cmdConfigure_1.Name = "_cmdConfigure_1"
		Me._cmdConfigure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdConfigure_1.Size = New System.Drawing.Size(73, 33)
		Me._cmdConfigure_1.TabIndex = 49
		Me._cmdConfigure_1.Text = "Configure..."
		Me._cmdConfigure_1.UseVisualStyleBackColor = False
		'
		'_cmdConfigure_2
		'
		Me._cmdConfigure_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._cmdConfigure_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdConfigure_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdConfigure_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdConfigure_2.Location = New System.Drawing.Point(248, 152)
		Me._cmdConfigure_2.Name = "_cmdConfigure_2"
		Me._cmdConfigure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdConfigure_2.Size = New System.Drawing.Size(73, 33)
		Me._cmdConfigure_2.TabIndex = 48
		Me._cmdConfigure_2.Text = "Configure..."
		Me._cmdConfigure_2.UseVisualStyleBackColor = False
		'
		'cbSerialConnection
		'
		Me.cbSerialConnection.BackColor = System.Drawing.SystemColors.Window
		Me.cbSerialConnection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbSerialConnection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbSerialConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSerialConnection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbSerialConnection.Location = New System.Drawing.Point(16, 40)
		Me.cbSerialConnection.Name = "cbSerialConnection"
		Me.cbSerialConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbSerialConnection.Size = New System.Drawing.Size(209, 21)
		Me.cbSerialConnection.Sorted = True
		Me.cbSerialConnection.TabIndex = 25
		'
		'optModem
		'
		Me.optModem.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.optModem.Cursor = System.Windows.Forms.Cursors.Default
		Me.optModem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optModem.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optModem.Location = New System.Drawing.Point(97, 16)
		Me.optModem.Name = "optModem"
		Me.optModem.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optModem.Size = New System.Drawing.Size(70, 17)
		Me.optModem.TabIndex = 24
		Me.optModem.TabStop = True
		Me.optModem.Text = "Modem"
		Me.optModem.UseVisualStyleBackColor = False
		'
		'optHardWired
		'
		Me.optHardWired.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.optHardWired.Cursor = System.Windows.Forms.Cursors.Default
		Me.optHardWired.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optHardWired.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optHardWired.Location = New System.Drawing.Point(16, 16)
		Me.optHardWired.Name = "optHardWired"
		Me.optHardWired.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optHardWired.Size = New System.Drawing.Size(81, 17)
		Me.optHardWired.TabIndex = 23
		Me.optHardWired.TabStop = True
		Me.optHardWired.Text = "Serial Port"
		Me.optHardWired.UseVisualStyleBackColor = False
		'
		'lvSerialMonitor
		'
		Me.lvSerialMonitor.BackColor = System.Drawing.SystemColors.Window
		Me.lvSerialMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvSerialMonitor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvSerialMonitor.FullRowSelect = True
		Me.lvSerialMonitor.HideSelection = False
		Me.lvSerialMonitor.Location = New System.Drawing.Point(16, 80)
		Me.lvSerialMonitor.Name = "lvSerialMonitor"
		Me.lvSerialMonitor.Size = New System.Drawing.Size(209, 145)
		Me.lvSerialMonitor.TabIndex = 21
		Me.lvSerialMonitor.UseCompatibleStateImageBehavior = False
		Me.lvSerialMonitor.View = System.Windows.Forms.View.Details
		'
		'_cmdClose_3
		'
		Me._cmdClose_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._cmdClose_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdClose_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdClose_3.ForeColor = System.Drawing.Color.White
		Me._cmdClose_3.Location = New System.Drawing.Point(336, 192)
		Me._cmdClose_3.Name = "_cmdClose_3"
		Me._cmdClose_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdClose_3.Size = New System.Drawing.Size(73, 33)
		Me._cmdClose_3.TabIndex = 20
		Me._cmdClose_3.Text = "Close"
		Me._cmdClose_3.UseVisualStyleBackColor = False
		'
		'lvModemMonitor
		'
		Me.lvModemMonitor.BackColor = System.Drawing.SystemColors.Window
		Me.lvModemMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvModemMonitor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvModemMonitor.FullRowSelect = True
		Me.lvModemMonitor.HideSelection = False
		Me.lvModemMonitor.Location = New System.Drawing.Point(16, 40)
		Me.lvModemMonitor.Name = "lvModemMonitor"
		Me.lvModemMonitor.Size = New System.Drawing.Size(209, 185)
		Me.lvModemMonitor.TabIndex = 22
		Me.lvModemMonitor.UseCompatibleStateImageBehavior = False
		Me.lvModemMonitor.View = System.Windows.Forms.View.Details
		'
		'lblSelectConnectionH
		'
		Me.lblSelectConnectionH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblSelectConnectionH.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelectConnectionH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectConnectionH.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSelectConnectionH.Location = New System.Drawing.Point(16, 40)
		Me.lblSelectConnectionH.Name = "lblSelectConnectionH"
		Me.lblSelectConnectionH.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelectConnectionH.Size = New System.Drawing.Size(169, 17)
		Me.lblSelectConnectionH.TabIndex = 37
		Me.lblSelectConnectionH.Text = "Select Connection"
		'
		'_fraPoll_1
		'
		Me._fraPoll_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._fraPoll_1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._fraPoll_1.Controls.Add(Me._lblPollInterval_1)
		Me._fraPoll_1.Controls.Add(Me._lblNextPollTime_1)
		Me._fraPoll_1.Controls.Add(Me._Label3_1)
		Me._fraPoll_1.Controls.Add(Me._Label5_1)
		Me._fraPoll_1.Controls.Add(Me._fraPoll_2)
		Me._fraPoll_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraPoll_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraPoll_1.Location = New System.Drawing.Point(248, 8)
		Me._fraPoll_1.Name = "_fraPoll_1"
		Me._fraPoll_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraPoll_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraPoll_1.Size = New System.Drawing.Size(169, 65)
		Me._fraPoll_1.TabIndex = 43
		Me._fraPoll_1.TabStop = False
		Me._fraPoll_1.Text = "Poll"
		'
		'_lblPollInterval_1
		'
		Me._lblPollInterval_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblPollInterval_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPollInterval_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPollInterval_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPollInterval_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPollInterval_1.Location = New System.Drawing.Point(56, 40)
		Me._lblPollInterval_1.Name = "_lblPollInterval_1"
		Me._lblPollInterval_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPollInterval_1.Size = New System.Drawing.Size(105, 17)
		Me._lblPollInterval_1.TabIndex = 44
		'
		'_lblNextPollTime_1
		'
		Me._lblNextPollTime_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblNextPollTime_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblNextPollTime_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNextPollTime_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNextPollTime_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNextPollTime_1.Location = New System.Drawing.Point(56, 24)
		Me._lblNextPollTime_1.Name = "_lblNextPollTime_1"
		Me._lblNextPollTime_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNextPollTime_1.Size = New System.Drawing.Size(105, 17)
		Me._lblNextPollTime_1.TabIndex = 45
		'
		'_Label3_1
		'
		Me._Label3_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label3_1.Location = New System.Drawing.Point(8, 24)
		Me._Label3_1.Name = "_Label3_1"
		Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_1.Size = New System.Drawing.Size(46, 17)
		Me._Label3_1.TabIndex = 47
		Me._Label3_1.Text = "Next"
		Me._Label3_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label5_1
		'
		Me._Label5_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._Label5_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label5_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label5_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label5_1.Location = New System.Drawing.Point(8, 40)
		Me._Label5_1.Name = "_Label5_1"
		Me._Label5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label5_1.Size = New System.Drawing.Size(46, 17)
		Me._Label5_1.TabIndex = 46
		Me._Label5_1.Text = "Interval"
		Me._Label5_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_fraPoll_2
		'
		Me._fraPoll_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._fraPoll_2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me._fraPoll_2.Controls.Add(Me._lblPollInterval_2)
		Me._fraPoll_2.Controls.Add(Me._lblNextPollTime_2)
		Me._fraPoll_2.Controls.Add(Me._Label5_2)
		Me._fraPoll_2.Controls.Add(Me._Label3_2)
		Me._fraPoll_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraPoll_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraPoll_2.Location = New System.Drawing.Point(0, 0)
		Me._fraPoll_2.Name = "_fraPoll_2"
		Me._fraPoll_2.Padding = New System.Windows.Forms.Padding(0)
		Me._fraPoll_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraPoll_2.Size = New System.Drawing.Size(169, 65)
		Me._fraPoll_2.TabIndex = 27
		Me._fraPoll_2.TabStop = False
		Me._fraPoll_2.Text = "Poll"
		'
		'_lblPollInterval_2
		'
		Me._lblPollInterval_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblPollInterval_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPollInterval_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPollInterval_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPollInterval_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPollInterval_2.Location = New System.Drawing.Point(56, 40)
		Me._lblPollInterval_2.Name = "_lblPollInterval_2"
		Me._lblPollInterval_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPollInterval_2.Size = New System.Drawing.Size(105, 17)
		Me._lblPollInterval_2.TabIndex = 34
		'
		'_lblNextPollTime_2
		'
		Me._lblNextPollTime_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._lblNextPollTime_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblNextPollTime_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNextPollTime_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblNextPollTime_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNextPollTime_2.Location = New System.Drawing.Point(56, 24)
		Me._lblNextPollTime_2.Name = "_lblNextPollTime_2"
		Me._lblNextPollTime_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNextPollTime_2.Size = New System.Drawing.Size(105, 17)
		Me._lblNextPollTime_2.TabIndex = 33
		'
		'_Label5_2
		'
		Me._Label5_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._Label5_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label5_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label5_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label5_2.Location = New System.Drawing.Point(8, 40)
		Me._Label5_2.Name = "_Label5_2"
		Me._Label5_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label5_2.Size = New System.Drawing.Size(49, 17)
		Me._Label5_2.TabIndex = 29
		Me._Label5_2.Text = "Interval"
		Me._Label5_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label3_2
		'
		Me._Label3_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me._Label3_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label3_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label3_2.Location = New System.Drawing.Point(8, 24)
		Me._Label3_2.Name = "_Label3_2"
		Me._Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_2.Size = New System.Drawing.Size(49, 17)
		Me._Label3_2.TabIndex = 28
		Me._Label3_2.Text = "Next"
		Me._Label3_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmCommConfig
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(469, 362)
		Me.Controls.Add(Me.TabCommConfig)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 23)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCommConfig"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Communications Setup"
		Me.TabCommConfig.ResumeLayout(False)
		Me._fraCommConfig_1.ResumeLayout(False)
		Me.groupBox1.ResumeLayout(False)
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me._fraCommConfig_2.ResumeLayout(False)
		Me.groupBox2.ResumeLayout(False)
		Me._fraCommConfig_3.ResumeLayout(False)
		Me.groupBox3.ResumeLayout(False)
		Me._fraDownload_3.ResumeLayout(False)
		Me._fraDownload_1.ResumeLayout(False)
		Me._fraPoll_3.ResumeLayout(False)
		Me._fraDownload_2.ResumeLayout(False)
		Me._fraPoll_1.ResumeLayout(False)
		Me._fraPoll_2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
