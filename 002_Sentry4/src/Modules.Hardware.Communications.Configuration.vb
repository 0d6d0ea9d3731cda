Partial Module mdlComm

#Region "Get Entry Data"

    ''' <summary>
    ''' Mon.cfg starts with a one-byte monitor port. Returns -1 on any error, so the Short return
    ''' can tell a failure apart from any byte value 0 to 255.
    ''' </summary>
    Public Function GetMonPort() As Short

        ' Errors do not jump anywhere. Each file step below checks Err.Number itself and exits, so
        ' a new step needs its own check.
        On Error Resume Next
        Err.Clear()

        Dim error_string As String
        Dim error_number As Integer
        Dim fileindex As Short
        Dim monport As Byte

        ' -1 stays the result on every early exit. Only a full read and close replaces it.
        GetMonPort = -1

        fileindex = FreeFile()
        If Err.Number Then
            error_number = Err.Number
            error_string = Err.Description
            Err.Clear()
            Call ShowErrorMessage(error_number, error_string)
            Exit Function
        End If

        FileOpen(fileindex, GetMonCfgFileName(), OpenMode.Binary)
        If Err.Number Then
            Call ProcessError(fileindex)
            Exit Function
        End If

        ' With no position given, this reads the first byte of the newly opened file.
        FileGet(fileindex, monport)
        If Err.Number Then
            Call ProcessError(fileindex)
            Exit Function
        End If

        FileClose(fileindex)
        If Err.Number Then
            Call ProcessError(fileindex)
            Exit Function
        End If

        GetMonPort = monport

    End Function
    ''' <summary>
    ''' The second byte of Mon.cfg holds the serial connection index. Returns -1 on any error.
    ''' </summary>
    Public Function GetMonSerConnectionIdx() As Short

        On Error Resume Next
        Err.Clear()

        Dim error_string As String
        Dim error_number As Integer
        Dim fileindex As Short
        Dim nsidx As Byte

        GetMonSerConnectionIdx = -1

        fileindex = FreeFile()
        If Err.Number Then
            error_number = Err.Number
            error_string = Err.Description
            Err.Clear()
            Call ShowErrorMessage(error_number, error_string)
            Exit Function
        End If

        FileOpen(fileindex, GetMonCfgFileName(), OpenMode.Binary)
        If Err.Number Then
            Call ProcessError(fileindex)
            Exit Function
        End If

        ' Binary-mode positions are 1-based, so 2 is the second byte in the file.
        FileGet(fileindex, nsidx, 2)
        If Err.Number Then
            Call ProcessError(fileindex)
            Exit Function
        End If

        FileClose(fileindex)
        If Err.Number Then
            Call ProcessError(fileindex)
            Exit Function
        End If

        GetMonSerConnectionIdx = nsidx

    End Function
    ''' <summary>
    ''' Returns the 10 raw bytes of monitor entry MIndex as a string, untrimmed. Returns "" on any
    ''' error, and any bytes already read are dropped.
    ''' </summary>
    Public Function GetMonEntryData(ByRef MIndex As Short) As String

        On Error Resume Next
        Err.Clear()

        Dim error_string As String
        Dim error_number As Integer
        Dim fileindex As Short
        Dim b As Byte
        Dim offset1 As Integer
        Dim entrydata As String
        Dim byteidx As Integer

        GetMonEntryData = ""

        fileindex = FreeFile()
        If Err.Number Then
            error_number = Err.Number
            error_string = Err.Description
            Err.Clear()
            Call ShowErrorMessage(error_number, error_string)
            Exit Function
        End If

        FileOpen(fileindex, GetMonCfgFileName(), OpenMode.Binary)
        If Err.Number Then
            Call ProcessError(fileindex)
            Exit Function
        End If

        ' Entries are 10 bytes each and follow the two header bytes. For example, MIndex 1 covers
        ' bytes 3 to 12, and MIndex 2 covers bytes 13 to 22.
        offset1 = 3 + (MIndex - 1) * 10

        entrydata = ""

        For byteidx = 0 To 9

            FileGet(fileindex, b, CLng(offset1 + byteidx))
            If Err.Number Then
                error_number = Err.Number
                error_string = Err.Description
                Err.Clear()
                FileClose(fileindex)
                Err.Clear()
                Call ShowErrorMessage(error_number, error_string)
                Exit Function
            End If

            entrydata = entrydata & Chr(b)

        Next byteidx

        FileClose(fileindex)
        If Err.Number Then
            Call ProcessError(fileindex)
            Exit Function
        End If

        GetMonEntryData = entrydata

    End Function

#End Region

#Region "Create Configuration File"
    ''' <summary>
    ''' Returns True only when the file was rebuilt at the full expected length. Any other result
    ''' leaves CommCfgFilePresent reporting the file as absent.
    ''' </summary>
    Private Function CreateDefaultCfgFile() As Boolean
        '---------------------------------------------------------------------------------------
        ' procedure : CreateDefaultCfgFile
        ' purpose   : Re-creates the Comm.cfg file. The file will have, by default,
        '             zero connections defined. When the operator tries to define
        '             one or more connections, the program will tell him/her how
        '             many unit connections can be defined.
        '---------------------------------------------------------------------------------------

        Dim commfilename As String
        Dim commfileindex As Short
        Dim filesize As Integer
        Dim idx As Integer

        Dim error_number As Integer
        Dim error_string As String

        On Error Resume Next
        Err.Clear()

        CreateDefaultCfgFile = False

        'build file name
        commfilename = GetCommCfgFileName()

        'get free file index
        commfileindex = FreeFile()
        If Err.Number Then
            error_number = Err.Number
            error_string = Err.Description
            Err.Clear()
            Call ShowErrorMessage(error_number, error_string)
            Exit Function
        End If

        'delete the file; was a file present?....it doesn't matter
        'if the delete worked or not since we are going to create a default
        'one
        Kill(commfilename)
        ' A missing file is an expected case here, so the Kill error is discarded before the
        ' create step checks Err.
        Err.Clear()

        'create file
        FileOpen(commfileindex, commfilename, OpenMode.Output)
        If Err.Number Then
            Call ProcessError(commfileindex)
            Exit Function
        End If

        ' CommCfgFilePresent accepts only this exact length. A shorter or longer file would be
        ' rejected and rebuilt again on the next start.
        filesize = CommCfgFileSize()

        'write unit count
        '*** The file needs to match in length() the actual file size as determined by the
        '*** CommCfgFileSize() or else it won't be suitable for the ExtractXxxComPort() functions
        '*** etc., i.e. the file will, initially, be populated with null '\0'
        For idx = 1 To filesize

            ' One zero byte per pass. Every enable and type byte then reads as 0, which means
            ' disabled, not TCP/IP and zero connections.
            Print(commfileindex, Chr(0))
            If Err.Number Then
                error_number = Err.Number
                error_string = Err.Description
                Err.Clear()
                FileClose(commfileindex)
                Err.Clear()
                Call ShowErrorMessage(error_number, error_string)
                Exit Function
            End If

        Next idx

        'close file
        FileClose(commfileindex)
        If Err.Number Then
            Call ProcessError(commfileindex)
            Exit Function
        End If

        'success
        CreateDefaultCfgFile = True

    End Function
    ''' <summary>
    ''' 388 bytes per connection times 50 connections, plus 5 and then 2 header bytes: 19400 + 7 =
    ''' 19407 bytes.
    ''' </summary>
    Private Function CommCfgFileSize() As Integer

        'determines the size in byte of the file that
        'will contain the information about initialization of COMs
        'and the definitions of the connections

        Dim csize As Integer

        'connection information
        csize = ConnectionBlockSize() * 50 + 5

        'size of the Prop COM...
        csize += 2

        CommCfgFileSize = csize

    End Function
    Private Function ConnectionBlockSize() As Short
        ' The connection offsets in GetConnectionTCPIPString and the file size both depend on this
        ' value, so changing it changes the file layout.
        ConnectionBlockSize = 388
    End Function
    ''' <summary>
    ''' A file of the wrong length counts as not present. Its contents are never checked.
    ''' </summary>
    Private Function CommCfgFilePresent() As Boolean

        Dim commfilename As String
        Dim commfilelen As Long

        On Error Resume Next
        Err.Clear()

        CommCfgFilePresent = False

        'build file name and get file length
        commfilename = GetCommCfgFileName()

        'get file length; trap for exceptions
        commfilelen = FileLen(commfilename)
        If Err.Number Then
            Err.Clear()
            Exit Function
        Else
            'file found; check for reasonable size. Nothing will be done at
            'present to guarantee the integrity of the file.
            If commfilelen = CommCfgFileSize() Then
                CommCfgFilePresent = True
            End If
        End If

    End Function

    Public Function InitializeCommConfigForm() As Boolean

        ' purpose : initializes the frmCommConfig form, which is
        '             used to configure monitoring channels (serial,
        '             modem, etc.) through the Comm.cfg file. Also,
        '             the configuration file is processed extracting
        '             the connection information and presenting it in
        '             the appropriate treeview.
        ' returns : boolean - True: success
        '                     False: an error occurred

        Dim moditype As Short
        ' The TCP/IP extract calls below overwrite this value with the address they return.
        Dim ipaddress As String = "255.255.255.255"


        'clear tree view
        frmCommConfig.treeConnections.Nodes.Clear()

        Dim ccount As Short
        Dim ucount As Short

        Dim cindex As Short
        Dim uindex As Short

        Dim cname As String
        Dim uname As String

        'add valid connections to tree view, but only if all the
        'names of the connections and units are defined
        ccount = ConnectionCount()

        'a connection (and an unit) must have a valid (non-empty name) in
        'order for the communication setup area to be able to read the hardware
        'information
        If ccount > 0 Then

            ' This first pass only validates. If any connection or unit name is empty, it exits
            ' before a node is added, so the tree stays empty rather than half filled.
            For cindex = 1 To ccount

                'get connection name
                cname = GetConnectionName(cindex)
                If cname = "" Then GoTo Error_Exit 'no valid connection name

                'get unit count
                ucount = GetUnitCount(cindex)
                ' -1 is the error result of GetUnitCount. It must be caught here, or the loop
                ' below would simply not run.
                If ucount = -1 Then GoTo Error_Exit 'error

                For uindex = 1 To ucount

                    'check the unit name
                    If GetUnitName(cindex, uindex) = "" Then GoTo Error_Exit 'no valid unit name

                Next uindex  'for each unit

            Next cindex  'for each connection

            For cindex = 1 To ccount

                'get connection name

                cname = Trim(GetConnectionName(cindex))
                ' Type 1 is modem and type 3 is TCP/IP. Every other value is labelled Serial in
                ' the tree, but further down only type 0 goes into the serial list.
                moditype = GetConnectionSerialSetup(cindex)

                If moditype = 1 Then
                    cname = cname & " (Modem)"
                ElseIf moditype = 3 Then
                    cname = cname & " (Tcp/Ip)"
                Else
                    cname = cname & " (Serial)"
                End If

                'add connection node
                frmCommConfig.treeConnections.Nodes.Add(bralalixFormat(cindex, "000") & "-000", cname)

                'get unit count

                ucount = GetUnitCount(cindex)

                ' Node keys are the connection index and the unit index, each padded to three
                ' digits. For example, connection 2 unit 5 is "002-005", and a connection node
                ' ends in "-000". Find relies on the connection node added just above having that
                ' key.
                For uindex = 1 To ucount

                    'add the unit node
                    '(2013) Show the Unit Index in accordance with the client's request as an 'ID'
                    frmCommConfig.treeConnections.Nodes.Find(bralalixFormat(cindex, "000") & "-000", True)(0).Nodes.Add(bralalixFormat(cindex, "000") & "-" & bralalixFormat(uindex, "000"), Trim(GetUnitName(cindex, uindex)) & " (ID=" & bralalixFormat(GetUnitID(cindex, uindex), "000") & ")")

                Next uindex  'for each unit

            Next cindex  'for each connection

        End If

        'display defined connections
        If ccount <= 0 Then
            ' 50 matches the number of connection blocks reserved in CommCfgFileSize.
            frmCommConfig.lblConnectionsDefined.Text = "Connections Defined - " & "0" & "/" & bralalixFormat(CShort(50), "0")
        Else
            frmCommConfig.lblConnectionsDefined.Text = "Connections Defined - " & bralalixFormat(ccount, "0") & "/" & bralalixFormat(CShort(50), "0")
            frmCommConfig.treeConnections.Sort()
        End If

        'defaults
        InitializeCommConfigForm = False

        'was the file present?
        If CommCfgFilePresent() = False Then
            'attempt to re-create the file...
            If CreateDefaultCfgFile() = False Then

                MsgBox("Could not locate the Communication configuration file!")
                'error
                Exit Function

            End If

        End If

        Dim pcom As Short

        pcom = ExtractPropCommPort()
        ' -1 from the extract means an error message was already shown. Error_Exit then shows a
        ' second one.
        If pcom = -1 Then
            'error
            GoTo Error_Exit
        ElseIf pcom = 0 Then
            'PropCom is disabled
            With frmCommConfig
                .ckPropCOMEnabled.CheckState = CheckState.Unchecked
                .SetPropComEn(False)
                .txtPropCOMPort.Enabled = False
                .txtPropCOMPort.Text = "n/a"
            End With
        End If
        If pcom > 0 Then
            With frmCommConfig
                .ckPropCOMEnabled.CheckState = CheckState.Checked
                .SetPropComEn(True)
                .txtPropCOMPort.Enabled = True

                'display port in 1 digit
                .txtPropCOMPort.Text = bralalixFormat(pcom, "0")

            End With

        End If

        pcom = ExtractModemCommPort()
        If pcom = -1 Then
            GoTo Error_Exit
        ElseIf pcom = 0 Then
            'ModemCom is disabled
            With frmCommConfig
                .ckModemCOMEnabled.CheckState = CheckState.Unchecked
                .SetModemComEn(False)
                .txtModemCOMPort.Enabled = False
                .txtModemCOMPort.Text = "n/a"
            End With
        End If

        If pcom > 0 Then
            With frmCommConfig
                .ckModemCOMEnabled.CheckState = CheckState.Checked
                .SetModemComEn(True)
                .txtModemCOMPort.Enabled = True

                'display port in 1 digit
                .txtModemCOMPort.Text = bralalixFormat(pcom, "0")

            End With
        End If

        ' The address is written back through the ByRef argument. It is always set to "". For an
        ' active link the value returned is the type byte, so this branch sees only -1, 0 or 3.
        pcom = ExtractTcpIpCommPort(ipaddress)
        If pcom = -1 Then
            GoTo Error_Exit
        ElseIf pcom = 0 Then
            'Tcp/Ip com is disabled
            With frmCommConfig
                .ckPropTCPIPEnabled.CheckState = CheckState.Unchecked
                .SetTcpipComEn(False)
                .txtPropTCPIPAddr.Enabled = False
                .txtPropTCPIPPort.Enabled = False
                .txtPropTCPIPAddr.Text = "n/a"
                .txtPropTCPIPPort.Text = "n/a"
            End With
        End If

        If pcom > 0 Then
            With frmCommConfig
                .ckPropTCPIPEnabled.CheckState = CheckState.Checked
                .SetTcpipComEn(True)
                .txtPropTCPIPAddr.Enabled = True
                .txtPropTCPIPPort.Enabled = True
                .txtPropTCPIPAddr.Text = ipaddress
                .txtPropTCPIPPort.Text = bralalixFormat(pcom, "0")
            End With
        End If

        ' The stored value becomes the CheckState directly: 0 is Unchecked and 1 is Checked. The
        ' default 0 applies when the setting was never saved.
        frmCommConfig.ckCOMlatencyEnabled.CheckState = CShort(GetSetting(My.Application.Info.Title, "Settings_COM_Port", "Serial_latency", 0))
        Dim i As Short

        'reset for proper startup condition
        With frmCommConfig
            .lvModemMonitor.Visible = False
            .lvSerialMonitor.Visible = False
            .lvTCPIPMonitor.Visible = False
            .optHardWired.Checked = False
            .optModem.Checked = False
            .optTcpIp.Checked = False
            .cbSerialConnection.Visible = False
            '(2013) Add Modem and LAN support for the PC-N430
            .cbTcpipConnection.Visible = False
            .lblSelectConnectionH.Visible = False
            ' The control arrays are indexed 1 to 3, one entry per connection kind.
            For i = 1 To 3
                .fraDownload(i).Visible = False
                .fraPoll(i).Visible = False
                .cmdConfigure(i).Visible = False
                .cmdConfigure(i).Enabled = False
                .cmdMonApply(i).Enabled = False
                .cmdMonApply(i).Visible = False
            Next i

            .cbTcpipConnection.Items.Clear()
            .cbSerialConnection.Items.Clear()
            .lvModemMonitor.Items.Clear()
            .lvSerialMonitor.Items.Clear()
            .lvTCPIPMonitor.Items.Clear()

            ' Each of these extract calls reopens and rereads Comm.cfg. If one fails, it shows its
            ' own message and the option stays disabled.
            If ExtractModemCommPort() <= 0 Then
                .optModem.Enabled = False
            Else
                .optModem.Enabled = True
            End If

            'PropCom
            If ExtractPropCommPort() <= 0 Then
                .optHardWired.Enabled = False
            Else
                .optHardWired.Enabled = True
            End If

            'Tcp/Ip
            If ExtractTcpIpCommPort(ipaddress) <= 0 Then
                .optTcpIp.Enabled = False
            Else
                .optTcpIp.Enabled = True
            End If

            'populate for serial connections
            Dim sindex As Short
            Dim itx As System.Windows.Forms.ListViewItem
            Dim tagstring As String
            ' The combo boxes hold only names. Type 0 goes to the serial list and type 3 to the
            ' TCP/IP list. Only modem units get list view rows.
            If ccount > 0 Then

                For sindex = 1 To ccount

                    'get type of connection
                    moditype = GetConnectionSerialSetup(sindex)

                    'add connection to Serial Connection list in setup
                    If moditype = 0 Then
                        cname = Trim(GetConnectionName(sindex))
                        frmCommConfig.cbSerialConnection.Items.Add(cname)
                    End If

                    'Add Modem and LAN support for the PC-N400
                    ' add connection to TCPIP Connection list in setup
                    If moditype = 3 Then
                        cname = Trim(GetConnectionName(sindex))
                        frmCommConfig.cbTcpipConnection.Items.Add(cname)
                    End If

                    'populate units for modem connections
                    If moditype = 1 Then

                        'get connection name
                        cname = Trim(GetConnectionName(sindex))

                        'get unit count
                        ucount = GetUnitCount(sindex)
                        If ucount > 0 Then
                            For uindex = 1 To ucount
                                'get unit name
                                uname = Trim(GetUnitName(sindex, uindex))
                                If uname <> "" Then

                                    'add modem connection information
                                    itx = frmCommConfig.lvModemMonitor.Items.Add(cname)
                                    itx.Text = cname
                                    ' Items.Add(text) creates an item whose only subitem is the
                                    ' text itself, so the Insert branch is the one normally taken.
                                    If itx.SubItems.Count > 1 Then
                                        itx.SubItems.Item(1).Text = uname
                                    Else
                                        itx.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, uname))
                                    End If

                                    ' Same "ccc-uuu" key format as the tree nodes, so a list row
                                    ' and its tree node share a key.
                                    tagstring = bralalixFormat(sindex, "000") & "-" & bralalixFormat(uindex, "000")
                                    itx.Name = tagstring

                                End If  'if name not empty
                            Next uindex  'for each unit
                        End If
                    End If
                Next sindex  'for each modem connection
            End If

            .cmdApply.Enabled = False
            .cmdAdd.Enabled = True
            .cmdRemove.Enabled = False
            .cmdEdit.Enabled = False

            For i = 1 To 3
                .cmdClose(i).Enabled = True
            Next i

        End With

        InitializeCommConfigForm = True

        Exit Function

