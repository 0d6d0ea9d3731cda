' Presents a dialog for choosing which recorded data series to graph and hands that choice to the
' graphing routines. On load it relabels the check boxes for the current file kind (curFileType 10
' or any other), gathers the numbered designer controls into arrays, ticks every series by default
' and decides which graph types may be picked. Picking a graph type shows that type's group box
' and re-evaluates whether the Graph button can be pressed, and ticking boxes re-evaluates it as
' well. Pressing Graph packs the ticked boxes of the chosen type into a bit mask, calls the
' matching GenerateGraph routine and closes the form. Every close clears frmMain.TaskIsRunning.
Option Strict Off
Option Explicit On
Friend Class frmGraphSel
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control arrays filled in Load from the numbered designer controls, so element i is the
    ''' control whose name ends in _i. They stay Nothing until Load fills them, and every handler
    ''' that indexes them depends on that.
    ''' </summary>
    Private fraDataToPlot() As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Within each group, check box i stands for bit 2^i of the mask built in cmdGraph_Click.
    ''' </summary>
    Private ckOdorant() As System.Windows.Forms.CheckBox
    Private ckPump() As System.Windows.Forms.CheckBox
    Private ckRunning() As System.Windows.Forms.CheckBox
    Private ckTank() As System.Windows.Forms.CheckBox
    Private ckVerData() As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' One radio button per graph type. Type k shows fraDataToPlot(k) and, outside the curFileType
    ''' 10 routines, maps to GenerateGraph index k+1, except type 0, which uses index 0 or 1.
    ''' </summary>
    Private optGraphType() As System.Windows.Forms.RadioButton


	''' <summary>
	''' Leaves without graphing. FormClosing still runs and clears TaskIsRunning.
	''' </summary>
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		Me.Close()

	End Sub

	''' <summary>
	''' Builds a bit mask from the ticked boxes of the selected graph type and calls the graph
	''' routine for that type and file kind.
	''' </summary>
	Private Sub cmdGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGraph.Click


		' The dialog is hidden before the graph routines run and closed only after they return.
		Me.Hide()

		' DataMask starts at 0 and is never reset between the blocks below, so the result is right
		' only when exactly one graph type is checked.
		Dim DataMask As Short
		Dim Index As Short

        If Me.optGraphType(0).Checked = True Then
            ' CheckState 1 is CheckState.Checked, so an Indeterminate box adds nothing. Example:
            ' odorant boxes 0 and 2 ticked gives 1 + 4 = 5.
            If Me.ckOdorant(0).CheckState = 1 Then DataMask = DataMask + 1
            If Me.ckOdorant(1).CheckState = 1 Then DataMask = DataMask + 2
            If Me.ckOdorant(2).CheckState = 1 Then DataMask = DataMask + 4
            ' For curFileType 10 the mask goes to the _4 routines. A non-gas process has only a
            ' DOU call here, which Load labels LOU, and Load disables optHOU for that process.
            If curFileType = 10 Then
                If (Get_Process_Type() = Z400ProcessType.Gas) Then
                    If optHOU.Checked Then GenerateGraphHOU_4(DataMask)
                    If optDOU.Checked Then GenerateGraphDOU_4(DataMask)
                Else
                    If optDOU.Checked Then GenerateGraphLOU_4(DataMask)
                End If
            Else
                ' The two tests are independent, so each checked option produces its own
                ' GenerateGraph call: index 1 for optHOU and index 0 for optDOU.
                If Me.optHOU.Checked = True Then
                    Index = 1
                    GenerateGraph(Index, DataMask)
                End If
                    If Me.optDOU.Checked Then
                        Index = 0
                        GenerateGraph(Index, DataMask)
                    End If
            End If
        End If

        ' Example: running boxes 0 and 3 ticked gives 1 + 8 = 9, which goes to
        ' GenerateGraphRunningStatus(9) for file type 10 and to GenerateGraph(2, 9) otherwise.
        If Me.optGraphType(1).Checked Then
            If Me.ckRunning(0).CheckState = 1 Then DataMask = DataMask + 1
            If Me.ckRunning(1).CheckState = 1 Then DataMask = DataMask + 2
            If Me.ckRunning(2).CheckState = 1 Then DataMask = DataMask + 4
            If Me.ckRunning(3).CheckState = 1 Then DataMask = DataMask + 8
            If curFileType = 10 Then
                GenerateGraphRunningStatus(DataMask)
            Else
                Index = 2
                GenerateGraph(Index, DataMask)
            End If
        End If

        If Me.optGraphType(2).Checked Then
            ' For file type 10, Load unticks and disables ckTank(3), so the tank mask there is at
            ' most 1 + 2 + 4 = 7.
            If Me.ckTank(0).CheckState = 1 Then DataMask = DataMask + 1
            If Me.ckTank(1).CheckState = 1 Then DataMask = DataMask + 2
            If Me.ckTank(2).CheckState = 1 Then DataMask = DataMask + 4
            If Me.ckTank(3).CheckState = 1 Then DataMask = DataMask + 8
            If curFileType = 10 Then
                GenerateGraphTankStatus(DataMask)
            Else
                Index = 3
                GenerateGraph(Index, DataMask)
            End If
        End If

        If Me.optGraphType(3).Checked = True Then
            ' Pump series go to GenerateGraphPumpStatus for file type 10 and to GenerateGraph
            ' index 4 otherwise.
            If Me.ckPump(0).CheckState = 1 Then DataMask = DataMask + 1
            If Me.ckPump(1).CheckState = 1 Then DataMask = DataMask + 2
            If Me.ckPump(2).CheckState = 1 Then DataMask = DataMask + 4
            If Me.ckPump(3).CheckState = 1 Then DataMask = DataMask + 8
            If curFileType = 10 Then
                GenerateGraphPumpStatus(DataMask)
            Else
                Index = 4
                GenerateGraph(Index, DataMask)
            End If
        End If

        ' There is no file type 10 branch, and Load disables this graph type for file type 10, so
        ' this path is reached only for other file types.
        If Me.optGraphType(4).Checked = True Then
            If Me.ckVerData(0).CheckState = 1 Then DataMask = DataMask + 1
            If Me.ckVerData(1).CheckState = 1 Then DataMask = DataMask + 2
            If Me.ckVerData(2).CheckState = 1 Then DataMask = DataMask + 4
            If Me.ckVerData(3).CheckState = 1 Then DataMask = DataMask + 8
            Index = 5
            GenerateGraph(Index, DataMask)
        End If

        ' Close raises FormClosing, which resets frmMain.TaskIsRunning once the graph routines
        ' have returned.
        Me.Close()


    End Sub

    ''' <summary>
    ''' Sets labels, arrays, defaults and which graph types are enabled. The two branches share the
    ''' same order of steps: arrays, then selection, then ticks.
    ''' </summary>
    Private Sub frmGraphSel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        Dim i As Short

        Dim MMstr As String
        Dim DefDiag As String

        Dim DiagsDifferent As Boolean

        Dim UnitType As Short

        ' Labels for the curFileType 10 series. The same boxes get different meanings in the other
        ' branch, so the mask bits mean different series per file kind.
        If curFileType = 10 Then  'M4
            _ckPump_0.Text = "ACC"
            _ckPump_1.Text = "Pump Capacity"
            _ckPump_2.Text = "Pump Flow"
            _ckPump_3.Text = "Verometer Level"

            _ckRunning_0.Text = "Injection Rates"
            _ckRunning_1.Text = "Flow Rate"
            _ckRunning_2.Text = "Verometer Level"
            _ckRunning_3.Text = "Odorant Temperature"

            _ckTank_0.Text = "Inlet Pressure"
            _ckTank_1.Text = "Tank Level"
            _ckTank_2.Text = "Odorant Temperature"
            ' This fourth tank box is unticked and disabled further down.
            _ckTank_3.Text = "NA"

            ' The daily option is relabelled LOU for non-gas processes, matching the
            ' GenerateGraphLOU_4 call in cmdGraph_Click.
            If Get_Process_Type() = Z400ProcessType.Gas Then
                optDOU.Text = "DOU"
            Else
                optDOU.Text = "LOU"
            End If

            ' ReDim n gives elements 0 to n, matching the designer controls. The arrays must be
            ' filled before any Checked or CheckState change below, because those changes fire
            ' handlers that index these arrays.
            ReDim fraDataToPlot(4)
            ReDim ckOdorant(2)
            ReDim ckPump(3)
            ReDim ckRunning(3)
            ReDim ckTank(3)
            ReDim ckVerData(3)
            ReDim optGraphType(4)

            fraDataToPlot(0) = _fraDataToPlot_0
            fraDataToPlot(1) = _fraDataToPlot_1
            fraDataToPlot(2) = _fraDataToPlot_2
            fraDataToPlot(3) = _fraDataToPlot_3
            fraDataToPlot(4) = _fraDataToPlot_4

            ckOdorant(0) = _ckOdorant_0
            ckOdorant(1) = _ckOdorant_1
            ckOdorant(2) = _ckOdorant_2

            ckPump(0) = _ckPump_0
            ckPump(1) = _ckPump_1
            ckPump(2) = _ckPump_2
            ckPump(3) = _ckPump_3

            ckRunning(0) = _ckRunning_0
            ckRunning(1) = _ckRunning_1
            ckRunning(2) = _ckRunning_2
            ckRunning(3) = _ckRunning_3

            ckTank(0) = _ckTank_0
            ckTank(1) = _ckTank_1
            ckTank(2) = _ckTank_2
            ckTank(3) = _ckTank_3

            ckVerData(0) = _ckVerData_0
            ckVerData(1) = _ckVerData_1
            ckVerData(2) = _ckVerData_2
            ckVerData(3) = _ckVerData_3


            optGraphType(0) = _optGraphType_0
            optGraphType(1) = _optGraphType_1
            optGraphType(2) = _optGraphType_2
            optGraphType(3) = _optGraphType_3
            optGraphType(4) = _optGraphType_4


            ' Setting Checked raises the _optGraphType_0 handler, which can show frame 0 and
            ' evaluate the Graph button. The frame visibility is then forced so that only group 0
            ' shows.
            optGraphType(0).Checked = True
            fraDataToPlot(0).Visible = True
            For i = 1 To 4
                fraDataToPlot(i).Visible = False
            Next i

            ' For unit modes 3 and 4 the DOU/HOU choice is fixed to DOU and hidden. The odorant
            ' boxes are then aligned horizontally with the running boxes.
            UnitType = ExtractUnitMode(curFilename, curFileType)

            If UnitType = 3 Or UnitType = 4 Then
                optDOU.Checked = True
                optDOU.Visible = False
                optHOU.Visible = False
                For i = 0 To 2
                    ckOdorant(i).Left = ckRunning(i).Left
                Next i
            End If

            ' DOU is the starting choice for every unit mode, not only for modes 3 and 4.
            optDOU.Checked = True

            ' Every odorant series starts ticked. Each box whose state actually changes fires its
            ' handler, which recomputes cmdGraph.Enabled for its group.
            For i = 0 To 2
                ckOdorant(i).CheckState = System.Windows.Forms.CheckState.Checked
                ckOdorant(i).CheckState = System.Windows.Forms.CheckState.Checked
                ckOdorant(i).CheckState = System.Windows.Forms.CheckState.Checked
            Next i

            For i = 0 To 3
                ckRunning(i).CheckState = System.Windows.Forms.CheckState.Checked
                ckTank(i).CheckState = System.Windows.Forms.CheckState.Checked
                ckPump(i).CheckState = System.Windows.Forms.CheckState.Checked
                ckVerData(i).CheckState = System.Windows.Forms.CheckState.Checked
            Next i

            ' The NA tank box is unticked and locked, so bit 8 is never set in a tank mask for
            ' file type 10.
            ckTank(3).CheckState = System.Windows.Forms.CheckState.Unchecked
            _ckTank_3.Enabled = False
            ' Only a gas process may choose the HOU option. cmdGraph_Click has no HOU call for
            ' other processes with this file type.
            If Get_Process_Type() = Z400ProcessType.Gas Then
                optHOU.Enabled = True
            Else
                optHOU.Enabled = False
            End If

            optGraphType(0).Enabled = True
            optGraphType(1).Enabled = True
            optGraphType(2).Enabled = True
            optGraphType(3).Enabled = True
            ' The verification graph type is unavailable for file type 10, since cmdGraph_Click
            ' has no file type 10 routine for it.
            optGraphType(4).Enabled = False



        Else  'M3
            ' Labels for every file type other than 10.
            _ckPump_0.Text = "Exp. Tank Pressure"
            _ckPump_1.Text = "Odorant Temperature"
            _ckPump_2.Text = "Pump Displacement"
            _ckPump_3.Text = "Verometer Level"

            _ckRunning_0.Text = "Battery Level"
            _ckRunning_1.Text = "Odorant Temperature"
            _ckRunning_2.Text = "Flow Rate"
            _ckRunning_3.Text = "Pump Displacement"

            _ckTank_0.Text = "Exp. Tank Pressure"
            _ckTank_1.Text = "Odorant Temperature"
            _ckTank_2.Text = "Fill Valve Pressure"
            _ckTank_3.Text = "Bulk Tank Level (%)"

            optDOU.Text = "DOU"

            ReDim fraDataToPlot(4)
            ReDim ckOdorant(2)
            ReDim ckPump(3)
            ReDim ckRunning(3)
            ReDim ckTank(3)
            ReDim ckVerData(3)
            ReDim optGraphType(4)

            fraDataToPlot(0) = _fraDataToPlot_0
            fraDataToPlot(1) = _fraDataToPlot_1
            fraDataToPlot(2) = _fraDataToPlot_2
            fraDataToPlot(3) = _fraDataToPlot_3
            fraDataToPlot(4) = _fraDataToPlot_4

            ckOdorant(0) = _ckOdorant_0
            ckOdorant(1) = _ckOdorant_1
            ckOdorant(2) = _ckOdorant_2

            ckPump(0) = _ckPump_0
            ckPump(1) = _ckPump_1
            ckPump(2) = _ckPump_2
            ckPump(3) = _ckPump_3

            ckRunning(0) = _ckRunning_0
            ckRunning(1) = _ckRunning_1
            ckRunning(2) = _ckRunning_2
            ckRunning(3) = _ckRunning_3

            ckTank(0) = _ckTank_0
            ckTank(1) = _ckTank_1
            ckTank(2) = _ckTank_2
            ckTank(3) = _ckTank_3

            ckVerData(0) = _ckVerData_0
            ckVerData(1) = _ckVerData_1
            ckVerData(2) = _ckVerData_2
            ckVerData(3) = _ckVerData_3


            optGraphType(0) = _optGraphType_0
            optGraphType(1) = _optGraphType_1
            optGraphType(2) = _optGraphType_2
            optGraphType(3) = _optGraphType_3
            optGraphType(4) = _optGraphType_4
            ' In this branch optHOU is enabled whatever the process type.
            optHOU.Enabled = True

            optGraphType(0).Checked = True
            fraDataToPlot(0).Visible = True
            For i = 1 To 4
                fraDataToPlot(i).Visible = False
            Next i

            UnitType = ExtractUnitMode(curFilename, curFileType)
            If UnitType = 3 Or UnitType = 4 Then
                optDOU.Checked = True
                optDOU.Visible = False
                optHOU.Visible = False
                For i = 0 To 2
                    ckOdorant(i).Left = ckRunning(i).Left
                Next i
            End If

            optDOU.Checked = True

            For i = 0 To 2
                ckOdorant(i).CheckState = System.Windows.Forms.CheckState.Checked
            Next i

            For i = 0 To 3
                ckRunning(i).CheckState = System.Windows.Forms.CheckState.Checked
                ckTank(i).CheckState = System.Windows.Forms.CheckState.Checked
                ckPump(i).CheckState = System.Windows.Forms.CheckState.Checked
                ckVerData(i).CheckState = System.Windows.Forms.CheckState.Checked
            Next i

            ' Here the fourth tank box is a real series and can be ticked.
            _ckTank_3.Enabled = True

            ' For file types other than 2, only the odorant graph type can be chosen.
            If curFileType <> 2 Then
                For i = 1 To 4
                    optGraphType(i).Enabled = False
                Next i
            End If

            If curFileType = 2 Then
                DiagsDifferent = False
                ' For file type 2, the 64 characters read by ExtractText(curFilename, 193, 64) are
                ' compared with GetDefaultDiagSetup as four 16-character records.
                MMstr = ExtractText(curFilename, 193, 64)
                DefDiag = GetDefaultDiagSetup
                For i = 0 To 3
                    ' For record i, the first character is compared with bit 7 cleared (And &H7F),
                    ' and characters 4 to 16 are compared as they are. Characters 2 and 3 are
                    ' never compared. Example: i = 1 checks position 17, then positions 20 to 32.
                    If Chr(Asc(Mid(MMstr, (16 * i) + 1, 1)) And &H7F) <> Mid(DefDiag, (16 * i) + 1, 1) Then DiagsDifferent = True
                    If Mid(MMstr, (16 * i) + 4, 13) <> Mid(DefDiag, (16 * i) + 4, 13) Then DiagsDifferent = True
                Next i

                ' Any mismatch leaves only the odorant graph type. A full match enables all five
                ' types.
                If DiagsDifferent = True Then
                    'there is at least 1 difference - M4 data
                    For i = 1 To 4
                        optGraphType(i).Enabled = False
                    Next i
                Else
                    For i = 1 To 4
                        optGraphType(i).Enabled = True
                    Next i
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Every close path, including cmdExit and the end of cmdGraph_Click, clears
    ''' frmMain.TaskIsRunning. Cancel is read and written back unchanged, so the close always
    ''' proceeds.
    ''' </summary>
    Private Sub frmGraphSel_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        frmMain.TaskIsRunning = False


        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Shared by the five radio wrappers. It shows only frame Index. The early exit also skips
    ''' EnableGraphButton, so the Graph button then keeps its previous state.
    ''' </summary>
    Private Sub optGraphType_CheckedChanged(ByVal Index As Short)

        ' If the one clicked is already visible then we can exit
        ' because there is nothing more to do.

        If fraDataToPlot(Index).Visible = True Then Exit Sub
        Dim i As Short

        ' The loop covers the five frames, 0 to 4, matching the five graph types.
        For i = 0 To 4
            If i = Index Then
                fraDataToPlot(i).Visible = True
            Else
                fraDataToPlot(i).Visible = False
            End If
        Next i

        ' Verify that one graph can be plotted
        ' by calling a subroutine.
        EnableGraphButton(Index)
    End Sub

    ''' <summary>
    ''' Enables the Graph button when at least one box in group Idx is Checked. Groups are numbered
    ''' as in optGraphType: 0 odorant, 1 running, 2 tank, 3 pump, 4 verification. Idx is passed
    ''' ByRef but never changed, and a value outside 0 to 4 matches no case, so the button is
    ''' disabled.
    ''' </summary>
    Private Sub EnableGraphButton(ByRef Idx As Short)

        ' This routine turns the Graph button to
        ' on or off depending if any of its choices
        ' are selected or not.

        Dim GraphEnabled As Boolean
        GraphEnabled = False
        Dim i As Short

        Select Case Idx
            Case 0
                For i = 0 To 2
                    ' Only CheckState 1 (Checked) counts. Indeterminate does not enable the
                    ' button.
                    If ckOdorant(i).CheckState = 1 Then GraphEnabled = True
                Next i
            Case 1
                For i = 0 To 3
                    If ckRunning(i).CheckState = 1 Then GraphEnabled = True
                Next i
            Case 2
                For i = 0 To 3
                    If ckTank(i).CheckState = 1 Then GraphEnabled = True
                Next i
            Case 3
                For i = 0 To 3
                    If ckPump(i).CheckState = 1 Then GraphEnabled = True
                Next i
            Case 4
                For i = 0 To 3
                    If ckVerData(i).CheckState = 1 Then GraphEnabled = True
                Next i
        End Select

        If GraphEnabled = True Then
            cmdGraph.Enabled = True
        Else
            cmdGraph.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The running boxes are wired to CheckedChanged, while the other groups use CheckStateChanged.
    ''' A change between Checked and Indeterminate leaves Checked True and raises no event here. Idx
    ''' 1 re-evaluates the running group.
    ''' </summary>
    Private Sub _ckRunning_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckRunning_0.CheckedChanged
        Dim i As Short = 0
        Dim Idx As Short = 1
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckRunning_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckRunning_1.CheckedChanged
        Dim i As Short = 1
        Dim Idx As Short = 1
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckRunning_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckRunning_2.CheckedChanged
        Dim i As Short = 2
        Dim Idx As Short = 1
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckRunning_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckRunning_3.CheckedChanged
        Dim i As Short = 3
        Dim Idx As Short = 1
        EnableGraphButton(Idx)
    End Sub

    ''' <summary>
    ''' Every tank box re-evaluates group 2.
    ''' </summary>
    Private Sub _ckTank_0_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckTank_0.CheckStateChanged
        Dim i As Short = 0
        Dim Idx As Short = 2
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckTank_1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckTank_1.CheckStateChanged
        Dim i As Short = 1
        Dim Idx As Short = 2
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckTank_2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckTank_2.CheckStateChanged
        Dim i As Short = 2
        Dim Idx As Short = 2
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckTank_3_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckTank_3.CheckStateChanged
        Dim i As Short = 3
        Dim Idx As Short = 2
        EnableGraphButton(Idx)
    End Sub


    ''' <summary>
    ''' Every pump box re-evaluates group 3.
    ''' </summary>
    Private Sub _ckPump_0_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckPump_0.CheckStateChanged
        Dim i As Short = 0
        Dim Idx As Short = 3
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckPump_1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckPump_1.CheckStateChanged
        Dim i As Short = 1
        Dim Idx As Short = 3
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckPump_2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckPump_2.CheckStateChanged
        Dim i As Short = 2
        Dim Idx As Short = 3
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckPump_3_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckPump_3.CheckStateChanged
        Dim i As Short = 3
        Dim Idx As Short = 3
        EnableGraphButton(Idx)
    End Sub

    ''' <summary>
    ''' Every verification box re-evaluates group 4.
    ''' </summary>
    Private Sub _ckVerData_0_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckVerData_0.CheckStateChanged
        Dim i As Short = 0
        Dim Idx As Short = 4
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckVerData_1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckVerData_1.CheckStateChanged
        Dim i As Short = 1
        Dim Idx As Short = 4
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckVerData_2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckVerData_2.CheckStateChanged
        Dim i As Short = 2
        Dim Idx As Short = 4
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckVerData_3_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckVerData_3.CheckStateChanged
        Dim i As Short = 3
        Dim Idx As Short = 4
        EnableGraphButton(Idx)
    End Sub

    ''' <summary>
    ''' Every odorant box re-evaluates group 0.
    ''' </summary>
    Private Sub _ckOdorant_0_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckOdorant_0.CheckStateChanged
        Dim i As Short = 0
        Dim Idx As Short = 0
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckOdorant_1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckOdorant_1.CheckStateChanged
        Dim i As Short = 1
        Dim Idx As Short = 0
        EnableGraphButton(Idx)
    End Sub

    Private Sub _ckOdorant_2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ckOdorant_2.CheckStateChanged
        Dim i As Short = 2
        Dim Idx As Short = 0
        EnableGraphButton(Idx)
    End Sub

    Private Sub _optGraphType_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optGraphType_0.CheckedChanged
        ' sender.Checked is late-bound under Option Strict Off. The test skips the event raised
        ' when the previous button is unchecked, so only the newly selected type is processed.
        If sender.Checked Then
            Dim Index As Short = 0
            optGraphType_CheckedChanged(Index)
        End If
    End Sub

    Private Sub _optGraphType_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optGraphType_1.CheckedChanged
        If sender.Checked Then
            Dim Index As Short = 1
            optGraphType_CheckedChanged(Index)
        End If
    End Sub

    Private Sub _optGraphType_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optGraphType_2.CheckedChanged
        If sender.Checked Then
            Dim Index As Short = 2
            optGraphType_CheckedChanged(Index)
        End If
    End Sub

    Private Sub _optGraphType_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optGraphType_3.CheckedChanged
        If sender.Checked Then
            Dim Index As Short = 3
            optGraphType_CheckedChanged(Index)
        End If
    End Sub

    ''' <summary>
    ''' The verification type is disabled for file type 10 and for non-type-2 files, so this handler
    ''' is reached only when Load enabled that type.
    ''' </summary>
    Private Sub _optGraphType_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optGraphType_4.CheckedChanged
        If sender.Checked Then
            Dim Index As Short = 4
            optGraphType_CheckedChanged(Index)
        End If
    End Sub
End Class
