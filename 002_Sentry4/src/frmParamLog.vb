' Shows one parameter log record at a time from the file named in FileToUse, lets the user step
' through the records, and can save the displayed settings as a parameter file. Back, Next and the
' Home and End keys each find a record position with a lookup routine and then redraw the labels
' with a fill routine. curFileType picks which family of routines is used: 2, 5 or 8 use the plain
' parameter routines, and 1, 4 or 7 use the N200 ones. Navigation relies on the shared fields
' Pointer, ParmDataString, FileToUse and UModeToUse. Save reads back the text of the displayed
' labels and check boxes, removes asterisk markers and units, and writes one value per line.
Option Strict Off
Option Explicit On
Partial Friend Class frmParamLog
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Record position that is handed to the previous and next lookups. It changes only after a
    ''' lookup returns something other than -1.
    ''' </summary>
    Public Pointer As Integer 'Pointer to current parameter log record
    ''' <summary>
    ''' Passed along with Pointer to every previous and next lookup. The code in this form never
    ''' reads it directly.
    ''' </summary>
    Public ParmDataString As String 'Current paramater data record being viewed
    Public FileToUse As String 'File and path name we are using
    ''' <summary>
    ''' Used only by the N200 previous and next lookups. The plain parameter lookups and the Home
    ''' and End lookups take no mode.
    ''' </summary>
    Public UModeToUse As Short 'Unit mode we are using during N200P file access

    ''' <summary>
    ''' Moves one record back. A lookup result of -1 shows a message and leaves Pointer and the
    ''' screen unchanged, while a failed redraw closes the form.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBack.Click
        On Error Resume Next
        Dim tmpPtr As Integer

        ' The two If blocks test separate sets of file types, so at most one of them runs. Any
        ' other curFileType makes the button do nothing.
        If curFileType = 2 Or curFileType = 5 Or curFileType = 8 Then
            tmpPtr = GetPrevParmPtr(FileToUse, Pointer, ParmDataString)
            'Determine if there is a previous record
            If tmpPtr = -1 Then
                MsgBox("Error accessing file!")
                Exit Sub
            Else
                ' Pointer is updated before the redraw, so it already points at the chosen record
                ' whatever the redraw returns.
                Pointer = tmpPtr
                'Fill in data for current paramater record
                If FillParamLogScreen(FileToUse, tmpPtr, curLogEnd) = False Then
                    MsgBox("Error accessing file!")
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        ' N200 files use their own lookup, which also takes UModeToUse, and their own fill
        ' routine.
        If curFileType = 1 Or curFileType = 4 Or curFileType = 7 Then
            'Find previous N200P parameter log record to display
            tmpPtr = GetPrevN200ParamPtr(FileToUse, Pointer, ParmDataString, UModeToUse)
            'Determine if there is a previous record
            If tmpPtr = -1 Then
                MsgBox("Error accessing file!")
                Exit Sub
            Else
                Pointer = tmpPtr
                'Fill in data for current N200 paramater record
                If FillN200ParamLogScreen(FileToUse, tmpPtr, curLogEnd) = False Then
                    MsgBox("Error accessing file!")
                    Me.Close()
                End If
            End If
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Mirrors cmdBack_Click but calls the next-record lookups, with the same -1 check and the same
    ''' close on a failed redraw.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        On Error Resume Next
        Dim tmpPtr As Integer

        'Find next W/C/D parameter log record to display
        If curFileType = 2 Or curFileType = 5 Or curFileType = 8 Then
            tmpPtr = GetNextParmPtr(FileToUse, Pointer, ParmDataString)
            'Determine if there is a next record
            If tmpPtr = -1 Then
                MsgBox("Error accessing file!")
                Exit Sub
            Else
                Pointer = tmpPtr
                'Fill in data for next parameter record
                If FillParamLogScreen(FileToUse, tmpPtr, curLogEnd) = False Then
                    MsgBox("Error accessing file!")
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        'Find next N200P parameter log record to display
        If curFileType = 1 Or curFileType = 4 Or curFileType = 7 Then
            tmpPtr = GetNextN200ParamPtr(FileToUse, Pointer, ParmDataString, UModeToUse)
            'Determine if there is a next record
            If tmpPtr = -1 Then
                MsgBox("Error accessing file!")
                Exit Sub
            Else
                Pointer = tmpPtr
                'Fill in data for next parameter record
                If FillN200ParamLogScreen(FileToUse, tmpPtr, curLogEnd) = False Then
                    MsgBox("Error accessing file!")
                    Me.Close()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a newline-separated text of the displayed settings and passes it to SaveParamFile
    ''' under a name the user picks.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim DBPath, SBPath, FName, strTemp As String
        Dim parms As String = ""
        Dim S, DB, SB As Short
        'Save current parameters to a file
        On Error Resume Next
        ' Both dialogs are given the same filter and start folder, the prm subfolder of the
        ' application directory.
        cdiagFilesOpen.Filter = "Paramter Files (*.prm)|*.prm"
        cdiagFilesSave.Filter = "Paramter Files (*.prm)|*.prm"
        cdiagFilesOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\prm\"
        cdiagFilesSave.InitialDirectory = My.Application.Info.DirectoryPath & "\prm\"
        cdiagFilesOpen.FileName = ""
        cdiagFilesSave.FileName = ""
        cdiagFilesSave.CreatePrompt = True
        cdiagFilesOpen.CheckFileExists = False
        cdiagFilesOpen.CheckPathExists = False
        cdiagFilesSave.CheckPathExists = False
        cdiagFilesOpen.ShowReadOnly = False
        cdiagFilesOpen.RestoreDirectory = False
        cdiagFilesSave.RestoreDirectory = False
        'True = Asks to replace existing file
        cdiagFilesSave.OverwritePrompt = True
        ' The open dialog is never shown; its FileName only holds the name chosen in the save
        ' dialog for the checks below.
        cdiagFilesSave.ShowDialog()
        cdiagFilesOpen.FileName = cdiagFilesSave.FileName
        ' If error number 2 is raised, it is cleared and the save ends. An empty name, as after
        ' cancelling, falls into the empty ElseIf branch and nothing is written.
        If Err.Number = 2 Then
            Err.Clear()
            Exit Sub
        ElseIf cdiagFilesOpen.FileName = "" Then
        Else
            FName = cdiagFilesOpen.FileName
            ' Any existing file with the chosen name is deleted first. If no such file exists, the
            ' resulting error is ignored under On Error Resume Next and cleared on the next line.
            Kill(FName)
            Err.Clear()
            ' The first four model characters pick DB, which is written as the first line. Str
            ' puts a leading space before positive numbers, so the line reads " 4", for example.
            ' If none of the four codes match, no line is added and DB stays 0.
            Select Case bralalixLeft(lblModel.Text, 4)
                Case "0000" : DB = 4
                    parms = Str(4) & vbLf
                Case "6300" : DB = 1
                    parms = Str(1) & vbLf
                Case "7300" : DB = 2
                    parms = Str(2) & vbLf
                Case "8300" : DB = 3
                    parms = Str(3) & vbLf
            End Select
            ' The last two model characters pick SB in the same way. DB and SB together index
            ' every unit table used below.
            Select Case bralalixRight(lblModel.Text, 2)
                Case "GE" : SB = 1 : parms = parms & Str(1) & vbLf
                Case "GM" : SB = 2 : parms = parms & Str(2) & vbLf
                Case "LE" : SB = 3 : parms = parms & Str(3) & vbLf
                Case "LM" : SB = 4 : parms = parms & Str(4) & vbLf
            End Select
            strTemp = Trim(lblInjRate.Text)
            ' A value containing "*" loses two characters from each end. For example, "* 4.5 gal
            ' *" is 11 characters long, so Mid starts at position 3 and takes 7 characters, giving
            ' "4.5 gal".
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            ' The count given to bralalixLeft is the text length minus the unit string length
            ' minus one. For "4.5 gal" with a 3-character unit string, that is 7 - 3 - 1 = 3.
            parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(InjRateUnits(DB, SB)) - 1) & vbLf
            strTemp = Trim(lblMaxGasFlow.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(MaxFlowUnits(DB, SB)) - 1) & vbLf
            strTemp = Trim(lblPumpDisplacement.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(PumpDispUnits(DB, SB)) - 1) & vbLf
            strTemp = Trim(lblOdorantDensity.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(ChemDensityUnits(DB, SB)) - 1) & vbLf
            strTemp = Trim(lblFlowNoSignal.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(FlowNoSigUnits(DB, SB)) - 1) & vbLf
            strTemp = Trim(lblLowFlowSO.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            ' From here on, a value shown as "disabled" in any letter case is written as a fixed
            ' zero and not parsed: "0.0" for this and the next three entries.
            If LCase(strTemp) = "disabled" Then
                parms = parms & "0.0" & vbLf
            Else
                parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(LowFlowSOUnits(DB, SB)) - 1) & vbLf
            End If
            strTemp = Trim(lblOutPulse.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            If LCase(strTemp) = "disabled" Then
                parms = parms & "0.0" & vbLf
            Else
                parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(OdorantOutputUnits(DB, SB)) - 1) & vbLf
            End If
            strTemp = Trim(lblTimeperStroke.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            If LCase(strTemp) = "disabled" Then
                parms = parms & "0.0" & vbLf
            Else
                parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(TimePerStrokeUnits(DB, SB)) - 1) & vbLf
            End If
            strTemp = Trim(lblMaxStrokeTime.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            If LCase(strTemp) = "disabled" Then
                parms = parms & "0.0" & vbLf
            Else
                parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(MaxTimeStrokeUnits(DB, SB)) - 1) & vbLf
            End If
            ' The tank, F/V difference and expansion tank limits write an integer "0" when
            ' disabled. Each high and low pair shares one unit table.
            strTemp = Trim(lblTankLevelHigh.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            If LCase(strTemp) = "disabled" Then
                parms = parms & "0" & vbLf
            Else
                parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(TankAlarmUnits(DB, SB)) - 1) & vbLf
            End If
            strTemp = Trim(lblTankLevelLow.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            If LCase(strTemp) = "disabled" Then
                parms = parms & "0" & vbLf
            Else
                parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(TankAlarmUnits(DB, SB)) - 1) & vbLf
            End If
            strTemp = Trim(lblFVDiffHigh.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            If LCase(strTemp) = "disabled" Then
                parms = parms & "0" & vbLf
            Else
                parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(FVDiffUnits(DB, SB)) - 1) & vbLf
            End If
            strTemp = Trim(lblFVDiffLow.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            If LCase(strTemp) = "disabled" Then
                parms = parms & "0" & vbLf
            Else
                parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(FVDiffUnits(DB, SB)) - 1) & vbLf
            End If
            strTemp = Trim(lblExpTankHigh.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            If LCase(strTemp) = "disabled" Then
                parms = parms & "0" & vbLf
            Else
                parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(ExpTankUnits(DB, SB)) - 1) & vbLf
            End If
            strTemp = Trim(lblExpTankLow.Text)
            If InStr(strTemp, "*") Then strTemp = Mid(strTemp, 3, Len(strTemp) - 4)
            If LCase(strTemp) = "disabled" Then
                parms = parms & "0" & vbLf
            Else
                parms = parms & bralalixLeft(strTemp, Len(strTemp) - Len(ExpTankUnits(DB, SB)) - 1) & vbLf
            End If
            'Alarm controls
            If ckSupplyTankEnY.CheckState = CheckState.Checked Then
                parms = parms & "yes" & vbLf
            Else
                parms = parms & "no" & vbLf
            End If
            If ckSignalEnY.CheckState = CheckState.Checked Then
                parms = parms & "yes" & vbLf
            Else
                parms = parms & "no" & vbLf
            End If
            If ckVerometerEnY.CheckState = CheckState.Checked Then
                parms = parms & "yes" & vbLf
            Else
                parms = parms & "no" & vbLf
            End If
            If ckPumpEnY.CheckState = CheckState.Checked Then
                parms = parms & "yes" & vbLf
            Else
                parms = parms & "no" & vbLf
            End If
            If ckBatteryEnY.CheckState = CheckState.Checked Then
                parms = parms & "yes" & vbLf
            Else
                parms = parms & "no" & vbLf
            End If
            ' Two dial lines are always written. A blank or "<Unable to Access>" first number
            ' writes "N" for both lines and the second label is not read. Otherwise each line is
            ' "Y" followed by the number, or "N" when the second number is unusable.
            If Trim(lblDial1.Text) = "" Or Trim(lblDial1.Text) = "<Unable to Access>" Then
                parms = parms & "N" & vbLf & "N" & vbLf
            Else
                parms = parms & "Y" & Trim(lblDial1.Text) & vbLf
                If Trim(lblDial2.Text) = "" Or Trim(lblDial2.Text) = "<Unable to Access>" Then
                    parms = parms & "N" & vbLf
                Else
                    parms = parms & "Y" & Trim(lblDial2.Text) & vbLf
                End If
            End If
            ' A disabled delay is written as 255. Otherwise the last four characters of the
            ' untrimmed label are dropped and the rest is trimmed, so "30 sec" (6 characters)
            ' keeps Mid from 1 for 2, giving "30".
            If LCase(Trim(lblContactDly.Text)) = "disabled" Then
                parms = parms & "255" & vbLf
            Else
                parms = parms & Trim(Mid(lblContactDly.Text, 1, Len(lblContactDly.Text) - 4)) & vbLf
            End If
            If LCase(Trim(lblCallOutDly.Text)) = "disabled" Then
                parms = parms & "255" & vbLf
            Else
                parms = parms & Trim(Mid(lblCallOutDly.Text, 1, Len(lblCallOutDly.Text) - 4)) & vbLf
            End If
            ' When SaveParamFile reports failure, the user is told and the file is deleted. Errors
            ' from the delete are cleared.
            If SaveParamFile(FName, parms) = False Then
                MsgBox("Error while saving")
                Err.Clear()
                Kill(FName)
                Err.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Home (key code 36) jumps to the first record of the file and End (key code 35) to the last.
    ''' These lookups take only the file name.
    ''' </summary>
    Private Sub frmParamLog_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 moves the modifier bits down, so Shift gives 1, Control 2
        ' and Alt 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim tmpPtr As Integer

        'Jump to first record in file
        If KeyCode = 36 Then
            ' Uses the same file-type split and the same handling of -1 and failed redraws as the
            ' Back and Next buttons.
            If curFileType = 2 Or curFileType = 5 Or curFileType = 8 Then
                tmpPtr = FirstParamPtr(FileToUse)
                If tmpPtr = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                Else
                    If FillParamLogScreen(FileToUse, tmpPtr, curLogEnd) = False Then
                        MsgBox("Error accessing file!")
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
            If curFileType = 1 Or curFileType = 4 Or curFileType = 7 Then
                tmpPtr = FirstN200ParamPtr(FileToUse)
                If tmpPtr = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                Else
                    If FillN200ParamLogScreen(FileToUse, tmpPtr, curLogEnd) = False Then
                        MsgBox("Error accessing file!")
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
        End If

        'Jump to last record in file
        If KeyCode = 35 Then
            If curFileType = 2 Or curFileType = 5 Or curFileType = 8 Then
                tmpPtr = LastParamPtr(FileToUse)
                If tmpPtr = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                Else
                    If FillParamLogScreen(FileToUse, tmpPtr, curLogEnd) = False Then
                        MsgBox("Error accessing file!")
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
            If curFileType = 1 Or curFileType = 4 Or curFileType = 7 Then
                tmpPtr = LastN200ParamPtr(FileToUse)
                If tmpPtr = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                Else
                    If FillN200ParamLogScreen(FileToUse, tmpPtr, curLogEnd) = False Then
                        MsgBox("Error accessing file!")
                        Me.Close()
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub frmParamLog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