' Reached from the validation pass and from a failed port extract. The result stays at its default
' of False.
Error_Exit:

        MsgBox("Could not load Communication configuration file!")
        Exit Function

    End Function
    Private Function GetMonCfgFileName() As String

        '---------------------------------------------------------------------------------------
        ' procedure : GetMonCfgFileName
        ' purpose   : Returns the path name to the Mon.cfg file which stores the COM
        '             monitoring information.
        '---------------------------------------------------------------------------------------

        GetMonCfgFileName = My.Application.Info.DirectoryPath & "\Mon.cfg"

    End Function
    Private Function GetMonCfgTempFileName() As String

        '---------------------------------------------------------------------------------------
        ' procedure : GetMonCfgTempFileName
        ' purpose   : Returns the path name to the Mon.tmp file which stores the COM
        '             monitoring information.
        '---------------------------------------------------------------------------------------

        GetMonCfgTempFileName = My.Application.Info.DirectoryPath & "\Mon.tmp"

    End Function
    Private Function GetCommCfgFileName() As String
        '---------------------------------------------------------------------------------------
        ' procedure : GetCommCfgFileName
        ' purpose    : returns the name of the configuration file (Comm.cfg)
        '---------------------------------------------------------------------------------------

        GetCommCfgFileName = My.Application.Info.DirectoryPath & "\Comm.cfg"

    End Function
    Private Function GetCommCfgTempFileName() As String
        '---------------------------------------------------------------------------------------
        ' procedure : GetCommCfgTempFileName
        ' purpose   : returns the name of the temp configuration file (Comm.tmp)
        '---------------------------------------------------------------------------------------

        GetCommCfgTempFileName = My.Application.Info.DirectoryPath & "\Comm.tmp"

    End Function

    '*** Configuration File Functions:

    '*** Prop Com: Baud (n/a since it is standard and cannot be changed; fractional
    '                  speeds are used depending on the driver

    Public Function ExtractPropCommPort() As Short

        'purpose: Retrieves the PropCom (HardWired connection) port or returns
        '         the value zero if the com is disabled, or -1 if an error
        '         occurred

        Dim cfgfilename As String
        Dim cfgfileindex As Short

        Dim error_number As Integer
        Dim error_string As String

        Dim propportval As Byte
        Dim propenval As Byte

        On Error Resume Next
        Err.Clear()

        ExtractPropCommPort = -1

        'was the file present?
        If Not CommCfgFilePresent() Then
            MsgBox("Communication configuration file missing!")
            Exit Function
        End If

        'build file name
        cfgfilename = GetCommCfgFileName()

        'get free file index
        cfgfileindex = FreeFile()
        If Err.Number Then
            error_number = Err.Number
            error_string = Err.Description
            Err.Clear()
            Call ShowErrorMessage(error_number, error_string)
            Exit Function
        End If

        'open file
        FileOpen(cfgfileindex, cfgfilename, OpenMode.Binary, OpenAccess.Default, OpenShare.Shared, -1)

        If Err.Number Then
            error_number = Err.Number
            error_string = Err.Description
            Err.Clear()
            FileClose(cfgfileindex)
            Err.Clear()
            Call ShowErrorMessage(error_number, error_string)
            Exit Function
        End If

        'get Prop Com enable information
        FileGet(cfgfileindex, propenval, CLng(1))
        If Err.Number Then
            error_number = Err.Number
            error_string = Err.Description
            Err.Clear()
            FileClose(cfgfileindex)
            Err.Clear()
            Call ShowErrorMessage(error_number, error_string)
            Exit Function
        End If

        'If the com is disabled or active, extract the port number
        If propenval = 0 Then

            'get the Prop com status and return value zero -> PropCom=Disabled
            ExtractPropCommPort = 0
            FileClose(cfgfileindex)
            If Err.Number Then
                error_number = Err.Number
                error_string = Err.Description
                Err.Clear()
                FileClose(cfgfileindex)
                Err.Clear()
                Call ShowErrorMessage(error_number, error_string)
                Exit Function
            End If

            Exit Function

        Else

            'prop Com is enabled; get the port number
            FileGet(cfgfileindex, propportval, CLng(2))
            If Err.Number Then
                error_number = Err.Number
                error_string = Err.Description
                Err.Clear()
                FileClose(cfgfileindex)
                Err.Clear()
                Call ShowErrorMessage(error_number, error_string)
                Exit Function
            End If

            'is the port invalid?
            If propportval = 0 Then
                'an invalid port can be disabled

                FileClose(cfgfileindex)
                Err.Clear()
                MsgBox("Error reading Communication configuration file!")
                ExtractPropCommPort = -1
            Else

                FileClose(cfgfileindex)
                If Err.Number Then
                    Call ProcessError(cfgfileindex)
                    Exit Function
                End If

                ExtractPropCommPort = propportval

            End If

        End If

    End Function
    ''' <summary>
    ''' Reads Comm.cfg byte 6, the communication type. A type other than 3 returns 0. A type of 3
    ''' returns that byte itself. Errors return -1.
    ''' </summary>
    Public Function ExtractTcpIpCommPort(ByRef Address As String) As Integer

        'purpose: Retrieves the TcpIp (LAN) port or returns
        '         the value zero if the com is disabled, or -1 if an error
        '         occurred

        Dim cfgfilename As String
        Dim cfgfileindex As Short

        Dim propportval As Byte
        Dim error_number As Integer
        Dim error_string As String

        Dim propporttest As Integer = 0

        ' Cleared before the error setup, so every exit path leaves Address empty.
        Address = ""

        On Error Resume Next
        Err.Clear()

        ExtractTcpIpCommPort = -1

        'Was the file present?
        If Not CommCfgFilePresent() Then
            MsgBox("Communication configuration file missing!")
            Exit Function
        End If

        'Build file name
        cfgfilename = GetCommCfgFileName()

        'Get free file index
        cfgfileindex = FreeFile()

        If Err.Number Then
            error_number = Err.Number
            error_string = Err.Description
            Err.Clear()
            Call ShowErrorMessage(error_number, error_string)
            Exit Function

        End If

        'Open file
        FileOpen(cfgfileindex, cfgfilename, OpenMode.Binary, OpenAccess.Default, OpenShare.Shared, -1)

        If Err.Number Then
            error_number = Err.Number
            error_string = Err.Description
            Err.Clear()
            FileClose(cfgfileindex)
            Err.Clear()
            Call ShowErrorMessage(error_number, error_string)
            Exit Function
        End If

        'Get the communication type information
        FileGet(cfgfileindex, propportval, CLng(6))

        If Err.Number Then
            Call ProcessError(cfgfileindex)
            Exit Function
        End If

        'If the com type is not TCP/IP? Exit
        If propportval <> 3 Then

            ExtractTcpIpCommPort = 0

            'Close File
            FileClose(cfgfileindex)
            If Err.Number Then
                error_number = Err.Number
                error_string = Err.Description
                Err.Clear()
                FileClose(cfgfileindex)
                Err.Clear()
                Call ShowErrorMessage(error_number, error_string)
                Exit Function
            End If

        Else

            propporttest = propportval

            'Close File
            FileClose(cfgfileindex)

            'Return communication type (Should be 3 - TCP/IP)
            ExtractTcpIpCommPort = propporttest

        End If

    End Function
    ''' <summary>
    ''' Returns the 25 raw bytes of the TCP/IP string for connection CIndex, untrimmed. Returns ""
    ''' if the file cannot be opened or read.
    ''' </summary>
    Public Function GetConnectionTCPIPString(ByRef CIndex As Object) As String
        '*****Add Modem and LAN support for the PC-N400 (Read the configuration 
        'parameters from the Comm.cfg file)

        Dim cfgfileindex As Short
        Dim error_number As Integer
        Dim error_string As String

        Dim fbyte As Byte
        Dim offset1 As Integer
        Dim offset2 As Integer

        Dim idx As Integer

        Dim tcpipstring As String

        On Error Resume Next
        Err.Clear()

        GetConnectionTCPIPString = ""

        'open the file
        cfgfileindex = OpenFile()
        ' -1 is the failure result of OpenFile. No handle is open on that path, so there is
        ' nothing to close.
        If cfgfileindex = -1 Then Exit Function


        'Get Tcp/Ip information


        offset1 = 6 + CInt(CIndex - 1) * ConnectionBlockSize() + 2
        ' The TCP/IP string starts 26 bytes after the block start. For CIndex 1 that is 6 + 0 + 2
        ' + 26 = byte 34, so bytes 34 to 58 are read. For CIndex 2 it starts at byte 422.
        offset1 = offset1 + 25 + 1
        offset2 = offset1
        tcpipstring = ""

        For idx = 1 To 25

            FileGet(cfgfileindex, fbyte, CLng(offset2 + (idx - 1)))

            If Err.Number Then

                error_number = Err.Number
                error_string = Err.Description
                Err.Clear()
                FileClose(cfgfileindex)
                Err.Clear()

                Call ShowErrorMessage(error_number, error_string)
                Exit Function
            End If

            'build name string
            tcpipstring = tcpipstring & Chr(fbyte)

        Next idx


        FileClose(cfgfileindex)
        If Err.Number Then
            Call ProcessError(cfgfileindex)
            Exit Function
        End If


        'success

        GetConnectionTCPIPString = tcpipstring


    End Function

#End Region

End Module
