' Lets the user edit the system password held by mdlLogs. The form loads the stored value with
' Change disabled and enables Change only while the trimmed entry differs from that value. On
' Change the entry is padded and passed to ChangeSysPassword; a failure reloads the stored value
' and disables Change again.
Option Strict Off
Option Explicit On
Friend Class frmSysPassword
    Inherits System.Windows.Forms.Form
	Private Sub cmdChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChange.Click
		
		Dim pword As String
		
		pword = Trim(txtPassword.Text)
		
		' Trailing spaces bring the entry to at least six characters, so "abc" becomes "abc   "
		' and an empty entry becomes six spaces; longer entries pass unchanged.
		Do While Len(pword) < 6
			pword = pword & " "
		Loop 
		
		If Not ChangeSysPassword(pword) Then 
			MsgBox("An error occurred while attempting to change the System Password." & Chr(13) & Chr(13) & "The system password has been cleared.")
			' Refilling from the stored value makes the box match it, so KeyUp leaves Change
			' disabled until the user edits again.
			txtPassword.Text = GetSysPassword
			cmdChange.Enabled = False
			txtPassword.Focus()
		Else
			Hide()
			MsgBox("The System Password has been changed.")
			Me.Close()
		End If
	End Sub
	
	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		Me.Close()
	End Sub
	
	Private Sub frmSysPassword_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		cmdChange.Enabled = False
		txtPassword.Text = Trim(mdlLogs.GetSysPassword)
		
	End Sub
	
	Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Enter
		If Len(txtPassword.Text) > 0 Then
			txtPassword.SelectionStart = 0
			txtPassword.SelectionLength = Len(txtPassword.Text)
		End If
	End Sub
	
	Private Sub txtPassword_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

		' Both sides are trimmed, so adding or removing only leading or trailing spaces never
		' enables Change.
		If Trim(txtPassword.Text) <> Trim(GetSysPassword) Then
			cmdChange.Enabled = True
		Else
			cmdChange.Enabled = False
		End If
	End Sub
	
	Private Sub txtPassword_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Leave
		txtPassword.Text = Trim(txtPassword.Text)
	End Sub
End Class
