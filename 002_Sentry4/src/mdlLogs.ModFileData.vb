Option Strict Off
Option Explicit On

Partial Public Module mdlLogs

    ''' <summary>
    ''' An N400 (type 10) module image: its header, the records the LogFileItems_* parsers take
    ''' from its rings, and the list of records shown in frmMain.lvEventLog. Each list row's Tag is
    ''' "Z " and the index of its record in Displayed_Audit_Trail; the detail forms step through
    ''' that list by the same index.
    ''' </summary>
    Private Partial Class ModFileData

        ' Header of the image. The signature, serial number, firmware, password, model, process,
        ' contract hour and location are where ExtractSN_N400, ExtractFWVer, ExtractPassword,
        ' ExtractUnitType, ExtractUnitMode, ExtractCHour and ExtractLocation read them for type 10.
        ' The location has 64 characters, the other texts 32, one byte each, as clsMMCable's
        ' Initialize_MM400 writes them.
        Private Const ModImageLength As Integer = &H80000       ' the diagnostics ring ends here
        ''' <summary>
        ''' Bytes 2 to 5, between the signature words at 0-1 and 6-7, are read as one 32-bit value
        ''' by GetDataValue32ULE and later printed with at least six digits.
        ''' </summary>
        Private Const HdrSerialNumber As Integer = 2
        ''' <summary>
        ''' The controller firmware takes bytes 8 to 11 and the ISTB firmware bytes 12 to 15, four
        ''' each for FirmwareText. Bytes 8 and 9 also choose the parameter record layout in
        ''' LoadModFile.
        ''' </summary>
        Private Const HdrFirmwareController As Integer = 8
        Private Const HdrFirmwareISTB As Integer = 12
        ''' <summary>
        ''' Six password bytes, 16 to 21. Unlike the text fields, a zero byte among them is skipped
        ''' rather than ending the text.
        ''' </summary>
        Private Const HdrPassword As Integer = 16
        Private Const HdrPasswordLen As Integer = 6
        ''' <summary>
        ''' The model, process and contract hour are 16-bit words at 24, 26 and 28, each decoded
        ''' with GetDataValue16ULE from a two-byte copy.
        ''' </summary>
        Private Const HdrModel As Integer = 24
        Private Const HdrProcess As Integer = 26
        Private Const HdrContractHour As Integer = 28
        ''' <summary>
        ''' The 64-byte location runs from &amp;H20 to &amp;H5F, so the first 32-byte field, the
        ''' company name, starts right after it at &amp;H60.
        ''' </summary>
        Private Const HdrLocation As Integer = &H20
        Private Const HdrLocationLen As Integer = 64
        ''' <summary>
        ''' The 32-byte text fields sit back to back, each &amp;H20 after the one before, so the
        ''' odorant type field ends at &amp;H13F.
        ''' </summary>
        Private Const HdrCompanyName As Integer = &H60
        Private Const HdrCompanyAddress As Integer = &H80
        Private Const HdrCompanyCity As Integer = &HA0
        Private Const HdrCompanyState As Integer = &HC0
        Private Const HdrCompanyZIP As Integer = &HE0
        Private Const HdrModelText As Integer = &H100
        Private Const HdrOdorantType As Integer = &H120
        Private Const HdrTextLen As Integer = 32

        ' Write indexes of the rings; a value past the ring size means the ring holds nothing usable.
        Private Const EventRingIndex As Integer = &H1E02
        ''' <summary>
        ''' The three write-index words lie 8 bytes apart (&amp;H1E02, &amp;H1E0A, &amp;H1E12). Each
        ''' size is the exclusive upper bound Parse_Records checks the index against before it
        ''' parses that ring.
        ''' </summary>
        Private Const EventRingSize As Integer = 2048
        Private Const ParmRingIndex As Integer = &H1E0A
        Private Const ParmRingSize As Integer = 512
        Private Const OURingIndex As Integer = &H1E12
        Private Const OURingSize As Integer = 8192

        ''' <summary>
        ''' The whole image as read. It stays Nothing until LoadModFile reads a file, and
        ''' Parse_Records tests for that before touching it.
        ''' </summary>
        Private _ModFileData() As Byte
        Private _SerialNumber As UInteger
        Private _Password As String = ""
        ''' <summary>
        ''' The raw process word is kept because Process_Type folds both 1 and 2 into Liquid, while
        ''' Get_MM_Config_Info must pass on the exact mode value.
        ''' </summary>
        Private _RawProcess As Integer
        ''' <summary>
        ''' Stored as read. Only Get_MM_Config_Info range-checks it, replacing anything outside 0 to
        ''' 23 with 0.
        ''' </summary>
        Private _ContractHour As Integer
        Private _Location As String = ""
        Private _CompanyName As String = ""
        Private _CompanyAddress As String = ""
        Private _CompanyCity As String = ""
        Private _CompanyState As String = ""
        Private _CompanyZIP As String = ""
        Private _ModelText As String = ""
        Private _OdorantType As String = ""
        ''' <summary>
        ''' LoadModFile sets this from the controller firmware bytes, and Parse_Records hands it to
        ''' the parameter parser before that parser runs.
        ''' </summary>
        Private _DataFormat As MemoryModuleDataFormat = MemoryModuleDataFormat.Undefined

        ''' <summary>
        ''' Stays None for any model word other than 0 to 3.
        ''' </summary>
        Private Model_Type As Z400ModelType = Z400ModelType.None
        ''' <summary>
        ''' Decides whether the hourly ring is parsed as DOUs or LOUs, which list ShowRecords merges
        ''' and which units RateUnits and FlowUnits give. With None, neither hourly list is parsed
        ''' or shown.
        ''' </summary>
        Private Process_Type As Z400ProcessType = Z400ProcessType.None
        Private FirmwareRev_Controller As String = ""
        Private FirmwareRev_ISTB As String = ""

        ''' <summary>
        ''' The five parsers are created once with the object and cleared at the start of every
        ''' Parse_Records, so a reload does not mix records of two images.
        ''' </summary>
        Private _Parms As New LogFileItems_Parms
        Private _Events As New LogFileItems_Events
        Private _DOUs As New LogFileItems_DOUs
        Private _LOUs As New LogFileItems_LOUs
        Private _Diagnostics As New LogFileItems_RunModeDiagnostics

        ''' <summary>
        ''' The records listed by the last ShowRecords, oldest first, of the types LogFileItem_Parm,
        ''' LogFileItems_AlarmEvent_Block_Changes, LogFileItem_DOU and LogFileItem_OU (LOU).
        ''' </summary>
        Private Displayed_Audit_Trail As New List(Of Object)
        ''' <summary>
        ''' Totals and date range of every record in the last ShowRecords date range.
        ''' </summary>
        Private Displayed_Audit_Trail_Log_Summary As New Odorization_Log_Summary

#Region "Loading"

        ''' <summary>
        ''' Reads the image and its header. False when the file cannot be read, is shorter than a
        ''' whole N400 image or lacks the AA 55 / 55 AA signature.
        ''' </summary>
        Public Function LoadModFile(ByVal Filename As String) As Boolean
            ' Scratch buffers for the 16-bit and 32-bit header fields. Each field is copied into
            ' one of them and then decoded, and they are reused field after field.
            Dim Word(1) As Byte
            Dim Dword(3) As Byte

            ' Any read failure, such as a missing or locked file, is reported as False instead of
            ' being thrown to the caller.
            Try
                _ModFileData = System.IO.File.ReadAllBytes(Filename)
            Catch ex As Exception
                Return False
            End Try

            ' Images shorter than &H80000 bytes are refused. This keeps the fixed header offsets
            ' and the ring index words at &H1E02 to &H1E13 inside the array for all later reads.
            If _ModFileData.Length < ModImageLength Then Return False
            ' Or evaluates all four comparisons, which is harmless here because the length check
            ' above guarantees bytes 0 to 7 exist.
            If _ModFileData(0) <> &HAA Or _ModFileData(1) <> &H55 Or _ModFileData(6) <> &H55 Or _ModFileData(7) <> &HAA Then Return False

            Array.Copy(_ModFileData, HdrSerialNumber, Dword, 0, 4)
            _SerialNumber = GetDataValue32ULE(Dword)

            FirmwareRev_Controller = FirmwareText(HdrFirmwareController)
            FirmwareRev_ISTB = FirmwareText(HdrFirmwareISTB)

            ' Parameter blocks written by controller firmware 1.0.x lack the two bytes later
            ' versions added (see LogFileItem_Parm); every other version uses the current layout.
            If _ModFileData(HdrFirmwareController) = 1 And _ModFileData(HdrFirmwareController + 1) = 0 Then
                _DataFormat = MemoryModuleDataFormat.Version_1_0_x
            Else
                _DataFormat = MemoryModuleDataFormat.Current_Version
            End If

            ' Reset first because the field keeps its value from an earlier load. Zero bytes are
            ' skipped wherever they fall, so "12", 0, "34" reads as "1234"; surrounding spaces are
            ' trimmed afterwards.
            _Password = ""
            For i As Integer = HdrPassword To HdrPassword + HdrPasswordLen - 1
                If _ModFileData(i) <> 0 Then _Password = _Password & Chr(_ModFileData(i))
            Next
            _Password = _Password.Trim

            ' The model word is a number, not text. Values 0 to 3 map to the four model types and
            ' anything else leaves Model_Type None.
            Array.Copy(_ModFileData, HdrModel, Word, 0, 2)
            Select Case GetDataValue16ULE(Word)
                Case 0
                    Model_Type = Z400ModelType.Z6400
                Case 1
                    Model_Type = Z400ModelType.Z7400
                Case 2
                    Model_Type = Z400ModelType.Z8400
                Case 3
                    Model_Type = Z400ModelType.Z9400
                Case Else
                    Model_Type = Z400ModelType.None
            End Select

            ' 0 gas, 1 liquid, 2 liquid continuous (the G, L and LC modes); the records of both
            ' liquid modes are read the same way.
            Array.Copy(_ModFileData, HdrProcess, Word, 0, 2)
            ' A value of 2 survives in _RawProcess even though Process_Type below reports it as
            ' Liquid, the same as 1.
            _RawProcess = GetDataValue16ULE(Word)
            Select Case _RawProcess
                Case 0
                    Process_Type = Z400ProcessType.Gas
                Case 1, 2
                    Process_Type = Z400ProcessType.Liquid
                Case Else
                    ' An unknown process word makes Parse_Records parse no hourly records at all,
                    ' and RateUnits and FlowUnits fall back to the gas units.
                    Process_Type = Z400ProcessType.None
            End Select

            Array.Copy(_ModFileData, HdrContractHour, Word, 0, 2)
            ' The contract hour is kept as read here. No range check happens at load time.
            _ContractHour = GetDataValue16ULE(Word)

            ' Each field stops at its first NUL or FF byte, so a never-written field of FF bytes
            ' reads as "" and leaves the location label untouched in FillSummaryLabels.
            _Location = HeaderText(HdrLocation, HdrLocationLen)
            _CompanyName = HeaderText(HdrCompanyName, HdrTextLen)
            _CompanyAddress = HeaderText(HdrCompanyAddress, HdrTextLen)
            _CompanyCity = HeaderText(HdrCompanyCity, HdrTextLen)
            _CompanyState = HeaderText(HdrCompanyState, HdrTextLen)
            _CompanyZIP = HeaderText(HdrCompanyZIP, HdrTextLen)
            _ModelText = HeaderText(HdrModelText, HdrTextLen)
            _OdorantType = HeaderText(HdrOdorantType, HdrTextLen)

            ' True only means the header was read. The record lists stay as they were until
            ' Parse_Records is called.
            Return True
        End Function

        ''' <summary>
        ''' Four firmware bytes (major, minor, revision, build) as "1.1.0.2".
        ''' </summary>
        Private Function FirmwareText(ByVal Pos As Integer) As String
            ' Each byte prints in decimal without padding, so a byte of 10 shows as "10" and the
            ' text runs from 7 to 15 characters.
            Return _ModFileData(Pos).ToString & "." & _ModFileData(Pos + 1).ToString & "." & _ModFileData(Pos + 2).ToString & "." & _ModFileData(Pos + 3).ToString
        End Function

        ''' <summary>
        ''' A space-padded text field of FieldLen bytes, up to its first NUL or erased (FF) byte.
        ''' </summary>
        Private Function HeaderText(ByVal Pos As Integer, ByVal FieldLen As Integer) As String
            ' Built up one character per byte, so each byte becomes the character Chr gives for
            ' it.
            Dim Text As String = ""

            For i As Integer = Pos To Pos + FieldLen - 1
                ' For example, the bytes "A", "B", 0, "C" give "AB": the C after the NUL is never
                ' read. Trim then drops the padding spaces around the text.
                If _ModFileData(i) = 0 Or _ModFileData(i) = &HFF Then Exit For
                Text = Text & Chr(_ModFileData(i))
            Next
            Return Text.Trim
        End Function

        ''' <summary>
        ''' Reads the 16-bit write index stored at Pos. Parse_Records uses it only to decide whether
        ''' a ring holds anything usable.
        ''' </summary>
        Private Function RingIndex(ByVal Pos As Integer) As Integer
            Dim Word(1) As Byte
            Array.Copy(_ModFileData, Pos, Word, 0, 2)
            Return GetDataValue16ULE(Word)
        End Function

        ''' <summary>
        ''' Runs the record parsers over the loaded image. A ring whose write index lies outside
        ''' the ring (an erased or foreign image) is left empty, since the parsers would never reach
        ''' such an index. Gas units log DOUs, liquid units LOUs, from the same hourly ring.
        ''' </summary>
        Public Sub Parse_Records()
            ' Cleared before the Nothing test, so a call without a loaded image leaves every list
            ' empty instead of holding an earlier image's records.
            _Parms.ClearData()
            _Events.ClearData()
            _DOUs.ClearData()
            _LOUs.ClearData()
            _Diagnostics.ClearData()

            ' Without an image there is nothing to parse, and the empty lists make ShowRecords
            ' show its empty-module row.
            If _ModFileData Is Nothing Then Exit Sub

            ' The process type and data format must be set before ParseRecords, since the
            ' parameter layout depends on them. Swapping the order would parse this image with the
            ' previous image's settings.
            _Parms.SetProcessType(Process_Type)
            _Parms.SetModfileDataFormat(_DataFormat)
            ' The index must lie from 0 to 511. Index 511 parses the ring, and 512 or more leaves
            ' the parameter list empty.
            If RingIndex(ParmRingIndex) < ParmRingSize Then _Parms.ParseRecords(_ModFileData)

            ' The event ring is parsed only for an index from 0 to 2047.
            If RingIndex(EventRingIndex) < EventRingSize Then _Events.ParseRecords(_ModFileData)

            ' One hourly ring serves both process types. It is parsed only for an index from 0 to
            ' 8191, and only for a known process type.
            If RingIndex(OURingIndex) < OURingSize Then
                Select Case Process_Type
                    Case Z400ProcessType.Gas
                        _DOUs.ParseRecords(_ModFileData)
                    Case Z400ProcessType.Liquid
                        _LOUs.ParseRecords(_ModFileData)
                End Select
            End If

            ' Diagnostics have no index check here; they are parsed whenever an image is loaded,
            ' after being given the process type.
            _Diagnostics.SetProcessType(Process_Type)
            _Diagnostics.ParseRecords(_ModFileData)
        End Sub

