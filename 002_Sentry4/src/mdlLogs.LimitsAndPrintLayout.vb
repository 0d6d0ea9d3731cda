Option Strict Off
Option Explicit On

Partial Public Module mdlLogs

    ''' <summary>
    ''' Each limit function covers modes 1 to 4 only, and any other mode returns 0. Modes 1 and 3
    ''' use small-flow ranges, and modes 2 and 4 use larger ones.
    ''' </summary>
    Public Function LoLimitDef(ByRef UMode As Short) As Single
        Select Case UMode
            Case 1
                LoLimitDef = 0.5
            Case 2
                LoLimitDef = 2
            Case 3
                LoLimitDef = 0.1
            Case 4
                LoLimitDef = 2
        End Select
    End Function
    ''' <summary>
    ''' Keep each minimum below the matching default and maximum. For example, mode 1 allows a low
    ''' limit from 0.001 to 1.5 with a default of 0.5.
    ''' </summary>
    Public Function LoLimitMin(ByRef UMode As Short) As Single
        Select Case UMode
            Case 1
                LoLimitMin = 0.001
            Case 2
                LoLimitMin = 0.01
            Case 3
                LoLimitMin = 0.001
            Case 4
                LoLimitMin = 0.01
        End Select
    End Function
    Public Function LoLimitMax(ByRef UMode As Short) As Single
        Select Case UMode
            Case 1
                LoLimitMax = 1.5
            Case 2
                LoLimitMax = 24
            Case 3
                LoLimitMax = 2
            Case 4
                LoLimitMax = 36
        End Select
    End Function
    ''' <summary>
    ''' The default high limit equals LoLimitMax in every mode: 1.5, 24, 2 and 36.
    ''' </summary>
    Public Function HiLimitDef(ByRef UMode As Short) As Single
        Select Case UMode
            Case 1
                HiLimitDef = 1.5
            Case 2
                HiLimitDef = 24
            Case 3
                HiLimitDef = 2
            Case 4
                HiLimitDef = 36
        End Select
    End Function
    Public Function HiLimitMin(ByRef UMode As Short) As Single
        Select Case UMode
            Case 1
                HiLimitMin = 0.1
            Case 2
                HiLimitMin = 2
            Case 3
                HiLimitMin = 0.1
            Case 4
                HiLimitMin = 2
        End Select
    End Function
    ''' <summary>
    ''' Modes 1 and 3 share a high limit ceiling of 9.999, and modes 2 and 4 share a ceiling of 160.
    ''' </summary>
    Public Function HiLimitMax(ByRef UMode As Short) As Single
        Select Case UMode
            Case 1
                HiLimitMax = 9.999
            Case 2
                HiLimitMax = 160
            Case 3
                HiLimitMax = 9.999
            Case 4
                HiLimitMax = 160
        End Select
    End Function
    ''' <summary>
    ''' Both optional font arguments pass straight through to BRALALIX_Print by reference.
    ''' </summary>
    Public Function PrintRecords(ByRef ShowHOU As Boolean, Optional ByRef PrinterFont As Object = Nothing, Optional ByRef PrinterFontSize As Object = Nothing) As Boolean
        Return BRALALIX_Print(ShowHOU, PrinterFont, PrinterFontSize)
    End Function

    ''' <summary>
    ''' Reads the unit settings from the current log file name.
    ''' </summary>
    Public Function BRALALIX_Print_HOUSettings(ByRef UType As Short, ByRef UMode As Short, ByRef FName As String, ByRef HOUIvl As Short, ByRef CHour As Short, ByRef Kfl As Double, ByRef OUCnt As Short, ByRef LoLimit As Double, ByRef HiLimit As Double, ByRef Kod As Double) As Boolean
        Dim sNewFlow As String
        'Sets the unit type-
        If curFileType = 1 Or curFileType = 2 Or curFileType = 10 Then
            FName = curTempFilename
        Else
            FName = curFilename
        End If
        ' File types 2, 5 and 8 use 5 as the second argument, types 10, 11 and 12 use 11, and all
        ' others use 4. Every Extract call below repeats this grouping, so a new file type must be
        ' added to all four blocks.
        If curFileType = 2 Or curFileType = 5 Or curFileType = 8 Then
            UType = ExtractUnitType(FName, 5)
        ElseIf curFileType = 10 Or curFileType = 11 Or curFileType = 12 Then
            UType = ExtractUnitType(FName, 11)
        Else
            UType = ExtractUnitType(FName, 4)
        End If
        'Check to make sure a unit type has been selected-
        If UType = 0 Then
            Return False
        End If
        'Extract the unit mode from the filename-
        If curFileType = 2 Or curFileType = 5 Or curFileType = 8 Then
            UMode = ExtractUnitMode(FName, 5)
        ElseIf curFileType = 10 Or curFileType = 11 Or curFileType = 12 Then
            UMode = ExtractUnitMode(FName, 11)
        Else
            UMode = ExtractUnitMode(FName, 4)
        End If
        'Check to make sure a unit mode has been selected-
        If UMode = 0 Then
            Return False
        End If
        'Extract the low limit from the filename-
        If curFileType = 2 Or curFileType = 5 Or curFileType = 8 Then
            sNewFlow = ExtractLoLimit(FName, 5)
        ElseIf curFileType = 10 Or curFileType = 11 Or curFileType = 12 Then
            sNewFlow = ExtractLoLimit(FName, 11)
        Else
            sNewFlow = ExtractLoLimit(FName, 4)
        End If
        'Check to make sure an odor level has been selected-
        If sNewFlow = "" Then
            Return False
        End If
        LoLimit = Val(sNewFlow)
        'Check to make sure a valid value was entered-
        If Err.Number <> 0 Then
            Err().Clear()
            Return False
        End If
        'Extract the high limit value from the filename-
        If curFileType = 2 Or curFileType = 5 Or curFileType = 8 Then
            sNewFlow = ExtractHiLimit(FName, 5)
        ElseIf curFileType = 10 Or curFileType = 11 Or curFileType = 12 Then
            sNewFlow = ExtractHiLimit(FName, 11)
        Else
            sNewFlow = ExtractHiLimit(FName, 4)
        End If
        'Check to make sure an odor level has been selected-
        If sNewFlow = "" Then
            Return False
        End If
        HiLimit = Val(sNewFlow)
        'Check to make sure a valid value was entered-
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        'Extract the compressor cut on time from the filename-
        If curFileType = 1 Or curFileType = 4 Or curFileType = 7 Then
            CHour = ExtractCHour(FName, curFileType)
            If CHour = -1 Then
                Return False
            End If
        End If
        'Determine length of DOU/LOU message-
        Select Case curDOULen
            Case 237
                HOUIvl = 1
                OUCnt = 24
            Case 129
                HOUIvl = 2
                OUCnt = 12
            Case 75
                HOUIvl = 3
                OUCnt = 6
            Case 57
                HOUIvl = 4
                OUCnt = 4
        End Select
        'Determine resolution of volume sum totals-
        GetLogScaleFactors(UType, UMode, Kod, Kfl)
        Return True
    End Function
    ''' <summary>
    ''' The odorant (Kod) and flow (Kfl) resolutions by unit type and mode, for the print and the
    ''' list (the graphs keep a copy of their own). An unlisted type leaves both as they were.
    ''' </summary>
    Private Sub GetLogScaleFactors(ByVal UType As Short, ByVal UMode As Short, ByRef Kod As Double, ByRef Kfl As Double)
        Select Case UType
            Case 1, 5, 8
                Kod = 0.00001
                If (UType = 1 Or UType = 8) Then
                    If UMode = 1 Then Kfl = 0.00001
                    If UMode = 2 Then Kfl = 0.0001
                    If UMode = 3 Or UMode = 4 Then Kfl = 0.01
                Else
                    Kfl = 0.00001
                End If
            Case 2, 6, 9
                Kod = 0.0001
                If (UType = 2 Or UType = 9) Then
                    If UMode = 1 Then Kfl = 0.0001
                    If UMode = 2 Then Kfl = 0.001
                    If UMode = 3 Or UMode = 4 Then Kfl = 0.1
                Else
                    Kfl = 0.0001
                End If
            Case 3, 4, 7, 10, 11
                Kod = 0.001
                If (UType = 3 Or UType = 10 Or UType = 11) Then
                    If UMode = 1 Then Kfl = 0.001
                    If UMode = 2 Then Kfl = 0.01
                    If UMode = 3 Or UMode = 4 Then Kfl = 1.0#
                Else
                    ' Types 4 and 7 have no mode 3 or 4 case, so every mode except 2 gets 0.001.
                    If UMode = 2 Then Kfl = 0.01 Else Kfl = 0.001
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Prints a footer layout on the page
    ''' </summary>
    Public Function BRALALIX_Print_Footer(ByVal MarginL As Integer, ByVal MarginTop As Integer, _
                                        ByVal MarginBot As Integer, ByVal FooterY As Integer, _
                                        ByVal PageX As Integer, ByVal Gap As Integer, _
                                        ByVal TextY As Integer, ByVal Clearance As Integer, _
                                        ByVal UMode As Short, ByRef PageNum As Integer, _
                                        ByRef ev As System.Drawing.Printing.PrintPageEventArgs) As Boolean
        Dim ESLine, tESLine As String
        Dim Size As Integer
        Dim PageHeight As Single = 0
        Dim PageLines As Single = 0
        Dim SkipLines As Integer = 0
        Dim MiscX As Integer = MarginL
        Dim MiscY As Integer = MarginBot - FooterY
        'Initial error check-
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        'Print divider line at the begining of the footer -
        'Need to expand the length to cover the entire page width.
        ESLine = "="
        ' The loop stops at the first run that reaches PageX. Removing one "=" afterwards leaves
        ' the longest run narrower than the page.
        Do While ev.Graphics.MeasureString(ESLine, printFont).Width < PageX
            If Err.Number <> 0 Then
                Err.Clear()
                Return False
            End If
            ESLine &= "="
        Loop
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ESLine = Left(ESLine, Len(ESLine) - 1)
        ev.Graphics.DrawString(ESLine, printFont, System.Drawing.Brushes.Black, _
        MiscX, MiscY, New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        'Skip a line-
        MiscX = MarginL
        MiscY = MiscY + TextY + Gap
        'Print the following on the line-
        '  "Alarm Count: (summary info)   v   From:  (start-date/time)   To:  (end-date/time)"
        '  where "v" is the vertical divider.
        ESLine = "Alarm Count: " & frmMain.lblAlarmCt.Text
        Size = CInt(ev.Graphics.MeasureString(ESLine, printFont).Width)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        tESLine = "From: " & frmMain.lblEventStart.Text & "     To: " & frmMain.lblEventEnd.Text
        ' The range is cut from its end until it fits PageX minus the alarm text minus Clearance
        ' on both sides. This keeps the "To:" time from running into the right margin.
        Do While (ev.Graphics.MeasureString(tESLine, printFont).Width > (PageX - (Clearance * 2) - Size))
            If Err.Number <> 0 Then
                Err.Clear()
                Return False
            End If
            tESLine = Left(tESLine, Len(tESLine) - 1)
        Loop
        ev.Graphics.DrawString(ESLine, printFont, System.Drawing.Brushes.Black, _
        MiscX, MiscY, New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ' The date range is centred in the space to the right of the alarm text. For example, with
        ' PageX 700, Size 150 and a range 400 wide, it starts at MarginL + 150 + (550 - 400) / 2 =
        ' MarginL + 225.
        ev.Graphics.DrawString(tESLine, printFont, System.Drawing.Brushes.Black, _
        (MiscX + Size) + ((PageX - Size) - ev.Graphics.MeasureString(tESLine, printFont).Width) / 2, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        'Skip a line.
        MiscX = MarginL
        MiscY = MiscY + TextY + Gap
        'Print the following on the line-
        '  "Avg. Injection Rate: (summary info)   v   Low Injection Rate:  (summary info)"
        '  where "v" is the vertical divider.
        ESLine = "Avg. Injection Rate: " & frmMain.lblAvgInjRate.Text
        tESLine = "Low Injection Rate: " & frmMain.lblLowInjRate.Text
        Size = CInt(ev.Graphics.MeasureString(tESLine, printFont).Width)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ' Only the left text is shortened. The right-hand rate keeps its full width because Size
        ' was measured from it.
        Do While (ev.Graphics.MeasureString(ESLine, printFont).Width > (PageX - Clearance - Size))
            If Err.Number <> 0 Then
                Err.Clear()
                Return False
            End If
            ESLine = Left(ESLine, Len(ESLine) - 1)
        Loop
        ev.Graphics.DrawString(ESLine, printFont, System.Drawing.Brushes.Black, MiscX, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ' The right column is placed so that it ends exactly at MarginL + PageX. The left text was
        ' cut first to leave Clearance between the two columns.
        ev.Graphics.DrawString(tESLine, printFont, System.Drawing.Brushes.Black, MarginL + PageX - Size, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        'Skip a line-
        MiscX = MarginL
        MiscY = MiscY + TextY + Gap
        'Print the following on the line-
        '  "Total Odorant Used: (summary info)   v   High Injection Rate:  (summary info)"
        '  where "v" is the vertical divider.
        ESLine = "Total Odorant Used: " & frmMain.lblTotalOdorant.Text
        tESLine = "High Injection Rate: " & frmMain.lblHiInjRate.Text
        Size = CInt(ev.Graphics.MeasureString(tESLine, printFont).Width)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        Do While (ev.Graphics.MeasureString(ESLine, printFont).Width > (PageX - Clearance - Size))
            If Err.Number <> 0 Then
                Err.Clear()
                Return False
            End If
            ESLine = Left(ESLine, Len(ESLine) - 1)
        Loop
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ev.Graphics.DrawString(ESLine, printFont, System.Drawing.Brushes.Black, MiscX, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ev.Graphics.DrawString(tESLine, printFont, System.Drawing.Brushes.Black, MarginL + PageX - Size, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        'Skip 2 lines-
        MiscX = MarginL
        ' Two line heights separate the page number from the last summary line.
        MiscY = MiscY + ((TextY + Gap) * 2)
        'Increment the page number by 1 before printing the page number-
        PageNum = PageNum + 1
        ESLine = "Page " & bralalixFormat(PageNum, "0")
        ' The page label is centred on the printable width, starting from MarginL.
        MiscX = (MarginL + PageX / 2) - (ev.Graphics.MeasureString(ESLine, printFont).Width / 2)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ev.Graphics.DrawString(ESLine, printFont, System.Drawing.Brushes.Black, MiscX, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Prints a header layout on the page
    ''' </summary>
    Public Function BRALALIX_Print_Header(ByVal MarginL As Integer, ByVal MarginTop As Integer, _
                                     ByVal PageX As Integer, ByVal Gap As Integer, _
                                     ByVal TextY As Integer, ByVal Clearance As Integer, _
                                     ByVal UMode As Short, ByRef ev As System.Drawing.Printing.PrintPageEventArgs) As Boolean
        Dim ESLine, tESLine As String
        Dim Size As Integer
        Dim PageHeight As Single = 0
        Dim PageLines As Single = 0
        Dim SkipLines As Integer = 0
        PageHeight = ev.MarginBounds.Width
        PageLines = ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)
        Dim MiscX As Integer = MarginL
        Dim MiscY As Integer = MarginTop
        '=== Page 1 Header ===
        'Write the file name-
        ESLine = "File: " & curFilename
        ' Ensure full filename displayed
        Do While (ev.Graphics.MeasureString(ESLine, printFont).Width > PageX)
            If Err.Number <> 0 Then
                Err.Clear()
                Return False
            End If
            ESLine = Left(ESLine, Len(ESLine) - 1)
        Loop
        ev.Graphics.DrawString(ESLine, printFont, System.Drawing.Brushes.Black, MiscX, MiscY, _
        New System.Drawing.StringFormat)
        SkipLines = SkipLines + 1
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        'Write the following on the second line-
        '  "Unit Location:    (Location fld)    v   Log Start:  (log start date/time)"
        '  where "v" is the vertical divider.
        MiscX = MarginL
        MiscY = MiscY + TextY + Gap
        ESLine = "Unit Location: " & frmMain.lblLocation.Text
        tESLine = "Log Start: " & frmMain.lblLogStart.Text
        Size = CInt(ev.Graphics.MeasureString(tESLine, printFont).Width)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ' The same rule applies to each two-column header line. The right-hand text is kept whole,
        ' and the left-hand text is cut to fit.
        Do While (ev.Graphics.MeasureString(ESLine, printFont).Width > (PageX - Size - Clearance))
            If Err.Number <> 0 Then
                Err.Clear()
                Return False
            End If
            ESLine = Left(ESLine, Len(ESLine) - 1)
        Loop
        ev.Graphics.DrawString(ESLine, printFont, System.Drawing.Brushes.Black, MiscX, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ev.Graphics.DrawString(tESLine, printFont, System.Drawing.Brushes.Black, MarginL + PageX - Size, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        'Write the following on the third line-
        '  "Serial No:    (field serial number)   v   Log End:  (log end date/time)"
        '  where "v" is the Vertical divider.
        MiscX = MarginL
        MiscY = MiscY + TextY + Gap
        ESLine = "Serial No: " & frmMain.lblSerNum.Text
        tESLine = "Log End: " & frmMain.lblLogEnd.Text
        Size = CInt(ev.Graphics.MeasureString(tESLine, printFont).Width)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        Do While (ev.Graphics.MeasureString(ESLine, printFont).Width > (PageX - Size - Clearance))
            If Err.Number <> 0 Then
                Err.Clear()
                Return False
            End If
            ESLine = Left(ESLine, Len(ESLine) - 1)
        Loop
        ev.Graphics.DrawString(ESLine, printFont, System.Drawing.Brushes.Black, MiscX, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ev.Graphics.DrawString(tESLine, printFont, System.Drawing.Brushes.Black, MarginL + PageX - Size, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        'Write the following on the fourth line-
        '  "EVENT:  <DOU's; Alarms/Events; Param Changes NOT Shown>   v  TIME        DATE"
        '  where "v" is the Vertical divider.
        MiscX = MarginL
        MiscY = MiscY + TextY + Gap
        ESLine = " EVENT  "
        ' 44 is 32 Or 8 Or 4. With all three bits set, every item is shown and no bracketed notice
        ' is added. A clear bit puts that item into the NOT Shown list.
        If curDisplayFlags <> 44 Then
            ESLine &= "<"
            If (curDisplayFlags And 32) = 0 Then
                ' Modes 1 and 2 call the hourly records DOU's, and the other modes call them
                ' LOU's.
                If UMode = 1 Or UMode = 2 Then
                    ESLine &= "DOU's"
                Else
                    ESLine &= "LOU's"
                End If
            End If
            If (curDisplayFlags And 8) = 0 Then
                ' A "; " separator goes in only when something already follows the "<", so the
                ' first listed item has no leading separator.
                If Len(ESLine) > Len(" EVENT  <") Then
                    ESLine &= "; "
                End If
                ESLine &= "Alarms/Events"
            End If
            If (curDisplayFlags And 4) = 0 Then
                If Len(ESLine) > Len(" EVENT  <") Then
                    ESLine &= "; "
                End If
                ESLine &= "Param Changes"
            End If
            ESLine &= " NOT Shown>"
        End If
        tESLine = "TIME         DATE    "
        Size = CInt(ev.Graphics.MeasureString(tESLine, printFont).Width)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        Do While (ev.Graphics.MeasureString(ESLine, printFont).Width > (PageX - Size - Clearance))
            If Err.Number <> 0 Then
                Err.Clear()
                Return False
            End If
            ESLine = Left(ESLine, Len(ESLine) - 1)
        Loop
        ev.Graphics.DrawString(ESLine, printFont, System.Drawing.Brushes.Black, MiscX, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ev.Graphics.DrawString(tESLine, printFont, System.Drawing.Brushes.Black, MarginL + PageX - Size, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        'Print line to divide the header from the rest of the summary info-
        'Need to expand the length to cover the entire page width.
        MiscX = MarginL
        MiscY = MiscY + TextY + Gap
        ESLine = "="
        ' This test uses <= so the run grows past PageX. After the last "=" is removed, the run
        ' can be exactly PageX wide.
        Do While (ev.Graphics.MeasureString(ESLine, printFont).Width <= PageX)
            If Err.Number <> 0 Then
                Err.Clear()
                Return False
            End If
            ESLine = ESLine & "="
        Loop
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        ESLine = Left(ESLine, Len(ESLine) - 1)
        ev.Graphics.DrawString(ESLine, printFont, System.Drawing.Brushes.Black, MiscX, MiscY, _
        New System.Drawing.StringFormat)
        If Err.Number <> 0 Then
            Err.Clear()
            Return False
        End If
        Return True
    End Function
End Module
