Option Strict Off
Option Explicit On
Friend Class frmStartPump
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The choice starts out on the unit's present configuration, so Start alone restarts the
	''' pump the way it last ran.
	''' </summary>
	Private Sub frmStartPump_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		If GetConfig() = cfgTime Then
			optPropTime.Checked = True
		Else
			optPropFlow.Checked = True
		End If
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' StartPump merges the first AssocData byte into bit &amp;H10 of the unit's system status
	''' (set = Prop-to-Flow, clear = Prop-to-Time), then queues queStartPump and disables the comm
	''' buttons so only one start is sent.
	''' </summary>
	Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click

		If optPropFlow.Checked Then
			SetAssocData(Chr(&H10))
		Else
			SetAssocData(Chr(0))
		End If

		AddCommandToQueue(queStartPump)
		DisableCommButtons()
		Me.Close()
	End Sub

	Private Sub frmStartPump_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		' Runs on every close (Start, Cancel or title bar), so CommandPopup is always cleared.
		frmMain.CommandPopup = False
		eventArgs.Cancel = Cancel
	End Sub
End Class
