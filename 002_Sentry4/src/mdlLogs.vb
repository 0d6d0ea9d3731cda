' Holds the shared state and lookup tables for the currently open Sentry log, module or report
' file, plus helpers that check and create the small Sentry_Utility.cfg settings file and test
' whether a file on disk has a recognised log header. Constants fix file type codes, record type
' flags and lengths, byte offsets of text fields, and the display strings written to the temporary
' text file. N400 module queries go through wrapper functions that forward to the single MyModFile
' object, so MyModFile must be loaded before any of the wrappers that do not check for Nothing are
' called.
Option Strict Off
Option Explicit On
Imports MM_N400
Imports Microsoft.Win32

Partial Public Module mdlLogs
    ''' <summary>
    ''' Full path of the settings file, built once from the application folder when the module is
    ''' first used; every config helper below reads or writes this path.
    ''' </summary>
    Public SentryCfgFile As String = My.Application.Info.DirectoryPath & "\Sentry_Utility.cfg"

    Private Const SentryUtilityCfgFilename As String = "Sentry_Utility.cfg"

    ''' <summary>
    ''' One shared N400 log reader, created when the module initialises and kept for the life of the
    ''' application.
    ''' </summary>
    Public MMLogsReader As New MM_N400.MMLogs
    ''' <summary>
    ''' Starts as Nothing. GetN400MemoryModuleConfig and the two Update subs check for Nothing and
    ''' quietly do nothing, while the GetZEO, Diagnostic and Process_Type wrappers call straight
    ''' through.
    ''' </summary>
    Private MyModFile As ModFileData = Nothing

    '' Global Properties of the Currently Open File
    Public curFileOpen As Boolean           '' Determines if there is a valid Log File Open
    Public curFilename As String            '' Name of The File
    Public curFileType As Short             '' File Type - Based on ftype constants Below
    Private OUDataUnits As Integer          '' Units in the file - Determined from Row Size (DOU)
    '' Used to specify Data Units Written to File - Only write when value changes (133)
    Public curTempFilename As String        '' Name of the Temp File - decode stored here then read
    Public curLogStart As DateTime          '' Start Date of Log
    Public curLogEnd As DateTime            '' End Date of Log
    Public curDOULen As Integer             '' Length of a DOU record in the current file
    Public curDisplayFlags As Short         '' Determines which records will be shown from a file
    Public curFDate As String               '' FROM Date for which records to show
    Public curEDate As String               '' END Date for which records to show
    Public curLastOpen As Short             '' Determines the order the Open Log Files show on the log files menu

    '' Print process state
    Private streamToPrint As System.IO.StreamReader
    Private printFont As Font
    Private ShowHOU_ As Boolean
    Private PageNum As Integer
    Private i_ As Integer
    Private KeepPrinting As Boolean
    Private PrintHOU As Boolean
    Private Print_DOUData As String = ""
    Private Print_HOUCnt As Integer = 0

    '' Public constants and variables
    Public Const ftypeInvalid As Short = -1
    ''' <summary>
    ''' Three families (Mod, Log, Rpt) with four variants each. The first three variants of each
    ''' family take codes 0 to 8, and the fourth variant of each takes 10, 11 and 12. ftypeInvalid
    ''' (-1) is outside every family.
    ''' </summary>
    Public Const ftypeMod As Short = 0
    Public Const ftypeMod2 As Short = 1
    Public Const ftypeMod3 As Short = 2
    Public Const ftypeMod4 As Short = 10
    Public Const ftypeLog As Short = 3
    Public Const ftypeLog2 As Short = 4
    Public Const ftypeLog3 As Short = 5
    Public Const ftypeLog4 As Short = 11
    Public Const ftypeRpt As Short = 6
    Public Const ftypeRpt2 As Short = 7
    Public Const ftypeRpt3 As Short = 8
    Public Const ftypeRpt4 As Short = 12

    ' The names the readers in mdlLogs.LoadFileAndPasswords use for the ftype constants above.
    Public Enum FileTypeEnum As Short
        ''' <summary>
        ''' Each member reuses the first variant of its family, so Mod_Any = 0, Log_Any = 3 and
        ''' Rpt_Any = 6.
        ''' </summary>
        Mod_Any = ftypeMod
        Log_Any = ftypeLog
        Rpt_Any = ftypeRpt
    End Enum
    Public Enum LogFileType As Short
        ''' <summary>
        ''' These values come from ftype constants whose family does not always match the prefix of
        ''' the member name. For example, Log_400_ISS_CORR takes ftypeMod3 = 2 and Mod_400_CSS takes
        ''' ftypeLog4 = 11, so compare numbers and not names when matching curFileType.
        ''' </summary>
        Mod_400_ISS_PPB_HVT = ftypeMod2
        Log_400_ISS_CORR = ftypeMod3
        Rpt_400_ISS_CORR = ftypeMod4
        Log_400_CAL = ftypeLog2
        Rpt_400_CAL = ftypeLog3
        Mod_400_CSS = ftypeLog4
        Log_400_TEST = ftypeRpt2
        Rpt_400_TEST = ftypeRpt3
        Mod_400_SER9 = ftypeRpt4
    End Enum
    ' The file types CreateTXTFile tells apart: the N400 module, the N300 family and the N200 family.
    Public Enum FileTypes As Short
        ''' <summary>
        ''' As with LogFileType, the values are ftype codes: CatMaster = 10, Expansion = 2, MultiLog
        ''' = 5, CatLog = 8, ActiveLog = 1, BackLog1 = 4, BackLog4 = 7.
        ''' </summary>
        CatMaster = ftypeMod4
        Expansion = ftypeMod3
        MultiLog = ftypeLog3
        CatLog = ftypeRpt3
        ActiveLog = ftypeMod2
        BackLog1 = ftypeLog2
        BackLog4 = ftypeRpt2
    End Enum
    ' Byte positions in Sentry_Utility.cfg and in the first 16 bytes of a history file.
    Public Enum BytePosEnum
        ''' <summary>
        ''' Several members share the values 0, 1, 6 and 7. Converting one of those values back to a
        ''' name through ToString or Enum.GetName gives only one of the matching names, so use these
        ''' members as numeric offsets only.
        ''' </summary>
        SyscfgMode = 0
        SyscfgProcess = 1
        MODProdCode1st = 0
        MODProdCode2nd = 1
        MODSectorSize1st = 6
        MODSectorSize2nd = 7
        LOGProdCode1st = 0
        LOGProdCode2nd = 1
        LOGSectorSize1st = 6
        LOGSectorSize2nd = 7
    End Enum

    '' OU Interval settings
    Public Const ou1Hour As Short = 1
    Public Const ou1HourText As String = "1 Hour"

    Public Const ou2Hour As Short = 2
    Public Const ou2HourText As String = "2 Hour"

    Public Const ou4Hour As Short = 3
    Public Const ou4HourText As String = "4 Hour"

    Public Const ou6Hour As Short = 4
    Public Const ou6HourText As String = "6 Hour"

    '' Parse constants - these constants are used when extracting text 
    '' the default inits are for the full module file
    '' to change them down - you need to complete the following sequence:
    ''   1) Change appropriate Const Value to Variable
    ''   2) Dim New Variable with value 2 fewer than variable i.e. for ptrSN - 2
    ''   3) For function use: lngDummy = ExtractText(chrBuffer, ptrLocation, l2ptrLocation)
    ''                           4th Parameter must be changed to refer to new variable name
    ''      l2ptrLocation is the new extracted text value
    Public Const lptrSN As Short = 3                    '' module Serial number
    ''' <summary>
    ''' The l2 variants sit 59 positions after the plain ones for every text field from Location to
    ''' HiLimit. For example, Location 17 becomes 76 and Company 42 becomes 101. The l4 values
    ''' follow no fixed shift.
    ''' </summary>
    Public Const lptrUnitType As Short = 5              '' location of Model - DOU, Sentry, N200, etc..
    Public Const l2ptrUnitType As Short = 6
    Public Const l4ptrUnitType As Short = 6
    Public Const lptrUnitMode As Short = 6              '' location of Mode - DOU, NORMAL, ADVANCE
    Public Const l2ptrUnitMode As Short = 5
    Public Const l4ptrUnitMode As Short = 7
    Public Const lptrFWVersion As Short = 7             '' Firmware Version
    Public Const lptrPsswd As Short = 9                 '' Location of Password
    Public Const l2ptrPsswd As Short = 33
    Public Const l4ptrPsswd As Short = 12

    Public Const lptrCHour As Short = 15                '' Location of Callout Hour (2 Hour Format)
    Public Const l2ptrCHour As Short = 71
    Public Const l4ptrCHour As Short = 20

    Public Const lptrHOUIvl As Short = 16               '' Location of HOU Interval (ou1...ou24..)
    Public Const lptrLocation As Short = 17             '' Location of Location Information
    Public Const l2ptrLocation As Short = 76
    Public Const l4ptrLocation As Short = 22

    ''' <summary>
    ''' Text fields in the plain layout are spaced 25 positions apart (17, 42, 67, 92, 117, 142,
    ''' 167, 192, 217), so each field can hold at most 25 characters before running into the next
    ''' one.
    ''' </summary>
    Public Const lptrCompany As Short = 42              '' Company Name
    Public Const l2ptrCompany As Short = 101
    Public Const lptrAddress As Short = 67              '' Address
    Public Const l2ptrAddress As Short = 126
    Public Const lptrCity As Short = 92                 '' City
    Public Const l2ptrCity As Short = 151
    Public Const lptrState As Short = 117               '' State
    Public Const l2ptrState As Short = 176
    Public Const lptrZip As Short = 142                 '' Zip Code
    Public Const l2ptrZip As Short = 201
    Public Const lptrModel As Short = 167               '' Flow Device Model
    Public Const l2ptrModel As Short = 226
    Public Const lptrOdorant As Short = 192             '' Odorant used
    Public Const l2ptrOdorant As Short = 251

    ''' <summary>
    ''' The low and high limits are only 5 positions apart in every layout (217/222, 276/281,
    ''' 261/266), so each limit field holds at most 5 characters.
    ''' </summary>
    Public Const lptrLoLimit As Short = 217             '' Lower limit
    Public Const l2ptrLoLimit As Short = 276
    Public Const l4ptrLoLimit As Short = 261

    Public Const lptrHiLimit As Short = 222             '' Upper limit
    Public Const l2ptrHiLimit As Short = 281
    Public Const l4ptrHiLimit As Short = 266

    Public Const lptrMMType As Short = 227

    '' Define Byte Reading Constants  ( for reading from module or log file )
    '' Log file Just reads the first 2 bytes
    Public Const recNone As Short = 0 ''        unknown or illegal record
    ''' <summary>
    ''' The rec codes are distinct single bits (1, 2, 4 up to 64), so they can be ORed into one
    ''' flags value such as curDisplayFlags. The matching recl constants are record lengths, not
    ''' flags, which is why reclLogStart and recLogEnd both equal 2 without any clash.
    ''' </summary>
    Public Const recLogStart As Short = 1 ''    start of log entry
    Public Const reclLogStart As Integer = 2
    Public Const recLogEnd As Short = 2   ''    end of log entry
    Public Const reclLogEnd As Integer = 2
    Public Const recParm As Short = 4 ''        parameter entry
    Public Const reclParm As Integer = 130
    Public Const recEvent As Short = 8  ''      a setting on / off entry
    Public Const reclEvent As Integer = 14
    ''' <summary>
    ''' Event and alarm records have two lengths: 14 in the older layout and 34 in the N400 layout.
    ''' A parser must pick the length by file family before it steps to the next record.
    ''' </summary>
    Public Const reclEventN400 As Integer = 34
    Public Const recAlarm As Short = 16    ''   an on / off entry
    Public Const reclAlarm As Integer = 14
    Public Const reclAlarmN400 As Integer = 34


    Public Const recDOU As Short = 32   ''       periodic log record
    Public Const recLOU As Short = 64   ''       odorant level log
    Public Const reclLOU As Short = 18

    '' Nibble types used to parse a record info and display / log
    Public Const nibLogStart As Byte = 0
    Public Const nibStartStop As Byte = 1
    Public Const nibAlarm As Byte = 2
    Public Const nibParam As Byte = 3
    Public Const nibOU As Byte = 4
    Public Const nibLogEnd As Byte = 15

    '' Temporary File Default Definitions
    '' Text Strings Parsed / Logged to temporary text file
    Public Const textStartLog As String = "*** Start of Log ***"
    Public Const textEndLog As String = "*** End of Log ***"
    Public Const textEmptyModFile As String = "Module Newly Initialized - No Data To Show"
    Public Const textParmLogged As String = "----- Parameters Logged -----"
    Public Const textParmChange As String = "----- Parameter Change -----"
    Public Const textEvent As String = "<> <> Event <> <>"

    '' These are all possible events that can be parsed out
    Public Const textNoAlarms As String = "No Alarms"
    Public Const textPwrUpReset As String = "System Power Up"
    Public Const textTimeChange As String = "System Time Changed"
    Public Const textCallOutAttempt As String = "Alarm Callout Attempted"
    Public Const textSystemStarted As String = "System Started"
    Public Const textSystemStopped As String = "System Stopped"
    Public Const textStandbyOn As String = "Standby On"
    Public Const textStandbyOff As String = "Standby Off"
    Public Const textMMLockOn As String = "Remote MM Lock On"
    Public Const textMMLockOff As String = "Remote MM Lock Off"
    Public Const textRemoteInhibitOn As String = "Remote Inhibit On"
    Public Const textRemoteInhibitOff As String = "Remote Inhibit Off"

    Public Const Prop2FlowOn As String = "Prop to Flow On"
    Public Const Prop2FlowOff As String = "Prop to Flow Off"
    Public Const FailedOverOn As String = "Failed Over On"
    Public Const FailedOverOff As String = "Failed Over Off"
    Public Const TookOverOn As String = "Took Over On"
    Public Const TookOverOff As String = "Took Over Off"
    Public Const RedundantSysOn As String = "Redundant System Online"
    Public Const RedundantSysOff As String = "Redundant System Offline"
    Public Const RedundantInOn As String = "Redundancy Active"
    Public Const RedundantInOff As String = "Redundancy In Standby"

    Public Const LowFlowShutoffOn As String = "Low Flow Shutoff On"
    Public Const LowFlowShutoffOff As String = "Low Flow Shutoff Off"
    Public Const PcbRTCCOn As String = "PCB RTCC chip On"
    Public Const PcbRTCCOff As String = "PCB RTCC chip Off"
    Public Const ISTBCableOn As String = "ISTB Cable On"
    Public Const ISTBCableOff As String = "ISTB Cable Off"
    Public Const ISTBParaSyncOn As String = "ISTB Parameter Sync On"
    Public Const ISTBParaSyncOff As String = "ISTB Parameter Sync Off"

    Public Const PCBEEPROMOn As String = "PCB EEPROM On"
    Public Const PCBEEPROMOff As String = "PCB EEPROM Off"

    '' These are all possible alarms that can go ON or OFF
    Public Const textAlarmSwitchOn As String = "Alarm Switch On"
    Public Const textAlarmSwitchOff As String = "Alarm Switch Off"
    Public Const textBatteryOn As String = "Battery Alarm On"
    Public Const textBatteryOff As String = "Battery Alarm Off"
    Public Const textPumpFailOn As String = "Pump Failure Alarm On"
    Public Const textPumpFailOff As String = "Pump Failure Alarm Off"
    Public Const textOverPumpOn As String = "Pump Overpump Alarm On"
    Public Const textOverPumpOff As String = "Pump Overpump Alarm Off"
    Public Const textUnderPumpOn As String = "Pump Underpump Alarm On"
    Public Const textUnderPumpOff As String = "Pump Underpump Alarm Off"
    Public Const textACCCablePumpOn As String = "Pump ACC Cable Alarm On"
    Public Const textACCCablePumpOff As String = "Pump ACC Cable Alarm Off"
    Public Const textDiaphragmFailPumpOn As String = "Pump Diaphragm Failure Alarm On"
    Public Const textDiaphragmFailPumpOff As String = "Pump Diaphragm Failure Alarm Off"
    Public Const textPumpCapacityHiOn As String = "Pump Capacity High Alarm On"
    Public Const textPumpCapacityHiOff As String = "Pump Capacity High Alarm Off"
    Public Const textPumpCapacityLoOn As String = "Pump Capacity Low Alarm On"
    Public Const textPumpCapacityLoOff As String = "Pump Capacity Low Alarm Off"
    Public Const textPumpCapacityCtrlOn As String = "Pump Capacity Control Alarm On"
    Public Const textPumpCapacityCtrlOff As String = "Pump Capacity Control Alarm Off"
    Public Const textLowFlowNAOn As String = "Signal Low-Flow Non-Alarm On"
    Public Const textLowFlowNAOff As String = "Signal Low-Flow Non-Alarm Off"
    Public Const textFlowNoSignalAOn As String = "Signal Flow No Signal On"
    Public Const textFlowNoSignalAOff As String = "Signal Flow No Signal Off"
    Public Const textNoFlowNAOn As String = "Signal No-Flow Non-Alarm On"
    Public Const textNoFlowNAOff As String = "Signal No-Flow Non-Alarm Off"
    Public Const textLOSOn As String = "Signal Loss-of-Signal Alarm On"
    Public Const textLOSOff As String = "Signal Loss-of-Signal Alarm Off"
    Public Const textOverFlowNAOn As String = "Signal Over-Flow Non-Alarm On"
    Public Const textOverFlowNAOff As String = "Signal Over-Flow Non-Alarm Off"
    Public Const textOverFlowOn As String = "Signal Over-Flow Alarm On"
    Public Const textOverFlowOff As String = "Signal Over-Flow Alarm Off"
    Public Const textVerLOSOn As String = "Verometer Loss of Signal Alarm On"
    Public Const textVerLOSOff As String = "Verometer Loss of Signal Alarm Off"
    Public Const textVerLeakOn As String = "Verometer Leakage Alarm On"
    Public Const textVerLeakOff As String = "Verometer Leakage Alarm Off"
    Public Const textVerXferLeakOn As String = "Verometer Transfer Pump Leakage Alarm On"
    Public Const textVerXferLeakOff As String = "Verometer Transfer Pump Leakage Alarm Off"
    Public Const textVerFVOn As String = "Verometer Fill-Valve Alarm On"
    Public Const textVerFVOff As String = "Verometer Fill-Valve Alarm Off"
    Public Const textVerFRNAOn As String = "Verometer Fill-Rate Non-Alarm On"
    Public Const textVerFRNAOff As String = "Verometer Fill-Rate Non-Alarm Off"
    Public Const textVerFROn As String = "Verometer Fill-Rate Alarm On"
    Public Const textVerFROff As String = "Verometer Fill-Rate Alarm Off"
    Public Const textVerOFNAOn As String = "Verometer Over-Fill Non-Alarm On"
    Public Const textVerOFNAOff As String = "Verometer Over-Fill Non-Alarm Off"
    Public Const textVerOFOn As String = "Verometer Over-Fill Alarm On"
    Public Const textVerOFOff As String = "Verometer Over-Fill Alarm Off"
    Public Const textVerTempLOSOn As String = "Verometer Temperature Sensor Cable Alarm On"
    Public Const textVerTempLOSOff As String = "Verometer Temperature Sensor Cable Alarm Off"
    Public Const textVerSFOn As String = "Verometer Slow-Fill Alarm On"
    Public Const textVerSFOff As String = "Verometer Slow-Fill Alarm Off"
    Public Const textVerNFOn As String = "Verometer No-Fill Alarm On"
    Public Const textVerNFOff As String = "Verometer No-Fill Alarm Off"
    Public Const textVerCableOn As String = "Verometer Cable Alarm On"
    Public Const textVerCableOff As String = "Verometer Cable Alarm Off"
    Public Const textInletPressLowOn As String = "Inlet Press Low Alarm On"
    Public Const textInletPressLowOff As String = "Inlet Press Low Alarm Off"
    Public Const textInletPressHighOn As String = "Inlet Press High Alarm On"
    Public Const textInletPressHighOff As String = "Inlet Press High Alarm Off"
    Public Const textInletPressLOSOn As String = "Inlet Press Cable Alarm On"
    Public Const textInletPressLOSOff As String = "Inlet Press Cable Alarm Off"
    Public Const textInjRateLowOn As String = "Injection Rate Low Alarm On"
    Public Const textInjRateLowOff As String = "Injection Rate Low Alarm Off"
    Public Const textInjRateHighOn As String = "Injection Rate High Alarm On"
    Public Const textInjRateHighOff As String = "Injection Rate High Alarm Off"
    Public Const textTankHiOn As String = "Odorant Tank High Alarm On"
    Public Const textTankHiOff As String = "Odorant Tank High Alarm Off"
    Public Const textTankLoOn As String = "Odorant Tank Low Alarm On"
    Public Const textTankLoOff As String = "Odorant Tank Low Alarm Off"
    Public Const textTankLOSOn As String = "Odorant Tank Cable Alarm On"
    Public Const textTankLOSOff As String = "Odorant Tank Cable Alarm Off"
    Public Const textExpHiOn As String = "Verometer Expansion Tank High Alarm On"
    Public Const textExpHiOff As String = "Verometer Expansion Tank High Alarm Off"
    Public Const textExpLoOn As String = "Verometer Expansion Tank Low Alarm On"
    Public Const textExpLoOff As String = "Verometer Expansion Tank Low Alarm Off"
    Public Const textExpCableOn As String = "Verometer Expansion Tank Cable Alarm On"
    Public Const textExpCableOff As String = "Verometer Expansion Tank Cable Alarm Off"
    Public Const textFVDiffHiOn As String = "Verometer Odorant Inlet High Alarm On"
    Public Const textFVDiffHiOff As String = "Verometer Odorant Inlet High Alarm Off"
    Public Const textFVDiffLoOn As String = "Verometer Odorant Inlet Low Alarm On"
    Public Const textFVDiffLoOff As String = "Verometer Odorant Inlet Low Alarm Off"
    Public Const textFVDiffCableOn As String = "Verometer Odorant Inlet Cable Alarm On"
    Public Const textFVDiffCableOff As String = "Verometer Odorant Inlet Cable Alarm Off"

    ''This alternative text for the use of N400 Mode
    Public Const textDOU As String = "DOU"
    Public Const textHOU As String = "HOU"
    Public Const textLOU As String = "LOU"

    '' Next read item Types - used in Print Process
    Private Const nxtNone As Short = 0
    Private Const nxtParam As Short = 1
    Private Const nxtEvent As Short = 2
    Private Const nxtDOU As Short = 3
    Private Const nxtWait As Short = 4
    Private Const nxtLOU As Short = 5

    Private Const Circuit_Gain_Std As Double = 0.001594
    Private Const Circuit_Gain_Tank_Input As Double = 0.00667212

    Public Function GetZEOIRLouDetails_from_modfile(Ref As String, ByRef ir_details As MM400IR_Details_DOU) As Boolean
        ' Requires MyModFile to have been loaded; the reference string and ir_details are passed
        ' through unchanged, and the Boolean result comes from ModFileData.
        Return MyModFile.GetZEOIRLOUDetails(Ref, ir_details)
    End Function

    Public Function GetZEOIRDetails_from_modfile(Ref As String, ByRef ir_details As MM400IR_Details_DOU) As Boolean
        Return MyModFile.GetZEOIRDetails(Ref, ir_details)
    End Function

    Public Function GetZEOIRHOUDetails_from_modfile(Ref As String, hr As Integer, ByRef ir_details As MM400IR_Details_DOU) As Boolean
        Return MyModFile.GetZEOIRHOUDetails(Ref, hr, ir_details)
    End Function

    Public Function GetDiagnosticCount() As Integer
        ' Also requires a loaded MyModFile; the count it returns is the range of Ref values to
        ' pass to GetDiagnosticGraphData.
        Return MyModFile.Diagnostic_Count()
    End Function

    Public Function GetDiagnosticGraphData(Ref As Integer, ByRef diag_data As MM400Diagnostic_graph_data) As Boolean
        Return MyModFile.GetZeoDiagnosticGraphData(Ref, diag_data)
    End Function

    Public Function Get_Process_Type() As Z400ProcessType
        Return MyModFile.Get_ProcessType()
    End Function

    Public Sub UpdateN400Details(Idx As Integer)
        ' Does nothing when no module file is loaded, so calling it before a file is opened is
        ' harmless.
        If MyModFile IsNot Nothing Then MyModFile.UpdateDetails(Idx)
    End Sub

    Public Sub UpdateN400DisplayedRecords(DisplayFlags As Integer, From_Date As DateTime, To_Date As DateTime)
        ' The flags use the rec bit values above; with no module file loaded the call is ignored.
        If MyModFile IsNot Nothing Then MyModFile.ShowRecords(DisplayFlags, From_Date, To_Date)
    End Sub

    Public Function GetN400MemoryModuleConfig(ByRef InitData As MM400InitData) As Boolean
        ' False tells the caller that InitData was not filled. True means Get_MM_Config_Info was
        ' run on the loaded module file.
        If MyModFile Is Nothing Then
            Return False
        Else
            MyModFile.Get_MM_Config_Info(InitData)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Maps the interval code to its display text. Any code outside 1 to 4, such as 0 or 5, yields
    ''' "* Undefined *". Although i is ByRef, it is only read.
    ''' </summary>
    Public Function ExtractOUIntervalText(ByRef i As Short) As String
        Dim intervalText As String
        Select Case i
            Case ou1Hour
                intervalText = ou1HourText
            Case ou2Hour
                intervalText = ou2HourText
            Case ou4Hour
                intervalText = ou4HourText
            Case ou6Hour
                intervalText = ou6HourText
            Case Else
                intervalText = "* Undefined *"
        End Select
        Return intervalText
    End Function

    Public Function ValidSentryCfgFileExist() As Boolean
        ' Checks only that the file exists and is exactly 8 bytes long, the size
        ' CreateDefaultSentryCfgFile writes. The contents are not examined, so any 8-byte file
        ' passes.
        Dim cfgInfo As New System.IO.FileInfo(SentryCfgFile)
        With cfgInfo
            If .Exists Then
                If .Length = 8 Then Return True
            End If
        End With
        Return False
    End Function

    Public Function CreateDefaultSentryCfgFile() As Boolean
        ' Layout: bytes 0 and 1 (SyscfgMode and SyscfgProcess in BytePosEnum) are set to 1, and
        ' bytes 2 to 7 start as spaces and are then overwritten with the encoded default password.
        Dim cfgBytes() As Byte = {1, 1, 32, 32, 32, 32, 32, 32}
        Dim pwdChars() As Char
        Dim idx As Integer

        ' Exactly six characters are taken from the encoded six-space password and copied into
        ' bytes 2 to 7. ToCharArray(0, 6) needs the encoded string to be at least six characters
        ' long, and this line runs before the Try, so an exception here reaches the caller instead
        ' of returning False.
        pwdChars = EncodePassword("      ").ToCharArray(0, "      ".Length)
        For idx = 0 To pwdChars.Length - 1
            cfgBytes(idx + 2) = CByte(Asc(pwdChars(idx)))
        Next

        Try
            ' FileMode.Create would truncate an existing file anyway; the earlier Delete makes
            ' sure a fresh file is written.
            If System.IO.File.Exists(SentryCfgFile) Then System.IO.File.Delete(SentryCfgFile)
            Dim cfgStream As New System.IO.FileStream(SentryCfgFile, System.IO.FileMode.Create)
            cfgStream.Write(cfgBytes, 0, cfgBytes.Length)
            cfgStream.Close()
        Catch ex As Exception
            ' Any failure while deleting, creating or writing the file is reported only as False;
            ' the exception detail is dropped.
            Return False
        End Try
        Return True
    End Function

    Public Function ValidLogFileExist(ByRef Filename As String) As Boolean
        ValidLogFileExist = False
        ' With Resume Next active, an error in any later statement does not stop the function. The
        ' result stays False unless the header test succeeds.
        On Error Resume Next
        Err.Clear()
        ' This first FileLen call only probes whether the file can be reached. A missing or
        ' unreadable file sets Err, and the function returns False.
        FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
        Else
            ' Files shorter than 404 bytes are rejected before the header is read.
            If FileLen(Filename) < 404 Then
                Exit Function
            End If
            ' A valid file starts with the two characters Chr(195) followed by "<" at positions 1
            ' and 2.
            If ExtractText(Filename, 1, 2) = Chr(195) & "<" Then
                ValidLogFileExist = True
            End If
        End If
    End Function

    Public Function ValidN400LogFileExists(Filename As String) As Boolean
        Return False
    End Function

    Public Function ValidN200LogFileExist(ByRef Filename As String) As Boolean
        Dim strHeader As String
        ValidN200LogFileExist = False
        On Error Resume Next
        Err.Clear()
        FileLen(Filename)
        If Err.Number <> 0 Then
            Err.Clear()
        Else
            ' The N200 family needs at least 500 bytes, a larger minimum than the 404 used by
            ' ValidLogFileExist.
            If FileLen(Filename) < 500 Then
                Exit Function
            End If
            ' The signature is split between two places: positions 1 and 2 must be "U" then
            ' Chr(170), and positions 39 and 40 must be Chr(170) then "U". Joined, they must equal
            ' the four-character string on the next line.
            strHeader = ExtractText(Filename, 1, 2) & ExtractText(Filename, 39, 2)
            If strHeader = "U" & Chr(170) & Chr(170) & "U" Then
                ValidN200LogFileExist = True
            End If
        End If
    End Function
End Module
