' Lets the user save the currently loaded data in one of three ways: append it to a log, write a
' report for a date range, or write a text file. The choice depends on the checked option button
' and on the shared curFileType value. The option handlers enable only the inputs that the chosen
' mode uses. The save handler validates those inputs and picks the output path with the save
' dialog. It then hands the work to helper routines whose Boolean result decides whether the form
' closes or stays open with an error message.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports MM_N400

Friend Class frmSave
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' When True, text output hides the DOU/HOU choice. optText_CheckedChanged reads it, so the
    ''' caller must set it before the text option is checked.
    ''' </summary>
    Public LPG As Boolean
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
	
	''' <summary>
	''' Runs the append, report and text branches one after another, each guarded by its own option
	''' button. When none of them returns early, the form is re-enabled and closed at the end.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Dim OutputFile As String
        Dim SN As Integer
        Dim HOU As Boolean
		
		' Runtime errors are not raised here. The code carries on past a failing line, and the
		' only point that reads Err is the check after each file dialog.
		On Error Resume Next
		
		If optAppend.Checked = True Then
            ' The form is disabled and the wait cursor shown while the append runs. Every failure
            ' path restores both before leaving, so the user can retry.
            Me.Enabled = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Type 2 appends with AppendToLOG and type 1 with AppendToN200Log. For any other type
            ' no append is attempted and flow simply continues.
            If curFileType = 2 Then
                If AppendToLOG() = False Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    MsgBox("An error occured while Appending to the LOG file.  The Append operation was aborted.")
                    Me.Enabled = True
                    Exit Sub
                End If
            End If
            If curFileType = 1 Then
                If AppendToN200Log() = False Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    MsgBox("An error occured while Appending to the LOG file.  The Append operation was aborted.")
                    Me.Enabled = True
                    Exit Sub
                End If
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        ' The serial number seeds the proposed file name in both dialog branches. A value of -1
        ' leaves the name blank.
        SN = ExtractSN(curFilename, curFileType)
		If optReport.Checked = True Then
            ' Each date must parse as a US date. The text must also not format to 12/30/1899,
            ' which is day zero of the OLE Automation scale used below, even when it parses.
            If Not DateFix.IsDate_US(txtFrom.Text) Then
                MsgBox("Invalid date in 'From' field")
                txtFrom.Focus()
                Exit Sub
            Else
                If bralalixFormat(txtFrom.Text, "MM/dd/yyyy") = "12/30/1899" Then
                    MsgBox("Invalid date in 'From' field")
                    txtFrom.Focus()
                    Exit Sub
                End If
            End If
            If Not DateFix.IsDate_US(txtTo.Text) Then
                MsgBox("Invalid date in 'To' field")
                txtTo.Focus()
                Exit Sub
            Else
                If bralalixFormat(txtTo.Text, "MM/dd/yyyy") = "12/30/1899" Then
                    MsgBox("Invalid date in 'To' field")
                    txtTo.Focus()
                    Exit Sub
                End If
            End If
            ' The comparison uses ToOADate serials, so equal dates pass and a single-day range is
            ' allowed. For example, a From of 03/05 and a To of 03/04 in the same year fails
            ' because the From serial is one higher.
            If DateFix.CDate_US(txtFrom.Text).ToOADate > DateFix.CDate_US(txtTo.Text).ToOADate Then
                MsgBox("'To' date cannot be earleir than 'From' date.")
                txtFrom.Focus()
                Exit Sub
            End If

            cdiagFilesOpen.Filter = "Report Files (*.rpt)|*.rpt"
            cdiagFilesSave.Filter = "Report Files (*.rpt)|*.rpt"
            cdiagFilesOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\rpt\"
            cdiagFilesSave.InitialDirectory = My.Application.Info.DirectoryPath & "\rpt\"
            ' The proposed name is the serial number passed through the pattern 00000. No
            ' extension is added here, and the dialog filter supplies the .rpt type.
            If SN = -1 Then
                cdiagFilesOpen.FileName = ""
                cdiagFilesSave.FileName = ""
            Else
                cdiagFilesOpen.FileName = bralalixFormat(SN, "00000")
                cdiagFilesSave.FileName = bralalixFormat(SN, "00000")
            End If
            cdiagFilesSave.CreatePrompt = True
            cdiagFilesOpen.CheckFileExists = False
            cdiagFilesOpen.CheckPathExists = False
            cdiagFilesSave.CheckPathExists = False
            cdiagFilesOpen.ShowReadOnly = False
            cdiagFilesOpen.RestoreDirectory = False
            cdiagFilesSave.RestoreDirectory = False
            cdiagFilesSave.OverwritePrompt = True
            If cdiagFilesSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            ' Only the save dialog is ever shown. The open dialog just mirrors the chosen name,
            ' and its FileName is what becomes the output path.
            cdiagFilesOpen.FileName = cdiagFilesSave.FileName

			' Error number 2 or an empty file name ends the handler without writing anything. The
			' form has not been disabled at this point, so nothing needs restoring.
			If Err.Number = 2 Then
				Err.Clear()
				Exit Sub
			Else
				If cdiagFilesOpen.FileName = "" Then
					Exit Sub
				Else
					OutputFile = cdiagFilesOpen.FileName
                    Me.Enabled = False
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    ' Types 2, 5 and 8 are written by CreateRPTFile and types 1, 4 and 7 by
                    ' CreateN200RPTFile. Both receive the validated From and To dates.
                    If (curFileType = 2) Or (curFileType = 5) Or (curFileType = 8) Then
                        If CreateRPTFile(OutputFile, DateFix.CDate_US(txtFrom.Text), DateFix.CDate_US(txtTo.Text)) = False Then
                            Cursor.Current = System.Windows.Forms.Cursors.Default
                            MsgBox("An error occurred while creating the RPT file.  The operation was aborted.")
                            Me.Enabled = True
                            Exit Sub
                        End If
                    End If
                    If (curFileType = 1) Or (curFileType = 4) Or (curFileType = 7) Then
                        If CreateN200RPTFile(OutputFile, DateFix.CDate_US(txtFrom.Text), DateFix.CDate_US(txtTo.Text)) = False Then
                            Cursor.Current = System.Windows.Forms.Cursors.Default
                            MsgBox("An error occurred while creating the RPT file.  The operation was aborted.")
                            Me.Enabled = True
                            Exit Sub
                        End If
                    End If
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				End If
			End If
		End If
		
		' Mirrors the report branch, using the txt folder and filter. No date checks are made,
		' because the text output takes no date range.
		If optText.Checked = True Then
            cdiagFilesOpen.Filter = "Text Files (*.txt)|*.txt"
            cdiagFilesSave.Filter = "Text Files (*.txt)|*.txt"
            cdiagFilesOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\txt\"
            cdiagFilesSave.InitialDirectory = My.Application.Info.DirectoryPath & "\txt\"
            If SN = -1 Then
                cdiagFilesOpen.FileName = ""
                cdiagFilesSave.FileName = ""
            Else
                cdiagFilesOpen.FileName = bralalixFormat(SN, "00000")
                cdiagFilesSave.FileName = bralalixFormat(SN, "00000")
            End If
            cdiagFilesSave.CreatePrompt = True
            cdiagFilesOpen.CheckFileExists = False
            cdiagFilesOpen.CheckPathExists = False
            cdiagFilesSave.CheckPathExists = False
            cdiagFilesOpen.ShowReadOnly = False
            cdiagFilesOpen.RestoreDirectory = False
            cdiagFilesSave.RestoreDirectory = False
            cdiagFilesSave.OverwritePrompt = True
            If cdiagFilesSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            cdiagFilesOpen.FileName = cdiagFilesSave.FileName

			If Err.Number = 2 Then
				Err.Clear()
				Exit Sub
			Else
				If cdiagFilesOpen.FileName = "" Then
					Exit Sub
				Else
					OutputFile = cdiagFilesOpen.FileName
                    ' HOU follows the Checked state of optHOU even when LPG has disabled the
                    ' button. The previous selection therefore still reaches CreateTXTFile.
                    If optHOU.Checked = True Then
                        HOU = True
                    Else
                        HOU = False
                    End If
                    Me.Enabled = False
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    If CreateTXTFile(OutputFile, HOU) = False Then
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        MsgBox("An error occurred while creating the TXT file.  The operation was aborted.")
                        Me.Enabled = True
                        Exit Sub
                    End If
				End If
			End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
		' Reached after every successful branch, and also when no branch ran. In each case the
		' form is re-enabled before it closes.
		Me.Enabled = True
		Me.Close()
		
	End Sub
	
	Private Sub optAppend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAppend.CheckedChanged
		' Each option handler acts only for the button that became checked. It ignores the event
		' raised for the button being unchecked.
		If eventSender.Checked Then
            txtFrom.Enabled = False
            txtTo.Enabled = False
            optDOU.Enabled = False
            optHOU.Enabled = False
        End If
	End Sub
	
	Private Sub optReport_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optReport.CheckedChanged
		If eventSender.Checked Then
            txtFrom.Enabled = True
            txtTo.Enabled = True
            optDOU.Enabled = False
            optHOU.Enabled = False
        End If
	End Sub
	
	Private Sub optText_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optText.CheckedChanged
		If eventSender.Checked Then
            txtFrom.Enabled = False
            txtTo.Enabled = False

            ' With LPG False, DOU is selected whenever neither unit button is checked, so
            ' CreateTXTFile always gets an explicit choice.
            If LPG = False Then
                optDOU.Enabled = True
                optHOU.Enabled = True
                If optDOU.Checked = False And optHOU.Checked = False Then
                    optDOU.Checked = True
                End If
            Else
                optDOU.Enabled = False
                optHOU.Enabled = False
            End If
        End If
	End Sub
	
	''' <summary>
	''' Selecting all existing text on entry lets typing replace the whole date.
	''' </summary>
	Private Sub txtFrom_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom.Enter
        If Len(txtFrom.Text) > 0 Then
            txtFrom.SelectionStart = 0
            txtFrom.SelectionLength = Len(txtFrom.Text)
        End If

    End Sub
	
	''' <summary>
	''' On leaving, the handler trims the text and rewrites valid dates as MM/dd/yyyy. Invalid or
	''' day-zero text is left as typed so that cmdSave_Click can reject it with a message.
	''' </summary>
	Private Sub txtFrom_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom.Leave
        
        txtFrom.Text = Trim(txtFrom.Text)
        If DateFix.IsDate_US(txtFrom.Text) Then
            If bralalixFormat(txtFrom.Text, "MM/dd/yyyy") <> "12/30/1899" Then
                txtFrom.Text = bralalixFormat(txtFrom.Text, "MM/dd/yyyy")
            End If

        End If
    End Sub
	
	Private Sub txtTo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo.Enter

        ' Selects the whole date on entry, the same as txtFrom_Enter.
        If Len(txtTo.Text) > 0 Then
            txtTo.SelectionStart = 0
            txtTo.SelectionLength = Len(txtTo.Text)
        End If
    End Sub
	
	Private Sub txtTo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo.Leave
        
        ' Normalises the To date with the same rules as txtFrom_Leave.
        txtTo.Text = Trim(txtTo.Text)
        If DateFix.IsDate_US(txtTo.Text) Then
            If bralalixFormat(txtTo.Text, "MM/dd/yyyy") <> "12/30/1899" Then
                txtTo.Text = bralalixFormat(txtTo.Text, "MM/dd/yyyy")
            End If

        End If
    End Sub

End Class
