''' <summary>
''' A dialog that takes a From/To date range and three entry-type checkboxes, checks them, and
''' reloads the main log display with them. Load fills the controls from shared state
''' (curDisplayFlags, curFDate, curEDate). Apply validates the dates, builds a bit mask from the
''' checkboxes and sends the filename, mask and dates to the loader that matches curFileType. It
''' then saves the choices back into that shared state, so the next Load shows them, and updates
''' frmMain's toolbar and menus before closing. The Leave handlers rewrite dates that are accepted
''' into MM/dd/yyyy form before Apply sees them.
''' </summary>
Friend Class frmFilter
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
		Dim sFilename As String
        Dim Items As Short
        Dim FileType As Short
		
		sFilename = ""
		
		'Verify FROM/TO date
		If txtFrom.Text <> "" Then
			' Each date box is checked on its own. Both a value IsDate_US rejects and one that
			' bralalixFormat renders as 12/30/1899 are refused, and focus goes back to the bad
			' box.
			If Not IsDate_US(txtFrom.Text) Then
                MsgBox("Date field has invalid date value.")
				txtFrom.Focus()
				Exit Sub
			End If
			If bralalixFormat(txtFrom.Text, "MM/dd/yyyy") = "12/30/1899" Then
                MsgBox("Date field has invalid date value.")
				txtFrom.Focus()
				Exit Sub
			End If
		End If
		
		If txtTo.Text <> "" Then
			If Not IsDate_US(txtTo.Text) Then
                MsgBox("Date field has invalid date value.")
				txtTo.Focus()
				Exit Sub
			End If
			If bralalixFormat(txtTo.Text, "MM/dd/yyyy") = "12/30/1899" Then
                MsgBox("Date field has invalid date value.")
				txtTo.Focus()
				Exit Sub
			End If
		End If
		
		If txtTo.Text <> "" And txtFrom.Text <> "" Then
			' This runs only when both boxes are filled. Equal dates pass, so a single-day range
			' is allowed.
			If CDate_US(txtFrom.Text).ToOADate > CDate_US(txtTo.Text).ToOADate Then
                MsgBox("'To' date cannot be earlier than 'From' date.")
				txtFrom.Focus()
				Exit Sub
			End If
		End If
		
		'Update flags
		Items = 0
		' A CheckState of 1 is Checked. Each box adds its own bit, so ticking DOUs and Alarms
		' gives 32 + 8 = 40, and Load reads that back as 40 And 4 = 0, 40 And 8 = 8 and 40 And 32
		' = 32.
		If ckDOUs.CheckState = 1 Then
			Items = Items + 32
		End If
		If ckParams.CheckState = 1 Then
			Items = Items + 4
		End If
		If ckAlarms.CheckState = 1 Then
			Items = Items + 8
		End If
		
		'Reload display
        If curFileType = 1 Or curFileType = 2 Then
            ' File types 1 and 2 read from curTempFilename and all others read from curFilename.
            sFilename = curTempFilename
        Else
            sFilename = curFilename
        End If

        ' Types 2, 5 and 8 go to ShowLogs with loader type 5, and types 1, 4 and 7 use loader type
        ' 4. Blank boxes reach ShowLogs as empty strings.
        If curFileType = 2 Or curFileType = 5 Or curFileType = 8 Then
            'N400 files
            If txtFrom.Text = "" And txtTo.Text = "" Then
                FileType = 5
                ShowLogs(sFilename, FileType, Items, "", "")
            Else
                FileType = 5
                ShowLogs(sFilename, FileType, Items, txtFrom.Text, txtTo.Text)
            End If
        End If

        Dim XDateEnd As Date
        Dim FDateBegin As Date
        ' Types 10 to 12 skip ShowLogs and filter records by Date values. A blank box leaves its
        ' variable at Nothing, the Date default, which the checks below use to tell "no limit"
        ' apart from a set date.
        If curFileType = 10 Or curFileType = 11 Or curFileType = 12 Then
            XDateEnd = Nothing
            FDateBegin = Nothing

            If txtFrom.Text.Trim <> "" Then
                FDateBegin = CDate_US(txtFrom.Text.Trim)
            End If
            If txtTo.Text.Trim <> "" Then
                XDateEnd = CDate_US(txtTo.Text.Trim)
            End If

            If XDateEnd <> Nothing Then
                ' The end date moves forward one day before the call, so the bound passed is the
                ' start of the day after the To date, and it is moved back afterwards.
                XDateEnd = XDateEnd.AddDays(1)
            End If
            Call UpdateN400DisplayedRecords(Items, FDateBegin, XDateEnd)
            If XDateEnd <> Nothing Then
                XDateEnd = XDateEnd.AddDays(-1)
            End If
        End If

        If curFileType = 1 Or curFileType = 4 Or curFileType = 7 Then
            'Non-N400 files
            If txtFrom.Text = "" And txtTo.Text = "" Then
                FileType = 4
                ShowLogs(sFilename, FileType, Items, "", "")
            Else
                FileType = 4
                ShowLogs(sFilename, FileType, Items, txtFrom.Text, txtTo.Text)
            End If
        End If

        ' These are the values the next frmFilter_Load reads, so the dialog reopens with the last
        ' filter that was applied.
        curDisplayFlags = Items
        curFDate = txtFrom.Text
        curEDate = txtTo.Text
		
		'Update toolbar
        With My.Forms.frmMain
            ' Items 2, 7, 8 and 9 are always enabled, and item 6 only for file type 5. Types 10 to
            ' 12 then disable items 4, 5, 10 and 11, which overrides the enable of item 10 above,
            ' and hide four menus that the other types show.
            .tbMain.Items(2).Enabled = True
            If curFileType = 5 Then
                .tbMain.Items(6).Enabled = True
            Else
                .tbMain.Items(6).Enabled = False
            End If
            .tbMain.Items(7).Enabled = True
            .tbMain.Items(8).Enabled = True
            .tbMain.Items(9).Enabled = True
            .tbMain.Items(10).Enabled = True
            If curFileType = 10 Or curFileType = 11 Or curFileType = 12 Then
                .tbMain.Items(5).Enabled = False
                .tbMain.Items(4).Enabled = False
                .tbMain.Items(10).Enabled = False
                .tbMain.Items(11).Enabled = False
                .mnuViewCommunications.Visible = False
                .mnuViewRemoteMonitor.Visible = False
                .mnuSetupParameterFiles.Visible = False
                .mnuSetupCommunication.Visible = False
            Else
                .tbMain.Items(4).Enabled = True
                .tbMain.Items(5).Enabled = True
                .tbMain.Items(10).Enabled = True
                .tbMain.Items(11).Enabled = True
                .mnuViewCommunications.Visible = True
                .mnuViewRemoteMonitor.Visible = True
                .mnuSetupParameterFiles.Visible = True
                .mnuSetupCommunication.Visible = True
            End If
        End With

        ' Calls frmMain's Resize handler directly, with no sender, so its resize code runs after
        ' the toolbar and menu changes.
        My.Forms.frmMain.frmMain_Resize(Nothing, New System.EventArgs())

        Me.Close()
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub frmFilter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim FileUnitMode As Short

		'Set defaults
        If (curDisplayFlags And 4) Then
            ckParams.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ckParams.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
		
        If (curDisplayFlags And 8) Then
            ckAlarms.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ckAlarms.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
		
        If (curDisplayFlags And 32) Then
            ckDOUs.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ckDOUs.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
		
		'Update DOU/LOU text
		FileUnitMode = ExtractUnitMode(curFilename, curFileType)
        ' The checkbox label depends on the unit mode of the current file. Modes 1 and 2 read DOU
        ' and every other mode reads LOU.
        If FileUnitMode = 1 Or FileUnitMode = 2 Then
            ckDOUs.Text = "DOU Entries"
        Else
            ckDOUs.Text = "LOU Entries"
        End If
		
		'Set default dates
		txtFrom.Text = curFDate
		txtTo.Text = curEDate
	End Sub
	
	Private Sub txtFrom_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom.Enter
		'When focused, select all
		If Len(txtFrom.Text) > 0 Then
			' Selecting all of the text means typing replaces the old date instead of adding to
			' it.
			txtFrom.SelectionStart = 0
			txtFrom.SelectionLength = Len(txtFrom.Text)
		End If
	End Sub
	
	Private Sub txtFrom_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom.Leave
		'Check format
		txtFrom.Text = Trim(txtFrom.Text)
        If IsDate_US((txtFrom.Text)) Then
            ' Only dates that are accepted and not the 12/30/1899 form are rewritten. Anything
            ' else stays as typed, so Apply rejects it with a message.
            If bralalixFormat(txtFrom.Text, "MM/dd/yyyy") <> "12/30/1899" Then
                txtFrom.Text = Format(CDate_US(txtFrom.Text), "MM/dd/yyyy")
            End If
        End If
	End Sub
	
	Private Sub txtTo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo.Enter
		'When focused, select all
		If Len(txtTo.Text) > 0 Then
			txtTo.SelectionStart = 0
			txtTo.SelectionLength = Len(txtTo.Text)
		End If
	End Sub
	
	Private Sub txtTo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo.Leave
		'Check format
		txtTo.Text = Trim(txtTo.Text)
        If IsDate_US((txtTo.Text)) Then
            If bralalixFormat(txtTo.Text, "MM/dd/yyyy") <> "12/30/1899" Then
                txtTo.Text = Format(CDate_US(txtTo.Text), "MM/dd/yyyy")
            End If
        End If
	End Sub
End Class
