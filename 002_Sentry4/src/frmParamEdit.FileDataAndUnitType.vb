' Loads a parameter file's text into the form and runs the form's unit-type and unit-mode
' controls. ShowFileData reads the text one line-feed-terminated line at a time, using one running
' index. It uses GetVariable for numeric lines and inline loops for the yes/no, dial and delay
' lines. Each value is checked against min/max lookups for the chosen type and mode, and nothing
' is written to the controls until every line has passed. The shared Processing flag is cleared on
' every return from ShowFileData, and the Change handlers skip FillDefaults while it is set.
' Public setters let other code raise or clear Processing, ClearCommPopupFlag and
' FileOpen_Renamed.
Option Strict Off
Option Explicit On
Partial Friend Class frmParamEdit
#Region "Windows Code"
    Inherits System.Windows.Forms.Form
#End Region


    ''' <summary>
    ''' Expects this line order: unit type, unit mode, fifteen numeric parameters, five yes/no
    ''' flags, two dial lines, contact delay, then call-out delay. It returns True only when all of
    ''' them parse and lie in range. On any failure it returns False before any control is changed.
    ''' </summary>
    Private Function ShowFileData(ByRef FileData As String) As Boolean

        'Used to indicate that there was an error in the file.
        ShowFileData = False

        'Used in for loops to look through the file.
        Dim J As Short

        ' Holds the text of the line being read; each read appends to it, so it must be empty
        ' before a new line starts.
        Dim TempString As String

        'Keep track of where in the file we are.
        J = 0

        'Look for the carage return in the string.
        Do
            J = J + 1
            ' J is 1-based for Mid and stops on the line feed itself, so the next read starts just
            ' past it. Once J passes the end, Mid returns an empty string and the length test ends
            ' the loop.
            If Mid(FileData, J, 1) <> Chr(10) Then TempString = TempString & Mid(FileData, J, 1)
        Loop While Mid(FileData, J, 1) <> Chr(10) And J <= Len(FileData)
        ' At least one character must follow each line's line feed. For "1" plus a line feed alone
        ' (length 2), J stops at 2 and the parse fails; with a further "2" after it (length 3),
        ' J=2 is below 3 and parsing goes on.
        If J >= Len(FileData) Then Processing = False : Exit Function

        'Make sure the string is a number.
        If Not IsNumeric(TempString) Then Processing = False : Exit Function
        'Get the unit type.
        If Val(TempString) <> 1 And Val(TempString) <> 2 And Val(TempString) <> 3 Then Processing = False : Exit Function
        ' UType and UMode index every Min/Max lookup below, so they are checked first. A type
        ' outside 1 to 3 or a mode outside 1 to 4 ends the parse before any lookup is made.
        Dim UType As Short : UType = CShort(Val(TempString))

        ' GetVariable has already set Processing to False on failure, so this line and every later
        ' GetVariable failure only exit.
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        'Get the Unit Mode.
        If Val(TempString) <> 1 And Val(TempString) <> 2 And Val(TempString) <> 3 And Val(TempString) <> 4 Then Processing = False : Exit Function
        Dim UMode As Short : UMode = CShort(Val(TempString))

        'Injection Rate
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        ' Each numeric parameter follows the same pattern: read the line, reject it if it is below
        ' the Min or above the Max for this type and mode (both bounds allowed), then keep it as
        ' Single.
        If Val(TempString) < InjRateMin(UType, UMode) Or Val(TempString) > InjRateMax(UType, UMode) Then Processing = False : Exit Function
        Dim IRate As Single = CSng(Val(TempString))

        'Max Flow Rate
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < MaxFlowMin(UType, UMode) Or Val(TempString) > MaxFlowMax(UType, UMode) Then Processing = False : Exit Function
        Dim MFRate As Single = CSng(Val(TempString))

        'Pump disp
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < PumpDispMin(UType, UMode) Or Val(TempString) > PumpDispMax(UType, UMode) Then Processing = False : Exit Function
        Dim PDisp As Single = CSng(Val(TempString))

        'Chem Dens
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < ChemDensityMin(UType, UMode) Or Val(TempString) > ChemDensityMax(UType, UMode) Then Processing = False : Exit Function
        Dim CDens As Single = CSng(Val(TempString))

        'Flow No Signal
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < FlowNoSigMin(UType, UMode) Or Val(TempString) > FlowNoSigMax(UType, UMode) Then Processing = False : Exit Function
        Dim FNSig As Single = CSng(Val(TempString))

        'Low Flow SO
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < LowFlowSOMin(UType, UMode) Or Val(TempString) > LowFlowSOMax(UType, UMode) Then Processing = False : Exit Function
        Dim LFSO As Single = CSng(Val(TempString))

        'Odorant Output
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < OdorantOutputMin(UType, UMode) Or Val(TempString) > OdorantOutputMax(UType, UMode) Then Processing = False : Exit Function
        Dim OOut As Single = CSng(Val(TempString))

        'Time Per Stroke
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < TimePerStrokeMin(UType, UMode) Or Val(TempString) > TimePerStrokeMax(UType, UMode) Then Processing = False : Exit Function
        Dim TPS As Single = CSng(Val(TempString))

        'Max Time Between Strokes
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < MaxTimeStrokeMin(UType, UMode) Or Val(TempString) > MaxTimeStrokeMax(UType, UMode) Then Processing = False : Exit Function
        Dim MTBStr As Single = CSng(Val(TempString))

        'Tank Alarm High
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < TankAlarmHighMin(UType, UMode) Or Val(TempString) > TankAlarmHighMax(UType, UMode) Then Processing = False : Exit Function
        Dim TAHigh As Single = CSng(Val(TempString))

        'Tank Alarm Low
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < TankAlarmLowMin(UType, UMode) Or Val(TempString) > TankAlarmLowMax(UType, UMode) Then Processing = False : Exit Function
        Dim TALow As Single = CSng(Val(TempString))

        'Flow/Vol Diff High
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < FVDiffHighMin(UType, UMode) Or Val(TempString) > FVDiffHighMax(UType, UMode) Then Processing = False : Exit Function
        Dim FVDHigh As Single = CSng(Val(TempString))

        'Flow/Vol Diff Low
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < FVDiffLowMin(UType, UMode) Or Val(TempString) > FVDiffLowMax(UType, UMode) Then Processing = False : Exit Function
        Dim FVDLow As Single = CSng(Val(TempString))

        'Exp Tank High
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < ExpTankHighMin(UType, UMode) Or Val(TempString) > ExpTankHighMax(UType, UMode) Then Processing = False : Exit Function
        Dim ETHigh As Single = CSng(Val(TempString))

        'Exp Tank Low
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        If Val(TempString) < ExpTankLowMin(UType, UMode) Or Val(TempString) > ExpTankLowMax(UType, UMode) Then Processing = False : Exit Function
        Dim ETLow As Single = CSng(Val(TempString))

        'Processing = True tells the callback functions that the program is filling
        'in the form: so don't continue.
        Processing = True

        'Get True/False values for the next 5 lines.
        TempString = ""
        ' Repeats GetVariable's loop without the numeric test. The text must be exactly yes or no
        ' in any letter case, so a line ending in a carriage return or a space is rejected.
        Do
            J = J + 1
            If Mid(FileData, J, 1) <> Chr(10) Then TempString = TempString & Mid(FileData, J, 1)
        Loop While Mid(FileData, J, 1) <> Chr(10) And J <= Len(FileData)
        If J >= Len(FileData) Then Processing = False : Exit Function
        If LCase(TempString) <> "yes" And LCase(TempString) <> "no" Then Processing = False : Exit Function
        Dim TankEn As Boolean
        If LCase(TempString) = "yes" Then TankEn = True Else TankEn = False
        ' Cleared here because the inline loop appends; GetVariable clears TempString itself.
        TempString = ""

        Do
            J = J + 1
            If Mid(FileData, J, 1) <> Chr(10) Then TempString = TempString & Mid(FileData, J, 1)
        Loop While Mid(FileData, J, 1) <> Chr(10) And J <= Len(FileData)
        If J >= Len(FileData) Then Processing = False : Exit Function
        If LCase(TempString) <> "yes" And LCase(TempString) <> "no" Then Processing = False : Exit Function
        Dim SigEn As Boolean
        If LCase(TempString) = "yes" Then SigEn = True Else SigEn = False
        TempString = ""

        Do
            J = J + 1
            If Mid(FileData, J, 1) <> Chr(10) Then TempString = TempString & Mid(FileData, J, 1)
        Loop While Mid(FileData, J, 1) <> Chr(10) And J <= Len(FileData)
        If J >= Len(FileData) Then Processing = False : Exit Function
        If LCase(TempString) <> "yes" And LCase(TempString) <> "no" Then Processing = False : Exit Function
        Dim VEn As Boolean
        If LCase(TempString) = "yes" Then VEn = True Else VEn = False
        TempString = ""
        Do
            J = J + 1
            If Mid(FileData, J, 1) <> Chr(10) Then TempString = TempString & Mid(FileData, J, 1)
        Loop While Mid(FileData, J, 1) <> Chr(10) And J <= Len(FileData)
        If J >= Len(FileData) Then Processing = False : Exit Function
        If LCase(TempString) <> "yes" And LCase(TempString) <> "no" Then Processing = False : Exit Function
        Dim PEn As Boolean
        If LCase(TempString) = "yes" Then PEn = True Else PEn = False
        TempString = ""
        Do
            J = J + 1
            If Mid(FileData, J, 1) <> Chr(10) Then TempString = TempString & Mid(FileData, J, 1)
        Loop While Mid(FileData, J, 1) <> Chr(10) And J <= Len(FileData)
        If J >= Len(FileData) Then Processing = False : Exit Function
        If LCase(TempString) <> "yes" And LCase(TempString) <> "no" Then Processing = False : Exit Function
        Dim BEn As Boolean
        If LCase(TempString) = "yes" Then BEn = True Else BEn = False
        TempString = ""

        Do
            J = J + 1
            If Mid(FileData, J, 1) <> Chr(10) Then TempString = TempString & Mid(FileData, J, 1)
        Loop While Mid(FileData, J, 1) <> Chr(10) And J <= Len(FileData)
        If J >= Len(FileData) Then Processing = False : Exit Function
        ' An empty dial line is rejected before its first character is tested.
        If TempString = "" Then Processing = False : Exit Function
        'Get rid of the N at the begining of the string.
        Dim Dial1 As String
        ' A first letter n or N means no dial value. Any other first character is dropped, so
        ' "T123" gives "123".
        If LCase(bralalixLeft(TempString, 1)) = "n" Then Dial1 = "" Else Dial1 = Mid(TempString, 2)
        TempString = ""

        Do
            J = J + 1
            If Mid(FileData, J, 1) <> Chr(10) Then TempString = TempString & Mid(FileData, J, 1)
        Loop While Mid(FileData, J, 1) <> Chr(10) And J <= Len(FileData)
        If J >= Len(FileData) Then Processing = False : Exit Function
        If TempString = "" Then Processing = False : Exit Function
        Dim Dial2 As String
        If LCase(bralalixLeft(TempString, 1)) = "n" Then Dial2 = "" Else Dial2 = Mid(TempString, 2)

        'Contact Delay
        If Not GetVariable(J, TempString, FileData) Then Exit Function
        Dim CDelay As Short
        ' The range test comes before CShort so that an out-of-range value is rejected instead of
        ' raising an overflow. Int rounds down first, so "12.7" gives 12.
        If Int(Val(TempString)) > Short.MaxValue Or Int(Val(TempString)) < Short.MinValue Then Processing = False : Exit Function
        CDelay = CShort(Int(Val(TempString)))
        TempString = ""
        ' The last line has no end-of-data test, so it may finish at the end of the text with or
        ' without a line feed. Because GetVariable is not used here, the empty and numeric checks
        ' are made directly.
        Do
            J = J + 1
            If Mid(FileData, J, 1) <> Chr(10) Then TempString = TempString & Mid(FileData, J, 1)
        Loop While Mid(FileData, J, 1) <> Chr(10) And J <= Len(FileData)
        If TempString = "" Then Processing = False : Exit Function
        If Not IsNumeric(TempString) Then Processing = False : Exit Function
        Dim ADelay As Short
        If Int(Val(TempString)) > Short.MaxValue Or Int(Val(TempString)) < Short.MinValue Then Processing = False : Exit Function
        ' Above 240 a delay is shown as "Disabled" instead of a number, for both CDelay and
        ' ADelay: 255 shows Disabled, 30 shows 30.
        ADelay = CShort(Int(Val(TempString)))

        'Fill in all of the values into the form.

        'Unit Type and unit mode values.
        updnUType.Value = UType
        ' The read-only boxes show the description for the number set on the scrollbar just above.
        txtUnitType.Text = GetUnitTypeText(UType)
        updnUMode.Value = UMode
        txtUnitMode.Text = GetUnitModeText(UMode)

        'Our other parameters
        ShowInjRate(UType, UMode, IRate)
        ' Each of these values has already passed the range for the same type and mode, so these
        ' calls only receive in-range numbers.
        ShowMaxFlow(UType, UMode, MFRate)
        ShowPumpDisp(UType, UMode, PDisp)
        ShowChemDensity(UType, UMode, CDens)
        ShowFlowNoSig(UType, UMode, FNSig)
        ShowLowFlowSO(UType, UMode, LFSO)
        ShowOdorantOutput(UType, UMode, OOut)
        ShowTimePerStroke(UType, UMode, TPS)
        ShowMaxTimeStroke(UType, UMode, MTBStr)
        ShowTankAlarmHigh(UType, UMode, TAHigh)
        ShowTankAlarmLow(UType, UMode, TALow)
        ShowFVDiffHigh(UType, UMode, FVDHigh)
        ShowFVDiffLow(UType, UMode, FVDLow)
        ShowExpTankHigh(UType, UMode, ETHigh)
        ShowExpTankLow(UType, UMode, ETLow)

        ' Each Y/N pair is set to opposite states, so exactly one box of the pair ends up checked.
        If TankEn Then ckSupplyTankEnY.CheckState = System.Windows.Forms.CheckState.Checked Else ckSupplyTankEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
        If TankEn Then ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Unchecked Else ckSupplyTankEnN.CheckState = System.Windows.Forms.CheckState.Checked

        If SigEn Then ckSignalEnY.CheckState = System.Windows.Forms.CheckState.Checked Else ckSignalEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
        If SigEn Then ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Unchecked Else ckSignalEnN.CheckState = System.Windows.Forms.CheckState.Checked

        If VEn Then ckVerometerEnY.CheckState = System.Windows.Forms.CheckState.Checked Else ckVerometerEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
        If VEn Then ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Unchecked Else ckVerometerEnN.CheckState = System.Windows.Forms.CheckState.Checked

        If PEn Then ckPumpEnY.CheckState = System.Windows.Forms.CheckState.Checked Else ckPumpEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
        If PEn Then ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Unchecked Else ckPumpEnN.CheckState = System.Windows.Forms.CheckState.Checked

        If BEn Then ckBatteryEnY.CheckState = System.Windows.Forms.CheckState.Checked Else ckBatteryEnY.CheckState = System.Windows.Forms.CheckState.Unchecked
        If BEn Then ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Unchecked Else ckBatteryEnN.CheckState = System.Windows.Forms.CheckState.Checked

        'Dial1 and Dial 2

        If Dial1 = "" Then
            ' With no first dial value the second is thrown away even if it was present. The first
            ' dial box stays usable, but empty, only when at least one of the five alarm flags is
            ' on.
            txtDial2.Text = ""
            txtDial2.Enabled = False
            If TankEn Or SigEn Or VEn Or PEn Or BEn Then txtDial1.Text = "" : txtDial1.Enabled = True Else txtDial1.Text = "" : txtDial1.Enabled = False
        Else
            ' Both values are trimmed before display.
            txtDial1.Enabled = True
            txtDial1.Text = Trim(Dial1)
            txtDial2.Enabled = True
            txtDial2.Text = Trim(Dial2)
        End If

        'Contact delay text box.
        If CDelay > 240 Then txtContactDelay.Text = "Disabled" Else txtContactDelay.Text = bralalixFormat(CDelay, "0")

        'Call Out Delay
        If ADelay > 240 Then txtCallOutDelay.Text = "Disabled" Else txtCallOutDelay.Text = bralalixFormat(ADelay, "0")

        'Everything was OK.
        ShowFileData = True

        ' Clearing the flag only after the form is filled lets the Change handlers react to the
        ' user again.
        Processing = False

    End Function

    ''' <summary>
    ''' Lets other code stop the Change handlers from calling FillDefaults. Each return path of
    ''' ShowFileData sets the flag back to False.
    ''' </summary>
    Public Sub SetProcessingFlag()
        Processing = True
    End Sub

    Public Sub ClearProcessingFlag()
        Processing = False
    End Sub

    ''' <summary>
    ''' Each of these setters only sets or clears its one flag.
    ''' </summary>
    Public Sub SetClearCommPopupFlag()
        ClearCommPopupFlag = True
    End Sub

    Public Sub ClearClearCommPopupFlag()
        ClearCommPopupFlag = False
    End Sub

    Public Sub SetFileOpen()
        FileOpen_Renamed = True
    End Sub

    Public Sub ClearFileOpen()
        FileOpen_Renamed = False
    End Sub


    ''' <summary>
    ''' Every key is turned into Chr(0) and marked handled, so typing never changes the box; its
    ''' text comes only from GetUnitModeText.
    ''' </summary>
    Private Sub txtUnitMode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUnitMode.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the text from the scrollbar's current value, so when the box loses focus it shows
    ''' the mode matching updnUMode.
    ''' </summary>
    Private Sub txtUnitMode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnitMode.Leave
        txtUnitMode.Text = GetUnitModeText(updnUMode.Value)
    End Sub

    ''' <summary>
    ''' Blocks all typing in the same way as the unit-mode box.
    ''' </summary>
    Private Sub txtUnitType_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUnitType.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the type description from updnUType whenever the box loses focus.
    ''' </summary>
    Private Sub txtUnitType_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnitType.Leave
        txtUnitType.Text = GetUnitTypeText(updnUType.Value)
    End Sub

    ''' <summary>
    ''' Has no Handles clause and runs only from the Scroll handler. It passes both the current type
    ''' and mode to FillDefaults, so changing either one refills the defaults for the new pair,
    ''' except while Processing is set.
    ''' </summary>
    Private Sub updnUMode_Change()
        If Processing Then Exit Sub
        Dim UType As Short = updnUType.Value
        Dim UMode As Short = updnUMode.Value
        FillDefaults(UType, UMode)
    End Sub

    ''' <summary>
    ''' Same as the unit-mode change: it skips FillDefaults while a file is being loaded.
    ''' </summary>
    Private Sub updnUType_Change()
        If Processing Then Exit Sub
        Dim UType As Short = updnUType.Value
        Dim UMode As Short = updnUMode.Value
        FillDefaults(UType, UMode)
    End Sub

    Private Sub updnUType_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles updnUType.Scroll
        ' NewValue is copied into Value before Change runs, because Change reads the Value
        ' property.
        updnUType.Value = eventArgs.NewValue
        updnUType_Change()
    End Sub

    Private Sub updnUMode_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles updnUMode.Scroll
        ' Copies the new position first for the same reason as the type scrollbar.
        updnUMode.Value = eventArgs.NewValue
        updnUMode_Change()
    End Sub

    ''' <summary>
    ''' Reads the line after position i into TempString and leaves i on its line feed, so the calls
    ''' can be chained. It fails, clearing Processing, if no character follows the line feed or the
    ''' text is not numeric; an empty line fails the numeric test.
    ''' </summary>
    Private Function GetVariable(ByRef i As Short, ByRef TempString As String, ByVal FileData As String) As Boolean
        TempString = ""
        Do
            i = i + 1
            If Mid(FileData, i, 1) <> Chr(10) Then TempString = TempString & Mid(FileData, i, 1)
        Loop While Mid(FileData, i, 1) <> Chr(10) And i <= Len(FileData)
        If i >= Len(FileData) Then Processing = False : Return False
        If Not IsNumeric(TempString) Then Processing = False : Return False
        Return True
    End Function
End Class
