' Turns a raw memory-module byte image into collections of log records. It walks fixed-size slots
' in circular buffers, taking the live index and a wrap flag from header words. Parameter records
' (128 bytes from &H20000, 512 slots) are reduced to the first valid record plus each later one
' whose parameters differ from the last kept record. The 16-byte OU slots from &H30000 (8192
' slots) are read either as gas records, which are filtered for data and grouped into 24-hour
' windows ending on the contract hour stored at &H1C, or as liquid records kept one by one. Each
' ParseRecords also sets StartDate and EndDate to the earliest and latest timestamps. The
' parameter collection parses nothing until both its process type and its data format are set.
Option Explicit On
Imports Microsoft.VisualBasic.FileIO
Imports Gigasoft.ProEssentials

Partial Public Module mdlLogs

#Region "LogFileItems_Parms"

    ''' <summary>
    ''' Collection of parameter records that marks where settings changed. It also remembers the
    ''' timestamp, units and mode of the most recent units or operating-mode change seen while
    ''' parsing.
    ''' </summary>
    Private Class LogFileItems_Parms
        ''' <summary>
        ''' Holds only records that start a new run of parameters. The first valid record is always
        ''' kept, and after that a record is kept only when its parameters differ from the last kept
        ''' one.
        ''' </summary>
        Private _ParmChanges As New List(Of LogFileItem_Parm)
        Private _StartDate As Date = Date.MinValue
        Private _EndDate As Date = Date.MinValue
        ''' <summary>
        ''' Counts slots whose record failed IsValid during ParseRecords. ClearData resets it to
        ''' zero.
        ''' </summary>
        Private _BadRecords As Integer = 0
        ''' <summary>
        ''' Both this and _ModFileDataFormat must be set with SetProcessType and
        ''' SetModfileDataFormat before ParseRecords. While either still holds None or Undefined,
        ''' ParseRecords returns without reading anything.
        ''' </summary>
        Private _ProcessType As Z400ProcessType
        Private _ModFileDataFormat As MemoryModuleDataFormat
        ''' <summary>
        ''' Date.MinValue means no valid record has been seen yet. ClearData does not reset this
        ''' field or the two below, so their values carry over into the next ParseRecords call.
        ''' </summary>
        Public _lastUnitModeChangeDate As Date = Date.MinValue
        Public _lastUnitIsMetric As LogFileItem_Parm.Units_Of_Measure
        Public _lastModePropTime As LogFileItem_Parm.Operating_Mode_Cfg

        Public ReadOnly Property Count() As Integer
            Get
                Return _ParmChanges.Count
            End Get
        End Property

        Public ReadOnly Property StartDate() As Date
            Get
                Return _StartDate
            End Get
        End Property

        Public ReadOnly Property EndDate() As Date
            Get
                Return _EndDate
            End Get
        End Property

        ''' <summary>
        ''' Resets the process type and data format as well as the data, so both setters must be
        ''' called again before the next ParseRecords.
        ''' </summary>
        Sub ClearData()
            _ProcessType = Z400ProcessType.None
            _ModFileDataFormat = MemoryModuleDataFormat.Undefined
            _ParmChanges.Clear()
            _StartDate = Date.MinValue
            _EndDate = Date.MinValue
            _BadRecords = 0
        End Sub

        ''' <summary>
        ''' Idx must lie in 0 to Count-1. Any other value makes the List indexer throw
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Function GetRecord(ByVal Idx As Integer) As LogFileItem_Parm
            Return _ParmChanges(Idx)
        End Function

        Sub SetProcessType(ByVal OdorizationProcess As Z400ProcessType)
            _ProcessType = OdorizationProcess
        End Sub

        Sub SetModfileDataFormat(ByVal ModFileFormat As MemoryModuleDataFormat)
            _ModFileDataFormat = ModFileFormat
        End Sub

        ''' <summary>
        ''' Reads the header words, walks the 512-slot ring from the oldest slot up to the live
        ''' slot, collapses runs of identical parameters, then widens the date range. It never
        ''' clears _ParmChanges, so calling it again appends to the earlier results and extends the
        ''' date range.
        ''' </summary>
        Sub ParseRecords(ByRef ModfileData() As Byte)
            Dim StartRecord As Integer = -1
            Dim LiveRecord As Integer = -1
            Dim tmp(1) As Byte
            Dim tmp1(1) As Byte
            Dim LogFileItemList As New List(Of LogFileItem_Parm)
            Dim myLogItem As LogFileItem_Parm
            Dim SigHasChanged As Boolean
            Dim myLogItemIdx As Integer
            Dim LastParmRecord As LogFileItem_Parm
            Dim newParmRecord As LogFileItem_Parm

            ' The empty Gas and Liquid cases only let parsing continue. Every other process type
            ' ends the call here.
            Select Case _ProcessType
                Case Z400ProcessType.Gas
                Case Z400ProcessType.Liquid

                Case Else
                    Exit Sub
            End Select

            Select Case _ModFileDataFormat
                Case MemoryModuleDataFormat.Version_1_0_x
                Case MemoryModuleDataFormat.Current_Version

                Case Else
                    Exit Sub
            End Select

            ' identify the first and last records.
            Array.Copy(ModfileData, &H1E08, tmp1, 0, 2)
            ' The word at &H1E0A gives the live slot index. The word at &H1E08 decides where
            ' reading starts. The live slot itself is never read.
            Array.Copy(ModfileData, &H1E0A, tmp, 0, 2)
            LiveRecord = GetDataValue16ULE(tmp)
            ' Flag set: reading starts just after the live slot and wraps around. For example,
            ' with live slot 5 the loop reads slots 6 to 511 and then 0 to 4, which is 511
            ' records. Flag clear: reading starts at 0 and stops before the live slot, so live
            ' slot 0 reads nothing.
            If GetDataValueBool16LE(tmp1) Then
                ' There is no circularing.
                StartRecord = LiveRecord + 1
                If StartRecord >= 512 Then
                    StartRecord = 0
                End If
            Else
                ' OK, may be Circular Data.
                If LiveRecord >= 0 Then
                    StartRecord = 0
                End If
                ' Otherwise, It's just a value of 0.
            End If

            While StartRecord <> LiveRecord
                myLogItem = New LogFileItem_Parm(_ProcessType, _ModFileDataFormat)
                ' Slots are 128 bytes apart from &H20000. For example, slot 5 starts at &H20000 +
                ' 640 = &H20280.
                myLogItem.Populate(ModfileData, &H20000 + StartRecord * 128)
                If myLogItem.IsValid Then
                    LogFileItemList.Add(myLogItem)

                    ' The first valid record seeds the tracked units, mode and time. After that,
                    ' the time moves forward only when the units or the operating mode differ from
                    ' the tracked ones.
                    If _lastUnitModeChangeDate = Date.MinValue Then
                        _lastUnitModeChangeDate = myLogItem.TimeStamp
                        _lastModePropTime = myLogItem.Operating_Mode
                        _lastUnitIsMetric = myLogItem.OperatingUnits
                    Else
                        ' adjust date to expected time.
                        If _lastUnitIsMetric <> myLogItem.OperatingUnits Or _
                            _lastModePropTime <> myLogItem.Operating_Mode Then
                            _lastUnitModeChangeDate = myLogItem.TimeStamp
                            _lastModePropTime = myLogItem.Operating_Mode
                            _lastUnitIsMetric = myLogItem.OperatingUnits
                        End If
                    End If
                Else
                    _BadRecords += 1
                End If
                StartRecord += 1
                ' Wraps the index after slot 511 so the walk can continue from slot 0 up to the
                ' live slot.
                If StartRecord >= 512 Then
                    StartRecord = 0
                End If
            End While


            If LogFileItemList.Count = 0 Then
                Exit Sub
            End If
            ' Lets find the first value of one.
            SigHasChanged = True
            myLogItemIdx = 0
            LastParmRecord = New LogFileItem_Parm(_ProcessType, _ModFileDataFormat)
            newParmRecord = New LogFileItem_Parm(_ProcessType, _ModFileDataFormat)
            ' SigHasChanged is True only on the first pass, so element 0 is always kept. For
            ' example, parameters A, A, B, B, A give three kept records: A, B and A.
            While myLogItemIdx < LogFileItemList.Count
                If SigHasChanged Then
                    newParmRecord = LogFileItemList(myLogItemIdx)
                    newParmRecord.CopyTo(LastParmRecord)
                    _ParmChanges.Add(newParmRecord)
                    SigHasChanged = False
                Else
                    ' newParmRecord is always the most recently kept record. Each candidate is
                    ' therefore compared against the current run, not against the record just
                    ' before it in the list.
                    If Not newParmRecord.ParmsAreEqualTo(LogFileItemList(myLogItemIdx)) = True Then
                        newParmRecord.CopyTo(LastParmRecord)
                        newParmRecord = LogFileItemList(myLogItemIdx)
                        _ParmChanges.Add(newParmRecord)
                    End If
                End If
                myLogItemIdx = myLogItemIdx + 1
            End While

            If _ParmChanges.Count = 0 Then
                Exit Sub
            End If

            ' Find out what dates are in the array.
            myLogItemIdx = 0
            ' Takes the minimum and maximum over the kept change records only. Dropped duplicate
            ' records do not widen the range.
            While myLogItemIdx <= _ParmChanges.Count - 1
                If _StartDate = Date.MinValue Then
                    _StartDate = _ParmChanges(myLogItemIdx).TimeStamp
                    _EndDate = _ParmChanges(myLogItemIdx).TimeStamp
                Else
                    If _ParmChanges(myLogItemIdx).TimeStamp < _StartDate Then
                        _StartDate = _ParmChanges(myLogItemIdx).TimeStamp
                    End If
                    If _ParmChanges(myLogItemIdx).TimeStamp > _EndDate Then
                        _EndDate = _ParmChanges(myLogItemIdx).TimeStamp
                    End If
                End If
                myLogItemIdx = myLogItemIdx + 1
            End While

        End Sub
    End Class

#End Region

#Region "LOU and DOU Structures"

    ''' <summary>
    ''' One 16-byte OU record. The timestamp is decoded from the raw bytes, byte 6 holds status
    ''' bits, bytes 8-11 hold the raw flow and bytes 12-15 hold the raw mass, each a little-endian
    ''' unsigned 32-bit value.
    ''' </summary>
    Private Class LogFileItem_OU
        Private _RawBytes(15) As Byte
        Private _MyProcessType As Z400ProcessType = Z400ProcessType.None

        ''' <summary>
        ''' The process type chosen here picks the conversion formulas and decides whether Populate
        ''' zeroes bytes 4 and 5.
        ''' </summary>
        Public Sub New(ByVal OdorizationProcess As Z400ProcessType)
            ClearData()
            _MyProcessType = OdorizationProcess
        End Sub

        ReadOnly Property ProcessType() As Z400ProcessType
            Get
                Return _MyProcessType
            End Get
        End Property


        ''' <summary>
        ''' A record is valid only when its timestamp decodes to something other than Date.MinValue
        ''' and a process type other than None was given.
        ''' </summary>
        ReadOnly Property IsValid() As Boolean
            Get

                ' In VB, comparing a Date to Nothing compares it to Date.MinValue.
                If TimeStamp = Nothing Then
                    Return False
                End If

                If _MyProcessType = Z400ProcessType.None Then
                    Return False
                End If

                Return True
            End Get
        End Property

        ReadOnly Property TimeStamp() As Date
            Get
                Return GetLogBlockTimeStamp(_RawBytes)
            End Get
        End Property

        Private Sub ClearData()
            Dim Idx As Integer
            For Idx = 0 To _RawBytes.Length - 1
                _RawBytes(Idx) = 0
            Next
        End Sub

        Structure OU_Status_Flags
            Public IsDataFlagged As Boolean
            Public LoadStart As Boolean
            Public UseMetricUnits As Boolean
        End Structure

        ''' <summary>
        ''' Decodes byte 6. Bit 0 sets IsDataFlagged, bit 1 clears LoadStart (which defaults to
        ''' True), and bit 2 sets UseMetricUnits. For example, byte value 5 gives flagged, LoadStart
        ''' True and metric.
        ''' </summary>
        ReadOnly Property OU_Status() As OU_Status_Flags
            Get
                Dim FlagState As OU_Status_Flags
                Dim data_value As Byte

                data_value = _RawBytes(6)
                FlagState.IsDataFlagged = False
                FlagState.LoadStart = True
                FlagState.UseMetricUnits = False

                ' Byte And Integer gives a number, and VB converts any nonzero result to True.
                If (data_value And 1) Then
                    FlagState.IsDataFlagged = True
                End If

                If (data_value And 2) Then
                    FlagState.LoadStart = False
                End If

                If (data_value And 4) Then
                    FlagState.UseMetricUnits = True
                End If

                Return FlagState
            End Get
        End Property

        Private ReadOnly Property Flow_Accumulated_Raw() As UInt32
            Get
                Return GetResult_32b(8)
            End Get
        End Property

        Structure OU_Values
            Public English_Result As Double
            Public Metric_Result As Double
        End Structure

        ''' <summary>
        ''' Gas: English is raw divided by 1000, and Metric is raw times 28.31685 (taken from the
        ''' raw value, not from English). For example, raw 2000 gives 2.0 and 56633.7. Liquid:
        ''' English is the raw value and Metric is raw times 3.785412. For any other process type
        ''' both stay 0.
        ''' </summary>
        ReadOnly Property Flow_Accumulated() As OU_Values
            Get

                Dim FlowReturn As OU_Values

                FlowReturn.English_Result = 0
                FlowReturn.Metric_Result = 0

                Select Case _MyProcessType
                    Case Z400ProcessType.Gas
                        FlowReturn.English_Result = Me.Flow_Accumulated_Raw / 1000 '  v.3.0.2
                        FlowReturn.Metric_Result = Me.Flow_Accumulated_Raw * 28.31685 '  v.3.0.2

                    Case Z400ProcessType.Liquid
                        FlowReturn.English_Result = Me.Flow_Accumulated_Raw
                        FlowReturn.Metric_Result = Me.Flow_Accumulated_Raw * 3.785412
                End Select

                Return FlowReturn

            End Get
        End Property

        Private ReadOnly Property Mass_Accumulated_Raw() As UInt32
            Get
                Return GetResult_32b(12)
            End Get
        End Property

        ''' <summary>
        ''' Does not depend on the process type. For example, raw 45359 gives Metric 45.359 and
        ''' English 45359 / 453.59237, which is about 100.0.
        ''' </summary>
        ReadOnly Property Mass_Accumulated() As OU_Values
            Get

                Dim MassReturn As OU_Values

                MassReturn.Metric_Result = Me.Mass_Accumulated_Raw / 1000 ' v.3.0.2
                MassReturn.English_Result = Me.Mass_Accumulated_Raw / 453.59237 ' v3.0.2

                Return MassReturn

            End Get
        End Property

        ''' <summary>
        ''' Ratio of converted mass to converted flow. Gas example with raw flow 2000 and raw mass
        ''' 45359: English is about 100.0 / 2 = 50.0, and Metric is 45.359 × 1e6 / 56633.7, about
        ''' 800.9. For liquid, the English flow is first divided by 10000: raw flow 500 gives 100.0
        ''' / 0.05 = 2000.
        ''' </summary>
        ReadOnly Property Injection_Rate() As OU_Values
            Get

                Dim Injection_Rate_Ret As OU_Values

                Injection_Rate_Ret.English_Result = 0
                Injection_Rate_Ret.Metric_Result = 0

                ' A zero raw flow returns 0 for both results instead of dividing by zero.
                If Me.Flow_Accumulated_Raw > 0 Then

                    Select Case _MyProcessType
                        Case Z400ProcessType.Gas
                            Injection_Rate_Ret.English_Result = Me.Mass_Accumulated.English_Result / Me.Flow_Accumulated.English_Result
                            Injection_Rate_Ret.Metric_Result = (Me.Mass_Accumulated.Metric_Result * 1000000) / Me.Flow_Accumulated.Metric_Result

                        Case Z400ProcessType.Liquid
                            Injection_Rate_Ret.English_Result = Me.Mass_Accumulated.English_Result / (Me.Flow_Accumulated.English_Result / 10000)
                            Injection_Rate_Ret.Metric_Result = (Me.Mass_Accumulated.Metric_Result * 1000000) / Me.Flow_Accumulated.Metric_Result

                    End Select

                End If

                Return Injection_Rate_Ret

            End Get
        End Property

        ''' <summary>
        ''' Used to drop empty gas records before they are grouped into days. A record with no flag
        ''' bit and zero mass and zero flow counts as empty.
        ''' </summary>
        ReadOnly Property HasData() As Boolean
            Get
                If OU_Status.IsDataFlagged = True Then
                    Return True
                End If

                If Mass_Accumulated_Raw > 0 Then
                    Return True
                End If

                If Flow_Accumulated_Raw > 0 Then
                    Return True
                End If

                Return False
            End Get
        End Property

        ''' <summary>
        ''' Idx must be 12 or less so that four bytes fit in the 16-byte buffer.
        ''' </summary>
        Private Function GetResult_32b(ByVal Idx As Integer) As UInt32
            Dim TmpInt(3) As Byte

            Array.Copy(_RawBytes, Idx, TmpInt, 0, 4)
            Return GetDataValue32ULE(TmpInt)

        End Function

        ''' <summary>
        ''' Copies 16 bytes starting at Address. The source array must hold at least Address + 16
        ''' bytes, or Array.Copy throws.
        ''' </summary>
        Public Sub Populate(ByRef LogFileData() As Byte, ByVal Address As Integer)
            Array.Copy(LogFileData, Address, _RawBytes, 0, 16)
            If _MyProcessType = Z400ProcessType.Gas Then
                ' Remove any milliliters processed, because we are changing
                _RawBytes(4) = 0
                _RawBytes(5) = 0
            End If
        End Sub

    End Class

    ''' <summary>
    ''' One day of OU records: the window spans 24 hourly stamps ending on the contract hour. The
    ''' records are kept sorted by timestamp, and the window end serves as the day's TimeStamp.
    ''' </summary>
    Private Class LogFileItem_DOU
        Private _Contract_Hour As Integer
        ''' <summary>
        ''' Set when the first record is inserted: Begin is 23 hours before End, and both ends are
        ''' inclusive in Holds_OU. Both stay Date.MinValue while the day is empty.
        ''' </summary>
        Private _DOU_Timestamp_Range_Begin As Date
        Private _DOU_Timestamp_Range_End As Date
        Private _OUs As New List(Of LogFileItem_OU)

        ReadOnly Property TimeStamp() As Date
            Get
                Return _DOU_Timestamp_Range_End
            End Get
        End Property

        ''' <summary>
        ''' Uses the last record in the sorted list, which is the latest one. An empty day reports
        ''' False.
        ''' </summary>
        ReadOnly Property ShowInMetric() As Boolean
            Get
                If _OUs.Count = 0 Then
                    Return False
                End If

                Return _OUs(_OUs.Count - 1).OU_Status.UseMetricUnits
            End Get
        End Property

        ''' <summary>
        ''' True if at least one record in the day carries the flag bit.
        ''' </summary>
        ReadOnly Property Flag_Record() As Boolean
            Get
                Dim idx As Integer

                If _OUs.Count = 0 Then
                    Return False
                End If

                For idx = 0 To _OUs.Count - 1
                    If _OUs(idx).OU_Status.IsDataFlagged = True Then
                        Return True
                    End If
                Next

                Return False
            End Get
        End Property

        Structure DOU_Calc_Results
            Public Odorant_Total_English As Double
            Public Odorant_Total_Metric As Double
            Public Injection_Rate_Average_English As Double
            Public Injection_Rate_Average_Metric As Double
            Public Injection_Rate_Min_English As Double
            Public Injection_Rate_Min_Metric As Double
            Public Injection_Rate_Max_English As Double
            Public Injection_Rate_Max_Metric As Double
            Public Prop_to_Flow_Mass_Total_English As Double
            Public Prop_to_Flow_Mass_Total_Metric As Double
            Public Prop_to_Flow_Flow_Total_English As Double
            Public Prop_to_Flow_Flow_Total_Metric As Double
            Public Injection_Rate_Calcs_Valid As Boolean
        End Structure

        ''' <summary>
        ''' The odorant totals add up mass from every record, flagged or not. The rate sums and the
        ''' minimum and maximum rates use only records that are not flagged and have positive flow.
        ''' Injection_Rate_Calcs_Valid is True once at least one record qualifies. An empty day
        ''' returns all zeros with Calcs_Valid False.
        ''' </summary>
        ReadOnly Property Calculations() As DOU_Calc_Results
            Get

                Dim CalcRet As DOU_Calc_Results
                Dim idx As Integer

                CalcRet.Odorant_Total_English = 0
                CalcRet.Odorant_Total_Metric = 0
                CalcRet.Injection_Rate_Average_English = 0
                CalcRet.Injection_Rate_Average_Metric = 0
                CalcRet.Injection_Rate_Min_English = 0
                CalcRet.Injection_Rate_Min_Metric = 0
                CalcRet.Injection_Rate_Max_English = 0
                CalcRet.Injection_Rate_Max_Metric = 0
                CalcRet.Injection_Rate_Calcs_Valid = False

                If _OUs.Count > 0 Then

                    ' Calculate the Odorant and Carrier totals.

                    Dim first_time As Boolean = True

                    For idx = 0 To _OUs.Count - 1
                        CalcRet.Odorant_Total_English += _OUs(idx).Mass_Accumulated.English_Result
                        CalcRet.Odorant_Total_Metric += _OUs(idx).Mass_Accumulated.Metric_Result

                        With _OUs(idx)
                            ' Only add data to the ratio if its not flagged.

                            If (.OU_Status.IsDataFlagged = False) And _
                                (.Flow_Accumulated.English_Result > 0 Or _
                                 .Flow_Accumulated.Metric_Result > 0) Then

                                ' If any was added, then calculate it.

                                CalcRet.Injection_Rate_Calcs_Valid = True

                                ' IR = DOUR + DOUR + DOUR + DOUR...
                                CalcRet.Prop_to_Flow_Mass_Total_English += .Mass_Accumulated.English_Result
                                CalcRet.Prop_to_Flow_Mass_Total_Metric += .Mass_Accumulated.Metric_Result

                                ' CR = DCUR + DCUR + DCUR ... DCUR.
                                CalcRet.Prop_to_Flow_Flow_Total_English += .Flow_Accumulated.English_Result
                                CalcRet.Prop_to_Flow_Flow_Total_Metric += .Flow_Accumulated.Metric_Result

                                ' The first qualifying record seeds both the minimum and the
                                ' maximum, so a real rate never has to compete with the zero
                                ' initial values.
                                If first_time Then
                                    first_time = False
                                    CalcRet.Injection_Rate_Min_English = .Injection_Rate.English_Result
                                    CalcRet.Injection_Rate_Min_Metric = .Injection_Rate.Metric_Result
                                    CalcRet.Injection_Rate_Max_English = .Injection_Rate.English_Result
                                    CalcRet.Injection_Rate_Max_Metric = .Injection_Rate.Metric_Result
                                Else
                                    If (.Injection_Rate.English_Result < CalcRet.Injection_Rate_Min_English) Then
                                        CalcRet.Injection_Rate_Min_English = .Injection_Rate.English_Result
                                    End If

                                    If (.Injection_Rate.Metric_Result < CalcRet.Injection_Rate_Min_Metric) Then
                                        CalcRet.Injection_Rate_Min_Metric = .Injection_Rate.Metric_Result
                                    End If

                                    If (.Injection_Rate.English_Result > CalcRet.Injection_Rate_Max_English) Then
                                        CalcRet.Injection_Rate_Max_English = .Injection_Rate.English_Result
                                    End If

                                    If (.Injection_Rate.Metric_Result > CalcRet.Injection_Rate_Max_Metric) Then
                                        CalcRet.Injection_Rate_Max_Metric = .Injection_Rate.Metric_Result
                                    End If

                                End If
                            End If
                        End With
                    Next

                    ' The English average is total mass over total flow, the same form as the gas
                    ' per-record English rate. Days are built only from gas records here.
                    If CalcRet.Prop_to_Flow_Flow_Total_English > 0 Then
                        CalcRet.Injection_Rate_Average_English = CalcRet.Prop_to_Flow_Mass_Total_English / CalcRet.Prop_to_Flow_Flow_Total_English
                    End If

                    ' Multiplying by 1000 and dividing the flow by 1000 equals mass × 1e6 / flow,
                    ' the per-record metric formula. For example, mass 0.9 and flow 1000 give 900.
                    If CalcRet.Prop_to_Flow_Flow_Total_Metric > 0 Then
                        CalcRet.Injection_Rate_Average_Metric = CalcRet.Prop_to_Flow_Mass_Total_Metric * 1000 / (CalcRet.Prop_to_Flow_Flow_Total_Metric / 1000)
                    End If

                End If

                Return CalcRet

            End Get
        End Property

        ''' <summary>
        ''' The window fields start at Date.MinValue. They get real values only when Insert_OU
        ''' receives the first record.
        ''' </summary>
        Sub New(ByVal Contract_Hour_Ref As Integer)
            _OUs.Clear()
            _Contract_Hour = Contract_Hour_Ref
            _DOU_Timestamp_Range_Begin = Nothing
            _DOU_Timestamp_Range_End = Nothing
        End Sub

        ''' <summary>
        ''' An empty day accepts any record. After the first insert, a record is accepted only when
        ''' its timestamp lies within Begin to End inclusive.
        ''' </summary>
        Function Holds_OU(ByRef OU_Ref As LogFileItem_OU) As Boolean
            If _OUs.Count = 0 Then
                Return True
            End If

            If OU_Ref.TimeStamp >= _DOU_Timestamp_Range_Begin And _
                OU_Ref.TimeStamp <= _DOU_Timestamp_Range_End Then
                Return True
            End If

            Return False
        End Function

        ''' <summary>
        ''' Sets the window from the first record. Later records go in sorted order.
        ''' </summary>
        Sub Insert_OU(ByRef OU_To_Add As LogFileItem_OU)
            If _OUs.Count = 0 Then
                _OUs.Add(OU_To_Add)
                _DOU_Timestamp_Range_End = OU_To_Add.TimeStamp
                ' Steps forward one hour at a time until the hour equals the contract hour,
                ' keeping the minutes. For example, with contract hour 8, a first record at 10:00
                ' on day 1 gives End 08:00 on day 2 and Begin 09:00 on day 1. A record already at
                ' hour 8 becomes End itself.
                While _DOU_Timestamp_Range_End.Hour <> _Contract_Hour
                    _DOU_Timestamp_Range_End = _DOU_Timestamp_Range_End.AddHours(+1)
                End While
                _DOU_Timestamp_Range_Begin = _DOU_Timestamp_Range_End.AddHours(-23)
            Else
                Dim idx As Integer

                ' Data is added in time sequence order. But this is just a quick check.

                For idx = 0 To _OUs.Count - 1
                    ' A record with the same timestamp replaces the stored one, so a day never
                    ' holds two records for one stamp. Otherwise the record goes in before the
                    ' first later record, or at the end.
                    If _OUs(idx).TimeStamp = OU_To_Add.TimeStamp Then
                        _OUs(idx) = OU_To_Add
                        Exit Sub
                    ElseIf _OUs(idx).TimeStamp > OU_To_Add.TimeStamp Then
                        _OUs.Insert(idx, OU_To_Add)
                        Exit Sub
                    End If
                Next
                _OUs.Add(OU_To_Add)

            End If

        End Sub

        ''' <summary>
        ''' Returns the first record whose timestamp matches exactly. It returns Nothing for a
        ''' Date.MinValue stamp, an empty day or no match.
        ''' </summary>
        Function GetOU_byTimestamp(ByVal TStamp As Date) As LogFileItem_OU
            Dim idx As Integer
            Dim retOU As LogFileItem_OU = Nothing

            If TStamp = Nothing Then
                Return retOU
            End If

            If _OUs.Count = 0 Then
                Return retOU
            End If

            For idx = 0 To _OUs.Count - 1
                If _OUs(idx).TimeStamp = TStamp Then
                    retOU = _OUs(idx)
                    Exit For
                End If

            Next

            Return retOU

        End Function

    End Class

