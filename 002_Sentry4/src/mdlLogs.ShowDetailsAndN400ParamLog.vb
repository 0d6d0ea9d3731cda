' Opens the details of a log entry from a tag string. The tag's first letter picks the kind of
' record and the rest of the tag is the entry's file pointer. ShowDetails chooses the file to read
' from curFileType, either the temporary file or the current one. It passes that file, the pointer
' and curLogEnd to a fill function, then shows the matching form modally; when a fill returns
' False the form is closed and a beep sounds instead. FillParamLogN400Screen reads one 128-byte
' parameter entry and its neighbours, then sets the labels, the Back and Next buttons and the
' from-to time range.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports MM_N400

Partial Module mdlLogs
	
	''' <summary>
	''' Reads entry number Index, EntryLen bytes long, starting at BaseAddr, one byte per FileGet.
	''' FileGet positions are 1-based, so offset Addr is read at Addr + 1. For BaseAddr 100,
	''' EntryLen 16 and Index 2 it reads offsets 132 to 147. Any read error returns an empty string
	''' rather than a partial entry.
	''' </summary>
	Private Function ExtractEntry(ByRef BaseAddr As Integer, ByRef EntryLen As Short, ByRef Index As Short, ByRef FileNum As Short) As String
		
		' Errors are not raised here, so each FileGet is checked through Err.Number instead.
		On Error Resume Next
		
		Dim Addr As Integer
		Dim B As Byte
		Dim TempStr As String
		
		Err.Clear()
		TempStr = ""
		For Addr = BaseAddr + Index * EntryLen To BaseAddr + Index * EntryLen + EntryLen - 1
			FileGet(FileNum, B, Addr + 1)
			If Err.Number Then
				Err.Clear()
				TempStr = ""
				Exit For
			End If
			TempStr = TempStr & Chr(B)
		Next Addr
		ExtractEntry = TempStr
		
	End Function
	
	''' <summary>
	''' An empty tag does nothing. Otherwise the first character, case-sensitive, selects the
	''' handler. Uppercase P, E and D use the standard or N400 fill functions, lowercase p, e and d
	''' use the N200 ones, and X, L or any unknown letter only beeps.
	''' </summary>
	Public Sub ShowDetails(ByRef TagString As String)

        If TagString.Length Then
            Dim LogPtr As Integer = 0
            Dim TempFilename As String
            Select Case TagString.Substring(0, 1)
                Case "X", "L"
                    Beep()
                Case "Z"
                    ' With no MyModFile loaded, a Z tag does nothing; a loaded one that reports
                    ' failure beeps.
                    If Not MyModFile Is Nothing Then
                        If MyModFile.ShowDetails(TagString) = False Then
                            Beep()
                            Return
                        End If
                    End If

                Case "P"
                    ' File types 2 and 10 read from curTempFilename and every other type reads
                    ' from curFilename.
                    If curFileType = 2 Or curFileType = 10 Then
                        TempFilename = curTempFilename
                    Else
                        TempFilename = curFilename
                    End If
                    ' Val parses the text after the letter, so tag P1234 gives pointer 1234, and
                    ' non-numeric text gives 0.
                    LogPtr = Val(Mid(TagString, 2))
                    ' Only file type 10 uses the N400 form; all other types use frmParamLog.
                    If curFileType = 10 Then
                        ' The form is filled before it is shown; if filling fails it is closed and
                        ' never shown.
                        If FillParamLogN400Screen(TempFilename, LogPtr, curLogEnd) = False Then
                            frmParamLogN400.Close()
                            Beep()
                            Return
                        End If
                        frmParamLogN400.ShowDialog()
                    Else
                        If FillParamLogScreen(TempFilename, LogPtr, curLogEnd) = False Then
                            frmParamLog.Close()
                            Beep()
                            Return
                        End If
                        frmParamLog.ShowDialog()
                        frmParamLog.Dispose()
                    End If
                Case "E"
                    If curFileType = 2 Or curFileType = 10 Then
                        TempFilename = curTempFilename
                    Else
                        TempFilename = curFilename
                    End If
                    LogPtr = Val(Mid(TagString, 2))
                    If curFileType = 10 Then
                        If FillAlarmLogN400Screen(TempFilename, LogPtr, curLogEnd) = False Then
                            frmAlarmLogN400.Close()
                            Beep()
                            Return
                        End If
                        frmAlarmLogN400.ShowDialog()
                    Else
                        If FillAlarmLogScreen(TempFilename, LogPtr, curLogEnd) = False Then
                            frmAlarmLog.Close()
                            Beep()
                            Return
                        End If
                        frmAlarmLog.ShowDialog()
                        frmAlarmLog.Dispose()
                    End If

                Case "D"
                    If curFileType = 2 Or curFileType = 10 Then
                        TempFilename = curTempFilename
                    Else
                        TempFilename = curFilename
                    End If
                    ' File types 2, 5 and 8 take this branch and types 10, 11 and 12 take the next
                    ' one; a D tag for any other type shows nothing.
                    If curFileType = 2 Or curFileType = 5 Or curFileType = 8 Then
                        LogPtr = Val(Mid(TagString, 2))
                        If FillHOUScreen(TempFilename, LogPtr) = False Then
                            frmHOU.Close()
                            Beep()
                            Return
                        End If
                        ' ShowDialog refuses a form that is already visible, so the form is hidden
                        ' before the modal call.
                        frmHOU.Visible = False
                        frmHOU.ShowDialog()
                    End If

                    If curFileType = 10 Or curFileType = 11 Or curFileType = 12 Then
                        ' This branch shows the form before filling it, which is why it must be
                        ' hidden again before ShowDialog.
                        frmHOU.Show()
                        LogPtr = Val(Mid(TagString, 2))
                        If FillHOUScreenN400(TempFilename, LogPtr) = False Then
                            frmHOU.Close()
                            Beep()
                            Return
                        End If
                        frmHOU.Visible = False
                        frmHOU.ShowDialog()
                    End If

                Case "p"
                    ' The lowercase cases read the temporary file only for file type 1.
                    If curFileType = 1 Then
                        TempFilename = curTempFilename
                    Else
                        TempFilename = curFilename
                    End If
                    LogPtr = Val(Mid(TagString, 2))
                    If FillN200ParamLogScreen(TempFilename, LogPtr, curLogEnd) = False Then
                        frmParamLog.Close()
                        Beep()
                        Return
                    End If
                    frmParamLog.Visible = False
                    frmParamLog.ShowDialog()
                    frmParamLog.Dispose()
                Case "e"
                    If curFileType = 1 Then
                        TempFilename = curTempFilename
                    Else
                        TempFilename = curFilename
                    End If
                    LogPtr = Val(Mid(TagString, 2))
                    If FillN200AlarmLogScreen(TempFilename, LogPtr, curLogEnd) = False Then
                        frmAlarmLog.Close()
                        Beep()
                        Return
                    End If
                    frmAlarmLog.Visible = False
                    frmAlarmLog.ShowDialog()
                    frmAlarmLog.Dispose()
                Case "d"
                    If curFileType = 1 Then
                        TempFilename = curTempFilename
                    Else
                        TempFilename = curFilename
                    End If
                    LogPtr = Val(Mid(TagString, 2))
                    If FillN200HOUScreen(TempFilename, LogPtr) = False Then
                        frmHOU.Close()
                        Beep()
                        Return
                    End If
                    frmHOU.Visible = False
                    frmHOU.ShowDialog()

                Case Else
                    Beep()
                    Return
            End Select

        End If
	End Sub
	
    ''' <summary>
    ''' Fills frmParamLogN400 for the parameter entry at FPtr. It returns True only when every read
    ''' and timestamp conversion succeeded; an early Return can leave the form partly filled. LogEnd
    ''' becomes the end of the range when this is the last entry.
    ''' </summary>
    Public Function FillParamLogN400Screen(ByRef Filename As String, ByRef FPtr As Integer, ByRef LogEnd As Date) As Boolean

        Dim tmpStr As String
        Dim LogRead As String
        Dim LogReadStamp As Date
        Dim ConfigStr As String
        Dim PrevPtr As Integer
        Dim Prev1Filename As String
        Dim NextPtr As Integer
        Dim Next1Filename As String
        Dim NextStamp As Date

        Dim tmpInt As Integer
        Dim SetBytes As String = ""

        FillParamLogN400Screen = False
        ' With errors suppressed, failures show up as a zero unit type or mode, as empty strings
        ' from the reads, or through Err.Number.
        On Error Resume Next
        Dim b As Short
        Dim b2 As Short
        Dim tmpUnitModeUnitType As String

        Err.Clear()

        b = ExtractUnitType(Filename, 11)
        ' A result of 0 from either unit lookup aborts the fill.
        If b = 0 Then
            Return False
        End If

        b2 = ExtractUnitMode(Filename, 11)
        If b2 = 0 Then
            Return False
        End If

        LogRead = MMLogsReader.ExtractText(Filename, FPtr + 2, 128)

        ' An empty result means the entry couldn't be read.
        If LogRead = "" Then Return False
        'LogRead now holds 128 bytes of data
        'Byte 0-5 = Year, month, day, hour, minute, second
        tmpStr = ExtractTimeStampN400(LogRead.Substring(0, 6))
        If tmpStr = "" Then Return False
        LogReadStamp = DateFix.CDate_US(tmpStr)

        ConfigStr = ""
        For tmpInt = 1 To 6
            ConfigStr = ConfigStr & Chr(0)
        Next tmpInt
        'Add 6 missing bytes
        ConfigStr = ConfigStr & Mid(LogRead, 7, 116)
        For tmpInt = 1 To 12
            ConfigStr = ConfigStr & Chr(0)
        Next tmpInt

        ' The neighbouring entries are located from the current one, and -1 means a neighbour was
        ' not found. Both neighbours must also be readable; the next one's first 6 bytes later
        ' give the end of the range.
        PrevPtr = GetPrevParmPtr(Filename, FPtr, LogRead)
        If PrevPtr = -1 Then Return False
        Prev1Filename = ExtractText(Filename, PrevPtr + 1 + 2, 128)
        If Prev1Filename = "" Then Return False
        NextPtr = GetNextParmPtr(Filename, FPtr, LogRead)
        If NextPtr = -1 Then Return False
        Next1Filename = ExtractText(Filename, NextPtr + 1 + 2, 128)
        If Next1Filename = "" Then Return False

        With frmParamLogN400
            ' The model label is the unit type text with Z appended.
            tmpStr = GetUnitTypeText(b) & "Z"
            .lblModel.Text = Trim(tmpStr)
            ' Unit modes 1, 2 and 3 map to Gas, Liquid and Liquid Continuous; any other value
            ' leaves the label blank.
            If b2 = 1 Then
                tmpStr = "Gas"
            ElseIf b2 = 2 Then
                tmpStr = "Liquid"
            ElseIf b2 = 3 Then
                tmpStr = "Liquid Continuous"
            Else
                tmpStr = ""
            End If
            .lblConfig.Text = tmpStr
            ' Substring offsets are 0-based, unlike the 1-based Mid above, so each field is read
            ' from its byte offset in LogRead.
            tmpUnitModeUnitType = MMLogsReader.ExtractNJEXUnit(Asc(LogRead.Substring(6, 1)))
            .lblNjexUnit.Text = tmpUnitModeUnitType
            tmpStr = MMLogsReader.ExtractNJEXMode(Asc(LogRead.Substring(12, 1)))
            ' A nonzero mode byte at offset 12 gets the configuration text from byte 84 appended.
            If Asc(LogRead.Substring(12, 1)) Then
                tmpStr = tmpStr & ExtractConfigText(Asc(LogRead.Substring(84, 1)))
            End If
            .lblNjexMode.Text = tmpStr
            tmpStr = MMLogsReader.ExtractNJEXRedundancy(Asc(LogRead.Substring(8, 1)))
            .lblNjexRedundancy.Text = tmpStr
            tmpStr = MMLogsReader.ExtractPowerLoss(Asc(LogRead.Substring(10, 1)))
            .lblPowerLoss.Text = tmpStr
            tmpStr = MMLogsReader.ExtractBulkTankSignal(Asc(LogRead.Substring(104, 2)))
            .lblBulkTankSignal.Text = tmpStr

            ' A previous pointer equal to FPtr marks the first entry, so Back is disabled and
            ' greyed.
            If FPtr = PrevPtr Then
                .cmdBack.Enabled = False
                .cmdBack.BackColor = System.Drawing.Color.DarkGray
            Else
                .cmdBack.Enabled = True
                .cmdBack.BackColor = Resources.FgDarkColor
            End If

            .lblFrom.Text = bralalixFormat(LogReadStamp, "MM/dd/yyyy (HH:mm:ss)")

            ' A next pointer equal to FPtr marks the last entry, so Next is disabled and the range
            ' ends at LogEnd.
            If FPtr = NextPtr Then
                .cmdNext.Enabled = False
                .cmdNext.BackColor = System.Drawing.Color.DarkGray
                .lblTo.Text = bralalixFormat(LogEnd, "MM/dd/yyyy (HH:mm:ss)")
            Else
                .cmdNext.Enabled = True
                .cmdNext.BackColor = Resources.FgDarkColor

                tmpStr = Left(Next1Filename, 6)
                tmpStr = ExtractTimeStampN400(tmpStr)
                NextStamp = DateFix.CDate_US(tmpStr)
                ' Conversion errors are suppressed rather than thrown, so Err.Number is checked
                ' here along with an empty timestamp.
                If Err.Number Or tmpStr = "" Then
                    Err.Clear()
                    Return False
                End If

                ' Subtracts 1/86400 of a day, which is one second, so the range ends just before
                ' the next entry: a next stamp of 10:00:00 shows as 09:59:59.
                NextStamp = Date.FromOADate(NextStamp.ToOADate - (1 / 86400))

                .lblTo.Text = bralalixFormat(NextStamp, "MM/dd/yyyy (HH:mm:ss)")
            End If
        End With
        FillParamLogN400Screen = True
    End Function

End Module
