Option Strict Off
Option Explicit On

Partial Public Module mdlLogs

    ''' <summary>
    ''' One 32-byte record of the N400 event ring (&amp;H10000 + 32 * slot). Bytes 0 to 5 hold
    ''' the time stamp (month, day, year, hour, minute, second), as in the parameter and OU
    ''' records; bytes 6 to 31 are 26 flag bytes. The alarm bits sit where FillAlarmLogN400Screen
    ''' reads them (controller byte 8, flow input 9, pump 10, verometer 11, odorant inlet 12,
    ''' injection rate 13, tank 14), each byte from bit 0 up in the AlarmChangeID order. Byte 15
    ''' holds the one-shot events, byte 16 and 17 the running, alarm switch, remote inhibit and
    ''' redundancy states.
    ''' </summary>
    Private Class LogFileItem_Event

        ''' <summary>
        ''' The flags in the order LogFileItems_Events.ParseRecords walks them: the power cycle,
        ''' the other one-shot events, the state events, then the 30 alarms in AlarmChangeID order.
        ''' Each range is contiguous; FlagPosition gives the byte and bit of each member.
        ''' </summary>
        Public Enum EventAlarmFlags As Integer
            Evt_PowerCycle = 0
            Evt_TimeDateChange = 1
            Evt_RemoteDisable = 2
            Evt_StartStop = 3
            Evt_RemoteInhibit = 4
            Evt_RedundancyOnline = 5
            Evt_RedundancyInCtrl = 6
            Evt_SwitchDisable = 7
            Ctrl_RTC_Alm = 8
            Ctrl_ISTBCable_Alm = 9
            Ctrl_ISTBParmSync_Alm = 10
            Ctrl_PCBEEPROM_Alm = 11
            Sig_LowFlowShutOff_NonAlm = 12
            Sig_FlowNoSignal_Alm = 13
            Sig_LossOfSignal_Alm = 14
            Sig_NoFlow_NonAlm = 15
            Sig_OverFlow_NonAlm = 16
            Sig_OverFlow_Alm = 17
            Pmp_CapacityLo_Alm = 18
            Pmp_CapacityHi_Alm = 19
            Pmp_CapacityCtrl_Alm = 20
            Pmp_ACCCable_Alm = 21
            Pmp_DiaphragmFailure_Alm = 22
            Ver_LossOfSignal_Alm = 23
            Ver_NoFill_Alm = 24
            Ver_SlowFill_Alm = 25
            Ver_OverFill_NonAlm = 26
            Ver_TempSensorLossOfSignal_Alm = 27
            Ver_Leak_Alm = 28
            Ver_XferPump_Alm = 29
            InPress_PressureLo_Alm = 30
            InPress_PressureHi_Alm = 31
            InPress_LossOfSignal_Alm = 32
            InjRate_InjectionRateLo_Alm = 33
            InjRate_InjectionRateHi_Alm = 34
            Tank_TankLo_Alm = 35
            Tank_TankHi_Alm = 36
            Tank_LossOfSignal_Alm = 37
            ''' <summary>
            ''' Closes the alarm range; it has no bit, so it always reads as off.
            ''' </summary>
            Unused_36 = 38
        End Enum

        Private Const FlagStart As Integer = 6

        Private _RawBytes(31) As Byte

        Public Sub New()
            For i As Integer = 0 To _RawBytes.Length - 1
                _RawBytes(i) = 0
            Next
        End Sub

        Public ReadOnly Property IsValid As Boolean
            Get
                ' An erased or never written slot has no valid time stamp.
                If TimeStamp = Nothing Then Return False
                Return True
            End Get
        End Property

        Public ReadOnly Property TimeStamp As Date
            Get
                Return GetLogBlockTimeStamp(_RawBytes)
            End Get
        End Property

        Public ReadOnly Property HasAlarms As Boolean
            Get
                For i As EventAlarmFlags = EventAlarmFlags.Ctrl_RTC_Alm To EventAlarmFlags.Tank_LossOfSignal_Alm
                    If GetFlagStatus(i) Then Return True
                Next
                Return False
            End Get
        End Property

        Public Sub Populate(ByRef LogFileData() As Byte, ByVal Address As Integer)
            Array.Copy(LogFileData, Address, _RawBytes, 0, 32)
        End Sub

        ''' <summary>
        ''' Clears the flag bytes and keeps the time stamp.
        ''' </summary>
        Public Sub ClearAllFlags()
            For i As Integer = FlagStart To _RawBytes.Length - 1
                _RawBytes(i) = 0
            Next
        End Sub

        Public Function FlagsAreEqualTo(ByRef CompareData As LogFileItem_Event) As Boolean
            For i As Integer = FlagStart To _RawBytes.Length - 1
                If _RawBytes(i) <> CompareData._RawBytes(i) Then Return False
            Next
            Return True
        End Function

        Public Sub CopyTo(ByRef Dest As LogFileItem_Event)
            For i As Integer = 0 To _RawBytes.Length - 1
                Dest._RawBytes(i) = _RawBytes(i)
            Next
        End Sub

        Public Function GetFlagStatus(ByVal Flag As EventAlarmFlags) As Boolean
            Dim ByteIdx As Integer
            Dim Mask As Byte

            If Not FlagPosition(Flag, ByteIdx, Mask) Then Return False
            Return (_RawBytes(ByteIdx) And Mask) <> 0
        End Function

        Public Sub SetFlagStatus(ByVal Flag As EventAlarmFlags, ByVal State As Boolean)
            Dim ByteIdx As Integer
            Dim Mask As Byte

            If Not FlagPosition(Flag, ByteIdx, Mask) Then Exit Sub
            If State Then
                _RawBytes(ByteIdx) = _RawBytes(ByteIdx) Or Mask
            Else
                _RawBytes(ByteIdx) = _RawBytes(ByteIdx) And (Not Mask)
            End If
        End Sub

        ''' <summary>
        ''' Byte and bit mask of a flag in the record; False for a value with no bit.
        ''' </summary>
        Private Shared Function FlagPosition(ByVal Flag As EventAlarmFlags, ByRef ByteIdx As Integer, ByRef Mask As Byte) As Boolean
            Dim BitNo As Integer

            Select Case Flag
                Case EventAlarmFlags.Evt_PowerCycle To EventAlarmFlags.Evt_RemoteDisable
                    ' One-shot events: byte 15, bits 0 to 2.
                    ByteIdx = 15
                    BitNo = Flag - EventAlarmFlags.Evt_PowerCycle
                Case EventAlarmFlags.Evt_StartStop
                    ByteIdx = 16
                    BitNo = 0
                Case EventAlarmFlags.Evt_SwitchDisable
                    ByteIdx = 16
                    BitNo = 1
                Case EventAlarmFlags.Evt_RemoteInhibit
                    ByteIdx = 16
                    BitNo = 6
                Case EventAlarmFlags.Evt_RedundancyOnline
                    ByteIdx = 17
                    BitNo = 0
                Case EventAlarmFlags.Evt_RedundancyInCtrl
                    ByteIdx = 17
                    BitNo = 1
                Case EventAlarmFlags.Ctrl_RTC_Alm To EventAlarmFlags.Ctrl_PCBEEPROM_Alm
                    ByteIdx = 8
                    BitNo = Flag - EventAlarmFlags.Ctrl_RTC_Alm
                Case EventAlarmFlags.Sig_LowFlowShutOff_NonAlm To EventAlarmFlags.Sig_OverFlow_Alm
                    ByteIdx = 9
                    BitNo = Flag - EventAlarmFlags.Sig_LowFlowShutOff_NonAlm
                Case EventAlarmFlags.Pmp_CapacityLo_Alm To EventAlarmFlags.Pmp_DiaphragmFailure_Alm
                    ByteIdx = 10
                    BitNo = Flag - EventAlarmFlags.Pmp_CapacityLo_Alm
                Case EventAlarmFlags.Ver_LossOfSignal_Alm To EventAlarmFlags.Ver_XferPump_Alm
                    ByteIdx = 11
                    BitNo = Flag - EventAlarmFlags.Ver_LossOfSignal_Alm
                Case EventAlarmFlags.InPress_PressureLo_Alm To EventAlarmFlags.InPress_LossOfSignal_Alm
                    ByteIdx = 12
                    BitNo = Flag - EventAlarmFlags.InPress_PressureLo_Alm
                Case EventAlarmFlags.InjRate_InjectionRateLo_Alm To EventAlarmFlags.InjRate_InjectionRateHi_Alm
                    ByteIdx = 13
                    BitNo = Flag - EventAlarmFlags.InjRate_InjectionRateLo_Alm
                Case EventAlarmFlags.Tank_TankLo_Alm To EventAlarmFlags.Tank_LossOfSignal_Alm
                    ByteIdx = 14
                    BitNo = Flag - EventAlarmFlags.Tank_TankLo_Alm
                Case Else
                    Return False
            End Select

            Mask = CByte(1 << BitNo)
            Return True
        End Function

    End Class

    Partial Private Class LogFileItems_AlarmEvent_Block_Changes

        Private _TimeStamp As Date = Nothing
        Private _Events As New List(Of EventID)
        Private _AlarmChanges As New List(Of AlarmChangeID)
        Private _AlarmEventData As New LogFileItem_Event

        Public Sub New()
            _TimeStamp = Nothing
            _Events.Clear()
            _AlarmChanges.Clear()
        End Sub

        Public ReadOnly Property TimeStamp As Date
            Get
                Return _TimeStamp
            End Get
        End Property

        Public Sub Set_TimeStamp(ByVal NewTimeStamp As Date)
            _TimeStamp = NewTimeStamp
        End Sub

        ''' <summary>
        ''' Events and alarm changes added so far.
        ''' </summary>
        Public ReadOnly Property ChangeCount As Integer
            Get
                Return _Events.Count + _AlarmChanges.Count
            End Get
        End Property

        Public Sub Add_Event(ByVal NewEvent As EventID)
            _Events.Add(NewEvent)
        End Sub

        Public Sub Add_Alarm_Change(ByVal NewChange As AlarmChangeID)
            _AlarmChanges.Add(NewChange)
        End Sub

        Public ReadOnly Property EventCount As Integer
            Get
                Return _Events.Count
            End Get
        End Property

        Public Function GetEvent(ByVal Idx As Integer) As EventID
            Return _Events(Idx)
        End Function

        Public ReadOnly Property AlarmChangeCount As Integer
            Get
                Return _AlarmChanges.Count
            End Get
        End Property

        Public Function GetAlarmChange(ByVal Idx As Integer) As AlarmChangeID
            Return _AlarmChanges(Idx)
        End Function

        ''' <summary>
        ''' Keeps a copy of the record the changes came from; the alarm log form shows its flags.
        ''' </summary>
        Public Sub Set_Alarm_Event_Data(ByRef EventData As LogFileItem_Event)
            EventData.CopyTo(_AlarmEventData)
        End Sub

        Public ReadOnly Property Alarm_Event_Data As LogFileItem_Event
            Get
                Return _AlarmEventData
            End Get
        End Property

        ''' <summary>
        ''' The event a state flag reports when it turns on (State True) or off. Flags that are not
        ''' state events give Ignore_Event.
        ''' </summary>
        Public Function GetEventID(ByVal Flag As LogFileItem_Event.EventAlarmFlags, ByVal State As Boolean) As EventID
            Select Case Flag
                Case LogFileItem_Event.EventAlarmFlags.Evt_StartStop
                    If State Then Return EventID.System_Start Else Return EventID.System_Stop
                Case LogFileItem_Event.EventAlarmFlags.Evt_SwitchDisable
                    If State Then Return EventID.Alarm_Switch_On Else Return EventID.Alarm_Switch_Off
                Case LogFileItem_Event.EventAlarmFlags.Evt_RemoteInhibit
                    If State Then Return EventID.Remote_Inhibit_On Else Return EventID.Remote_Inhibit_Off
                Case LogFileItem_Event.EventAlarmFlags.Evt_RedundancyOnline
                    If State Then Return EventID.RedundancyOnline Else Return EventID.RedundancyOffline
                Case LogFileItem_Event.EventAlarmFlags.Evt_RedundancyInCtrl
                    If State Then Return EventID.RedundancyInCtrl_On Else Return EventID.RedundancyInCtrl_Off
            End Select
            Return EventID.Ignore_Event
        End Function

        ''' <summary>
        ''' The change an alarm flag reports: the alarm's Off value when State is False and the On
        ''' value after it when True. Flags outside the 30 alarms give Ignore_Alarm_Change.
        ''' </summary>
        Public Function GetAlarmID(ByVal Flag As LogFileItem_Event.EventAlarmFlags, ByVal State As Boolean) As AlarmChangeID
            Dim AlarmNo As Integer

            If Flag < LogFileItem_Event.EventAlarmFlags.Ctrl_RTC_Alm Or Flag > LogFileItem_Event.EventAlarmFlags.Tank_LossOfSignal_Alm Then
                Return AlarmChangeID.Ignore_Alarm_Change
            End If

            AlarmNo = Flag - LogFileItem_Event.EventAlarmFlags.Ctrl_RTC_Alm
            If State Then
                Return CType(AlarmNo * 2 + 2, AlarmChangeID)
            Else
                Return CType(AlarmNo * 2 + 1, AlarmChangeID)
            End If
        End Function

    End Class

End Module
