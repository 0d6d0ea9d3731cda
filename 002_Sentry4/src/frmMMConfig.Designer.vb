<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMMConfig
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
    Public cdiagFilesOpen As System.Windows.Forms.OpenFileDialog
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdInit As System.Windows.Forms.Button
    Public WithEvents txtLowInjRateAlarm As System.Windows.Forms.TextBox
    Public WithEvents txtHighInjRateAlarm As System.Windows.Forms.TextBox
    Public WithEvents lblLowInjRateAlarm As System.Windows.Forms.Label
    Public WithEvents lblHighInjRateAlarm As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Frame3 As colorGroupBox
    Public WithEvents ckUseSysPswd As System.Windows.Forms.CheckBox
    Public WithEvents optN300 As System.Windows.Forms.RadioButton
    Public WithEvents optN400 As System.Windows.Forms.RadioButton
    Public WithEvents txtFileName As System.Windows.Forms.TextBox
    Public WithEvents cmdBrowse As System.Windows.Forms.Button
    Public WithEvents ckLoadParms As System.Windows.Forms.CheckBox
    Public WithEvents txtUnitLocation As System.Windows.Forms.TextBox
    Public WithEvents lblPswd As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents lblInterval As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblContractHour As System.Windows.Forms.Label
    Public WithEvents Frame2 As colorGroupBox
    Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Public WithEvents txtCompanyAddress As System.Windows.Forms.TextBox
    Public WithEvents txtCompanyCity As System.Windows.Forms.TextBox
    Public WithEvents txtCompanyState As System.Windows.Forms.TextBox
    Public WithEvents txtCompanyZip As System.Windows.Forms.TextBox
    Public WithEvents txtModelNum As System.Windows.Forms.TextBox
    Public WithEvents txtOdorantType As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Frame1 As colorGroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMMConfig))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cdiagFilesOpen = New System.Windows.Forms.OpenFileDialog()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdInit = New System.Windows.Forms.Button()
        Me.Frame3 = New Sentry4.colorGroupBox()
        Me.txtLowInjRateAlarm = New System.Windows.Forms.TextBox()
        Me.txtHighInjRateAlarm = New System.Windows.Forms.TextBox()
        Me.lblLowInjRateAlarm = New System.Windows.Forms.Label()
        Me.lblHighInjRateAlarm = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Frame2 = New Sentry4.colorGroupBox()
        Me.updnSerialNumber = New System.Windows.Forms.NumericUpDown()
        Me.cbContractHour = New System.Windows.Forms.ComboBox()
        Me.cbOUInterval = New System.Windows.Forms.ComboBox()
        Me.cbMode = New System.Windows.Forms.ComboBox()
        Me.ckUseSysPswd = New System.Windows.Forms.CheckBox()
        Me.optN300 = New System.Windows.Forms.RadioButton()
        Me.optN400 = New System.Windows.Forms.RadioButton()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.ckLoadParms = New System.Windows.Forms.CheckBox()
        Me.txtUnitLocation = New System.Windows.Forms.TextBox()
        Me.lblPswd = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblContractHour = New System.Windows.Forms.Label()
        Me.Frame1 = New Sentry4.colorGroupBox()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.txtCompanyAddress = New System.Windows.Forms.TextBox()
        Me.txtCompanyCity = New System.Windows.Forms.TextBox()
        Me.txtCompanyState = New System.Windows.Forms.TextBox()
        Me.txtCompanyZip = New System.Windows.Forms.TextBox()
        Me.txtModelNum = New System.Windows.Forms.TextBox()
        Me.txtOdorantType = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.updnSerialNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Location = New System.Drawing.Point(216, 464)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
        Me.cmdCancel.TabIndex = 24
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdInit
        '
        Me.cmdInit.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdInit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInit.FlatAppearance.BorderSize = 0
        Me.cmdInit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInit.ForeColor = System.Drawing.Color.White
        Me.cmdInit.Location = New System.Drawing.Point(88, 464)
        Me.cmdInit.Name = "cmdInit"
        Me.cmdInit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInit.Size = New System.Drawing.Size(73, 25)
        Me.cmdInit.TabIndex = 23
        Me.cmdInit.Text = "Init Module"
        Me.cmdInit.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame3.Controls.Add(Me.txtLowInjRateAlarm)
        Me.Frame3.Controls.Add(Me.txtHighInjRateAlarm)
        Me.Frame3.Controls.Add(Me.lblLowInjRateAlarm)
        Me.Frame3.Controls.Add(Me.lblHighInjRateAlarm)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 376)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(361, 73)
        Me.Frame3.TabIndex = 37
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Injection Rate Alarm Limits"
        '
        'txtLowInjRateAlarm
        '
        Me.txtLowInjRateAlarm.AcceptsReturn = True
        Me.txtLowInjRateAlarm.BackColor = System.Drawing.SystemColors.Window
        Me.txtLowInjRateAlarm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLowInjRateAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowInjRateAlarm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLowInjRateAlarm.Location = New System.Drawing.Point(200, 48)
        Me.txtLowInjRateAlarm.MaxLength = 0
        Me.txtLowInjRateAlarm.Name = "txtLowInjRateAlarm"
        Me.txtLowInjRateAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLowInjRateAlarm.Size = New System.Drawing.Size(65, 20)
        Me.txtLowInjRateAlarm.TabIndex = 22
        Me.txtLowInjRateAlarm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHighInjRateAlarm
        '
        Me.txtHighInjRateAlarm.AcceptsReturn = True
        Me.txtHighInjRateAlarm.BackColor = System.Drawing.SystemColors.Window
        Me.txtHighInjRateAlarm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHighInjRateAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHighInjRateAlarm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHighInjRateAlarm.Location = New System.Drawing.Point(200, 24)
        Me.txtHighInjRateAlarm.MaxLength = 0
        Me.txtHighInjRateAlarm.Name = "txtHighInjRateAlarm"
        Me.txtHighInjRateAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHighInjRateAlarm.Size = New System.Drawing.Size(65, 20)
        Me.txtHighInjRateAlarm.TabIndex = 21
        Me.txtHighInjRateAlarm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLowInjRateAlarm
        '
        Me.lblLowInjRateAlarm.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblLowInjRateAlarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLowInjRateAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowInjRateAlarm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLowInjRateAlarm.Location = New System.Drawing.Point(272, 52)
        Me.lblLowInjRateAlarm.Name = "lblLowInjRateAlarm"
        Me.lblLowInjRateAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLowInjRateAlarm.Size = New System.Drawing.Size(60, 13)
        Me.lblLowInjRateAlarm.TabIndex = 41
        Me.lblLowInjRateAlarm.Text = "*"
        '
        'lblHighInjRateAlarm
        '
        Me.lblHighInjRateAlarm.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblHighInjRateAlarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHighInjRateAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHighInjRateAlarm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHighInjRateAlarm.Location = New System.Drawing.Point(272, 28)
        Me.lblHighInjRateAlarm.Name = "lblHighInjRateAlarm"
        Me.lblHighInjRateAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHighInjRateAlarm.Size = New System.Drawing.Size(60, 13)
        Me.lblHighInjRateAlarm.TabIndex = 40
        Me.lblHighInjRateAlarm.Text = "*"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(52, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(149, 13)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Low Injection Rate Alarm Limit"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(49, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(151, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "High Injection Rate Alarm Limit"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame2.Controls.Add(Me.updnSerialNumber)
        Me.Frame2.Controls.Add(Me.cbContractHour)
        Me.Frame2.Controls.Add(Me.cbOUInterval)
        Me.Frame2.Controls.Add(Me.cbMode)
        Me.Frame2.Controls.Add(Me.ckUseSysPswd)
        Me.Frame2.Controls.Add(Me.optN300)
        Me.Frame2.Controls.Add(Me.optN400)
        Me.Frame2.Controls.Add(Me.txtFileName)
        Me.Frame2.Controls.Add(Me.cmdBrowse)
        Me.Frame2.Controls.Add(Me.ckLoadParms)
        Me.Frame2.Controls.Add(Me.txtUnitLocation)
        Me.Frame2.Controls.Add(Me.lblPswd)
        Me.Frame2.Controls.Add(Me.Label18)
        Me.Frame2.Controls.Add(Me.Label17)
        Me.Frame2.Controls.Add(Me.lblInterval)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.lblContractHour)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 208)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(361, 161)
        Me.Frame2.TabIndex = 32
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Monitor Module Parameters"
        '
        'updnSerialNumber
        '
        Me.updnSerialNumber.Location = New System.Drawing.Point(128, 48)
        Me.updnSerialNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updnSerialNumber.Name = "updnSerialNumber"
        Me.updnSerialNumber.Size = New System.Drawing.Size(72, 20)
        Me.updnSerialNumber.TabIndex = 8
        Me.updnSerialNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.updnSerialNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cbContractHour
        '
        Me.cbContractHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContractHour.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbContractHour.FormattingEnabled = True
        Me.cbContractHour.Location = New System.Drawing.Point(128, 111)
        Me.cbContractHour.Name = "cbContractHour"
        Me.cbContractHour.Size = New System.Drawing.Size(61, 21)
        Me.cbContractHour.TabIndex = 13
        '
        'cbOUInterval
        '
        Me.cbOUInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOUInterval.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbOUInterval.FormattingEnabled = True
        Me.cbOUInterval.Location = New System.Drawing.Point(264, 111)
        Me.cbOUInterval.Name = "cbOUInterval"
        Me.cbOUInterval.Size = New System.Drawing.Size(73, 21)
        Me.cbOUInterval.TabIndex = 14
        '
        'cbMode
        '
        Me.cbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbMode.FormattingEnabled = True
        Me.cbMode.Location = New System.Drawing.Point(276, 48)
        Me.cbMode.Name = "cbMode"
        Me.cbMode.Size = New System.Drawing.Size(61, 21)
        Me.cbMode.TabIndex = 9
        '
        'ckUseSysPswd
        '
        Me.ckUseSysPswd.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckUseSysPswd.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckUseSysPswd.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckUseSysPswd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckUseSysPswd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckUseSysPswd.Location = New System.Drawing.Point(40, 90)
        Me.ckUseSysPswd.Name = "ckUseSysPswd"
        Me.ckUseSysPswd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckUseSysPswd.Size = New System.Drawing.Size(137, 17)
        Me.ckUseSysPswd.TabIndex = 12
        Me.ckUseSysPswd.Text = "Use System Password?"
        Me.ckUseSysPswd.UseVisualStyleBackColor = False
        '
        'optN300
        '
        Me.optN300.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.optN300.Cursor = System.Windows.Forms.Cursors.Default
        Me.optN300.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optN300.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optN300.Location = New System.Drawing.Point(128, 70)
        Me.optN300.Name = "optN300"
        Me.optN300.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optN300.Size = New System.Drawing.Size(97, 17)
        Me.optN300.TabIndex = 10
        Me.optN300.Text = "MM-300 (N300)"
        Me.optN300.UseVisualStyleBackColor = False
        '
        'optN400
        '
        Me.optN400.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.optN400.Cursor = System.Windows.Forms.Cursors.Default
        Me.optN400.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optN400.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optN400.Location = New System.Drawing.Point(240, 70)
        Me.optN400.Name = "optN400"
        Me.optN400.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optN400.Size = New System.Drawing.Size(105, 17)
        Me.optN400.TabIndex = 11
        Me.optN400.Text = "MM-400 (ZEO)"
        Me.optN400.UseVisualStyleBackColor = False
        '
        'txtFileName
        '
        Me.txtFileName.AcceptsReturn = True
        Me.txtFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFileName.Location = New System.Drawing.Point(208, 136)
        Me.txtFileName.MaxLength = 0
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFileName.Size = New System.Drawing.Size(105, 20)
        Me.txtFileName.TabIndex = 19
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowse.FlatAppearance.BorderSize = 0
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.Color.White
        Me.cmdBrowse.Location = New System.Drawing.Point(312, 136)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowse.Size = New System.Drawing.Size(25, 19)
        Me.cmdBrowse.TabIndex = 20
        Me.cmdBrowse.Text = "..."
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'ckLoadParms
        '
        Me.ckLoadParms.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ckLoadParms.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckLoadParms.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckLoadParms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckLoadParms.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckLoadParms.Location = New System.Drawing.Point(48, 137)
        Me.ckLoadParms.Name = "ckLoadParms"
        Me.ckLoadParms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckLoadParms.Size = New System.Drawing.Size(145, 17)
        Me.ckLoadParms.TabIndex = 18
        Me.ckLoadParms.Text = "Auto-Parameter Upload?"
        Me.ckLoadParms.UseVisualStyleBackColor = False
        '
        'txtUnitLocation
        '
        Me.txtUnitLocation.AcceptsReturn = True
        Me.txtUnitLocation.BackColor = System.Drawing.SystemColors.Window
        Me.txtUnitLocation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUnitLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUnitLocation.Location = New System.Drawing.Point(128, 24)
        Me.txtUnitLocation.MaxLength = 0
        Me.txtUnitLocation.Name = "txtUnitLocation"
        Me.txtUnitLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUnitLocation.Size = New System.Drawing.Size(209, 20)
        Me.txtUnitLocation.TabIndex = 7
        '
        'lblPswd
        '
        Me.lblPswd.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblPswd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPswd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPswd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPswd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPswd.Location = New System.Drawing.Point(264, 90)
        Me.lblPswd.Name = "lblPswd"
        Me.lblPswd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPswd.Size = New System.Drawing.Size(73, 17)
        Me.lblPswd.TabIndex = 46
        Me.lblPswd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(202, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(71, 13)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "System Mode"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(57, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(69, 13)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "Module Type"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblInterval.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInterval.Location = New System.Drawing.Point(194, 115)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInterval.Size = New System.Drawing.Size(69, 13)
        Me.lblInterval.TabIndex = 42
        Me.lblInterval.Text = "HOU Interval"
        Me.lblInterval.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(60, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Unit Location"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Serial Number of Unit"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(208, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Password"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblContractHour
        '
        Me.lblContractHour.AutoSize = True
        Me.lblContractHour.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblContractHour.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractHour.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContractHour.Location = New System.Drawing.Point(50, 115)
        Me.lblContractHour.Name = "lblContractHour"
        Me.lblContractHour.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractHour.Size = New System.Drawing.Size(73, 13)
        Me.lblContractHour.TabIndex = 33
        Me.lblContractHour.Text = "Contract Hour"
        Me.lblContractHour.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame1.Controls.Add(Me.txtCompanyName)
        Me.Frame1.Controls.Add(Me.txtCompanyAddress)
        Me.Frame1.Controls.Add(Me.txtCompanyCity)
        Me.Frame1.Controls.Add(Me.txtCompanyState)
        Me.Frame1.Controls.Add(Me.txtCompanyZip)
        Me.Frame1.Controls.Add(Me.txtModelNum)
        Me.Frame1.Controls.Add(Me.txtOdorantType)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(361, 193)
        Me.Frame1.TabIndex = 25
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Log File Data"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.AcceptsReturn = True
        Me.txtCompanyName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyName.Location = New System.Drawing.Point(128, 24)
        Me.txtCompanyName.MaxLength = 0
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyName.Size = New System.Drawing.Size(209, 20)
        Me.txtCompanyName.TabIndex = 0
        '
        'txtCompanyAddress
        '
        Me.txtCompanyAddress.AcceptsReturn = True
        Me.txtCompanyAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyAddress.Location = New System.Drawing.Point(128, 48)
        Me.txtCompanyAddress.MaxLength = 0
        Me.txtCompanyAddress.Name = "txtCompanyAddress"
        Me.txtCompanyAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyAddress.Size = New System.Drawing.Size(209, 20)
        Me.txtCompanyAddress.TabIndex = 1
        '
        'txtCompanyCity
        '
        Me.txtCompanyCity.AcceptsReturn = True
        Me.txtCompanyCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyCity.Location = New System.Drawing.Point(128, 72)
        Me.txtCompanyCity.MaxLength = 0
        Me.txtCompanyCity.Name = "txtCompanyCity"
        Me.txtCompanyCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyCity.Size = New System.Drawing.Size(209, 20)
        Me.txtCompanyCity.TabIndex = 2
        '
        'txtCompanyState
        '
        Me.txtCompanyState.AcceptsReturn = True
        Me.txtCompanyState.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyState.Location = New System.Drawing.Point(128, 96)
        Me.txtCompanyState.MaxLength = 0
        Me.txtCompanyState.Name = "txtCompanyState"
        Me.txtCompanyState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyState.Size = New System.Drawing.Size(209, 20)
        Me.txtCompanyState.TabIndex = 3
        '
        'txtCompanyZip
        '
        Me.txtCompanyZip.AcceptsReturn = True
        Me.txtCompanyZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyZip.Location = New System.Drawing.Point(128, 120)
        Me.txtCompanyZip.MaxLength = 0
        Me.txtCompanyZip.Name = "txtCompanyZip"
        Me.txtCompanyZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyZip.Size = New System.Drawing.Size(209, 20)
        Me.txtCompanyZip.TabIndex = 4
        '
        'txtModelNum
        '
        Me.txtModelNum.AcceptsReturn = True
        Me.txtModelNum.BackColor = System.Drawing.SystemColors.Window
        Me.txtModelNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModelNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModelNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModelNum.Location = New System.Drawing.Point(128, 144)
        Me.txtModelNum.MaxLength = 0
        Me.txtModelNum.Name = "txtModelNum"
        Me.txtModelNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModelNum.Size = New System.Drawing.Size(209, 20)
        Me.txtModelNum.TabIndex = 5
        '
        'txtOdorantType
        '
        Me.txtOdorantType.AcceptsReturn = True
        Me.txtOdorantType.BackColor = System.Drawing.SystemColors.Window
        Me.txtOdorantType.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOdorantType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOdorantType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOdorantType.Location = New System.Drawing.Point(128, 168)
        Me.txtOdorantType.MaxLength = 0
        Me.txtOdorantType.Name = "txtOdorantType"
        Me.txtOdorantType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOdorantType.Size = New System.Drawing.Size(209, 20)
        Me.txtOdorantType.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(43, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Company Name"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(32, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Company Address"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(55, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Company City"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(48, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Company State"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(56, 124)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Company ZIP"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(18, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Model Number of Unit"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(55, 172)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Odorant Type"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmMMConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(377, 505)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdInit)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMMConfig"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Module Setup"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.updnSerialNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

End Sub
    Friend WithEvents cbMode As System.Windows.Forms.ComboBox
    Friend WithEvents cbOUInterval As System.Windows.Forms.ComboBox
    Friend WithEvents cbContractHour As System.Windows.Forms.ComboBox
    Friend WithEvents updnSerialNumber As System.Windows.Forms.NumericUpDown
#End Region
End Class
