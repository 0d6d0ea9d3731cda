<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHOU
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
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lvHOU As System.Windows.Forms.ListView
	Public WithEvents lblHiInjRate As System.Windows.Forms.Label
	Public WithEvents lblLoInjRate As System.Windows.Forms.Label
	Public WithEvents lblTotOdorant As System.Windows.Forms.Label
	Public WithEvents lblAvgInjRate As System.Windows.Forms.Label
	Public WithEvents lblHiInjRateH As System.Windows.Forms.Label
	Public WithEvents lblLoInjRateH As System.Windows.Forms.Label
	Public WithEvents lblTotOdorantH As System.Windows.Forms.Label
	Public WithEvents lblAvgInjRateH As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHOU))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdClose = New System.Windows.Forms.Button
		Me.lvHOU = New System.Windows.Forms.ListView
		Me.lblHiInjRate = New System.Windows.Forms.Label
		Me.lblLoInjRate = New System.Windows.Forms.Label
		Me.lblTotOdorant = New System.Windows.Forms.Label
		Me.lblAvgInjRate = New System.Windows.Forms.Label
		Me.lblHiInjRateH = New System.Windows.Forms.Label
		Me.lblLoInjRateH = New System.Windows.Forms.Label
		Me.lblTotOdorantH = New System.Windows.Forms.Label
		Me.lblAvgInjRateH = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.FlatAppearance.BorderSize = 0
		Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.Color.White
		Me.cmdClose.Location = New System.Drawing.Point(272, 464)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(73, 33)
		Me.cmdClose.TabIndex = 1
		Me.cmdClose.Text = "Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'lvHOU
		'
		Me.lvHOU.BackColor = System.Drawing.SystemColors.Window
		Me.lvHOU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvHOU.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvHOU.FullRowSelect = True
		Me.lvHOU.HideSelection = False
		Me.lvHOU.LabelEdit = True
		Me.lvHOU.Location = New System.Drawing.Point(8, 16)
		Me.lvHOU.Name = "lvHOU"
		Me.lvHOU.Size = New System.Drawing.Size(601, 385)
		Me.lvHOU.TabIndex = 0
		Me.lvHOU.UseCompatibleStateImageBehavior = False
		Me.lvHOU.View = System.Windows.Forms.View.Details
		'
		'lblHiInjRate
		'
		Me.lblHiInjRate.AutoSize = True
		Me.lblHiInjRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblHiInjRate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHiInjRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHiInjRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHiInjRate.Location = New System.Drawing.Point(472, 440)
		Me.lblHiInjRate.Name = "lblHiInjRate"
		Me.lblHiInjRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHiInjRate.Size = New System.Drawing.Size(61, 13)
		Me.lblHiInjRate.TabIndex = 9
		Me.lblHiInjRate.Text = "lblHiInjRate"
		'
		'lblLoInjRate
		'
		Me.lblLoInjRate.AutoSize = True
		Me.lblLoInjRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblLoInjRate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLoInjRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLoInjRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLoInjRate.Location = New System.Drawing.Point(472, 416)
		Me.lblLoInjRate.Name = "lblLoInjRate"
		Me.lblLoInjRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLoInjRate.Size = New System.Drawing.Size(63, 13)
		Me.lblLoInjRate.TabIndex = 8
		Me.lblLoInjRate.Text = "lblLoInjRate"
		'
		'lblTotOdorant
		'
		Me.lblTotOdorant.AutoSize = True
		Me.lblTotOdorant.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblTotOdorant.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotOdorant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotOdorant.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTotOdorant.Location = New System.Drawing.Point(168, 440)
		Me.lblTotOdorant.Name = "lblTotOdorant"
		Me.lblTotOdorant.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotOdorant.Size = New System.Drawing.Size(71, 13)
		Me.lblTotOdorant.TabIndex = 7
		Me.lblTotOdorant.Text = "lblTotOdorant"
		'
		'lblAvgInjRate
		'
		Me.lblAvgInjRate.AutoSize = True
		Me.lblAvgInjRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblAvgInjRate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAvgInjRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAvgInjRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAvgInjRate.Location = New System.Drawing.Point(168, 416)
		Me.lblAvgInjRate.Name = "lblAvgInjRate"
		Me.lblAvgInjRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAvgInjRate.Size = New System.Drawing.Size(70, 13)
		Me.lblAvgInjRate.TabIndex = 6
		Me.lblAvgInjRate.Text = "lblAvgInjRate"
		'
		'lblHiInjRateH
		'
		Me.lblHiInjRateH.AutoSize = True
		Me.lblHiInjRateH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblHiInjRateH.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHiInjRateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHiInjRateH.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHiInjRateH.Location = New System.Drawing.Point(373, 440)
		Me.lblHiInjRateH.Name = "lblHiInjRateH"
		Me.lblHiInjRateH.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHiInjRateH.Size = New System.Drawing.Size(101, 13)
		Me.lblHiInjRateH.TabIndex = 5
		Me.lblHiInjRateH.Text = "High Injection Rate:"
		Me.lblHiInjRateH.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblLoInjRateH
		'
		Me.lblLoInjRateH.AutoSize = True
		Me.lblLoInjRateH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblLoInjRateH.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLoInjRateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLoInjRateH.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLoInjRateH.Location = New System.Drawing.Point(376, 416)
		Me.lblLoInjRateH.Name = "lblLoInjRateH"
		Me.lblLoInjRateH.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLoInjRateH.Size = New System.Drawing.Size(99, 13)
		Me.lblLoInjRateH.TabIndex = 4
		Me.lblLoInjRateH.Text = "Low Injection Rate:"
		Me.lblLoInjRateH.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTotOdorantH
		'
		Me.lblTotOdorantH.AutoSize = True
		Me.lblTotOdorantH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblTotOdorantH.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotOdorantH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotOdorantH.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTotOdorantH.Location = New System.Drawing.Point(64, 440)
		Me.lblTotOdorantH.Name = "lblTotOdorantH"
		Me.lblTotOdorantH.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotOdorantH.Size = New System.Drawing.Size(103, 13)
		Me.lblTotOdorantH.TabIndex = 3
		Me.lblTotOdorantH.Text = "Total Odorant Used:"
		Me.lblTotOdorantH.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblAvgInjRateH
		'
		Me.lblAvgInjRateH.AutoSize = True
		Me.lblAvgInjRateH.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.lblAvgInjRateH.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAvgInjRateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAvgInjRateH.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAvgInjRateH.Location = New System.Drawing.Point(70, 416)
		Me.lblAvgInjRateH.Name = "lblAvgInjRateH"
		Me.lblAvgInjRateH.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAvgInjRateH.Size = New System.Drawing.Size(101, 13)
		Me.lblAvgInjRateH.TabIndex = 2
		Me.lblAvgInjRateH.Text = "Avg. Injection Rate:"
		Me.lblAvgInjRateH.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmHOU
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(618, 512)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.lvHOU)
		Me.Controls.Add(Me.lblHiInjRate)
		Me.Controls.Add(Me.lblLoInjRate)
		Me.Controls.Add(Me.lblTotOdorant)
		Me.Controls.Add(Me.lblAvgInjRate)
		Me.Controls.Add(Me.lblHiInjRateH)
		Me.Controls.Add(Me.lblLoInjRateH)
		Me.Controls.Add(Me.lblTotOdorantH)
		Me.Controls.Add(Me.lblAvgInjRateH)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmHOU"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Hourly Odorant Usage (HOU)"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
