' Declares the record shapes and enums used with a memory module's logs, plus two log-processing
' helpers. ParseRecords walks a ring of 4096 run-mode diagnostic slots of 48 bytes each in a
' module image, keeps the valid entries and finds their earliest and latest timestamps.
' Odorization_Log_Summary takes DOU and OU log items one at a time through AddTo, summing odorant
' used, mass and flow, and tracking the minimum and maximum injection rates. GetSummary then turns
' the mass and flow sums into an average rate. Reset, which the constructor calls, must run again
' before a new series of items is added.
Imports System.Drawing.Printing

Partial Public Module mdlLogs

#Region "Structs and Classes"

    ''' <summary>
    ''' One diagnostic sample, with each group of values carrying its unit label as a string.
    ''' </summary>
    Public Structure MM400Diagnostic_graph_data
        Dim timestamp As Date
        Dim odorant_temperature As Double
        Dim flowSigPercent As Double
        Dim verometerLevel As Double
        Dim inletPressure As Double
        Dim tankLevel As Double
        Dim acc_ma As Double
        Dim PumpCapacity As Double
        Dim PumpFlow As Double
        Dim IR_60s As Double
        Dim IR_15m As Double
        Dim IR_1hr As Double
        Dim ir_units As String
        Dim pressure_units As String
        Dim pump_units As String
        Dim temp_units As String

    End Structure
    Public Structure MM400IR_Details_DOU
        Dim ir As Double
        Dim odorantInjected As Double
        Dim totalFlow As Double
        Dim timestamp As Date
        Dim ir_units As String
        Dim odorant_units As String
        Dim totalflow_units As String
    End Structure
    Public Structure MM400InitData
        Dim SN As UInteger
        Dim ProcessType As Z400ProcessType
        Dim Password As String
        Dim ContractHour As Integer
        Dim Location_Name As String
        Dim Company_Name As String
        Dim Company_Address As String
        Dim Company_City As String
        Dim Company_State As String
        Dim Company_ZIP As String
        Dim Model_Text As String
        Dim Odorant_Type As String
    End Structure

#End Region

#Region "Enums"

    Public Enum MM400InitLogFileResults As Integer
        OK = 0
        FileCreate = 1
    End Enum
    Public Enum MemoryModuleDataFormat As Integer
        Undefined = 0
        Version_1_0_x = 1
        Current_Version = 2
    End Enum
    Public Enum Z400ModelType As Integer
        Z6400 = 0
        Z7400 = 1
        Z8400 = 2
        Z9400 = 3
        ''' <summary>
        ''' 255 marks no model and sits outside the 0 to 3 range of real models.
        ''' </summary>
        None = 255
    End Enum
    Public Enum Z400ProcessType As Integer
        Gas = 0
        Liquid = 1
        None = 255
    End Enum

#End Region

