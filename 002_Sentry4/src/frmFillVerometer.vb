''' <summary>
''' Dialog that either queues the queFillVerometer command or closes without doing anything. Fill
''' passes that command to AddCommandToQueue, calls DisableCommButtons, then closes the form. Every
''' close, whether by Fill, Cancel or other means, sets frmMain.CommandPopup to False and leaves the
''' close uncancelled.
''' </summary>
Friend Class frmFillVerometer
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	Private Sub cmdFill_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFill.Click
		
        AddCommandToQueue(queFillVerometer)
        DisableCommButtons()
		Me.Close()
	End Sub

	Private Sub frmFillVerometer_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        frmMain.CommandPopup = False
		eventArgs.Cancel = Cancel
	End Sub
End Class
