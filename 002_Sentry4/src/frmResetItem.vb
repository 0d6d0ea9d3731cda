' Lets the user pick stroke, odorant or both statistics to zero, then queues the matching numeric
' command and closes. The check-box handlers keep Reset enabled only while at least one box is
' checked. Every close path clears frmMain.CommandPopup.
Option Strict Off
Option Explicit On
Friend Class frmResetItem

    Private Sub ckOdorant_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckOdorant.CheckStateChanged
        ' Both handlers run the same test, so the button state is correct whichever box changed;
        ' CheckState 0 is unchecked.
        If ckStrokes.CheckState = 0 And ckOdorant.CheckState = 0 Then
            cmdReset.Enabled = False
        Else
            cmdReset.Enabled = True
        End If
    End Sub

    Private Sub ckStrokes_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckStrokes.CheckStateChanged
        If ckStrokes.CheckState = 0 And ckOdorant.CheckState = 0 Then
            cmdReset.Enabled = False
        Else
            cmdReset.Enabled = True
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    '=========================================================================
    '=========================================================================
    'This routine zeros the selected statistic
    '
    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
        Dim Command As Short
        ' Both boxes checked queues the single combined command 7 instead of 5 followed by 6.
        If ckStrokes.CheckState = 1 And ckOdorant.CheckState = 1 Then
            Command = 7
            AddCommandToQueue(Command)
        Else
            If ckStrokes.CheckState = 1 Then
                Command = 5
                AddCommandToQueue(Command)
            End If
            If ckOdorant.CheckState = 1 Then
                Command = 6
                AddCommandToQueue(Command)
            End If
        End If
        ' Commands are only queued here, so the comm buttons are disabled after queuing.
        DisableCommButtons()
        Me.Close()
    End Sub

    Private Sub frmResetItem_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        frmMain.CommandPopup = False
        ' Cancel is copied back unchanged, so closing is never blocked.
        eventArgs.Cancel = Cancel
    End Sub
End Class