#End Region

#Region "List view"

        ''' <summary>
        ''' Fills frmMain.lvEventLog with the records whose rec* bit is in Flags (recParm; recEvent
        ''' or recAlarm for events and alarms; recDOU or recLOU for the DOUs of a gas unit and the
        ''' LOUs of a liquid one) and whose time lies from FromDate up to, not including, ToDate.
        ''' DateTime.MinValue leaves that end open. Also fills the summary labels and curLogStart /
        ''' curLogEnd.
        ''' </summary>
        Public Sub ShowRecords(ByVal Flags As Integer, ByVal FromDate As Date, ByVal ToDate As Date)
            ' Events and alarms share one switch because both come from the same blocks. DOU and
            ' LOU share one because a unit has only one of the two kinds.
            Dim ShowParms As Boolean = (Flags And recParm) <> 0
            Dim ShowEvents As Boolean = (Flags And (recEvent Or recAlarm)) <> 0
            Dim ShowOUs As Boolean = (Flags And (recDOU Or recLOU)) <> 0
            ' Read positions in the three time-ordered lists. Each one advances only when its head
            ' record is taken by the merge below.
            Dim ParmIdx As Integer = 0
            Dim EventIdx As Integer = 0
            Dim OUIdx As Integer = 0
            Dim OUCount As Integer = 0
            Dim NextItem As NextItemToProcess
            Dim NextStamp As Date
            Dim Item As Object
            Dim Stamp As Date
            Dim Shown As Boolean
            Dim Tag As String
            ' AlarmCount and the usage and rate flags are gathered over every record in the date
            ' range, listed or not. ShownStart and ShownEnd cover only the rows actually listed.
            Dim AlarmCount As Integer = 0
            Dim HaveShown As Boolean = False
            Dim ShownStart As Date
            Dim ShownEnd As Date
            Dim HaveUsage As Boolean = False
            Dim HaveRate As Boolean = False
            Dim UsageMetric As Boolean = False
            Dim RowText As String = ""

            ' InitializeLogScreen puts placeholder texts in the labels, and FillSummaryLabels at
            ' the end overwrites only those it has values for.
            InitializeLogScreen()
            curDisplayFlags = Flags

            ' Cleared before any row is added, so the "Z n" tag of each new row indexes this run's
            ' list and never a stale one.
            Displayed_Audit_Trail.Clear()
            Displayed_Audit_Trail_Log_Summary.Reset()

            Select Case Process_Type
                Case Z400ProcessType.Gas
                    ' Only the hourly list matching the process type takes part. With Process_Type
                    ' None, OUCount stays 0.
                    OUCount = _DOUs.Count
                Case Z400ProcessType.Liquid
                    OUCount = _LOUs.Count
            End Select

            ' BeginUpdate stops redraws while many rows are added. The loop leaves only through
            ' Exit Do, which reaches EndUpdate and the cursor reset.
            Cursor.Current = Cursors.WaitCursor
            frmMain.lvEventLog.BeginUpdate()

            ' An empty image gets one placeholder row tagged "X", which TagIndex maps to -1. The
            ' merge loop then ends on its first pass.
            If _Parms.Count + _Events.Count + OUCount = 0 Then
                AddRow(textEmptyModFile, "X", Nothing)
            End If

            ' The three lists are each in time order; take the oldest head each time.
            Do
                ' On equal stamps the strict comparisons below keep the earlier choice. A
                ' parameter set therefore goes before an event block of the same second, and an
                ' event block before a DOU or LOU. For example, a parameter set at 10:00, a block
                ' at 10:00 and a DOU at 09:00 come out as DOU, parameter set, block.
                NextItem = NextItemToProcess.None
                If ParmIdx < _Parms.Count Then
                    NextItem = NextItemToProcess.Parm
                    NextStamp = _Parms.GetRecord(ParmIdx).TimeStamp
                End If
                If EventIdx < _Events.Count Then
                    ' OrElse matters here: while nothing is chosen, NextStamp still holds the
                    ' previous pass's stamp, so the comparison must be skipped.
                    If NextItem = NextItemToProcess.None OrElse _Events.GetRecord(EventIdx).TimeStamp < NextStamp Then
                        NextItem = NextItemToProcess.AlarmEvent
                        NextStamp = _Events.GetRecord(EventIdx).TimeStamp
                    End If
                End If
                If OUIdx < OUCount Then
                    If Process_Type = Z400ProcessType.Gas Then
                        If NextItem = NextItemToProcess.None OrElse _DOUs.GetRecord(OUIdx).TimeStamp < NextStamp Then
                            NextItem = NextItemToProcess.DOU
                            NextStamp = _DOUs.GetRecord(OUIdx).TimeStamp
                        End If
                    Else
                        If NextItem = NextItemToProcess.None OrElse _LOUs.GetRecord(OUIdx).TimeStamp < NextStamp Then
                            NextItem = NextItemToProcess.LOU
                            NextStamp = _LOUs.GetRecord(OUIdx).TimeStamp
                        End If
                    End If
                End If

                Select Case NextItem
                    Case NextItemToProcess.Parm
                        Item = _Parms.GetRecord(ParmIdx)
                        Shown = ShowParms
                        ' The first parameter set of the image reads as logged and later ones as
                        ' changes. ParmIdx is tested before the date filter, so when the range
                        ' starts later, the first listed set still reads as a change.
                        If ParmIdx = 0 Then RowText = textParmLogged Else RowText = textParmChange
                        ParmIdx += 1
                    Case NextItemToProcess.AlarmEvent
                        Item = _Events.GetRecord(EventIdx)
                        ' RowText is not set for blocks, because AddBlockRows builds their row
                        ' texts itself.
                        Shown = ShowEvents
                        EventIdx += 1
                    Case NextItemToProcess.DOU
                        Item = _DOUs.GetRecord(OUIdx)
                        Shown = ShowOUs
                        RowText = DOUText(Item)
                        OUIdx += 1
                    Case NextItemToProcess.LOU
                        Item = _LOUs.GetRecord(OUIdx)
                        Shown = ShowOUs
                        RowText = LOUText(Item)
                        OUIdx += 1
                    ' None of the three lists has a record left.
                    Case Else
                        Exit Do
                End Select

                ' FromDate is inclusive and ToDate exclusive. With 08:00 and 09:00, a record at
                ' 08:00:00 is kept and one at 09:00:00 is dropped. Dropped records also stay out
                ' of the summary and counts.
                Stamp = NextStamp
                If FromDate <> DateTime.MinValue And Stamp < FromDate Then Continue Do
                If ToDate <> DateTime.MinValue And Stamp >= ToDate Then Continue Do

                ' Every in-range record enters the summary, including kinds not being listed, so
                ' its totals and averages describe the date range and not just the visible rows.
                Displayed_Audit_Trail_Log_Summary.AddTo(Item)

                Select Case NextItem
                    Case NextItemToProcess.AlarmEvent
                        ' Alarms of in-range blocks count even when events and alarms are not
                        ' listed.
                        AlarmCount += AlarmsTurnedOn(Item)
                    Case NextItemToProcess.DOU
                        HaveUsage = True
                        ' UsageMetric ends as the setting of the last in-range DOU or LOU, so the
                        ' totals labels follow the most recent unit choice.
                        UsageMetric = CType(Item, LogFileItem_DOU).ShowInMetric
                        If CType(Item, LogFileItem_DOU).Calculations.Injection_Rate_Calcs_Valid Then HaveRate = True
                    Case NextItemToProcess.LOU
                        HaveUsage = True
                        With CType(Item, LogFileItem_OU)
                            UsageMetric = .OU_Status.UseMetricUnits
                            ' An LOU enables the rate labels only when it is unflagged and has
                            ' accumulated flow in either unit system. The parentheses group the
                            ' Or, and And evaluates both sides.
                            If Not .OU_Status.IsDataFlagged And (.Flow_Accumulated.English_Result > 0 Or .Flow_Accumulated.Metric_Result > 0) Then HaveRate = True
                        End With
                End Select

                ' Records of kinds not being listed stop here, after being counted above.
                If Not Shown Then Continue Do

                ' The tag is built before Add, so n equals the item's index. ShowDetails,
                ' UpdateDetails, the text export and the GetZEOIR functions all rely on "Z n"
                ' pointing back into Displayed_Audit_Trail.
                Tag = "Z " & CStr(Displayed_Audit_Trail.Count)
                Displayed_Audit_Trail.Add(Item)
                ' The merge runs in time order, so the first listed stamp is the earliest and the
                ' last one the latest.
                If Not HaveShown Then
                    ShownStart = Stamp
                    HaveShown = True
                End If
                ShownEnd = Stamp

                If NextItem = NextItemToProcess.AlarmEvent Then
                    ' A block adds one row per event and alarm change, all sharing one tag. A
                    ' block with neither still takes an index but adds no row.
                    AddBlockRows(Item, Tag)
                Else
                    AddRow(RowText, Tag, Stamp)
                End If
            Loop

            frmMain.lvEventLog.EndUpdate()
            Cursor.Current = Cursors.Default

            ' The span of the listed rows is passed only when at least one row was listed;
            ' otherwise the event-span labels keep their placeholders.
            FillSummaryLabels(AlarmCount, HaveShown, ShownStart, ShownEnd, HaveUsage, HaveRate, UsageMetric)
        End Sub

        ''' <summary>
        ''' Each row has three columns: the text, the time, then the date. A Stamp equal to Nothing
        ''' (Date's default) leaves both time columns blank, as for the empty-image row. The text
        ''' export reads these same columns.
        ''' </summary>
        Private Sub AddRow(ByVal Text As String, ByVal Tag As String, ByVal Stamp As Date)
            Dim Row As ListViewItem

            Row = frmMain.lvEventLog.Items.Add(Text)
            If Stamp = Nothing Then
                Row.SubItems.Add("")
                Row.SubItems.Add("")
            Else
                Row.SubItems.Add(bralalixFormat(Stamp, "HH:mm:ss"))
                Row.SubItems.Add(bralalixFormat(Stamp, "MM/dd/yyyy"))
            End If
            ' The tag is the only link from a row back to its record. Rows of one block share it,
            ' so any of them opens the same block.
            Row.Tag = Tag
        End Sub

        ''' <summary>
        ''' One row per event and per alarm change of the block, events first.
        ''' </summary>
        Private Sub AddBlockRows(ByVal Block As LogFileItems_AlarmEvent_Block_Changes, ByVal Tag As String)
            ' Events come before alarm changes. A PowerCycle_NoAlarms event adds an extra
            ' textNoAlarms row right after its power-up row, with the same tag and time.
            For i As Integer = 0 To Block.EventCount - 1
                AddRow(EventText(Block.GetEvent(i)), Tag, Block.TimeStamp)
                If Block.GetEvent(i) = LogFileItems_AlarmEvent_Block_Changes.EventID.PowerCycle_NoAlarms Then
                    AddRow(textNoAlarms, Tag, Block.TimeStamp)
                End If
            Next
            For i As Integer = 0 To Block.AlarmChangeCount - 1
                AddRow(AlarmChangeText(Block.GetAlarmChange(i)), Tag, Block.TimeStamp)
            Next
        End Sub

        ''' <summary>
        ''' The number of alarms the block turns on; the non-alarm signal and verometer states do
        ''' not count.
        ''' </summary>
        Private Function AlarmsTurnedOn(ByVal Block As LogFileItems_AlarmEvent_Block_Changes) As Integer
            ' GetAlarmID gives alarm n the Off value 2n+1 and the On value 2n+2. For example,
            ' Ctrl_RTC_Alm is 1/2 and Tank_LossOfSignal_Alm (n = 29) is 59/60, so an even value
            ' means an alarm turned on.
            Dim Count As Integer = 0

            For i As Integer = 0 To Block.AlarmChangeCount - 1
                Select Case Block.GetAlarmChange(i)
                    ' The four non-alarm On values match this case, which has no body, so they add
                    ' nothing to the count.
                    Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_LowFlowShutOff_NonAlm_On, _
                         LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_NoFlow_NonAlm_On, _
                         LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_OverFlow_NonAlm_On, _
                         LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_OverFill_NonAlm_On
                    Case Else
                        ' The On value of each alarm is even.
                        If (CInt(Block.GetAlarmChange(i)) Mod 2) = 0 Then Count += 1
                End Select
            Next
            Return Count
        End Function

        Private Function EventText(ByVal ID As LogFileItems_AlarmEvent_Block_Changes.EventID) As String
            Select Case ID
                ' Both power-cycle IDs show the same text; PowerCycle_NoAlarms differs only by the
                ' extra row AddBlockRows adds.
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.PowerCycle, LogFileItems_AlarmEvent_Block_Changes.EventID.PowerCycle_NoAlarms
                    Return textPwrUpReset
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.TimeDate_Changed
                    Return textTimeChange
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.System_Stop
                    Return textSystemStopped
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.System_Start
                    Return textSystemStarted
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.Alarm_Switch_Off
                    Return textAlarmSwitchOff
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.Alarm_Switch_On
                    Return textAlarmSwitchOn
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.Remote_Inhibit_Off
                    Return textRemoteInhibitOff
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.Remote_Inhibit_On
                    Return textRemoteInhibitOn
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.RedundancyOffline
                    Return RedundantSysOff
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.RedundancyOnline
                    Return RedundantSysOn
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.RedundancyInCtrl_Off
                    Return RedundantInOff
                Case LogFileItems_AlarmEvent_Block_Changes.EventID.RedundancyInCtrl_On
                    Return RedundantInOn
            End Select
            ' Any ID without its own text, including Ignore_Event, falls back to the generic event
            ' text.
            Return textEvent
        End Function

        Private Function AlarmChangeText(ByVal ID As LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID) As String
            Select Case ID
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ctrl_RTC_Alm_Off : Return PcbRTCCOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ctrl_RTC_Alm_On : Return PcbRTCCOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ctrl_ISTBCable_Alm_Off : Return ISTBCableOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ctrl_ISTBCable_Alm_On : Return ISTBCableOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ctrl_ISTBParmSync_Alm_Off : Return ISTBParaSyncOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ctrl_ISTBParmSync_Alm_On : Return ISTBParaSyncOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ctrl_PCBEEPROM_Alm_Off : Return PCBEEPROMOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ctrl_PCBEEPROM_Alm_On : Return PCBEEPROMOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_LowFlowShutOff_NonAlm_Off : Return LowFlowShutoffOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_LowFlowShutOff_NonAlm_On : Return LowFlowShutoffOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_FlowNoSignal_Alm_Off : Return textFlowNoSignalAOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_FlowNoSignal_Alm_On : Return textFlowNoSignalAOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_LossOfSignal_Alm_Off : Return textLOSOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_LossOfSignal_Alm_On : Return textLOSOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_NoFlow_NonAlm_Off : Return textNoFlowNAOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_NoFlow_NonAlm_On : Return textNoFlowNAOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_OverFlow_NonAlm_Off : Return textOverFlowNAOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_OverFlow_NonAlm_On : Return textOverFlowNAOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_OverFlow_Alm_Off : Return textOverFlowOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Sig_OverFlow_Alm_On : Return textOverFlowOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Pmp_CapacityLo_Alm_Off : Return textPumpCapacityLoOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Pmp_CapacityLo_Alm_On : Return textPumpCapacityLoOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Pmp_CapacityHi_Alm_Off : Return textPumpCapacityHiOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Pmp_CapacityHi_Alm_On : Return textPumpCapacityHiOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Pmp_CapacityCtrl_Alm_Off : Return textPumpCapacityCtrlOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Pmp_CapacityCtrl_Alm_On : Return textPumpCapacityCtrlOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Pmp_ACCCable_Alm_Off : Return textACCCablePumpOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Pmp_ACCCable_Alm_On : Return textACCCablePumpOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Pmp_DiaphragmFailure_Alm_Off : Return textDiaphragmFailPumpOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Pmp_DiaphragmFailure_Alm_On : Return textDiaphragmFailPumpOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_LossOfSignal_Alm_Off : Return textVerLOSOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_LossOfSignal_Alm_On : Return textVerLOSOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_NoFill_Alm_Off : Return textVerNFOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_NoFill_Alm_On : Return textVerNFOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_SlowFill_Alm_Off : Return textVerSFOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_SlowFill_Alm_On : Return textVerSFOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_OverFill_NonAlm_Off : Return textVerOFNAOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_OverFill_NonAlm_On : Return textVerOFNAOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_TempSensorLossOfSignal_Alm_Off : Return textVerTempLOSOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_TempSensorLossOfSignal_Alm_On : Return textVerTempLOSOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_Leak_Alm_Off : Return textVerLeakOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_Leak_Alm_On : Return textVerLeakOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_XferPump_Alm_Off : Return textVerXferLeakOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Ver_XferPump_Alm_On : Return textVerXferLeakOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.InPress_PressureLo_Alm_Off : Return textInletPressLowOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.InPress_PressureLo_Alm_On : Return textInletPressLowOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.InPress_PressureHi_Alm_Off : Return textInletPressHighOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.InPress_PressureHi_Alm_On : Return textInletPressHighOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.InPress_LossOfSignal_Alm_Off : Return textInletPressLOSOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.InPress_LossOfSignal_Alm_On : Return textInletPressLOSOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.InjRate_InjectionRateLo_Alm_Off : Return textInjRateLowOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.InjRate_InjectionRateLo_Alm_On : Return textInjRateLowOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.InjRate_InjectionRateHi_Alm_Off : Return textInjRateHighOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.InjRate_InjectionRateHi_Alm_On : Return textInjRateHighOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Tank_TankLo_Alm_Off : Return textTankLoOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Tank_TankLo_Alm_On : Return textTankLoOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Tank_TankHi_Alm_Off : Return textTankHiOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Tank_TankHi_Alm_On : Return textTankHiOn
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Tank_LossOfSignal_Alm_Off : Return textTankLOSOff
                Case LogFileItems_AlarmEvent_Block_Changes.AlarmChangeID.Tank_LossOfSignal_Alm_On : Return textTankLOSOn
            End Select
            ' Ignore_Alarm_Change and any value without its own case give the generic event text.
            Return textEvent
        End Function

        ''' <summary>
        ''' "DOU - odorant units @ rate units", with " *" when an hour of the day is flagged. The rate
        ''' is the day's flow-weighted one; a day without counted flow has none.
        ''' </summary>
        Private Function DOUText(ByVal DOU As LogFileItem_DOU) As String
            ' For example, an English total of 1.2346 with a valid rate of 0.504 gives textDOU & "
            ' - 1.235 Lb @ 0.50 Lb/MMCF", plus " *" when the record is flagged.
            Dim Metric As Boolean = DOU.ShowInMetric
            Dim Calc As LogFileItem_DOU.DOU_Calc_Results = DOU.Calculations
            Dim Text As String

            If Metric Then
                Text = textDOU & " - " & Calc.Odorant_Total_Metric.ToString("0.000") & " " & MassUnits(True)
                If Calc.Injection_Rate_Calcs_Valid Then Text = Text & " @ " & Calc.Injection_Rate_Average_Metric.ToString("0.00") & " " & RateUnits(True)
            Else
                Text = textDOU & " - " & Calc.Odorant_Total_English.ToString("0.000") & " " & MassUnits(False)
                If Calc.Injection_Rate_Calcs_Valid Then Text = Text & " @ " & Calc.Injection_Rate_Average_English.ToString("0.00") & " " & RateUnits(False)
            End If
            If DOU.Flag_Record Then Text = Text & " *"
            Return Text
        End Function

        ''' <summary>
        ''' Unlike a DOU there is no validity flag, so the rate is shown only when the accumulated
        ''' flow in the chosen units is above zero; the asterisk comes from the OU status.
        ''' </summary>
        Private Function LOUText(ByVal LOU As LogFileItem_OU) As String
            Dim Metric As Boolean = LOU.OU_Status.UseMetricUnits
            Dim Text As String

            If Metric Then
                Text = textLOU & " - " & LOU.Mass_Accumulated.Metric_Result.ToString("0.000") & " " & MassUnits(True)
                If LOU.Flow_Accumulated.Metric_Result > 0 Then Text = Text & " @ " & LOU.Injection_Rate.Metric_Result.ToString("0.00") & " " & RateUnits(True)
            Else
                Text = textLOU & " - " & LOU.Mass_Accumulated.English_Result.ToString("0.000") & " " & MassUnits(False)
                If LOU.Flow_Accumulated.English_Result > 0 Then Text = Text & " @ " & LOU.Injection_Rate.English_Result.ToString("0.00") & " " & RateUnits(False)
            End If
            If LOU.OU_Status.IsDataFlagged Then Text = Text & " *"
            Return Text
        End Function

        Private Function MassUnits(ByVal Metric As Boolean) As String
            If Metric Then Return "kg" Else Return "Lb"
        End Function

        ''' <summary>
        ''' Injection rate units, as the parameter form shows them for the process type.
        ''' </summary>
        Private Function RateUnits(ByVal Metric As Boolean) As String
            ' Only Liquid gets liquid units; Gas and None both get the gas units.
            If Process_Type = Z400ProcessType.Liquid Then
                If Metric Then Return "mg/L" Else Return "Lb/10k Gal"
            Else
                If Metric Then Return "mg/m^3" Else Return "Lb/MMCF"
            End If
        End Function

        ''' <summary>
        ''' Units of the accumulated flow of LogFileItem_OU: MMCF or m^3 for gas, Gal or L for liquid.
        ''' </summary>
        Private Function FlowUnits(ByVal Metric As Boolean) As String
            ' Follows the same rule as RateUnits, with gas units for anything not Liquid.
            If Process_Type = Z400ProcessType.Liquid Then
                If Metric Then Return "L" Else Return "Gal"
            Else
                If Metric Then Return "m^3" Else Return "MMCF"
            End If
        End Function

        ''' <summary>
        ''' The labels under the list: unit, serial number, the span of the whole image, the alarms
        ''' turned on and the span of the listed rows, and the odorant totals of the date range.
        ''' Labels with nothing to show keep InitializeLogScreen's placeholders.
        ''' </summary>
        Private Sub FillSummaryLabels(ByVal AlarmCount As Integer, ByVal HaveShown As Boolean, ByVal ShownStart As Date, ByVal ShownEnd As Date, ByVal HaveUsage As Boolean, ByVal HaveRate As Boolean, ByVal Metric As Boolean)
            ' Nothing in both means no list has contributed yet. WidenRange fills them from the
            ' first list that has records.
            Dim LogStart As Date = Nothing
            Dim LogEnd As Date = Nothing
            ' The summary covers the date range given to ShowRecords, not the whole image.
            Dim Summary As Odorization_Log_Summary.Log_Summary = Displayed_Audit_Trail_Log_Summary.GetSummary

            ' The image span comes from every parsed list regardless of the flags and date range.
            ' Only the hourly list of the unit's process type joins.
            WidenRange(LogStart, LogEnd, _Parms.StartDate, _Parms.EndDate)
            WidenRange(LogStart, LogEnd, _Events.StartDate, _Events.EndDate)
            If Process_Type = Z400ProcessType.Gas Then WidenRange(LogStart, LogEnd, _DOUs.StartDate, _DOUs.EndDate)
            If Process_Type = Z400ProcessType.Liquid Then WidenRange(LogStart, LogEnd, _LOUs.StartDate, _LOUs.EndDate)

            With frmMain
                If _Location <> "" Then .lblLocation.Text = _Location
                ' The "000000" format pads to six digits, so 1234 prints as "001234"; longer
                ' serial numbers print in full.
                .lblSerNum.Text = _SerialNumber.ToString("000000")
                ' curLogStart and curLogEnd change only when some list had records; otherwise they
                ' keep the values of an earlier image.
                If LogStart <> Nothing Then
                    curLogStart = LogStart
                    curLogEnd = LogEnd
                    .lblLogStart.Text = bralalixFormat(LogStart, "MM/dd/yyyy (HH:mm)")
                    .lblLogEnd.Text = bralalixFormat(LogEnd, "MM/dd/yyyy (HH:mm)")
                End If
                ' Always written, so a range without alarms shows 0.
                .lblAlarmCt.Text = CStr(AlarmCount)
                If HaveShown Then
                    .lblEventStart.Text = bralalixFormat(ShownStart, "MM/dd/yyyy (HH:mm)")
                    .lblEventEnd.Text = bralalixFormat(ShownEnd, "MM/dd/yyyy (HH:mm)")
                End If
                If HaveUsage Then
                    ' The totals and rates print in the units of the last in-range DOU or LOU,
                    ' taken from the summary of the date range.
                    If Metric Then
                        .lblTotalOdorant.Text = Summary.Odorant_Used_Metric.ToString("0.000") & " " & MassUnits(True)
                    Else
                        .lblTotalOdorant.Text = Summary.Odorant_Used_English.ToString("0.000") & " " & MassUnits(False)
                    End If
                End If
                If HaveRate Then
                    If Metric Then
                        .lblAvgInjRate.Text = Summary.Injection_Rate_Avg_Metric.ToString("0.00") & " " & RateUnits(True)
                        .lblLowInjRate.Text = Summary.Injection_Rate_Min_Metric.ToString("0.00") & " " & RateUnits(True)
                        .lblHiInjRate.Text = Summary.Injection_Rate_Max_Metric.ToString("0.00") & " " & RateUnits(True)
                    Else
                        .lblAvgInjRate.Text = Summary.Injection_Rate_Avg_English.ToString("0.00") & " " & RateUnits(False)
                        .lblLowInjRate.Text = Summary.Injection_Rate_Min_English.ToString("0.00") & " " & RateUnits(False)
                        .lblHiInjRate.Text = Summary.Injection_Rate_Max_English.ToString("0.00") & " " & RateUnits(False)
                    End If
                End If
            End With
        End Sub

        ''' <summary>
        ''' An empty list reports Nothing as its start and is skipped, while a list with a start is
        ''' taken to have an end as well. For example, a range of 08:00 to 12:00 widened by a list
        ''' of 07:00 to 10:00 becomes 07:00 to 12:00.
        ''' </summary>
        Private Sub WidenRange(ByRef RangeStart As Date, ByRef RangeEnd As Date, ByVal ListStart As Date, ByVal ListEnd As Date)
            If ListStart = Nothing Then Exit Sub
            If RangeStart = Nothing OrElse ListStart < RangeStart Then RangeStart = ListStart
            If RangeEnd = Nothing OrElse ListEnd > RangeEnd Then RangeEnd = ListEnd
        End Sub

        ''' <summary>
        ''' A list row's line of the text export: its text, then time and date ending at column 79.
        ''' With ShowHOU a DOU row is followed by a line for each hour of its day.
        ''' </summary>
        Public Function Get_TXT_File_Data_Item(ByVal Row As ListViewItem, ByVal ShowHOU As Boolean) As String
            Dim Text As String
            Dim Idx As Integer
            Dim HOUText As String = ""
            Dim HOUPeriod As String = ""

            ' The right part is "HH:mm:ss  MM/dd/yyyy", 20 characters, so the description is
            ' padded to 59 and the line ends at column 79. A row with blank time columns has a
            ' right part of just two spaces.
            Text = TXTLine(Row.Text, Row.SubItems(1).Text & "  " & Row.SubItems(2).Text)

            If ShowHOU Then
                ' Only DOU rows get hour lines. Tags that are malformed, "X" or out of range skip
                ' them.
                Idx = TagIndex(CStr(Row.Tag))
                If Idx >= 0 And Idx < Displayed_Audit_Trail.Count Then
                    If TypeOf Displayed_Audit_Trail(Idx) Is LogFileItem_DOU Then
                        ' Hours without a record are skipped, so a day can export fewer than 24
                        ' hour lines.
                        For Hr As Integer = 0 To 23
                            If HOUDetails(Displayed_Audit_Trail(Idx), Hr, HOUText, HOUPeriod) Then
                                Text = Text & vbCrLf & TXTLine(HOUText, HOUPeriod)
                            End If
                        Next
                    End If
                End If
            End If

            Return Text
        End Function

        Private Function TXTLine(ByVal Desc As String, ByVal RightText As String) As String
            ' With a 20-character right part, a 40-character description is padded to 59. One of
            ' 70 is cut to 57 and then padded with two spaces, so a cut description always keeps a
            ' two-space gap. One of exactly 59 passes unchanged.
            If Len(Desc) + Len(RightText) > 79 Then Desc = Left(Desc, 77 - Len(RightText))
            Do Until Len(Desc) + Len(RightText) >= 79
                Desc = Desc & " "
            Loop
            Return Desc & RightText
        End Function

        ''' <summary>
        ''' The hour Hr (0 to 23) of a DOU: its line "HOU  -  odorant @ rate" and its period
        ''' "HH:mm - HH:mm  (MM/dd)". An hour stamp ends its hour. False when the day has no record
        ''' for that hour.
        ''' </summary>
        Private Function HOUDetails(ByVal DOU As LogFileItem_DOU, ByVal Hr As Integer, ByRef HOUText As String, ByRef HOUPeriod As String) As Boolean
            Dim OU As LogFileItem_OU
            ' Hr 23 is the DOU's own stamp and Hr 0 is 23 hours earlier. For a stamp of 07:00, Hr
            ' 0 ends at 08:00 the day before and Hr 22 at 06:00.
            Dim HourEnd As Date = DOU.TimeStamp.AddHours(Hr - 23)
            Dim Metric As Boolean = DOU.ShowInMetric

            OU = DOU.GetOU_byTimestamp(HourEnd)
            ' GetOU_byTimestamp gives Nothing when no hour record ends at that stamp. Every caller
            ' then skips the hour.
            If OU Is Nothing Then Return False

            If Metric Then
                HOUText = textHOU & "  -  " & OU.Mass_Accumulated.Metric_Result.ToString("0.000") & " " & MassUnits(True)
                ' As in LOUText, an hour's rate is shown only when its accumulated flow is above
                ' zero.
                If OU.Flow_Accumulated.Metric_Result > 0 Then HOUText = HOUText & " @ " & OU.Injection_Rate.Metric_Result.ToString("0.00") & " " & RateUnits(True)
            Else
                HOUText = textHOU & "  -  " & OU.Mass_Accumulated.English_Result.ToString("0.000") & " " & MassUnits(False)
                If OU.Flow_Accumulated.English_Result > 0 Then HOUText = HOUText & " @ " & OU.Injection_Rate.English_Result.ToString("0.00") & " " & RateUnits(False)
            End If
            If OU.OU_Status.IsDataFlagged Then HOUText = HOUText & " *"

            ' An hour ending at 08:00 gives "07:00 - 07:59" with that day's MM/dd. One ending at
            ' 00:00 gives "23:00 - 23:59" with the previous day's date, since stepping back one
            ' second crosses midnight.
            HOUPeriod = bralalixFormat(HourEnd.AddHours(-1), "HH:mm") & " - " & bralalixFormat(HourEnd.AddSeconds(-1), "HH:mm  (MM/dd)")
            Return True
        End Function

#End Region

#Region "Details"

        ''' <summary>
        ''' The Displayed_Audit_Trail index in a "Z n" tag, -1 when there is none.
        ''' </summary>
        Private Function TagIndex(ByVal Tag As String) As Integer
            ' "Z 5" gives Val(" 5") = 5, with Val skipping the space, and "Z -2" gives -2. "X", ""
            ' or Nothing give -1, so ShowDetails treats such a tag like the parameter-log request.
            If Tag Is Nothing OrElse Tag.Length < 2 OrElse Tag.Substring(0, 1) <> "Z" Then Return -1
            ' Val stops at the first character that cannot belong to a number, so "Z 12x" gives 12
            ' and "Z x" gives 0.
            Return CInt(Val(Tag.Substring(1)))
        End Function

        Private Function FirstIndexOf(ByVal ItemType As Type) As Integer
            For i As Integer = 0 To Displayed_Audit_Trail.Count - 1
                ' Matches the exact runtime type, so derived types never match. The result is -1
                ' when no such item is listed.
                If Displayed_Audit_Trail(i).GetType Is ItemType Then Return i
            Next
            Return -1
        End Function

        ''' <summary>
        ''' Opens the details of a list row: a parameter set in frmParamLogN400, an event and alarm
        ''' block in frmAlarmLogN400, a DOU's hours in frmHOU. "Z -1" opens the first listed
        ''' parameter set (the parameter log) and "Z -2" the first listed alarm block (the alarm
        ''' log). False when there is nothing to show, e.g. for an LOU row.
        ''' </summary>
        Public Function ShowDetails(ByVal Tag As String) As Boolean
            Dim Idx As Integer
            Dim Item As Object

            Idx = TagIndex(Tag)
            ' The pseudo-tags -1 and -2 become the first listed parameter set or block. When none
            ' is listed, FirstIndexOf gives -1 and the range check below returns False.
            Select Case Idx
                Case -1
                    Idx = FirstIndexOf(GetType(LogFileItem_Parm))
                Case -2
                    Idx = FirstIndexOf(GetType(LogFileItems_AlarmEvent_Block_Changes))
            End Select
            ' Any other negative index, or one past the end of the list, is refused here.
            If Idx < 0 Or Idx >= Displayed_Audit_Trail.Count Then Return False

            Item = Displayed_Audit_Trail(Idx)

            If TypeOf Item Is LogFileItem_Parm Then
                ' The form's default instance is filled before it is shown. On failure it is
                ' closed, so the next opening starts from a fresh form.
                Dim T As frmParamLogN400 = frmParamLogN400
                If Not Populate_Parm_Details_Form(T, Idx) Then
                    T.Close()
                    Return False
                End If
                ' The layout is resumed here, after population and before the form is shown
                ' modally.
                T.ResumeLayout()
                T.ShowDialog()
                Return True
            End If

            If TypeOf Item Is LogFileItems_AlarmEvent_Block_Changes Then
                Dim T As frmAlarmLogN400 = frmAlarmLogN400
                ' Populate_Alarm_Details_Form suspends and resumes the layout itself, so no
                ' ResumeLayout follows here.
                If Not Populate_Alarm_Details_Form(T, Idx) Then
                    T.Close()
                    Return False
                End If
                T.ShowDialog()
                Return True
            End If

            If TypeOf Item Is LogFileItem_DOU Then
                ' The rows are filled first; the form adds the list's columns when it loads.
                If Not FillHOUForm(Item) Then
                    ' FillHOUForm fails when no hour of the day has a record. The form is then
                    ' closed instead of being shown empty.
                    frmHOU.Close()
                    Return False
                End If
                frmHOU.ShowDialog()
                Return True
            End If

            ' LOU rows, and anything else, have no detail form here.
            Return False
        End Function

        ''' <summary>
        ''' Shows entry Idx in the open detail form of its kind, for the Back and Next buttons.
        ''' </summary>
        Public Sub UpdateDetails(ByVal Idx As Integer)
            Dim Ref As Integer = Idx

            ' The Back and Next indexes are -1 when there is no neighbour, so this guard beeps for
            ' them.
            If Idx < 0 Or Idx >= Displayed_Audit_Trail.Count Then
                Beep()
                Exit Sub
            End If

            ' Only parameter sets and event blocks have a form that steps. The default instance of
            ' the right form is refilled in place while it is open, and other kinds just beep.
            If TypeOf Displayed_Audit_Trail(Idx) Is LogFileItem_Parm Then
                Dim T As frmParamLogN400 = frmParamLogN400
                If Not Populate_Parm_Details_Form(T, Ref) Then Beep()
                T.ResumeLayout()
            ElseIf TypeOf Displayed_Audit_Trail(Idx) Is LogFileItems_AlarmEvent_Block_Changes Then
                Dim T As frmAlarmLogN400 = frmAlarmLogN400
                If Not Populate_Alarm_Details_Form(T, Ref) Then Beep()
            Else
                Beep()
            End If
        End Sub

        ''' <summary>
        ''' Fills frmAlarmLogN400 from the event and alarm block at Ref: each pair of boxes shows
        ''' whether the state or alarm was on, and a "*" in the Off box marks a change from the
        ''' previous listed block. From/To bound the time until the next listed block.
        ''' </summary>
        Private Function Populate_Alarm_Details_Form(ByRef T As frmAlarmLogN400, ByVal Ref As Integer) As Boolean
            Dim Block As LogFileItems_AlarmEvent_Block_Changes
            Dim PrevBlock As LogFileItems_AlarmEvent_Block_Changes = Nothing
            Dim NextBlock As LogFileItems_AlarmEvent_Block_Changes = Nothing
            Dim Idx_Previous As Integer = -1
            Dim Idx_Next As Integer = -1
            Dim Data As LogFileItem_Event
            Dim PrevData As LogFileItem_Event = Nothing
            Dim ToStamp As Date

            Try
                ' Assigning to a typed variable under Option Strict Off throws for an item of
                ' another type, as well as for an index out of range. Both end here as False.
                Block = Displayed_Audit_Trail.Item(Ref)
            Catch ex As Exception
                Return False
            End Try

            ' The nearest listed blocks before and after Ref, skipping the parameter sets and
            ' hourly records between them. Types are compared exactly.
            For i As Integer = Ref - 1 To 0 Step -1
                If Displayed_Audit_Trail(i).GetType Is GetType(LogFileItems_AlarmEvent_Block_Changes) Then
                    Idx_Previous = i
                    PrevBlock = Displayed_Audit_Trail(i)
                    Exit For
                End If
            Next
            For i As Integer = Ref + 1 To Displayed_Audit_Trail.Count - 1
                If Displayed_Audit_Trail(i).GetType Is GetType(LogFileItems_AlarmEvent_Block_Changes) Then
                    Idx_Next = i
                    NextBlock = Displayed_Audit_Trail(i)
                    Exit For
                End If
            Next

            ' These are the copies Set_Alarm_Event_Data kept, so reading their flags does not
            ' touch the image.
            Data = Block.Alarm_Event_Data
            If PrevBlock IsNot Nothing Then PrevData = PrevBlock.Alarm_Event_Data

            ' Layout is suspended while about 40 boxes change and resumed once at the end.
            T.SuspendLayout()

            T.lblFrom.Text = bralalixFormat(Block.TimeStamp, "MM/dd/yyyy (HH:mm:ss)")
            If NextBlock IsNot Nothing Then
                ' For example, a block at 10:00:00 followed by one at 10:05:00 shows To as
                ' 10:04:59, while a following block also at 10:00:00 leaves To at 10:00:00.
                ToStamp = NextBlock.TimeStamp
                ' The period ends a second before the next block, unless both share a second.
                If ToStamp > Block.TimeStamp Then ToStamp = ToStamp.AddSeconds(-1)
            Else
                ' The last listed block runs to the end date of the summary that ShowRecords built
                ' over the date range.
                ToStamp = Displayed_Audit_Trail_Log_Summary.GetSummary.EndDate
            End If
            T.lblTo.Text = bralalixFormat(ToStamp, "MM/dd/yyyy (HH:mm:ss)")

            ' These indexes are what the Back and Next buttons pass to UpdateDetails. A value of
            ' -1 disables the button and greys it.
            T.Back_Idx = Idx_Previous
            T.cmdBack.Enabled = (Idx_Previous <> -1)
            If Idx_Previous <> -1 Then T.cmdBack.BackColor = Resources.FgDarkColor Else T.cmdBack.BackColor = Color.DarkGray
            T.Next_Idx = Idx_Next
            T.cmdNext.Enabled = (Idx_Next <> -1)
            If Idx_Next <> -1 Then T.cmdNext.BackColor = Resources.FgDarkColor Else T.cmdNext.BackColor = Color.DarkGray

            ' Each alarm gets an On (Y) box and an Off (N) box, grouped by record byte:
            ' controller, flow input, pump, verometer, inlet, injection rate, then tank.
            ShowFlag(T.ckPCBRTCCY, T.ckPCBRTCCN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ctrl_RTC_Alm)
            ShowFlag(T.ckISTBCableY, T.ckISTBCableN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ctrl_ISTBCable_Alm)
            ShowFlag(T.ckParmSyncY, T.ckParmSyncN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ctrl_ISTBParmSync_Alm)
            ShowFlag(T.ckPCBEEPROMY, T.ckPCBEEPROMN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ctrl_PCBEEPROM_Alm)

            ShowFlag(T.ckLowFlowShutoffY, T.ckLowFlowShutoffN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Sig_LowFlowShutOff_NonAlm)
            ShowFlag(T.ckFlowNoSignalY, T.ckFlowNoSignalN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Sig_FlowNoSignal_Alm)
            ShowFlag(T.ckSignalLosY, T.ckSignalLosN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Sig_LossOfSignal_Alm)
            ShowFlag(T.ckFlowNoSignalNAY, T.ckFlowNoSignalNAN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Sig_NoFlow_NonAlm)
            ShowFlag(T.ckOverFlowNAY, T.ckOverFlowNAN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Sig_OverFlow_NonAlm)
            ShowFlag(T.ckOverFlowY, T.ckOverFlowN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Sig_OverFlow_Alm)

            ShowFlag(T.ckPumpCapacityLoY, T.ckPumpCapacityLoN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Pmp_CapacityLo_Alm)
            ShowFlag(T.ckPumpCapacityHiY, T.ckPumpCapacityHiN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Pmp_CapacityHi_Alm)
            ShowFlag(T.ckPumpCapacityCtrlY, T.ckPumpCapacityCtrlN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Pmp_CapacityCtrl_Alm)
            ShowFlag(T.ckACCCablePumpY, T.ckACCCablePumpN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Pmp_ACCCable_Alm)
            ShowFlag(T.ckDiaphragmFailureY, T.ckDiaphragmFailureN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Pmp_DiaphragmFailure_Alm)

            ShowFlag(T.ckVeromLOSY, T.ckVeromLOSN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ver_LossOfSignal_Alm)
            ShowFlag(T.ckNoFillY, T.ckNoFillN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ver_NoFill_Alm)
            ShowFlag(T.ckSlowFillY, T.ckSlowFillN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ver_SlowFill_Alm)
            ShowFlag(T.ckOverFillY, T.ckOverFillN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ver_OverFill_NonAlm)
            ShowFlag(T.ckTempSensorLosY, T.ckTempSensorLosN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ver_TempSensorLossOfSignal_Alm)
            ShowFlag(T.ckVeromLeakY, T.ckVeromLeakN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ver_Leak_Alm)
            ShowFlag(T.ckXferPumpLeakY, T.ckXferPumpLeakN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Ver_XferPump_Alm)

            ShowFlag(T.ckDiffLoY, T.ckDiffLoN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.InPress_PressureLo_Alm)
            ShowFlag(T.ckDiffHiY, T.ckDiffHiN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.InPress_PressureHi_Alm)
            ShowFlag(T.ckDiffLOSY, T.ckDiffLOSN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.InPress_LossOfSignal_Alm)

            ShowFlag(T.ckInjRateLowY, T.ckInjRateLowN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.InjRate_InjectionRateLo_Alm)
            ShowFlag(T.ckInjRateHighY, T.ckInjRateHighN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.InjRate_InjectionRateHi_Alm)

            ShowFlag(T.ckTankLoY, T.ckTankLoN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Tank_TankLo_Alm)
            ShowFlag(T.ckTankHiY, T.ckTankHiN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Tank_TankHi_Alm)
            ShowFlag(T.ckTankLosY, T.ckTankLosN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Tank_LossOfSignal_Alm)

            ' Only these four state flags have boxes. Evt_StartStop and the one-shot events appear
            ' only as list rows.
            ShowFlag(T.ckRInhibitY, T.ckRInhibitN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Evt_RemoteInhibit)
            ShowFlag(T.ckAlarmSwitchY, T.ckAlarmSwitchN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Evt_SwitchDisable)
            ShowFlag(T.ckFailedOverY, T.ckFailedOverN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Evt_RedundancyOnline)
            ShowFlag(T.ckTookOverY, T.ckTookOverN, Data, PrevData, LogFileItem_Event.EventAlarmFlags.Evt_RedundancyInCtrl)

            T.ResumeLayout()
            ' Update repaints at once, so stepping with Back and Next shows each block without
            ' waiting for the message loop.
            T.Update()

            Return True
        End Function

        Private Sub ShowFlag(ByVal OnBox As CheckBoxEx, ByVal OffBox As CheckBoxEx, ByVal Data As LogFileItem_Event, ByVal PrevData As LogFileItem_Event, ByVal Flag As LogFileItem_Event.EventAlarmFlags)
            ' For example, a flag that is on now but was off in the previous listed block checks
            ' Y, unchecks N and writes "*" in the N box.
            Dim State As Boolean = Data.GetFlagStatus(Flag)

            If State Then
                OnBox.CheckState = CheckState.Checked
                OffBox.CheckState = CheckState.Unchecked
            Else
                OnBox.CheckState = CheckState.Unchecked
                OffBox.CheckState = CheckState.Checked
            End If

            ' The first listed block has no PrevData, so it never gets an asterisk. Only listed
            ' blocks are compared, so a change may span hidden blocks.
            If PrevData IsNot Nothing AndAlso PrevData.GetFlagStatus(Flag) <> State Then
                OffBox.Text = "*"
            Else
                OffBox.Text = ""
            End If
        End Sub

        ''' <summary>
        ''' Lists the hours of a DOU in frmHOU with the day's totals.
        ''' </summary>
        Private Function FillHOUForm(ByVal DOU As LogFileItem_DOU) As Boolean
            Dim Calc As LogFileItem_DOU.DOU_Calc_Results = DOU.Calculations
            Dim Metric As Boolean = DOU.ShowInMetric
            Dim HOUText As String = ""
            Dim HOUPeriod As String = ""
            Dim Row As ListViewItem

            ' Cleared first, so rows of an earlier DOU do not remain.
            frmHOU.lvHOU.Items.Clear()
            For Hr As Integer = 0 To 23
                If HOUDetails(DOU, Hr, HOUText, HOUPeriod) Then
                    Row = frmHOU.lvHOU.Items.Add(HOUText)
                    Row.SubItems.Add(HOUPeriod)
                End If
            Next
            ' A day without any hour record returns False, and ShowDetails then closes the form.
            If frmHOU.lvHOU.Items.Count = 0 Then Return False

            If Metric Then
                frmHOU.lblTotOdorant.Text = Calc.Odorant_Total_Metric.ToString("0.000") & " " & MassUnits(True)
            Else
                frmHOU.lblTotOdorant.Text = Calc.Odorant_Total_English.ToString("0.000") & " " & MassUnits(False)
            End If
            ' With invalid rate calculations the labels get "-----", so no earlier DOU's rates
            ' stay on screen.
            If Calc.Injection_Rate_Calcs_Valid Then
                If Metric Then
                    frmHOU.lblAvgInjRate.Text = Calc.Injection_Rate_Average_Metric.ToString("0.00") & " " & RateUnits(True)
                    frmHOU.lblLoInjRate.Text = Calc.Injection_Rate_Min_Metric.ToString("0.00") & " " & RateUnits(True)
                    frmHOU.lblHiInjRate.Text = Calc.Injection_Rate_Max_Metric.ToString("0.00") & " " & RateUnits(True)
                Else
                    frmHOU.lblAvgInjRate.Text = Calc.Injection_Rate_Average_English.ToString("0.00") & " " & RateUnits(False)
                    frmHOU.lblLoInjRate.Text = Calc.Injection_Rate_Min_English.ToString("0.00") & " " & RateUnits(False)
                    frmHOU.lblHiInjRate.Text = Calc.Injection_Rate_Max_English.ToString("0.00") & " " & RateUnits(False)
                End If
            Else
                frmHOU.lblAvgInjRate.Text = "-----"
                frmHOU.lblLoInjRate.Text = "-----"
                frmHOU.lblHiInjRate.Text = "-----"
            End If
            Return True
        End Function

