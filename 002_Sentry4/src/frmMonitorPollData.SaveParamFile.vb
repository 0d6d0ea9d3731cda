' Saves the parameter values shown on this monitoring form to a .prm file chosen through a save
' dialog. After a name is picked, any existing file of that name is deleted. The values are then
' gathered into one string, one value per line ending in Chr(10), in a fixed order, and passed to
' SaveParamFile to be written. The model label sets two indexes, ChG and ChL, which pick the unit
' text to strip from each numeric label. Everything runs under On Error Resume Next, so a failure
' while reading values is checked once, just before the write.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMonitorPollData
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim FileToSave As String
        Dim ChG As Short
        Dim ChL As Short
        Dim PrmStr As String
        PrmStr = ""
        ' From here, a failing statement does not stop the method; Err keeps the error number, and
        ' the checks after the dialog, after Kill and before the write depend on it.
        On Error Resume Next
        cdiagFilesOpen.Filter = "Paramter Files (*.prm)|*.prm"
        cdiagFilesSave.Filter = "Paramter Files (*.prm)|*.prm"
        ' Both dialogs start in the prm folder under the application directory, and both use the
        ' same filter.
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
        cdiagFilesSave.OverwritePrompt = True
        cdiagFilesSave.ShowDialog()
        ' The open dialog only holds the chosen name here; because its FileName was set to ""
        ' above, a cancelled save dialog leaves it empty and the method exits.
        cdiagFilesOpen.FileName = cdiagFilesSave.FileName
        ' If error number 2 is set, it is cleared and nothing is deleted or saved.
        If Err.Number = 2 Then
            Err.Clear()
        ElseIf cdiagFilesOpen.FileName = "" Then
            Exit Sub
        Else
            'if file to save is not blank
            FileToSave = cdiagFilesOpen.FileName 'Set the file to save
            ' Any existing file is removed before the values are gathered; if there is none, the
            ' error from Kill is cleared at once so it cannot set off the check before the write.
            Kill(FileToSave)
            Err.Clear()
            ' Save parameters to the file
            Select Case bralalixLeft(lblModel.Text, 4) ' check channels
                Case "0000"
                    ' Str leaves a leading space for a positive number, so this line is written as
                    ' " 4".
                    PrmStr = Str(4) & Chr(10)
                    ChG = 4
                Case "6300" ' 1 if 1 chan
                    PrmStr = Str(1) & Chr(10)
                    ChG = 1
                Case "7300" ' 2 if 2 chan
                    PrmStr = Str(2) & Chr(10)
                    ChG = 2
                Case "8300" ' 3 if 3 chan
                    PrmStr = Str(3) & Chr(10)
                    ChG = 3
            End Select
            ' The second line is the gas or liquid and energy or mass code; if no case matches,
            ' ChL stays 0 and this line is left out.
            Select Case bralalixRight(lblModel.Text, 2) ' check gas and liq
                Case "GE" ' 1 for gas and energy
                    PrmStr = PrmStr & Str(1) & Chr(10)
                    ChL = 1
                Case "GM" ' 2 for gas and mass
                    PrmStr = PrmStr & Str(2) & Chr(10)
                    ChL = 2
                Case "LE" ' 3 for liquid and energy
                    PrmStr = PrmStr & Str(3) & Chr(10)
                    ChL = 3
                Case "LM" ' 4 for liquid and mass
                    PrmStr = PrmStr & Str(4) & Chr(10)
                    ChL = 4
            End Select

            ' The length passed is the label length minus the unit text length minus one, for the
            ' unit and the space before it; e.g. a 13-character label with 8-character units gives
            ' 4, so a value like "12.5" is kept.
            PrmStr = PrmStr & Trim(bralalixLeft(lblInjRateSet.Text, Len(lblInjRateSet.Text) _
                    - Len(InjRateUnits(ChG, ChL)) - 1)) & Chr(10)
            PrmStr = PrmStr & Trim(bralalixLeft(lblMaxGasFlow.Text, Len(lblMaxGasFlow.Text) _
                    - Len(MaxFlowUnits(ChG, ChL)) - 1)) & Chr(10)
            PrmStr = PrmStr & Trim(bralalixLeft(lblPumpDispSet.Text, Len(lblPumpDispSet.Text) _
                    - Len(PumpDispUnits(ChG, ChL)) - 1)) & Chr(10)
            PrmStr = PrmStr & Trim(bralalixLeft(lblOdorantDensity.Text, Len(lblOdorantDensity.Text) _
                    - Len(ChemDensityUnits(ChG, ChL)) - 1)) & Chr(10)
            PrmStr = PrmStr & Trim(bralalixLeft(lblFlowNoSig.Text, Len(lblFlowNoSig.Text) _
                    - Len(FlowNoSigUnits(ChG, ChL)) - 1)) & Chr(10)
            ' A label reading "disabled" (any case, trimmed) is written as "0.0" instead of a
            ' number, for this and the next three settings.
            If Trim(LCase(lblLoFlowSO.Text)) = "disabled" Then
                PrmStr = PrmStr & "0.0" & Chr(10)
            Else : PrmStr = PrmStr & Trim(bralalixLeft(lblLoFlowSO.Text, Len(lblLoFlowSO.Text) _
                        - Len(LowFlowSOUnits(ChG, ChL)) - 1)) & Chr(10)
            End If
            If Trim(LCase(lblOdorantOutPulse.Text)) = "disabled" Then
                PrmStr = PrmStr & "0.0" & Chr(10)
            Else : PrmStr = PrmStr & Trim(bralalixLeft(lblOdorantOutPulse.Text, Len(lblOdorantOutPulse.Text) _
                    - Len(OdorantOutputUnits(ChG, ChL)) - 1)) & Chr(10)
            End If
            If Trim(LCase(lblPropToTimeRate.Text)) = "disabled" Then
                PrmStr = PrmStr & "0.0" & Chr(10)
            Else : PrmStr = PrmStr & Trim(bralalixLeft(lblPropToTimeRate.Text, Len(lblPropToTimeRate.Text) _
                    - Len(TimePerStrokeUnits(ChG, ChL)) - 1)) & Chr(10)
            End If
            If Trim(LCase(lblMaxStrokeTime.Text)) = "disabled" Then
                PrmStr = PrmStr & "0.0" & Chr(10)
            Else : PrmStr = PrmStr & Trim(bralalixLeft(lblMaxStrokeTime.Text, Len(lblMaxStrokeTime.Text) _
                    - Len(MaxTimeStrokeUnits(ChG, ChL)) - 1)) & Chr(10)
            End If
            ' The tank, flow difference and expansion tank limits write a plain "0" when disabled,
            ' not "0.0".
            If Trim(LCase(lblOdorTankHi.Text)) = "disabled" Then
                PrmStr = PrmStr & "0" & Chr(10)
            Else : PrmStr = PrmStr & Trim(bralalixLeft(lblOdorTankHi.Text, Len(lblOdorTankHi.Text) _
                    - Len(TankAlarmUnits(ChG, ChL)) - 1)) & Chr(10)
            End If
            If Trim(LCase(lblOdorTankLo.Text)) = "disabled" Then
                PrmStr = PrmStr & "0" & Chr(10)
            Else : PrmStr = PrmStr & Trim(bralalixLeft(lblOdorTankLo.Text, Len(lblOdorTankLo.Text) _
                    - Len(TankAlarmUnits(ChG, ChL)) - 1)) & Chr(10)
            End If
            If Trim(LCase(lblFVDiffHi.Text)) = "disabled" Then
                PrmStr = PrmStr & "0" & Chr(10)
            Else : PrmStr = PrmStr & Trim(bralalixLeft(lblFVDiffHi.Text, Len(lblFVDiffHi.Text) _
                    - Len(FVDiffUnits(ChG, ChL)) - 1)) & Chr(10)
            End If
            If Trim(LCase(lblFVDiffLo.Text)) = "disabled" Then
                PrmStr = PrmStr & "0" & Chr(10)
            Else : PrmStr = PrmStr & Trim(bralalixLeft(lblFVDiffLo.Text, Len(lblFVDiffLo.Text) _
                    - Len(FVDiffUnits(ChG, ChL)) - 1)) & Chr(10)
            End If
            If Trim(LCase(lblExpTankHi.Text)) = "disabled" Then
                PrmStr = PrmStr & "0" & Chr(10)
            Else : PrmStr = PrmStr & Trim(bralalixLeft(lblExpTankHi.Text, Len(lblExpTankHi.Text) _
                    - Len(ExpTankUnits(ChG, ChL)) - 1)) & Chr(10)
            End If
            If Trim(LCase(lblExpTankLo.Text)) = "disabled" Then
                PrmStr = PrmStr & "0" & Chr(10)
            Else : PrmStr = PrmStr & Trim(bralalixLeft(lblExpTankLo.Text, Len(lblExpTankLo.Text) _
                    - Len(ExpTankUnits(ChG, ChL)) - 1)) & Chr(10)
            End If
            ' tank enable
            If ckTankEnY.CheckState = System.Windows.Forms.CheckState.Checked Then
                ' The five enable flags follow in a fixed order, tank, signal, verification, pump,
                ' battery, each written as "yes" or "no".
                PrmStr = PrmStr & "yes" & Chr(10)
            Else : PrmStr = PrmStr & "no" & Chr(10)
            End If
            ' signal enable
            If ckSigEnY.CheckState = System.Windows.Forms.CheckState.Checked Then
                PrmStr = PrmStr & "yes" & Chr(10)
            Else : PrmStr = PrmStr & "no" & Chr(10)
            End If
            ' verification enable
            If ckVerEnY.CheckState = System.Windows.Forms.CheckState.Checked Then
                PrmStr = PrmStr & "yes" & Chr(10)
            Else : PrmStr = PrmStr & "no" & Chr(10)
            End If
            ' pump enable
            If ckPumpEnY.CheckState = System.Windows.Forms.CheckState.Checked Then
                PrmStr = PrmStr & "yes" & Chr(10)
            Else : PrmStr = PrmStr & "no" & Chr(10)
            End If
            ' battery enable
            If ckBatteryEnY.CheckState = System.Windows.Forms.CheckState.Checked Then
                PrmStr = PrmStr & "yes" & Chr(10)
            Else : PrmStr = PrmStr & "no" & Chr(10)
            End If
            ' Two dial lines are always written; a blank or "<Unable to Access>" first number
            ' writes "N" for both, so the second number is then ignored.
            If Trim(lblDial1.Text) = "" Or Trim(lblDial1.Text) = "<Unable to Access>" Then
                PrmStr = PrmStr & "N" & Chr(10) & "N" & Chr(10)
            Else : PrmStr = PrmStr & "Y" & Trim(lblDial1.Text) & Chr(10)
                If Trim(lblDial2.Text) = "" Or Trim(lblDial2.Text) = "<Unable to Access>" Then
                    PrmStr = PrmStr & "N" & Chr(10)
                Else : PrmStr = PrmStr & "Y" & Trim(lblDial2.Text) & Chr(10)
                End If
            End If
            ' A disabled delay is written as "255"; otherwise the last four characters are
            ' dropped, e.g. a 6-character label keeps its first two.
            If LCase(Trim(lblContactDelay.Text)) = "disabled" Then
                PrmStr = PrmStr & "255" & Chr(10)
            Else : PrmStr = PrmStr & Trim(Mid(lblContactDelay.Text, 1, Len(lblContactDelay.Text) - 4)) & Chr(10)
            End If
            If LCase(Trim(lblCallOutDelay.Text)) = "disabled" Then
                PrmStr = PrmStr & "255" & Chr(10)
            Else : PrmStr = PrmStr & Trim(Mid(lblCallOutDelay.Text, 1, Len(lblCallOutDelay.Text) - 4)) & Chr(10)
            End If
            ' If any value above could not be read, nothing is written.
            If Err.Number <> 0 Then
                ' Reached when any read above failed, e.g. a label shorter than its unit text
                ' giving a negative length.
                MsgBox("Error while saving")
                Err.Clear()
                Exit Sub
            End If
            ' If SaveParamFile reports failure, the file is deleted again so no partial file is
            ' left, and any error from that Kill is cleared.
            If SaveParamFile(FileToSave, PrmStr) = False Then
                MsgBox("Error while saving")
                Err.Clear()
                Kill(FileToSave)
                Err.Clear()
            End If
        End If
    End Sub
End Class
