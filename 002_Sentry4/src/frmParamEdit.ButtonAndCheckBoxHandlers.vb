' Backs the parameter editor form. It keeps each yes/no check box pair exclusive, enables or
' disables the dial-number and delay fields, tidies text entries when they lose focus, and loads
' parameter files, saves them and starts the write to the unit. Most handlers first test Popup:
' while it is set they beep and do nothing else, and the form refuses to close. The check box
' handlers share the Processing flag so that their own CheckState changes do not re-run them.
' cmdSave writes one value per line, and the order of its steps is the layout of the saved file.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmParamEdit
	Inherits System.Windows.Forms.Form

	'--------------------------------------------------------------
	'  FORM LOAD
	'  SET MAX LENGTH OF TEXTBOXES
	'--------------------------------------------------------------
	Private Sub frmParamEdit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' Popup starts cleared, so the Popup guards in the other handlers let input through once
		' the form has loaded.
		Popup = False

		' MaxLength only limits what the user types. The Enter, KeyUp and Leave handlers also cut
		' the dial text to 30 characters, which covers text put into the boxes by code.
		txtDial1.MaxLength = 30
		txtDial2.MaxLength = 30

	End Sub

	''' <summary>
	''' ShowParamEditForm shows this form before ShowDialog. Mono's ShowDialog disables every
	''' loaded form, this one included, so it is enabled again as the dialog appears.
	''' </summary>
	Private Sub frmParamEdit_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
		If Visible Then Enabled = True
	End Sub

	'--------------------------------------------------------------
	'  FORM CLOSING
	'--------------------------------------------------------------
	Private Sub frmParamEdit_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancel is copied out here and written back at the end, so only the Popup branch can
		' change whether the close goes ahead.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

		' While Popup is set, closing is refused with a beep. Otherwise, when ClearCommPopupFlag
		' is set, frmMain.CommandPopup is cleared as this form closes.
		If Popup Then
			Cancel = True
			Beep()
		Else
			If ClearCommPopupFlag Then My.Forms.frmMain.CommandPopup = False
		End If

		eventArgs.Cancel = Cancel

	End Sub

	'--------------------------------------------------------------
	'  COUPLED CHECK BOXES
	'  INSURE THAT CONTROLS ARE UNCHECKED OTHER WISE PROCESS IF 
	'  A CHECK EVENT OCCURS
	'--------------------------------------------------------------

	'  BATTERY
	'--------------------------------------------------------------
	Private Sub ckBatteryEnN_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckBatteryEnN.CheckStateChanged
		' While Popup is set the handler only beeps. The click that raised the event has already
		' changed this box's state.
		If Popup Then
			Beep()
			Exit Sub
		End If

		' Processing guards against re-entry. The two CheckState assignments below raise
		' CheckStateChanged on this box and its partner, and those nested calls return here at
		' once instead of flipping the pair again.
		If Processing Then Exit Sub
		Processing = True

		' N is forced on even when the event came from unchecking it, so one box of the pair stays
		' checked. Clicking a checked N box unchecks it, the event fires, and this line checks it
		' again.
		ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Checked
		ckBatteryEnY.CheckState = System.Windows.Forms.CheckState.Unchecked

		' The delay and dial fields are disabled only when all five N boxes are checked: supply
		' tank, signal, verometer, pump and battery. While any Y is checked, the fields keep their
		' current state.
		If ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Checked Then
			' cmdSave writes the delay fields' "Disabled" text as 255, and the emptied dial
			' numbers as two N lines.
			Me.txtContactDelay.Enabled = False
			txtContactDelay.Text = "Disabled"
			Me.txtCallOutDelay.Enabled = False
			txtCallOutDelay.Text = "Disabled"
			Me.txtDial1.Enabled = False
			txtDial1.Text = ""
			Me.txtDial2.Enabled = False
			txtDial2.Text = ""
		End If

		Processing = False

	End Sub

	'  BATTERY
	'--------------------------------------------------------------
	Private Sub ckBatteryEnY_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckBatteryEnY.CheckStateChanged
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Processing Then Exit Sub
		Processing = True

		' This mirrors the N handler. The pair is forced to Y, and then txtDial1 and both delay
		' fields are enabled.
		ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
		ckBatteryEnY.CheckState = System.Windows.Forms.CheckState.Checked

		' Enabling does not restore text. The delay fields keep "Disabled" until a number is
		' typed, and txtDial2 stays disabled until txtDial1 holds text (see txtDial1 KeyUp and
		' Leave).
		If Not Me.txtDial1.Enabled Then Me.txtDial1.Enabled = True
		If Not txtContactDelay.Enabled Then txtContactDelay.Enabled = True
		If Not txtCallOutDelay.Enabled Then txtCallOutDelay.Enabled = True

		Processing = False

	End Sub

	'  PUMP
	'--------------------------------------------------------------
	Private Sub ckPumpEnN_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckPumpEnN.CheckStateChanged
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Processing Then Exit Sub
		Processing = True

		' This uses the same pairing and Processing guard as the battery N handler. Any one of the
		' five N handlers can be the one that completes the all-N test below.
		ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Checked
		ckPumpEnY.CheckState = System.Windows.Forms.CheckState.Unchecked

		If ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Checked Then
			Me.txtContactDelay.Enabled = False
			txtContactDelay.Text = "Disabled"
			Me.txtCallOutDelay.Enabled = False
			txtCallOutDelay.Text = "Disabled"
			Me.txtDial1.Enabled = False
			txtDial1.Text = ""
			Me.txtDial2.Enabled = False
			txtDial2.Text = ""
		End If

		Processing = False

	End Sub

	'  PUMP
	'--------------------------------------------------------------
	Private Sub ckPumpEnY_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckPumpEnY.CheckStateChanged
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Processing Then Exit Sub
		Processing = True

		' The pump Y handler has the same effect as the battery Y handler: the pair is forced to Y
		' and the three fields are enabled.
		ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
		ckPumpEnY.CheckState = System.Windows.Forms.CheckState.Checked

		If Not Me.txtDial1.Enabled Then Me.txtDial1.Enabled = True
		If Not txtContactDelay.Enabled Then txtContactDelay.Enabled = True
		If Not txtCallOutDelay.Enabled Then txtCallOutDelay.Enabled = True

		Processing = False

	End Sub

	'  SIGNAL
	'--------------------------------------------------------------
	Private Sub ckSignalEnN_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckSignalEnN.CheckStateChanged
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Processing Then Exit Sub
		Processing = True

		' This is the signal pair, kept exclusive in the same way as the battery pair.
		ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Checked
		ckSignalEnY.CheckState = System.Windows.Forms.CheckState.Unchecked

		If ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Checked Then
			Me.txtContactDelay.Enabled = False
			txtContactDelay.Text = "Disabled"
			Me.txtCallOutDelay.Enabled = False
			txtCallOutDelay.Text = "Disabled"
			Me.txtDial1.Enabled = False
			txtDial1.Text = ""
			Me.txtDial2.Enabled = False
			txtDial2.Text = ""
		End If

		Processing = False

	End Sub

	'  SIGNAL
	'--------------------------------------------------------------
	Private Sub ckSignalEnY_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckSignalEnY.CheckStateChanged
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Processing Then Exit Sub
		Processing = True

		' Checking signal Y is enough to enable the dial and delay fields again, whatever the
		' other four pairs show.
		ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
		ckSignalEnY.CheckState = System.Windows.Forms.CheckState.Checked

		If Not Me.txtDial1.Enabled Then Me.txtDial1.Enabled = True
		If Not txtContactDelay.Enabled Then txtContactDelay.Enabled = True
		If Not txtCallOutDelay.Enabled Then txtCallOutDelay.Enabled = True

		Processing = False

	End Sub

	'  SUPPLY TANK
	'--------------------------------------------------------------
	Private Sub ckSupplyTankEnN_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckSupplyTankEnN.CheckStateChanged
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Processing Then Exit Sub
		Processing = True

		' This is the supply tank pair, handled like the others.
		ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Checked
		ckSupplyTankEnY.CheckState = System.Windows.Forms.CheckState.Unchecked

		If ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Checked Then
			Me.txtContactDelay.Enabled = False
			txtContactDelay.Text = "Disabled"
			Me.txtCallOutDelay.Enabled = False
			txtCallOutDelay.Text = "Disabled"
			Me.txtDial1.Enabled = False
			txtDial1.Text = ""
			Me.txtDial2.Enabled = False
			txtDial2.Text = ""
		End If

		Processing = False

	End Sub

	'  SUPPLY TANK
	'--------------------------------------------------------------
	Private Sub ckSupplyTankEnY_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckSupplyTankEnY.CheckStateChanged
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Processing Then Exit Sub
		Processing = True

		ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
		ckSupplyTankEnY.CheckState = System.Windows.Forms.CheckState.Checked

		If Not Me.txtDial1.Enabled Then Me.txtDial1.Enabled() = True
		If Not txtContactDelay.Enabled Then txtContactDelay.Enabled = True
		If Not txtCallOutDelay.Enabled Then txtCallOutDelay.Enabled = True

		Processing = False

	End Sub

	'  VEROMETER
	'--------------------------------------------------------------
	Private Sub ckVerometerEnN_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckVerometerEnN.CheckStateChanged
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Processing Then Exit Sub
		Processing = True

		' This is the verometer pair, handled like the others.
		ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Checked
		ckVerometerEnY.CheckState = System.Windows.Forms.CheckState.Unchecked

		If ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Checked And ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Checked Then
			Me.txtContactDelay.Enabled = False
			txtContactDelay.Text = "Disabled"
			Me.txtCallOutDelay.Enabled = False
			txtCallOutDelay.Text = "Disabled"
			Me.txtDial1.Enabled = False
			txtDial1.Text = ""
			Me.txtDial2.Enabled = False
			txtDial2.Text = ""
		End If

		Processing = False

	End Sub

	'  VEROMETER
	'--------------------------------------------------------------
	Private Sub ckVerometerEnY_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckVerometerEnY.CheckStateChanged
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Processing Then Exit Sub
		Processing = True

		' Forcing Y on here also leaves one box of the pair checked when the user unchecks Y
		' itself.
		ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Unchecked
		ckVerometerEnY.CheckState = System.Windows.Forms.CheckState.Checked

		If Not Me.txtDial1.Enabled Then Me.txtDial1.Enabled = True
		If Not txtContactDelay.Enabled Then txtContactDelay.Enabled = True
		If Not txtCallOutDelay.Enabled Then txtCallOutDelay.Enabled = True

		Processing = False

	End Sub

	'--------------------------------------------------------------
	'  CLEAR - FILL WITH DEFAULT VALUES
	'--------------------------------------------------------------
	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
		If Popup Then
			Beep()
			Exit Sub
		End If

		' The title drops the file name because the fields no longer match a loaded file.
		Me.Text = "Parameter File Editor"
		' The defaults depend on the unit type and mode taken from the two up-down controls and
		' converted to Short.
		mdlParameters.FillDefaults(CShort(updnUType.Value), CShort(updnUMode.Value))
		' Clear and Open pass False to ShowRange, while Refresh passes True.
		mdlParameters.ShowRange(False)

	End Sub

	'--------------------------------------------------------------
	'  CLOSE
	'--------------------------------------------------------------
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		If Popup Then
			Beep()
			Exit Sub
		End If

		Close()

	End Sub

	'--------------------------------------------------------------
	'  OPEN A PARAMETER FILE
	'--------------------------------------------------------------
	Private Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click
		' With On Error Resume Next, a runtime error in any statement is skipped and the next one
		' runs. Err.Number is tested once the dialog has closed.
		On Error Resume Next
		If Popup Then
			Beep()
			Exit Sub
		End If

		' Both dialogs get the same filter, the prm folder under the application directory and an
		' empty file name. Open and Save therefore start from the same place.
		cdiagFilesOpen.Filter = "Paramter Files (*.prm)|*.prm"
		cdiagFilesSave.Filter = "Paramter Files (*.prm)|*.prm"
		cdiagFilesOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\prm\"
		cdiagFilesSave.InitialDirectory = My.Application.Info.DirectoryPath & "\prm\"
		cdiagFilesOpen.FileName = ""
		cdiagFilesSave.FileName = ""
		cdiagFilesOpen.RestoreDirectory = False
		cdiagFilesSave.RestoreDirectory = False
		cdiagFilesOpen.ShowReadOnly = False
		' Only an existing file in an existing folder can be chosen to open.
		cdiagFilesOpen.CheckFileExists = True
		cdiagFilesOpen.CheckPathExists = True
		cdiagFilesSave.CheckPathExists = True
		cdiagFilesOpen.ShowDialog()
		cdiagFilesSave.FileName = cdiagFilesOpen.FileName

		' When Err.Number is 2 the error is cleared and nothing is loaded. Any other value,
		' including 0, goes on to the load.
		If Err.Number = 2 Then
			Err.Clear()
		Else
			' Cancelling leaves the file name empty, as it was set above, so the fields are left
			' untouched.
			If cdiagFilesOpen.FileName = "" Then Exit Sub

			Dim FileName As String = cdiagFilesOpen.FileName
			Dim FileData As String = mdlController.LoadParamFile(FileName)
			' An empty result from LoadParamFile ends the handler with no message. A False from
			' ShowFileData shows one.
			If FileData = "" Then Exit Sub

			If Not ShowFileData(FileData) Then
				MsgBox("File could not be loaded", MsgBoxStyle.OkOnly)
			Else
				' After a successful load, the title shows the trimmed path of that file.
				Me.Text = "Parameter File Editor - " & Trim(FileName)
				mdlParameters.ShowRange(False)
			End If
		End If

	End Sub

	'--------------------------------------------------------------
	'  REFRESH WITH CURRENT READINGS
	'--------------------------------------------------------------
	Private Sub cmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefresh.Click
		If Popup Then
			Beep()
			Exit Sub
		End If

		' Refresh replaces the fields with current readings and resets the title, as Clear does.
		mdlParameters.FillWithCurrentReadings()
		mdlParameters.ShowRange(True)
		Me.Text = "Parameter File Editor"

	End Sub

	'--------------------------------------------------------------
	'  SAVE A PARAMETER FILE
	'--------------------------------------------------------------
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		' Errors are skipped one statement at a time, as in cmdOpen. That is why each file step
		' below is followed by Err.Clear.
		On Error Resume Next
		If Popup Then
			Beep()
			Exit Sub
		End If

		' The range check must pass before the dialog opens. On failure nothing is asked and
		' nothing is written.
		If Not VerifyRange() Then Exit Sub

		cdiagFilesOpen.Filter = "Paramter Files (*.prm)|*.prm"
		cdiagFilesSave.Filter = "Paramter Files (*.prm)|*.prm"
		cdiagFilesOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\prm\"
		cdiagFilesSave.InitialDirectory = My.Application.Info.DirectoryPath & "\prm\"
		cdiagFilesOpen.FileName = ""
		cdiagFilesSave.FileName = ""
		' The save dialog asks before creating a new file or replacing an existing one.
		cdiagFilesSave.CreatePrompt = True
		cdiagFilesOpen.CheckFileExists = False
		cdiagFilesOpen.CheckPathExists = False
		cdiagFilesSave.CheckPathExists = False
		cdiagFilesOpen.ShowReadOnly = False
		cdiagFilesOpen.RestoreDirectory = False
		cdiagFilesSave.RestoreDirectory = False
		cdiagFilesSave.OverwritePrompt = True
		cdiagFilesSave.ShowDialog()
		' The name chosen in the save dialog is copied into the open dialog. That copy is the name
		' tested and used below.
		cdiagFilesOpen.FileName = cdiagFilesSave.FileName

		If Err.Number = 2 Then
			Err.Clear()
		Else
			If cdiagFilesOpen.FileName = "" Then Exit Sub

			Dim FileName As String = cdiagFilesOpen.FileName
			' The chosen file is moved aside before the new data is written. Its error, for example
			' when the file does not exist yet, is cleared so it does not trip the Err checks that
			' follow.
			Dim BackupName As String = FileName & "." & System.Guid.NewGuid().ToString("N") & ".tmp"
			' The "N" format gives the GUID as 32 hex digits without hyphens. The backup name is
			' the chosen path, a dot, those digits and ".tmp", so it is unlikely to match an
			' existing file.
			Rename(FileName, BackupName)
			Err.Clear()

			' Str puts a leading space before a non-negative number, so a unit type of 3 is
			' written as " 3". The type and mode are the first two lines.
			Dim FileData As String = Str(updnUType.Value) & vbLf & Str(updnUMode.Value) & vbLf
			' These five values are written as trimmed text. VerifyRange above is the only check
			' they get.
			FileData = FileData & Trim(txtInjRate.Text) & vbLf & Trim(txtMaxGasFlow.Text) & vbLf & Trim(txtPumpDisp.Text) & vbLf & Trim(txtChemDensity.Text) & vbLf & Trim(txtFlowNoSig.Text) & vbLf

			' For this field and the next three, "Disabled" in any letter case, with or without
			' surrounding spaces, is written as "0.0". The six tank and difference fields that
			' follow write "0" instead.
			If Trim(LCase(txtLowFlowSO.Text)) = "disabled" Then
				FileData = FileData & "0.0" & vbLf
			Else
				FileData = FileData & Trim(txtLowFlowSO.Text) & vbLf
			End If

			If Trim(LCase(txtOdorLbPP.Text)) = "disabled" Then
				FileData = FileData & "0.0" & vbLf
			Else
				FileData = FileData & Trim(txtOdorLbPP.Text) & vbLf
			End If

			If Trim(LCase(txtTimePerStroke.Text)) = "disabled" Then
				FileData = FileData & "0.0" & vbLf
			Else
				FileData = FileData & Trim(txtTimePerStroke.Text) & vbLf
			End If

			If Trim(LCase(txtMaxTimeStroke.Text)) = "disabled" Then
				FileData = FileData & "0.0" & vbLf
			Else
				FileData = FileData & Trim(txtMaxTimeStroke.Text) & vbLf
			End If

			' From here through the expansion tank low field, a disabled entry is written as the
			' integer text "0".
			If Trim(LCase(txtTankAlarmHigh.Text)) = "disabled" Then
				FileData = FileData & "0" & vbLf
			Else
				FileData = FileData & Trim(txtTankAlarmHigh.Text) & vbLf
			End If

			If Trim(LCase(txtTankAlarmLow.Text)) = "disabled" Then
				FileData = FileData & "0" & vbLf
			Else
				FileData = FileData & Trim(txtTankAlarmLow.Text) & vbLf
			End If

			If Trim(LCase(txtFVDiffHigh.Text)) = "disabled" Then
				FileData = FileData & "0" & vbLf
			Else
				FileData = FileData & Trim(txtFVDiffHigh.Text) & vbLf
			End If

			If Trim(LCase(txtFVDiffLow.Text)) = "disabled" Then
				FileData = FileData & "0" & vbLf
			Else
				FileData = FileData & Trim(txtFVDiffLow.Text) & vbLf
			End If

			If Trim(LCase(txtExpTankHigh.Text)) = "disabled" Then
				FileData = FileData & "0" & vbLf
			Else
				FileData = FileData & Trim(txtExpTankHigh.Text) & vbLf
			End If

			If Trim(LCase(txtExpTankLow.Text)) = "disabled" Then
				FileData = FileData & "0" & vbLf
			Else
				FileData = FileData & Trim(txtExpTankLow.Text) & vbLf
			End If

			' Each of the five enable pairs writes "yes" only when its Y box is checked, and "no"
			' otherwise. The lines run in the order supply tank, signal, verometer, pump, battery.
			If ckSupplyTankEnY.CheckState = System.Windows.Forms.CheckState.Checked Then
				FileData = FileData & "yes" & vbLf
			Else
				FileData = FileData & "no" & vbLf
			End If

			If ckSignalEnY.CheckState = System.Windows.Forms.CheckState.Checked Then
				FileData = FileData & "yes" & vbLf
			Else
				FileData = FileData & "no" & vbLf
			End If

			If ckVerometerEnY.CheckState = System.Windows.Forms.CheckState.Checked Then
				FileData = FileData & "yes" & vbLf
			Else
				FileData = FileData & "no" & vbLf
			End If

			If ckPumpEnY.CheckState = System.Windows.Forms.CheckState.Checked Then
				FileData = FileData & "yes" & vbLf
			Else
				FileData = FileData & "no" & vbLf
			End If

			If ckBatteryEnY.CheckState = System.Windows.Forms.CheckState.Checked Then
				FileData = FileData & "yes" & vbLf
			Else
				FileData = FileData & "no" & vbLf
			End If

			' The file always gets two dial lines. An empty Dial1 gives "N" twice, whatever Dial2
			' holds. Otherwise Dial1 is written as "Y" followed by its text, then Dial2 the same
			' way, or "N" if it is empty.
			If Trim(txtDial1.Text) = "" Then
				FileData = FileData & "N" & vbLf & "N" & vbLf
			Else
				FileData = FileData & "Y" & Trim(txtDial1.Text) & vbLf
				If Trim(txtDial2.Text) = "" Then
					FileData = FileData & "N" & vbLf
				Else
					FileData = FileData & "Y" & Trim(txtDial2.Text) & vbLf
				End If
			End If

			' A disabled delay is saved as 255. Because the Leave handlers turn any value above
			' 240 into "Disabled", a typed 250 is saved as 255.
			If LCase(Trim(txtContactDelay.Text)) = "disabled" Then
				FileData = FileData & "255" & vbLf
			Else
				FileData = FileData & Trim(txtContactDelay.Text) & vbLf
			End If

			If LCase(Trim(txtCallOutDelay.Text)) = "disabled" Then
				FileData = FileData & "255" & vbLf
			Else
				FileData = FileData & Trim(txtCallOutDelay.Text) & vbLf
			End If

			' When the save fails, the file just written is deleted, the previous file is put
			' back and the title keeps its previous file name.
			If Not mdlController.SaveParamFile(FileName, FileData) Then
				MsgBox("Error while saving", MsgBoxStyle.OkOnly)
				Err.Clear()
				' The new file is deleted and the backup renamed back. Each step's error is
				' cleared so that one failure does not affect the next.
				Kill(FileName)
				Err.Clear()
				Rename(BackupName, FileName)
				Err.Clear()
			Else
				' On success the backup is removed. If there was no earlier file, the rename above
				' failed, so this delete fails too and its error is cleared.
				Kill(BackupName)
				Err.Clear()
				Me.Text = "Parameter File Editor - " & Trim(FileName)
			End If
		End If

	End Sub

	'--------------------------------------------------------------
	'  WRITE PARAMETERS TO THE UNIT
	'--------------------------------------------------------------
	Private Sub cmdWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWrite.Click
		If Popup Then
			Beep()
			Exit Sub
		End If

		' The write is started only after the same range check as Save. frmWriteParams is opened
		' with Show, so it is not modal.
		If Not VerifyRange() Then Exit Sub
		My.Forms.frmWriteParams.Show()

	End Sub

	'--------------------------------------------------------------
	'  CALL OUT DELAY
	'--------------------------------------------------------------
	Private Sub txtCallOutDelay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCallOutDelay.Enter
		If Popup Then
			Beep()
			Exit Sub
		End If

		' All text is selected on entry, so typing replaces the whole value. An empty box is
		' skipped.
		If Len(txtCallOutDelay.Text) > 0 Then
			txtCallOutDelay.SelectionStart = 0
			txtCallOutDelay.SelectionLength = Len(txtCallOutDelay.Text)
		End If

	End Sub

	''' <summary>
	''' The Leave handlers have no Popup check, so they reformat the text even while Popup is set.
	''' </summary>
	Private Sub txtCallOutDelay_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCallOutDelay.Leave
		Dim EntryText As String = Trim(txtCallOutDelay.Text)

		' "disabled" in any letter case becomes "Disabled". Numeric text is formatted with the
		' pattern "0". Any other text is left as typed.
		If LCase(EntryText) = "disabled" Then
			txtCallOutDelay.Text = "Disabled"
		Else
			If IsNumeric(EntryText) Then
				txtCallOutDelay.Text = mdlBRALALIX.bralalixFormat(EntryText, "0")
				' Val reads the formatted text. For example, typing 250 gives a value above 240,
				' so the field shows "Disabled".
				If Val(txtCallOutDelay.Text) > 240 Then txtCallOutDelay.Text = "Disabled"
			End If
		End If

	End Sub

	'--------------------------------------------------------------
	'  CHEMICAL DENSITY
	'--------------------------------------------------------------
	Private Sub txtChemDensity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtChemDensity.Enter
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Len(txtChemDensity.Text) > 0 Then
			txtChemDensity.SelectionStart = 0
			txtChemDensity.SelectionLength = Len(txtChemDensity.Text)
		End If

	End Sub

	Private Sub txtChemDensity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtChemDensity.Leave
		Dim EntryText As String = Trim(txtChemDensity.Text)

		If IsNumeric(EntryText) Then
			' The format pattern comes from ChemDensityFormat and depends on the current unit type
			' and mode. Non-numeric text is left unchanged.
			txtChemDensity.Text = mdlBRALALIX.bralalixFormat(EntryText, mdlParameters.ChemDensityFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
		End If

	End Sub

	'--------------------------------------------------------------
	'  CONTACT DELAY
	'--------------------------------------------------------------
	Private Sub txtContactDelay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtContactDelay.Enter
		If Popup Then
			Beep()
			Exit Sub
		End If

		If Len(txtContactDelay.Text) > 0 Then
			txtContactDelay.SelectionStart = 0
			txtContactDelay.SelectionLength = Len(txtContactDelay.Text)
		End If

	End Sub

	Private Sub txtContactDelay_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtContactDelay.Leave
		Dim EntryText As String = Trim(txtContactDelay.Text)

		If LCase(EntryText) = "disabled" Then
			txtContactDelay.Text = "Disabled"
		Else
			If IsNumeric(EntryText) Then
				txtContactDelay.Text = mdlBRALALIX.bralalixFormat(EntryText, "0")
				' The same rule applies as for the call-out delay: any value above 240 turns into
				' "Disabled".
				If Val(txtContactDelay.Text) > 240 Then txtContactDelay.Text = "Disabled"
			End If
		End If

	End Sub

	'--------------------------------------------------------------
	'  DIAL NUMBER 1
	'--------------------------------------------------------------
	Private Sub txtDial1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDial1.Enter
		Dim DialText As String = txtDial1.Text

		' Text longer than 30 characters, which can come from code, is cut to its first 30 before
		' it is selected.
		If Len(DialText) > 30 Then
			DialText = VB.Left(DialText, 30)
			txtDial1.Text = DialText
		End If

		If Len(txtDial1.Text) > 0 Then
			txtDial1.SelectionStart = 0
			txtDial1.SelectionLength = Len(txtDial1.Text)
		End If

	End Sub

	Private Sub txtDial1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDial1.KeyUp
		Dim KeyCode As Short = CShort(eventArgs.KeyCode)
		Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
		Dim DialText As String = txtDial1.Text

		If Len(DialText) > 30 Then
			DialText = VB.Left(DialText, 30)
			txtDial1.Text = DialText
		End If

		' KeyUp only enables txtDial2, as soon as txtDial1 holds any text. Disabling happens only
		' in Leave.
		If Len(txtDial1.Text) > 0 Then txtDial2.Enabled = True

	End Sub

	Private Sub txtDial1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDial1.Leave
		Dim DialText As String = txtDial1.Text

		If Len(DialText) > 30 Then
			DialText = VB.Left(DialText, 30)
			txtDial1.Text = DialText
		End If

		' The text is trimmed after the cut, and the length check below uses the trimmed text. A
		' Dial1 of only spaces therefore disables and empties Dial2.
		txtDial1.Text = Trim(txtDial1.Text)

		If Len(txtDial1.Text) > 0 Then
			txtDial2.Enabled = True
		Else
			txtDial2.Enabled = False
			txtDial2.Text = ""
		End If

	End Sub

	'--------------------------------------------------------------
	'  DIAL NUMBER 2
	'--------------------------------------------------------------
	Private Sub txtDial2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDial2.Enter
		Dim DialText As String = txtDial2.Text

		If Len(DialText) > 30 Then
			DialText = VB.Left(DialText, 30)
			txtDial2.Text = DialText
		End If

		If Len(txtDial2.Text) > 0 Then
			txtDial2.SelectionStart = 0
			txtDial2.SelectionLength = Len(txtDial2.Text)
		End If

	End Sub

	Private Sub txtDial2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDial2.Leave
		Dim DialText As String = txtDial2.Text

		If Len(DialText) > 30 Then
			DialText = VB.Left(DialText, 30)
			txtDial2.Text = DialText
		End If

		' Dial2 is cut and trimmed the same way, but unlike Dial1 it changes no other control.
		txtDial2.Text = Trim(txtDial2.Text)

	End Sub

	'--------------------------------------------------------------
	'  EXPANSION TANK HIGH
	'--------------------------------------------------------------
	Private Sub txtExpTankHigh_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExpTankHigh.Enter
		If Popup Then
			Beep()
			Exit Sub
		End If

		' Entering the expansion tank high field selects its text, as the other numeric fields do.
		If Len(txtExpTankHigh.Text) > 0 Then
			txtExpTankHigh.SelectionStart = 0
			txtExpTankHigh.SelectionLength = Len(txtExpTankHigh.Text)
		End If

	End Sub

End Class