#End Region

#Region "Graph and setup data"

        Public ReadOnly Property Has_Diagnostics As Boolean
            Get
                ' The count comes from the diagnostics list filled by the last Parse_Records.
                Return _Diagnostics.Count > 0
            End Get
        End Property

        Public Function Diagnostic_Count() As Integer
            Return _Diagnostics.Count
        End Function

        Public Function Get_ProcessType() As Z400ProcessType
            Return Process_Type
        End Function

        ''' <summary>
        ''' A listed DOU (gas): its day's flow-weighted injection rate, odorant and counted flow.
        ''' </summary>
        Public Function GetZEOIRDetails(ByVal Ref As String, ByRef ir_details As MM400IR_Details_DOU) As Boolean
            ' Only DOU rows qualify. An LOU row gives False here and is read with
            ' GetZEOIRLOUDetails.
            Dim Idx As Integer = TagIndex(Ref)
            Dim DOU As LogFileItem_DOU
            Dim Calc As LogFileItem_DOU.DOU_Calc_Results
            Dim Metric As Boolean

            If Idx < 0 Or Idx >= Displayed_Audit_Trail.Count Then Return False
            If Not TypeOf Displayed_Audit_Trail(Idx) Is LogFileItem_DOU Then Return False
            DOU = Displayed_Audit_Trail(Idx)
            Calc = DOU.Calculations
            Metric = DOU.ShowInMetric

            ir_details.timestamp = DOU.TimeStamp
            If Metric Then
                ir_details.ir = Calc.Injection_Rate_Average_Metric
                ir_details.odorantInjected = Calc.Odorant_Total_Metric
                ' The total flow is the flow counted for the flow-weighted rate, so rate, odorant
                ' and flow agree with each other.
                ir_details.totalFlow = Calc.Prop_to_Flow_Flow_Total_Metric
            Else
                ir_details.ir = Calc.Injection_Rate_Average_English
                ir_details.odorantInjected = Calc.Odorant_Total_English
                ir_details.totalFlow = Calc.Prop_to_Flow_Flow_Total_English
            End If
            ' All three unit strings follow the DOU's own metric setting, and the rate and flow
            ' units the process type.
            ir_details.ir_units = RateUnits(Metric)
            ir_details.odorant_units = MassUnits(Metric)
            ir_details.totalflow_units = FlowUnits(Metric)
            Return True
        End Function

        ''' <summary>
        ''' Hour Hr (0 to 23) of a listed DOU; False when the day has no record for it.
        ''' </summary>
        Public Function GetZEOIRHOUDetails(ByVal Ref As String, ByVal hr As Integer, ByRef ir_details As MM400IR_Details_DOU) As Boolean
            Dim Idx As Integer = TagIndex(Ref)
            Dim DOU As LogFileItem_DOU
            Dim OU As LogFileItem_OU
            Dim Metric As Boolean

            If Idx < 0 Or Idx >= Displayed_Audit_Trail.Count Then Return False
            If Not TypeOf Displayed_Audit_Trail(Idx) Is LogFileItem_DOU Then Return False
            ' An hour outside 0 to 23 is refused before the hour end is computed. The mapping is
            ' the same as in HOUDetails, with hour 23 ending at the DOU's own stamp.
            If hr < 0 Or hr > 23 Then Return False
            DOU = Displayed_Audit_Trail(Idx)
            OU = DOU.GetOU_byTimestamp(DOU.TimeStamp.AddHours(hr - 23))
            If OU Is Nothing Then Return False
            Metric = DOU.ShowInMetric

            FillOUDetails(OU, Metric, ir_details)
            Return True
        End Function

        ''' <summary>
        ''' A listed LOU (liquid load cycle).
        ''' </summary>
        Public Function GetZEOIRLOUDetails(ByVal Ref As String, ByRef ir_details As MM400IR_Details_DOU) As Boolean
            Dim Idx As Integer = TagIndex(Ref)
            Dim OU As LogFileItem_OU

            If Idx < 0 Or Idx >= Displayed_Audit_Trail.Count Then Return False
            ' Only LOU rows pass; their own metric setting picks the results and the units.
            If Not TypeOf Displayed_Audit_Trail(Idx) Is LogFileItem_OU Then Return False
            OU = Displayed_Audit_Trail(Idx)

            FillOUDetails(OU, OU.OU_Status.UseMetricUnits, ir_details)
            Return True
        End Function

        ''' <summary>
        ''' Shared by the hour and LOU paths. Metric picks which result of each quantity is copied,
        ''' and the units match that choice.
        ''' </summary>
        Private Sub FillOUDetails(ByVal OU As LogFileItem_OU, ByVal Metric As Boolean, ByRef ir_details As MM400IR_Details_DOU)
            ir_details.timestamp = OU.TimeStamp
            If Metric Then
                ir_details.ir = OU.Injection_Rate.Metric_Result
                ir_details.odorantInjected = OU.Mass_Accumulated.Metric_Result
                ir_details.totalFlow = OU.Flow_Accumulated.Metric_Result
            Else
                ir_details.ir = OU.Injection_Rate.English_Result
                ir_details.odorantInjected = OU.Mass_Accumulated.English_Result
                ir_details.totalFlow = OU.Flow_Accumulated.English_Result
            End If
            ir_details.ir_units = RateUnits(Metric)
            ir_details.odorant_units = MassUnits(Metric)
            ir_details.totalflow_units = FlowUnits(Metric)
        End Sub

        ''' <summary>
        ''' Diagnostic record Ref (0 to Diagnostic_Count - 1). Values are scaled as the parameter
        ''' record stores the same quantities (injection rates in hundredths, pressure in psi or
        ''' tenths of a bar, pump capacity in thousandths); the others are shown as stored. Units
        ''' and the rate shown (per flow or per hour) follow the latest parameter set, or English
        ''' and the last hourly record's mode when there is none.
        ''' </summary>
        Public Function GetZeoDiagnosticGraphData(ByVal Ref As Integer, ByRef diag_data As MM400Diagnostic_graph_data) As Boolean
            Dim Entry As LogFileItem_RunModeDiagEntry
            Dim Metric As Boolean
            Dim PropToFlow As Boolean

            ' Ref indexes the diagnostics list directly, not Displayed_Audit_Trail, so it is
            ' independent of the date range and flags.
            If Ref < 0 Or Ref >= _Diagnostics.Count Then Return False
            Entry = _Diagnostics._DiagData(Ref)

            ' Units and rate mode come from the latest parameter set. Without one, English is used
            ' along with the last hourly record's mode.
            If _Parms.Count > 0 Then
                Metric = (_Parms._lastUnitIsMetric = LogFileItem_Parm.Units_Of_Measure.Metric)
                PropToFlow = (_Parms._lastModePropTime = LogFileItem_Parm.Operating_Mode_Cfg.Proportional_to_Flow)
            Else
                Metric = False
                If Process_Type = Z400ProcessType.Liquid Then PropToFlow = _LOUs._LastRecordPropToFlow Else PropToFlow = _DOUs._LastRecordPropToFlow
            End If

            ' Any exception while reading or scaling an entry is reported as False, leaving
            ' diag_data partly filled.
            Try
                With diag_data
                    .timestamp = Entry.TimeStamp
                    .odorant_temperature = Entry.Odorant_Temperature
                    .flowSigPercent = Entry.Flow_Signal_Pct
                    .verometerLevel = Entry.Verometer_Level
                    .tankLevel = Entry.Tank_Level
                    .acc_ma = Entry.ACC_ma
                    .PumpFlow = Entry.Pump_Flow
                    ' For example, a stored capacity of 12500 gives 12.5. The / operator yields a
                    ' floating result, so no fraction is lost.
                    .PumpCapacity = Entry.Pump_Capacity / 1000
                    If Metric Then
                        ' For example, a metric value of 35 gives 3.5 Bar, while English pressure
                        ' is shown as stored.
                        .inletPressure = Entry.Inlet_Pressure / 10
                        .pressure_units = "Bar"
                        .pump_units = "L/hr"
                        .temp_units = "Deg C"
                    Else
                        .inletPressure = Entry.Inlet_Pressure
                        .pressure_units = "Psi"
                        .pump_units = "Gal/hr"
                        .temp_units = "Deg F"
                    End If
                    If PropToFlow Then
                        ' For example, a stored 125 gives 1.25. Per-flow rates use RateUnits,
                        ' while per-time rates are mass per hour.
                        .IR_60s = Entry.IR_Flow_60s / 100
                        .IR_15m = Entry.IR_Flow_15min / 100
                        .IR_1hr = Entry.IR_Flow_1hr / 100
                        .ir_units = RateUnits(Metric)
                    Else
                        .IR_60s = Entry.IR_Time_60s / 100
                        .IR_15m = Entry.IR_Time_15min / 100
                        .IR_1hr = Entry.IR_Time_1hr / 100
                        If Metric Then .ir_units = "kg/hr" Else .ir_units = "Lb/hr"
                    End If
                End With
            Catch ex As Exception
                Return False
            End Try

            Return True
        End Function

        ''' <summary>
        ''' The module setup of the loaded image, for pre-filling the module setup form.
        ''' </summary>
        Public Sub Get_MM_Config_Info(ByRef InitData As MM400InitData)
            InitData.SN = _SerialNumber
            ' The form selects the mode by this value (0 G, 1 L, 2 LC).
            If _RawProcess >= 0 And _RawProcess <= 2 Then
                ' A process word from 0 to 2 passes through unchanged, so liquid continuous stays
                ' 2. Any other value gives Gas.
                InitData.ProcessType = CType(_RawProcess, Z400ProcessType)
            Else
                InitData.ProcessType = Z400ProcessType.Gas
            End If
            InitData.Password = _Password
            ' A contract hour outside 0 to 23 gives 0, so the form never receives an hour it
            ' cannot show.
            If _ContractHour >= 0 And _ContractHour <= 23 Then
                InitData.ContractHour = _ContractHour
            Else
                InitData.ContractHour = 0
            End If
            InitData.Location_Name = _Location
            InitData.Company_Name = _CompanyName
            InitData.Company_Address = _CompanyAddress
            InitData.Company_City = _CompanyCity
            InitData.Company_State = _CompanyState
            InitData.Company_ZIP = _CompanyZIP
            InitData.Model_Text = _ModelText
            InitData.Odorant_Type = _OdorantType
        End Sub

#End Region

    End Class

End Module
