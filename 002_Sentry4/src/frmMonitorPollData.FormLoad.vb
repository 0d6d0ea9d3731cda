' Sets up the poll-data monitor form when it loads. It gathers individually placed controls into
' indexed arrays and shows page 1 of three group-box pages. It then lays out seven vertical bar
' gauges on each of two identical panels, index 0 and 1. For each gauge it centres a caption and a
' reading label over the bar, empties the bar and sets its maximum, then draws horizontal tick
' lines off the bar's right edge with value labels beside them. The arrays must be built first
' because every later step reaches controls through them. All positions are worked out in twips
' and converted back to pixels.
Partial Friend Class frmMonitorPollData
	Inherits System.Windows.Forms.Form
	
	Private Sub frmMonitorPollData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
        Dim i As Short ' general purpose

		' Any statement that throws is skipped and execution carries on with the next one. A
		' failure in one control's setup therefore leaves that property at its designer value
		' while the rest of the layout still runs, and no error is reported to the user.
		On Error Resume Next
		
		' Each array pairs the separately placed controls so the loop index can reach the matching
		' control on each panel. Every label and bar array has two entries, index 0 and 1, to
		' match the For i = 0 To 1 loop. The group-box array is read at indices 1 to 3 by the page
		' loop.
		fraPollData = New GroupBox(){_fraPollData_1, _fraPollData_1, _fraPollData_2, _fraPollData_3}
		Label20 = New Label(){_Label20_0, _Label20_1}
		lblBattMax = New Label(){_lblBattMax_0, _lblBattMax_1}
		lblBattMid = New Label(){_lblBattMid_0, _lblBattMid_1}
		lblBattMin = New Label(){_lblBattMin_0, _lblBattMin_1}
		lblBattNom = New Label(){_lblBattNom_0, _lblBattNom_1}
		lblBattV = New Label(){_lblBattV_0, _lblBattV_1}
		lblBattVH = New Label(){_lblBattVH_0, _lblBattVH_1}
		lblBulkLevel = New Label(){_lblBulkLevel_0, _lblBulkLevel_1}
		lblBulkLevelH = New Label(){_lblBulkLevelH_0, _lblBulkLevelH_1}
		lblExpTank = New Label(){_lblExpTank_0, _lblExpTank_1}
		lblExpTankH = New Label(){_lblExpTankH_0, _lblExpTankH_1}
		lblFVDiff = New Label(){_lblFVDiff_0, _lblFVDiff_1}
		lblFVDiffH = New Label(){_lblFVDiffH_0, _lblFVDiffH_1}
		lblFVDiffMax = New Label(){_lblFVDiffMax_0, _lblFVDiffMax_1}
		lblFVDiffMid = New Label(){_lblFVDiffMid_0, _lblFVDiffMid_1}
		lblFVDiffMid2 = New Label(){_lblFVDiffMid2_0, _lblFVDiffMid2_1}
		lblFVDiffMin = New Label(){_lblFVDiffMin_0, _lblFVDiffMin_1}
		lblFlow = New Label(){_lblFlow_0, _lblFlow_1}
		lblFlowH = New Label(){_lblFlowH_0, _lblFlowH_1}
		lblFlowMax = New Label(){_lblFlowMax_0, _lblFlowMax_1}
		lblFlowMid = New Label(){_lblFlowMid_0, _lblFlowMid_1}
		lblFlowMin = New Label(){_lblFlowMin_0, _lblFlowMin_1}
		lblFlowTop = New Label(){_lblFlowTop_0, _lblFlowTop_1}
		lblPumpDisp = New Label(){_lblPumpDisp_0, _lblPumpDisp_1}
		lblPumpDispH = New Label(){_lblPumpDispH_0, _lblPumpDispH_1}
		lblPumpDispHigh = New Label(){_lblPumpDispHigh_0, _lblPumpDispHigh_1}
		lblPumpDispLow = New Label(){_lblPumpDispLow_0, _lblPumpDispLow_1}
		lblPumpDispLow2 = New Label(){_lblPumpDispLow2_0, _lblPumpDispLow2_1}
		lblPumpDispMin = New Label(){_lblPumpDispMin_0, _lblPumpDispMin_1}
		lblPumpDispNom = New Label(){_lblPumpDispNom_0, _lblPumpDispNom_1}
		lblTankMax = New Label(){_lblTankMax_0, _lblTankMax_1}
		lblTankMid = New Label(){_lblTankMid_0, _lblTankMid_1}
		lblTankMin = New Label(){_lblTankMin_0, _lblTankMin_1}
		lblTankPressMax = New Label(){_lblTankPressMax_0, _lblTankPressMax_1}
		lblTankPressMid = New Label(){_lblTankPressMid_0, _lblTankPressMid_1}
		lblTankPressMid2 = New Label(){_lblTankPressMid2_0, _lblTankPressMid2_1}
		lblTankPressMin = New Label(){_lblTankPressMin_0, _lblTankPressMin_1}
		lblTotOdorant = New Label(){_lblTotOdorant_0, _lblTotOdorant_1}
		lblTotOdorantH = New Label(){_lblTotOdorantH_0, _lblTotOdorantH_1}
		lblTotStrokes = New Label(){_lblTotStrokes_0, _lblTotStrokes_1}
		lblTotStrokesH = New Label(){_lblTotStrokesH_0, _lblTotStrokesH_1}
		lblVerLevel = New Label(){_lblVerLevel_0, _lblVerLevel_1}
		lblVerLevelH = New Label(){_lblVerLevelH_0, _lblVerLevelH_1}
		lblVerMax = New Label(){_lblVerMax_0, _lblVerMax_1}
		lblVerMid = New Label(){_lblVerMid_0, _lblVerMid_1}
		lblVerMin = New Label(){_lblVerMin_0, _lblVerMin_1}
		lblVerTop = New Label(){_lblVerTop_0, _lblVerTop_1}
		
        ' The button and list box arrays are built here but are not read anywhere else in this
        ' handler.
        cmdClose = New Button() {_cmdClose_1, _cmdClose_1, _cmdClose_2, _cmdClose_3}
		lbAlarms = New ListBox(){_lbAlarms_0, _lbAlarms_1}
		
        lblBattMax = New Label(){_lblBattMax_0, _lblBattMax_1}
		lblBattMid = New Label(){_lblBattMid_0, _lblBattMid_1}
		lblBattMin = New Label(){_lblBattMin_0, _lblBattMin_1}
		lblBattNom = New Label(){_lblBattNom_0, _lblBattNom_1}
	
		lblFVDiffMax = New Label(){_lblFVDiffMax_0, _lblFVDiffMax_1}
		lblFVDiffMid = New Label(){_lblFVDiffMid_0, _lblFVDiffMid_1}
		lblFVDiffMid2 = New Label(){_lblFVDiffMid2_0, _lblFVDiffMid2_1}
		lblFVDiffMin = New Label(){_lblFVDiffMin_0, _lblFVDiffMin_1}
		lblFlowMax = New Label(){_lblFlowMax_0, _lblFlowMax_1}
		lblFlowMid = New Label(){_lblFlowMid_0, _lblFlowMid_1}
		lblFlowMin = New Label(){_lblFlowMin_0, _lblFlowMin_1}
		lblFlowTop = New Label(){_lblFlowTop_0, _lblFlowTop_1}
		
        lblPumpDispHigh = New Label(){_lblPumpDispHigh_0, _lblPumpDispHigh_1}
		lblPumpDispLow = New Label(){_lblPumpDispLow_0, _lblPumpDispLow_1}
		lblPumpDispLow2 = New Label(){_lblPumpDispLow2_0, _lblPumpDispLow2_1}
		lblPumpDispMin = New Label(){_lblPumpDispMin_0, _lblPumpDispMin_1}
		lblPumpDispNom = New Label(){_lblPumpDispNom_0, _lblPumpDispNom_1}
	
		lblTankMax = New Label(){_lblTankMax_0, _lblTankMax_1}
		lblTankMid = New Label(){_lblTankMid_0, _lblTankMid_1}
		lblTankMin = New Label(){_lblTankMin_0, _lblTankMin_1}
		lblTankPressMax = New Label(){_lblTankPressMax_0, _lblTankPressMax_1}
		lblTankPressMid = New Label(){_lblTankPressMid_0, _lblTankPressMid_1}
		lblTankPressMid2 = New Label(){_lblTankPressMid2_0, _lblTankPressMid2_1}
		lblTankPressMin = New Label(){_lblTankPressMin_0, _lblTankPressMin_1}
	
		lblVerMax = New Label(){_lblVerMax_0, _lblVerMax_1}
		lblVerMid = New Label(){_lblVerMid_0, _lblVerMid_1}
		lblVerMin = New Label(){_lblVerMin_0, _lblVerMin_1}
		lblVerTop = New Label(){_lblVerTop_0, _lblVerTop_1}
		' The bar arrays line up with the label arrays by panel index. Each bar's Left, Top, Width
		' and Height drive all caption and tick placement below, so the bars must already have
		' their designer geometry when this handler runs.
		prgBatt = New ProgBar.ProgBarPlus(){_prgBatt_0, _prgBatt_1}
		
		prgFVDiff = New ProgBar.ProgBarPlus(){_prgFVDiff_0, _prgFVDiff_1}
		prgFlow = New ProgBar.ProgBarPlus(){_prgFlow_0, _prgFlow_1}
		prgPumpDisp = New ProgBar.ProgBarPlus(){_prgPumpDisp_0, _prgPumpDisp_1}
		prgTank = New ProgBar.ProgBarPlus(){_prgTank_0, _prgTank_1}
		prgTankPress = New ProgBar.ProgBarPlus(){_prgTankPress_0, _prgTankPress_1}
		prgVer = New ProgBar.ProgBarPlus(){_prgVer_0, _prgVer_1}

        ' initialize page forms and buttons
        For i = 1 To 3
            ' Hides pages 1 to 3 so that only the page chosen next is visible. Index 0 of the
            ' array is not touched by this loop.
            fraPollData(i).Visible = False
        Next

        ' CurTab records which page is showing. Setting it to 1 and then making that page visible
        ' means the form always opens on the first page.
        CurTab = 1
        fraPollData(CurTab).Visible = True

        ' Both panels get identical layout, so every control array used inside this loop needs
        ' entries 0 and 1. Positions are converted from pixels to twips, combined, then converted
        ' back. The fixed offsets 50 and 22 are therefore in twips: at 96 DPI, with 15 twips per
        ' pixel, they come to about 3 and 1.5 pixels.
        For i = 0 To 1
            ' flow register
            With lblFlowH(i)
                ' Text and AutoSize are set before Left so that the Width used for centring is the
                ' width of the new text. The second line holds only a space, which keeps this
                ' caption two lines tall like the other gauges' captions.
                .Text = "Flow" & vbLf & " "
                .AutoSize = True
                ' Centres the caption over the bar: Left = bar Left + half bar Width - half label
                ' Width. For example, a bar at Left 1500 twips and Width 450, with a label 600
                ' wide, gives 1500 + 225 - 300 = 1425 twips.
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgFlow(i).Left) + PixelsToTwipsX(prgFlow(i).Width) / 2 - PixelsToTwipsX(lblFlowH(i).Width) / 2)
            End With
            With lblFlow(i)
                ' The reading label starts as a single space, so AutoSize gives it the width of
                ' one space for the centring on the next line.
                .Text = " "
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgFlow(i).Left) + PixelsToTwipsX(prgFlow(i).Width) / 2 - PixelsToTwipsX(lblFlow(i).Width) / 2)
            End With
            ' ptX1 holds the current bar's right edge in twips. It is recomputed before each
            ' gauge's ticks, because every gauge's ticks start from its own bar.
            Dim ptX1 As Integer
            With prgFlow(i)
                ' The bar is emptied to its minimum, then its maximum is set to ten times the top
                ' scale label (1250 for 125). The bar therefore counts in tenths of a label unit.
                .Value = .Min
                .Max = 1250
            End With
            lblFlowMin(i).Text = "0"
            lblFlowMid(i).Text = "50"
            lblFlowTop(i).Text = "100"
            lblFlowMax(i).Text = Format(CShort(125), "0") ' scale maximum
            ' The right edge is Left + Width, and every tick and value label for this gauge is
            ' measured from it.
            ptX1 = PixelsToTwipsX(prgFlow(i).Left) + PixelsToTwipsX(prgFlow(i).Width)
            ' Each tick is a horizontal line from the bar's right edge to 50 twips beyond it. Its
            ' value label starts a further 22 twips to the right.
            lnFlowMin(i).X1 = TwipsToPixelsX(ptX1)
            lnFlowMin(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblFlowMin(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' The minimum tick sits at the bar's bottom edge (Top + Height). Y grows downward, so
            ' 0 belongs at the bottom of the bar.
            lnFlowMin(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgFlow(i).Top) + PixelsToTwipsY(prgFlow(i).Height))
            ' Y2 repeats Y1, through a twips round trip, so the line is horizontal.
            lnFlowMin(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnFlowMin(i).Y1))
            ' Label Top is the tick's Y minus half the label's height, which centres the text
            ' vertically on its tick.
            lblFlowMin(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnFlowMin(i).Y1) - PixelsToTwipsY(lblFlowMin(i).Height) / 2)

            lnFlowMid(i).X1 = TwipsToPixelsX(ptX1)
            lnFlowMid(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblFlowMid(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' A tick for value m on a scale of 0 to S sits (S - m) / S of the height below the
            ' bar's top. For 50 on the 0 to 125 scale this gives (125 - 50) / 125 = 0.6.
            lnFlowMid(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgFlow(i).Top) + 0.6 * PixelsToTwipsY(prgFlow(i).Height))
            lnFlowMid(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnFlowMid(i).Y1))
            lblFlowMid(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnFlowMid(i).Y1) - PixelsToTwipsY(lblFlowMid(i).Height) / 2)

            lnFlowTop(i).X1 = TwipsToPixelsX(ptX1)
            lnFlowTop(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblFlowTop(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' For 100 on the 0 to 125 scale: (125 - 100) / 125 = 0.2 of the height below the top.
            lnFlowTop(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgFlow(i).Top) + 0.2 * PixelsToTwipsY(prgFlow(i).Height))
            lnFlowTop(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnFlowTop(i).Y1))
            lblFlowTop(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnFlowTop(i).Y1) - PixelsToTwipsY(lblFlowTop(i).Height) / 2)

            lnFlowMax(i).X1 = TwipsToPixelsX(ptX1)
            lnFlowMax(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblFlowMax(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' The bar's top edge stands for the scale maximum, 125, so this tick uses a fraction
            ' of zero.
            lnFlowMax(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgFlow(i).Top))
            lnFlowMax(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnFlowMax(i).Y1))
            lblFlowMax(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnFlowMax(i).Y1) - PixelsToTwipsY(lblFlowMax(i).Height) / 2)

            ' pump displacement register
            With lblPumpDispH(i)
                ' The same caption, reading and tick pattern repeats for this gauge, with labels
                ' that are relative to a nominal value instead of plain numbers.
                .Text = "Pump" & vbLf & "Displacement"
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgPumpDisp(i).Left) + PixelsToTwipsX(prgPumpDisp(i).Width) / 2 - PixelsToTwipsX(lblPumpDispH(i).Width) / 2)
            End With
            With lblPumpDisp(i)
                .Text = " "
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgPumpDisp(i).Left) + PixelsToTwipsX(prgPumpDisp(i).Width) / 2 - PixelsToTwipsX(lblPumpDisp(i).Width) / 2)
            End With
            With prgPumpDisp(i)
                .Value = .Min
                ' Max 1300 makes the bar's top 130. On that 0 to 130 scale the marks below place
                ' nominal at 100, so each percentage label is measured from 100.
                .Max = 1300
            End With
            lblPumpDispMin(i).Text = "0"
            lblPumpDispLow2(i).Text = "-80%"
            lblPumpDispLow(i).Text = "-30%"
            lblPumpDispNom(i).Text = "Nom"
            lblPumpDispHigh(i).Text = "+30%"

            ptX1 = PixelsToTwipsX(prgPumpDisp(i).Left) + PixelsToTwipsX(prgPumpDisp(i).Width)
            lnPumpDispMin(i).X1 = TwipsToPixelsX(ptX1)
            lnPumpDispMin(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblPumpDispMin(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            lnPumpDispMin(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgPumpDisp(i).Top) + PixelsToTwipsY(prgPumpDisp(i).Height))
            lnPumpDispMin(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnPumpDispMin(i).Y1))
            lblPumpDispMin(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnPumpDispMin(i).Y1) - PixelsToTwipsY(lblPumpDispMin(i).Height) / 2)

            lnPumpDispLow2(i).X1 = TwipsToPixelsX(ptX1)
            lnPumpDispLow2(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblPumpDispLow2(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' A position 11/13 below the top equals 20 on the 0 to 130 scale. That is 80% below
            ' the nominal 100, which matches the -80% label.
            lnPumpDispLow2(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgPumpDisp(i).Top) + (11 / 13) * PixelsToTwipsY(prgPumpDisp(i).Height))
            lnPumpDispLow2(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnPumpDispLow2(i).Y1))
            lblPumpDispLow2(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnPumpDispLow2(i).Y1) - PixelsToTwipsY(lblPumpDispLow2(i).Height) / 2)

            lnPumpDispLow(i).X1 = TwipsToPixelsX(ptX1)
            lnPumpDispLow(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblPumpDispLow(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' A position 6/13 below the top equals 70 on the 0 to 130 scale, 30% below nominal,
            ' which matches -30%.
            lnPumpDispLow(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgPumpDisp(i).Top) + (6 / 13) * PixelsToTwipsY(prgPumpDisp(i).Height))
            lnPumpDispLow(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnPumpDispLow(i).Y1))
            lblPumpDispLow(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnPumpDispLow(i).Y1) - PixelsToTwipsY(lblPumpDispLow(i).Height) / 2)

            ' 3/13
            lnPumpDispNom(i).X1 = TwipsToPixelsX(ptX1)
            lnPumpDispNom(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblPumpDispNom(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' A position 3/13 below the top equals 100 on the 0 to 130 scale, the nominal point
            ' labelled Nom.
            lnPumpDispNom(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgPumpDisp(i).Top) + (3 / 13) * PixelsToTwipsY(prgPumpDisp(i).Height))
            lnPumpDispNom(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnPumpDispNom(i).Y1))
            lblPumpDispNom(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnPumpDispNom(i).Y1) - PixelsToTwipsY(lblPumpDispNom(i).Height) / 2)

            lnPumpDispHigh(i).X1 = TwipsToPixelsX(ptX1)
            lnPumpDispHigh(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblPumpDispHigh(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' The top edge equals 130, which is 30% above the nominal 100 and matches the +30%
            ' label.
            lnPumpDispHigh(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgPumpDisp(i).Top))
            lnPumpDispHigh(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnPumpDispHigh(i).Y1))
            lblPumpDispHigh(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnPumpDispHigh(i).Y1) - PixelsToTwipsY(lblPumpDispHigh(i).Height) / 2)

            ' verometer register
            With lblVerLevelH(i)
                ' The two-line caption is centred the same way as the others, using its auto-sized
                ' width.
                .Text = "Verometer" & vbLf & "Level"
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgVer(i).Left) + PixelsToTwipsX(prgVer(i).Width) / 2 - PixelsToTwipsX(lblVerLevelH(i).Width) / 2)
            End With
            With lblVerLevel(i)
                .Text = " "
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgVer(i).Left) + PixelsToTwipsX(prgVer(i).Width) / 2 - PixelsToTwipsX(lblVerLevel(i).Width) / 2)
            End With
            With prgVer(i)
                .Value = .Min
                ' Max 1120 puts 112 at the bar's top, the same value as the scale-maximum label
                ' set below.
                .Max = 1120
            End With
            lblVerMin(i).Text = "0"
            lblVerMid(i).Text = "50"
            lblVerTop(i).Text = "100"
            lblVerMax(i).Text = Format(CShort(112), "0") ' scale maximum

            ptX1 = PixelsToTwipsX(prgVer(i).Left) + PixelsToTwipsX(prgVer(i).Width)
            lnVerMin(i).X1 = TwipsToPixelsX(ptX1)
            lnVerMin(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblVerMin(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            lnVerMin(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgVer(i).Top) + PixelsToTwipsY(prgVer(i).Height))
            lnVerMin(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnVerMin(i).Y1))
            lblVerMin(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnVerMin(i).Y1) - PixelsToTwipsY(lblVerMin(i).Height) / 2)

            lnVerMid(i).X1 = TwipsToPixelsX(ptX1)
            lnVerMid(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblVerMid(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' (112 - 50) / 112 = 62 / 112 = 0.5535714..., the position of the 50 mark below the
            ' top.
            lnVerMid(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgVer(i).Top) + 0.5535714285714286 * PixelsToTwipsY(prgVer(i).Height))
            lnVerMid(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnVerMid(i).Y1))
            lblVerMid(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnVerMid(i).Y1) - PixelsToTwipsY(lblVerMid(i).Height) / 2)

            lnVerTop(i).X1 = TwipsToPixelsX(ptX1)
            lnVerTop(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblVerTop(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' (112 - 100) / 112 = 12 / 112 = 0.1071428..., the position of the 100 mark below the
            ' top.
            lnVerTop(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgVer(i).Top) + 0.10714285714285714 * PixelsToTwipsY(prgVer(i).Height))
            lnVerTop(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnVerTop(i).Y1))
            lblVerTop(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnVerTop(i).Y1) - PixelsToTwipsY(lblVerTop(i).Height) / 2)

            lnVerMax(i).X1 = TwipsToPixelsX(ptX1)
            lnVerMax(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblVerMax(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            lnVerMax(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgVer(i).Top))
            lnVerMax(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnVerMax(i).Y1))
            lblVerMax(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnVerMax(i).Y1) - PixelsToTwipsY(lblVerMax(i).Height) / 2)

            ' tank register
            With lblBulkLevelH(i)
                .Text = "Bulk Storage" & vbLf & "Level"
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgTank(i).Left) + PixelsToTwipsX(prgTank(i).Width) / 2 - PixelsToTwipsX(lblBulkLevelH(i).Width) / 2)
            End With
            With lblBulkLevel(i)
                .Text = " "
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgTank(i).Left) + PixelsToTwipsX(prgTank(i).Width) / 2 - PixelsToTwipsX(lblBulkLevel(i).Width) / 2)
            End With
            With prgTank(i)
                .Value = .Min
                ' Max 1000 gives a 0 to 100 scale, so the labels 0, 50 and 100 fall at the bottom,
                ' at exactly half height and at the top.
                .Max = 1000
            End With
            lblTankMin(i).Text = "0"
            lblTankMid(i).Text = "50"
            lblTankMax(i).Text = "100"

            ptX1 = PixelsToTwipsX(prgTank(i).Left) + PixelsToTwipsX(prgTank(i).Width)
            lnTankMin(i).X1 = TwipsToPixelsX(ptX1)
            lnTankMin(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblTankMin(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            lnTankMin(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgTank(i).Top) + PixelsToTwipsY(prgTank(i).Height))
            lnTankMin(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnTankMin(i).Y1))
            lblTankMin(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnTankMin(i).Y1) - PixelsToTwipsY(lblTankMin(i).Height) / 2)

            lnTankMid(i).X1 = TwipsToPixelsX(ptX1)
            lnTankMid(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblTankMid(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' The 50 mark on a 0 to 100 scale is (100 - 50) / 100 = 0.5 below the top.
            lnTankMid(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgTank(i).Top) + 0.5 * PixelsToTwipsY(prgTank(i).Height))
            lnTankMid(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnTankMid(i).Y1))
            lblTankMid(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnTankMid(i).Y1) - PixelsToTwipsY(lblTankMid(i).Height) / 2)

            lnTankMax(i).X1 = TwipsToPixelsX(ptX1)
            lnTankMax(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblTankMax(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            lnTankMax(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgTank(i).Top))
            lnTankMax(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnTankMax(i).Y1))
            lblTankMax(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnTankMax(i).Y1) - PixelsToTwipsY(lblTankMax(i).Height) / 2)

            ' expansion tank register
            With lblExpTankH(i)
                .Text = "Expansion" & vbLf & "Tank"
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgTankPress(i).Left) + PixelsToTwipsX(prgTankPress(i).Width) / 2 - PixelsToTwipsX(lblExpTankH(i).Width) / 2)
            End With
            With lblExpTank(i)
                .Text = " "
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgTankPress(i).Left) + PixelsToTwipsX(prgTankPress(i).Width) / 2 - PixelsToTwipsX(lblExpTank(i).Width) / 2)
            End With
            With prgTankPress(i)
                .Value = .Min
                ' The maximum comes from limitTankPress, not a fixed number. The tick fractions
                ' below are derived from the same value, so the ticks stay in proportion to the
                ' bar.
                .Max = limitTankPress * 10 ' scale maximum * 10
            End With
            lblTankPressMin(i).Text = "0"
            lblTankPressMid(i).Text = "25"
            lblTankPressMid2(i).Text = "50"
            lblTankPressMax(i).Text = "75"

            ptX1 = PixelsToTwipsX(prgTankPress(i).Left) + PixelsToTwipsX(prgTankPress(i).Width)
            lnTankPressMin(i).X1 = TwipsToPixelsX(ptX1)
            lnTankPressMin(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblTankPressMin(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            lnTankPressMin(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgTankPress(i).Top) + PixelsToTwipsY(prgTankPress(i).Height))
            lnTankPressMin(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnTankPressMin(i).Y1))
            lblTankPressMin(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnTankPressMin(i).Y1) - PixelsToTwipsY(lblTankPressMin(i).Height) / 2)

            lnTankPressMid(i).X1 = TwipsToPixelsX(ptX1)
            lnTankPressMid(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblTankPressMid(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' The 25 mark is placed (limit - 25) / limit of the height below the top. With a limit
            ' of 100 that is 0.75, and with 75 it is 2/3. For a limit between 0 and 25 the
            ' fraction is negative, which puts the tick above the bar's top.
            lnTankPressMid(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgTankPress(i).Top) + ((limitTankPress - 25) / limitTankPress) * PixelsToTwipsY(prgTankPress(i).Height))
            lnTankPressMid(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnTankPressMid(i).Y1))
            lblTankPressMid(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnTankPressMid(i).Y1) - PixelsToTwipsY(lblTankPressMid(i).Height) / 2)

            lnTankPressMid2(i).X1 = TwipsToPixelsX(ptX1)
            lnTankPressMid2(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblTankPressMid2(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' The 50 mark is placed (limit - 50) / limit below the top. With a limit of 100 that
            ' is exactly half height, and with 75 it is 1/3.
            lnTankPressMid2(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgTankPress(i).Top) + ((limitTankPress - 50) / limitTankPress) * PixelsToTwipsY(prgTankPress(i).Height))
            lnTankPressMid2(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnTankPressMid2(i).Y1))
            lblTankPressMid2(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnTankPressMid2(i).Y1) - PixelsToTwipsY(lblTankPressMid2(i).Height) / 2)

            lnTankPressMax(i).X1 = TwipsToPixelsX(ptX1)
            lnTankPressMax(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblTankPressMax(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' The top tick always sits on the bar's top edge, whatever the limit is.
            lnTankPressMax(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgTankPress(i).Top))
            lnTankPressMax(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnTankPressMax(i).Y1))
            lblTankPressMax(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnTankPressMax(i).Y1) - PixelsToTwipsY(lblTankPressMax(i).Height) / 2)

            ' diff pressure register - odorant inlet
            With lblFVDiffH(i)
                ' The caption and reading for this gauge are centred over its bar in the same way
                ' as the other gauges.
                .Text = "Odorant" & vbLf & "Inlet"
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgFVDiff(i).Left) + PixelsToTwipsX(prgFVDiff(i).Width) / 2 - PixelsToTwipsX(lblFVDiffH(i).Width) / 2)
            End With
            With lblFVDiff(i)
                .Text = " "
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgFVDiff(i).Left) + PixelsToTwipsX(prgFVDiff(i).Width) / 2 - PixelsToTwipsX(lblFVDiff(i).Width) / 2)
            End With
            With prgFVDiff(i)
                .Value = .Min
                ' The maximum is ten times limitDiffPress. The tick fractions below use the same
                ' value so that they line up with the bar.
                .Max = limitDiffPress * 10 ' scale maximum * 10
            End With
            lblFVDiffMin(i).Text = "0"
            lblFVDiffMid(i).Text = "25"
            lblFVDiffMid2(i).Text = "50"
            lblFVDiffMax(i).Text = "75"

            ptX1 = PixelsToTwipsX(prgFVDiff(i).Left) + PixelsToTwipsX(prgFVDiff(i).Width)
            lnFVDiffMin(i).X1 = TwipsToPixelsX(ptX1)
            lnFVDiffMin(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblFVDiffMin(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            lnFVDiffMin(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgFVDiff(i).Top) + PixelsToTwipsY(prgFVDiff(i).Height))
            lnFVDiffMin(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnFVDiffMin(i).Y1))
            lblFVDiffMin(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnFVDiffMin(i).Y1) - PixelsToTwipsY(lblFVDiffMin(i).Height) / 2)

            lnFVDiffMid(i).X1 = TwipsToPixelsX(ptX1)
            lnFVDiffMid(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblFVDiffMid(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' The 25 mark is placed (limitDiffPress - 25) / limitDiffPress of the height below the
            ' top. A limit of 100 gives 0.75 of the height.
            lnFVDiffMid(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgFVDiff(i).Top) + ((limitDiffPress - 25) / limitDiffPress) * PixelsToTwipsY(prgFVDiff(i).Height))
            lnFVDiffMid(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnFVDiffMid(i).Y1))
            lblFVDiffMid(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnFVDiffMid(i).Y1) - PixelsToTwipsY(lblFVDiffMid(i).Height) / 2)

            lnFVDiffMid2(i).X1 = TwipsToPixelsX(ptX1)
            lnFVDiffMid2(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblFVDiffMid2(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' The 50 mark is placed (limitDiffPress - 50) / limitDiffPress below the top. A limit
            ' below 50 makes this negative and moves the tick above the bar.
            lnFVDiffMid2(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgFVDiff(i).Top) + ((limitDiffPress - 50) / limitDiffPress) * PixelsToTwipsY(prgFVDiff(i).Height))
            lnFVDiffMid2(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnFVDiffMid2(i).Y1))
            lblFVDiffMid2(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnFVDiffMid2(i).Y1) - PixelsToTwipsY(lblFVDiffMid2(i).Height) / 2)

            lnFVDiffMax(i).X1 = TwipsToPixelsX(ptX1)
            lnFVDiffMax(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblFVDiffMax(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            lnFVDiffMax(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgFVDiff(i).Top))
            lnFVDiffMax(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnFVDiffMax(i).Y1))
            lblFVDiffMax(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnFVDiffMax(i).Y1) - PixelsToTwipsY(lblFVDiffMax(i).Height) / 2)

            ' battery register
            With lblBattVH(i)
                ' As with the flow caption, the second line holds only a space so the caption
                ' keeps two lines.
                .Text = "Battery" & vbLf & " "
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgBatt(i).Left) + PixelsToTwipsX(prgBatt(i).Width) / 2 - PixelsToTwipsX(lblBattVH(i).Width) / 2)
            End With
            With lblBattV(i)
                .Text = " "
                .AutoSize = True
                .Left = TwipsToPixelsX(PixelsToTwipsX(prgBatt(i).Left) + PixelsToTwipsX(prgBatt(i).Width) / 2 - PixelsToTwipsX(lblBattV(i).Width) / 2)
            End With
            With prgBatt(i)
                .Value = .Min
                ' Max 200 gives a 0 to 20 scale. The 10 mark falls at half height and 15 at (20 -
                ' 15) / 20 = 0.25 below the top.
                .Max = 200
            End With
            lblBattMin(i).Text = "0"
            lblBattMid(i).Text = "10"
            lblBattNom(i).Text = "15"
            lblBattMax(i).Text = "20"

            ptX1 = PixelsToTwipsX(prgBatt(i).Left) + PixelsToTwipsX(prgBatt(i).Width)
            lnBattMin(i).X1 = TwipsToPixelsX(ptX1)
            lnBattMin(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblBattMin(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            lnBattMin(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgBatt(i).Top) + PixelsToTwipsY(prgBatt(i).Height))
            lnBattMin(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnBattMin(i).Y1))
            lblBattMin(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnBattMin(i).Y1) - PixelsToTwipsY(lblBattMin(i).Height) / 2)

            lnBattMid(i).X1 = TwipsToPixelsX(ptX1)
            lnBattMid(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblBattMid(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' 10 on the 0 to 20 scale is (20 - 10) / 20 = 0.5 of the height below the top.
            lnBattMid(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgBatt(i).Top) + 0.5 * PixelsToTwipsY(prgBatt(i).Height))
            lnBattMid(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnBattMid(i).Y1))
            lblBattMid(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnBattMid(i).Y1) - PixelsToTwipsY(lblBattMid(i).Height) / 2)

            lnBattNom(i).X1 = TwipsToPixelsX(ptX1)
            lnBattNom(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblBattNom(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' 15 on the 0 to 20 scale is (20 - 15) / 20 = 0.25 of the height below the top.
            lnBattNom(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgBatt(i).Top) + 0.25 * PixelsToTwipsY(prgBatt(i).Height))
            lnBattNom(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnBattNom(i).Y1))
            lblBattNom(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnBattNom(i).Y1) - PixelsToTwipsY(lblBattNom(i).Height) / 2)

            lnBattMax(i).X1 = TwipsToPixelsX(ptX1)
            lnBattMax(i).X2 = TwipsToPixelsX(ptX1 + 50)
            lblBattMax(i).Left = TwipsToPixelsX(ptX1 + 50 + 22)
            ' The bar's top edge stands for the battery scale maximum, 20.
            lnBattMax(i).Y1 = TwipsToPixelsY(PixelsToTwipsY(prgBatt(i).Top))
            lnBattMax(i).Y2 = TwipsToPixelsY(PixelsToTwipsY(lnBattMax(i).Y1))
            lblBattMax(i).Top = TwipsToPixelsY(PixelsToTwipsY(lnBattMax(i).Y1) - PixelsToTwipsY(lblBattMax(i).Height) / 2)
        Next
		
	End Sub
End Class
