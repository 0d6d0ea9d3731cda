' Shows alarm data for the record picked by the updnAlarmCt scroll bar, with three tab pages and a
' close button on each. The scroll bar, its Scroll event and the Up and Down arrow keys in
' txtAlarmCt all lead to updnAlarmCt_Change, which passes the current value to FillAlarmData.
' BusyFlag is shared state: while it is set, that refresh is skipped. Other code can set and clear
' it through SetBusyFlag and ClearBusyFlag. Closing the form sets frmMain.CommandPopup.
Option Strict Off
Option Explicit On

Partial Friend Class frmMonitorPollData
	Inherits System.Windows.Forms.Form
	
	Private Sub frmMonitorPollData_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so no close reason is ever refused.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        frmMain.CommandPopup = False
        eventArgs.Cancel = Cancel
    End Sub
	
	Private Sub tabData_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabData.SelectedIndexChanged
		' Only the frame for the new tab is made visible; frames shown earlier are not hidden
		' here.
		If tabData.SelectedIndex = 0 Then
			_fraPollData_1.Visible = True
		End If 
		If tabData.SelectedIndex = 1 Then
			_fraPollData_2.Visible = True
		End If 
		If tabData.SelectedIndex = 2 Then
			_fraPollData_3.Visible = True
		End If 
	End Sub
	
	
	Private Sub txtAlarmCt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlarmCt.Enter
		' Selecting the whole text on entry shows the current count as highlighted; an empty box
		' is left alone.
		If Len(txtAlarmCt.Text) > 0 Then
			txtAlarmCt.SelectionStart = 0
			txtAlarmCt.SelectionLength = Len(txtAlarmCt.Text)
		End If
	End Sub
	
	
	Private Sub txtAlarmCt_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtAlarmCt.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Up stops at the scroll bar's Maximum, but Down stops at 0 rather than at Minimum.
        ' Setting Value in code does not raise Scroll, so the refresh is called directly.
        If (KeyCode = System.Windows.Forms.Keys.Up) Then
            If updnAlarmCt.Value < updnAlarmCt.Maximum Then
                updnAlarmCt.Value = updnAlarmCt.Value + 1
                updnAlarmCt_Change()
            End If
        End If
        If (KeyCode = System.Windows.Forms.Keys.Down) Then
            If updnAlarmCt.Value > 0 Then
                updnAlarmCt.Value = updnAlarmCt.Value - 1
                updnAlarmCt_Change()
            End If
        End If
    End Sub
	
	
	Private Sub txtAlarmCt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAlarmCt.KeyPress
        ' Every typed character is replaced by Chr(0) with a beep and marked handled. The count
        ' therefore cannot be typed and only changes through the scroll bar or the arrow keys.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = 0
        Beep()
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	Private Sub updnAlarmCt_Change()
        ' The guard stops a second refresh from starting while one is running or while other code
        ' holds the flag.
        If BusyFlag = True Then
            Exit Sub
        End If
        BusyFlag = True
        ' Value is cast to Short for FillAlarmData, for example 5 becomes 5S.
        FillAlarmData(CShort(updnAlarmCt.Value))
        BusyFlag = False
    End Sub
	
	Public Sub SetBusyFlag()
        BusyFlag = True
    End Sub
	
	Public Sub ClearBusyFlag()
        BusyFlag = False
    End Sub
	
	''' <summary>
	''' Scroll is raised before the scroll bar's own Value changes, so NewValue is copied first and
	''' FillAlarmData reads the new position.
	''' </summary>
	Private Sub updnAlarmCt_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles updnAlarmCt.Scroll
        updnAlarmCt.Value = e.NewValue
        updnAlarmCt_Change()
    End Sub
    Private Sub _cmdClose_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdClose_1.Click
        Dim Index As Short = 1
        frmMain.CommandPopup = True
        Me.Close()
    End Sub
    Private Sub _cmdClose_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdClose_2.Click
        Dim Index As Short = 2
        frmMain.CommandPopup = True
        Me.Close()

    End Sub
    Private Sub _cmdClose_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdClose_3.Click
        Dim Index As Short = 3
        frmMain.CommandPopup = True
        Me.Close()

    End Sub

End Class
