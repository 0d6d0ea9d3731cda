Partial Friend Class frmParamEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Normalises the entry when focus leaves. Text that is neither "disabled" nor numeric is left
    ''' exactly as typed, so code reading these fields later must still cope with it.
    ''' </summary>
    Private Sub txtExpTankHigh_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExpTankHigh.Leave
        ' sTemp holds the trimmed entry, so every test below runs on it while the control's Text
        ' is overwritten in place. For example, typed "abc" is neither "disabled" nor numeric, so
        ' it falls through both branches and stays as typed.
        Dim sTemp As String

        ' Trim drops the surrounding spaces, so entries like " 0 " or "disabled " still match the
        ' tests below.
        sTemp = Trim(txtExpTankHigh.Text)

        ' The match ignores case, so "DISABLED" or "disabled" is rewritten to the single spelling
        ' "Disabled".
        If LCase(sTemp) = "disabled" Then
            ' Each Leave handler that accepts "disabled" writes back this exact spelling. Code
            ' that later compares these fields therefore has only one form of the word to expect.
            txtExpTankHigh.Text = "Disabled"
        ElseIf IsNumeric(sTemp) Then
            ' The format depends on both scrollbars. The High and Low expansion tank fields share
            ' ExpTankFormat, so they always show the same format.
            txtExpTankHigh.Text = bralalixFormat(sTemp, ExpTankFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
            ' This tests the formatted text, not the typed value, so any entry whose formatted
            ' form reads as zero is shown as "Disabled". For example, "0" and "0.0" both end up as
            ' "Disabled".
            If Val(txtExpTankHigh.Text) = 0 Then
                ' Only a formatted value equal to zero is replaced. A negative entry such as "-5"
                ' is not zero, so it stays as a formatted number.
                txtExpTankHigh.Text = "Disabled"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each Enter handler in this class works the same way. When focus arrives, the whole contents
    ''' are selected, so the first keystroke replaces the old value. When Popup is true, it beeps
    ''' instead and leaves the caret wherever focus placed it.
    ''' </summary>
    Private Sub txtExpTankLow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExpTankLow.Enter

        ' Returning here only skips select-all. Focus still moves into the field.
        If Popup Then Beep() : Exit Sub

        ' An empty field has nothing to select, so its selection is left as it is.
        If Len(txtExpTankLow.Text) > 0 Then
            ' SelectionStart is set before SelectionLength, so the length is counted from the
            ' first character. For example, "12.5" gives start 0 and length 4, which covers the
            ' whole text.
            txtExpTankLow.SelectionStart = 0
            txtExpTankLow.SelectionLength = Len(txtExpTankLow.Text)
        End If

    End Sub

    ''' <summary>
    ''' This is the low-limit twin of txtExpTankHigh_Leave, with the same steps and the same
    ''' ExpTankFormat call. The two expansion tank fields therefore format and fall back to
    ''' "Disabled" in the same way.
    ''' </summary>
    Private Sub txtExpTankLow_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExpTankLow.Leave
        Dim sTemp As String

        sTemp = Trim(txtExpTankLow.Text)

        If LCase(sTemp) = "disabled" Then
            txtExpTankLow.Text = "Disabled"
        ElseIf IsNumeric(sTemp) Then
            ' CShort rounds each control value to a Short before ExpTankFormat receives it. Both
            ' values are read at the moment focus leaves, so the format follows the current
            ' settings of updnUType and updnUMode.
            txtExpTankLow.Text = bralalixFormat(sTemp, ExpTankFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
            If Val(txtExpTankLow.Text) = 0 Then
                txtExpTankLow.Text = "Disabled"
            End If
        End If
    End Sub

    ''' <summary>
    ''' This uses the same select-all-on-entry pattern as txtExpTankLow_Enter, and the same Popup
    ''' beep guard.
    ''' </summary>
    Private Sub txtFlowNoSig_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFlowNoSig.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtFlowNoSig.Text) > 0 Then
            txtFlowNoSig.SelectionStart = 0
            txtFlowNoSig.SelectionLength = Len(txtFlowNoSig.Text)
        End If

    End Sub

    ''' <summary>
    ''' Only numeric entries are rewritten here. Anything else, including an empty field, is left
    ''' untouched.
    ''' </summary>
    Private Sub txtFlowNoSig_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFlowNoSig.Leave
        Dim sTemp As String

        sTemp = Trim(txtFlowNoSig.Text)

        ' This field has no "Disabled" handling. Zero stays a formatted number, and typed
        ' "disabled" is not numeric, so it stays exactly as typed.
        If IsNumeric(sTemp) Then
            ' This field is formatted only when focus leaves it. If updnUType or updnUMode changes
            ' afterwards, the text already shown keeps its old format until the field is left
            ' again.
            txtFlowNoSig.Text = bralalixFormat(sTemp, FlowNoSigFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
        End If

    End Sub

    Private Sub txtFVDiffHigh_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFVDiffHigh.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtFVDiffHigh.Text) > 0 Then
            txtFVDiffHigh.SelectionStart = 0
            txtFVDiffHigh.SelectionLength = Len(txtFVDiffHigh.Text)
        End If

    End Sub

    ''' <summary>
    ''' The FVDiff high limit follows the pattern of the expansion tank handlers. It accepts
    ''' "disabled" in any case and shows a formatted zero as "Disabled".
    ''' </summary>
    Private Sub txtFVDiffHigh_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFVDiffHigh.Leave
        Dim sTemp As String

        sTemp = Trim(txtFVDiffHigh.Text)

        If LCase(sTemp) = "disabled" Then
            txtFVDiffHigh.Text = "Disabled"
        ElseIf IsNumeric(sTemp) Then
            ' FVDiffFormat serves both the High and Low differential fields, which keeps their
            ' formats in step.
            txtFVDiffHigh.Text = bralalixFormat(sTemp, FVDiffFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
            ' The zero check reads the text that was just formatted, so it sees the same value the
            ' user sees.
            If Val(txtFVDiffHigh.Text) = 0 Then
                txtFVDiffHigh.Text = "Disabled"
            End If
        End If
    End Sub

    Private Sub txtFVDiffLow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFVDiffLow.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtFVDiffLow.Text) > 0 Then
            txtFVDiffLow.SelectionStart = 0
            txtFVDiffLow.SelectionLength = Len(txtFVDiffLow.Text)
        End If

    End Sub

    ''' <summary>
    ''' This is the low-limit counterpart of txtFVDiffHigh_Leave, and it uses the same FVDiffFormat.
    ''' </summary>
    Private Sub txtFVDiffLow_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFVDiffLow.Leave
        Dim sTemp As String

        sTemp = Trim(txtFVDiffLow.Text)

        If LCase(sTemp) = "disabled" Then
            txtFVDiffLow.Text = "Disabled"
        ElseIf IsNumeric(sTemp) Then
            txtFVDiffLow.Text = bralalixFormat(sTemp, FVDiffFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
            ' As with the high limit, a typed zero ends up as the word "Disabled" rather than a
            ' number.
            If Val(txtFVDiffLow.Text) = 0 Then
                txtFVDiffLow.Text = "Disabled"
            End If
        End If

    End Sub

    ''' <summary>
    ''' This uses the same select-all-on-entry pattern, with the Popup beep guard.
    ''' </summary>
    Private Sub txtInjRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInjRate.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtInjRate.Text) > 0 Then
            txtInjRate.SelectionStart = 0
            txtInjRate.SelectionLength = Len(txtInjRate.Text)
        End If

    End Sub

    ''' <summary>
    ''' Injection rate is only ever a formatted number or the raw typed text. This handler never
    ''' writes "Disabled" into it.
    ''' </summary>
    Private Sub txtInjRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInjRate.Leave
        Dim sTemp As String

        sTemp = Trim(txtInjRate.Text)

        ' Like txtFlowNoSig, this entry cannot be switched off, so zero is kept as a number.
        If IsNumeric(sTemp) Then
            ' InjRateFormat is picked from both control values at the moment focus leaves.
            txtInjRate.Text = bralalixFormat(sTemp, InjRateFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
        End If

    End Sub

    Private Sub txtLowFlowSO_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLowFlowSO.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtLowFlowSO.Text) > 0 Then
            txtLowFlowSO.SelectionStart = 0
            txtLowFlowSO.SelectionLength = Len(txtLowFlowSO.Text)
        End If

    End Sub

    ''' <summary>
    ''' The low-flow shutoff handler uses the full pattern: trim, match "disabled" in any case,
    ''' format numbers, then turn a zero into "Disabled".
    ''' </summary>
    Private Sub txtLowFlowSO_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLowFlowSO.Leave
        Dim sTemp As String

        sTemp = Trim(txtLowFlowSO.Text)

        If LCase(sTemp) = "disabled" Then
            txtLowFlowSO.Text = "Disabled"
        ElseIf IsNumeric(sTemp) Then
            ' Here a zero low-flow shutoff means the shutoff is off, and the field shows
            ' "Disabled".
            txtLowFlowSO.Text = bralalixFormat(sTemp, LowFlowSOFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
            If Val(txtLowFlowSO.Text) = 0 Then
                txtLowFlowSO.Text = "Disabled"
            End If
        End If

    End Sub

    ''' <summary>
    ''' This uses the same select-all-on-entry pattern as the other fields.
    ''' </summary>
    Private Sub txtMaxGasFlow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxGasFlow.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtMaxGasFlow.Text) > 0 Then
            txtMaxGasFlow.SelectionStart = 0
            txtMaxGasFlow.SelectionLength = Len(txtMaxGasFlow.Text)
        End If

    End Sub

    ''' <summary>
    ''' Maximum gas flow accepts numbers only. Typed "disabled" is not numeric, so it stays exactly
    ''' as typed.
    ''' </summary>
    Private Sub txtMaxGasFlow_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxGasFlow.Leave
        Dim sTemp As String

        sTemp = Trim(txtMaxGasFlow.Text)

        ' The same rule applies to maximum gas flow: it has no "Disabled" state.
        If IsNumeric(sTemp) Then
            ' Only MaxFlowFormat decides how the maximum gas flow value looks.
            txtMaxGasFlow.Text = bralalixFormat(sTemp, MaxFlowFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
        End If

    End Sub

    Private Sub txtMaxTimeStroke_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxTimeStroke.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtMaxTimeStroke.Text) > 0 Then
            txtMaxTimeStroke.SelectionStart = 0
            txtMaxTimeStroke.SelectionLength = Len(txtMaxTimeStroke.Text)
        End If

    End Sub

    ''' <summary>
    ''' Unlike maximum gas flow, the maximum time per stroke can be switched off. A formatted zero
    ''' or a typed "disabled" both end as "Disabled".
    ''' </summary>
    Private Sub txtMaxTimeStroke_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxTimeStroke.Leave
        Dim sTemp As String

        sTemp = Trim(txtMaxTimeStroke.Text)

        If LCase(sTemp) = "disabled" Then
            txtMaxTimeStroke.Text = "Disabled"
        ElseIf IsNumeric(sTemp) Then
            ' MaxTimeStrokeFormat is a separate lookup from TimePerStrokeFormat, so these two
            ' stroke fields may show different formats for the same control settings.
            txtMaxTimeStroke.Text = bralalixFormat(sTemp, MaxTimeStrokeFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
            If Val(txtMaxTimeStroke.Text) = 0 Then
                txtMaxTimeStroke.Text = "Disabled"
            End If
        End If

    End Sub

    ''' <summary>
    ''' This uses the same select-all-on-entry pattern, with the Popup beep guard.
    ''' </summary>
    Private Sub txtOdorLbPP_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOdorLbPP.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtOdorLbPP.Text) > 0 Then
            txtOdorLbPP.SelectionStart = 0
            txtOdorLbPP.SelectionLength = Len(txtOdorLbPP.Text)
        End If

    End Sub

    ''' <summary>
    ''' The odorant output field uses the full Disabled-aware pattern.
    ''' </summary>
    Private Sub txtOdorLbPP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOdorLbPP.Leave

        Dim sTemp As String

        sTemp = Trim(txtOdorLbPP.Text)

        If LCase(sTemp) = "disabled" Then
            txtOdorLbPP.Text = "Disabled"
        ElseIf IsNumeric(sTemp) Then
            ' The format comes from OdorantOutputFormat, not from a lookup named after the field.
            ' Anyone changing this field's format must change that call.
            txtOdorLbPP.Text = bralalixFormat(sTemp, OdorantOutputFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
            If Val(txtOdorLbPP.Text) = 0 Then
                txtOdorLbPP.Text = "Disabled"
            End If
        End If

    End Sub

    ''' <summary>
    ''' This uses the same select-all-on-entry pattern as the other fields.
    ''' </summary>
    Private Sub txtPumpDisp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPumpDisp.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtPumpDisp.Text) > 0 Then
            txtPumpDisp.SelectionStart = 0
            txtPumpDisp.SelectionLength = Len(txtPumpDisp.Text)
        End If

    End Sub

    ''' <summary>
    ''' Non-numeric text, including "disabled", is left as typed here.
    ''' </summary>
    Private Sub txtPumpDisp_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPumpDisp.Leave
        Dim sTemp As String

        sTemp = Trim(txtPumpDisp.Text)

        ' Pump displacement also has no "Disabled" state, so zero stays a formatted number.
        If IsNumeric(sTemp) Then
            ' PumpDispFormat is called with the same two converted control values as every other
            ' format lookup in this class.
            txtPumpDisp.Text = bralalixFormat(sTemp, PumpDispFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
        End If

    End Sub

    ''' <summary>
    ''' This uses the same select-all-on-entry pattern, with the Popup beep guard.
    ''' </summary>
    Private Sub txtTankAlarmHigh_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTankAlarmHigh.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtTankAlarmHigh.Text) > 0 Then
            txtTankAlarmHigh.SelectionStart = 0
            txtTankAlarmHigh.SelectionLength = Len(txtTankAlarmHigh.Text)
        End If

    End Sub

    ''' <summary>
    ''' The tank alarm high limit accepts "disabled" in any case, or a number that is formatted and
    ''' turned into "Disabled" when it reads as zero.
    ''' </summary>
    Private Sub txtTankAlarmHigh_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTankAlarmHigh.Leave

        Dim sTemp As String

        sTemp = Trim(txtTankAlarmHigh.Text)

        If LCase(sTemp) = "disabled" Then
            txtTankAlarmHigh.Text = "Disabled"
        ElseIf IsNumeric(sTemp) Then
            ' TankAlarmFormat is shared with txtTankAlarmLow, so both alarm limits show the same
            ' format.
            txtTankAlarmHigh.Text = bralalixFormat(sTemp, TankAlarmFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
            ' For example, "0" is formatted with TankAlarmFormat, Val of the result is 0, and the
            ' field then reads "Disabled".
            If Val(txtTankAlarmHigh.Text) = 0 Then
                txtTankAlarmHigh.Text = "Disabled"
            End If
        End If

    End Sub

    Private Sub txtTankAlarmLow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTankAlarmLow.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtTankAlarmLow.Text) > 0 Then
            txtTankAlarmLow.SelectionStart = 0
            txtTankAlarmLow.SelectionLength = Len(txtTankAlarmLow.Text)
        End If

    End Sub

    ''' <summary>
    ''' This is the low-limit counterpart of txtTankAlarmHigh_Leave, and it uses the same
    ''' TankAlarmFormat call.
    ''' </summary>
    Private Sub txtTankAlarmLow_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTankAlarmLow.Leave
        Dim sTemp As String

        sTemp = Trim(txtTankAlarmLow.Text)

        If LCase(sTemp) = "disabled" Then
            txtTankAlarmLow.Text = "Disabled"
        ElseIf IsNumeric(sTemp) Then
            ' Sharing TankAlarmFormat here means both alarm limits round to the same precision for
            ' a given pair of control settings.
            txtTankAlarmLow.Text = bralalixFormat(sTemp, TankAlarmFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
            If Val(txtTankAlarmLow.Text) = 0 Then
                txtTankAlarmLow.Text = "Disabled"
            End If
        End If

    End Sub

    ''' <summary>
    ''' This uses the same select-all-on-entry pattern as the other fields.
    ''' </summary>
    Private Sub txtTimePerStroke_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTimePerStroke.Enter

        If Popup Then Beep() : Exit Sub

        If Len(txtTimePerStroke.Text) > 0 Then
            txtTimePerStroke.SelectionStart = 0
            txtTimePerStroke.SelectionLength = Len(txtTimePerStroke.Text)
        End If

    End Sub

    ''' <summary>
    ''' Time per stroke follows the Disabled-aware pattern, the same as the maximum time per stroke.
    ''' </summary>
    Private Sub txtTimePerStroke_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTimePerStroke.Leave
        Dim sTemp As String

        sTemp = Trim(txtTimePerStroke.Text)

        If LCase(sTemp) = "disabled" Then
            txtTimePerStroke.Text = "Disabled"
        ElseIf IsNumeric(sTemp) Then
            ' TimePerStrokeFormat is chosen from both control values at the moment focus leaves. A
            ' zero result is then replaced by "Disabled" below.
            txtTimePerStroke.Text = bralalixFormat(sTemp, TimePerStrokeFormat(CShort(updnUType.Value), CShort(updnUMode.Value)))
            If Val(txtTimePerStroke.Text) = 0 Then
                txtTimePerStroke.Text = "Disabled"
            End If
        End If

    End Sub

End Class
