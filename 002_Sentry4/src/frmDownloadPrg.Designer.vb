<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadPrg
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
	Public WithEvents prgDownload As ProgBar.ProgBarPlus
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblRetries As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblBadBlocks As System.Windows.Forms.Label
	Public WithEvents cmdAbort As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.prgDownload = New ProgBar.ProgBarPlus()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRetries = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblBadBlocks = New System.Windows.Forms.Label()
        Me.cmdAbort = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'prgDownload
        '
        Me.prgDownload.BarColorSolid = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.prgDownload.BorderWidth = CType(1, Short)
        Me.prgDownload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.prgDownload.Location = New System.Drawing.Point(16, 16)
        Me.prgDownload.Max = 131071
        Me.prgDownload.Min = 0
        Me.prgDownload.Name = "prgDownload"
        Me.prgDownload.Orientation = ProgBar.ProgBarPlus.eOrientation.Horizontal
        Me.prgDownload.Size = New System.Drawing.Size(281, 25)
        Me.prgDownload.TabIndex = 0
        Me.prgDownload.Value = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Retries:"
        '
        'lblRetries
        '
        Me.lblRetries.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblRetries.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetries.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRetries.Location = New System.Drawing.Point(96, 56)
        Me.lblRetries.Name = "lblRetries"
        Me.lblRetries.Size = New System.Drawing.Size(89, 17)
        Me.lblRetries.TabIndex = 2
        Me.lblRetries.Tag = "0"
        Me.lblRetries.Text = "0"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Bad Blocks:"
        '
        'lblBadBlocks
        '
        Me.lblBadBlocks.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblBadBlocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBadBlocks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBadBlocks.Location = New System.Drawing.Point(96, 80)
        Me.lblBadBlocks.Name = "lblBadBlocks"
        Me.lblBadBlocks.Size = New System.Drawing.Size(89, 17)
        Me.lblBadBlocks.TabIndex = 4
        Me.lblBadBlocks.Text = "0"
        '
        'cmdAbort
        '
        Me.cmdAbort.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.cmdAbort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbort.FlatAppearance.BorderSize = 0
        Me.cmdAbort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAbort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbort.ForeColor = System.Drawing.Color.White
        Me.cmdAbort.Location = New System.Drawing.Point(208, 60)
        Me.cmdAbort.Name = "cmdAbort"
        Me.cmdAbort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbort.Size = New System.Drawing.Size(89, 33)
        Me.cmdAbort.TabIndex = 5
        Me.cmdAbort.Text = "Abort"
        Me.cmdAbort.UseVisualStyleBackColor = False
        '
        'frmDownloadPrg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(313, 112)
        Me.ControlBox = False
        Me.Controls.Add(Me.prgDownload)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblRetries)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblBadBlocks)
        Me.Controls.Add(Me.cmdAbort)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDownloadPrg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Downloading Memory Module"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
