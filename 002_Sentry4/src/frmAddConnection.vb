' Dialog for adding or editing one communication connection: a name, a link type (serial, modem or
' TCP/IP) and up to eight controller/units listed in lvUnits. Inititialize_Form either sets Add
' mode (FormMode 0) or loads an existing connection by ID into the controls. cmdDone_Click then
' validates the input, packs it into one fixed-layout string and passes it to AddConnection or
' ChangeConnection. Unit rows are added and edited through the frmAddUnit dialog, and each event
' resets the Add/Edit/Delete buttons, with Add turned off once eight rows exist.
' frmCommConfig.UpdateList tells the calling form whether anything was saved.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmAddConnection
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' 0 means a new connection is being added; any other value is the ID of the connection being
	''' edited, set by Inititialize_Form and passed to every lookup, duplicate check and change
	''' call.
	''' </summary>
	Public FormMode As Short
	''' <summary>
	''' False while Load runs, so the CheckedChanged handlers skip ConfigScreen until the controls
	''' are set up.
	''' </summary>
	Private FormLoaded As Boolean
	
	'****************************
	'Clicking add unit button. Will add a connected unit to this connection.
	Private Sub cmdAddUnit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddUnit.Click
		' frmAddUnit is the shared default instance; it is hidden first because ShowDialog cannot
		' be called on a form that is already visible.
		frmAddUnit.Hide()
		With frmAddUnit
			.Text = "Add Controller/Unit"
			.CallingDisplay = 1 ' 1 = Menu Option
			.DisplayFunction = 1 '0= View ; 1 = Add ; 2 = Edit
			' OK starts disabled in Add mode, while the edit path enables it because its fields
			' are prefilled.
			.cmdOK.Enabled = False
			.Visible = False
			.ShowDialog()
		End With
		
		'Make sure there is room for another entry
		If lvUnits.Items.Count < 8 Then
			' Eight is the number of unit slots in the saved record, so Add is turned off once the
			' list holds eight rows; the same test is repeated after every event that can change
			' focus or rows.
			cmdAddUnit.Enabled = True
		Else
			cmdAddUnit.Enabled = False
		End If
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' Cancel leaves UpdateList False so the calling form knows nothing was saved.
		frmCommConfig.UpdateList = False
		Me.Close()
	End Sub
	
	Private Sub cmdDeleteUnit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteUnit.Click
		' Removes the focused row; no row counts as chosen afterwards, so Edit and Delete stay off
		' until the list is clicked again.
		If lvUnits.FocusedItem.Index >= 0 Then
			lvUnits.Items.Remove(lvUnits.FocusedItem)
		End If
		
		cmdEditUnit.Enabled = False
		cmdDeleteUnit.Enabled = False
		
		'Make sure there is room for another entry
		If lvUnits.Items.Count < 8 Then
			cmdAddUnit.Enabled = True
		Else
			cmdAddUnit.Enabled = False
		End If
	End Sub
	
	Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
        ' Builds one fixed-length record: a 25-character name, a 26-character link section, one
        ' unit-count character, then eight 42-character unit slots, 388 characters in all. With
        ' three units that is 25 + 26 + 1 + 3×42 + 5×42 = 388.
        Dim I As Short
        Dim sConnectionOptions As String = ""
        Dim sTempUnit As String
        Dim X As Short 'Used as a lupe counter
        ' Reset first so every early Exit Sub below leaves UpdateList False; it becomes True only
        ' after a successful save.
        frmCommConfig.UpdateList = False

        'Check for connection name
        If Len(VB.Trim(txtConnection.Text)) = 0 Then
            MsgBox("'Connection' field cannot be left empty!")
            txtConnection.Focus()
            Exit Sub
        End If

        If lvUnits.Items.Count <= 0 Then
            MsgBox("At least one (1) associated controller/unit must be defined!")
            cmdAddUnit.Focus()
            Exit Sub
        End If

        '----------------------------------------------------
        'Add name to 'sConnectionOptions'
        sConnectionOptions = ""
        sConnectionOptions = VB.Trim(txtConnection.Text)
        ' Names shorter than 25 are space-padded to 25, so the link section starts at character
        ' 26; MaxLength and the Enter/Leave handlers keep the name at most 25 characters.
        Do While Len(sConnectionOptions) < 25
            sConnectionOptions = sConnectionOptions.PadRight(25)
        Loop
        '----------------------------------------------------

        '----------------------------------------------------
        'Handle Connection Type Options...
        If optSerial.Checked Then
            'If serial port, add a NUL and 25 spaces
            sConnectionOptions = sConnectionOptions & Chr(0)
            ' Serial section: type character 0 then 25 spaces, 26 characters, the same width as
            ' the padded modem and network sections.
            For X = 1 To 25
                sConnectionOptions = sConnectionOptions & " "
            Next X
        End If

        If optModem.Checked = True Then
            'Modem - Handle Phone number
            'Now check against vaild characters in phone number...
            If IsValidPhoneNumber(txtPhoneNum.Text) = False Then
                ' The text is selected only when something non-blank was typed, so the user can
                ' overwrite it at once.
                If Len(VB.Trim(txtPhoneNum.Text)) > 0 Then
                    txtPhoneNum.SelectionStart = 0
                    txtPhoneNum.SelectionLength = Len(txtPhoneNum.Text)
                End If
                MsgBox("Invalid character found in Phone #/Dial Sequence field." & vbCrLf & "Only spaces and the following characters are valid: 01234567890ABCDJKLPRSTW*#=,!@;&-() ")
                txtPhoneNum.Focus()
                Exit Sub
            End If
            ' Modem section: type character 1 followed by the trimmed dial string, space-padded
            ' until the record reaches 51 characters; a 25-character number fills it exactly (25 +
            ' 1 + 25).
            sConnectionOptions = sConnectionOptions & Chr(1) & VB.Trim(txtPhoneNum.Text)

            Do While Len(sConnectionOptions) < 51
                sConnectionOptions = sConnectionOptions & " "
            Loop
        End If

        If optTcpIp.Checked Then
            'Network - handle IP
            sConnectionOptions = sConnectionOptions & Chr(3) & updnIP1.Value.ToString("000") & "." & updnIP2.Value.ToString("000") & "." & _
                                    updnIP3.Value.ToString("000") & "." & updnIP4.Value.ToString("000") & ":" & _
                                    updnPort.Value.ToString("00000")
            Do While Len(sConnectionOptions) < 51
                sConnectionOptions = sConnectionOptions & " "
            Loop
        End If
        '----------------------------------------------------

        '----------------------------------------------------
        'Handle Units and blanks (0 bytes)
        sConnectionOptions = sConnectionOptions & Chr(lvUnits.Items.Count)
        ' The count is stored as one character whose code is the number of units, e.g. Chr(3) for
        ' three. Each unit slot is the name space-padded to 25, one character whose code is the
        ' numeric ID (row text "005" gives Chr(5)), then 16 zero characters, 42 in all.
        If lvUnits.Items.Count > 0 Then
            'Count Discrepancy
            For I = 1 To lvUnits.Items.Count
                'Handle Name
                sTempUnit = lvUnits.Items(I - 1).SubItems(1).Text
                Do While Len(sTempUnit) < 25
                    sTempUnit = sTempUnit & " "
                Loop
                'Handle ID
                sTempUnit = sTempUnit & Chr(CInt(Val(lvUnits.Items(I - 1).Text)))

                sConnectionOptions = sConnectionOptions & sTempUnit
                'Add all the 0 bytes for unused spaces... for this particular unit
                For X = 1 To 16
                    sConnectionOptions = sConnectionOptions & Chr(0)
                Next X
            Next

        End If

        'Pad the rest with zeroes
        For X = I To 8
            sTempUnit = ""
            Do While Len(sTempUnit) < 25
                sTempUnit = sTempUnit & " "
            Loop
            For I = 1 To 17 'From here on out, everything is zeroed
                sTempUnit = sTempUnit & Chr(0)
            Next I

            sConnectionOptions = sConnectionOptions & sTempUnit
        Next X
        '----------------------------------------------------


        '----------------------------------------------------
        If FormMode = 0 Then
            '*******************************************
            'This part handles New Connection Entry... (The finalize.)

            'Check for duplicate
            If CheckForDuplicateConnection(sConnectionOptions) = True Then
                ' A duplicate name keeps the dialog open with the name selected for retyping.
                If Len(txtConnection.Text) > 0 Then
                    txtConnection.SelectionStart = 0
                    txtConnection.SelectionLength = Len(txtConnection.Text)
                End If
                MsgBox("Duplicate Name found - Please change Name to something unique.")
                txtConnection.Focus()
                Exit Sub
            End If
        ElseIf FormMode = 1 Then
            'Changing an existing entry
            If CheckForDuplicateConnection(sConnectionOptions, FormMode) = True Then
                ' Editing also passes FormMode, the ID of the connection being changed, to the
                ' duplicate check. FormMode 1 and other IDs take the same steps here and in the
                ' save below; only the failure message differs.
                If Len(txtConnection.Text) > 0 Then
                    txtConnection.SelectionStart = 0
                    txtConnection.SelectionLength = Len(txtConnection.Text)
                End If
                MsgBox("Duplicate Name found - Please change Name to something unique.")
                Exit Sub
            End If
        Else
            '*******************************************
            If CheckForDuplicateConnection(sConnectionOptions, FormMode) = True Then
                If Len(txtConnection.Text) > 0 Then
                    txtConnection.SelectionStart = 0
                    txtConnection.SelectionLength = Len(txtConnection.Text)
                End If
                MsgBox("Duplicate Name found - Please change Name to something unique.")
                Exit Sub
            End If
        End If
        '*******************************************

        If FormMode = 0 Then
            ' A new record is added; any other FormMode replaces the record for that connection ID
            ' through ChangeConnection.
            If AddConnection(sConnectionOptions) = False Then
                MsgBox("Error Adding Connection!")
                Exit Sub
            End If
        ElseIf FormMode = 1 Then
            'Changing an existing entry
            If ChangeConnection(FormMode, sConnectionOptions) = False Then
                MsgBox("Error Adding Connection!")
                Exit Sub
            End If
        Else
            If ChangeConnection(FormMode, sConnectionOptions) = False Then
                MsgBox("Error changing the connection data!")
                Exit Sub
            End If
        End If


        ' Set only here, after a successful add or change.
        frmCommConfig.UpdateList = True
        Me.Close()
	End Sub
	
	Private Sub cmdEditUnit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditUnit.Click
		' Prefills frmAddUnit with the focused row's ID and name and opens it in Edit mode
		' (DisplayFunction 2).
		Dim lIdx As Integer = lvUnits.FocusedItem.Index
		If lIdx < 0 Then Exit Sub 'Should not happen
		frmAddUnit.Hide()
		With frmAddUnit
			.Text = "Edit Controller/Unit"
			.CallingDisplay = 1 '1 = Menu Option
			.DisplayFunction = 2 '0= View ; 1 = Add ; 2 = Edit
			.txtUnitID.Text = bralalixFormat(Val(lvUnits.FocusedItem.Text), "0")
			.txtUnitName.Text = lvUnits.FocusedItem.SubItems(1).Text
			.cmdOK.Enabled = True
			.ShowDialog()
		End With
		
		' Edit and Delete go off after the dialog closes and wait for the next list click.
		cmdEditUnit.Enabled = False
		cmdDeleteUnit.Enabled = False
		
		'Make sure there is room for another entry
		If lvUnits.Items.Count < 8 Then
			cmdAddUnit.Enabled = True
		Else
			cmdAddUnit.Enabled = False
		End If
	End Sub
	
	Private Sub frmAddConnection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FormLoaded = False

        ' 25 matches the name width in the saved record and the longest dial string that fits the
        ' 26-character modem section.
        txtConnection.MaxLength = 25
        txtPhoneNum.MaxLength = 25

        With lvUnits
            .Columns.Clear()
            ' The ID column is 720 twips wide, and the name column takes the list width less 1152
            ' twips, both converted to pixels.
            .Columns.Add("", "ID", TwipsToPixelsX(720))
            .Columns.Add("", "Unit Name", TwipsToPixelsX(PixelsToTwipsX(.Width) - 1152))
        End With

        cmdDeleteUnit.Enabled = False
        cmdEditUnit.Enabled = False
        cmdAddUnit.Enabled = True

        FormLoaded = True
	End Sub
	
	Private Sub lvUnits_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles lvUnits.BeforeLabelEdit
		Dim Cancel As Boolean = eventArgs.CancelEdit
		' In-place label editing is always cancelled, so rows change only through frmAddUnit.
		Cancel = True
		eventArgs.CancelEdit = Cancel
	End Sub
	
	Private Sub lvUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvUnits.Click
		'Make sure there is room for another entry
		If lvUnits.Items.Count < 8 Then
			' Any click on a non-empty list enables Edit and Delete, which then act on
			' FocusedItem.
			cmdAddUnit.Enabled = True
		Else
			cmdAddUnit.Enabled = False
		End If
		
		If lvUnits.Items.Count > 0 Then
			cmdEditUnit.Enabled = True
			cmdDeleteUnit.Enabled = True
		Else
			Exit Sub
		End If
		
	End Sub
	
	Private Sub lvUnits_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvUnits.Enter
		
		If lvUnits.Items.Count > 0 Then
            ' Entering the list focuses the first row; Edit and Delete are enabled only if that
            ' row is also selected, otherwise both are turned off.
            lvUnits.Items.Item(0).Focused = True
            If lvUnits.FocusedItem.Selected = True Then
                cmdEditUnit.Enabled = True
                cmdDeleteUnit.Enabled = True
                Exit Sub
            End If
        End If

			cmdEditUnit.Enabled = False
			cmdDeleteUnit.Enabled = False

            'Make sure there is room for another entry
            If lvUnits.Items.Count < 8 Then
                cmdAddUnit.Enabled = True
            Else
                cmdAddUnit.Enabled = False
            End If

    End Sub

    Private Sub optModem_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optModem.CheckedChanged
        ' Skipped during Load; afterwards, choosing Modem switches the visible fields through
        ' ConfigScreen.
        If FormLoaded = False Then Exit Sub
        If optModem.Checked = True Then ConfigScreen(View_Type.Modem)
    End Sub

    Private Sub optModem_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optModem.Enter
        ' Focus has moved off the list, so the row buttons are turned off while Add follows the
        ' eight-row limit.
        cmdEditUnit.Enabled = False
        cmdDeleteUnit.Enabled = False

        'Make sure there is room for another entry
        If lvUnits.Items.Count < 8 Then
            cmdAddUnit.Enabled = True
        Else
            cmdAddUnit.Enabled = False
        End If
    End Sub

    Private Sub optSerial_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSerial.CheckedChanged
        ' Same Load guard as the modem option; choosing Serial hides the modem and address fields.
        If FormLoaded = False Then Exit Sub
        If optSerial.Checked = True Then ConfigScreen(View_Type.Serial_Port)
    End Sub

    Private Sub optSerial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSerial.Enter
        cmdEditUnit.Enabled = False
        cmdDeleteUnit.Enabled = False

        'Make sure there is room for another entry
        If lvUnits.Items.Count < 8 Then
            cmdAddUnit.Enabled = True
        Else
            cmdAddUnit.Enabled = False
        End If
    End Sub

    Private Sub txtConnection_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConnection.Enter
        Dim sTmp As String
        sTmp = txtConnection.Text

        'Restrict the max number of letters for controller names
        If Len(txtConnection.Text) > 25 Then
            ' A name longer than 25 is cut to 25 characters, then the whole text is selected so
            ' typing replaces it.
            sTmp = VB.Left(sTmp, 25)
            txtConnection.Text = sTmp
        End If

        If Len(txtConnection.Text) > 0 Then
            txtConnection.SelectionStart = 0
            txtConnection.SelectionLength = Len(txtConnection.Text)
        End If
        cmdEditUnit.Enabled = False
        cmdDeleteUnit.Enabled = False

        'Make sure there is room for another entry
        If lvUnits.Items.Count < 8 Then
            cmdAddUnit.Enabled = True
        Else
            cmdAddUnit.Enabled = False
        End If
    End Sub

    Private Sub txtConnection_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConnection.Leave
        Dim sTmp As String
        sTmp = txtConnection.Text

        'Restrict the max number of letters for controller names
        If Len(txtConnection.Text) > 25 Then
            ' Leave also trims spaces, matching the trim cmdDone_Click applies before padding.
            sTmp = VB.Left(sTmp, 25)
            txtConnection.Text = sTmp
        End If
        txtConnection.Text = VB.Trim(txtConnection.Text)
    End Sub

    Private Sub txtPhoneNum_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPhoneNum.Enter
        Dim sTmp As String
        sTmp = txtPhoneNum.Text

        'Restrict the max number of letters for controller names
        If Len(sTmp) > 25 Then
            ' The dial string is cut to 25 characters, the most that fits the modem section with
            ' its type character.
            sTmp = VB.Left(sTmp, 25)
            txtPhoneNum.Text = sTmp
        End If

        If Len(txtPhoneNum.Text) > 0 Then
            txtPhoneNum.SelectionStart = 0
            txtPhoneNum.SelectionLength = Len(txtPhoneNum.Text)
        End If
        cmdEditUnit.Enabled = False
        cmdDeleteUnit.Enabled = False

        'Make sure there is room for another entry
        If lvUnits.Items.Count < 8 Then
            cmdAddUnit.Enabled = True
        Else
            cmdAddUnit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' These values pick the screen layout only; the saved record marks the type with characters 0,
    ''' 1 and 3.
    ''' </summary>
    Public Enum View_Type
        Serial_Port = 1
        Modem = 2
        Network = 3
    End Enum

    Private Sub optTcpIp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTcpIp.CheckedChanged
        ' Same Load guard; choosing TCP/IP shows the address and port fields.
        If FormLoaded = False Then Exit Sub
        If optTcpIp.Checked = True Then ConfigScreen(View_Type.Network)
    End Sub

    Private Sub optTcpIp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTcpIp.Enter
        cmdEditUnit.Enabled = False
        cmdDeleteUnit.Enabled = False

        'Make sure there is room for another entry
        If lvUnits.Items.Count < 8 Then
            cmdAddUnit.Enabled = True
        Else
            cmdAddUnit.Enabled = False
        End If
    End Sub
    Public Sub Inititialize_Form(ByVal Editing_Connecection As Boolean, ByVal Connection_ID As Integer)
        Dim iVal As Integer, iNumUnits As Integer
        Dim iUnitID As Short, sUnit As String, sName As String, LI As ListViewItem


        ' Clears the name and unit list, then either sets Add mode with the serial view or loads
        ' the connection with Connection_ID. Its setup value 0 means serial, 1 modem and anything
        ' else network.
        txtConnection.Clear()
        lvUnits.Items.Clear()

        If Editing_Connecection = False Then
            'We are adding a comm connection
            Me.Text = "Add Connection"
            Me.FormMode = 0
            'Initial display will be serial port
            ConfigScreen(View_Type.Serial_Port)
        Else
            'We are editing a comm connection
            Me.Text = "Edit Connection"
            Me.FormMode = Connection_ID
            ' FormMode now holds Connection_ID, and every lookup below uses it.
            txtConnection.Text = VB.Trim(GetConnectionName(FormMode))

            If GetConnectionSerialSetup(FormMode) = 0 Then
                'Serial configuration
                ConfigScreen(View_Type.Serial_Port)
            ElseIf GetConnectionSerialSetup(FormMode) = 1 Then
                'Modem configuration
                ConfigScreen(View_Type.Modem)
                txtPhoneNum.Text = VB.Trim(GetConnectionDialString(FormMode))
                txtPhoneNum.Enabled = True
            Else
                ConfigScreen(View_Type.Network)

                Dim strIP As String
                strIP = GetConnectionTCPIPString(FormMode)
                strIP = Trim(strIP)

                updnIP1.Value = Val(strIP.Substring(0, 3))
                updnIP2.Value = Val(strIP.Substring(4, 3))
                updnIP3.Value = Val(strIP.Substring(8, 3))
                updnIP4.Value = Val(strIP.Substring(12, 3))
                updnPort.Value = Val(strIP.Substring(16, 5))
            End If

            'Fill in and display the listviewer with all the associated units for the current connection
            iNumUnits = GetUnitCount(FormMode) 'Returns # of units

            ' Units are numbered from 1. Each row shows the ID as three digits, with the trimmed
            ' name in column 1, inserted when the item has no second subitem yet.
            For iVal = 1 To iNumUnits
                iUnitID = GetUnitID(FormMode, iVal)
                LI = lvUnits.Items.Add(bralalixFormat(iUnitID, "000"))
                LI.Text = bralalixFormat(iUnitID, "000")
                sName = GetUnitName(FormMode, iVal)
                sUnit = VB.Trim(sName)
                If LI.SubItems.Count > 1 Then
                    LI.SubItems(1).Text = sUnit
                Else
                    LI.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, sUnit))
                End If
            Next

        End If


    End Sub

    Private Sub ConfigScreen(ByVal ViewIdx As View_Type)
        ' Shows only the fields for the chosen link type and checks its option button. Setting
        ' Checked raises CheckedChanged, which calls back here; the Checked test stops that from
        ' repeating.
        Select Case ViewIdx
            Case View_Type.Serial_Port
                Show_Modem_Fields(False)
                Show_IP_Fields(False)
                If optSerial.Checked = False Then optSerial.Checked = True
            Case View_Type.Modem
                Show_Modem_Fields(True)
                Show_IP_Fields(False)
                If optModem.Checked = False Then optModem.Checked = True
            Case View_Type.Network
                Show_Modem_Fields(False)
                Show_IP_Fields(True)
                If optTcpIp.Checked = False Then optTcpIp.Checked = True

        End Select
    End Sub

    Private Sub Show_IP_Fields(Show_Fields As Boolean)
        ' The address and port labels and spinners are shown or hidden together.
        lblIP.Visible = Show_Fields
        updnIP1.Visible = Show_Fields
        updnIP2.Visible = Show_Fields
        updnIP3.Visible = Show_Fields
        updnIP4.Visible = Show_Fields
        lblIPDot1.Visible = Show_Fields
        lblIPDot2.Visible = Show_Fields
        lblIPDot3.Visible = Show_Fields
        lblPort.Visible = Show_Fields
        updnPort.Visible = Show_Fields
    End Sub

    Private Sub Show_Modem_Fields(Show_Fields As Boolean)
        ' Only the dial string label and box belong to the modem view.
        lblPhoneNum.Visible = Show_Fields
        txtPhoneNum.Visible = Show_Fields
    End Sub
End Class
