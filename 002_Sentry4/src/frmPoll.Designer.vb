<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPoll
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
	Public WithEvents _txtValue_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtInterval_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtTime_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtDate_1 As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame2 As colorGroupBox
	Public WithEvents _txtTime_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtValue_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtInterval_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtDate_2 As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame1 As colorGroupBox
	Public WithEvents cmdApply As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lblUnit As System.Windows.Forms.Label
	Public WithEvents lblConnection As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPoll))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame2 = New colorGroupBox()
		Me._updnDate_1 = New System.Windows.Forms.VScrollBar()
		Me._updnInterval_1 = New System.Windows.Forms.VScrollBar()
		Me._updnTime_1 = New System.Windows.Forms.VScrollBar()
		Me._updnValue_1 = New System.Windows.Forms.VScrollBar()
		Me._txtValue_1 = New System.Windows.Forms.TextBox()
		Me._txtInterval_1 = New System.Windows.Forms.TextBox()
		Me._txtTime_1 = New System.Windows.Forms.TextBox()
		Me._txtDate_1 = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Frame1 = New colorGroupBox()
		Me._updnDate_2 = New System.Windows.Forms.VScrollBar()
		Me._updnInterval_2 = New System.Windows.Forms.VScrollBar()
		Me._updnTime_2 = New System.Windows.Forms.VScrollBar()
		Me._updnValue_2 = New System.Windows.Forms.VScrollBar()
		Me._txtTime_2 = New System.Windows.Forms.TextBox()
		Me._txtValue_2 = New System.Windows.Forms.TextBox()
		Me._txtInterval_2 = New System.Windows.Forms.TextBox()
		Me._txtDate_2 = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cmdApply = New System.Windows.Forms.Button()
		Me.cmdClose = New System.Windows.Forms.Button()
		Me.lblUnit = New System.Windows.Forms.Label()
		Me.lblConnection = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Frame2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.Frame2.Controls.Add(_updnDate_1)
		Me.Frame2.Controls.Add(_updnInterval_1)
		Me.Frame2.Controls.Add(_updnTime_1)
		Me.Frame2.Controls.Add(_updnValue_1)
		Me.Frame2.Controls.Add(_txtValue_1)
		Me.Frame2.Controls.Add(_txtInterval_1)
		Me.Frame2.Controls.Add(_txtTime_1)
		Me.Frame2.Controls.Add(_txtDate_1)
		Me.Frame2.Controls.Add(Label6)
		Me.Frame2.Controls.Add(Label5)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 64)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(289, 81)
		Me.Frame2.TabIndex = 23
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Poll"
		Me._updnDate_1.LargeChange = 1
		Me._updnDate_1.Location = New System.Drawing.Point(266, 48)
		Me._updnDate_1.Maximum = 3
		Me._updnDate_1.Name = "_updnDate_1"
		Me._updnDate_1.Size = New System.Drawing.Size(13, 20)
		Me._updnDate_1.TabIndex = 30
		Me._updnInterval_1.LargeChange = 1
		Me._updnInterval_1.Location = New System.Drawing.Point(266, 24)
		Me._updnInterval_1.Maximum = 4
		Me._updnInterval_1.Name = "_updnInterval_1"
		Me._updnInterval_1.Size = New System.Drawing.Size(13, 20)
		Me._updnInterval_1.TabIndex = 29
		Me._updnTime_1.LargeChange = 1
		Me._updnTime_1.Location = New System.Drawing.Point(177, 48)
		Me._updnTime_1.Maximum = 3
		Me._updnTime_1.Name = "_updnTime_1"
		Me._updnTime_1.Size = New System.Drawing.Size(13, 20)
		Me._updnTime_1.TabIndex = 26
		Me._updnValue_1.LargeChange = 1
		Me._updnValue_1.Location = New System.Drawing.Point(177, 24)
		Me._updnValue_1.Maximum = 3
		Me._updnValue_1.Name = "_updnValue_1"
		Me._updnValue_1.Size = New System.Drawing.Size(13, 20)
		Me._updnValue_1.TabIndex = 24
		Me._txtValue_1.AcceptsReturn = True
		Me._txtValue_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValue_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtValue_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValue_1.Location = New System.Drawing.Point(112, 24)
		Me._txtValue_1.MaxLength = 0
		Me._txtValue_1.Name = "_txtValue_1"
		Me._txtValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValue_1.Size = New System.Drawing.Size(65, 20)
		Me._txtValue_1.TabIndex = 0
		Me._txtInterval_1.AcceptsReturn = True
		Me._txtInterval_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtInterval_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtInterval_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtInterval_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtInterval_1.Location = New System.Drawing.Point(200, 24)
		Me._txtInterval_1.MaxLength = 0
		Me._txtInterval_1.Name = "_txtInterval_1"
		Me._txtInterval_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtInterval_1.Size = New System.Drawing.Size(65, 20)
		Me._txtInterval_1.TabIndex = 1
		Me._txtTime_1.AcceptsReturn = True
		Me._txtTime_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtTime_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTime_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTime_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtTime_1.Location = New System.Drawing.Point(112, 48)
		Me._txtTime_1.MaxLength = 0
		Me._txtTime_1.Name = "_txtTime_1"
		Me._txtTime_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTime_1.Size = New System.Drawing.Size(65, 20)
		Me._txtTime_1.TabIndex = 2
		Me._txtDate_1.AcceptsReturn = True
		Me._txtDate_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtDate_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDate_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtDate_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDate_1.Location = New System.Drawing.Point(200, 48)
		Me._txtDate_1.MaxLength = 0
		Me._txtDate_1.Name = "_txtDate_1"
		Me._txtDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDate_1.Size = New System.Drawing.Size(65, 20)
		Me._txtDate_1.TabIndex = 3
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 48)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(89, 17)
		Me.Label6.TabIndex = 25
		Me.Label6.Text = "Next Start Time"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(89, 17)
		Me.Label5.TabIndex = 24
		Me.Label5.Text = "Interval"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Frame1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.Frame1.Controls.Add(_updnDate_2)
		Me.Frame1.Controls.Add(_updnInterval_2)
		Me.Frame1.Controls.Add(_updnTime_2)
		Me.Frame1.Controls.Add(_updnValue_2)
		Me.Frame1.Controls.Add(_txtTime_2)
		Me.Frame1.Controls.Add(_txtValue_2)
		Me.Frame1.Controls.Add(_txtInterval_2)
		Me.Frame1.Controls.Add(_txtDate_2)
		Me.Frame1.Controls.Add(Label3)
		Me.Frame1.Controls.Add(Label4)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 152)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(289, 81)
		Me.Frame1.TabIndex = 20
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Download"
		Me._updnDate_2.LargeChange = 1
		Me._updnDate_2.Location = New System.Drawing.Point(265, 48)
		Me._updnDate_2.Maximum = 3
		Me._updnDate_2.Name = "_updnDate_2"
		Me._updnDate_2.Size = New System.Drawing.Size(13, 20)
		Me._updnDate_2.TabIndex = 32
		Me._updnInterval_2.LargeChange = 1
		Me._updnInterval_2.Location = New System.Drawing.Point(265, 24)
		Me._updnInterval_2.Maximum = 4
		Me._updnInterval_2.Name = "_updnInterval_2"
		Me._updnInterval_2.Size = New System.Drawing.Size(13, 20)
		Me._updnInterval_2.TabIndex = 31
		Me._updnTime_2.LargeChange = 1
		Me._updnTime_2.Location = New System.Drawing.Point(177, 48)
		Me._updnTime_2.Maximum = 3
		Me._updnTime_2.Name = "_updnTime_2"
		Me._updnTime_2.Size = New System.Drawing.Size(13, 20)
		Me._updnTime_2.TabIndex = 28
		Me._updnValue_2.LargeChange = 1
		Me._updnValue_2.Location = New System.Drawing.Point(177, 24)
		Me._updnValue_2.Maximum = 3
		Me._updnValue_2.Name = "_updnValue_2"
		Me._updnValue_2.Size = New System.Drawing.Size(13, 20)
		Me._updnValue_2.TabIndex = 27
		Me._txtTime_2.AcceptsReturn = True
		Me._txtTime_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtTime_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTime_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTime_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtTime_2.Location = New System.Drawing.Point(112, 48)
		Me._txtTime_2.MaxLength = 0
		Me._txtTime_2.Name = "_txtTime_2"
		Me._txtTime_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTime_2.Size = New System.Drawing.Size(65, 20)
		Me._txtTime_2.TabIndex = 27
		Me._txtValue_2.AcceptsReturn = True
		Me._txtValue_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtValue_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValue_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtValue_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValue_2.Location = New System.Drawing.Point(112, 24)
		Me._txtValue_2.MaxLength = 0
		Me._txtValue_2.Name = "_txtValue_2"
		Me._txtValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValue_2.Size = New System.Drawing.Size(65, 20)
		Me._txtValue_2.TabIndex = 26
		Me._txtInterval_2.AcceptsReturn = True
		Me._txtInterval_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtInterval_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtInterval_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtInterval_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtInterval_2.Location = New System.Drawing.Point(200, 24)
		Me._txtInterval_2.MaxLength = 0
		Me._txtInterval_2.Name = "_txtInterval_2"
		Me._txtInterval_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtInterval_2.Size = New System.Drawing.Size(65, 20)
		Me._txtInterval_2.TabIndex = 4
		Me._txtDate_2.AcceptsReturn = True
		Me._txtDate_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtDate_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDate_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtDate_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDate_2.Location = New System.Drawing.Point(200, 48)
		Me._txtDate_2.MaxLength = 0
		Me._txtDate_2.Name = "_txtDate_2"
		Me._txtDate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDate_2.Size = New System.Drawing.Size(65, 20)
		Me._txtDate_2.TabIndex = 5
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(48, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(49, 17)
		Me.Label3.TabIndex = 22
		Me.Label3.Text = "Interval"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(16, 48)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(81, 17)
		Me.Label4.TabIndex = 21
		Me.Label4.Text = "Next Start Time"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.cmdApply.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdApply.FlatAppearance.BorderSize = 0
		Me.cmdApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdApply.ForeColor = System.Drawing.Color.White
		Me.cmdApply.Location = New System.Drawing.Point(32, 248)
		Me.cmdApply.Name = "cmdApply"
		Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdApply.Size = New System.Drawing.Size(81, 33)
		Me.cmdApply.TabIndex = 6
		Me.cmdApply.Text = "Apply"
		Me.cmdApply.UseVisualStyleBackColor = False
        Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.FlatAppearance.BorderSize = 0
		Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.Color.White
		Me.cmdClose.Location = New System.Drawing.Point(192, 248)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(81, 33)
		Me.cmdClose.TabIndex = 7
		Me.cmdClose.Text = "Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.lblUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblUnit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUnit.Location = New System.Drawing.Point(112, 32)
		Me.lblUnit.Name = "lblUnit"
		Me.lblUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnit.Size = New System.Drawing.Size(153, 17)
		Me.lblUnit.TabIndex = 19
		Me.lblConnection.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblConnection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblConnection.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblConnection.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblConnection.Location = New System.Drawing.Point(112, 16)
		Me.lblConnection.Name = "lblConnection"
		Me.lblConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblConnection.Size = New System.Drawing.Size(153, 17)
		Me.lblConnection.TabIndex = 18
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(24, 32)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(81, 17)
		Me.Label2.TabIndex = 17
		Me.Label2.Text = "Unit/Controller"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(40, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(65, 17)
		Me.Label1.TabIndex = 16
		Me.Label1.Text = "Connection"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(305, 296)
		Me.Controls.Add(Frame2)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(cmdApply)
		Me.Controls.Add(cmdClose)
		Me.Controls.Add(lblUnit)
		Me.Controls.Add(lblConnection)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(2, 18)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPoll"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Configure"
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents _updnDate_1 As System.Windows.Forms.VScrollBar
    Friend WithEvents _updnInterval_1 As System.Windows.Forms.VScrollBar
    Friend WithEvents _updnTime_1 As System.Windows.Forms.VScrollBar
    Friend WithEvents _updnValue_1 As System.Windows.Forms.VScrollBar
    Friend WithEvents _updnDate_2 As System.Windows.Forms.VScrollBar
    Friend WithEvents _updnInterval_2 As System.Windows.Forms.VScrollBar
    Friend WithEvents _updnTime_2 As System.Windows.Forms.VScrollBar
    Friend WithEvents _updnValue_2 As System.Windows.Forms.VScrollBar
#End Region
End Class
