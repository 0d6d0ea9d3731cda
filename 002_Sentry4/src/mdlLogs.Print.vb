Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports MM_N400

Partial Public Module mdlLogs

    ''' <summary>
    ''' Prints the rows of frmMain.lvEventLog page by page, each page with the header and footer of
    ''' BRALALIX_Print_Header and BRALALIX_Print_Footer. With ShowHOU each DOU row is followed by
    ''' its HOU lines, as CreateTXTFile writes them. PrinterFont and PrinterFontSize are the font
    ''' name and size chosen in frmPrint; Nothing gives frmPrint's default, Microsoft Sans Serif
    ''' 8. Returns False when the job fails, including when no printer is installed and the
    ''' PrintDocument raises.
    ''' </summary>
    Public Function BRALALIX_Print(ByRef ShowHOU As Boolean, ByRef PrinterFont As Object, ByRef PrinterFontSize As Object) As Boolean
        Dim FontName As String
        Dim FontSize As Single
        Dim Doc As PrintDocument

        BRALALIX_Print = False

        FontName = "Microsoft Sans Serif"
        FontSize = 8
        If Not PrinterFont Is Nothing Then
            If Trim(CStr(PrinterFont)) <> "" Then FontName = Trim(CStr(PrinterFont))
        End If
        If Not PrinterFontSize Is Nothing Then
            If Val(CStr(PrinterFontSize)) > 0 Then FontSize = CSng(Val(CStr(PrinterFontSize)))
        End If

        Try
            printFont = New Font(FontName, FontSize)

            ShowHOU_ = ShowHOU
            PageNum = 0
            i_ = 0
            KeepPrinting = True
            PrintHOU = False
            Print_DOUData = ""
            Print_HOUCnt = 0

            Doc = New PrintDocument
            AddHandler Doc.PrintPage, AddressOf BRALALIX_PrintPage
            Doc.Print()
            RemoveHandler Doc.PrintPage, AddressOf BRALALIX_PrintPage
            Doc.Dispose()
        Catch ex As Exception
            KeepPrinting = False
        End Try

        If Not printFont Is Nothing Then printFont.Dispose()
        printFont = Nothing
        Err.Clear()

        ' The page handler clears KeepPrinting on any failure.
        BRALALIX_Print = KeepPrinting

    End Function

    ''' <summary>
    ''' Draws one page: the five header lines, as many rows (and HOU lines) as fit above the
    ''' footer, and the footer with the page number. i_ is the next row of lvEventLog; while
    ''' PrintHOU is set, Print_HOUCnt is the next HOU slot of the DOU record in Print_DOUData.
    ''' </summary>
    Private Sub BRALALIX_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim MarginL As Integer
        Dim MarginTop As Integer
        Dim MarginBot As Integer
        Dim PageX As Integer
        Dim TextY As Integer
        Dim Gap As Integer
        Dim Clearance As Integer
        Dim FooterY As Integer
        Dim MiscY As Integer
        Dim LastY As Integer
        Dim UType As Short
        Dim UMode As Short
        Dim FName As String = ""
        Dim HOUIvl As Short
        Dim CHour As Short
        Dim Kfl As Double
        Dim OUCnt As Short
        Dim LoLimit As Double
        Dim HiLimit As Double
        Dim Kod As Double
        Dim HaveSettings As Boolean
        Dim Item As ListViewItem
        Dim TagText As String
        Dim LeftText As String = ""
        Dim RightText As String = ""
        Dim Ptr As Integer
        Dim LinesOnPage As Integer

        On Error Resume Next
        Err.Clear()

        ' The margins are in hundredths of an inch. Mono's printer draws in points whatever the
        ' page unit, so the page is drawn in points everywhere.
        ev.Graphics.PageUnit = System.Drawing.GraphicsUnit.Point
        MarginL = ev.MarginBounds.Left * 72 / 100
        MarginTop = ev.MarginBounds.Top * 72 / 100
        MarginBot = ev.MarginBounds.Bottom * 72 / 100
        PageX = ev.MarginBounds.Width * 72 / 100
        TextY = CInt(printFont.GetHeight(ev.Graphics))
        Gap = 2
        Clearance = CInt(ev.Graphics.MeasureString("    ", printFont).Width)
        ' The footer is a divider, three summary lines, a blank line and the page number.
        FooterY = 6 * (TextY + Gap)
        If Err.Number <> 0 Then
            Err.Clear()
            KeepPrinting = False
            ev.HasMorePages = False
            Exit Sub
        End If

        ' The unit settings give the mode for the header and the scaling of HOU lines. Without
        ' them only the HOU lines are left out.
        HaveSettings = BRALALIX_Print_HOUSettings(UType, UMode, FName, HOUIvl, CHour, Kfl, OUCnt, LoLimit, HiLimit, Kod)
        If Err.Number <> 0 Then
            Err.Clear()
            HaveSettings = False
        End If

        If Not BRALALIX_Print_Header(MarginL, MarginTop, PageX, Gap, TextY, Clearance, UMode, ev) Or Err.Number <> 0 Then
            Err.Clear()
            KeepPrinting = False
            ev.HasMorePages = False
            Exit Sub
        End If

        ' Rows start below the header's five lines and end above the footer divider.
        MiscY = MarginTop + 5 * (TextY + Gap)
        LastY = MarginBot - FooterY - (TextY + Gap)
        LinesOnPage = 0

        Do While MiscY <= LastY
            If PrintHOU AndAlso Left(CStr(frmMain.lvEventLog.Items(i_).Tag), 1) = "Z" Then
                ' An N400 HOU line is the next line of the text export's, its period the last
                ' characters.
                LeftText = Split(Print_DOUData, vbCrLf)(0)
                Print_DOUData = Mid(Print_DOUData, Len(LeftText) + 3)
                RightText = Right(LeftText, Len("HH:mm - HH:mm  (MM/dd)"))
                LeftText = RTrim(Left(LeftText, Len(LeftText) - Len(RightText)))
                If Print_DOUData = "" Then
                    PrintHOU = False
                    i_ = i_ + 1
                End If
            ElseIf PrintHOU Then
                LeftText = BRALALIX_Print_HOULine(Print_DOUData, Print_HOUCnt, UType, UMode, CHour, Kfl, Kod, OUCnt, LoLimit, HiLimit, RightText)
                Print_HOUCnt = Print_HOUCnt + 1
                ' N300 slots count up from 0 to OUCnt, N200 slots from -24 to 0.
                If Print_HOUCnt = 0 Or Print_HOUCnt >= OUCnt Then
                    PrintHOU = False
                    i_ = i_ + 1
                End If
            ElseIf i_ < frmMain.lvEventLog.Items.Count Then
                Item = frmMain.lvEventLog.Items(i_)
                LeftText = Item.Text
                RightText = Item.SubItems(1).Text & "  " & Item.SubItems(2).Text
                TagText = CStr(Item.Tag)
                Ptr = CInt(Val(Mid(TagText, 2)))
                Print_DOUData = ""
                If ShowHOU_ And HaveSettings Then
                    ' DOU records are read from the same file and positions CreateTXTFile uses.
                    Select Case Left(TagText, 1)
                        Case "D"
                            If OUCnt > 0 Then Print_DOUData = ExtractText(FName, Ptr + 2, curDOULen - 2)
                        Case "d"
                            Print_DOUData = ExtractText(FName, Ptr + 1, 136)
                    End Select
                End If
                ' N400 rows take their HOU lines from the text export, after the row's own line.
                If ShowHOU_ And Left(TagText, 1) = "Z" And Not MyModFile Is Nothing Then Print_DOUData = Mid(MyModFile.Get_TXT_File_Data_Item(Item, True), Len(MyModFile.Get_TXT_File_Data_Item(Item, False)) + 3)
                If Print_DOUData <> "" Then
                    If Left(TagText, 1) = "d" Then
                        ' "d" records carry no slot count; they always hold 24 hours.
                        Print_HOUCnt = -24
                    Else
                        Print_HOUCnt = 0
                    End If
                    PrintHOU = True
                Else
                    i_ = i_ + 1
                End If
            Else
                Exit Do
            End If

            If Err.Number <> 0 Then
                Err.Clear()
                KeepPrinting = False
                ev.HasMorePages = False
                Exit Sub
            End If

            BRALALIX_Print_Line(LeftText, RightText, MarginL, MiscY, PageX, Clearance, ev)
            If Err.Number <> 0 Then
                Err.Clear()
                KeepPrinting = False
                ev.HasMorePages = False
                Exit Sub
            End If
            MiscY = MiscY + TextY + Gap
            LinesOnPage = LinesOnPage + 1
        Loop

        If Not BRALALIX_Print_Footer(MarginL, MarginTop, MarginBot, FooterY, PageX, Gap, TextY, Clearance, UMode, PageNum, ev) Or Err.Number <> 0 Then
            Err.Clear()
            KeepPrinting = False
            ev.HasMorePages = False
            Exit Sub
        End If

        ev.HasMorePages = PrintHOU Or (i_ < frmMain.lvEventLog.Items.Count)
        ' A font too large for even one line between header and footer would never finish.
        If ev.HasMorePages And LinesOnPage = 0 Then
            KeepPrinting = False
            ev.HasMorePages = False
        End If

    End Sub

    ''' <summary>
    ''' Draws a body line: the left text cut to leave Clearance before the right text, which ends
    ''' at the right margin.
    ''' </summary>
    Private Sub BRALALIX_Print_Line(ByVal LeftText As String, ByVal RightText As String, ByVal MarginL As Integer, ByVal MiscY As Integer, ByVal PageX As Integer, ByVal Clearance As Integer, ByRef ev As PrintPageEventArgs)
        Dim Size As Integer

        Size = CInt(ev.Graphics.MeasureString(RightText, printFont).Width)
        Do While Len(LeftText) > 0 And ev.Graphics.MeasureString(LeftText, printFont).Width > (PageX - Size - Clearance)
            LeftText = Left(LeftText, Len(LeftText) - 1)
        Loop
        ev.Graphics.DrawString(LeftText, printFont, System.Drawing.Brushes.Black, MarginL, MiscY, New System.Drawing.StringFormat)
        ev.Graphics.DrawString(RightText, printFont, System.Drawing.Brushes.Black, MarginL + PageX - Size, MiscY, New System.Drawing.StringFormat)

    End Sub

    ''' <summary>
    ''' Builds HOU line Idx of a DOU record read past its type byte, in CreateTXTFile's form:
    ''' " HOU - amount units @ rate units", "*" for a flagged slot and the limit marks, and
    ''' TimeText "HH:mm - HH:mm  (MM/dd)". N300 records (Idx from 0) hold OUCnt 9-byte slots from
    ''' byte 20, flow then odorant, and are stamped at their own time. N200 records (Idx from -24)
    ''' hold 24 5-byte slots from byte 17 and are stamped at the contract hour. The first slot
    ''' starts one day before the stamp.
    ''' </summary>
    Private Function BRALALIX_Print_HOULine(ByVal Data As String, ByVal Idx As Integer, ByVal UType As Short, ByVal UMode As Short, ByVal CHour As Short, ByVal Kfl As Double, ByVal Kod As Double, ByVal OUCnt As Short, ByVal LoLimit As Double, ByVal HiLimit As Double, ByRef TimeText As String) As String
        Dim Stamp As String
        Dim DOUTime As Date
        Dim SlotStart As Date
        Dim SlotHours As Double
        Dim HOU As Double
        Dim Flow As Double
        Dim Rate As Double
        Dim Flags As Integer
        Dim Marked As Boolean
        Dim Slot As Integer
        Dim Line As String

        If Idx < 0 Then
            Slot = Idx + 24
            Stamp = Left(Data, 2)
            If ConvBcd2Long(Mid(Data, 3, 1)) > 78 Then Stamp = Stamp & Chr(25) Else Stamp = Stamp & " "
            Stamp = Stamp & Mid(Data, 3, 1) & Chr(ConvByte2BCD(CByte(CHour))) & vbNullChar & vbNullChar
            SlotHours = 1
            ' Flag bit &H2 is the 17th bit of the amount and &H1 that of the flow.
            Flags = Asc(Mid(Data, 17 + Slot * 5 + 2, 1))
            HOU = (Asc(Mid(Data, 17 + Slot * 5, 1)) * 256.0# + Asc(Mid(Data, 17 + Slot * 5 + 1, 1))) * Kod
            If (Flags And &H2) <> 0 Then HOU = HOU + 65536.0# * Kod
            Flow = (Asc(Mid(Data, 17 + Slot * 5 + 3, 1)) * 256.0# + Asc(Mid(Data, 17 + Slot * 5 + 4, 1))) * Kfl
            If (Flags And &H1) <> 0 Then Flow = Flow + 65536.0# * Kfl
            Marked = (Flags And &H80) <> 0
        Else
            Slot = Idx
            Stamp = Left(Data, 7)
            If OUCnt > 0 Then SlotHours = 24 / OUCnt
            Flow = LogBEValue(Data, 20 + Slot * 9, 4) * Kfl
            HOU = LogBEValue(Data, 20 + Slot * 9 + 4, 4) * Kod
            Marked = Mid(Data, 20 + Slot * 9 + 8, 1) <> vbNullChar
        End If

        DOUTime = DateFix.CDate_US(ExtractTimeStamp(Stamp))
        SlotStart = Date.FromOADate(DOUTime.ToOADate - 1.0# + Slot * SlotHours / 24.0#)

        Line = " HOU - " & bralalixFormat(HOU, GetOUFormat(UType, UMode)) & " " & GetOUUnits(UType, UMode)
        If Flow > 0 Then
            If UMode = 2 Then
                Rate = HOU * 277.77777777777777 / Flow
            Else
                Rate = HOU / Flow
            End If
            Line = Line & " @ " & bralalixFormat(Rate, "0.000") & " " & InjRateUnits(UType, UMode)
        End If
        If Marked Then Line = Line & " *"
        If Flow > 0 Then
            If Rate < LoLimit Then Line = Line & " <Low Injection Rate>"
            If Rate > HiLimit Then Line = Line & " <High Injection Rate>"
        End If

        TimeText = bralalixFormat(SlotStart, "HH:mm") & " - " & _
                   bralalixFormat(Date.FromOADate(SlotStart.ToOADate + SlotHours / 24.0# - 1.0# / 86400.0#), "HH:mm  (MM/dd)")

        BRALALIX_Print_HOULine = Line

    End Function

End Module
