<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddConnection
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddConnection))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New Sentry4.colorGroupBox
        Me.cmdEditUnit = New System.Windows.Forms.Button
        Me.cmdDeleteUnit = New System.Windows.Forms.Button
        Me.cmdAddUnit = New System.Windows.Forms.Button
        Me.lvUnits = New System.Windows.Forms.ListView
        Me.Label4 = New System.Windows.Forms.Label
        Me.Frame1 = New Sentry4.colorGroupBox
        Me.updnPort = New System.Windows.Forms.NumericUpDown
        Me.lblPort = New System.Windows.Forms.Label
        Me.lblIPDot3 = New System.Windows.Forms.Label
        Me.lblIPDot2 = New System.Windows.Forms.Label
        Me.lblIPDot1 = New System.Windows.Forms.Label
        Me.optTcpIp = New System.Windows.Forms.RadioButton
        Me.txtConnection = New System.Windows.Forms.TextBox
        Me.optSerial = New System.Windows.Forms.RadioButton
        Me.optModem = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.updnIP4 = New System.Windows.Forms.NumericUpDown
        Me.updnIP3 = New System.Windows.Forms.NumericUpDown
        Me.updnIP2 = New System.Windows.Forms.NumericUpDown
        Me.updnIP1 = New System.Windows.Forms.NumericUpDown
        Me.txtPhoneNum = New System.Windows.Forms.TextBox
        Me.lblIP = New System.Windows.Forms.Label
        Me.lblPhoneNum = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdDone = New System.Windows.Forms.Button
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.updnPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnIP4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnIP3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnIP2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnIP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame2.Controls.Add(Me.cmdEditUnit)
        Me.Frame2.Controls.Add(Me.cmdDeleteUnit)
        Me.Frame2.Controls.Add(Me.cmdAddUnit)
        Me.Frame2.Controls.Add(Me.lvUnits)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 142)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(371, 161)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Connected Controllers/Units"
        '
        'cmdEditUnit
        '
        Me.cmdEditUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdEditUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditUnit.ForeColor = System.Drawing.Color.White
        Me.cmdEditUnit.Location = New System.Drawing.Point(288, 80)
        Me.cmdEditUnit.Name = "cmdEditUnit"
        Me.cmdEditUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditUnit.Size = New System.Drawing.Size(49, 25)
        Me.cmdEditUnit.TabIndex = 6
        Me.cmdEditUnit.Text = "Edit"
        Me.cmdEditUnit.UseVisualStyleBackColor = False
        '
        'cmdDeleteUnit
        '
        Me.cmdDeleteUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdDeleteUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDeleteUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteUnit.ForeColor = System.Drawing.Color.White
        Me.cmdDeleteUnit.Location = New System.Drawing.Point(288, 48)
        Me.cmdDeleteUnit.Name = "cmdDeleteUnit"
        Me.cmdDeleteUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteUnit.Size = New System.Drawing.Size(49, 25)
        Me.cmdDeleteUnit.TabIndex = 5
        Me.cmdDeleteUnit.Text = "Delete"
        Me.cmdDeleteUnit.UseVisualStyleBackColor = False
        '
        'cmdAddUnit
        '
        Me.cmdAddUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdAddUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddUnit.ForeColor = System.Drawing.Color.White
        Me.cmdAddUnit.Location = New System.Drawing.Point(288, 112)
        Me.cmdAddUnit.Name = "cmdAddUnit"
        Me.cmdAddUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddUnit.Size = New System.Drawing.Size(49, 25)
        Me.cmdAddUnit.TabIndex = 4
        Me.cmdAddUnit.Text = "Add"
        Me.cmdAddUnit.UseVisualStyleBackColor = False
        '
        'lvUnits
        '
        Me.lvUnits.BackColor = System.Drawing.SystemColors.Window
        Me.lvUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvUnits.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvUnits.FullRowSelect = True
        Me.lvUnits.HideSelection = False
        Me.lvUnits.LabelEdit = True
        Me.lvUnits.Location = New System.Drawing.Point(16, 40)
        Me.lvUnits.Name = "lvUnits"
        Me.lvUnits.Size = New System.Drawing.Size(257, 105)
        Me.lvUnits.TabIndex = 14
        Me.lvUnits.UseCompatibleStateImageBehavior = False
        Me.lvUnits.View = System.Windows.Forms.View.Details
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(257, 17)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Associated Controllers/Units"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame1.Controls.Add(Me.updnPort)
        Me.Frame1.Controls.Add(Me.lblPort)
        Me.Frame1.Controls.Add(Me.lblIPDot3)
        Me.Frame1.Controls.Add(Me.lblIPDot2)
        Me.Frame1.Controls.Add(Me.lblIPDot1)
        Me.Frame1.Controls.Add(Me.optTcpIp)
        Me.Frame1.Controls.Add(Me.txtConnection)
        Me.Frame1.Controls.Add(Me.optSerial)
        Me.Frame1.Controls.Add(Me.optModem)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.updnIP4)
        Me.Frame1.Controls.Add(Me.updnIP3)
        Me.Frame1.Controls.Add(Me.updnIP2)
        Me.Frame1.Controls.Add(Me.updnIP1)
        Me.Frame1.Controls.Add(Me.txtPhoneNum)
        Me.Frame1.Controls.Add(Me.lblIP)
        Me.Frame1.Controls.Add(Me.lblPhoneNum)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(2)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(371, 128)
        Me.Frame1.TabIndex = 9
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Connection Information"
        '
        'updnPort
        '
        Me.updnPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.updnPort.Location = New System.Drawing.Point(144, 101)
        Me.updnPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.updnPort.Name = "updnPort"
        Me.updnPort.Size = New System.Drawing.Size(79, 20)
        Me.updnPort.TabIndex = 25
        Me.updnPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.updnPort.Value = New Decimal(New Integer() {2048, 0, 0, 0})
        '
        'lblPort
        '
        Me.lblPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPort.Location = New System.Drawing.Point(16, 99)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPort.Size = New System.Drawing.Size(118, 20)
        Me.lblPort.TabIndex = 24
        Me.lblPort.Text = "TcpIp Port"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPort.Visible = False
        '
        'lblIPDot3
        '
        Me.lblIPDot3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblIPDot3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIPDot3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIPDot3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIPDot3.Location = New System.Drawing.Point(302, 75)
        Me.lblIPDot3.Name = "lblIPDot3"
        Me.lblIPDot3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIPDot3.Size = New System.Drawing.Size(10, 20)
        Me.lblIPDot3.TabIndex = 23
        Me.lblIPDot3.Text = "."
        Me.lblIPDot3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblIPDot3.Visible = False
        '
        'lblIPDot2
        '
        Me.lblIPDot2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblIPDot2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIPDot2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIPDot2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIPDot2.Location = New System.Drawing.Point(244, 75)
        Me.lblIPDot2.Name = "lblIPDot2"
        Me.lblIPDot2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIPDot2.Size = New System.Drawing.Size(10, 20)
        Me.lblIPDot2.TabIndex = 22
        Me.lblIPDot2.Text = "."
        Me.lblIPDot2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblIPDot2.Visible = False
        '
        'lblIPDot1
        '
        Me.lblIPDot1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblIPDot1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIPDot1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIPDot1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIPDot1.Location = New System.Drawing.Point(186, 75)
        Me.lblIPDot1.Name = "lblIPDot1"
        Me.lblIPDot1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIPDot1.Size = New System.Drawing.Size(10, 20)
        Me.lblIPDot1.TabIndex = 21
        Me.lblIPDot1.Text = "."
        Me.lblIPDot1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblIPDot1.Visible = False
        '
        'optTcpIp
        '
        Me.optTcpIp.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.optTcpIp.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTcpIp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTcpIp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTcpIp.Location = New System.Drawing.Point(288, 52)
        Me.optTcpIp.Name = "optTcpIp"
        Me.optTcpIp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTcpIp.Size = New System.Drawing.Size(61, 17)
        Me.optTcpIp.TabIndex = 13
        Me.optTcpIp.TabStop = True
        Me.optTcpIp.Text = "Tcp/Ip"
        Me.optTcpIp.UseVisualStyleBackColor = False
        '
        'txtConnection
        '
        Me.txtConnection.AcceptsReturn = True
        Me.txtConnection.BackColor = System.Drawing.SystemColors.Window
        Me.txtConnection.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConnection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConnection.Location = New System.Drawing.Point(144, 24)
        Me.txtConnection.MaxLength = 0
        Me.txtConnection.Name = "txtConnection"
        Me.txtConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConnection.Size = New System.Drawing.Size(210, 20)
        Me.txtConnection.TabIndex = 0
        '
        'optSerial
        '
        Me.optSerial.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.optSerial.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSerial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSerial.Location = New System.Drawing.Point(148, 52)
        Me.optSerial.Name = "optSerial"
        Me.optSerial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSerial.Size = New System.Drawing.Size(75, 17)
        Me.optSerial.TabIndex = 1
        Me.optSerial.TabStop = True
        Me.optSerial.Text = "Serial Port"
        Me.optSerial.UseVisualStyleBackColor = False
        '
        'optModem
        '
        Me.optModem.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.optModem.Cursor = System.Windows.Forms.Cursors.Default
        Me.optModem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optModem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optModem.Location = New System.Drawing.Point(223, 52)
        Me.optModem.Name = "optModem"
        Me.optModem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optModem.Size = New System.Drawing.Size(65, 17)
        Me.optModem.TabIndex = 2
        Me.optModem.TabStop = True
        Me.optModem.Text = "Modem"
        Me.optModem.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(121, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Connection Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(121, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Connection Type"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'updnIP4
        '
        Me.updnIP4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.updnIP4.Location = New System.Drawing.Point(306, 75)
        Me.updnIP4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.updnIP4.Name = "updnIP4"
        Me.updnIP4.Size = New System.Drawing.Size(48, 20)
        Me.updnIP4.TabIndex = 20
        Me.updnIP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.updnIP4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'updnIP3
        '
        Me.updnIP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.updnIP3.Location = New System.Drawing.Point(252, 75)
        Me.updnIP3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.updnIP3.Name = "updnIP3"
        Me.updnIP3.Size = New System.Drawing.Size(48, 20)
        Me.updnIP3.TabIndex = 19
        Me.updnIP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.updnIP3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'updnIP2
        '
        Me.updnIP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.updnIP2.Location = New System.Drawing.Point(198, 75)
        Me.updnIP2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.updnIP2.Name = "updnIP2"
        Me.updnIP2.Size = New System.Drawing.Size(48, 20)
        Me.updnIP2.TabIndex = 18
        Me.updnIP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.updnIP2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'updnIP1
        '
        Me.updnIP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.updnIP1.Location = New System.Drawing.Point(144, 75)
        Me.updnIP1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.updnIP1.Name = "updnIP1"
        Me.updnIP1.Size = New System.Drawing.Size(48, 20)
        Me.updnIP1.TabIndex = 17
        Me.updnIP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.updnIP1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtPhoneNum
        '
        Me.txtPhoneNum.AcceptsReturn = True
        Me.txtPhoneNum.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhoneNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPhoneNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhoneNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhoneNum.Location = New System.Drawing.Point(144, 76)
        Me.txtPhoneNum.MaxLength = 0
        Me.txtPhoneNum.Name = "txtPhoneNum"
        Me.txtPhoneNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhoneNum.Size = New System.Drawing.Size(210, 20)
        Me.txtPhoneNum.TabIndex = 3
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIP.Location = New System.Drawing.Point(19, 75)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIP.Size = New System.Drawing.Size(118, 20)
        Me.lblIP.TabIndex = 14
        Me.lblIP.Text = "TcpIp Address"
        Me.lblIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIP.Visible = False
        '
        'lblPhoneNum
        '
        Me.lblPhoneNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPhoneNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhoneNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhoneNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhoneNum.Location = New System.Drawing.Point(5, 78)
        Me.lblPhoneNum.Name = "lblPhoneNum"
        Me.lblPhoneNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhoneNum.Size = New System.Drawing.Size(132, 17)
        Me.lblPhoneNum.TabIndex = 10
        Me.lblPhoneNum.Text = "Phone #/Dial Sequence"
        Me.lblPhoneNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Location = New System.Drawing.Point(217, 318)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdDone
        '
        Me.cmdDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDone.FlatAppearance.BorderSize = 0
        Me.cmdDone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDone.ForeColor = System.Drawing.Color.White
        Me.cmdDone.Location = New System.Drawing.Point(81, 318)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDone.Size = New System.Drawing.Size(89, 33)
        Me.cmdDone.TabIndex = 7
        Me.cmdDone.Text = "Done"
        Me.cmdDone.UseVisualStyleBackColor = False
        '
        'frmAddConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(386, 361)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 26)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddConnection"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Connection"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.updnPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnIP4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnIP3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnIP2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnIP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdEditUnit As System.Windows.Forms.Button
    Public WithEvents cmdDeleteUnit As System.Windows.Forms.Button
    Public WithEvents cmdAddUnit As System.Windows.Forms.Button
    Public WithEvents lvUnits As System.Windows.Forms.ListView
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame2 As Sentry4.colorGroupBox
    Public WithEvents txtConnection As System.Windows.Forms.TextBox
    Public WithEvents optSerial As System.Windows.Forms.RadioButton
    Public WithEvents optModem As System.Windows.Forms.RadioButton
    Public WithEvents txtPhoneNum As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblPhoneNum As System.Windows.Forms.Label
    Public WithEvents Frame1 As Sentry4.colorGroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdDone As System.Windows.Forms.Button
	Public WithEvents optTcpIp As System.Windows.Forms.RadioButton
	Public WithEvents lblIP As System.Windows.Forms.Label
	Friend WithEvents updnIP4 As System.Windows.Forms.NumericUpDown
	Friend WithEvents updnIP3 As System.Windows.Forms.NumericUpDown
	Friend WithEvents updnIP2 As System.Windows.Forms.NumericUpDown
	Friend WithEvents updnIP1 As System.Windows.Forms.NumericUpDown
	Public WithEvents lblIPDot3 As System.Windows.Forms.Label
	Public WithEvents lblIPDot2 As System.Windows.Forms.Label
	Public WithEvents lblIPDot1 As System.Windows.Forms.Label
    Friend WithEvents updnPort As System.Windows.Forms.NumericUpDown
	Public WithEvents lblPort As System.Windows.Forms.Label
#End Region 
End Class
