' Decodes one fixed-length hourly record from a log file and shows it on frmHOU as one list row
' per interval step, plus labels for total odorant and average, low and high injection rate. Both
' functions follow the same path: read the record body at FPtr, parse its 7-character timestamp,
' read unit type, unit mode and low/high limits from the file header, pick the step count from
' curDOULen, then decode 4-byte fields with Asc and Mid. They rely on module state curDOULen,
' OUDataUnits and, in FillHOUScreen, curFileType, all of which are read rather than set here.
' FillHOUScreenN400 scales raw values by OUDataUnits and a remapped mode, while FillHOUScreen uses
' factors picked from unit type and mode.
Option Strict Off
Option Explicit On

Imports MM_N400

Partial Public Module mdlLogs

    ''' <summary>
    ''' Fills frmHOU from the hourly record at FPtr, reading through MMLogsReader with unit settings at
    ''' offset 11. Returns True only when every header field was read and all steps were listed.
    ''' </summary>
    Public Function FillHOUScreenN400(ByRef Filename As String, ByRef FPtr As Integer) As Boolean
        Dim HOUData As String, DataUnitType As Short, DataUnitMode As Short, DOUIntervalType As Short, MyDate As Date
        Dim datSTmp As String, MyLoLimit As Double, MyHiLimit As Double, NewDate As Date
        Dim LastIntEndDate As Date, DOUStepCount As Short, NoOfSteps As Short, curOU As Double
        Dim curOUCount As Double, curInjRate As Double, LoInjRate As Double, HiInjRate As Double
        Dim TotOU As Double, TotOUCount As Double, TotInjVol As Double, TotInjTime As Double
        Dim tmpOU As Double, ou_conv_factor As Double, ou_cnt_conv_factor As Double
        Dim ToTHOU As Double, ToTHOUCount As Double
        Dim lvWork As ListViewItem
        Dim datFixAmt As Double
        Dim datStep As Double
        Dim datVolume As Double
        Dim datElapsed As Double

        FillHOUScreenN400 = False

        ' Under On Error Resume Next, failed calls and conversions do not throw. The code tests
        ' Err.Number at checkpoints and leaves through Exit Function, so the False set above stays
        ' the result.
        On Error Resume Next

        Err.Clear()


        ' The body layout used below is: characters 1-7 timestamp, 8-11 injection time, 12-15
        ' total OU, 16-19 injection volume, then NoOfSteps blocks of 9 characters from 20. For
        ' curDOULen 237 that is 19 + 24*9 = 235 characters, which matches the length read.
        HOUData = MMLogsReader.ExtractText(Filename, FPtr + 2, curDOULen - 2) 'drop byte count and checksum

        ' An empty read leaves the list and the labels untouched and returns False.
        If HOUData = "" Then Exit Function

        datSTmp = ExtractTimeStamp(Left(HOUData, 7))
        MyDate = DateFix.CDate_US(datSTmp)

        ' If the timestamp does not parse or comes back empty, the whole body is skipped and False
        ' is returned.
        If Err.Number <> 0 Or datSTmp = "" Then
            Err.Clear()
        Else
            ' Steps cover the day before the record's timestamp. Starting one day back and adding
            ' one interval per step, 24 one-hour, 12 two-hour, 6 four-hour or 4 six-hour steps end
            ' exactly at MyDate.
            LastIntEndDate = DateTime.FromOADate(MyDate.ToOADate - 1)

            '*******get the variable type
            DataUnitType = ExtractUnitType(Filename, 11)
            ' A zero unit type or mode is treated as a failed header read, and the function
            ' returns before touching the form.
            If DataUnitType = 0 Then Exit Function

            '*******get the variable mode
            DataUnitMode = ExtractUnitMode(Filename, 11)
            If DataUnitMode = 0 Then Exit Function

            '*******get the low limit
            datSTmp = ExtractLoLimit(Filename, 11)
            If datSTmp = "" Then Exit Function
            ' Val turns non-numeric text into 0 rather than raising an error. Each step's
            ' injection rate is compared against this limit to add the low marker.
            MyLoLimit = CDbl(Val(datSTmp))

            If Err.Number <> 0 Then
                Err.Clear()
            Else
                '*******get the high limit
                datSTmp = ExtractHiLimit(Filename, 11)
                If datSTmp = "" Then Exit Function
                MyHiLimit = CDbl(Val(datSTmp))

                If Err.Number <> 0 Then
                    Err.Clear()
                Else
                    ' Combines the header mode (1 or other) with OUDataUnits (zero or not) into
                    ' four cases. Mode 1 with units 0 gives 1, mode 1 with nonzero units gives 2,
                    ' another mode with units 0 gives 3, and anything else gives 4. The result
                    ' picks the rate factor and is passed to InjRateUnits.
                    If DataUnitMode = 1 And OUDataUnits = 0 Then
                        DataUnitMode = 1
                    ElseIf DataUnitMode = 1 And OUDataUnits <> 0 Then
                        DataUnitMode = 2
                    ElseIf DataUnitMode <> 1 And OUDataUnits = 0 Then
                        DataUnitMode = 3
                    Else
                        DataUnitMode = 4
                    End If

                    '*******set number of minutes/points in a data record
                    Select Case curDOULen
                        ' Record length selects the step size and count. A length not listed
                        ' leaves NoOfSteps at 0, so no rows are added, but the totals are still
                        ' shown and True is returned.
                        Case 237
                            DOUIntervalType = 1
                            NoOfSteps = 24
                        Case 129
                            DOUIntervalType = 2
                            NoOfSteps = 12
                        Case 75
                            DOUIntervalType = 3
                            NoOfSteps = 6
                        Case 57
                            DOUIntervalType = 4
                            NoOfSteps = 4
                    End Select

                    ' Header totals are 4-byte big-endian values, so the first character is the
                    ' most significant. For example, bytes 00 00 01 F4 at 12-15 give 1*256 + 244 =
                    ' 500. The Double multipliers keep the sum out of Integer arithmetic.
                    TotOU = Asc(Mid(HOUData, 15, 1)) + (Asc(Mid(HOUData, 14, 1)) * 256.0) + (Asc(Mid(HOUData, 13, 1)) * 65536.0) + (Asc(Mid(HOUData, 12, 1)) * 16777216.0)
                    TotInjVol = Asc(Mid(HOUData, 19, 1)) + (Asc(Mid(HOUData, 18, 1)) * 256.0) + (Asc(Mid(HOUData, 17, 1)) * 65536.0) + (Asc(Mid(HOUData, 16, 1)) * 16777216.0)
                    TotInjTime = Asc(Mid(HOUData, 11, 1)) + (Asc(Mid(HOUData, 10, 1)) * 256.0) + (Asc(Mid(HOUData, 9, 1)) * 65536.0) + (Asc(Mid(HOUData, 8, 1)) * 16777216.0)


                    ' -1 marks that no rate has been seen yet. The first qualifying rate replaces
                    ' it, and a label still at -1 shows '-----'.
                    LoInjRate = -1
                    HiInjRate = -1

                    DOUStepCount = 0
                    ' Rows are rebuilt on each call, so the list holds only this record's steps.
                    frmHOU.lvHOU.Items.Clear()
                    Do Until DOUStepCount >= NoOfSteps
                        ' Each step is a 9-character block starting at 20 + step*9: +0..+3 hold
                        ' the count, +4..+7 the OU amount and +8 a flag. Here both 4-byte fields
                        ' are read least significant byte first. For example, step 2 starts at 38,
                        ' with the amount at 42-45 and the flag at 46. A read past the end of the
                        ' text makes Asc fail, and the Err check then exits with False.
                        curOU = Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 4, 1)) + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 5, 1)) * 256.0) + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 6, 1)) * 65536.0) + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 7, 1)) * 16777216.0)
                        If Err.Number <> 0 Then
                            Err.Clear()
                            Exit Function
                        End If

                        curOUCount = (Asc(Mid(HOUData, 20 + (DOUStepCount * 9), 1)) + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 1, 1)) * 256.0) + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 2, 1)) * 65536.0) + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 3, 1)) * 16777216.0))
                        If Err.Number <> 0 Then
                            Err.Clear()
                            Exit Function
                        End If

                        ' With OUDataUnits 0 the raw amount is scaled by 0.00220462, otherwise by
                        ' 0.001. A raw value of 1000 therefore shows as 2.20 or 1.00.
                        If OUDataUnits = 0 Then
                            tmpOU = curOU * 0.00220462
                        Else
                            tmpOU = curOU * 0.001
                        End If

                        lvWork = frmHOU.lvHOU.Items.Add("")
                        datSTmp = "HOU  -  " & bralalixFormat(tmpOU, "0.00") & " " & GetOUUnitsN400(DataUnitType, OUDataUnits)
                        ' A zero count gives no rate. The row then lacks the '@ rate' part and is
                        ' left out of min/max tracking and the limit markers, while curInjRate
                        ' keeps the previous step's value.
                        If curOUCount > 0 Then
                            ' The rate is amount per count times a factor picked by the remapped
                            ' mode. For example, amount 500 and count 250 in mode 2 give 2 *
                            ' 35.31466672 = 70.629.
                            If DataUnitMode = 1 Then
                                curInjRate = (curOU / curOUCount) * 2.20462262
                            ElseIf DataUnitMode = 2 Then
                                curInjRate = (curOU / curOUCount) * 35.31466672
                            ElseIf DataUnitMode = 3 Then
                                curInjRate = (curOU / curOUCount) * 0.00294715
                            Else
                                curInjRate = (curOU / curOUCount) * 0.03531467
                            End If

                            If Err.Number <> 0 Then
                                Err.Clear()
                                Exit Function
                            End If

                            datSTmp = datSTmp & " @ " & bralalixFormat(curInjRate, "0.000") & " " & bralalixFormat(InjRateUnits(DataUnitType, DataUnitMode), "")

                            ' Only steps whose flag byte is zero feed the low/high rates. Flagged
                            ' steps are still listed but get ' *' below.
                            If Mid(HOUData, 20 + (DOUStepCount * 9) + 8, 1) = Chr(0) Then
                                If LoInjRate = -1 Or LoInjRate > curInjRate Then LoInjRate = curInjRate
                                If HiInjRate = -1 Or HiInjRate < curInjRate Then HiInjRate = curInjRate
                            End If

                        End If

                        If Mid(HOUData, 20 + (DOUStepCount * 9) + 8, 1) <> Chr(0) Then datSTmp = datSTmp & " *"

                        If curOUCount > 0 Then
                            ' Both markers are tested independently, and only for steps with a
                            ' positive count, since only those set curInjRate for this step.
                            If curInjRate < MyLoLimit Then datSTmp = datSTmp & " <Low Injection Rate>"
                            If curInjRate > MyHiLimit Then datSTmp = datSTmp & " <High Injection Rate>"
                        End If

                        lvWork.Text = datSTmp

                        ' The second column shows the step start and an end one second before the
                        ' next start. A one-hour step starting at 00:00 therefore reads '00:00 -
                        ' 00:59  (MM/dd)'.
                        datSTmp = bralalixFormat(LastIntEndDate, "HH:mm") & " - "

                        ' Formatting the start before advancing matters, because after this step
                        ' LastIntEndDate is the next step's start.
                        Select Case DOUIntervalType
                            Case 1
                                LastIntEndDate = DateTime.FromOADate(LastIntEndDate.ToOADate + 1 / 24)
                            Case 2
                                LastIntEndDate = DateTime.FromOADate(LastIntEndDate.ToOADate + 2 / 24)
                            Case 3
                                LastIntEndDate = DateTime.FromOADate(LastIntEndDate.ToOADate + 4 / 24)
                            Case 4
                                LastIntEndDate = DateTime.FromOADate(LastIntEndDate.ToOADate + 6 / 24)
                        End Select

                        datSTmp = datSTmp & bralalixFormat(DateTime.FromOADate(LastIntEndDate.ToOADate - 1 / 86400), "HH:mm  (MM/dd)")

                        ' A newly added item holds only sub-item 0 (its text), so the time range
                        ' is normally inserted as column 1. The other branch overwrites an
                        ' existing second column.
                        If lvWork.SubItems.Count > 1 Then
                            lvWork.SubItems(1).Text = datSTmp
                        Else
                            lvWork.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, datSTmp))
                        End If

                        DOUStepCount = DOUStepCount + 1
                    Loop

                    ' The header total gets the same OUDataUnits scaling as each step's amount, so
                    ' the total label matches the row units.
                    If OUDataUnits = 0 Then
                        TotOU = TotOU * 0.00220462
                    Else
                        TotOU = TotOU * 0.001
                    End If


                    ' A zero total is shown as '-----' rather than as 0.
                    If TotOU = 0 Then
                        frmHOU.lblTotOdorant.Text = "-----"
                    Else
                        frmHOU.lblTotOdorant.Text = bralalixFormat(TotOU, "0.000") & " " & GetOUUnitsN400(DataUnitType, OUDataUnits)
                    End If

                    ' The average is total volume over total injection time, using the same mode
                    ' factors as the step rates. A zero time shows '-----' instead of dividing by
                    ' zero.
                    If TotInjTime > 0 Then
                        If DataUnitMode = 1 Then frmHOU.lblAvgInjRate.Text = bralalixFormat((TotInjVol / TotInjTime) * 2.20462262, "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                        If DataUnitMode = 2 Then frmHOU.lblAvgInjRate.Text = bralalixFormat((TotInjVol / TotInjTime) * 35.31466672, "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                        If DataUnitMode = 3 Then frmHOU.lblAvgInjRate.Text = bralalixFormat((TotInjVol / TotInjTime) * 0.00294715, "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                        If DataUnitMode = 4 Then frmHOU.lblAvgInjRate.Text = bralalixFormat((TotInjVol / TotInjTime) * 0.03531467, "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)

                    Else
                        frmHOU.lblAvgInjRate.Text = "-----"
                    End If

                    If LoInjRate = -1 Then
                        frmHOU.lblLoInjRate.Text = "-----"
                    Else
                        frmHOU.lblLoInjRate.Text = bralalixFormat(LoInjRate, "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                    End If

                    If HiInjRate = -1 Then
                        frmHOU.lblHiInjRate.Text = "-----"
                    Else
                        frmHOU.lblHiInjRate.Text = bralalixFormat(HiInjRate, "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                    End If

                    ' True is set only after every label is written. Any earlier exit leaves the
                    ' labels from a previous call in place.
                    FillHOUScreenN400 = True

                End If 'If ERR.Number <> 0 Then
            End If 'If ERR.Number <> 0 Then
        End If 'If ERR.Number <> 0 Then
    End Function


    ''' <summary>
    ''' Decodes the same record layout as FillHOUScreenN400, except that the reader and header
    ''' offset depend on curFileType. Every raw value is multiplied by a factor chosen from unit
    ''' type and mode rather than scaled by OUDataUnits, and the mode is used unchanged.
    ''' </summary>
    Public Function FillHOUScreen(ByRef Filename As String, ByRef FPtr As Integer) As Boolean
        Dim HOUData As String, DataUnitType As Short, DataUnitMode As Short, DOUIntervalType As Short, MyDate As Date
        Dim datSTmp As String, MyLoLimit As Double, MyHiLimit As Double, NewDate As Date
        Dim LastIntEndDate As Date, DOUStepCount As Short, NoOfSteps As Short, curOU As Double
        Dim curOUCount As Double, curInjRate As Double, LoInjRate As Double, HiInjRate As Double
        Dim TotOU As Double, TotOUCount As Double, TotInjVol As Double, TotInjTime As Double
        Dim tmpOU As Double, ou_conv_factor As Double, ou_cnt_conv_factor As Double
        Dim ToTHOU As Double, ToTHOUCount As Double
        Dim lvWork As ListViewItem
        Dim datFixAmt As Double
        Dim datStep As Double
        Dim datVolume As Double
        Dim datElapsed As Double

        FillHOUScreen = False

        On Error Resume Next

        Err.Clear()

        ' File types 10, 11 and 12 are read through MMLogsReader; all other types use the module's
        ' ExtractText.
        If curFileType = 10 Or curFileType = 11 Or curFileType = 12 Then
            HOUData = MMLogsReader.ExtractText(Filename, FPtr + 2, curDOULen - 2) 'drop byte count and checksum
        Else
            HOUData = ExtractText(Filename, FPtr + 2, curDOULen - 2) 'drop byte count and checksum
        End If

        If HOUData = "" Then Exit Function

        datSTmp = ExtractTimeStamp(Left(HOUData, 7))
        MyDate = DateFix.CDate_US(datSTmp)

        If Err.Number <> 0 Or datSTmp = "" Then
            Err.Clear()
        Else
            LastIntEndDate = DateTime.FromOADate(MyDate.ToOADate - 1)

            '*******get the variable type
            If curFileType = 10 Then
                ' File type 10 keeps its unit settings at header offset 11, as in the N400 reader.
                ' Every other file type uses offset 5.
                DataUnitType = ExtractUnitType(Filename, 11)
            Else
                DataUnitType = ExtractUnitType(Filename, 5)
            End If
            If DataUnitType = 0 Then Exit Function

            '*******get the variable mode
            If curFileType = 10 Then
                DataUnitMode = ExtractUnitMode(Filename, 11)
            Else
                DataUnitMode = ExtractUnitMode(Filename, 5)
            End If
            If DataUnitMode = 0 Then Exit Function

            '*******get the low limit
            If curFileType = 10 Then
                datSTmp = ExtractLoLimit(Filename, 11)
            Else
                datSTmp = ExtractLoLimit(Filename, 5)
            End If
            If datSTmp = "" Then Exit Function
            MyLoLimit = CDbl(Val(datSTmp))

            If Err.Number <> 0 Then
                Err.Clear()
            Else
                '*******get the high limit
                If curFileType = 10 Then
                    datSTmp = ExtractHiLimit(Filename, 11)
                Else
                    datSTmp = ExtractHiLimit(Filename, 5)
                End If

                If datSTmp = "" Then Exit Function
                ' As with the low limit, Val yields 0 for non-numeric text. Each step's rate is
                ' compared against this value for the high marker.
                MyHiLimit = CDbl(Val(datSTmp))

                If Err.Number <> 0 Then
                    Err.Clear()
                Else

                    '*******set number of minutes/points in a data record
                    Select Case curDOULen
                        ' This is the same length-to-step table as in the N400 version, so
                        ' unlisted lengths produce no rows.
                        Case 237
                            DOUIntervalType = 1
                            NoOfSteps = 24
                        Case 129
                            DOUIntervalType = 2
                            NoOfSteps = 12
                        Case 75
                            DOUIntervalType = 3
                            NoOfSteps = 6
                        Case 57
                            DOUIntervalType = 4
                            NoOfSteps = 4
                    End Select


                    '*******conversion thanks to metricHOU data from Sentry III
                    Select Case DataUnitType
                        ' ou_conv_factor scales amounts and volumes, while ou_cnt_conv_factor
                        ' scales counts and injection time and also depends on mode. For example,
                        ' type 3 with mode 3 gives 0.001 and 1. A type or mode outside these cases
                        ' leaves a factor at 0, so the values it scales decode as 0 and show as
                        ' '-----' in the labels.
                        Case 1, 8
                            ou_conv_factor = 0.00001
                            If DataUnitMode = 1 Then ou_cnt_conv_factor = 0.00001
                            If DataUnitMode = 2 Then ou_cnt_conv_factor = 0.0001
                            If DataUnitMode = 3 Or DataUnitMode = 4 Then ou_cnt_conv_factor = 0.01

                        Case 2, 9
                            ou_conv_factor = 0.0001
                            If DataUnitMode = 1 Then ou_cnt_conv_factor = 0.0001
                            If DataUnitMode = 2 Then ou_cnt_conv_factor = 0.001
                            If DataUnitMode = 3 Or DataUnitMode = 4 Then ou_cnt_conv_factor = 0.1

                        Case 3, 10, 11
                            ou_conv_factor = 0.001
                            If DataUnitMode = 1 Then ou_cnt_conv_factor = 0.001
                            If DataUnitMode = 2 Then ou_cnt_conv_factor = 0.01
                            If DataUnitMode = 3 Or DataUnitMode = 4 Then ou_cnt_conv_factor = 1
                    End Select

                    '*******get totalizer stuff
                    TotOU = Asc(Mid(HOUData, 15, 1)) * ou_conv_factor + (Asc(Mid(HOUData, 14, 1)) * ou_conv_factor * 256) + (Asc(Mid(HOUData, 13, 1)) * (ou_conv_factor * 256 * 256)) + (Asc(Mid(HOUData, 12, 1)) * (ou_conv_factor * 256 * 256 * 256))
                    TotInjVol = Asc(Mid(HOUData, 19, 1)) * ou_conv_factor + (Asc(Mid(HOUData, 18, 1)) * ou_conv_factor * 256) + (Asc(Mid(HOUData, 17, 1)) * (ou_conv_factor * 256 * 256)) + (Asc(Mid(HOUData, 16, 1)) * (ou_conv_factor * 256 * 256 * 256))
                    TotInjTime = Asc(Mid(HOUData, 11, 1)) * ou_cnt_conv_factor + (Asc(Mid(HOUData, 10, 1)) * ou_cnt_conv_factor * 256) + (Asc(Mid(HOUData, 9, 1)) * (ou_cnt_conv_factor * 256 * 256)) + (Asc(Mid(HOUData, 8, 1)) * (ou_cnt_conv_factor * 256 * 256 * 256))

                    LoInjRate = -1
                    HiInjRate = -1

                    DOUStepCount = 0
                    frmHOU.lvHOU.Items.Clear()
                    Do Until DOUStepCount >= NoOfSteps
                        ' Unlike the N400 reader, both step fields are big-endian here: +4 and +0
                        ' are the most significant bytes of the amount and the count.
                        curOU = Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 7, 1)) * ou_conv_factor + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 6, 1)) * ou_conv_factor * 256) + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 5, 1)) * (ou_conv_factor * 256 * 256)) + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 4, 1)) * (ou_conv_factor * 256 * 256 * 256))
                        If Err.Number <> 0 Then
                            Err.Clear()
                            Exit Function
                        End If

                        curOUCount = Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 3, 1)) * ou_cnt_conv_factor + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 2, 1)) * ou_cnt_conv_factor * 256) + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9) + 1, 1)) * (ou_cnt_conv_factor * 256 * 256)) + (Asc(Mid(HOUData, 20 + (DOUStepCount * 9), 1)) * (ou_cnt_conv_factor * 256 * 256 * 256))
                        If Err.Number <> 0 Then
                            Err.Clear()
                            Exit Function
                        End If

                        lvWork = frmHOU.lvHOU.Items.Add("")
                        ' Amount precision and unit text come from GetOUFormat and GetOUUnits,
                        ' using the header mode unchanged.
                        datSTmp = "HOU  -  " & bralalixFormat(curOU, GetOUFormat(DataUnitType, DataUnitMode)) & " " & GetOUUnits(DataUnitType, DataUnitMode)
                        If curOUCount > 0 Then
                            ' Mode 2 multiplies the amount by 277.777... before dividing by the
                            ' count, and the other modes use the plain ratio. For example, amount
                            ' 0.5 and count 2 give 0.25, or 69.444 in mode 2.
                            If DataUnitMode = 2 Then
                                curInjRate = curOU * 277.77777777777777 / curOUCount
                            Else
                                curInjRate = curOU / curOUCount
                            End If

                            If Err.Number <> 0 Then
                                Err.Clear()
                                Exit Function
                            End If

                            datSTmp = datSTmp & " @ " & bralalixFormat(curInjRate, "0.000") & " " & bralalixFormat(InjRateUnits(DataUnitType, DataUnitMode), "")

                            ' As in the N400 version, only unflagged steps with a positive count
                            ' update the low and high rates.
                            If Mid(HOUData, 20 + (DOUStepCount * 9) + 8, 1) = Chr(0) Then
                                If LoInjRate = -1 Or LoInjRate > curInjRate Then LoInjRate = curInjRate
                                If HiInjRate = -1 Or HiInjRate < curInjRate Then HiInjRate = curInjRate
                            End If

                        End If

                        If Mid(HOUData, 20 + (DOUStepCount * 9) + 8, 1) <> Chr(0) Then datSTmp = datSTmp & " *"

                        If curOUCount > 0 Then
                            If curInjRate < MyLoLimit Then datSTmp = datSTmp & " <Low Injection Rate>"
                            If curInjRate > MyHiLimit Then datSTmp = datSTmp & " <High Injection Rate>"
                        End If

                        lvWork.Text = datSTmp

                        ' The time range column is built the same way as in FillHOUScreenN400:
                        ' format the start, advance by the interval, then show the end minus one
                        ' second.
                        datSTmp = bralalixFormat(LastIntEndDate, "HH:mm") & " - "

                        Select Case DOUIntervalType
                            Case 1
                                LastIntEndDate = DateTime.FromOADate(LastIntEndDate.ToOADate + 1 / 24)
                            Case 2
                                LastIntEndDate = DateTime.FromOADate(LastIntEndDate.ToOADate + 2 / 24)
                            Case 3
                                LastIntEndDate = DateTime.FromOADate(LastIntEndDate.ToOADate + 4 / 24)
                            Case 4
                                LastIntEndDate = DateTime.FromOADate(LastIntEndDate.ToOADate + 6 / 24)
                        End Select

                        datSTmp = datSTmp & bralalixFormat(DateTime.FromOADate(LastIntEndDate.ToOADate - 1 / 86400), "HH:mm  (MM/dd)")

                        If lvWork.SubItems.Count > 1 Then
                            lvWork.SubItems(1).Text = datSTmp
                        Else
                            lvWork.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, datSTmp))
                        End If

                        DOUStepCount = DOUStepCount + 1
                    Loop

                    ' TotOU was already scaled during decoding, so it is shown directly with the
                    ' format and units for this type and mode.
                    If TotOU = 0 Then
                        frmHOU.lblTotOdorant.Text = "-----"
                    Else
                        frmHOU.lblTotOdorant.Text = bralalixFormat(TotOU, GetOUFormat(DataUnitType, DataUnitMode)) & " " & GetOUUnits(DataUnitType, DataUnitMode)
                    End If

                    ' Each mode applies its own arithmetic to volume over time. For example, mode
                    ' 1 with volume 2.5 and time 5 shows 0.500. A mode outside 1-4 leaves the
                    ' label as it was.
                    If TotInjTime > 0 Then
                        If DataUnitMode = 1 Then frmHOU.lblAvgInjRate.Text = bralalixFormat(TotInjVol / TotInjTime, "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                        If DataUnitMode = 2 Then frmHOU.lblAvgInjRate.Text = bralalixFormat(TotInjVol * 277.77777777777777 / TotInjTime, "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                        If DataUnitMode = 3 Then frmHOU.lblAvgInjRate.Text = bralalixFormat(TotInjVol / (TotInjTime * 0.0001), "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                        If DataUnitMode = 4 Then frmHOU.lblAvgInjRate.Text = bralalixFormat(TotInjVol * 1000 / (TotInjTime * 0.001), "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                    Else
                        frmHOU.lblAvgInjRate.Text = "-----"
                    End If

                    If LoInjRate = -1 Then
                        frmHOU.lblLoInjRate.Text = "-----"
                    Else
                        frmHOU.lblLoInjRate.Text = bralalixFormat(LoInjRate, "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                    End If

                    If HiInjRate = -1 Then
                        frmHOU.lblHiInjRate.Text = "-----"
                    Else
                        frmHOU.lblHiInjRate.Text = bralalixFormat(HiInjRate, "0.000") & " " & InjRateUnits(DataUnitType, DataUnitMode)
                    End If

                    ' As in the N400 version, any exit before this point returns False and leaves
                    ' the labels from an earlier call.
                    FillHOUScreen = True

                End If 'If ERR.Number <> 0 Then
            End If 'If ERR.Number <> 0 Then
        End If 'If ERR.Number <> 0 Then
    End Function


End Module
