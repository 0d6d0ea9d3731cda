Partial Friend Class frmMonitorPollData
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim CBlendItems1 As ProgBar.cBlendItems = New ProgBar.cBlendItems
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cdiagFilesOpen = New System.Windows.Forms.OpenFileDialog
        Me.cdiagFilesSave = New System.Windows.Forms.SaveFileDialog
        Me.tabData = New System.Windows.Forms.TabControl
        Me.tabPage1 = New System.Windows.Forms.TabPage
        Me._fraPollData_1 = New System.Windows.Forms.GroupBox
        Me._prgBatt_0 = New ProgBar.ProgBarPlus
        Me._prgFVDiff_0 = New ProgBar.ProgBarPlus
        Me._prgTankPress_0 = New ProgBar.ProgBarPlus
        Me._prgTank_0 = New ProgBar.ProgBarPlus
        Me._prgVer_0 = New ProgBar.ProgBarPlus
        Me._prgPumpDisp_0 = New ProgBar.ProgBarPlus
        Me._prgFlow_0 = New ProgBar.ProgBarPlus
        Me._cmdClose_1 = New System.Windows.Forms.Button
        Me._lbAlarms_0 = New System.Windows.Forms.ListBox
        Me._lblFVDiffMid2_0 = New System.Windows.Forms.Label
        Me._lblTankPressMid2_0 = New System.Windows.Forms.Label
        Me.lblLocationH = New System.Windows.Forms.Label
        Me.lblModelH = New System.Windows.Forms.Label
        Me.lblSNH = New System.Windows.Forms.Label
        Me.lblSysStatusH = New System.Windows.Forms.Label
        Me.lblSysConfigH = New System.Windows.Forms.Label
        Me.lblNextStrokeH = New System.Windows.Forms.Label
        Me.lblStrokeIntervalH = New System.Windows.Forms.Label
        Me._lblTotStrokesH_0 = New System.Windows.Forms.Label
        Me._lblTotOdorantH_0 = New System.Windows.Forms.Label
        Me.lblTimeH = New System.Windows.Forms.Label
        Me.lblDateH = New System.Windows.Forms.Label
        Me.lblMMPresentH = New System.Windows.Forms.Label
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblModel = New System.Windows.Forms.Label
        Me.lblSN = New System.Windows.Forms.Label
        Me.lblSysStatus = New System.Windows.Forms.Label
        Me.lblSysConfig = New System.Windows.Forms.Label
        Me.lblNextStroke = New System.Windows.Forms.Label
        Me.lblStrokeInterval = New System.Windows.Forms.Label
        Me._lblTotStrokes_0 = New System.Windows.Forms.Label
        Me._lblTotOdorant_0 = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblMMPresent = New System.Windows.Forms.Label
        Me._lblBattMax_0 = New System.Windows.Forms.Label
        Me._lblBattNom_0 = New System.Windows.Forms.Label
        Me._lblBattMid_0 = New System.Windows.Forms.Label
        Me._lblBattMin_0 = New System.Windows.Forms.Label
        Me._lblBattVH_0 = New System.Windows.Forms.Label
        Me._lblFVDiffMax_0 = New System.Windows.Forms.Label
        Me._lblFVDiffMid_0 = New System.Windows.Forms.Label
        Me._lblFVDiffMin_0 = New System.Windows.Forms.Label
        Me._lblFVDiffH_0 = New System.Windows.Forms.Label
        Me._lblTankPressMax_0 = New System.Windows.Forms.Label
        Me._lblTankPressMid_0 = New System.Windows.Forms.Label
        Me._lblTankPressMin_0 = New System.Windows.Forms.Label
        Me._lblExpTankH_0 = New System.Windows.Forms.Label
        Me._lblTankMax_0 = New System.Windows.Forms.Label
        Me._lblTankMid_0 = New System.Windows.Forms.Label
        Me._lblTankMin_0 = New System.Windows.Forms.Label
        Me._lblBulkLevelH_0 = New System.Windows.Forms.Label
        Me._lblVerMax_0 = New System.Windows.Forms.Label
        Me._lblVerTop_0 = New System.Windows.Forms.Label
        Me._lblVerMid_0 = New System.Windows.Forms.Label
        Me._lblVerMin_0 = New System.Windows.Forms.Label
        Me._lblVerLevelH_0 = New System.Windows.Forms.Label
        Me._lblPumpDispHigh_0 = New System.Windows.Forms.Label
        Me._lblPumpDispNom_0 = New System.Windows.Forms.Label
        Me._lblPumpDispLow_0 = New System.Windows.Forms.Label
        Me._lblPumpDispLow2_0 = New System.Windows.Forms.Label
        Me._lblPumpDispMin_0 = New System.Windows.Forms.Label
        Me._lblPumpDispH_0 = New System.Windows.Forms.Label
        Me._lblFlowMax_0 = New System.Windows.Forms.Label
        Me._lblFlowTop_0 = New System.Windows.Forms.Label
        Me._lblFlowMid_0 = New System.Windows.Forms.Label
        Me._lblFlowMin_0 = New System.Windows.Forms.Label
        Me._lblFlowH_0 = New System.Windows.Forms.Label
        Me._lblBattV_0 = New System.Windows.Forms.Label
        Me._lblFVDiff_0 = New System.Windows.Forms.Label
        Me._lblExpTank_0 = New System.Windows.Forms.Label
        Me._lblBulkLevel_0 = New System.Windows.Forms.Label
        Me._lblVerLevel_0 = New System.Windows.Forms.Label
        Me._lblPumpDisp_0 = New System.Windows.Forms.Label
        Me._lblFlow_0 = New System.Windows.Forms.Label
        Me._Label20_0 = New System.Windows.Forms.Label
        Me.tabPage2 = New System.Windows.Forms.TabPage
        Me._fraPollData_2 = New System.Windows.Forms.GroupBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Frame5 = New System.Windows.Forms.Panel
        Me.ckBatteryEnN = New System.Windows.Forms.CheckBox
        Me.ckPumpEnN = New System.Windows.Forms.CheckBox
        Me.ckVerEnN = New System.Windows.Forms.CheckBox
        Me.ckSigEnN = New System.Windows.Forms.CheckBox
        Me.ckTankEnN = New System.Windows.Forms.CheckBox
        Me.ckBatteryEnY = New System.Windows.Forms.CheckBox
        Me.ckPumpEnY = New System.Windows.Forms.CheckBox
        Me.ckVerEnY = New System.Windows.Forms.CheckBox
        Me.ckSigEnY = New System.Windows.Forms.CheckBox
        Me.ckTankEnY = New System.Windows.Forms.CheckBox
        Me.lblCallOutDelay = New System.Windows.Forms.Label
        Me.lblContactDelay = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblDial2 = New System.Windows.Forms.Label
        Me.lblDial1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.lblPPM = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.lblAnalogZero = New System.Windows.Forms.Label
        Me.lblAnalogSpan = New System.Windows.Forms.Label
        Me.lblPPSSpan = New System.Windows.Forms.Label
        Me.lblPPMSpan = New System.Windows.Forms.Label
        Me.lblVerCal = New System.Windows.Forms.Label
        Me.lblExpZero = New System.Windows.Forms.Label
        Me.lblFVZero = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblInjRateSet = New System.Windows.Forms.Label
        Me.lblMaxGasFlow = New System.Windows.Forms.Label
        Me.lblPumpDispSet = New System.Windows.Forms.Label
        Me.lblOdorantDensity = New System.Windows.Forms.Label
        Me.lblFlowNoSig = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblLoFlowSO = New System.Windows.Forms.Label
        Me.lblOdorantOutPulse = New System.Windows.Forms.Label
        Me.lblPropToTimeRate = New System.Windows.Forms.Label
        Me.lblMaxStrokeTime = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblOdorTankHi = New System.Windows.Forms.Label
        Me.lblOdorTankLo = New System.Windows.Forms.Label
        Me.lblFVDiffHi = New System.Windows.Forms.Label
        Me.lblFVDiffLo = New System.Windows.Forms.Label
        Me.lblExpTankHi = New System.Windows.Forms.Label
        Me.lblExpTankLo = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblPModel = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me._cmdClose_2 = New System.Windows.Forms.Button
        Me.tabPage3 = New System.Windows.Forms.TabPage
        Me._fraPollData_3 = New System.Windows.Forms.GroupBox
        Me._prgBatt_1 = New ProgBar.ProgBarPlus
        Me._prgFVDiff_1 = New ProgBar.ProgBarPlus
        Me._prgTankPress_1 = New ProgBar.ProgBarPlus
        Me._prgTank_1 = New ProgBar.ProgBarPlus
        Me._prgVer_1 = New ProgBar.ProgBarPlus
        Me._prgPumpDisp_1 = New ProgBar.ProgBarPlus
        Me._prgFlow_1 = New ProgBar.ProgBarPlus
        Me.updnAlarmCt = New System.Windows.Forms.VScrollBar
        Me.txtAlarmCt = New System.Windows.Forms.TextBox
        Me._lbAlarms_1 = New System.Windows.Forms.ListBox
        Me._cmdClose_3 = New System.Windows.Forms.Button
        Me._lblFVDiffMid2_1 = New System.Windows.Forms.Label
        Me._lblTankPressMid2_1 = New System.Windows.Forms.Label
        Me.lblTimeStamp = New System.Windows.Forms.Label
        Me.lblTimeStampH = New System.Windows.Forms.Label
        Me.lblAlarmTot = New System.Windows.Forms.Label
        Me.lblTotH = New System.Windows.Forms.Label
        Me.lblAlarmCtH = New System.Windows.Forms.Label
        Me._Label20_1 = New System.Windows.Forms.Label
        Me._lblFlow_1 = New System.Windows.Forms.Label
        Me._lblPumpDisp_1 = New System.Windows.Forms.Label
        Me._lblVerLevel_1 = New System.Windows.Forms.Label
        Me._lblBulkLevel_1 = New System.Windows.Forms.Label
        Me._lblExpTank_1 = New System.Windows.Forms.Label
        Me._lblFVDiff_1 = New System.Windows.Forms.Label
        Me._lblBattV_1 = New System.Windows.Forms.Label
        Me._lblFlowH_1 = New System.Windows.Forms.Label
        Me._lblFlowMin_1 = New System.Windows.Forms.Label
        Me._lblFlowMid_1 = New System.Windows.Forms.Label
        Me._lblFlowTop_1 = New System.Windows.Forms.Label
        Me._lblFlowMax_1 = New System.Windows.Forms.Label
        Me._lblPumpDispH_1 = New System.Windows.Forms.Label
        Me._lblPumpDispMin_1 = New System.Windows.Forms.Label
        Me._lblPumpDispLow2_1 = New System.Windows.Forms.Label
        Me._lblPumpDispLow_1 = New System.Windows.Forms.Label
        Me._lblPumpDispNom_1 = New System.Windows.Forms.Label
        Me._lblPumpDispHigh_1 = New System.Windows.Forms.Label
        Me._lblVerLevelH_1 = New System.Windows.Forms.Label
        Me._lblVerMin_1 = New System.Windows.Forms.Label
        Me._lblVerMid_1 = New System.Windows.Forms.Label
        Me._lblVerTop_1 = New System.Windows.Forms.Label
        Me._lblVerMax_1 = New System.Windows.Forms.Label
        Me._lblBulkLevelH_1 = New System.Windows.Forms.Label
        Me._lblTankMin_1 = New System.Windows.Forms.Label
        Me._lblTankMid_1 = New System.Windows.Forms.Label
        Me._lblTankMax_1 = New System.Windows.Forms.Label
        Me._lblExpTankH_1 = New System.Windows.Forms.Label
        Me._lblTankPressMin_1 = New System.Windows.Forms.Label
        Me._lblTankPressMid_1 = New System.Windows.Forms.Label
        Me._lblTankPressMax_1 = New System.Windows.Forms.Label
        Me._lblFVDiffH_1 = New System.Windows.Forms.Label
        Me._lblFVDiffMin_1 = New System.Windows.Forms.Label
        Me._lblFVDiffMid_1 = New System.Windows.Forms.Label
        Me._lblFVDiffMax_1 = New System.Windows.Forms.Label
        Me._lblBattVH_1 = New System.Windows.Forms.Label
        Me._lblBattMin_1 = New System.Windows.Forms.Label
        Me._lblBattMid_1 = New System.Windows.Forms.Label
        Me._lblBattNom_1 = New System.Windows.Forms.Label
        Me._lblBattMax_1 = New System.Windows.Forms.Label
        Me._lblTotOdorant_1 = New System.Windows.Forms.Label
        Me._lblTotStrokes_1 = New System.Windows.Forms.Label
        Me._lblTotOdorantH_1 = New System.Windows.Forms.Label
        Me._lblTotStrokesH_1 = New System.Windows.Forms.Label
        Me.lblDataCorrupted = New System.Windows.Forms.Label
        Me.tabData.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me._fraPollData_1.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me._fraPollData_2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.tabPage3.SuspendLayout()
        Me._fraPollData_3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabData
        '
        Me.tabData.Controls.Add(Me.tabPage1)
        Me.tabData.Controls.Add(Me.tabPage2)
        Me.tabData.Controls.Add(Me.tabPage3)
        Me.tabData.Location = New System.Drawing.Point(8, 8)
        Me.tabData.Name = "tabData"
        Me.tabData.SelectedIndex = 0
        Me.tabData.Size = New System.Drawing.Size(601, 433)
        Me.tabData.TabIndex = 1
        '
        'tabPage1
        '
        Me.tabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.tabPage1.Controls.Add(Me._fraPollData_1)
        Me.tabPage1.Location = New System.Drawing.Point(4, 22)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage1.Size = New System.Drawing.Size(593, 407)
        Me.tabPage1.TabIndex = 0
        Me.tabPage1.Text = "Real-Time Snapshot"
        '
        '_fraPollData_1
        '
        Me._fraPollData_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(225, Byte), Integer))
        Me._fraPollData_1.Controls.Add(Me._prgBatt_0)
        Me._fraPollData_1.Controls.Add(Me._prgFVDiff_0)
        Me._fraPollData_1.Controls.Add(Me._prgTankPress_0)
        Me._fraPollData_1.Controls.Add(Me._prgTank_0)
        Me._fraPollData_1.Controls.Add(Me._prgVer_0)
        Me._fraPollData_1.Controls.Add(Me._prgPumpDisp_0)
        Me._fraPollData_1.Controls.Add(Me._prgFlow_0)
        Me._fraPollData_1.Controls.Add(Me._cmdClose_1)
        Me._fraPollData_1.Controls.Add(Me._lbAlarms_0)
        Me._fraPollData_1.Controls.Add(Me._lblFVDiffMid2_0)
        Me._fraPollData_1.Controls.Add(Me._lblTankPressMid2_0)
        Me._fraPollData_1.Controls.Add(Me.lblLocationH)
        Me._fraPollData_1.Controls.Add(Me.lblModelH)
        Me._fraPollData_1.Controls.Add(Me.lblSNH)
        Me._fraPollData_1.Controls.Add(Me.lblSysStatusH)
        Me._fraPollData_1.Controls.Add(Me.lblSysConfigH)
        Me._fraPollData_1.Controls.Add(Me.lblNextStrokeH)
        Me._fraPollData_1.Controls.Add(Me.lblStrokeIntervalH)
        Me._fraPollData_1.Controls.Add(Me._lblTotStrokesH_0)
        Me._fraPollData_1.Controls.Add(Me._lblTotOdorantH_0)
        Me._fraPollData_1.Controls.Add(Me.lblTimeH)
        Me._fraPollData_1.Controls.Add(Me.lblDateH)
        Me._fraPollData_1.Controls.Add(Me.lblMMPresentH)
        Me._fraPollData_1.Controls.Add(Me.lblLocation)
        Me._fraPollData_1.Controls.Add(Me.lblModel)
        Me._fraPollData_1.Controls.Add(Me.lblSN)
        Me._fraPollData_1.Controls.Add(Me.lblSysStatus)
        Me._fraPollData_1.Controls.Add(Me.lblSysConfig)
        Me._fraPollData_1.Controls.Add(Me.lblNextStroke)
        Me._fraPollData_1.Controls.Add(Me.lblStrokeInterval)
        Me._fraPollData_1.Controls.Add(Me._lblTotStrokes_0)
        Me._fraPollData_1.Controls.Add(Me._lblTotOdorant_0)
        Me._fraPollData_1.Controls.Add(Me.lblTime)
        Me._fraPollData_1.Controls.Add(Me.lblDate)
        Me._fraPollData_1.Controls.Add(Me.lblMMPresent)
        Me._fraPollData_1.Controls.Add(Me._lblBattMax_0)
        Me._fraPollData_1.Controls.Add(Me._lblBattNom_0)
        Me._fraPollData_1.Controls.Add(Me._lblBattMid_0)
        Me._fraPollData_1.Controls.Add(Me._lblBattMin_0)
        Me._fraPollData_1.Controls.Add(Me._lblBattVH_0)
        Me._fraPollData_1.Controls.Add(Me._lblFVDiffMax_0)
        Me._fraPollData_1.Controls.Add(Me._lblFVDiffMid_0)
        Me._fraPollData_1.Controls.Add(Me._lblFVDiffMin_0)
        Me._fraPollData_1.Controls.Add(Me._lblFVDiffH_0)
        Me._fraPollData_1.Controls.Add(Me._lblTankPressMax_0)
        Me._fraPollData_1.Controls.Add(Me._lblTankPressMid_0)
        Me._fraPollData_1.Controls.Add(Me._lblTankPressMin_0)
        Me._fraPollData_1.Controls.Add(Me._lblExpTankH_0)
        Me._fraPollData_1.Controls.Add(Me._lblTankMax_0)
        Me._fraPollData_1.Controls.Add(Me._lblTankMid_0)
        Me._fraPollData_1.Controls.Add(Me._lblTankMin_0)
        Me._fraPollData_1.Controls.Add(Me._lblBulkLevelH_0)
        Me._fraPollData_1.Controls.Add(Me._lblVerMax_0)
        Me._fraPollData_1.Controls.Add(Me._lblVerTop_0)
        Me._fraPollData_1.Controls.Add(Me._lblVerMid_0)
        Me._fraPollData_1.Controls.Add(Me._lblVerMin_0)
        Me._fraPollData_1.Controls.Add(Me._lblVerLevelH_0)
        Me._fraPollData_1.Controls.Add(Me._lblPumpDispHigh_0)
        Me._fraPollData_1.Controls.Add(Me._lblPumpDispNom_0)
        Me._fraPollData_1.Controls.Add(Me._lblPumpDispLow_0)
        Me._fraPollData_1.Controls.Add(Me._lblPumpDispLow2_0)
        Me._fraPollData_1.Controls.Add(Me._lblPumpDispMin_0)
        Me._fraPollData_1.Controls.Add(Me._lblPumpDispH_0)
        Me._fraPollData_1.Controls.Add(Me._lblFlowMax_0)
        Me._fraPollData_1.Controls.Add(Me._lblFlowTop_0)
        Me._fraPollData_1.Controls.Add(Me._lblFlowMid_0)
        Me._fraPollData_1.Controls.Add(Me._lblFlowMin_0)
        Me._fraPollData_1.Controls.Add(Me._lblFlowH_0)
        Me._fraPollData_1.Controls.Add(Me._lblBattV_0)
        Me._fraPollData_1.Controls.Add(Me._lblFVDiff_0)
        Me._fraPollData_1.Controls.Add(Me._lblExpTank_0)
        Me._fraPollData_1.Controls.Add(Me._lblBulkLevel_0)
        Me._fraPollData_1.Controls.Add(Me._lblVerLevel_0)
        Me._fraPollData_1.Controls.Add(Me._lblPumpDisp_0)
        Me._fraPollData_1.Controls.Add(Me._lblFlow_0)
        Me._fraPollData_1.Controls.Add(Me._Label20_0)
        Me._fraPollData_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraPollData_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fraPollData_1.Location = New System.Drawing.Point(4, 3)
        Me._fraPollData_1.Name = "_fraPollData_1"
        Me._fraPollData_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fraPollData_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraPollData_1.Size = New System.Drawing.Size(585, 401)
        Me._fraPollData_1.TabIndex = 3
        Me._fraPollData_1.TabStop = False
        '
        '_prgBatt_0
        '
        CBlendItems1.iColor = New System.Drawing.Color() {System.Drawing.Color.Navy, System.Drawing.Color.Blue}
        CBlendItems1.iPoint = New Single() {0.0!, 1.0!}
        Me._prgBatt_0.BarColorBlend = CBlendItems1
        Me._prgBatt_0.BarColorSolid = System.Drawing.Color.Blue
        Me._prgBatt_0.BarColorSolidB = System.Drawing.Color.White
        Me._prgBatt_0.BarLengthValue = CType(25, Short)
        Me._prgBatt_0.BarPadding = New System.Windows.Forms.Padding(0)
        Me._prgBatt_0.BarStyleFill = ProgBar.ProgBarPlus.eBarStyle.Color
        Me._prgBatt_0.BarStyleLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me._prgBatt_0.BarStyleTexture = Nothing
        Me._prgBatt_0.BorderWidth = CType(1, Short)
        Me._prgBatt_0.Corners.All = CType(0, Short)
        Me._prgBatt_0.Corners.LowerLeft = CType(0, Short)
        Me._prgBatt_0.Corners.LowerRight = CType(0, Short)
        Me._prgBatt_0.Corners.UpperLeft = CType(0, Short)
        Me._prgBatt_0.Corners.UpperRight = CType(0, Short)
        Me._prgBatt_0.CylonInterval = CType(1, Short)
        Me._prgBatt_0.CylonMove = 5.0!

        InitializeComponentPart2()
        InitializeComponentPart3()
    End Sub

#End Region
End Class
