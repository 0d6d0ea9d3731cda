' Form whose Back and Next buttons each pass a stored index to UpdateN400Details, and whose Close
' button closes it.
Option Strict Off
Option Explicit On
Partial Friend Class frmParamLogN400
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Both indexes start at -1, which makes the matching button ignore clicks until another value
	''' is assigned.
	''' </summary>
	Public Back_Idx As Integer = -1
	Public Next_Idx As Integer = -1
	
	Private Sub cmdBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBack.Click
        If (Back_Idx <> -1) Then
            UpdateN400Details(Back_Idx)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
	End Sub

	Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        If (Next_Idx <> -1) Then
            UpdateN400Details(Next_Idx)
        End If
    End Sub
End Class
