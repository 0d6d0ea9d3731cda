' Confirmation dialog that, on Stop, queues sensor command 11 and calls DisableCommButtons before
' closing, while Cancel just closes; each close clears frmMain.CommandPopup.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmStopPump
    Inherits System.Windows.Forms.Form

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click

        Dim pCmd As Short

        ' send command to sensor
        pCmd = 11
        AddCommandToQueue(pCmd)

        ' Disable Pump Stop button, so the facility can't send more than one Stop Pump command.
        DisableCommButtons()

        ' Close raises FormClosing, so CommandPopup is cleared on this path as well.
        Me.Close()

    End Sub

    Private Sub frmStopPump_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        frmMain.CommandPopup = False
        ' Cancel is written back unchanged, so closing is never blocked here.
        eventArgs.Cancel = Cancel
    End Sub
End Class