#End Region

#Region "LogFileItems_DOUs"

    ''' <summary>
    ''' Builds day records from the gas OU ring: it reads valid records, drops empty ones and splits
    ''' the rest into contract-hour day windows in buffer order.
    ''' </summary>
    Private Class LogFileItems_DOUs
        Private _DOUs As New List(Of LogFileItem_DOU)
        Private _StartDate As Date = Date.MinValue
        Private _EndDate As Date = Date.MinValue
        Private _BadRecords As Integer = 0
        ''' <summary>
        ''' Declared without a type, it holds a Boolean. After parsing it is False when the last
        ''' record added to a day had a zero English injection rate.
        ''' </summary>
        Public _LastRecordPropToFlow = True

        Public ReadOnly Property Count() As Integer
            Get
                Return _DOUs.Count
            End Get
        End Property

        Public ReadOnly Property StartDate() As Date
            Get
                Return _StartDate
            End Get
        End Property

        Public ReadOnly Property EndDate() As Date
            Get
                Return _EndDate
            End Get
        End Property

        Public Sub New()
            ClearData()
        End Sub

        ''' <summary>
        ''' ParseRecords does not call this, so the caller clears the collection when reparsing.
        ''' Otherwise new days are appended to the old ones.
        ''' </summary>
        Public Sub ClearData()
            _DOUs.Clear()
            _StartDate = Date.MinValue
            _EndDate = Date.MinValue
            _BadRecords = 0
        End Sub

        ''' <summary>
        ''' Reads the contract hour from &amp;H1C, the wrap flag from &amp;H1E10 and the live slot
        ''' index from &amp;H1E12. It then walks 8192 slots of 16 bytes from &amp;H30000, always
        ''' building records as Gas.
        ''' </summary>
        Public Sub ParseRecords(ByRef ModfileData() As Byte)
            Dim StartRecord As Integer = -1
            Dim LiveRecord As Integer = -1
            Dim tmp(1) As Byte
            Dim tmp1(1) As Byte
            Dim LogFileItemList As New List(Of LogFileItem_OU)
            Dim myLogItem As LogFileItem_OU
            Dim myLogItemIdx As Integer
            Dim LastRecordProcessed As Boolean
            Dim SearchItem As LogFileItem_DOU

            ' Initialize the Last Record to True, It does not matter if it's correct, just initial fail pass.
            _LastRecordPropToFlow = True

            ' Get the hour for the LOUs and DOU.
            Dim Contract_Hour_As_uint16(1) As Byte
            Dim Contract_Hour_As_uint16_value As UInt32
            ' The contract hour word at &H1C must be 0..23. Anything larger aborts with no days
            ' built, and Insert_OU relies on this check.
            Array.Copy(ModfileData, &H1C, Contract_Hour_As_uint16, 0, 2)
            ' The contract hour comes from an unsigned 16-bit word. It is later passed to each
            ' day's constructor as the hour the window ends on.
            Contract_Hour_As_uint16_value = GetDataValue16ULE(Contract_Hour_As_uint16)
            If Contract_Hour_As_uint16_value > 23 Then
                Exit Sub
            End If

            ' identify the first and last records.
            Array.Copy(ModfileData, &H1E10, tmp1, 0, 2)
            Array.Copy(ModfileData, &H1E12, tmp, 0, 2)
            LiveRecord = GetDataValue16ULE(tmp)
            ' Uses the same start rule as the parameter ring, but the wrap point is 8192.
            If GetDataValueBool16LE(tmp1) Then
                ' There is no circularing.
                StartRecord = LiveRecord + 1
                If StartRecord >= 8192 Then
                    StartRecord = 0
                End If
            Else
                ' OK, May be Circular Data.
                If LiveRecord >= 0 Then
                    StartRecord = 0
                End If
                ' Otherwise, It's just a value of 0.
            End If

            ' Gather LOUs
            While StartRecord <> LiveRecord
                myLogItem = New LogFileItem_OU(Sentry4.Z400ProcessType.Gas)
                ' For example, slot 100 starts at &H30000 + 1600 = &H30640.
                myLogItem.Populate(ModfileData, &H30000 + StartRecord * 16)
                If myLogItem.IsValid Then
                    LogFileItemList.Add(myLogItem)
                Else
                    _BadRecords += 1
                End If
                StartRecord += 1
                If StartRecord >= 8192 Then
                    StartRecord = 0
                End If
            End While
            If LogFileItemList.Count = 0 Then
                Exit Sub
            End If

            ' Lets remove the records that have no data.
            myLogItemIdx = LogFileItemList.Count - 1
            ' Walks backward so that RemoveAt only shifts items that have already been checked.
            While myLogItemIdx >= 0
                If Not LogFileItemList(myLogItemIdx).HasData Then
                    LogFileItemList.RemoveAt(myLogItemIdx)
                End If
                myLogItemIdx -= 1
            End While
            If LogFileItemList.Count = 0 Then
                Exit Sub
            End If

            ' LastRecordProcessed is True while SearchItem is an open day that can still take
            ' records.
            LastRecordProcessed = False
            SearchItem = Nothing

            myLogItemIdx = 0
            ' The index advances only after a record is inserted. When a record falls outside the
            ' open day, that day is closed and the same record is tried again on a new, empty day,
            ' which accepts anything. For example, with contract hour 8, records from 09:00 on day
            ' 1 through 08:00 on day 2 form one day, and 09:00 on day 2 starts the next.
            While myLogItemIdx < LogFileItemList.Count

                myLogItem = LogFileItemList(myLogItemIdx)

                If LastRecordProcessed = False Then
                    SearchItem = New LogFileItem_DOU(Contract_Hour_As_uint16_value)
                    LastRecordProcessed = True
                End If

                ' Is current item in list?
                If SearchItem.Holds_OU(myLogItem) = True Then

                    ' Assume that the DOU to be inserted into the list is correct.

                    SearchItem.Insert_OU(myLogItem)

                    ' The most recently inserted record decides the final value, so the flag
                    ' reflects the last record that survived the HasData filter.
                    If myLogItem.Injection_Rate.English_Result = 0 Then
                        _LastRecordPropToFlow = False
                    Else
                        _LastRecordPropToFlow = True
                    End If

                Else
                    ' add last DOU and clear search item.
                    _DOUs.Add(SearchItem)
                    LastRecordProcessed = False
                End If

                If LastRecordProcessed Then
                    myLogItemIdx += 1
                End If
            End While

            ' Closes the day that was still open when the list ran out. Without this, the newest
            ' day would be lost.
            If LastRecordProcessed = True Then
                _DOUs.Add(SearchItem)
                LastRecordProcessed = False
            End If

            If _DOUs.Count = 0 Then
                Exit Sub
            End If

            ' Lets find out what dates are in the array.
            myLogItemIdx = 0
            ' The date range is built from each day's window end, not from the individual record
            ' timestamps.
            While myLogItemIdx <= _DOUs.Count - 1
                If _StartDate = Date.MinValue Then
                    _StartDate = _DOUs(myLogItemIdx).TimeStamp
                    _EndDate = _DOUs(myLogItemIdx).TimeStamp
                Else
                    If _DOUs(myLogItemIdx).TimeStamp < _StartDate Then
                        _StartDate = _DOUs(myLogItemIdx).TimeStamp
                    End If
                    If _DOUs(myLogItemIdx).TimeStamp > _EndDate Then
                        _EndDate = _DOUs(myLogItemIdx).TimeStamp
                    End If
                End If
                myLogItemIdx += 1
            End While
        End Sub

        Function GetRecord(ByVal Idx As Integer) As LogFileItem_DOU
            Return _DOUs(Idx)
        End Function

    End Class

#End Region

#Region "LogFileItems_LOUs"

    ''' <summary>
    ''' Keeps every valid liquid OU record as its own entry. It applies no HasData filter and no day
    ''' grouping. It reads the same header words and slot region as the gas day collection.
    ''' </summary>
    Private Class LogFileItems_LOUs
        Private _LOUs As New List(Of LogFileItem_OU)
        Private _StartDate As Date = Date.MinValue
        Private _EndDate As Date = Date.MinValue
        Private _BadRecords As Integer = 0
        ''' <summary>
        ''' Declared without a type, it holds a Boolean. After parsing it tells whether the last
        ''' valid record had a nonzero English injection rate.
        ''' </summary>
        Public _LastRecordPropToFlow = True

        Public ReadOnly Property Count() As Integer
            Get
                Return _LOUs.Count
            End Get
        End Property

        Public ReadOnly Property StartDate() As Date
            Get
                Return _StartDate
            End Get
        End Property

        Public ReadOnly Property EndDate() As Date
            Get
                Return _EndDate
            End Get
        End Property

        Public Sub New()
            ClearData()
        End Sub

        Public Sub ClearData()
            _LOUs.Clear()
            _StartDate = Date.MinValue
            _EndDate = Date.MinValue
            _BadRecords = 0
        End Sub


        ''' <summary>
        ''' Unlike the other collections, this one clears its list and dates first, so each call
        ''' replaces the previous results. ClearData does not touch _LastRecordPropToFlow, which was
        ''' just set to True.
        ''' </summary>
        Public Sub ParseRecords(ByRef ModfileData() As Byte)
            Dim StartRecord As Integer = -1
            Dim LiveRecord As Integer = -1
            Dim tmp(1) As Byte
            Dim tmp1(1) As Byte
            Dim myLogItem As LogFileItem_OU
            Dim myLogItemIdx As Integer

            ' Initialize the Last Record to True, It does not matter if it's correct, just initial fail pass.
            _LastRecordPropToFlow = True

            ' identify the first and last records.
            ClearData()
            Array.Copy(ModfileData, &H1E10, tmp1, 0, 2)
            Array.Copy(ModfileData, &H1E12, tmp, 0, 2)
            LiveRecord = GetDataValue16ULE(tmp)
            If GetDataValueBool16LE(tmp1) Then
                ' There is no circularing.
                StartRecord = LiveRecord + 1
                If StartRecord >= 8192 Then
                    StartRecord = 0
                End If
            Else
                ' OK, May be Circular Data.
                If LiveRecord >= 0 Then
                    StartRecord = 0
                End If
                ' Otherwise, It's just a value of 0.
            End If

            ' Gather LOUs
            While StartRecord <> LiveRecord
                ' Built as Liquid, so Populate keeps bytes 4 and 5 intact and the liquid
                ' conversion formulas apply.
                myLogItem = New LogFileItem_OU(Sentry4.Z400ProcessType.Liquid)
                myLogItem.Populate(ModfileData, &H30000 + StartRecord * 16)
                If myLogItem.IsValid Then
                    _LOUs.Add(myLogItem)
                    ' Checked on every valid record, including ones with zero flow, which give a
                    ' rate of 0 and set the flag to False.
                    If myLogItem.Injection_Rate.English_Result = 0 Then
                        _LastRecordPropToFlow = False
                    Else
                        _LastRecordPropToFlow = True
                    End If
                Else
                    _BadRecords += 1
                End If
                StartRecord += 1
                If StartRecord >= 8192 Then
                    StartRecord = 0
                End If
            End While

            If _LOUs.Count = 0 Then
                Exit Sub
            End If

            ' Lets find out what dates are in the array.
            myLogItemIdx = 0
            ' The minimum and maximum over all kept records, because the buffer order need not be
            ' chronological.
            While myLogItemIdx <= _LOUs.Count - 1
                If _StartDate = Date.MinValue Then
                    _StartDate = _LOUs(myLogItemIdx).TimeStamp
                    _EndDate = _LOUs(myLogItemIdx).TimeStamp
                Else
                    If _LOUs(myLogItemIdx).TimeStamp < _StartDate Then
                        _StartDate = _LOUs(myLogItemIdx).TimeStamp
                    End If
                    If _LOUs(myLogItemIdx).TimeStamp > _EndDate Then
                        _EndDate = _LOUs(myLogItemIdx).TimeStamp
                    End If
                End If
                myLogItemIdx += 1
            End While

        End Sub

        Function GetRecord(ByVal Idx As Integer) As LogFileItem_OU
            Return _LOUs(Idx)
        End Function

    End Class