#Region "Classes"
    Private Partial Class LogFileItems_RunModeDiagnostics

        ''' <summary>
        ''' Appends entries to _DiagData without clearing it first, then widens _StartDate and
        ''' _EndDate over the whole list. The array is only read here.
        ''' </summary>
        Public Sub ParseRecords(ByRef ModfileData As Byte())
            Dim ReadIndex As Integer = -1
            Dim WriteIndex As Integer = -1
            Dim PointerBytes(1) As Byte
            Dim WrapFlagBytes(1) As Byte

            ' The wrap flag and the write pointer sit side by side at bytes 7704 and 7706, two
            ' bytes each, and are copied out so the helpers can decode them.
            Array.Copy(ModfileData, 7704L, WrapFlagBytes, 0L, 2L)
            Array.Copy(ModfileData, 7706L, PointerBytes, 0L, 2L)

            WriteIndex = GetDataValue16ULE(PointerBytes)
            ' A pointer outside 0 to 4095 cannot name a slot, so the method returns and leaves
            ' _DiagData and the dates as they were.
            If Not (WriteIndex < 4096) Then
                Exit Sub
            End If

            ' Once the ring has wrapped, the oldest record is the slot just after the write
            ' pointer. For example, a WriteIndex of 4095 gives 4096, which wraps to 0, so slots 0
            ' to 4094 are read.
            If GetDataValueBool16LE(WrapFlagBytes) Then
                ReadIndex = WriteIndex + 1
                If Not (ReadIndex < 4096) Then
                    ReadIndex = 0
                End If
            Else
                ' Without a wrap, reading starts at slot 0. A WriteIndex of 0 makes the loop below
                ' run zero times.
                If WriteIndex >= 0 Then
                    ReadIndex = 0
                End If
            End If

            Dim Index As Integer
            Dim Entry As LogFileItem_RunModeDiagEntry
            ' Stops on reaching the write pointer, so the slot at WriteIndex itself is never read.
            ' Unwrapped with WriteIndex 3, slots 0, 1 and 2 are read.
            Do While Not (ReadIndex = WriteIndex)
                ' Each entry is given the class's _ProcessType before it is populated.
                Entry = New LogFileItem_RunModeDiagEntry(_ProcessType)
                ' Byte offset is 327680 plus slot times 48. Slot 2 starts at 327776.
                Entry.Populate(ModfileData, CInt(327680L + ReadIndex * 48))
                ' Invalid records are dropped but still use up their slot, so the index still
                ' advances.
                If Entry.IsValid Then
                    _DiagData.Add(Entry)
                End If
                ReadIndex += 1
                If Not (ReadIndex < 4096) Then
                    ReadIndex = 0
                End If
            Loop

            ' Date.MinValue acts as the unset marker, so the first entry seeds both the start and
            ' the end date.
            For Index = 0 To _DiagData.Count - 1
                If _StartDate = Date.MinValue Then
                    _StartDate = _DiagData(Index).TimeStamp
                    _EndDate = _DiagData(Index).TimeStamp
                Else
                    If _DiagData(Index).TimeStamp < _StartDate Then
                        _StartDate = _DiagData(Index).TimeStamp
                    End If
                    If _DiagData(Index).TimeStamp > _EndDate Then
                        _EndDate = _DiagData(Index).TimeStamp
                    End If
                End If
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Builds one summary over many log items. AddTo folds each item into running totals, and
    ''' GetSummary derives the average injection rate from those totals.
    ''' </summary>
    Private Class Odorization_Log_Summary
        Public Structure Log_Summary
            Dim StartDate As Date
            Dim EndDate As Date
            Dim Odorant_Used_English As Double
            Dim Odorant_Used_Metric As Double
            Dim Injection_Rate_Avg_English As Double
            Dim Injection_Rate_Avg_Metric As Double
            Dim Injection_Rate_Min_English As Double
            Dim Injection_Rate_Min_Metric As Double
            Dim Injection_Rate_Max_English As Double
            Dim Injection_Rate_Max_Metric As Double
        End Structure

        ''' <summary>
        ''' Returned by value from GetSummary, so callers get a copy that later AddTo calls do not
        ''' change.
        ''' </summary>
        Private _Log_Stats As Log_Summary

        ''' <summary>
        ''' Stays True until the first item that contributes rates. That item seeds the minimum and
        ''' maximum, so they are not compared against the zeros set by Reset.
        ''' </summary>
        Private _FirstItem As Boolean = False

        ''' <summary>
        ''' Running mass and flow sums for the weighted average. Only items that pass the validity
        ''' checks in AddTo add to them.
        ''' </summary>
        Private _Temp_Mass_English As Double = 0.0
        Private _Temp_Mass_Metric As Double = 0.0
        Private _Temp_Flow_English As Double = 0.0
        Private _Temp_Flow_Metric As Double = 0.0

        Public Sub New()
            Reset()
        End Sub

        ''' <summary>
        ''' The average is total mass divided by total flow, so an item with more flow counts for
        ''' more. With mass 2 and flow 4 the result is 0.5. If the flow sum is 0, the previous
        ''' average is kept, which is 0 after Reset. The getter writes the average into _Log_Stats
        ''' before returning it.
        ''' </summary>
        Public ReadOnly Property GetSummary() As Log_Summary
            Get
                If (_Temp_Flow_English > 0) Then
                    _Log_Stats.Injection_Rate_Avg_English = _Temp_Mass_English / _Temp_Flow_English
                End If
                If (_Temp_Flow_Metric > 0) Then
                    _Log_Stats.Injection_Rate_Avg_Metric = _Temp_Mass_Metric / _Temp_Flow_Metric
                End If
                Return _Log_Stats
            End Get
        End Property
        ''' <summary>
        ''' Assigning Nothing to a Date gives Date.MinValue, which AddTo treats as not yet set.
        ''' </summary>
        Public Sub Reset()
            _FirstItem = True

            _Temp_Mass_English = 0.0
            _Temp_Mass_Metric = 0.0
            _Temp_Flow_English = 0.0
            _Temp_Flow_Metric = 0.0

            With _Log_Stats
                .StartDate = Nothing
                .EndDate = Nothing
                .Odorant_Used_English = 0.0
                .Odorant_Used_Metric = 0.0
                .Injection_Rate_Avg_English = 0.0
                .Injection_Rate_Avg_Metric = 0.0
                .Injection_Rate_Min_English = 0.0
                .Injection_Rate_Min_Metric = 0.0
                .Injection_Rate_Max_English = 0.0
                .Injection_Rate_Max_Metric = 0.0
            End With
        End Sub
        ''' <summary>
        ''' LogItem is late-bound and must expose TimeStamp. Items are matched by exact runtime
        ''' type, so a derived type matches neither branch. Such an item only widens the dates.
        ''' </summary>
        Public Sub AddTo(ByRef LogItem As Object)
            If (LogItem Is Nothing) Then
                Exit Sub
            End If
            With _Log_Stats
                ' StartDate equals Nothing only before the first item, so the first item sets it
                ' directly and later items can only move it earlier.
                If (.StartDate <> Nothing) Then
                    If (LogItem.TimeStamp < .StartDate) Then
                        .StartDate = LogItem.TimeStamp
                    End If
                Else
                    .StartDate = LogItem.TimeStamp
                End If

                If (.EndDate <> Nothing) Then
                    If (LogItem.TimeStamp > .EndDate) Then
                        .EndDate = LogItem.TimeStamp
                    End If
                Else
                    .EndDate = LogItem.TimeStamp
                End If

                Dim DouItem As LogFileItem_DOU
                Dim OuItem As LogFileItem_OU
                If (LogItem.GetType = GetType(LogFileItem_DOU)) Then
                    DouItem = LogItem
                    With _Log_Stats
                        ' Odorant used is summed for every DOU item, even one whose injection-rate
                        ' calculations are not valid.
                        .Odorant_Used_English += DouItem.Calculations.Odorant_Total_English
                        .Odorant_Used_Metric += DouItem.Calculations.Odorant_Total_Metric
                        ' Only DOU items with valid calculations feed the average sums and the
                        ' minimum and maximum.
                        If (DouItem.Calculations.Injection_Rate_Calcs_Valid) Then
                            _Temp_Flow_English += DouItem.Calculations.Prop_to_Flow_Flow_Total_English
                            _Temp_Flow_Metric += DouItem.Calculations.Prop_to_Flow_Flow_Total_Metric

                            _Temp_Mass_English += DouItem.Calculations.Prop_to_Flow_Mass_Total_English
                            ' Metric mass is scaled by 1,000,000 before it is summed and metric
                            ' flow is not, so the metric average is scaled the same way. The OU
                            ' branch applies the same scale.
                            _Temp_Mass_Metric += (DouItem.Calculations.Prop_to_Flow_Mass_Total_Metric * 1000000)

                            ' _FirstItem is shared by DOU and OU items, so whichever kind
                            ' contributes first seeds the minimum and maximum.
                            If _FirstItem Then
                                .Injection_Rate_Min_English = DouItem.Calculations.Injection_Rate_Min_English
                                .Injection_Rate_Min_Metric = DouItem.Calculations.Injection_Rate_Min_Metric
                                .Injection_Rate_Max_English = DouItem.Calculations.Injection_Rate_Max_English
                                .Injection_Rate_Max_Metric = DouItem.Calculations.Injection_Rate_Max_Metric
                                _FirstItem = False
                            Else
                                If (DouItem.Calculations.Injection_Rate_Min_English < .Injection_Rate_Min_English) Then
                                    .Injection_Rate_Min_English = DouItem.Calculations.Injection_Rate_Min_English
                                End If
                                If (DouItem.Calculations.Injection_Rate_Min_Metric < .Injection_Rate_Min_Metric) Then
                                    .Injection_Rate_Min_Metric = DouItem.Calculations.Injection_Rate_Min_Metric
                                End If

                                If (DouItem.Calculations.Injection_Rate_Max_English > .Injection_Rate_Max_English) Then
                                    .Injection_Rate_Max_English = DouItem.Calculations.Injection_Rate_Max_English
                                End If
                                If (DouItem.Calculations.Injection_Rate_Max_Metric > .Injection_Rate_Max_Metric) Then
                                    .Injection_Rate_Max_Metric = DouItem.Calculations.Injection_Rate_Max_Metric
                                End If
                            End If

                        End If
                    End With
                End If
                If (LogItem.GetType = GetType(LogFileItem_OU)) Then
                    OuItem = LogItem
                    With _Log_Stats
                        ' Mass accumulated counts toward odorant used even when the item is
                        ' flagged or has no flow.
                        .Odorant_Used_English += OuItem.Mass_Accumulated.English_Result
                        .Odorant_Used_Metric += OuItem.Mass_Accumulated.Metric_Result

                        ' Only OU items that are not flagged and have some positive flow feed the
                        ' average and the minimum and maximum. And and Or do not short-circuit
                        ' here, so both flow results are always evaluated.
                        If (Not OuItem.OU_Status.IsDataFlagged) And ((OuItem.Flow_Accumulated.English_Result > 0) Or (OuItem.Flow_Accumulated.Metric_Result > 0)) Then
                            _Temp_Mass_English += OuItem.Mass_Accumulated.English_Result
                            _Temp_Mass_Metric += (OuItem.Mass_Accumulated.Metric_Result * 1000000)

                            ' English flow is divided by 10000 before summing, which sets the
                            ' English average to mass divided by (flow / 10000). Mass 5 with flow
                            ' 20000 gives 2.5.
                            _Temp_Flow_English += (OuItem.Flow_Accumulated.English_Result / 10000)
                            _Temp_Flow_Metric += OuItem.Flow_Accumulated.Metric_Result

                            If _FirstItem Then
                                .Injection_Rate_Min_English = OuItem.Injection_Rate.English_Result
                                .Injection_Rate_Min_Metric = OuItem.Injection_Rate.Metric_Result
                                .Injection_Rate_Max_English = OuItem.Injection_Rate.English_Result
                                .Injection_Rate_Max_Metric = OuItem.Injection_Rate.Metric_Result
                                _FirstItem = False
                            Else
                                If (OuItem.Injection_Rate.English_Result < .Injection_Rate_Min_English) Then
                                    .Injection_Rate_Min_English = OuItem.Injection_Rate.English_Result
                                End If
                                If (OuItem.Injection_Rate.Metric_Result < .Injection_Rate_Min_Metric) Then
                                    .Injection_Rate_Min_Metric = OuItem.Injection_Rate.Metric_Result
                                End If

                                If (OuItem.Injection_Rate.English_Result > .Injection_Rate_Max_English) Then
                                    .Injection_Rate_Max_English = OuItem.Injection_Rate.English_Result
                                End If
                                If (OuItem.Injection_Rate.Metric_Result > .Injection_Rate_Max_Metric) Then
                                    .Injection_Rate_Max_Metric = OuItem.Injection_Rate.Metric_Result
                                End If
                            End If
                        End If
                    End With
                End If
            End With
        End Sub
    End Class

    ''' <summary>
    ''' None is 0, the value a variable of this enum holds before it is assigned.
    ''' </summary>
    Private Enum NextItemToProcess As Integer
        None = 0
        Parm = 1
        AlarmEvent = 2
        DOU = 3
        LOU = 4
    End Enum

#End Region
End Module
