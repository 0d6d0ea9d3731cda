' Packs the parameter values shown on frmParamEdit into one data string, stores it with
' SetAssocData, queues message code 13 and closes. While this form is open, its Load handler sets
' frmParamEdit.Popup and disables that form's parameter text boxes and enable check boxes.
' FormClosing undoes this, closes frmParamEdit and activates frmMain. The string has a fixed
' order: a flag byte, then the mdlParameters strings in call order, then 64 bytes of dial data,
' then two delay byte pairs. Both buttons end in Me.Close, so the FormClosing clean-up runs on
' either path.
Option Strict On
Option Explicit On

Friend Class frmWriteParams

    Dim Counter As Short

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds StrBuff in device order and queues it only if both delay checks pass. An out-of-range
    ''' delay shows a message and leaves the sub before SetAssocData, so nothing is queued and the
    ''' form stays open.
    ''' </summary>
    Private Sub cmdContinue_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdContinue.Click

        Dim StrBuff As String
        Dim BuffPtr As Short
        Dim FillLen, DialLen As Short
        Dim BitVal As Integer
        Dim MessageCode As Short
        Dim DelayVal As Integer

        With frmParamEdit

            'now compile single block of data
            'SignalEnab, SupplyTankEnab, VerometerEnab, PumpEnab, BatteryEnab
            BitVal = 0
            ' The bits come from the "N" check boxes. For example, with SupplyTankEnN and PumpEnN
            ' checked, BitVal = &H10 Or &H2 = &H12, and it is sent as the single character
            ' Chr(18).
            If .ckSupplyTankEnN.CheckState = CheckState.Checked Then BitVal = BitVal Or &H10
            If .ckSignalEnN.CheckState = CheckState.Checked Then BitVal = BitVal Or &H8
            If .ckVerometerEnN.CheckState = CheckState.Checked Then BitVal = BitVal Or &H4
            If .ckPumpEnN.CheckState = CheckState.Checked Then BitVal = BitVal Or &H2
            If .ckBatteryEnN.CheckState = CheckState.Checked Then BitVal = BitVal Or &H1
            StrBuff = CStr(Chr(BitVal))

            ' Every conversion gets the same unit type and mode from updnUType and updnUMode. Val
            ' reads only the leading numeric part of the text, so text with no leading number
            ' becomes 0.
            StrBuff += mdlParameters.InjRateString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(CStr(Val(.txtInjRate.Text))))

            'now add remaining parameters
            StrBuff += mdlParameters.PumpDispString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtPumpDisp.Text)))

            StrBuff += mdlParameters.ChemDensityString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtChemDensity.Text)))

            StrBuff += mdlParameters.MaxFlowString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtMaxGasFlow.Text)))

            'If disabled, set max flow to zero
            If Trim(LCase(.txtLowFlowSO.Text)) = "disabled" Then
                ' Text is trimmed and lower-cased, so "Disabled" or " DISABLED " also sends 0
                ' instead of a parsed value.
                StrBuff += mdlParameters.LowFlowSOString(CShort(.updnUType.Value), CShort(.updnUMode.Value), 0)
            Else
                StrBuff += mdlParameters.LowFlowSOString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng((Val(.txtLowFlowSO.Text))))
            End If

            StrBuff += mdlParameters.FlowNoSigString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng((Val(.txtFlowNoSig.Text))))

            'if disabled, set time stroke to zero
            If Trim(LCase(.txtMaxTimeStroke.Text)) = "disabled" Then
                StrBuff += mdlParameters.MaxTimeStrokeString(CShort(.updnUType.Value), CShort(.updnUMode.Value), 0)
            Else
                StrBuff += mdlParameters.MaxTimeStrokeString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtMaxTimeStroke.Text)))
            End If

            StrBuff += mdlParameters.OdorantOutputString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtOdorLbPP.Text)))

            'if disabled, set time per stroke to zero
            If Trim(LCase(.txtTimePerStroke.Text)) = "disabled" Then
                StrBuff += mdlParameters.TimePerStrokeString(CShort(.updnUType.Value), CShort(.updnUMode.Value), 0)
            Else
                StrBuff += mdlParameters.TimePerStrokeString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtTimePerStroke.Text)))
            End If

            'if disabled, set alarm value to zero
            If Trim(LCase(.txtTankAlarmLow.Text)) = "disabled" Then
                ' The same TankAlarmString call is used for low and high. Only their order, low
                ' first, tells the receiver which value is which.
                StrBuff += mdlParameters.TankAlarmString(CShort(.updnUType.Value), CShort(.updnUMode.Value), 0)
            Else
                StrBuff += mdlParameters.TankAlarmString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtTankAlarmLow.Text)))
            End If

            'if disabled, set alarm value to zero
            If Trim(LCase(.txtTankAlarmHigh.Text)) = "disabled" Then
                StrBuff += mdlParameters.TankAlarmString(CShort(.updnUType.Value), CShort(.updnUMode.Value), 0)
            Else
                StrBuff += mdlParameters.TankAlarmString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtTankAlarmHigh.Text)))
            End If

            'if disabled, set alarm value to zero
            If Trim(LCase(.txtExpTankLow.Text)) = "disabled" Then
                ' Low is appended before high, as with the tank alarms.
                StrBuff += mdlParameters.ExpTankString(CShort(.updnUType.Value), CShort(.updnUMode.Value), 0)
            Else
                StrBuff += mdlParameters.ExpTankString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtExpTankLow.Text)))
            End If

            'if disabled, set alarm value to zero
            If Trim(LCase(.txtExpTankHigh.Text)) = "disabled" Then
                StrBuff += mdlParameters.ExpTankString(CShort(.updnUType.Value), CShort(.updnUMode.Value), 0)
            Else
                StrBuff += mdlParameters.ExpTankString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtExpTankHigh.Text)))
            End If

            'if disabled, set alarm value to zero
            If Trim(LCase(.txtFVDiffLow.Text)) = "disabled" Then
                ' Low is appended before high, as with the tank alarms.
                StrBuff += mdlParameters.FVDiffString(CShort(.updnUType.Value), CShort(.updnUMode.Value), 0)
            Else
                StrBuff += mdlParameters.FVDiffString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtFVDiffLow.Text)))
            End If

            'if disabled, set alarm value to zero
            If Trim(LCase(.txtFVDiffHigh.Text)) = "disabled" Then
                StrBuff += mdlParameters.FVDiffString(CShort(.updnUType.Value), CShort(.updnUMode.Value), 0)
            Else
                StrBuff += mdlParameters.FVDiffString(CShort(.updnUType.Value), CShort(.updnUMode.Value), CSng(Val(.txtFVDiffHigh.Text)))
            End If

            'DIAL 1 BUFFER		' Total length of dial 1 buffer (3 bytes for MID)
            'All strings need to be a set total length with 0x0003 for the length of the
            ' character data, two bytes representing the ASCII char data, and 0x0000 for null filler
            ' (MID)(data)(null filler)
            '3 byte version total length:  32, 32, 3, 3.
            If Trim(.txtDial1.Text) = "" Then
                'fill in blank if zero length data string indicating no valid data
                For BuffPtr = 1 To 64
                    ' A blank dial 1 gives 64 nulls, filling both 32-byte slots. Dial 2 is then
                    ' not read at all.
                    StrBuff += vbNullChar
                Next
            Else
                'Send MID followed by stored data
                DialLen = CShort(Len(Trim(.txtDial1.Text)))
                ' Each slot starts with the Chr(3) marker, followed by the trimmed text.
                StrBuff = StrBuff & Chr(&H3S) & Trim(.txtDial1.Text)

                'Send filler space to total 32 bytes
                FillLen = CShort(DialLen + 1)             ' plus one for the length byte
                ' The loop adds 31 - DialLen nulls, so the slot is 1 + DialLen + (31 - DialLen) =
                ' 32 bytes. For "5551234" (7 characters), FillLen is 8, the loop runs 8 to 31 and
                ' adds 24 nulls, giving 1 + 7 + 24 = 32. At 31 or more characters the loop does
                ' not run, and the slot is 1 + DialLen bytes.
                For BuffPtr = FillLen To 31
                    StrBuff += vbNullChar
                Next BuffPtr

                'Redial 2
                If Trim(.txtDial2.Text) = "" Then
                    ' A blank dial 2 still takes its full 32 bytes, so the bytes after it stay at
                    ' the same offsets.
                    For BuffPtr = 1 To 32
                        StrBuff += vbNullChar
                    Next
                Else
                    'Send MID followed by ASCII data
                    DialLen = CShort(Len(Trim(.txtDial2.Text)))
                    StrBuff = StrBuff & Chr(&H3S) & Trim(.txtDial2.Text)

                    'Send filler space to total 32 bytes
                    FillLen = CShort(DialLen + 1)             ' plus one for the length byte
                    For BuffPtr = FillLen To 31
                        StrBuff += vbNullChar
                    Next BuffPtr
                End If

            End If

            'Contact and call out delays (null byte plus one value byte each)
            If Not .txtCallOutDelay.Enabled Then
                ' When the call out delay box is disabled, both delays are sent as null plus &HFF.
                ' Neither text box is read.
                StrBuff += vbNullChar & Chr(&HFFS) & vbNullChar & Chr(&HFFS)
            Else
                If LCase(Trim(.txtContactDelay.Text)) = "disabled" Then
                    ' "disabled" is sent as the value byte &HFF, as in the disabled-box case.
                    StrBuff += vbNullChar & Chr(&HFFS)
                Else
                    ' CInt rounds the value from Val, so "12.6" becomes 13. The 0 to 255 check
                    ' keeps Chr(DelayVal) to one byte.
                    DelayVal = CInt(Val(.txtContactDelay.Text))
                    If DelayVal < 0 OrElse DelayVal > 255 Then
                        MsgBox("Contact delay must be from 0 to 255.", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    StrBuff += vbNullChar & Chr(DelayVal)
                End If

                If LCase(Trim(.txtCallOutDelay.Text)) = "disabled" Then
                    StrBuff += vbNullChar & Chr(&HFFS)
                Else
                    ' This check runs after the contact delay has already been appended. A failure
                    ' here still exits before anything is queued, because StrBuff is only local.
                    DelayVal = CInt(Val(.txtCallOutDelay.Text))
                    If DelayVal < 0 OrElse DelayVal > 255 Then
                        MsgBox("Call out delay must be from 0 to 255.", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    StrBuff += vbNullChar & Chr(DelayVal)
                End If
            End If

        End With

        'Set associated data string and add command to queue
        SetAssocData(StrBuff)

        'Trigger write command to the queue - dialog is activated from mdlParamOperations
        MessageCode = 13
        ' SetAssocData runs just before this, so the packed string is already stored when code 13
        ' is queued.
        AddCommandToQueue(MessageCode)

        DisableCommButtons()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets Popup and disables every value input on frmParamEdit while this form is open.
    ''' FormClosing reverses each of these settings.
    ''' </summary>
    Private Sub frmWriteParams_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

        frmParamEdit.Popup = True

        With frmParamEdit

            .txtInjRate.Enabled = False
            .txtMaxGasFlow.Enabled = False
            .txtPumpDisp.Enabled = False
            .txtChemDensity.Enabled = False
            .txtFlowNoSig.Enabled = False
            .txtLowFlowSO.Enabled = False
            .txtOdorLbPP.Enabled = False
            .txtTimePerStroke.Enabled = False
            .txtMaxTimeStroke.Enabled = False
            .txtTankAlarmHigh.Enabled = False
            .txtTankAlarmLow.Enabled = False
            .txtFVDiffHigh.Enabled = False
            .txtFVDiffLow.Enabled = False
            .txtExpTankHigh.Enabled = False
            .txtExpTankLow.Enabled = False
            .ckSupplyTankEnY.Enabled = False
            .ckSupplyTankEnN.Enabled = False
            .ckSignalEnY.Enabled = False
            .ckSignalEnN.Enabled = False
            .ckVerometerEnY.Enabled = False
            .ckVerometerEnN.Enabled = False
            .ckPumpEnY.Enabled = False
            .ckPumpEnN.Enabled = False
            .ckBatteryEnY.Enabled = False
            .ckBatteryEnN.Enabled = False

        End With

    End Sub

    ''' <summary>
    ''' Restores what Load changed, then closes frmParamEdit and brings frmMain forward. It runs
    ''' after both Cancel and Continue.
    ''' </summary>
    Private Sub frmWriteParams_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancel is copied here and written back unchanged at the end, so this handler never stops
        ' the close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        'Unload the param edit window
        frmParamEdit.Popup = False

        With frmParamEdit

            .txtInjRate.Enabled = True
            .txtMaxGasFlow.Enabled = True
            .txtPumpDisp.Enabled = True
            .txtChemDensity.Enabled = True
            .txtFlowNoSig.Enabled = True
            .txtLowFlowSO.Enabled = True
            .txtOdorLbPP.Enabled = True
            .txtTimePerStroke.Enabled = True
            .txtMaxTimeStroke.Enabled = True
            .txtTankAlarmHigh.Enabled = True
            .txtTankAlarmLow.Enabled = True
            .txtFVDiffHigh.Enabled = True
            .txtFVDiffLow.Enabled = True
            .txtExpTankHigh.Enabled = True
            .txtExpTankLow.Enabled = True
            .ckSupplyTankEnY.Enabled = True
            .ckSupplyTankEnN.Enabled = True
            .ckSignalEnY.Enabled = True
            .ckSignalEnN.Enabled = True
            .ckVerometerEnY.Enabled = True
            .ckVerometerEnN.Enabled = True
            .ckPumpEnY.Enabled = True
            .ckPumpEnN.Enabled = True
            .ckBatteryEnY.Enabled = True
            .ckBatteryEnN.Enabled = True

        End With

        ' Closing the edit form here means both Cancel and Continue also dismiss frmParamEdit.
        frmParamEdit.Close()
        frmMain.Activate()

        eventArgs.Cancel = Cancel

    End Sub

End Class
