''' <summary>
''' A dialog that takes a unit ID and a name and writes them into frmAddConnection.lvUnits, either
''' adding a new row or rewriting the focused row. The public CallingDisplay and DisplayFunction
''' fields choose which path runs. The caller must set them before the text boxes change, because
''' the text handlers read them to decide whether OK is enabled. OK checks that the ID is a number
''' from 1 to 254 and rejects an ID or name that another row already uses, then updates the list.
''' The Enter and Leave handlers cap, select and trim the two boxes.
''' </summary>
Friend Class frmAddUnit
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Only the value 1 is acted on; with any other value both the OK click and the enabling logic
	''' do nothing.
	''' </summary>
	Public CallingDisplay As Short
	Public DisplayFunction As Short  ' Either "Add" (1) or "Edit" (2)
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim NewID As Short
		Dim I As Short
		Dim NewListViewItem As System.Windows.Forms.ListViewItem

		' Non-numeric text is rejected first, so the Val calls below only ever see numbers.
		If Not IsNumeric(txtUnitID.Text) Then
			MsgBox("'ID' field must be numeric data!")
			txtUnitID.Focus()
			Exit Sub
		End If

        ' The range is inclusive: "0" and "255" fail, while "7" and "254" pass.
        If Val(txtUnitID.Text) < 1 Or Val(txtUnitID.Text) > 254 Then
			MsgBox("'ID' value out of range!")
			txtUnitID.Focus()
			Exit Sub
        End If

        NewID = Val(txtUnitID.Text)

        If CallingDisplay = 1 And DisplayFunction = 1 Then 'Add Mode
			' Items are zero-based, hence I - 1, and an empty list skips the loop. Row names are
			' stored trimmed, so each is trimmed again before it is compared with the box text.
			For I = 1 To frmAddConnection.lvUnits.Items.Count
				If Val(frmAddConnection.lvUnits.Items.Item(I - 1).Text) = NewID Then
					MsgBox("ID already in use within this connection!")
					txtUnitID.Focus()
					Exit Sub
                End If
				If Trim(frmAddConnection.lvUnits.Items.Item(I - 1).SubItems(1).Text) = txtUnitName.Text Then
					MsgBox("Controller/Unit Name already in use within this connection!")
					txtUnitName.Focus()
					Exit Sub
				End If
			Next I

            ' The same formatted ID is used both as the new item and as its Text.
            NewListViewItem = frmAddConnection.lvUnits.Items.Add(bralalixFormat(NewID, "000"))
            NewListViewItem.Text = bralalixFormat(NewID, "000")
            ' A new item normally has only its own subitem, so the name column is inserted at
            ' index 1; the first branch handles an item that already has one.
            If NewListViewItem.SubItems.Count > 1 Then
                NewListViewItem.SubItems.Item(1).Text = Trim(txtUnitName.Text)
            Else
                NewListViewItem.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(txtUnitName.Text)))
            End If

			' The form stays open so several units can be added in a row, and Cancel now reads
			' Done.
			cmdCancel.Text = "Done"

            txtUnitID.Text = ""
            txtUnitName.Text = ""

            ' Both fields are empty again, so OK stays off until the text rules enable it. They
            ' also keep it off once the connection holds eight units.
            cmdOK.Enabled = False

        ElseIf CallingDisplay = 1 And DisplayFunction = 2 Then 'Edit Mode
            ' The focused row is skipped so that saving it unchanged doesn't clash with itself.
            ' lvUnits must have a focused item here, or FocusedItem is Nothing.
            For I = 1 To frmAddConnection.lvUnits.Items.Count
                If I - 1 <> frmAddConnection.lvUnits.FocusedItem.Index Then
                    If Val(frmAddConnection.lvUnits.Items.Item(I - 1).Text) = NewID Then
                        MsgBox("ID already in use within this connection!")
                        txtUnitID.Focus()
                        Exit Sub
                    End If
                    If Trim(frmAddConnection.lvUnits.Items.Item(I - 1).SubItems(1).Text) = txtUnitName.Text Then
                        MsgBox("Controller/Unit name already in use within this connection!")
                        txtUnitName.Focus()
                        Exit Sub
                    End If
                End If
            Next I

            ' The focused row is rewritten in place, and the dialog closes after a single edit.
            NewListViewItem = frmAddConnection.lvUnits.FocusedItem
            NewListViewItem.Text = bralalixFormat(NewID, "000")
            If NewListViewItem.SubItems.Count > 1 Then
                NewListViewItem.SubItems.Item(1).Text = Trim(txtUnitName.Text)
            Else
                NewListViewItem.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(txtUnitName.Text)))
            End If

            Me.Close()

        End If

    End Sub

    Private Sub frmAddUnit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' MaxLength only limits typing, so the handlers below also cut text that code assigns.
		txtUnitID.MaxLength = 3
		txtUnitName.MaxLength = 25
	End Sub
	
	Private Sub txtUnitID_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnitID.TextChanged
		Dim X As String
		X = txtUnitID.Text
		' Assigning Text raises TextChanged again; the second pass sees at most 3 characters and
		' does not cut again.
		If Len(X) > 3 Then
			X = Microsoft.VisualBasic.Left(X, 3)
			txtUnitID.Text = X
		End If
			
		If CallingDisplay = 1 And DisplayFunction = 1 Then
			' In add mode OK also needs room in the list, so with 8 rows already present it stays
			' disabled.
			If Len(Trim(txtUnitID.Text)) > 0 And Len(Trim(txtUnitName.Text)) > 0 And frmAddConnection.lvUnits.Items.Count < 8 Then
				cmdOK.Enabled = True
			Else
				cmdOK.Enabled = False
			End If
		ElseIf CallingDisplay = 1 And DisplayFunction = 2 Then
			' An edit replaces an existing row, so the row count is not checked.
			If Len(Trim(txtUnitID.Text)) > 0 And Len(Trim(txtUnitName.Text)) > 0 Then
				cmdOK.Enabled = True
			Else
				cmdOK.Enabled = False
			End If
		Else
		End If
	End Sub
	
	Private Sub txtUnitID_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnitID.Enter
		Dim X As String
		X = txtUnitID.Text
		If Len(X) > 3 Then
			X = Microsoft.VisualBasic.Left(X, 3)
			txtUnitID.Text = X
		End If
        ' The whole value is selected so that typing replaces it.
        If Len(txtUnitID.Text) > 0 Then
            txtUnitID.SelectionStart = 0
            txtUnitID.SelectionLength = Len(txtUnitID.Text)
        End If
	End Sub
	
	Private Sub txtUnitID_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnitID.Leave
		Dim X As String
		X = txtUnitID.Text
		If Len(X) > 3 Then
			X = Microsoft.VisualBasic.Left(X, 3)
			txtUnitID.Text = X
		End If
		' The trim removes any surrounding spaces before the value is read again.
		txtUnitID.Text = Trim(txtUnitID.Text)
	End Sub
	
	Private Sub txtUnitName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnitName.TextChanged
		Dim X As String
		X = txtUnitName.Text
		' The same cap as the ID box, here at 25 characters, with the same single re-entry.
		If Len(X) > 25 Then
			X = Microsoft.VisualBasic.Left(X, 25)
			txtUnitName.Text = X
		End If
			
		If CallingDisplay = 1 And DisplayFunction = 1 Then
			' This is the same enable rule as the ID box, so whichever box changes last decides
			' the state of OK.
			If Len(Trim(txtUnitID.Text)) > 0 And Len(Trim(txtUnitName.Text)) > 0 And frmAddConnection.lvUnits.Items.Count < 8 Then
				cmdOK.Enabled = True
			Else
				cmdOK.Enabled = False
			End If
		ElseIf CallingDisplay = 1 And DisplayFunction = 2 Then
			If Len(Trim(txtUnitID.Text)) > 0 And Len(Trim(txtUnitName.Text)) > 0 Then
				cmdOK.Enabled = True
			Else
				cmdOK.Enabled = False
			End If
		Else
		End If
	End Sub
	
	Private Sub txtUnitName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnitName.Enter
		Dim X As String
		X = txtUnitName.Text
		If Len(X) > 25 Then
			X = Microsoft.VisualBasic.Left(X, 25)
			txtUnitName.Text = X
		End If
        ' The whole name is selected so that typing replaces it.
        If Len(txtUnitName.Text) > 0 Then
            txtUnitName.SelectionStart = 0
            txtUnitName.SelectionLength = Len(txtUnitName.Text)
        End If
	End Sub
	
	Private Sub txtUnitName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnitName.Leave
		Dim X As String
		X = txtUnitName.Text
		If Len(X) > 25 Then
			X = Microsoft.VisualBasic.Left(X, 25)
			txtUnitName.Text = X
		End If
		' This trimmed text is what the name comparison in cmdOK_Click sees.
		txtUnitName.Text = Trim(txtUnitName.Text)
	End Sub
End Class
