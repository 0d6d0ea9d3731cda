Option Strict Off
Option Explicit On
Friend Class frmMMConfig
	Inherits System.Windows.Forms.Form
	
    Public SourceFileName As String
    Public SourceFileType As Short

	Private FormLoaded As Boolean = False
	Private Switching As Boolean = False
	
    ' --- Module Revision History -----------------------------------------------
    ' 09/19/1999 - Fixed bug in cmdInit_Click() - Does not properly verify the
    '              Unit Location field.  Displays 'unit location field cannot be
    '              blank' even when the field contains a valid string.
    '
    ' 06/15/2000 - Complete Rewrite
    '              Cleaned up module code and syntax
    '
    ' 10/26/2009 - Added support for User-Defined Odorant
    '
    ' 08/19/2010 - Added support for new System Tag to hold User-Defined Odorant text (Sys Tag 93)
    '              SysTag's 83 and 84 are reserved (Phone Number and Modem Init string - not used in 3.7.0.0)
    '              User-Defined Unit Mode naming added
    '
    ' 11/01/2011 - Added Labels indicating the basic rules for the input parameters
    ' --------------------------------------------------------------------------
	
    Private Const verOK As Short = 0
    ''' <summary>
    ''' Flags for VerifyLogFileData. Each field has its own bit, so a returned sum can be split back
    ''' into fields. These values overlap the second group and the codes VerifyData returns
    ''' (verCompany and verLoc are both 1), so a code has meaning only next to the function that
    ''' returned it.
    ''' </summary>
    Private Const verCompany As Integer = &H1S
    Private Const verAddr As Integer = &H2S
    Private Const verCity As Integer = &H4S
    Private Const verState As Integer = &H8S
    Private Const verZIP As Integer = &H10S
    Private Const verModel As Integer = &H20S
    Private Const verOdorant As Integer = &H40S ' User-Defined Odorant
    Private Const verHiAlm As Integer = &H80S
    Private Const verLoAlm As Integer = &H100S

    ''' <summary>
    ''' Flags for the fields that may not change once a log file exists. cmdInit_Click tests them
    ''' one by one against VerifyCriticalLogFileData's result.
    ''' </summary>
    Private Const verLoc As Integer = &H1S
    Private Const verSN As Integer = &H2S
    Private Const verMode As Integer = &H4S
    Private Const verModule As Integer = &H8S
    Private Const verPassword As Integer = &H10S
    Private Const verCHour As Integer = &H20S
    Private Const verHOUIvl As Integer = &H40S

    Private Sub ckLoadParms_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckLoadParms.CheckStateChanged

        If ckLoadParms.CheckState = System.Windows.Forms.CheckState.Checked Then
            txtFileName.Enabled = True
            cmdBrowse.Enabled = True
        Else
            txtFileName.Enabled = False
            ' Clearing the name keeps an earlier choice out of ParmFileName when upload is off, so
            ' the module then gets an empty name.
            txtFileName.Text = ""
            cmdBrowse.Enabled = False
        End If

    End Sub

    Private Sub ckUseSysPswd_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ckUseSysPswd.CheckStateChanged

        If ckUseSysPswd.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' lblPswd is what goes to the log header and the module, so unchecked means an empty
            ' password.
            lblPswd.Text = Trim(GetSysPassword)
        Else
            lblPswd.Text = ""
        End If

    End Sub

    Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
        On Error Resume Next

        With cdiagFilesOpen
            .Filter = "Paramter Files (*.prm)|*.prm"
            .InitialDirectory = My.Application.Info.DirectoryPath & "\prm\"
            ' Resetting FileName means a cancelled dialog leaves it empty, which the check below
            ' treats as no selection.
            .FileName = ""

            .RestoreDirectory = False
            .ShowReadOnly = False
            .CheckFileExists = True
            .CheckPathExists = True

            ' Display the dialog.
            .ShowDialog()
        End With

        If Err.Number = 2 Then
            Err.Clear()
            ' User pressed the CANCEL button
            Exit Sub
        ElseIf cdiagFilesOpen.FileName = "" Then
            Exit Sub
        End If

        txtFileName.Text = cdiagFilesOpen.FileName

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Validates the form, confirms the module is attached, creates or updates the N300 log file,
    ''' then writes the settings to the module. Any failure stops before the next step, so the
    ''' module is written only after the log file succeeded.
    ''' </summary>
    Private Sub cmdInit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInit.Click

        Dim MyUnit As clsMMCable
        Dim FileName As String
        Dim ErrCode As Short

        ' --- Verify Data in the form fields ------------------------------------
        ErrCode = VerifyData()
        ' VerifyData returns only the first failing field, so fixing one field can expose the next
        ' on the following click.
        If ErrCode <> verOK Then
            If ErrCode = verLoc Then
                MsgBox("'Unit Location' field cannot be left blank!")
                txtUnitLocation.Focus()
                Exit Sub
            ElseIf ErrCode = verHiAlm Then
                ' Ranges are looked up by mode number, which is the combo index plus one (1 to 4
                ' on N300).
                MsgBox("Invalid value in the 'High Injection Rate Alarm Limit' field!" & vbCr & vbCr & "Valid range is " & bralalixLeft(bralalixFormat(HiLimitMin(cbMode.SelectedIndex + 1), "0.000"), 5) & " - " & bralalixLeft(bralalixFormat(HiLimitMax(cbMode.SelectedIndex + 1), "0.000"), 5) & ".")
                txtHighInjRateAlarm.Focus()
                Exit Sub
            ElseIf ErrCode = verLoAlm Then
                MsgBox("Invalid value in the 'Low Injection Rate Alarm Limit' field!" & vbCr & vbCr & "Valid range is " & bralalixLeft(bralalixFormat(LoLimitMin(cbMode.SelectedIndex + 1), "0.000"), 5) & " - " & bralalixLeft(bralalixFormat(LoLimitMax(cbMode.SelectedIndex + 1), "0.000"), 5) & ".")
                txtLowInjRateAlarm.Focus()
                Exit Sub
            End If
        End If

        ' Val returns 0 for empty text, so two cleared N400 limit boxes pass this check as 0
        ' against 0.
        If Val(txtLowInjRateAlarm.Text) > Val(txtHighInjRateAlarm.Text) Then
            MsgBox("Low Limit cannot be greater than High Limit.")
            txtLowInjRateAlarm.Focus()
            Exit Sub
        End If

        If ckLoadParms.CheckState = System.Windows.Forms.CheckState.Checked And Trim(txtFileName.Text) = "" Then
            MsgBox("Parameter File not specified.")
            txtFileName.Focus()
            Exit Sub
        End If

        ' --- Verify the MM presence --------------------------------------------
        MyUnit = New clsMMCable
        ' The module is checked before any log file is touched, so a missing cable or module
        ' leaves the log directory unchanged.
        If optN300.Checked Then
            If Not MyUnit.ValidMMConnected(clsMMCable.YZMM_Type.N300) Then
                ' Memory Module not attached
                MsgBox("Please ensure that a valid USB Sentry Download cable and Memory Module are attached and then try again.")
                Exit Sub
            End If
        Else
            If Not MyUnit.ValidMMConnected(clsMMCable.YZMM_Type.N400) Then
                ' Memory Module not attached
                MsgBox("Please ensure that a valid USB Sentry Download cable and Memory Module are attached and then try again.")
                Exit Sub
            End If
        End If


        FileName = My.Application.Info.DirectoryPath & "\log\"

        ' Only N300 units get a log file here. The N400 path goes straight to module
        ' initialization.
        If (optN300.Checked) Then
            ' The serial number is padded to five digits, so 42 gives "00042.log". The N300
            ' maximum of 65535 keeps the name at five digits.
            FileName = FileName & updnSerialNumber.Value.ToString("00000") & ".log"

            ' --- Create or update the log file -------------------------------------
            If ValidLogFileExist(FileName) Then

                ' Existing log file.  Update missing fields.

                If Not curFileOpen Then
                    ' VerifyLogFileData reads from SourceFileName. With no file open it compares
                    ' against this unit's log; with a file open, that file's fields are compared
                    ' instead.
                    SourceFileName = FileName
                    SourceFileType = ftypeLog3

                End If

                ' The ElseIf chain reports only the first mismatching field in flag order, even if
                ' several bits are set. With Option Strict Off, ErrCode And flag is a bitwise And,
                ' and any nonzero result counts as True.
                ErrCode = VerifyCriticalLogFileData()
                If ErrCode And verLoc Then
                    MsgBox("The Unit Location does not match - This field cannot be modified!")
                    txtUnitLocation.Focus()
                    Exit Sub
                ElseIf ErrCode And verSN Then
                    MsgBox("The Serial Number does not match - This field cannot be modified!")
                    updnSerialNumber.Focus()
                    Exit Sub
                ElseIf ErrCode And verMode Then
                    MsgBox("The System Mode does not match - This field cannot be modified!")
                    cbMode.Focus()
                    Exit Sub
                ElseIf ErrCode And verModule Then
                    MsgBox("The Module Type does not match - This field cannot be modified!")
                    If optN300.Checked Then
                        optN300.Focus()
                    Else
                        optN400.Focus()
                    End If

                    Exit Sub
                ElseIf ErrCode And verPassword Then
                    MsgBox("The System Password does not match - This field cannot be modified!")
                    ckUseSysPswd.Focus()
                    Exit Sub
                ElseIf ErrCode And verCHour Then
                    MsgBox("The Contract Hour does not match - This field cannot be modified!")
                    cbContractHour.Focus()
                    Exit Sub
                ElseIf ErrCode And verHOUIvl Then
                    MsgBox("The HOU Interval does not match - This field cannot be modified!")
                    cbOUInterval.Focus()
                    Exit Sub
                End If

                ErrCode = VerifyLogFileData()

                If ErrCode <> verOK Then
                    ' ErrCode indicates that there are fields in the .LOG file that
                    ' contain invalid data.  Fields with bad data will be replaced
                    ' with content from the Initialization Form.

                    If Not ReviseLogFileHeader(updnSerialNumber.Value, 2 _
                                                , cbMode.SelectedIndex + 1, lblPswd.Text, Val(cbContractHour.Text), cbOUInterval.SelectedIndex + 1 _
                                                , txtUnitLocation.Text, txtCompanyName.Text, txtCompanyAddress.Text, txtCompanyCity.Text, txtCompanyState.Text _
                                                , txtCompanyZip.Text, txtModelNum.Text, txtOdorantType.Text, Val(txtLowInjRateAlarm.Text), Val(txtHighInjRateAlarm.Text)) Then
                        MsgBox("Error making changes to .LOG file!" & vbCr & vbCr & "The Memory Module was not initialized.")
                        Exit Sub
                    End If
                End If
            Else

                If Not CreateDefaultLogFile(updnSerialNumber.Value, 2 _
                                            , cbMode.SelectedIndex + 1, lblPswd.Text, Val(cbContractHour.Text), cbOUInterval.SelectedIndex + 1 _
                                            , txtUnitLocation.Text, txtCompanyName.Text, txtCompanyAddress.Text, txtCompanyCity.Text, txtCompanyState.Text _
                                            , txtCompanyZip.Text, txtModelNum.Text, txtOdorantType.Text, Val(txtLowInjRateAlarm.Text), Val(txtHighInjRateAlarm.Text)) Then
                    MsgBox("Error Initializing .LOG file!" & vbCr & vbCr & "The Memory Module cannot be initialized.")
                    Exit Sub
                End If
            End If
        Else

        End If

        ' --- Initialize the Memory Module --------------------------------------
        If optN300.Checked Then

            Dim ResultCode As clsMMCable.MM_Initialization_Results
            Dim InitData As clsMMCable.MM300_Init_Data

            ' The contract hour list holds 0 to 23 in order, so the index equals the hour.
            InitData.Contract_Hour = cbContractHour.SelectedIndex
            InitData.Location_Name = txtUnitLocation.Text.Trim()
            ' The module gets the zero-based interval index and the mode index plus one, while the
            ' log header above gets the interval index plus one. Keep both in step if either list
            ' changes.
            InitData.Logging_Interval = cbOUInterval.SelectedIndex
            InitData.ModuleType = cbMode.SelectedIndex + 1
            InitData.Password = lblPswd.Text.Trim()
            ' The serial number control's Maximum, 999999 at most, keeps this conversion within
            ' UInt32.
            InitData.Serial_Number = CType(updnSerialNumber.Value, System.UInt32)
            InitData.ParmFileName = txtFileName.Text.Trim()

            ResultCode = MyUnit.Initialize_MM300(InitData)

            If ResultCode <> clsMMCable.MM_Initialization_Results.OK Then
                MsgBox("Error initializing the Memory Module!" & vbCr & vbCr & "Do not use this Memory Module in a controller since is was not correctly initialized.")
                Exit Sub
            End If
        Else

            ' v1.0.0.0, 4/25/11
            Dim tmpResult As Boolean
            Dim InitData As clsMMCable.MM400_Init_Data

            InitData.Contract_Hour = CType(cbContractHour.SelectedIndex, UInt32)
            InitData.Location_Name = txtUnitLocation.Text.Trim()
            InitData.Password = lblPswd.Text.Trim
            ' The N400 process type is the zero-based mode index. PreFillForm_MM400 maps it back
            ' the same way.
            InitData.Process = CType(cbMode.SelectedIndex, clsMMCable.MM400_Process_Types)
            InitData.Serial_Number = CType(updnSerialNumber.Value, System.UInt32)
            InitData.Company_Name = Me.txtCompanyName.Text.Trim()
            InitData.Company_Address = txtCompanyAddress.Text.Trim()
            InitData.Company_City = txtCompanyCity.Text.Trim()
            InitData.Company_State = txtCompanyState.Text.Trim()
            InitData.Company_ZIP = txtCompanyZip.Text.Trim()
            InitData.Model_Number_Text = txtModelNum.Text.Trim
            InitData.Odorant_Type = txtOdorantType.Text.Trim
            tmpResult = CType(MyUnit.Initialize_MM400(InitData), Boolean)
            If Not tmpResult Then
                MsgBox("Error initializing the Memory Module!" & vbCr & vbCr & "Do not use this Memory Module in a controller since is was not correctly initialized.")
                Exit Sub
            End If

        End If


        MsgBox("Initialization Complete - It is now safe to remove the Memory Module.")

        cmdCancel.Focus()

    End Sub

    ''' <summary>
    ''' Trims, cuts the text to NewLen, and trims again because the cut can leave a trailing space;
    ''' 30 characters clipped to 25 keep the first 25. MaxLength is set last. It limits only typing,
    ''' not text set from code, which is why the cut is done by hand.
    ''' </summary>
    Private Sub Clip_TextBox(ByRef TB As System.Windows.Forms.TextBox, ByVal NewLen As Integer)
        With TB
            .Text = .Text.Trim()
            If .TextLength > NewLen Then
                .Text = .Text.Substring(0, NewLen)
                .Text = .Text.Trim()
            End If
            .MaxLength = NewLen
        End With
    End Sub

    Private Sub optN400_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optN400.CheckedChanged

        Dim i As Integer
        Dim k As UInt32

        ' ConfigureForm sets the option buttons while FormLoaded is still False, so these handlers
        ' skip the work it already does.
        If Not FormLoaded Then Exit Sub

        If optN400.Checked Then

            Switching = True

            ' Set text boxes to max character length
            i = 32
            Clip_TextBox(txtCompanyName, i)
            Clip_TextBox(txtCompanyAddress, i)
            Clip_TextBox(txtCompanyCity, i)
            Clip_TextBox(txtCompanyState, i)
            Clip_TextBox(txtCompanyZip, i)
            Clip_TextBox(txtModelNum, i)
            Clip_TextBox(txtOdorantType, i)
            Clip_TextBox(txtUnitLocation, i)

            ' Set the max serial number value
            k = 999999
            ' Raising the maximum needs no clamp, because the current value already fits.
            updnSerialNumber.Maximum = New Decimal(k)

            With cbMode
                .Items.Clear()
                .Items.Add(GetUnitModeTextN400(1))
                .Items.Add(GetUnitModeTextN400(2))
                .Items.Add(GetUnitModeTextN400(3))
                ' Selecting the first mode runs cbMode_SelectedIndexChanged, which clears the
                ' alarm limit boxes while optN400 is checked.
                .SelectedIndex = 0
            End With

            ' Possible modes are DNST, DNST w/FREQ PPM (not necessary), and MON
            ' Default Mode = DNST
            With cbOUInterval
                .Items.Clear()
                .Items.Add(mdlLogs.ExtractOUIntervalText(1))
                .SelectedIndex = 0
            End With


            ' Disable fields that are not used on the N400 unit
            With ckLoadParms
                ' Unchecking also runs ckLoadParms_CheckStateChanged, which clears the file name.
                .Checked = False
                .Enabled = False
            End With

            With txtFileName
                .Clear()
                .Enabled = False
            End With

            cmdBrowse.Enabled = False

            With txtHighInjRateAlarm
                .Clear()
                .Enabled = False
            End With

            With txtLowInjRateAlarm
                .Clear()
                .Enabled = False
            End With

            Switching = False

        End If

    End Sub

    Private Sub optN300_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optN300.CheckedChanged

        Dim i As Integer
        Dim x As UInt32

        If Not FormLoaded Then Exit Sub

        If optN300.Checked Then

            Switching = True

            ' Set the max length for some of the text boxes
            i = 25
            Clip_TextBox(txtCompanyName, i)
            Clip_TextBox(txtCompanyAddress, i)
            Clip_TextBox(txtCompanyCity, i)
            Clip_TextBox(txtCompanyState, i)
            Clip_TextBox(txtCompanyZip, i)
            Clip_TextBox(txtModelNum, i)
            Clip_TextBox(txtOdorantType, i)
            Clip_TextBox(txtUnitLocation, i)

            ' Update the NumericUpDown control to reflect the correct min/max values
            x = 65535
            With updnSerialNumber
                ' The value is lowered to 65535 before Maximum is, so a serial entered for an N400
                ' (up to 999999) stays within range.
                If .Value > x Then
                    .Value = New Decimal(x)
                End If
                .Maximum = New Decimal(x)
            End With

            With cbMode
                .Items.Clear()
                .Items.Add(GetUnitModeText(1))
                .Items.Add(GetUnitModeText(2))
                .Items.Add(GetUnitModeText(3))
                .Items.Add(GetUnitModeText(4))
                ' Selecting the first mode runs cbMode_SelectedIndexChanged, which fills the alarm
                ' boxes with the N300 defaults for mode 1.
                .SelectedIndex = 0
            End With

            With cbOUInterval
                .Items.Clear()
                .Items.Add(mdlLogs.ExtractOUIntervalText(1))
                .Items.Add(mdlLogs.ExtractOUIntervalText(2))
                .Items.Add(mdlLogs.ExtractOUIntervalText(3))
                .Items.Add(mdlLogs.ExtractOUIntervalText(4))
                .SelectedIndex = 0
            End With

            ' Enable the proper fields before updating them
            ckLoadParms.Enabled = True   ' ckLoadParms
            txtFileName.Enabled = ckLoadParms.Checked   ' txtFileName
            cmdBrowse.Enabled = ckLoadParms.Checked     ' cmdBrowse
            txtHighInjRateAlarm.Enabled = True   ' txtHighInjRateAlarm
            txtLowInjRateAlarm.Enabled = True   ' txtLowInjRateAlarm

            Switching = False

        End If


    End Sub

    Private Sub txtCompanyAddress_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress.Enter
        txtCompanyAddress.SelectAll()
    End Sub

    Private Sub txtCompanyAddress_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyAddress.Leave
        txtCompanyAddress.Text = txtCompanyAddress.Text.Trim
    End Sub

    Private Sub txtCompanyCity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyCity.Enter
        txtCompanyCity.SelectAll()
    End Sub

    Private Sub txtCompanyCity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyCity.Leave
        txtCompanyCity.Text = txtCompanyCity.Text.Trim
    End Sub

    Private Sub txtCompanyName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName.Enter
        txtCompanyName.SelectAll()
    End Sub

    Private Sub txtCompanyName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName.Leave
        txtCompanyName.Text = txtCompanyName.Text.Trim
    End Sub

    Private Sub txtCompanyState_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyState.Enter
        txtCompanyState.SelectAll()
    End Sub

    Private Sub txtCompanyState_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyState.Leave
        txtCompanyState.Text = txtCompanyState.Text.Trim
    End Sub

    Private Sub txtCompanyZip_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyZip.Enter
        txtCompanyZip.SelectAll()
    End Sub

    Private Sub txtCompanyZip_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyZip.Leave
        txtCompanyZip.Text = txtCompanyZip.Text.Trim
    End Sub

    Private Sub txtHighInjRateAlarm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHighInjRateAlarm.Enter
        Dim Teststr As String

        Beep()
        Teststr = txtHighInjRateAlarm.Text

        ' Text is cut to 5 characters on entry, so "12.3456" becomes "12.34".
        If Len(Teststr) > 5 Then
            Teststr = Microsoft.VisualBasic.Left(Teststr, 5)
            txtHighInjRateAlarm.Text = Teststr
        End If

        If Len(txtHighInjRateAlarm.Text) > 0 Then
            txtHighInjRateAlarm.SelectionStart = 0
            txtHighInjRateAlarm.SelectionLength = Len(txtHighInjRateAlarm.Text)
        End If

    End Sub

    Private Sub txtHighInjRateAlarm_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHighInjRateAlarm.Leave
        Dim Teststr As String

        Beep()
        Teststr = txtHighInjRateAlarm.Text

        If Len(Teststr) > 5 Then
            Teststr = Microsoft.VisualBasic.Left(Teststr, 5)
            txtHighInjRateAlarm.Text = Teststr
        End If

        txtHighInjRateAlarm.Text = Trim(txtHighInjRateAlarm.Text)
        ' Text that is not numeric is left as it is, so VerifyData rejects it when Init is
        ' pressed.
        If IsNumeric(txtHighInjRateAlarm.Text) Then _
                   txtHighInjRateAlarm.Text = bralalixLeft(bralalixFormat(Val(txtHighInjRateAlarm.Text), "0.000"), 5)

    End Sub

    Private Sub txtLowInjRateAlarm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLowInjRateAlarm.Enter
        Dim Teststr As String

        Beep()
        Teststr = txtLowInjRateAlarm.Text

        If Len(Teststr) > 5 Then
            Teststr = Microsoft.VisualBasic.Left(Teststr, 5)
            txtLowInjRateAlarm.Text = Teststr
        End If

        If Len(txtLowInjRateAlarm.Text) > 0 Then
            txtLowInjRateAlarm.SelectionStart = 0
            txtLowInjRateAlarm.SelectionLength = Len(txtLowInjRateAlarm.Text)
        End If
    End Sub

    Private Sub txtLowInjRateAlarm_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLowInjRateAlarm.Leave
        Dim Teststr As String

        Beep()
        Teststr = txtLowInjRateAlarm.Text

        If Len(Teststr) > 5 Then
            Teststr = Microsoft.VisualBasic.Left(Teststr, 5)
            txtLowInjRateAlarm.Text = Teststr
        End If

        txtLowInjRateAlarm.Text = Trim(txtLowInjRateAlarm.Text)
        If IsNumeric(txtLowInjRateAlarm.Text) Then _
                   txtLowInjRateAlarm.Text = bralalixLeft(bralalixFormat(Val(txtLowInjRateAlarm.Text), "0.000"), 5)

    End Sub

    Private Sub txtModelNum_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModelNum.Enter
        txtModelNum.SelectAll()
    End Sub

    Private Sub txtOdorantType_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOdorantType.Enter
        txtOdorantType.SelectAll()
    End Sub

    Private Sub txtOdorantType_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOdorantType.Leave
        txtOdorantType.Text = txtOdorantType.Text.Trim()
    End Sub

    Private Sub txtUnitLocation_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnitLocation.Enter
        txtUnitLocation.SelectAll()
    End Sub

    Private Sub txtUnitLocation_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnitLocation.Leave
        txtUnitLocation.Text = txtUnitLocation.Text.Trim()
    End Sub

    Private Function VerifyData() As Short

        ' PURPOSE : Called to verify the data in the form fields are valid before
        '           using the data to create a .LOG file.
        ' PARAMS  : ** None **
        ' RETURNS : verOK         - All data verified
        '           verLoc        - The Unit Location is not valid
        '           verHiAlm      - The High Level Alarm is not valid
        '           verLoAlm      - The Low Level Alarm is not valid
        ' --- Code -------------------------------------------------

        ' Verify Unit Location
        If Len(Trim(txtUnitLocation.Text)) = 0 Then
            VerifyData = verLoc
            Exit Function
        End If

        ' Verify High Squirt Alarm Limit
        If optN300.Checked Then
            If Not IsNumeric(txtHighInjRateAlarm.Text) Then
                VerifyData = verHiAlm
                Exit Function
            ElseIf CSng(Val(txtHighInjRateAlarm.Text)) < HiLimitMin(cbMode.SelectedIndex + 1) Or _
                CSng(Val(txtHighInjRateAlarm.Text)) > HiLimitMax(cbMode.SelectedIndex + 1) Then
                VerifyData = verHiAlm
                Exit Function
            End If

            ' Verify Low Squirt Alarm Limit
            If Not IsNumeric(txtLowInjRateAlarm.Text) Then
                VerifyData = verLoAlm
                Exit Function
            ElseIf CSng(Val(txtLowInjRateAlarm.Text)) < LoLimitMin(cbMode.SelectedIndex + 1) Or _
                CSng(Val(txtLowInjRateAlarm.Text)) > LoLimitMax(cbMode.SelectedIndex + 1) Then
                VerifyData = verLoAlm
                Exit Function
            End If
        End If

        VerifyData = verOK

    End Function

    Public Sub SetSwitching(ByRef Val_Renamed As Boolean)
        Switching = Val_Renamed
    End Sub

    ''' <summary>
    ''' Until this is called with True, the option button handlers do nothing.
    ''' </summary>
    Public Sub SetFormLoaded(ByRef Val_Renamed As Boolean)
        FormLoaded = Val_Renamed
    End Sub

    Public Function VerifyLogFileData() As Integer

        ' PURPOSE : Called to verify the data gathered from the source .log file
        '           is valid before attempting to make modifications.
        ' PARAMS  : ** None **
        ' RETURNS : verOK         - All data verified
        '           otherwise the sum of the flags of the fields that differ
        '           (verCompany, verAddr, verCity, verState, verZIP, verModel,
        '           verOdorant, verLoAlm, verHiAlm)
        ' --- Code -------------------------------------------------

        VerifyLogFileData = 0

        ' Verify Company Name
        If Trim(mdlLogs.ExtractComName(SourceFileName, 5)) <> Trim(txtCompanyName.Text) Then
            ' Each flag is added at most once, so the sum equals a bitwise Or. For example, if the
            ' company name and ZIP differ, the result is 1 + 16 = 17.
            VerifyLogFileData = VerifyLogFileData + verCompany
        End If

        ' Verify Company Address
        If Trim(mdlLogs.ExtractComAddress(SourceFileName, 5)) <> Trim(txtCompanyAddress.Text) Then
            VerifyLogFileData = VerifyLogFileData + verAddr
        End If

        ' Verify Company City
        If Trim(mdlLogs.ExtractComCity(SourceFileName, 5)) <> Trim(txtCompanyCity.Text) Then
            VerifyLogFileData = VerifyLogFileData + verCity
        End If

        ' Verify Company State
        If Trim(mdlLogs.ExtractComState(SourceFileName, 5)) <> Trim(txtCompanyState.Text) Then
            VerifyLogFileData = VerifyLogFileData + verState
        End If

        ' Verify Company Zip Code
        If Trim(mdlLogs.ExtractComZip(SourceFileName, 5)) <> Trim(txtCompanyZip.Text) Then
            VerifyLogFileData = VerifyLogFileData + verZIP
        End If

        ' Verify Model Number
        If Trim(mdlLogs.ExtractModNum(SourceFileName, 5)) <> Trim(txtModelNum.Text) Then
            VerifyLogFileData = VerifyLogFileData + verModel
        End If

        ' Verify User-Defined Odorant
        If Trim(mdlLogs.ExtractOdorant(SourceFileName, 5)) <> Trim(txtOdorantType.Text) Then
            VerifyLogFileData = VerifyLogFileData + verOdorant
        End If

        ' Verify Low Injection Rate Alarm Limit
        If Trim(mdlLogs.ExtractLoLimit(SourceFileName, 5)) <> Trim(txtLowInjRateAlarm.Text) Then
            ' The comparison is on trimmed text, not on numeric value, so "1.5" against "1.500"
            ' counts as a difference.
            VerifyLogFileData = VerifyLogFileData + verLoAlm
        End If

        ' Verify High Injection Rate Alarm Limit
        If Trim(mdlLogs.ExtractHiLimit(SourceFileName, 5)) <> Trim(txtHighInjRateAlarm.Text) Then
            VerifyLogFileData = VerifyLogFileData + verHiAlm
        End If

    End Function

    Public Function VerifyN200LogFileData() As Integer

        ' PURPOSE : Called to verify the data gathered from the source .log file
        '           is valid before attempting to make modifications.
        ' PARAMS  : ** None **
        ' RETURNS : verOK         - All data verified
        '           otherwise the sum of the flags of the fields that differ
        '           (verCompany, verAddr, verCity, verState, verZIP, verModel,
        '           verOdorant, verLoAlm, verHiAlm)
        ' --- Code -------------------------------------------------

        VerifyN200LogFileData = 0

        ' Verify Company Name
        If Trim(mdlLogs.ExtractComName(SourceFileName, 4)) <> Trim(txtCompanyName.Text) Then
            VerifyN200LogFileData = VerifyN200LogFileData + verCompany
        End If

        ' Verify Company Address
        If Trim(mdlLogs.ExtractComAddress(SourceFileName, 4)) <> Trim(txtCompanyAddress.Text) Then
            VerifyN200LogFileData = VerifyN200LogFileData + verAddr
        End If

        ' Verify Company City
        If Trim(mdlLogs.ExtractComCity(SourceFileName, 4)) <> Trim(txtCompanyCity.Text) Then
            VerifyN200LogFileData = VerifyN200LogFileData + verCity
        End If

        ' Verify Company State
        If Trim(mdlLogs.ExtractComState(SourceFileName, 4)) <> Trim(txtCompanyState.Text) Then
            VerifyN200LogFileData = VerifyN200LogFileData + verState
        End If

        ' Verify Company Zip Code
        If Trim(mdlLogs.ExtractComZip(SourceFileName, 4)) <> Trim(txtCompanyZip.Text) Then
            VerifyN200LogFileData = VerifyN200LogFileData + verZIP
        End If

        ' Verify Model Number
        If Trim(mdlLogs.ExtractModNum(SourceFileName, 4)) <> Trim(txtModelNum.Text) Then
            VerifyN200LogFileData = VerifyN200LogFileData + verModel
        End If

        ' Verify User-Defined Odorant
        If Trim(mdlLogs.ExtractOdorant(SourceFileName, 4)) <> Trim(txtOdorantType.Text) Then
            VerifyN200LogFileData = VerifyN200LogFileData + verOdorant
        End If

        ' Verify Low Injection Rate Alarm Limit
        If Trim(mdlLogs.ExtractLoLimit(SourceFileName, 4)) <> Trim(txtLowInjRateAlarm.Text) Then
            VerifyN200LogFileData = VerifyN200LogFileData + verLoAlm
        End If

        ' Verify High Injection Rate Alarm Limit
        If Trim(mdlLogs.ExtractHiLimit(SourceFileName, 4)) <> Trim(txtHighInjRateAlarm.Text) Then
            VerifyN200LogFileData = VerifyN200LogFileData + verHiAlm
        End If

    End Function


    Public Function VerifyCriticalLogFileData() As Integer

        ' PURPOSE : Called to verify that the fields which cannot be modified
        '           match those in the source .log file.
        ' PARAMS  : ** None **
        ' RETURNS : verOK         - All data verified
        '           otherwise the sum of the flags of the fields that differ
        '           (verLoc, verSN, verMode, verModule, verPassword, verCHour,
        '           verHOUIvl)
        ' --- Code -------------------------------------------------

        VerifyCriticalLogFileData = 0

        ' Verify Unit Location
        If Trim(mdlLogs.ExtractLocation(SourceFileName, 5)) <> Trim(txtUnitLocation.Text) Then
            VerifyCriticalLogFileData = VerifyCriticalLogFileData + verLoc
        End If

        ' Verify Serial Number
        If mdlLogs.ExtractSN(SourceFileName, 5) <> updnSerialNumber.Value Then
            VerifyCriticalLogFileData = VerifyCriticalLogFileData + verSN
        End If

        ' Verify System Mode
        If mdlLogs.ExtractUnitMode(SourceFileName, 5) <> cbMode.SelectedIndex + 1 Then
            VerifyCriticalLogFileData = VerifyCriticalLogFileData + verMode
        End If

        ' Verify Module Type (the package type cmdInit_Click gives the N300 log)
        If mdlLogs.ExtractMMType(SourceFileName, 5) <> 2 Then
            VerifyCriticalLogFileData = VerifyCriticalLogFileData + verModule
        End If

        ' Verify System Password
        If Trim(mdlLogs.ExtractPassword(SourceFileName, 5)) <> Trim(lblPswd.Text) Then
            VerifyCriticalLogFileData = VerifyCriticalLogFileData + verPassword
        End If

        ' Verify Contract Hour
        If mdlLogs.ExtractCHour(SourceFileName, 5) <> Val(cbContractHour.Text) Then
            VerifyCriticalLogFileData = VerifyCriticalLogFileData + verCHour
        End If

        ' Verify HOU Interval
        If mdlLogs.ExtractHOUIvl(SourceFileName, 5) <> cbOUInterval.SelectedIndex + 1 Then
            VerifyCriticalLogFileData = VerifyCriticalLogFileData + verHOUIvl
        End If

    End Function

    Public Function VerifyCriticalN200LogFileData() As Integer

    End Function

    ''' <summary>
    ''' Combo boxes, option buttons and the serial number are left for ConfigureForm to reset.
    ''' </summary>
    Private Sub ClearForm()

        ' --- Clears out all text with the exception of the combo box fields---
        txtCompanyName.Clear()
        txtCompanyAddress.Clear()
        txtCompanyCity.Clear()
        txtCompanyState.Clear()
        txtCompanyZip.Clear()
        txtModelNum.Clear()
        txtOdorantType.Clear()
        txtUnitLocation.Clear()
        lblPswd.Text = ""
        txtFileName.Clear()
        txtHighInjRateAlarm.Clear()
        txtLowInjRateAlarm.Clear()
        lblHighInjRateAlarm.Text = ""
        lblLowInjRateAlarm.Text = ""

    End Sub

    Private Sub ConfigureForm(ByVal MMType As Memory_Module_Type)

        ' PURPOSE : Mem Mod Configuration
        '           ConfigureForm   - Sub used to initialize form data based on the
        '                             Memory Module Type selected.
        ' PARAMS  : MMType        - Enum/Integer.  Memory module type.
        '                         - 0 = N300, 1 = N400
        ' ----------------------------------------------------

        Dim MaxTextLen As Integer = 0
        Dim NumModes As Integer = 0
        Dim NumIntervals As Integer = 0
        Dim inN300 As Boolean = False
        Dim inN400 As Boolean = False
        Dim EnableParmLoad As Boolean = False
        Dim EnableLimits As Boolean = False
        Dim MaxSerialValue As UInteger = 0
        Dim MinSerialValue As UInteger = 0
        Dim i As Integer

        If MMType = Memory_Module_Type.MM300 Then
            MaxTextLen = 25
            NumModes = 4
            NumIntervals = 4
            inN300 = True
            'Set the combo box text items to the template text for N300.
            With cbMode
                .Items.Clear()
                .Items.Add(mdlParameters.GetUnitModeText(1))
                .Items.Add(mdlParameters.GetUnitModeText(2))
                .Items.Add(mdlParameters.GetUnitModeText(3))
                .Items.Add(mdlParameters.GetUnitModeText(4))
            End With

            'Set the intervals based on the template text.
            With cbOUInterval
                .Items.Clear()
                .Items.Add(mdlLogs.ExtractOUIntervalText(1))
                .Items.Add(mdlLogs.ExtractOUIntervalText(2))
                .Items.Add(mdlLogs.ExtractOUIntervalText(3))
                .Items.Add(mdlLogs.ExtractOUIntervalText(4))
            End With

            EnableParmLoad = True
            EnableLimits = True
            MinSerialValue = 1
            MaxSerialValue = 65535
        Else
            MaxTextLen = 32
            NumModes = 3
            NumIntervals = 1
            inN400 = True
            'Set the combo box text items to the template text for N400.
            With cbMode
                .Items.Clear()
                .Items.Add(mdlParameters.GetUnitModeTextN400(1))
                .Items.Add(mdlParameters.GetUnitModeTextN400(2))
                .Items.Add(mdlParameters.GetUnitModeTextN400(3))
            End With

            'Set the intervals based on the template text.
            With cbOUInterval
                .Items.Clear()
                .Items.Add(mdlLogs.ExtractOUIntervalText(1))
            End With

            'Set the serial numbers to a reasonable start for other modules.
            MinSerialValue = 11000
            MaxSerialValue = 999999
        End If

        ' Set the OptionButtons
        optN300.Checked = inN300
        optN400.Checked = inN400
        'Set the default mode.
        cbMode.SelectedIndex = 0

        ' Set the max length of the text-fields
        Clip_TextBox(txtCompanyName, MaxTextLen)
        Clip_TextBox(txtCompanyAddress, MaxTextLen)
        Clip_TextBox(txtCompanyCity, MaxTextLen)
        Clip_TextBox(txtCompanyState, MaxTextLen)
        Clip_TextBox(txtCompanyZip, MaxTextLen)
        Clip_TextBox(txtModelNum, MaxTextLen)
        Clip_TextBox(txtOdorantType, MaxTextLen)
        Clip_TextBox(txtUnitLocation, MaxTextLen)

        ' Default Checkboxes
        ckUseSysPswd.Checked = False

        ' Fill in the list of available Contract Hour values
        With cbContractHour
            .Items.Clear()
            ' Items are added in order, so the index of an hour equals the hour.
            For i = 0 To 23
                .Items.Add(i.ToString)
            Next i
            .SelectedIndex = 0
        End With

        'Default to the first OU interval.
        cbOUInterval.SelectedIndex = 0

        ckLoadParms.Checked = False
        ckLoadParms.Enabled = EnableParmLoad

        ' Both follow the checkbox, which was just cleared, so both start disabled.
        txtFileName.Enabled = ckLoadParms.Checked
        cmdBrowse.Enabled = ckLoadParms.Checked

        ' Default Alarm Limits
        ' 5 Total character - 4 user input, one automatic. (allow 3 decimals)
        txtHighInjRateAlarm.MaxLength = 5
        txtHighInjRateAlarm.Enabled = EnableLimits

        txtLowInjRateAlarm.MaxLength = 5
        txtLowInjRateAlarm.Enabled = EnableLimits

        ' Default the Serial Number
        updnSerialNumber.Minimum = 1
        updnSerialNumber.Maximum = MaxSerialValue
        updnSerialNumber.Value = MinSerialValue

    End Sub

    Private Sub txtModelNum_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtModelNum.Leave
        txtModelNum.Text = txtModelNum.Text.Trim()

    End Sub

    Public Sub Initialize_Form()

        ' PURPOSE : Called when the form is loaded to initialize everything to
        '           the default state
        ' PARAMS  : ** None **
        ' RETURNS : ** None **
        ' NOTES   : Module is run-time configurable and is greatly effected by the
        '           source .log files type.
        ' --- Code -------------------------------------------------

        ClearForm()

        ' --- Initialize form from source .log file -----------------------------
        If Not curFileOpen Then

            ' Set default form state (N400)

            ConfigureForm(Memory_Module_Type.MM400)


        ElseIf curFileType = ftypeMod4 Then

            ' Set the initial form state to MM400
            ConfigureForm(Memory_Module_Type.MM400)

            ' Fetch the data stored within the just-opened .mm400fw file
            Dim DataRef As New MM400InitData

            ' If the configuration cannot be read, the form keeps the N400 defaults.
            If GetN400MemoryModuleConfig(DataRef) Then
                PreFillForm_MM400(DataRef)
            End If

        Else
            ' Set the initial form state to N300
            ConfigureForm(Memory_Module_Type.MM300)

            ' Any open file other than an MM400 parameter file configures the form for the N300.
            PreFillForm_MM300()

        End If

    End Sub

    Private Sub cbMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMode.SelectedIndexChanged


        ' The N400 has no alarm limits, so they are cleared for every mode.
        If optN400.Checked Then

            ' Disable the Recording and HOU interval fields if the mode
            ' is DIAG or CAL
            Select Case cbMode.SelectedIndex + 1
                Case 1
                    ' DNST
                    cbContractHour.Enabled = True
                    cbOUInterval.Enabled = True
                Case 2, 3   ' DIAG, CAL
                    cbContractHour.Enabled = False
                    cbOUInterval.Enabled = False
            End Select

            lblHighInjRateAlarm.Text = ""
            lblLowInjRateAlarm.Text = ""
            txtHighInjRateAlarm.Clear()
            txtLowInjRateAlarm.Clear()

        Else

            ' Disable the Recording and HOU interval fields if the mode
            ' is DIAG or CAL or MON
            Select Case cbMode.SelectedIndex + 1
                Case 1, 2   ' DNST, DNST w/FREQ
                    cbContractHour.Enabled = True
                    cbOUInterval.Enabled = True
                Case 3, 4   ' DIAG, CAL, MON
                    cbContractHour.Enabled = False
                    cbOUInterval.Enabled = False

            End Select

            ' Changing the mode replaces any limits typed by the user with that mode's defaults.
            lblHighInjRateAlarm.Text = InjRateUnits(0, cbMode.SelectedIndex + 1)
            lblLowInjRateAlarm.Text = InjRateUnits(0, cbMode.SelectedIndex + 1)
            txtHighInjRateAlarm.Text = bralalixLeft(bralalixFormat(HiLimitDef(cbMode.SelectedIndex + 1), "0.000"), 5)
            txtLowInjRateAlarm.Text = bralalixLeft(bralalixFormat(LoLimitDef(cbMode.SelectedIndex + 1), "0.000"), 5)


        End If

    End Sub

    Private Sub PreFillForm_MM300()

        Call InitializeMMConfigForm(1)

    End Sub

    Private Sub PreFillForm_MM400(ByRef DataRef As MM400InitData)

        txtCompanyName.Text = DataRef.Company_Name
        txtCompanyAddress.Text = DataRef.Company_Address
        txtCompanyCity.Text = DataRef.Company_City
        txtCompanyState.Text = DataRef.Company_State
        txtCompanyZip.Text = DataRef.Company_ZIP
        txtModelNum.Text = DataRef.Model_Text
        txtOdorantType.Text = DataRef.Odorant_Type
        txtUnitLocation.Text = DataRef.Location_Name
        ' DataRef.SN must fall within 1 to 999999, the range ConfigureForm set for the N400, or
        ' setting Value throws.
        updnSerialNumber.Value = New Decimal(DataRef.SN)


        ' cast the mm400 process type to the index used in the form fields
        cbMode.SelectedIndex = CType(DataRef.ProcessType, Integer)

        ' need to set the system password state (chk, txt) if it is non-empty
        If DataRef.Password <> "" Then
            ' Checking the box runs ckUseSysPswd_CheckStateChanged, which fills lblPswd with the
            ' system password. The next line overwrites it with the password from the file.
            ckUseSysPswd.Checked = True
            lblPswd.Text = DataRef.Password
        End If

        ' set the contract hour
        cbContractHour.SelectedIndex = CType(DataRef.ContractHour, Integer)


    End Sub


    ''' <summary>
    ''' MM300 is 0 and MM400 is 1, matching the header comment of ConfigureForm.
    ''' </summary>
    Public Shadows Enum Memory_Module_Type As Integer
        MM300
        MM400
    End Enum
End Class
