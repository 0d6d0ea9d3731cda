Option Strict Off
Option Explicit On

Friend Class frmDelete
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Deletes the records of the open log dated on or before the entered day, through
	''' DeleteLOGRecords for the 2/5/8 family and DeleteN200LOGRecords for the 1/4/7 family. Both
	''' reload the trimmed log. The date is checked as frmFilter checks its dates.
	''' </summary>
	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
		Dim DateTo As Date
		Dim Deleted As Boolean

		txtDate.Text = Trim(txtDate.Text)
		If Not IsDate_US(txtDate.Text) Then
			MsgBox("Date field has invalid date value.")
			txtDate.Focus()
			Exit Sub
		End If
		' Day zero of the OLE Automation scale is refused, as in frmFilter.
		If bralalixFormat(txtDate.Text, "MM/dd/yyyy") = "12/30/1899" Then
			MsgBox("Date field has invalid date value.")
			txtDate.Focus()
			Exit Sub
		End If
		DateTo = CDate_US(txtDate.Text)

		Me.Enabled = False
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		Deleted = False
		If curFileType = ftypeMod3 Or curFileType = ftypeLog3 Or curFileType = ftypeRpt3 Then
			Deleted = DeleteLOGRecords(DateTo)
		ElseIf curFileType = ftypeMod2 Or curFileType = ftypeLog2 Or curFileType = ftypeRpt2 Then
			Deleted = DeleteN200LOGRecords(DateTo)
		End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Me.Enabled = True

		If Not Deleted Then
			MsgBox("An error occurred while deleting the records.  The operation was aborted.")
		End If

		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	Private Sub txtDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDate.Enter
		'When focused, select all
		If Len(txtDate.Text) > 0 Then
			txtDate.SelectionStart = 0
			txtDate.SelectionLength = Len(txtDate.Text)
		End If
	End Sub

	Private Sub txtDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDate.Leave
		'Check format
		txtDate.Text = Trim(txtDate.Text)
		' Only a valid date is rewritten; anything else stays as typed for Delete to report.
		If IsDate_US((txtDate.Text)) Then
			If bralalixFormat(txtDate.Text, "MM/dd/yyyy") <> "12/30/1899" Then
				txtDate.Text = bralalixFormat(CDate_US(txtDate.Text), "MM/dd/yyyy")
			End If
		End If
	End Sub
End Class
