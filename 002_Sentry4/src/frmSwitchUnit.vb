Option Strict Off
Option Explicit On

Friend Class frmSwitchUnit
	Inherits System.Windows.Forms.Form




	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

		Me.Close()

	End Sub


	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		If lvUnits.FocusedItem.Selected = True Then
			' Val reads the leading digits of the ID column. An ID outside Short range makes
			' CShort throw.
			Switch_Renamed(CShort(Val(lvUnits.FocusedItem.Text)))
		End If
		Me.Close()

	End Sub


	Private Sub frmSwitchUnit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' set up ListView
		With lvUnits
			.Columns.Add("", "ID", TwipsToPixelsX(720))
			' The name column gets the list width less 1152 twips, which leaves room beside the
			' 720-twip ID column.
			.Columns.Add("", "Unit Name", TwipsToPixelsX(PixelsToTwipsX(.Width) - 1152))
		End With

		' make sure 'OK' button is disabled
		cmdOK.Enabled = False
	End Sub

	Private Sub frmSwitchUnit_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		' Cleared first: Me.Close() (OK, Cancel) also closes with UserClosing, and the form closes
		' either way, since Cancel is not handed back.
		frmMain.CommandPopup = False
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			Beep()
			Cancel = True
			Exit Sub
		End If
		eventArgs.Cancel = Cancel
	End Sub


	Private Sub lvUnits_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles lvUnits.BeforeLabelEdit
		Dim Cancel As Boolean = eventArgs.CancelEdit
		Cancel = True
	End Sub

	Private Sub lvUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvUnits.Click

		If lvUnits.FocusedItem.Selected = True Then
			cmdOK.Enabled = True
		Else
			cmdOK.Enabled = False
		End If

	End Sub

	Private Sub lvUnits_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvUnits.Enter

		' FocusedItem is only read once an item has it: Mono gives none until one is clicked.
		If Not lvUnits.FocusedItem Is Nothing Then
			If lvUnits.FocusedItem.Selected = True Then
				cmdOK.Enabled = True
			Else
				cmdOK.Enabled = False
			End If
		End If

	End Sub


	' code for Switch command

	Private Sub Switch_Renamed(ByRef NewID As Short)

		Dim DevIx As Short
		Dim GotData As Boolean
		Dim i As Short
		Dim Pwd, NewPwd As String
		Dim OK, SaveOK As Boolean

		SaveOK = cmdOK.Enabled

		' Locks the list and both buttons so no second switch or cancel can start while the polls
		' block.
		lvUnits.Enabled = False
		cmdOK.Enabled = False
		cmdCancel.Enabled = False
		' Lets the disabled controls repaint before the blocking polls begin.
		System.Windows.Forms.Application.DoEvents()

		DevIx = GetDeviceIx ' for debugging

		' stop background polling
		' pass thru netRS232Queue
		SetComStat(cstatNone)

		' clear netRS232Queue
		ClearQueue()

		' make sure we can communicate with controller
		GotData = False
		' Background polling is stopped and the queue cleared first, so these polls run alone on
		' the line. Up to six tries, pausing PollTimeout after each miss.
		i = 0
		Do
			If FullPoll(NewID, False) Then GotData = True
			If Not GotData Then mSecPause(PollTimeout)
			i = i + 1
		Loop Until i > 5 Or GotData = True

		If GotData = False Then
			MsgBox("Could not retrieve data from selected Controller/Unit!")
			MsgBox("Will reconnect with original Controller/Unit.")
			' Every failure path restarts background polling before closing. Device settings are
			' still untouched, so the original unit resumes.
			SetComStat(cstatPoll) ' run background polls
			Me.Close()
			Exit Sub
		End If

		' another 'poll'
		GotData = False
		i = 0
		Do
			If FullPoll(NewID, Nothing) Then GotData = True
			If Not GotData Then mSecPause(PollTimeout)
			i = i + 1
		Loop Until i > 5 Or GotData = True

		If GotData = False Then
			MsgBox("Could not retrieve data from selected Controller/Unit!")
			MsgBox("Will reconnect with original Controller/Unit.")
			SetComStat(cstatPoll) ' run background polls
			Me.Close()
			Exit Sub
		End If

		' check for memory module
		If GetModulePresent() = False Then
			MsgBox("Unable to Switch - Could not access controller's Memory Module.")
			MsgBox("Will reconnect with original Controller/Unit.")
			SetComStat(cstatPoll) ' run background polls
			Me.Close()
			Exit Sub
		End If
		' check for matching password
		Pwd = ""
		i = 0
		Do
			' The password is six characters at &H10. Any other length counts as a failed read.
			Pwd = ReadMM(&H10S, NewID, 6)
			i = i + 1
		Loop Until i > 5 Or Len(Pwd) = 6
		If Len(Pwd) <> 6 Then
			MsgBox("Could not retrieve data from selected Controller/Unit!")
			MsgBox("Will reconnect with original Controller/Unit.")
			SetComStat(cstatPoll) ' run background polls
			Me.Close()
			Exit Sub
		End If
		' A blank password from the unit passes.
		If Trim(Pwd) <> "" And Trim(GetSysPassword()) <> Trim(Pwd) Then
			MsgBox("Unable to Switch - Passwords do not match.")
			MsgBox("Will reconnect with original Controller/Unit.")
			SetComStat(cstatPoll) ' run background polls
			Me.Close()
			Exit Sub
		End If

		' get Relay data
		Pwd = ""
		i = 0
		Do
			Pwd = ReadMM(&H20S, NewID, 16)
			i = i + 1
		Loop Until i > 5 Or Len(Pwd) = 16
		If Len(Pwd) <> 16 Then
			MsgBox("Could not retrieve data from selected Controller/Unit!")
			MsgBox("Will reconnect with original Controller/Unit.")
			SetComStat(cstatPoll) ' run background polls
			Me.Close()
			Exit Sub
		End If
		' Holds the 16 relay characters. The 9 analog characters are appended, giving 25, which
		' become the location name.
		NewPwd = Pwd

		' get Analog Name
		Pwd = ""
		i = 0
		Do
			Pwd = ReadMM(&H30S, NewID, 9)
			i = i + 1
		Loop Until i > 5 Or Len(Pwd) = 9
		If Len(Pwd) <> 9 Then
			MsgBox("Could not retrieve data from selected Controller/Unit!")
			MsgBox("Will reconnect with original Controller/Unit.")
			SetComStat(cstatPoll) ' run background polls
			Me.Close()
			Exit Sub
		End If
		NewPwd = NewPwd & Pwd

		' The new unit is adopted only here, after every read has succeeded.
		SetDeviceID((NewID))
		' The item Name from its fourth character on is parsed as the device index. Val gives 0 if
		' no digits follow.
		SetDeviceIx((Val(Mid(lvUnits.FocusedItem.Name, 4))))
		SetRTUnitName((Trim(lvUnits.FocusedItem.SubItems(1).Text)))
		SetRTLocationName(Trim(NewPwd))

		' Set before polling resumes.
		SetIgnoreLastPoll()

		SetComStat(cstatPoll) ' run background polls

	End Sub
End Class
