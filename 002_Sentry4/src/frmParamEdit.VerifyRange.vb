' Checks the editable text boxes of the parameter form in a fixed order before their values are
' accepted, and stops at the first bad entry. Each numeric field must parse and fall within limits
' that are looked up by the unit type and unit mode currently set in the updnUType and updnUMode
' spinners, so the same text can pass for one type or mode and fail for another. Most optional
' fields can be switched off by typing "disabled" in any letter case, and that skips their checks.
' Three low/high pairs must also keep low strictly below high. On failure the user sees a message
' box and focus moves to the offending box so it can be corrected at once.
Option Strict On

Partial Class frmParamEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are the texts shown by MsgBox on failure; ErrGreaterThanLow is used only for the three
    ''' low/high pair checks.
    ''' </summary>
    Private Const ErrNonNumeric As String = "Field must contain valid numeric value!"
    Private Const ErrOuttaRange As String = "Value is outside the valid range!"
    Private Const ErrGreaterThanLow As String = "Value must be greater than lower limit!"

    ''' <summary>
    ''' Returns True only when every field passes. A failed check leaves through Exit Function
    ''' before the function's result is ever assigned, so the caller receives the Boolean default,
    ''' False.
    ''' </summary>
    Private Function VerifyRange() As Boolean
        ' AllOK stays False until the very end; only the final assignment sets it to True.
        Dim AllOK As Boolean
        AllOK = False


        'check each edit-able field for correct data type and valid range. 
        If IsNumeric(txtInjRate.Text) = False Then
            MsgBox(ErrNonNumeric)
            txtInjRate.Focus()
            Exit Function
        Else
            ' The bounds are inclusive: a value equal to the min or max lookup passes. With a
            ' minimum of 0.5 and a maximum of 10, the text "10" passes and "10.1" fails. The
            ' spinner values are cast to Short before they are used as lookup indexes. Because Or
            ' does not short-circuit, both the min and max lookups run every time.
            If Val(txtInjRate.Text) < InjRateMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
            Val(txtInjRate.Text) > InjRateMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                MsgBox(ErrOuttaRange)
                txtInjRate.Focus()
                Exit Function
            End If
        End If

        ' The first five fields are mandatory: they have no "disabled" escape, so that text fails
        ' the numeric test here.
        If IsNumeric(txtMaxGasFlow.Text) = False Then
            MsgBox(ErrNonNumeric)
            txtMaxGasFlow.Focus()
            Exit Function
        Else
            If Val(txtMaxGasFlow.Text) < MaxFlowMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
            Val(txtMaxGasFlow.Text) > MaxFlowMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                MsgBox(ErrOuttaRange)
                txtMaxGasFlow.Focus()
                Exit Function
            End If
        End If

        If IsNumeric(txtPumpDisp.Text) = False Then
            MsgBox(ErrNonNumeric)
            txtPumpDisp.Focus()
            Exit Function
        Else
            If Val(txtPumpDisp.Text) < PumpDispMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
            Val(txtPumpDisp.Text) > PumpDispMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                MsgBox(ErrOuttaRange)
                txtPumpDisp.Focus()
                Exit Function
            End If
        End If

        If IsNumeric(txtChemDensity.Text) = False Then
            MsgBox(ErrNonNumeric)
            txtChemDensity.Focus()
            Exit Function
        Else
            If Val(txtChemDensity.Text) < ChemDensityMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
            Val(txtChemDensity.Text) > ChemDensityMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                MsgBox(ErrOuttaRange)
                txtChemDensity.Focus()
                Exit Function
            End If
        End If

        ' This is the last mandatory field; every check after it can be skipped by typing
        ' "disabled".
        If IsNumeric(txtFlowNoSig.Text) = False Then
            MsgBox(ErrNonNumeric)
            txtFlowNoSig.Focus()
            Exit Function
        Else
            If Val(txtFlowNoSig.Text) < FlowNoSigMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
            Val(txtFlowNoSig.Text) > FlowNoSigMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                MsgBox(ErrOuttaRange)
                txtFlowNoSig.Focus()
                Exit Function
            End If
        End If

        ' LCase makes the skip case-insensitive, so "Disabled" and "DISABLED" both switch the
        ' field off. Text with extra spaces around the word does not match, so it falls through to
        ' the numeric test and is rejected.
        If LCase(txtLowFlowSO.Text) <> "disabled" Then
            If IsNumeric(txtLowFlowSO.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtLowFlowSO.Focus()
                Exit Function
            Else
                If Val(txtLowFlowSO.Text) < LowFlowSOMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
                Val(txtLowFlowSO.Text) > LowFlowSOMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                    MsgBox(ErrOuttaRange)
                    txtLowFlowSO.Focus()
                    Exit Function
                End If
            End If
        End If

        If LCase(txtOdorLbPP.Text) <> "disabled" Then
            If IsNumeric(txtOdorLbPP.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtOdorLbPP.Focus()
                Exit Function
            Else
                If Val(txtOdorLbPP.Text) < OdorantOutputMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
                Val(txtOdorLbPP.Text) > OdorantOutputMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                    MsgBox(ErrOuttaRange)
                    txtOdorLbPP.Focus()
                    Exit Function
                End If
            End If
        End If

        ' This follows the same skip-then-range pattern, with limits that also depend on the
        ' current type and mode.
        If LCase(txtTimePerStroke.Text) <> "disabled" Then
            If IsNumeric(txtTimePerStroke.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtTimePerStroke.Focus()
                Exit Function
            Else
                If Val(txtTimePerStroke.Text) < TimePerStrokeMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
                Val(txtTimePerStroke.Text) > TimePerStrokeMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                    MsgBox(ErrOuttaRange)
                    txtTimePerStroke.Focus()
                    Exit Function
                End If
            End If
        End If

        If LCase(txtMaxTimeStroke.Text) <> "disabled" Then
            If IsNumeric(txtMaxTimeStroke.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtMaxTimeStroke.Focus()
                Exit Function
            Else
                If Val(txtMaxTimeStroke.Text) < MaxTimeStrokeMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
                Val(txtMaxTimeStroke.Text) > MaxTimeStrokeMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                    MsgBox(ErrOuttaRange)
                    txtMaxTimeStroke.Focus()
                    Exit Function
                End If
            End If
        End If

        ' The high alarm is checked on its own before the low alarm. The pair comparison below
        ' relies on both having already passed their numeric tests.
        If LCase(txtTankAlarmHigh.Text) <> "disabled" Then
            If IsNumeric(txtTankAlarmHigh.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtTankAlarmHigh.Focus()
                Exit Function
            Else
                If Val(txtTankAlarmHigh.Text) < TankAlarmHighMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
                Val(txtTankAlarmHigh.Text) > TankAlarmHighMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                    MsgBox(ErrOuttaRange)
                    txtTankAlarmHigh.Focus()
                    Exit Function
                End If
            End If
        End If

        If LCase(txtTankAlarmLow.Text) <> "disabled" Then
            If IsNumeric(txtTankAlarmLow.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtTankAlarmLow.Focus()
                Exit Function
            Else
                If Val(txtTankAlarmLow.Text) < TankAlarmLowMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
                Val(txtTankAlarmLow.Text) > TankAlarmLowMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                    MsgBox(ErrOuttaRange)
                    txtTankAlarmLow.Focus()
                    Exit Function
                End If
            End If
        End If

        ' The pair test runs only when both alarms are enabled, and it runs after the individual
        ' checks so that Val only sees numeric text. Equal values are rejected: low 20 with high
        ' 20 fails, and low 19 with high 20 passes. Focus always goes to the high box, even when
        ' the low value is the one out of place.
        If LCase(txtTankAlarmLow.Text) <> "disabled" And LCase(txtTankAlarmHigh.Text) <> "disabled" Then
            If Val(txtTankAlarmLow.Text) >= Val(txtTankAlarmHigh.Text) Then
                MsgBox(ErrGreaterThanLow)
                txtTankAlarmHigh.Focus()
                Exit Function
            End If
        End If

        ' The FV difference limits repeat the alarm pattern: each is range-checked alone, then the
        ' pair is compared.
        If LCase(txtFVDiffHigh.Text) <> "disabled" Then
            If IsNumeric(txtFVDiffHigh.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtFVDiffHigh.Focus()
                Exit Function
            Else
                If Val(txtFVDiffHigh.Text) < FVDiffHighMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
                Val(txtFVDiffHigh.Text) > FVDiffHighMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                    MsgBox(ErrOuttaRange)
                    txtFVDiffHigh.Focus()
                    Exit Function
                End If
            End If
        End If

        If LCase(txtFVDiffLow.Text) <> "disabled" Then
            If IsNumeric(txtFVDiffLow.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtFVDiffLow.Focus()
                Exit Function
            Else
                If Val(txtFVDiffLow.Text) < FVDiffLowMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
                Val(txtFVDiffLow.Text) > FVDiffLowMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                    MsgBox(ErrOuttaRange)
                    txtFVDiffLow.Focus()
                    Exit Function
                End If
            End If
        End If

        ' Low must be strictly below high, as with the tank alarms. If either field is disabled,
        ' the comparison is skipped.
        If LCase(txtFVDiffLow.Text) <> "disabled" And LCase(txtFVDiffHigh.Text) <> "disabled" Then
            If Val(txtFVDiffLow.Text) >= Val(txtFVDiffHigh.Text) Then
                MsgBox(ErrGreaterThanLow)
                txtFVDiffHigh.Focus()
                Exit Function
            End If
        End If


        ' The expansion tank limits form the third and last low/high pair that this method
        ' enforces.
        If LCase(txtExpTankHigh.Text) <> "disabled" Then
            If IsNumeric(txtExpTankHigh.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtExpTankHigh.Focus()
                Exit Function
            Else
                If Val(txtExpTankHigh.Text) < ExpTankHighMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
                Val(txtExpTankHigh.Text) > ExpTankHighMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                    MsgBox(ErrOuttaRange)
                    txtExpTankHigh.Focus()
                    Exit Function
                End If
            End If
        End If

        If LCase(txtExpTankLow.Text) <> "disabled" Then
            If IsNumeric(txtExpTankLow.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtExpTankLow.Focus()
                Exit Function
            Else
                If Val(txtExpTankLow.Text) < ExpTankLowMin(CShort(updnUType.Value), CShort(updnUMode.Value)) Or _
                Val(txtExpTankLow.Text) > ExpTankLowMax(CShort(updnUType.Value), CShort(updnUMode.Value)) Then
                    MsgBox(ErrOuttaRange)
                    txtExpTankLow.Focus()
                    Exit Function
                End If
            End If
        End If

        ' Because this check comes after both expansion tank range checks, an out-of-range value
        ' is reported as ErrOuttaRange before any ordering problem is raised.
        If LCase(txtExpTankLow.Text) <> "disabled" And LCase(txtExpTankHigh.Text) <> "disabled" Then
            If Val(txtExpTankLow.Text) >= Val(txtExpTankHigh.Text) Then
                MsgBox(ErrGreaterThanLow)
                txtExpTankHigh.Focus()
                Exit Function
            End If
        End If

        ' The two delay fields are only tested for being numeric. They have no range lookup, so
        ' any number passes here, including a negative or fractional one.
        If LCase(txtContactDelay.Text) <> "disabled" Then
            If IsNumeric(txtContactDelay.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtContactDelay.Focus()
                Exit Function
            End If
        End If

        ' This is the last check; it has the same numeric-only rule as the contact delay.
        If LCase(txtCallOutDelay.Text) <> "disabled" Then
            If IsNumeric(txtCallOutDelay.Text) = False Then
                MsgBox(ErrNonNumeric)
                txtCallOutDelay.Focus()
                Exit Function
            End If
        End If

        ' Reached only when no check has exited early, which means every enabled field is numeric,
        ' in range, and correctly ordered within its pair.
        AllOK = True

        Return (AllOK)
    End Function
End Class
