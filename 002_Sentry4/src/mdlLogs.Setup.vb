Option Strict Off
Option Explicit On

Partial Public Module mdlLogs

    ''' <summary>
    ''' The standard diagnostics setup of an N300 module, as the 64 bytes WriteDiagCfgInfo stores
    ''' at MM 0xC0 (file byte 193) and frmGraphSel compares: four 16-byte groups of count, two
    ''' index bytes the unit updates, type, section address / 4, section length and four sampled
    ''' RAM words. The groups are the ones the Tank, Pump, Verometer and Running Status graphs read
    ''' (headers at 193, 209, 225 and 241), each sampling the four values its graph plots, in plot
    ''' order, from the RAM readings at 0x280-0x291. The code fixes neither the type nor the section
    ''' length; this uses type 0 with sub-value 0 and 512 records per section, laid out from
    ''' 0x13000 the way WriteDiagCfgInfo lays them out.
    ''' </summary>
    Public Function GetDefaultDiagSetup() As String
        ' Exp. tank press., temperature, odorant inlet press., bulk tank level.
        ' Exp. tank press., temperature, pump displacement, verometer level.
        ' Differential press., exp. tank press., odorant inlet press., verometer level.
        ' Battery, temperature, flow rate, pump displacement.
        Dim Writes(,) As Integer = {{&H28A, &H288, &H28C, &H282}, _
                                    {&H28A, &H288, &H290, &H284}, _
                                    {&H28E, &H28A, &H28C, &H284}, _
                                    {&H286, &H288, &H280, &H290}}
        Const mOffst As Integer = 77824
        Const SectLen As Integer = 512
        Const DataSB As Integer = 4
        ' Type 0 with sub-value 0 is coded as (sub-value + 1) And 7.
        Const TypeSub As Integer = 1
        Dim SectAdd As Integer
        Dim Setup As String
        Dim Cnt As Integer
        Dim CntL As Integer

        Setup = ""
        SectAdd = mOffst
        For Cnt = 0 To 3
            ' Count, the two index bytes, the type, then address, length and writes as
            ' WriteDiagCfgInfo sends them.
            Setup = Setup & Chr(8 + (DataSB * 2)) & Chr(0) & Chr(0) & Chr(TypeSub)
            Setup = Setup & Chr(((SectAdd \ 4) And &HFF00) \ &H100) & Chr((SectAdd \ 4) And &HFF)
            Setup = Setup & Chr((SectLen And &HFF00) \ &H100) & Chr(SectLen And &HFF)
            For CntL = 0 To 3
                Setup = Setup & Chr((Writes(Cnt, CntL) And &HFF00) \ &H100) & Chr(Writes(Cnt, CntL) And &HFF)
            Next CntL
            SectAdd = SectAdd + ((8 + (2 * DataSB)) * SectLen)
            If SectAdd Mod 4 <> 0 Then SectAdd = 4 * ((SectAdd + 4) \ 4)
        Next Cnt

        GetDefaultDiagSetup = Setup

    End Function

    ''' <summary>
    ''' Pre-fills frmMMConfig, already set up for an N300 module, from the open file: serial
    ''' number, location, mode, contract hour, HOU interval and password from the file's own
    ''' header, and company, address, model, odorant and the injection rate limits from its LOG
    ''' header (the temp copy for types 1 and 2). Fields the file does not hold keep the form's
    ''' defaults. FileTypeOrMode is the mode selected when the file gives none. The source file
    ''' becomes the one VerifyLogFileData compares against.
    ''' </summary>
    Public Sub InitializeMMConfigForm(ByVal FileTypeOrMode As Short)
        Dim IdFile As String
        Dim IdType As Short
        Dim HdrFile As String
        Dim HdrType As Short
        Dim sTmp As String
        Dim SN As Integer
        Dim UMode As Short
        Dim CHour As Short
        Dim Ivl As Short

        On Error Resume Next
        Err.Clear()

        If Not curFileOpen Then Exit Sub

        IdFile = curFilename
        IdType = curFileType
        Select Case curFileType
            Case 1
                HdrFile = curTempFilename
                HdrType = 4
            Case 2
                HdrFile = curTempFilename
                HdrType = 5
            Case Else
                HdrFile = curFilename
                HdrType = curFileType
        End Select

        With frmMMConfig
            .SourceFileName = HdrFile
            .SourceFileType = HdrType

            SN = ExtractSN(IdFile, IdType)
            If SN >= .updnSerialNumber.Minimum And SN <= .updnSerialNumber.Maximum Then
                .updnSerialNumber.Value = New Decimal(SN)
            End If

            sTmp = Trim(ExtractLocation(IdFile, IdType))
            If sTmp <> "" Then .txtUnitLocation.Text = sTmp

            ' Selecting the mode loads that mode's default limits, so the file's limits follow.
            UMode = ExtractUnitMode(IdFile, IdType)
            If UMode < 1 Or UMode > .cbMode.Items.Count Then UMode = FileTypeOrMode
            If UMode >= 1 And UMode <= .cbMode.Items.Count Then .cbMode.SelectedIndex = UMode - 1

            CHour = ExtractCHour(IdFile, IdType)
            If CHour >= 0 And CHour < .cbContractHour.Items.Count Then .cbContractHour.SelectedIndex = CHour

            Ivl = ExtractHOUIvl(IdFile, IdType)
            If Ivl >= 1 And Ivl <= .cbOUInterval.Items.Count Then .cbOUInterval.SelectedIndex = Ivl - 1

            sTmp = Trim(ExtractPassword(IdFile, IdType))
            If sTmp <> "" Then
                ' As in PreFillForm_MM400: checking the box fills in the system password, which the
                ' file's own password then replaces.
                .ckUseSysPswd.Checked = True
                .lblPswd.Text = sTmp
            End If

            .txtCompanyName.Text = Trim(ExtractComName(HdrFile, HdrType))
            .txtCompanyAddress.Text = Trim(ExtractComAddress(HdrFile, HdrType))
            .txtCompanyCity.Text = Trim(ExtractComCity(HdrFile, HdrType))
            .txtCompanyState.Text = Trim(ExtractComState(HdrFile, HdrType))
            .txtCompanyZip.Text = Trim(ExtractComZip(HdrFile, HdrType))
            .txtModelNum.Text = Trim(ExtractModNum(HdrFile, HdrType))
            .txtOdorantType.Text = Trim(ExtractOdorant(HdrFile, HdrType))

            sTmp = Trim(ExtractLoLimit(HdrFile, HdrType))
            If sTmp <> "" Then .txtLowInjRateAlarm.Text = sTmp
            sTmp = Trim(ExtractHiLimit(HdrFile, HdrType))
            If sTmp <> "" Then .txtHighInjRateAlarm.Text = sTmp
        End With

        Err.Clear()

    End Sub

End Module
