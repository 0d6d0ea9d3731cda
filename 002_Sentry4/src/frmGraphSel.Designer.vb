<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraphSel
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
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdGraph As System.Windows.Forms.Button
    Public WithEvents _optGraphType_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optGraphType_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optGraphType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optGraphType_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optGraphType_4 As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As colorGroupBox
    Public WithEvents _ckRunning_3 As System.Windows.Forms.CheckBox
    Public WithEvents _ckRunning_2 As System.Windows.Forms.CheckBox
    Public WithEvents _ckRunning_1 As System.Windows.Forms.CheckBox
    Public WithEvents _ckRunning_0 As System.Windows.Forms.CheckBox
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _fraDataToPlot_1 As colorGroupBox
    Public WithEvents _ckTank_3 As System.Windows.Forms.CheckBox
    Public WithEvents _ckTank_2 As System.Windows.Forms.CheckBox
    Public WithEvents _ckTank_1 As System.Windows.Forms.CheckBox
    Public WithEvents _ckTank_0 As System.Windows.Forms.CheckBox
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _fraDataToPlot_2 As colorGroupBox
    Public WithEvents _ckPump_3 As System.Windows.Forms.CheckBox
    Public WithEvents _ckPump_2 As System.Windows.Forms.CheckBox
    Public WithEvents _ckPump_1 As System.Windows.Forms.CheckBox
    Public WithEvents _ckPump_0 As System.Windows.Forms.CheckBox
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _fraDataToPlot_3 As colorGroupBox
    Public WithEvents _ckVerData_3 As System.Windows.Forms.CheckBox
    Public WithEvents _ckVerData_2 As System.Windows.Forms.CheckBox
    Public WithEvents _ckVerData_1 As System.Windows.Forms.CheckBox
    Public WithEvents _ckVerData_0 As System.Windows.Forms.CheckBox
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _fraDataToPlot_4 As colorGroupBox
    Public WithEvents optHOU As System.Windows.Forms.RadioButton
    Public WithEvents optDOU As System.Windows.Forms.RadioButton
    Public WithEvents _ckOdorant_2 As System.Windows.Forms.CheckBox
    Public WithEvents _ckOdorant_0 As System.Windows.Forms.CheckBox
    Public WithEvents _ckOdorant_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _fraDataToPlot_0 As colorGroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraphSel))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdGraph = New System.Windows.Forms.Button()
        Me.Frame1 = New Sentry4.colorGroupBox()
        Me._optGraphType_0 = New System.Windows.Forms.RadioButton()
        Me._optGraphType_2 = New System.Windows.Forms.RadioButton()
        Me._optGraphType_1 = New System.Windows.Forms.RadioButton()
        Me._optGraphType_3 = New System.Windows.Forms.RadioButton()
        Me._optGraphType_4 = New System.Windows.Forms.RadioButton()
        Me._fraDataToPlot_1 = New Sentry4.colorGroupBox()
        Me._ckRunning_3 = New System.Windows.Forms.CheckBox()
        Me._ckRunning_2 = New System.Windows.Forms.CheckBox()
        Me._ckRunning_1 = New System.Windows.Forms.CheckBox()
        Me._ckRunning_0 = New System.Windows.Forms.CheckBox()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._fraDataToPlot_2 = New Sentry4.colorGroupBox()
        Me._ckTank_3 = New System.Windows.Forms.CheckBox()
        Me._ckTank_2 = New System.Windows.Forms.CheckBox()
        Me._ckTank_1 = New System.Windows.Forms.CheckBox()
        Me._ckTank_0 = New System.Windows.Forms.CheckBox()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._fraDataToPlot_3 = New Sentry4.colorGroupBox()
        Me._ckPump_3 = New System.Windows.Forms.CheckBox()
        Me._ckPump_2 = New System.Windows.Forms.CheckBox()
        Me._ckPump_1 = New System.Windows.Forms.CheckBox()
        Me._ckPump_0 = New System.Windows.Forms.CheckBox()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._fraDataToPlot_4 = New Sentry4.colorGroupBox()
        Me._ckVerData_3 = New System.Windows.Forms.CheckBox()
        Me._ckVerData_2 = New System.Windows.Forms.CheckBox()
        Me._ckVerData_1 = New System.Windows.Forms.CheckBox()
        Me._ckVerData_0 = New System.Windows.Forms.CheckBox()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._fraDataToPlot_0 = New Sentry4.colorGroupBox()
        Me.optHOU = New System.Windows.Forms.RadioButton()
        Me.optDOU = New System.Windows.Forms.RadioButton()
        Me._ckOdorant_2 = New System.Windows.Forms.CheckBox()
        Me._ckOdorant_0 = New System.Windows.Forms.CheckBox()
        Me._ckOdorant_1 = New System.Windows.Forms.CheckBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me._fraDataToPlot_1.SuspendLayout()
        Me._fraDataToPlot_2.SuspendLayout()
        Me._fraDataToPlot_3.SuspendLayout()
        Me._fraDataToPlot_4.SuspendLayout()
        Me._fraDataToPlot_0.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.FlatAppearance.BorderSize = 0
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Location = New System.Drawing.Point(264, 184)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(89, 41)
        Me.cmdExit.TabIndex = 27
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdGraph
        '
        Me.cmdGraph.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdGraph.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGraph.FlatAppearance.BorderSize = 0
        Me.cmdGraph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGraph.ForeColor = System.Drawing.Color.White
        Me.cmdGraph.Location = New System.Drawing.Point(128, 184)
        Me.cmdGraph.Name = "cmdGraph"
        Me.cmdGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGraph.Size = New System.Drawing.Size(89, 41)
        Me.cmdGraph.TabIndex = 26
        Me.cmdGraph.Text = "Graph"
        Me.cmdGraph.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Frame1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Frame1.Controls.Add(Me._optGraphType_0)
        Me.Frame1.Controls.Add(Me._optGraphType_2)
        Me.Frame1.Controls.Add(Me._optGraphType_1)
        Me.Frame1.Controls.Add(Me._optGraphType_3)
        Me.Frame1.Controls.Add(Me._optGraphType_4)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(217, 153)
        Me.Frame1.TabIndex = 28
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Select Graph Type"
        '
        '_optGraphType_0
        '
        Me._optGraphType_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._optGraphType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optGraphType_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optGraphType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optGraphType_0.Location = New System.Drawing.Point(32, 24)
        Me._optGraphType_0.Name = "_optGraphType_0"
        Me._optGraphType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optGraphType_0.Size = New System.Drawing.Size(153, 17)
        Me._optGraphType_0.TabIndex = 0
        Me._optGraphType_0.TabStop = True
        Me._optGraphType_0.Text = "Odorant Usage"
        Me._optGraphType_0.UseVisualStyleBackColor = False
        '
        '_optGraphType_2
        '
        Me._optGraphType_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._optGraphType_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optGraphType_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optGraphType_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optGraphType_2.Location = New System.Drawing.Point(32, 72)
        Me._optGraphType_2.Name = "_optGraphType_2"
        Me._optGraphType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optGraphType_2.Size = New System.Drawing.Size(153, 17)
        Me._optGraphType_2.TabIndex = 2
        Me._optGraphType_2.TabStop = True
        Me._optGraphType_2.Text = "Tank Status"
        Me._optGraphType_2.UseVisualStyleBackColor = False
        '
        '_optGraphType_1
        '
        Me._optGraphType_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._optGraphType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optGraphType_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optGraphType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optGraphType_1.Location = New System.Drawing.Point(32, 48)
        Me._optGraphType_1.Name = "_optGraphType_1"
        Me._optGraphType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optGraphType_1.Size = New System.Drawing.Size(153, 17)
        Me._optGraphType_1.TabIndex = 1
        Me._optGraphType_1.TabStop = True
        Me._optGraphType_1.Text = "Running Status"
        Me._optGraphType_1.UseVisualStyleBackColor = False
        '
        '_optGraphType_3
        '
        Me._optGraphType_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._optGraphType_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optGraphType_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optGraphType_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optGraphType_3.Location = New System.Drawing.Point(32, 96)
        Me._optGraphType_3.Name = "_optGraphType_3"
        Me._optGraphType_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optGraphType_3.Size = New System.Drawing.Size(153, 17)
        Me._optGraphType_3.TabIndex = 3
        Me._optGraphType_3.TabStop = True
        Me._optGraphType_3.Text = "Pump Performance"
        Me._optGraphType_3.UseVisualStyleBackColor = False
        '
        '_optGraphType_4
        '
        Me._optGraphType_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._optGraphType_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optGraphType_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optGraphType_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optGraphType_4.Location = New System.Drawing.Point(32, 120)
        Me._optGraphType_4.Name = "_optGraphType_4"
        Me._optGraphType_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optGraphType_4.Size = New System.Drawing.Size(153, 17)
        Me._optGraphType_4.TabIndex = 4
        Me._optGraphType_4.TabStop = True
        Me._optGraphType_4.Text = "Verometer Performance"
        Me._optGraphType_4.UseVisualStyleBackColor = False
        '
        '_fraDataToPlot_1
        '
        Me._fraDataToPlot_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._fraDataToPlot_1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me._fraDataToPlot_1.Controls.Add(Me._ckRunning_3)
        Me._fraDataToPlot_1.Controls.Add(Me._ckRunning_2)
        Me._fraDataToPlot_1.Controls.Add(Me._ckRunning_1)
        Me._fraDataToPlot_1.Controls.Add(Me._ckRunning_0)
        Me._fraDataToPlot_1.Controls.Add(Me._Label1_1)
        Me._fraDataToPlot_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraDataToPlot_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fraDataToPlot_1.Location = New System.Drawing.Point(248, 16)
        Me._fraDataToPlot_1.Name = "_fraDataToPlot_1"
        Me._fraDataToPlot_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fraDataToPlot_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraDataToPlot_1.Size = New System.Drawing.Size(217, 153)
        Me._fraDataToPlot_1.TabIndex = 31
        Me._fraDataToPlot_1.TabStop = False
        Me._fraDataToPlot_1.Text = "Data to Plot"
        '
        '_ckRunning_3
        '
        Me._ckRunning_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckRunning_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckRunning_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckRunning_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckRunning_3.Location = New System.Drawing.Point(32, 104)
        Me._ckRunning_3.Name = "_ckRunning_3"
        Me._ckRunning_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckRunning_3.Size = New System.Drawing.Size(169, 17)
        Me._ckRunning_3.TabIndex = 13
        Me._ckRunning_3.Text = "Pump Displacement"
        Me._ckRunning_3.UseVisualStyleBackColor = False
        '
        '_ckRunning_2
        '
        Me._ckRunning_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckRunning_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckRunning_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckRunning_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckRunning_2.Location = New System.Drawing.Point(32, 80)
        Me._ckRunning_2.Name = "_ckRunning_2"
        Me._ckRunning_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckRunning_2.Size = New System.Drawing.Size(169, 17)
        Me._ckRunning_2.TabIndex = 12
        Me._ckRunning_2.Text = "Flow Rate"
        Me._ckRunning_2.UseVisualStyleBackColor = False
        '
        '_ckRunning_1
        '
        Me._ckRunning_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckRunning_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckRunning_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckRunning_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckRunning_1.Location = New System.Drawing.Point(32, 56)
        Me._ckRunning_1.Name = "_ckRunning_1"
        Me._ckRunning_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckRunning_1.Size = New System.Drawing.Size(169, 17)
        Me._ckRunning_1.TabIndex = 11
        Me._ckRunning_1.Text = "Odorant Temperature"
        Me._ckRunning_1.UseVisualStyleBackColor = False
        '
        '_ckRunning_0
        '
        Me._ckRunning_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckRunning_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckRunning_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckRunning_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckRunning_0.Location = New System.Drawing.Point(32, 32)
        Me._ckRunning_0.Name = "_ckRunning_0"
        Me._ckRunning_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckRunning_0.Size = New System.Drawing.Size(169, 17)
        Me._ckRunning_0.TabIndex = 10
        Me._ckRunning_0.Text = "Battery Level"
        Me._ckRunning_0.UseVisualStyleBackColor = False
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(8, 128)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(80, 13)
        Me._Label1_1.TabIndex = 32
        Me._Label1_1.Text = "Running Status"
        Me._Label1_1.Visible = False
        '
        '_fraDataToPlot_2
        '
        Me._fraDataToPlot_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._fraDataToPlot_2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me._fraDataToPlot_2.Controls.Add(Me._ckTank_3)
        Me._fraDataToPlot_2.Controls.Add(Me._ckTank_2)
        Me._fraDataToPlot_2.Controls.Add(Me._ckTank_1)
        Me._fraDataToPlot_2.Controls.Add(Me._ckTank_0)
        Me._fraDataToPlot_2.Controls.Add(Me._Label1_2)
        Me._fraDataToPlot_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraDataToPlot_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fraDataToPlot_2.Location = New System.Drawing.Point(248, 16)
        Me._fraDataToPlot_2.Name = "_fraDataToPlot_2"
        Me._fraDataToPlot_2.Padding = New System.Windows.Forms.Padding(0)
        Me._fraDataToPlot_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraDataToPlot_2.Size = New System.Drawing.Size(217, 153)
        Me._fraDataToPlot_2.TabIndex = 33
        Me._fraDataToPlot_2.TabStop = False
        Me._fraDataToPlot_2.Text = "Data to Plot"
        '
        '_ckTank_3
        '
        Me._ckTank_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckTank_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckTank_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckTank_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckTank_3.Location = New System.Drawing.Point(32, 104)
        Me._ckTank_3.Name = "_ckTank_3"
        Me._ckTank_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckTank_3.Size = New System.Drawing.Size(169, 17)
        Me._ckTank_3.TabIndex = 17
        Me._ckTank_3.Text = "Bulk Tank Level (%)"
        Me._ckTank_3.UseVisualStyleBackColor = False
        '
        '_ckTank_2
        '
        Me._ckTank_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckTank_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckTank_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckTank_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckTank_2.Location = New System.Drawing.Point(32, 80)
        Me._ckTank_2.Name = "_ckTank_2"
        Me._ckTank_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckTank_2.Size = New System.Drawing.Size(169, 17)
        Me._ckTank_2.TabIndex = 16
        Me._ckTank_2.Text = "Fill Valve Pressure"
        Me._ckTank_2.UseVisualStyleBackColor = False
        '
        '_ckTank_1
        '
        Me._ckTank_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckTank_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckTank_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckTank_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckTank_1.Location = New System.Drawing.Point(32, 56)
        Me._ckTank_1.Name = "_ckTank_1"
        Me._ckTank_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckTank_1.Size = New System.Drawing.Size(169, 17)
        Me._ckTank_1.TabIndex = 15
        Me._ckTank_1.Text = "Odorant Temperature"
        Me._ckTank_1.UseVisualStyleBackColor = False
        '
        '_ckTank_0
        '
        Me._ckTank_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckTank_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckTank_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckTank_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckTank_0.Location = New System.Drawing.Point(32, 32)
        Me._ckTank_0.Name = "_ckTank_0"
        Me._ckTank_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckTank_0.Size = New System.Drawing.Size(169, 17)
        Me._ckTank_0.TabIndex = 14
        Me._ckTank_0.Text = "Exp. Tank Pressure"
        Me._ckTank_0.UseVisualStyleBackColor = False
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(8, 128)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(65, 13)
        Me._Label1_2.TabIndex = 34
        Me._Label1_2.Text = "Tank Status"
        Me._Label1_2.Visible = False
        '
        '_fraDataToPlot_3
        '
        Me._fraDataToPlot_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._fraDataToPlot_3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me._fraDataToPlot_3.Controls.Add(Me._ckPump_3)
        Me._fraDataToPlot_3.Controls.Add(Me._ckPump_2)
        Me._fraDataToPlot_3.Controls.Add(Me._ckPump_1)
        Me._fraDataToPlot_3.Controls.Add(Me._ckPump_0)
        Me._fraDataToPlot_3.Controls.Add(Me._Label1_3)
        Me._fraDataToPlot_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraDataToPlot_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fraDataToPlot_3.Location = New System.Drawing.Point(248, 16)
        Me._fraDataToPlot_3.Name = "_fraDataToPlot_3"
        Me._fraDataToPlot_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fraDataToPlot_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraDataToPlot_3.Size = New System.Drawing.Size(217, 153)
        Me._fraDataToPlot_3.TabIndex = 35
        Me._fraDataToPlot_3.TabStop = False
        Me._fraDataToPlot_3.Text = "Data to Plot"
        '
        '_ckPump_3
        '
        Me._ckPump_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckPump_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckPump_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckPump_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckPump_3.Location = New System.Drawing.Point(32, 104)
        Me._ckPump_3.Name = "_ckPump_3"
        Me._ckPump_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckPump_3.Size = New System.Drawing.Size(153, 17)
        Me._ckPump_3.TabIndex = 21
        Me._ckPump_3.Text = "Verometer Level"
        Me._ckPump_3.UseVisualStyleBackColor = False
        '
        '_ckPump_2
        '
        Me._ckPump_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckPump_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckPump_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckPump_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckPump_2.Location = New System.Drawing.Point(32, 80)
        Me._ckPump_2.Name = "_ckPump_2"
        Me._ckPump_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckPump_2.Size = New System.Drawing.Size(153, 17)
        Me._ckPump_2.TabIndex = 20
        Me._ckPump_2.Text = "Pump Displacement"
        Me._ckPump_2.UseVisualStyleBackColor = False
        '
        '_ckPump_1
        '
        Me._ckPump_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckPump_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckPump_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckPump_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckPump_1.Location = New System.Drawing.Point(32, 56)
        Me._ckPump_1.Name = "_ckPump_1"
        Me._ckPump_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckPump_1.Size = New System.Drawing.Size(153, 17)
        Me._ckPump_1.TabIndex = 19
        Me._ckPump_1.Text = "Odorant Temperature"
        Me._ckPump_1.UseVisualStyleBackColor = False
        '
        '_ckPump_0
        '
        Me._ckPump_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckPump_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckPump_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckPump_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckPump_0.Location = New System.Drawing.Point(32, 32)
        Me._ckPump_0.Name = "_ckPump_0"
        Me._ckPump_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckPump_0.Size = New System.Drawing.Size(153, 17)
        Me._ckPump_0.TabIndex = 18
        Me._ckPump_0.Text = "Exp. Tank Pressure"
        Me._ckPump_0.UseVisualStyleBackColor = False
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(8, 128)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(97, 13)
        Me._Label1_3.TabIndex = 36
        Me._Label1_3.Text = "Pump Performance"
        Me._Label1_3.Visible = False
        '
        '_fraDataToPlot_4
        '
        Me._fraDataToPlot_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._fraDataToPlot_4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me._fraDataToPlot_4.Controls.Add(Me._ckVerData_3)
        Me._fraDataToPlot_4.Controls.Add(Me._ckVerData_2)
        Me._fraDataToPlot_4.Controls.Add(Me._ckVerData_1)
        Me._fraDataToPlot_4.Controls.Add(Me._ckVerData_0)
        Me._fraDataToPlot_4.Controls.Add(Me._Label1_4)
        Me._fraDataToPlot_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraDataToPlot_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fraDataToPlot_4.Location = New System.Drawing.Point(248, 16)
        Me._fraDataToPlot_4.Name = "_fraDataToPlot_4"
        Me._fraDataToPlot_4.Padding = New System.Windows.Forms.Padding(0)
        Me._fraDataToPlot_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraDataToPlot_4.Size = New System.Drawing.Size(217, 153)
        Me._fraDataToPlot_4.TabIndex = 37
        Me._fraDataToPlot_4.TabStop = False
        Me._fraDataToPlot_4.Text = "Data to Plot"
        '
        '_ckVerData_3
        '
        Me._ckVerData_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckVerData_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckVerData_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckVerData_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckVerData_3.Location = New System.Drawing.Point(32, 104)
        Me._ckVerData_3.Name = "_ckVerData_3"
        Me._ckVerData_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckVerData_3.Size = New System.Drawing.Size(137, 17)
        Me._ckVerData_3.TabIndex = 25
        Me._ckVerData_3.Text = "Verometer Level"
        Me._ckVerData_3.UseVisualStyleBackColor = False
        '
        '_ckVerData_2
        '
        Me._ckVerData_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckVerData_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckVerData_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckVerData_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckVerData_2.Location = New System.Drawing.Point(32, 80)
        Me._ckVerData_2.Name = "_ckVerData_2"
        Me._ckVerData_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckVerData_2.Size = New System.Drawing.Size(137, 17)
        Me._ckVerData_2.TabIndex = 24
        Me._ckVerData_2.Text = "Fill Valve Pressure"
        Me._ckVerData_2.UseVisualStyleBackColor = False
        '
        '_ckVerData_1
        '
        Me._ckVerData_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckVerData_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckVerData_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckVerData_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckVerData_1.Location = New System.Drawing.Point(32, 56)
        Me._ckVerData_1.Name = "_ckVerData_1"
        Me._ckVerData_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckVerData_1.Size = New System.Drawing.Size(137, 17)
        Me._ckVerData_1.TabIndex = 23
        Me._ckVerData_1.Text = "Exp. Tank Pressure"
        Me._ckVerData_1.UseVisualStyleBackColor = False
        '
        '_ckVerData_0
        '
        Me._ckVerData_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckVerData_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckVerData_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckVerData_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckVerData_0.Location = New System.Drawing.Point(32, 32)
        Me._ckVerData_0.Name = "_ckVerData_0"
        Me._ckVerData_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckVerData_0.Size = New System.Drawing.Size(137, 17)
        Me._ckVerData_0.TabIndex = 22
        Me._ckVerData_0.Text = "Differential Pressure"
        Me._ckVerData_0.UseVisualStyleBackColor = False
        '
        '_Label1_4
        '
        Me._Label1_4.AutoSize = True
        Me._Label1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(8, 128)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(118, 13)
        Me._Label1_4.TabIndex = 38
        Me._Label1_4.Text = "Verometer Performance"
        Me._Label1_4.Visible = False
        '
        '_fraDataToPlot_0
        '
        Me._fraDataToPlot_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._fraDataToPlot_0.BorderColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me._fraDataToPlot_0.Controls.Add(Me.optHOU)
        Me._fraDataToPlot_0.Controls.Add(Me.optDOU)
        Me._fraDataToPlot_0.Controls.Add(Me._ckOdorant_2)
        Me._fraDataToPlot_0.Controls.Add(Me._ckOdorant_0)
        Me._fraDataToPlot_0.Controls.Add(Me._ckOdorant_1)
        Me._fraDataToPlot_0.Controls.Add(Me._Label1_0)
        Me._fraDataToPlot_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraDataToPlot_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fraDataToPlot_0.Location = New System.Drawing.Point(248, 16)
        Me._fraDataToPlot_0.Name = "_fraDataToPlot_0"
        Me._fraDataToPlot_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fraDataToPlot_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraDataToPlot_0.Size = New System.Drawing.Size(217, 153)
        Me._fraDataToPlot_0.TabIndex = 29
        Me._fraDataToPlot_0.TabStop = False
        Me._fraDataToPlot_0.Text = "Data to Plot"
        '
        'optHOU
        '
        Me.optHOU.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.optHOU.Cursor = System.Windows.Forms.Cursors.Default
        Me.optHOU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optHOU.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optHOU.Location = New System.Drawing.Point(16, 72)
        Me.optHOU.Name = "optHOU"
        Me.optHOU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optHOU.Size = New System.Drawing.Size(65, 17)
        Me.optHOU.TabIndex = 6
        Me.optHOU.TabStop = True
        Me.optHOU.Text = "HOU's"
        Me.optHOU.UseVisualStyleBackColor = False
        '
        'optDOU
        '
        Me.optDOU.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.optDOU.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDOU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDOU.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDOU.Location = New System.Drawing.Point(16, 48)
        Me.optDOU.Name = "optDOU"
        Me.optDOU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDOU.Size = New System.Drawing.Size(65, 17)
        Me.optDOU.TabIndex = 5
        Me.optDOU.TabStop = True
        Me.optDOU.Text = "DOU's"
        Me.optDOU.UseVisualStyleBackColor = False
        '
        '_ckOdorant_2
        '
        Me._ckOdorant_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckOdorant_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckOdorant_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckOdorant_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckOdorant_2.Location = New System.Drawing.Point(88, 80)
        Me._ckOdorant_2.Name = "_ckOdorant_2"
        Me._ckOdorant_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckOdorant_2.Size = New System.Drawing.Size(113, 17)
        Me._ckOdorant_2.TabIndex = 9
        Me._ckOdorant_2.Text = "Odorant Injected"
        Me._ckOdorant_2.UseVisualStyleBackColor = False
        '
        '_ckOdorant_0
        '
        Me._ckOdorant_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckOdorant_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckOdorant_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckOdorant_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckOdorant_0.Location = New System.Drawing.Point(88, 32)
        Me._ckOdorant_0.Name = "_ckOdorant_0"
        Me._ckOdorant_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckOdorant_0.Size = New System.Drawing.Size(113, 17)
        Me._ckOdorant_0.TabIndex = 8
        Me._ckOdorant_0.Text = "Injection Rate"
        Me._ckOdorant_0.UseVisualStyleBackColor = False
        '
        '_ckOdorant_1
        '
        Me._ckOdorant_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._ckOdorant_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckOdorant_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ckOdorant_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckOdorant_1.Location = New System.Drawing.Point(88, 56)
        Me._ckOdorant_1.Name = "_ckOdorant_1"
        Me._ckOdorant_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckOdorant_1.Size = New System.Drawing.Size(113, 17)
        Me._ckOdorant_1.TabIndex = 7
        Me._ckOdorant_1.Text = "Accum. Flow"
        Me._ckOdorant_1.UseVisualStyleBackColor = False
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(8, 128)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(79, 13)
        Me._Label1_0.TabIndex = 30
        Me._Label1_0.Text = "Odorant Usage"
        Me._Label1_0.Visible = False
        '
        'frmGraphSel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(482, 242)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdGraph)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me._fraDataToPlot_1)
        Me.Controls.Add(Me._fraDataToPlot_2)
        Me.Controls.Add(Me._fraDataToPlot_3)
        Me.Controls.Add(Me._fraDataToPlot_4)
        Me.Controls.Add(Me._fraDataToPlot_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(2, 18)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGraphSel"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Graph"
        Me.Frame1.ResumeLayout(False)
        Me._fraDataToPlot_1.ResumeLayout(False)
        Me._fraDataToPlot_1.PerformLayout()
        Me._fraDataToPlot_2.ResumeLayout(False)
        Me._fraDataToPlot_2.PerformLayout()
        Me._fraDataToPlot_3.ResumeLayout(False)
        Me._fraDataToPlot_3.PerformLayout()
        Me._fraDataToPlot_4.ResumeLayout(False)
        Me._fraDataToPlot_4.PerformLayout()
        Me._fraDataToPlot_0.ResumeLayout(False)
        Me._fraDataToPlot_0.PerformLayout()
        Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