#End Region

#Region "Run Mode Diagnostics"

    ''' <summary>
    ''' One 48-byte run-mode diagnostic record. It exposes fixed-offset little-endian fields as raw
    ''' integers without unit conversion.
    ''' </summary>
    Private Class LogFileItem_RunModeDiagEntry
        Private _RawBytes(47) As Byte
        Private _MyProcessType As Z400ProcessType

        ''' <summary>
        ''' The order of these two calls does not matter, because ClearData only zeroes the byte
        ''' buffer.
        ''' </summary>
        Public Sub New(ByVal OdorizationProcess As Z400ProcessType)
            _MyProcessType = OdorizationProcess
            ClearData()
        End Sub

        ''' <summary>
        ''' Valid only with a timestamp other than Date.MinValue and a process type of Gas or
        ''' Liquid.
        ''' </summary>
        Public ReadOnly Property IsValid() As Boolean
            Get

                If TimeStamp = Nothing Then
                    Return False
                End If

                Select Case _MyProcessType
                    Case Z400ProcessType.Gas
                    Case Z400ProcessType.Liquid
                    Case Else
                        Return False
                End Select

                Return True
            End Get
        End Property

        Public Sub ClearData()
            Dim Idx As Integer
            For Idx = 0 To _RawBytes.Length - 1
                _RawBytes(Idx) = 0
            Next
        End Sub

        Public ReadOnly Property TimeStamp() As Date
            Get
                Return GetLogBlockTimeStamp(_RawBytes)
            End Get
        End Property

        ' These methods pull out the data values, not converted to units.
        Private Function GetResult_16bU(ByVal Idx As Integer) As UInt16
            ' Each helper copies the bytes at Idx into a small buffer and decodes them as
            ' little-endian. The largest offset read by the properties is 42 + 4 = 46 bytes,
            ' within the 48-byte buffer.
            Dim TmpInt(1) As Byte

            Array.Copy(_RawBytes, Idx, TmpInt, 0, 2)
            Return GetDataValue16ULE(TmpInt)

        End Function

        ''' <summary>
        ''' Signed counterpart, used only for the temperature field at offset 6.
        ''' </summary>
        Private Function GetResult_16bS(ByVal Idx As Integer) As Int16
            Dim TmpInt(1) As Byte

            Array.Copy(_RawBytes, Idx, TmpInt, 0, 2)
            Return GetDataValue16LE(TmpInt)

        End Function

        Private Function GetResult_32bU(ByVal Idx As Integer) As UInt32
            Dim TmpInt(3) As Byte

            Array.Copy(_RawBytes, Idx, TmpInt, 0, 4)
            Return GetDataValue32ULE(TmpInt)

        End Function

        ReadOnly Property Odorant_Temperature() As Int16
            Get
                Return GetResult_16bS(6)
            End Get
        End Property

        ''' <summary>
        ''' Offsets 8 through 20, spaced by two, hold seven unsigned 16-bit fields.
        ''' </summary>
        ReadOnly Property Flow_Signal_Pct() As UInt16
            Get
                Return GetResult_16bU(8)
            End Get
        End Property

        ReadOnly Property Verometer_Level() As UInt16
            Get
                Return GetResult_16bU(10)
            End Get
        End Property

        ReadOnly Property Inlet_Pressure() As UInt16
            Get
                Return GetResult_16bU(12)
            End Get
        End Property

        ReadOnly Property Tank_Level() As UInt16
            Get
                Return GetResult_16bU(14)
            End Get
        End Property

        ReadOnly Property ACC_ma() As UInt16
            Get
                Return GetResult_16bU(16)
            End Get
        End Property

        ReadOnly Property Pump_Capacity() As UInt16
            Get
                Return GetResult_16bU(18)
            End Get
        End Property

        ReadOnly Property Pump_Flow() As UInt16
            Get
                Return GetResult_16bU(20)
            End Get
        End Property

        ''' <summary>
        ''' Offsets 22, 26 and 30 hold the three flow totals, and offsets 34, 38 and 42 hold the
        ''' matching time values, each an unsigned 32-bit word.
        ''' </summary>
        ReadOnly Property IR_Flow_60s() As UInt32
            Get
                Return GetResult_32bU(22)
            End Get
        End Property

        ReadOnly Property IR_Flow_15min() As UInt32
            Get
                Return GetResult_32bU(26)
            End Get
        End Property

        ReadOnly Property IR_Flow_1hr() As UInt32
            Get
                Return GetResult_32bU(30)
            End Get
        End Property

        ReadOnly Property IR_Time_60s() As UInt32
            Get
                Return GetResult_32bU(34)
            End Get
        End Property

        ReadOnly Property IR_Time_15min() As UInt32
            Get
                Return GetResult_32bU(38)
            End Get
        End Property

        ReadOnly Property IR_Time_1hr() As UInt32
            Get
                Return GetResult_32bU(42)
            End Get
        End Property

        ''' <summary>
        ''' Copies 48 bytes as they are. Unlike the OU record, no bytes are zeroed for either
        ''' process type, and the source must hold Address + 48 bytes.
        ''' </summary>
        Public Sub Populate(ByRef LogFileData() As Byte, ByVal Address As Integer)
            Array.Copy(LogFileData, Address, _RawBytes, 0, 48)
        End Sub

    End Class

    Partial Private Class LogFileItems_RunModeDiagnostics
        ''' <summary>
        ''' Public, so entries can be added directly. Count reports its size, and ClearData empties
        ''' it.
        ''' </summary>
        Public _DiagData As New List(Of LogFileItem_RunModeDiagEntry)
        Private _StartDate As Date = Date.MinValue
        Private _EndDate As Date = Date.MinValue
        Private _BadRecords As Integer = 0
        Private _ProcessType As Z400ProcessType

        Public ReadOnly Property Count() As Integer
            Get
                Return _DiagData.Count
            End Get
        End Property

        Public ReadOnly Property StartDate() As Date
            Get
                Return _StartDate
            End Get
        End Property

        Public ReadOnly Property EndDate() As Date
            Get
                Return _EndDate
            End Get
        End Property

        Public Sub New()
            ClearData()
        End Sub


        ''' <summary>
        ''' Also resets the process type to None. Because the constructor calls this, a new instance
        ''' starts with None until SetProcessType is called.
        ''' </summary>
        Public Sub ClearData()
            _ProcessType = Z400ProcessType.None
            _DiagData.Clear()
            _StartDate = Date.MinValue
            _EndDate = Date.MinValue
            _BadRecords = 0
        End Sub

        Public Sub SetProcessType(ByVal OdorizationProcess As Z400ProcessType)
            _ProcessType = OdorizationProcess
        End Sub

    End Class

#End Region


End Module
