Option Strict Off
Option Explicit On
Friend Class frmStopFillVerometer
	Inherits System.Windows.Forms.Form

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Queues the stop-fill command (queStopFillVerometer) and disables the comm buttons until it
	''' has gone out.
	''' </summary>
	Private Sub cmdStopFill_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStopFill.Click

		AddCommandToQueue(queStopFillVerometer)
		DisableCommButtons()
		Me.Close()
	End Sub

	Private Sub frmStopFillVerometer_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		' Every close, whether Stop Fill, Cancel or the title-bar box, clears the flag.
		frmMain.CommandPopup = False
		eventArgs.Cancel = Cancel
	End Sub
End Class
