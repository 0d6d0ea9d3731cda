Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileSystem
Partial Module mdlComm
#Region "Public Declarations"
	
#End Region
	
#Region "Public Functions"
	
	' ************************
	' v4.8.1 new version for the relay version of the 404
	Public Function GetUnitDownloadIntervalType(ByRef CIndex As Short, ByRef UIndex As Short) As Short
		' Errors are not raised, so each file call is followed by an Err.Number check. A failed
		' open returns 0 without touching the file.
		On Error Resume Next
		Err.Clear()
		
		Dim ReturnVal As Short = 0
		Dim iFile As Short
		Dim Posn As Integer
		Dim DataX(0) As Byte
		
		iFile = OpenFile()
		If iFile = -1 Then Exit Function
		
		' Indices are 1-based. A connection block holds the description, the serial-setup byte,
		' the dial string, a second description-sized field and the unit count, then the unit
		' blocks. For CIndex=2 and UIndex=3 this skips 1 connection block and 2 unit blocks.
		Posn = ConnectionDataIndexStart + ((CIndex - 1) * ConnectionBlockSize)
		Posn = Posn + DescriptionSize + DescriptionSize + UnitCountSize
		Posn = Posn + ((UIndex - 1) * UnitDataBlockSize)
		Posn = Posn + UnitIntervalTypeOffset
		
		FileGet(iFile, DataX, Posn)
		If Err.Number Then
			ProcessError(iFile)
			Exit Function
		End If
		
		FileClose(iFile)
		If Err.Number Then
			ProcessError(iFile)
			Exit Function
		End If
		
		' Only one byte is stored, so the result is always 0 to 255.
		ReturnVal = DataX(0)
		
		GetUnitDownloadIntervalType = ReturnVal
		
	End Function
	
	' ************************
	' v4.8.1 new version for the relay version of the 404
	Public Function GetUnitDownloadIntervalIncrement(ByRef CIndex As Short, ByRef UIndex As Short) As Short
		On Error Resume Next
		Err.Clear()
		
		Dim ReturnVal As Short = 0
		Dim iFile As Short
		Dim Posn As Integer
		Dim DataX(0) As Byte
		
		iFile = OpenFile()
		If iFile = -1 Then Exit Function
		
		Posn = ConnectionDataIndexStart + ((CIndex - 1) * ConnectionBlockSize)
		Posn = Posn + DescriptionSize + DescriptionSize + UnitCountSize
		Posn = Posn + ((UIndex - 1) * UnitDataBlockSize)
		Posn = Posn + UnitIncrementOffset
		
		FileGet(iFile, DataX, Posn)
		If Err.Number Then
			ProcessError(iFile)
			Exit Function
		End If
		
		FileClose(iFile)
		If Err.Number Then
			ProcessError(iFile)
			Exit Function
		End If
		
		ReturnVal = DataX(0)
		
		GetUnitDownloadIntervalIncrement = ReturnVal
		
	End Function
	
	' ************************
	' v4.8.1 reformatted, changed offsets, removed period, 84->42 byte data blocks
	Public Function GetUnitDownloadTime(ByRef CIndex As Short, ByRef UIndex As Short) As String
		On Error Resume Next
		Err.Clear()
		
		Dim ReturnVal As String
		Dim iFile As Short
		Dim Posn, i As Integer
		Dim DataX(0) As Byte
		
		ReturnVal = ""
		iFile = OpenFile()
		If iFile = -1 Then Exit Function
		
		Posn = ConnectionDataIndexStart + ((CIndex - 1) * ConnectionBlockSize)
		Posn = Posn + DescriptionSize + DescriptionSize + UnitCountSize
		Posn = Posn + ((UIndex - 1) * UnitDataBlockSize)
		Posn = Posn + UnitTimeOffset
		' The time is stored as MilTimeLen single bytes and rebuilt one character at a time.
		For i = 0 To MilTimeLen - 1
			FileGet(iFile, DataX, Posn + i)
			If Err.Number Then
				' The error is saved and cleared before closing, so a failing close cannot replace
				' the original error in the message.
				Dim num As Integer = Err.Number
				Dim Desc As String = Err.Description
				Err.Clear()
				FileClose(iFile)
				Err.Clear()
				ShowErrorMessage(num, Desc)
				Exit Function
			End If
			ReturnVal = ReturnVal & Chr(DataX(0))
		Next 
		
		FileClose(iFile)
		If Err.Number Then
			ProcessError(iFile)
			Exit Function
		End If
		
		GetUnitDownloadTime = ReturnVal
		
	End Function
	
	' ************************
	' v4.8.1 modified to use misc file for serial type data
	Public Function GetConnectionSerialSetup(ByRef CIndex As Short) As Short
		On Error Resume Next
		Err.Clear()
		
		Dim ReturnVal As Short = -1
		Dim iFile As Short
		Dim Posn As Integer
		Dim DataX(0) As Byte
		
		iFile = OpenFile()
		If iFile = -1 Then Exit Function
		
		Posn = ConnectionDataIndexStart + ((CIndex - 1) * ConnectionBlockSize)
		Posn = Posn + DescriptionSize
		
		FileGet(iFile, DataX, Posn)
		If Err.Number Then
			ProcessError(iFile)
			Exit Function
		End If
		
		FileClose(iFile)
		If Err.Number Then
			ProcessError(iFile)
			Exit Function
		End If
		
		ReturnVal = DataX(0)
		
		GetConnectionSerialSetup = ReturnVal
		
	End Function
	
	' ************************
	' v4.8.1 moved dial string to to misc file
	Public Function GetConnectionDialString(ByRef CIndex As Object) As String
		On Error Resume Next
		Err.Clear()
		
		Dim ReturnVal As String
		Dim i, iFile As Short
		Dim Posn As Integer
		Dim DataX(0) As Byte
		
		ReturnVal = ""
		iFile = OpenFile()
		If iFile = -1 Then Exit Function
		
		Posn = ConnectionDataIndexStart + ((CIndex - 1) * ConnectionBlockSize)
		Posn = Posn + DescriptionSize + 1
		' The dial string is a fixed 25-byte field starting just after the serial-setup byte. It
		' is returned untrimmed, padding included.
		For i = 1 To 25
			FileGet(iFile, DataX, Posn + (i - 1))
			If Err.Number Then
				Dim num As Integer = Err.Number
				Dim Desc As String = Err.Description
				Err.Clear()
				FileClose(iFile)
				Err.Clear()
				ShowErrorMessage(num, Desc)
				Exit Function
			End If
			ReturnVal = ReturnVal & Chr(DataX(0))
		Next i
		
		FileClose(iFile)
		If Err.Number Then
			ProcessError(iFile)
			Exit Function
		End If
		
		GetConnectionDialString = ReturnVal
		
	End Function
	
	' ************************
	' v4.8.1 modified to use support IgnoreIndex
	Public Function CheckForDuplicateConnection(ByRef DataString As String, Optional ByRef IgnoreIndex As Object = Nothing) As Boolean
		Dim i As Short
		Dim ConnectionName As String
		
		' set return value
		CheckForDuplicateConnection = True
		
		' set ignore index to unreachable value
		If IsNothing(IgnoreIndex) Then IgnoreIndex = -1
		
		' get current number of connections
		Dim CCount As Short = ConnectionCount()
		
		' check for no defined connections
		If CCount < 1 Then
			CheckForDuplicateConnection = False
			Exit Function
		End If
		
		' extract connection name
		ConnectionName = Left(DataString, DescriptionSize)
		
		' check for match with any defined name except the one being edited
		For i = 1 To CCount
			' The first match leaves the function with the True set above. The connection being
			' edited is skipped so it is not reported as its own duplicate.
			If (ConnectionName = GetConnectionName(i)) And (i <> IgnoreIndex) Then Exit Function
		Next i

		' if get here then no match
        CheckForDuplicateConnection = False
		
	End Function

	' ************************
	' v4.8.2 fixed bug where ID portion of node key was shorter than 'bralalixFormat' length
	Public Function SelectUnit() As Boolean
		
		SelectUnit = False
		
		' hide until ready
        'v4.2.3 bug fix
		frmConnect.Hide()
		
		' initialize select form
		If Not InitializeConnectForm() Then
            'bug fix, must use .Close rather than .Hide or a data files will be left open
            'v4.2.3 bug fix
            frmConnect.Close()

			Exit Function
		End If
		
		' prompt
		frmConnect.ShowDialog()

		' The dialog reports through SetResult. If it never does, the unset value compares equal
		' to False and the port is left closed.
		If result = False Then
			PortStat = pstatAvail
		Else
			PortStat = pstatNoEn
			
			SelectUnit = True
		End If
		
	End Function
	
	' ************************
	' v4.8.1 misc file for serial setup
	Private Function InitializeConnectForm() As Boolean
		Dim ix, ux, Cnt, UCount As Short
		Dim st As String
		
		InitializeConnectForm = False
		
		With frmConnect
			' clear connection tree
			.treeUnits.Nodes.Clear()
			
			' disable buttons
			.cmdConnect.Enabled = False
		End With
		
		' check for no defined connections
        Cnt = ConnectionCount()
		If Cnt < 1 Then
			Exit Function
		End If
		
		' make sure config file is okay
		For ix = 1 To Cnt
			st = GetConnectionName(ix)
			If st = "" Then
				MsgBox("Error reading configuration file!")
				Exit Function
			End If
			UCount = GetUnitCount(ix)
			If UCount = -1 Then
				MsgBox("Error reading configuration file!")
				Exit Function
			End If
			For ux = 1 To UCount
				st = GetUnitName(ix, ux)
				If st = "" Then
					MsgBox("Error reading configuration file!")
					Exit Function
				End If
			Next ux
		Next ix
		
		' initialize tree list
        For ix = 1 To Cnt
            ' store connection name
            st = Trim(GetConnectionName(ix))

            ' add connection type to name
            If GetConnectionSerialSetup(ix) = prefModem Then
                st = st & " (Modem)"
            ElseIf GetConnectionSerialSetup(ix) = prefTcpip Then
                st = st & " (Tcp/Ip)"
            Else
                st = st & " (Serial)"
            End If

            ' add connection
            frmConnect.treeUnits.Nodes.Add(bralalixFormat(ix, "000") & "-000", st)
            UCount = GetUnitCount(ix)

            'v4.5.4 Format ix so that insertion place is kept OK.(think 12 and 115)
            'v4.8.2 changed from using 10 C indexes to 1000
            For ux = 1 To UCount
                frmConnect.treeUnits.Nodes.Find(bralalixFormat(ix, "000") & "-000", True)(0).Nodes.Add(bralalixFormat(ix, "000") & "-" & bralalixFormat(ux, "000"), Trim(GetUnitName(ix, ux)) & " (ID=" & bralalixFormat(GetUnitID(ix, ux), "000") & ")")
            Next ux
        Next ix

		' Sorting uses the node text, so connections and units are listed by name, not by index.
		frmConnect.treeUnits.Sort()
		
		' set return value
		InitializeConnectForm = True
		
	End Function
	
	' ************************
    ' v4.8.2 fixed bug where ID portion of node key was shorter than 'bralalixFormat' length
    Public Function InitializeSwitchForm() As Boolean
		
		InitializeSwitchForm = False
		
		frmSwitchUnit.lvUnits.Items.Clear()
		frmSwitchUnit.cmdOK.Enabled = False
		
		' ConnectionIx and DeviceIx must already point at the active connection and unit.
		Dim c As Short = GetUnitCount(ConnectionIx)
		If c = -1 Then
			MsgBox("Error reading configuration file!")
			Exit Function
		End If
		Dim i As Short
		For i = 1 To c
			If GetUnitName(ConnectionIx, i) = "" Then
				MsgBox("Error reading configuration file!")
				Exit Function
			End If
		Next i

		For i = 1 To c
			' The unit currently in use is left out, so only the other units can be picked.
			If DeviceIx <> i Then
				
                Dim ItmX As System.Windows.Forms.ListViewItem = frmSwitchUnit.lvUnits.Items.Add(bralalixFormat(GetUnitID(ConnectionIx, i), "000"))

                ItmX.Text = bralalixFormat(GetUnitID(ConnectionIx, i), "000")
                ' Items.Add gives an item whose only subitem is the item text, so the name is
                ' normally inserted as a new subitem.
                If ItmX.SubItems.Count > 1 Then
                    ItmX.SubItems(1).Text = Trim(GetUnitName(ConnectionIx, i))
                Else
                    ItmX.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim(GetUnitName(ConnectionIx, i))))
                End If
                ' The displayed text is the unit ID, so the unit index is kept in Name for lookup.
                ItmX.Name = "Ix=" & i
			End If
		Next i
		
		InitializeSwitchForm = True
		
	End Function
	
	' ************************
	Public Function CheckPortStatus(ByRef PortType As Short) As Short
		
		' TCP/IP is handled before error trapping is switched on, so its errors are not suppressed
		' here.
		If PortType = prefTcpip Then
			CheckPortStatus = mdltcpip.CheckPortStatus(PortType)
			Exit Function
		End If
		
		On Error Resume Next
		Err.Clear()
		
		' -1 marks a port type this module does not handle. Direct and modem share one PortStat.
		CheckPortStatus = pstatError
		If PortType <> prefProp And PortType <> prefModem Then
			Exit Function
		End If
		
		CheckPortStatus = PortStat
		
	End Function
	
	' ************************
	Public Function CheckPortEnabled(ByRef PortType As Short) As Boolean
		If PortType = prefTcpip Then
			CheckPortEnabled = mdltcpip.CheckPortEnabled(PortType)
		Else
			CheckPortEnabled = False
			If PortType <> prefProp And PortType <> prefModem Then
				Exit Function
			End If

			Select Case PortType
				Case prefProp
                    ' A port number below 1 means no port is configured.
                    If ExtractPropCommPort() < 1 Then Exit Function
				Case prefModem
                    If ExtractModemCommPort() < 1 Then Exit Function
			End Select
			
			CheckPortEnabled = True
		End If
		
	End Function
	
	' ************************
	Public Sub SetResult(ByRef Stat As Object)
		result = Stat
	End Sub
	
	' ************************
	Public Function SetComStat(ByRef i As Short) As Boolean
		
		SetComStat = Nothing
		CommStat = i

	End Function

    Public Function GetComStat() As Short
        GetComStat = CommStat
    End Function

	' ************************
	Public Sub SetIgnoreLastPoll()
		IgnoreLastPoll = True
	End Sub
#End Region
End Module
