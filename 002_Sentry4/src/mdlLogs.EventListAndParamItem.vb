' Rebuilds two kinds of log data from a memory-module byte image. The first is a list of event and
' alarm changes, read from a circular buffer of 32-byte event records. The second is a decoded
' 128-byte parameter record. LogFileItems_Events reads the buffer header, walks the slots from
' oldest to newest and keeps the valid records. It then compares each record's flags with a
' running last-reported state, so that a change block is stored only when a flag fires or flips.
' LogFileItem_Parm keeps its own copy of one parameter record and maps each property to a byte
' offset. From the tank-low alarm setting onward, that offset is two bytes higher in
' Current_Version than in Version_1_0_x. Populate zeroes the byte ranges that no property reads,
' and ParmsAreEqualTo relies on this.
Imports Microsoft
Partial Public Module mdlLogs


    ''' <summary>
    ''' Holds the change blocks that ParseRecords builds, along with the earliest and latest block
    ''' timestamps. Every public value comes from the last call to ParseRecords.
    ''' </summary>
    Private Class LogFileItems_Events

        ''' <summary>
        ''' Holds only blocks that gained at least one change, in buffer order from the oldest slot
        ''' to the newest.
        ''' </summary>
        Private _AlarmEvent_Changes As List(Of LogFileItems_AlarmEvent_Block_Changes)

        ''' <summary>
        ''' Counts change blocks, not raw event records, so it can be much smaller than the number
        ''' of slots read.
        ''' </summary>
        Public ReadOnly Property Count As Integer
            Get
                Return _AlarmEvent_Changes.Count
            End Get
        End Property

        ''' <summary>
        ''' Holds the smallest block timestamp, or the Date default (Nothing) when no block was
        ''' produced.
        ''' </summary>
        Private _StartDate As Date
        Public ReadOnly Property StartDate As Date
            Get
                Return _StartDate
            End Get
        End Property

        ''' <summary>
        ''' Holds the largest block timestamp, or Nothing when the list is empty.
        ''' </summary>
        Private _EndDate As Date
        Public ReadOnly Property EndDate As Date
            Get
                Return _EndDate
            End Get
        End Property

        ''' <summary>
        ''' Counts records that failed IsValid during the last parse; ClearData resets it to zero.
        ''' </summary>
        Private _BadRecords As Integer


        ''' <summary>
        ''' ParseRecords calls this itself, after it has read the buffer header and before it adds
        ''' anything, so a parse always replaces earlier results.
        ''' </summary>
        Public Sub ClearData()

            _AlarmEvent_Changes.Clear()
            _StartDate = Nothing
            _EndDate = Nothing
            _BadRecords = 0

        End Sub

        ''' <summary>
        ''' Reads the whole module image but never writes to it. The image must reach at least
        ''' 0x20000 bytes for a full 2048-slot buffer, because slot 2047 starts at 0x10000 + 2047 *
        ''' 32 = 0x1FFE0.
        ''' </summary>
        Public Sub ParseRecords(ByRef ModfileData() As Byte)

            'hordes of data and we will parse it into a log times data 
            Dim FirstEventIdx As Integer = -1
            ' A value of -1 in FirstEventIdx means there are no events to read, and the walk loop
            ' below tests for it.
            Dim LastEventIdx As Integer = -1
            Dim TempData16(1) As Byte
            Dim TempOVFData(1) As Byte
            Dim ThisLogFileItem_Event As LogFileItem_Event
            Dim AllPackagedEvents As New List(Of LogFileItem_Event)

            ' The header holds a 16-bit wrap flag at 0x1E00 and the 16-bit last index at 0x1E02,
            ' both decoded by the shared little-endian helpers.
            Array.Copy(ModfileData, &H1E00, TempOVFData, 0, 2)
            Array.Copy(ModfileData, &H1E02, TempData16, 0, 2)
            LastEventIdx = GetDataValue16ULE(TempData16)

            ' After a wrap, the oldest record sits in the slot just past LastEventIdx. For
            ' example, LastEventIdx = 2047 gives 2048, which becomes 0.
            If GetDataValueBool16LE(TempOVFData) = True Then

                'the memory has wrapped around
                FirstEventIdx = LastEventIdx + 1
                If FirstEventIdx >= 2048 Then FirstEventIdx = 0

            Else
                ' Without a wrap, a LastEventIdx of 0 leaves FirstEventIdx at -1, so no record is
                ' read. Because the walk stops on reaching LastEventIdx, that slot is never read;
                ' LastEventIdx = 3 reads slots 0, 1 and 2.
                If LastEventIdx > 0 Then

                    'ok... so the first one is zero
                    FirstEventIdx = 0

                End If
            End If

            ClearData()

            'ok... at this point the first event is first and the last event is just that and I have the rollover status flag 
            Do Until FirstEventIdx = LastEventIdx OrElse FirstEventIdx < 0 OrElse LastEventIdx >= 2048
                ThisLogFileItem_Event = New LogFileItem_Event

                ' Each slot is 32 bytes long, and slot n starts at 0x10000 + n * 32.
                ThisLogFileItem_Event.Populate(ModfileData, &H10000 + (FirstEventIdx * 32))

                ' Invalid records are counted and dropped, so they never take part in the flag
                ' comparison that follows.
                If ThisLogFileItem_Event.IsValid = True Then
                    AllPackagedEvents.Add(ThisLogFileItem_Event)
                Else
                    _BadRecords += 1
                End If
                FirstEventIdx += 1
                ' Wraps the read index the same way as the header calculation above.
                If FirstEventIdx >= 2048 Then FirstEventIdx = 0
            Loop

            ' When no valid record exists, the list stays empty and both dates stay Nothing.
            If AllPackagedEvents.Count = 0 Then Return

            ' On the first pass, DataStarted takes the first valid record as the current one and
            ' clears the last-known flags. As a result, every flag set in the oldest record counts
            ' as a change.
            Dim DataStarted As Boolean = True
            Dim CheckForData As Integer = 0
            ' LastKnownEvents holds the flag state already reported. ReadingKnownEvents is the
            ' record being turned into a change block.
            Dim LastKnownEvents As New LogFileItem_Event
            Dim ReadingKnownEvents As New LogFileItem_Event

            Do Until CheckForData >= AllPackagedEvents.Count


                If DataStarted = True Then

                    ReadingKnownEvents = AllPackagedEvents(CheckForData)
                    LastKnownEvents.ClearAllFlags()
                    DataStarted = False
                Else


                    ' The current record is replaced only when the next record's flags differ.
                    ' When they are equal, the earlier record is kept. Its one-shot flags were
                    ' cleared and its state flags already match LastKnownEvents, so the pass adds
                    ' no change.
                    If ReadingKnownEvents.FlagsAreEqualTo(AllPackagedEvents(CheckForData)) = False Then

                        ReadingKnownEvents.CopyTo(LastKnownEvents)
                        ReadingKnownEvents = AllPackagedEvents(CheckForData)
                    End If
                End If

                ' A new block is built for every record, but it is stored only if something was
                ' added to it.
                Dim NewAlarmEvent_Block As New LogFileItems_AlarmEvent_Block_Changes
                With ReadingKnownEvents
                    ' yes I know I could do things here with some loops but not enough prior use... this is recog code 

                    If .GetFlagStatus(LogFileItem_Event.EventAlarmFlags.Evt_PowerCycle) = True Then
                        ' Every path that adds an entry first sets the block timestamp from the
                        ' record, so a block never holds changes without a time.
                        NewAlarmEvent_Block.Set_TimeStamp(.TimeStamp)
                        ' HasAlarms decides whether the power cycle is logged as PowerCycle or as
                        ' PowerCycle_NoAlarms.
                        If .HasAlarms = True Then
                            NewAlarmEvent_Block.Add_Event(LogFileItems_AlarmEvent_Block_Changes.EventID.PowerCycle)
                        Else
                            NewAlarmEvent_Block.Add_Event(LogFileItems_AlarmEvent_Block_Changes.EventID.PowerCycle_NoAlarms)

                        End If

                        ' The power-cycle flag is treated as one-shot. It is cleared on both
                        ' copies so that it never shows up later as a state change or fires again.
                        .SetFlagStatus(LogFileItem_Event.EventAlarmFlags.Evt_PowerCycle, False)
                        LastKnownEvents.SetFlagStatus(LogFileItem_Event.EventAlarmFlags.Evt_PowerCycle, False)
                    End If

                    ' Any set flag in this enum range adds the same TimeDate_Changed entry. The
                    ' flag is then cleared on both copies, making it one-shot like the power
                    ' cycle. The loop covers every numeric value between the two members.
                    For i As LogFileItem_Event.EventAlarmFlags = LogFileItem_Event.EventAlarmFlags.Evt_TimeDateChange To LogFileItem_Event.EventAlarmFlags.Evt_RemoteDisable

                        If .GetFlagStatus(i) = True Then
                            NewAlarmEvent_Block.Set_TimeStamp(.TimeStamp)
                            NewAlarmEvent_Block.Add_Event(LogFileItems_AlarmEvent_Block_Changes.EventID.TimeDate_Changed)
                            LastKnownEvents.SetFlagStatus(i, False)
                            .SetFlagStatus(i, False)
                        End If
                    Next

                    ' These are level flags, so only an edge against LastKnownEvents produces an
                    ' entry. GetEventID maps the flag and its new state to an EventID, and 0
                    ' (Ignore_Event) means nothing is logged.
                    For i As LogFileItem_Event.EventAlarmFlags = LogFileItem_Event.EventAlarmFlags.Evt_StartStop To LogFileItem_Event.EventAlarmFlags.Evt_SwitchDisable
                        If .GetFlagStatus(i) <> LastKnownEvents.GetFlagStatus(i) Then

                            If CInt(NewAlarmEvent_Block.GetEventID(i, .GetFlagStatus(i))) <> 0 Then
                                NewAlarmEvent_Block.Set_TimeStamp(.TimeStamp)
                                NewAlarmEvent_Block.Add_Event(NewAlarmEvent_Block.GetEventID(i, .GetFlagStatus(i)))
                            End If

                            ' The last-known state is updated even when the edge maps to
                            ' Ignore_Event, so the same edge is not seen again on the next record.
                            LastKnownEvents.SetFlagStatus(i, .GetFlagStatus(i))

                        End If
                    Next

                    ' Alarm flags follow the same edge rule through GetAlarmID and
                    ' Add_Alarm_Change, where 0 (Ignore_Alarm_Change) suppresses the entry but
                    ' still consumes the edge.
                    For i As LogFileItem_Event.EventAlarmFlags = LogFileItem_Event.EventAlarmFlags.Ctrl_RTC_Alm To LogFileItem_Event.EventAlarmFlags.Unused_36
                        If .GetFlagStatus(i) <> LastKnownEvents.GetFlagStatus(i) Then

                            If CInt(NewAlarmEvent_Block.GetAlarmID(i, .GetFlagStatus(i))) <> 0 Then
                                NewAlarmEvent_Block.Set_TimeStamp(.TimeStamp)
                                NewAlarmEvent_Block.Add_Alarm_Change(NewAlarmEvent_Block.GetAlarmID(i, .GetFlagStatus(i)))

                            End If

                            LastKnownEvents.SetFlagStatus(i, .GetFlagStatus(i))

                        End If
                    Next

                    ' Only blocks with changes are kept. They are given the record taken from the
                    ' list at this position, not the working copy.
                    If NewAlarmEvent_Block.ChangeCount > 0 Then
                        NewAlarmEvent_Block.Set_Alarm_Event_Data(AllPackagedEvents(CheckForData))

                        _AlarmEvent_Changes.Add(NewAlarmEvent_Block)

                    End If

                End With

                CheckForData += 1
            Loop


            ' With no blocks there is no range, so both dates stay Nothing.
            If _AlarmEvent_Changes.Count = 0 Then Return

            For i As Integer = 0 To _AlarmEvent_Changes.Count - 1
                ' A Nothing date equals Date.MinValue, so the first block seeds both the start and
                ' the end.
                If _StartDate = Nothing Then
                    _StartDate = _AlarmEvent_Changes(i).TimeStamp
                    _EndDate = _AlarmEvent_Changes(i).TimeStamp
                Else
                    ' A min/max scan is used instead of taking the first and last blocks, so the
                    ' range holds even if buffer order and timestamp order disagree.
                    If _AlarmEvent_Changes(i).TimeStamp < _StartDate Then _StartDate = _AlarmEvent_Changes(i).TimeStamp
                    If _AlarmEvent_Changes(i).TimeStamp > _EndDate Then _EndDate = _AlarmEvent_Changes(i).TimeStamp
                End If
            Next
        End Sub

        ''' <summary>
        ''' No bounds check is made here. Idx must be 0 to Count - 1, or List throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public Function GetRecord(Idx As Integer) As LogFileItems_AlarmEvent_Block_Changes

            Return _AlarmEvent_Changes(Idx)

        End Function

        ''' <summary>
        ''' The list must exist before ClearData runs, because ClearData calls Clear on it.
        ''' </summary>
        Public Sub New()

            _AlarmEvent_Changes = New List(Of LogFileItems_AlarmEvent_Block_Changes)
            _StartDate = Nothing
            _EndDate = Nothing
            _BadRecords = 0

            ClearData()
        End Sub

    End Class   'end of the logs grouping class

    Partial Private Class LogFileItems_AlarmEvent_Block_Changes

        ''' <summary>
        ''' Gives each alarm an Off and On pair with On = Off + 1, for example Tank_TankLo 55 and
        ''' 56. The value 0 tells ParseRecords to log nothing.
        ''' </summary>
        Enum AlarmChangeID
            Ignore_Alarm_Change = 0
            Ctrl_RTC_Alm_Off = 1
            Ctrl_RTC_Alm_On = 2
            Ctrl_ISTBCable_Alm_Off = 3
            Ctrl_ISTBCable_Alm_On = 4
            Ctrl_ISTBParmSync_Alm_Off = 5
            Ctrl_ISTBParmSync_Alm_On = 6
            Ctrl_PCBEEPROM_Alm_Off = 7
            Ctrl_PCBEEPROM_Alm_On = 8
            Sig_LowFlowShutOff_NonAlm_Off = 9
            Sig_LowFlowShutOff_NonAlm_On = 10
            Sig_FlowNoSignal_Alm_Off = 11
            Sig_FlowNoSignal_Alm_On = 12
            Sig_LossOfSignal_Alm_Off = 13
            Sig_LossOfSignal_Alm_On = 14
            Sig_NoFlow_NonAlm_Off = 15
            Sig_NoFlow_NonAlm_On = 16
            Sig_OverFlow_NonAlm_Off = 17
            Sig_OverFlow_NonAlm_On = 18
            Sig_OverFlow_Alm_Off = 19
            Sig_OverFlow_Alm_On = 20
            Pmp_CapacityLo_Alm_Off = 21
            Pmp_CapacityLo_Alm_On = 22
            Pmp_CapacityHi_Alm_Off = 23
            Pmp_CapacityHi_Alm_On = 24
            Pmp_CapacityCtrl_Alm_Off = 25
            Pmp_CapacityCtrl_Alm_On = 26
            Pmp_ACCCable_Alm_Off = 27
            Pmp_ACCCable_Alm_On = 28
            Pmp_DiaphragmFailure_Alm_Off = 29
            Pmp_DiaphragmFailure_Alm_On = 30
            Ver_LossOfSignal_Alm_Off = 31
            Ver_LossOfSignal_Alm_On = 32
            Ver_NoFill_Alm_Off = 33
            Ver_NoFill_Alm_On = 34
            Ver_SlowFill_Alm_Off = 35
            Ver_SlowFill_Alm_On = 36
            Ver_OverFill_NonAlm_Off = 37
            Ver_OverFill_NonAlm_On = 38
            Ver_TempSensorLossOfSignal_Alm_Off = 39
            Ver_TempSensorLossOfSignal_Alm_On = 40
            Ver_Leak_Alm_Off = 41
            Ver_Leak_Alm_On = 42
            Ver_XferPump_Alm_Off = 43
            Ver_XferPump_Alm_On = 44
            InPress_PressureLo_Alm_Off = 45
            InPress_PressureLo_Alm_On = 46
            InPress_PressureHi_Alm_Off = 47
            InPress_PressureHi_Alm_On = 48
            InPress_LossOfSignal_Alm_Off = 49
            InPress_LossOfSignal_Alm_On = 50
            InjRate_InjectionRateLo_Alm_Off = 51
            InjRate_InjectionRateLo_Alm_On = 52
            InjRate_InjectionRateHi_Alm_Off = 53
            InjRate_InjectionRateHi_Alm_On = 54
            Tank_TankLo_Alm_Off = 55
            Tank_TankLo_Alm_On = 56
            Tank_TankHi_Alm_Off = 57
            Tank_TankHi_Alm_On = 58
            Tank_LossOfSignal_Alm_Off = 59
            Tank_LossOfSignal_Alm_On = 60
        End Enum

        ''' <summary>
        ''' Values run upward from 0 in declaration order. The value 0 is tested through CInt in
        ''' ParseRecords to suppress an event.
        ''' </summary>
        Enum EventID
            Ignore_Event = 0
            PowerCycle
            PowerCycle_NoAlarms
            TimeDate_Changed
            System_Stop
            System_Start
            Alarm_Switch_Off
            Alarm_Switch_On
            Remote_Inhibit_Off
            Remote_Inhibit_On
            RedundancyOffline
            RedundancyOnline
            RedundancyInCtrl_Off
            RedundancyInCtrl_On
        End Enum

    End Class

    ''' <summary>
    ''' Decodes one 128-byte parameter record. The data format and process type given at
    ''' construction choose the offsets and decide validity.
    ''' </summary>
    Private Class LogFileItem_Parm

        Public Enum Redundancy_Cfg

            Default_NBS = 0
            Prime = 1
            Backup = 2

        End Enum

        Public Enum PowerLoss_Cfg

            Idle = 0
            Resume_Operation = 1

        End Enum

        Public Enum Units_Of_Measure

            English = 0
            Metric = 1

        End Enum

        Public Enum Operating_Mode_Cfg
            Proportional_to_Time = 0
            Proportional_to_Flow = 1
        End Enum

        ''' <summary>
        ''' Built from two bytes: an enable byte decoded as a boolean and a raw set point byte that
        ''' follows it.
        ''' </summary>
        Public Structure ToggledParameter

            Dim Enabled As Boolean
            Dim SetPoint As Byte

        End Structure

        ''' <summary>
        ''' Built from one flag byte whose low nibble enables the alarm and high nibble enables the
        ''' output, followed by a set point byte.
        ''' </summary>
        Public Structure ToggledOutputParameter

            Dim Alarm_Enabled As Boolean
            Dim Output_Enabled As Boolean
            Dim SetPoint As Byte

        End Structure

        ''' <summary>
        ''' Built from two bytes, and each one counts as enabled when it is nonzero.
        ''' </summary>
        Public Structure ToggledOutputFlags

            Dim Alarms_Enabled As Boolean
            Dim Output_Enabled As Boolean

        End Structure

        Public Enum Flow_Signal_Cfg

            Analog = 0
            Pulse = 1

        End Enum

        Public Enum Digital_Signal_Cfg

            PPM = 0
            PPS = 1

        End Enum

        ''' <summary>
        ''' Built from a 16-bit value at the offset and a 16-bit calibrated flag two bytes after it.
        ''' </summary>
        Public Structure AnalogSignalCalStatus

            Dim IsCalibrated As Boolean
            Dim CalValue As UInt16

        End Structure

        Public Enum Bulk_Tank_Signal_Cfg

            Rochester = 0
            AN_420mA = 1

        End Enum

        ''' <summary>
        ''' Built from four consecutive 16-bit words: English capacity, metric capacity, back
        ''' pressure, then the calibrated flag.
        ''' </summary>
        Public Structure PumpCalibrationStatus

            Dim IsCalibrated As Boolean
            Dim Pump_Capacity_English As UInt16
            Dim Pump_Capacity_Metric As UInt16
            Dim Backpressure As UInt16

        End Structure

        ''' <summary>
        ''' Holds indexes 0 to 127. ParmsAreEqualTo ignores bytes 0 to 5, and every property reads
        ''' this buffer directly.
        ''' </summary>
        Private _RawBytes(127) As Byte
        Private _MyDataFormat As MemoryModuleDataFormat
        Private _MyProcessType As Z400ProcessType

        ''' <summary>
        ''' Format and process type cannot change after construction, and the buffer starts out all
        ''' zero.
        ''' </summary>
        Public Sub New(ByVal OdorizationProcess As Z400ProcessType, ByVal ModFileFormat As MemoryModuleDataFormat)
            _MyDataFormat = ModFileFormat
            _MyProcessType = OdorizationProcess

            ClearData()
        End Sub
        ''' <summary>
        ''' A record is valid only if its timestamp is set, its format is one of the two known
        ''' layouts, and its process is Gas or Liquid. The empty Case branches accept a value by
        ''' falling through to the next check.
        ''' </summary>
        Public ReadOnly Property IsValid As Boolean
            Get
                If TimeStamp = Nothing Then Return False


                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x, MemoryModuleDataFormat.Current_Version
                    Case Else
                        Return False
                End Select

                Select Case _MyProcessType
                    Case Z400ProcessType.Gas, Z400ProcessType.Liquid
                    Case Else
                        Return False
                End Select

                Return True

            End Get
        End Property

        Public ReadOnly Property TimeStamp As Date
            Get

                ' The timestamp is decoded again from the buffer on every read, so it follows
                ' Populate and CopyTo without being cached.
                Return GetLogBlockTimeStamp(_RawBytes)

            End Get
        End Property

#Region "  low level retrieval functions"

        ''' <summary>
        ''' Reads a 16-bit value at Idx and Idx + 1. The offset must be 126 or lower to stay inside
        ''' the buffer.
        ''' </summary>
        Private Function GetResult_16b(ByVal Idx As Integer) As UInt16
            Dim TempData16(1) As Byte

            Array.Copy(_RawBytes, Idx, TempData16, 0, 2)
            Return GetDataValue16ULE(TempData16)

        End Function

        Private Function GetResult_16bool(ByVal Idx As Integer) As Boolean
            Dim TempData16(1) As Byte

            Array.Copy(_RawBytes, Idx, TempData16, 0, 2)
            Return GetDataValueBool16LE(TempData16)

        End Function

        ''' <summary>
        ''' Offsets 6 to 28 are the same in both layouts. The enum-typed properties convert the raw
        ''' word without checking it, so an unlisted value comes back as an unnamed enum value.
        ''' </summary>
        Public ReadOnly Property OperatingUnits As Units_Of_Measure
            Get
                Return GetResult_16b(6)
            End Get
        End Property

        Public ReadOnly Property Redundancy_Configuration As Redundancy_Cfg
            Get
                Return GetResult_16b(8)
            End Get
        End Property

        Public ReadOnly Property Power_Loss_Cfg As PowerLoss_Cfg
            Get
                Return GetResult_16b(10)
            End Get
        End Property

        Public ReadOnly Property Operating_Mode As Operating_Mode_Cfg
            Get
                Return GetResult_16b(12)
            End Get
        End Property

        Public ReadOnly Property Injection_Rate As UInt16
            Get
                Return GetResult_16b(14)
            End Get
        End Property

        Public ReadOnly Property Odorant_Density As UInt16
            Get
                Return GetResult_16b(16)
            End Get
        End Property

        Public ReadOnly Property Max_Gas_Flow As UInt16
            Get
                Return GetResult_16b(18)
            End Get
        End Property

        ''' <summary>
        ''' ToggledParameter fields sit at 20, 22, 26 and 28 in both layouts.
        ''' </summary>
        Public ReadOnly Property Low_Flow_Shutoff As ToggledParameter
            Get
                Return GetResult_Tog8(20)
            End Get
        End Property

        Public ReadOnly Property Flow_No_Signal As ToggledParameter
            Get
                Return GetResult_Tog8(22)
            End Get
        End Property

        Public ReadOnly Property Prop_to_Time_Setpoint As UInt16
            Get
                Return GetResult_16b(24)
            End Get
        End Property

        Public ReadOnly Property Odorant_Output_Pulse As ToggledParameter
            Get
                Return GetResult_Tog8(26)
            End Get
        End Property

        Public ReadOnly Property Liquid_Mode_Settings As ToggledParameter
            Get
                Return GetResult_Tog8(28)
            End Get
        End Property
        ''' <summary>
        ''' The default offset equals the Version_1_0_x value, so a format with no Case branch is
        ''' read with the older layout. Current_Version adds two, giving 30 here.
        ''' </summary>
        Public ReadOnly Property Alarm_Config_Tank_Lo As ToggledOutputParameter
            Get
                Dim Idx As Integer = 28
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 28


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 30

                End Select
                Return GetResult_TogOut8(Idx)
            End Get

        End Property
        Public ReadOnly Property Alarm_Config_Tank_Hi As ToggledOutputParameter
            Get
                Dim Idx As Integer = 30
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 30


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 32

                End Select
                Return GetResult_TogOut8(Idx)
            End Get

        End Property

        Public ReadOnly Property Alarm_Config_InletPress_Lo As ToggledOutputParameter
            Get
                Dim Idx As Integer = 32
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 32


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 34

                End Select
                Return GetResult_TogOut8(Idx)
            End Get
        End Property
        Public ReadOnly Property Alarm_Config_InletPress_Hi As ToggledOutputParameter
            Get
                Dim Idx As Integer = 34
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 34


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 36

                End Select
                Return GetResult_TogOut8(Idx)
            End Get
        End Property

        Public ReadOnly Property Alarm_Config_InJectionRate_Lo As ToggledOutputParameter
            Get
                Dim Idx As Integer = 36
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 36


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 38

                End Select
                Return GetResult_TogOut8(Idx)
            End Get

        End Property
        Public ReadOnly Property Alarm_Config_InJectionRate_Hi As ToggledOutputParameter
            Get
                Dim Idx As Integer = 38
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 38


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 40

                End Select
                Return GetResult_TogOut8(Idx)
            End Get

        End Property

        ''' <summary>
        ''' This is decoded as a plain ToggledParameter, not as an alarm and output pair.
        ''' </summary>
        Public ReadOnly Property Alarm_Config_Alarm_Output_Delay As ToggledParameter
            Get
                Dim Idx As Integer = 40
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 40


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 42

                End Select

                Return GetResult_Tog8(Idx)
            End Get
        End Property
        ''' <summary>
        ''' This and the next three settings are pairs of flag bytes at 42, 44, 46 and 48, or 44 to
        ''' 50 in Current_Version.
        ''' </summary>
        Public ReadOnly Property Alarm_Config_Signal_Alarms As ToggledOutputFlags
            Get
                Dim Idx As Integer = 42
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 42


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 44

                End Select

                Return GetResult_TogFlags(Idx)
            End Get

        End Property
        Public ReadOnly Property Alarm_Config_Verometer_Alarms As ToggledOutputFlags
            Get
                Dim Idx As Integer = 44
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 44


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 46

                End Select

                Return GetResult_TogFlags(Idx)
            End Get

        End Property

        Public ReadOnly Property Alarm_Config_Pump_Alarms As ToggledOutputFlags
            Get
                Dim Idx As Integer = 46
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 46


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 48

                End Select

                Return GetResult_TogFlags(Idx)
            End Get
        End Property
        Public ReadOnly Property Alarm_Config_Controller_Alarms As ToggledOutputFlags
            Get
                Dim Idx As Integer = 48
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 48


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 50

                End Select

                Return GetResult_TogFlags(Idx)
            End Get
        End Property


        ''' <summary>
        ''' Offset 84, or 86 in Current_Version, comes just after the two bytes that Populate zeroes
        ''' at 82 or 84.
        ''' </summary>
        Public ReadOnly Property Flow_Signal_Type As Flow_Signal_Cfg
            Get
                Dim Idx As Integer = 84
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 84


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 86

                End Select

                Return GetResult_16b(Idx)
            End Get
        End Property

        ''' <summary>
        ''' The zero value is at Idx and its flag at Idx + 2. The matching span starts four bytes
        ''' later, at 90 or 92.
        ''' </summary>
        Public ReadOnly Property Flow_Signal_Cal_Zero As AnalogSignalCalStatus
            Get
                Dim Idx As Integer = 86
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 86


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 88

                End Select

                Dim Results As AnalogSignalCalStatus
                Results.CalValue = GetResult_16b(Idx)
                Results.IsCalibrated = GetResult_16bool(Idx + 2)
                Return Results
            End Get
        End Property
        Public ReadOnly Property Flow_Signal_Cal_Span As AnalogSignalCalStatus
            Get
                Dim Idx As Integer = 90
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 90


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 92

                End Select

                Dim Results As AnalogSignalCalStatus
                Results.CalValue = GetResult_16b(Idx)
                Results.IsCalibrated = GetResult_16bool(Idx + 2)
                Return Results
            End Get
        End Property


        ''' <summary>
        ''' Only a zero calibration is decoded for inlet pressure, and the next field starts right
        ''' after its flag.
        ''' </summary>
        Public ReadOnly Property Odorant_Inlet_Pressure_Cal_Zero As AnalogSignalCalStatus
            Get
                Dim Idx As Integer = 94
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 94


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 96

                End Select

                Dim Results As AnalogSignalCalStatus
                Results.CalValue = GetResult_16b(Idx)
                Results.IsCalibrated = GetResult_16bool(Idx + 2)
                Return Results
            End Get
        End Property

        Public ReadOnly Property Digital_Flow_Signal_Type As Digital_Signal_Cfg
            Get
                Dim Idx As Integer = 98
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 98


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 100

                End Select

                Return GetResult_16b(Idx)
            End Get
        End Property

        Public ReadOnly Property Pulse_Input_PPM_Span As UInt16
            Get
                Dim Idx As Integer = 100
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 100


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 102

                End Select

                Return GetResult_16b(Idx)
            End Get
        End Property

        Public ReadOnly Property Pulse_Input_PPS_Span As UInt16
            Get
                Dim Idx As Integer = 102
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 102


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 104

                End Select

                Return GetResult_16b(Idx)
            End Get
        End Property

        ''' <summary>
        ''' The bulk tank block mirrors the flow signal block: a type word, then zero and span
        ''' calibrations four bytes apart.
        ''' </summary>
        Public ReadOnly Property Bulk_Tank_Signal_Type As Bulk_Tank_Signal_Cfg
            Get
                Dim Idx As Integer = 104
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 104


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 106

                End Select

                Return GetResult_16b(Idx)
            End Get
        End Property

        Public ReadOnly Property Bulk_Tank_Cal_Zero As AnalogSignalCalStatus
            Get
                Dim Idx As Integer = 106
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 106


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 108

                End Select

                Dim Results As AnalogSignalCalStatus
                Results.CalValue = GetResult_16b(Idx)
                Results.IsCalibrated = GetResult_16bool(Idx + 2)
                Return Results

            End Get
        End Property

        Public ReadOnly Property Bulk_Tank_Cal_Span As AnalogSignalCalStatus
            Get
                Dim Idx As Integer = 110
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 110


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 112

                End Select

                Dim Results As AnalogSignalCalStatus
                Results.CalValue = GetResult_16b(Idx)
                Results.IsCalibrated = GetResult_16bool(Idx + 2)
                Return Results

            End Get
        End Property

        ''' <summary>
        ''' Reads eight bytes, 114 to 121 or 116 to 123, which ends just before the tail that
        ''' Populate zeroes.
        ''' </summary>
        Public ReadOnly Property Pump_Calibration As PumpCalibrationStatus
            Get
                Dim Idx As Integer = 114
                Select Case _MyDataFormat
                    Case MemoryModuleDataFormat.Version_1_0_x
                        Idx = 114


                    Case MemoryModuleDataFormat.Current_Version
                        Idx = 116

                End Select

                Dim Results As PumpCalibrationStatus
                Results.Pump_Capacity_English = GetResult_16b(Idx)
                Results.Pump_Capacity_Metric = GetResult_16b(Idx + 2)
                Results.Backpressure = GetResult_16b(Idx + 4)
                Results.IsCalibrated = GetResult_16bool(Idx + 6)

                Return Results
            End Get
        End Property
#End Region

        ''' <summary>
        ''' The enable state uses only the byte at Idx, and the set point is the raw byte at Idx +
        ''' 1.
        ''' </summary>
        Private Function GetResult_Tog8(ByVal Idx As Integer) As ToggledParameter

            Dim TempResults As ToggledParameter

            TempResults.Enabled = GetDataValueBool8LE(_RawBytes(Idx))
            TempResults.SetPoint = _RawBytes(Idx + 1)

            Return TempResults

        End Function

        ''' <summary>
        ''' For example, a flag byte of 0x10 gives alarm off and output on, 0x01 gives alarm on and
        ''' output off, and 0x11 enables both.
        ''' </summary>
        Private Function GetResult_TogOut8(ByVal Idx As Integer) As ToggledOutputParameter

            Dim TempResults As ToggledOutputParameter

            If (_RawBytes(Idx) And &HF) <> 0 Then
                TempResults.Alarm_Enabled = True
            Else
                TempResults.Alarm_Enabled = False
            End If

            If (_RawBytes(Idx) And &HF0) <> 0 Then
                TempResults.Output_Enabled = True
            Else
                TempResults.Output_Enabled = False
            End If

            TempResults.SetPoint = _RawBytes(Idx + 1)

            Return TempResults

        End Function

        ''' <summary>
        ''' Any nonzero value counts as enabled, so 0x01 and 0xFF both give True.
        ''' </summary>
        Private Function GetResult_TogFlags(ByVal Idx As Integer) As ToggledOutputFlags

            Dim TempResults As ToggledOutputFlags

            If _RawBytes(Idx) <> 0 Then
                TempResults.Alarms_Enabled = True
            Else
                TempResults.Alarms_Enabled = False
            End If

            If _RawBytes(Idx + 1) <> 0 Then
                TempResults.Output_Enabled = True
            Else
                TempResults.Output_Enabled = False
            End If

            Return TempResults

        End Function

        ''' <summary>
        ''' Zeroes the whole buffer, which leaves TimeStamp at Nothing, so IsValid reports False
        ''' until Populate runs.
        ''' </summary>
        Public Sub ClearData()

            For i As Integer = 0 To _RawBytes.Length - 1
                _RawBytes(i) = 0
            Next
        End Sub

        ''' <summary>
        ''' Copies all 128 bytes, including those that ParmsAreEqualTo ignores. Dest keeps its own
        ''' format and process type, so the copy is read with Dest's layout.
        ''' </summary>
        Public Sub CopyTo(ByRef Dest As LogFileItem_Parm)

            For i As Integer = 0 To _RawBytes.Length - 1
                Dest._RawBytes(i) = _RawBytes(i)
            Next

        End Sub

        ''' <summary>
        ''' Compares bytes 6 to 127 only. Ranges zeroed by Populate always match, so only decoded
        ''' settings and bytes 6 to 49 (or 51) can make two records differ.
        ''' </summary>
        Public Function ParmsAreEqualTo(ByRef CompareData As LogFileItem_Parm) As Boolean

            For i As Integer = 6 To 127
                If _RawBytes(i) <> CompareData._RawBytes(i) Then Return False
            Next

            Return True

        End Function

        ''' <summary>
        ''' Copies 128 bytes starting at Address, which must be no higher than the image length
        ''' minus 128 or Array.Copy throws. It then zeroes three ranges that no property reads.
        ''' </summary>
        Public Sub Populate(ByRef LogFileData() As Byte, ByVal Address As Integer)

            Array.Copy(LogFileData, Address, _RawBytes, 0, 128)

            Dim Idx As Integer = 50
            Select Case _MyDataFormat
                Case MemoryModuleDataFormat.Version_1_0_x
                    Idx = 50

                Case MemoryModuleDataFormat.Current_Version
                    Idx = 52

            End Select

            ' Zeroes 32 bytes: 50 to 81 in Version_1_0_x or 52 to 83 in Current_Version.
            For i As Integer = Idx To Idx + 31
                _RawBytes(i) = 0
            Next


            Idx = 82
            Select Case _MyDataFormat
                Case MemoryModuleDataFormat.Version_1_0_x
                    Idx = 82

                Case MemoryModuleDataFormat.Current_Version
                    Idx = 84

            End Select

            ' Zeroes the two bytes just before Flow_Signal_Type: 82 and 83, or 84 and 85.
            For i As Integer = Idx To Idx + 1
                _RawBytes(i) = 0
            Next

            Idx = 122
            Select Case _MyDataFormat
                Case MemoryModuleDataFormat.Version_1_0_x
                    Idx = 122

                Case MemoryModuleDataFormat.Current_Version
                    Idx = 124

            End Select

            ' Zeroes the tail after the pump calibration: 122 to 127, or 124 to 127.
            For i As Integer = Idx To 127
                _RawBytes(i) = 0
            Next

        End Sub

    End Class

End Module
