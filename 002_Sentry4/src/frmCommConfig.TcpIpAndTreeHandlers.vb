' Handles the connection tree, the port and TCP/IP settings boxes, and the TCP/IP monitor list on
' the communications setup form. The tree handlers enable Remove and Edit from the current
' selection, and edits to the settings boxes turn on Apply. The numbered Configure and Apply
' buttons pass a fixed index from 1 to 3 into the shared cmdConfigure_Click and cmdMonApply_Click,
' where 3 is the TCP/IP view. Picking a TCP/IP connection in the combo box fills lvTCPIPMonitor
' with its units, each keyed "CCC-UUU". Clicking or entering the list parses that key back into
' connection and unit numbers and shows that unit's poll and download schedule in the index-3
' labels.
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmCommConfig
    Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
#End Region

#Region "Windows Control Code"
    ''' <summary>
    ''' Scans only second-level nodes, the children of each top-level node, so a selected top-level
    ''' node leaves Remove and Edit disabled. Exit For leaves only the inner loop, but ItemSelected
    ''' stays True once set.
    ''' </summary>
    Private Sub treeConnections_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim ItemSelected As Boolean
        Dim i, j As Integer
        ItemSelected = False
        With treeConnections
            For i = 1 To .Nodes.Count
                For j = 1 To .Nodes.Item(i - 1).Nodes.Count
                    If .Nodes(i - 1).Nodes.Item(j - 1).IsSelected = True Then
                        ItemSelected = True
                        Exit For
                    End If
                Next
            Next
            cmdRemove.Enabled = ItemSelected
            cmdEdit.Enabled = ItemSelected
        End With
    End Sub

    ''' <summary>
    ''' A node with an empty Name is ignored, so the buttons keep their state. Any named node
    ''' enables both buttons, whatever its level.
    ''' </summary>
    Private Sub treeConnections_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs)

        Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node

        If Node.Name = "" Then Exit Sub

        With treeConnections
            cmdRemove.Enabled = True
            cmdEdit.Enabled = True
        End With
    End Sub
#End Region

    Private Sub txtModemCOMPort_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModemCOMPort.TextChanged

        cmdApply.Enabled = True
    End Sub

    Private Sub txtPropCOMPort_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPropCOMPort.TextChanged

        cmdApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Stores the three values in the Interval, IValue and StartTime arrays at the same Idx, so the
    ''' arrays stay aligned per index. Idx must be within their bounds. The ByRef arguments are only
    ''' read.
    ''' </summary>
    Public Sub WriteSettings(ByRef Idx As Short, ByRef Ivl As Short, ByRef IVal As Short, ByRef STime As String)

        Interval(Idx) = Ivl
        IValue(Idx) = IVal
        StartTime(Idx) = STime
    End Sub

    ''' <summary>
    ''' Each numbered close button just closes the form; Index is local and not passed on.
    ''' </summary>
    Private Sub _cmdClose_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdClose_1.Click
        Dim Index As Short = 1

        Me.Close()
    End Sub

    Private Sub _cmdClose_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdClose_2.Click
        Dim Index As Short = 2

        Me.Close()
    End Sub

    Private Sub _cmdClose_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdClose_3.Click
        Dim Index As Short = 3

        Me.Close()
    End Sub

    ''' <summary>
    ''' Apply buttons 1 and 2 forward their own index to the shared handler; button 3 is wired near
    ''' the end of the class.
    ''' </summary>
    Private Sub cmdApply_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdMonApply_1.Click
        Dim Index As Short = 1

        Call cmdMonApply_Click(Index)
    End Sub

    Private Sub cmdApply_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdMonApply_2.Click
        Dim Index As Short = 2

        Call cmdMonApply_Click(Index)
    End Sub

    Private Sub _cmdConfigure_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdConfigure_1.Click
        Dim Index As Short = 1

        Call cmdConfigure_Click(Index)
    End Sub

    Private Sub _cmdConfigure_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdConfigure_2.Click
        Dim Index As Short = 2

        Call cmdConfigure_Click(Index)
    End Sub

    ''' <summary>
    ''' Same second-level scan as the KeyUp handler, so mouse and keyboard selection give the same
    ''' button state.
    ''' </summary>
    Private Sub treeConnections_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeConnections.AfterSelect

        Dim i, j As Integer
        Dim ItemSelected As Boolean
        ItemSelected = False
        With treeConnections
            For i = 1 To .Nodes.Count
                For j = 1 To .Nodes.Item(i - 1).Nodes.Count
                    If .Nodes(i - 1).Nodes.Item(j - 1).IsSelected = True Then
                        ItemSelected = True
                        Exit For
                    End If
                Next
            Next
            cmdRemove.Enabled = ItemSelected
            cmdEdit.Enabled = ItemSelected
        End With
    End Sub

    Private Sub ckPropTCPIPEnabled_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPropTCPIPEnabled.CheckStateChanged

        ' Returns until the form reports itself loaded, so setting the checkbox during setup
        ' neither changes the boxes nor enables Apply.
        If FormLoaded = False Then Exit Sub

        ' TCPIPComEnStat holds the last state handled here or set through SetTcpipComEn. When the
        ' box already matches it, nothing is redone. CheckState 1 is Checked and 0 is Unchecked.
        ' An Indeterminate value of 2 passes both guards and falls through to only enabling Apply.
        If ckPropTCPIPEnabled.CheckState = 1 And TCPIPComEnStat = True Then Exit Sub
        If ckPropTCPIPEnabled.CheckState = 0 And TCPIPComEnStat = False Then Exit Sub

        If ckPropTCPIPEnabled.CheckState = 1 Then
            txtPropTCPIPAddr.Enabled = True
            TCPIPComEnStat = True
            ' Selects the whole existing address so typing replaces it instead of appending to it.
            If VB.Len(txtPropTCPIPAddr.Text) > 0 Then
                txtPropTCPIPAddr.SelectionStart = 0
                txtPropTCPIPAddr.SelectionLength = VB.Len(txtPropTCPIPAddr.Text)
            End If
            txtPropTCPIPAddr.Focus()
            txtPropTCPIPPort.Enabled = True
            If VB.Len(txtPropTCPIPPort.Text) > 0 Then
                txtPropTCPIPPort.SelectionStart = 0
                txtPropTCPIPPort.SelectionLength = VB.Len(txtPropTCPIPPort.Text)
            End If
        End If

        ' Disabling overwrites the address with "n/a", so the previous address is no longer shown.
        ' That assignment also raises TextChanged, which enables Apply as well.
        If ckPropTCPIPEnabled.CheckState = 0 Then
            TCPIPComEnStat = False
            txtPropTCPIPPort.Enabled = False
            With txtPropTCPIPAddr
                .Enabled = False
                .Text = "n/a"
            End With
        End If
        cmdApply.Enabled = True
    End Sub

    Private Sub txtPropTCPIPAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPropTCPIPAddr.TextChanged

        cmdApply.Enabled = True
    End Sub

    Private Sub txtPropTCPIPPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPropTCPIPPort.TextChanged

        cmdApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Always cancels, so unit names in the monitor list cannot be renamed in place.
    ''' </summary>
    Private Sub lvTCPIPMonitor_BeforeLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvTCPIPMonitor.BeforeLabelEdit

        Dim Cancel As Boolean
        Cancel = e.CancelEdit

        Cancel = True
        e.CancelEdit = Cancel
    End Sub

    Private Sub lvTCPIPMonitor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTCPIPMonitor.Click

        If lvTCPIPMonitor.Items.Count <= 0 Then Exit Sub

        Dim TN, UN As Short
        ' Item names are "CCC-UUU", with the connection number on the left and the unit number on
        ' the right. For example, "002-015" gives TN = 2 and UN = 15, because Val ignores the
        ' leading zeros. Uses FocusedItem, which the Items.Count check above assumes is set.
        TN = Val(bralalixLeft(lvTCPIPMonitor.FocusedItem.Name, 3))
        UN = Val(bralalixRight(lvTCPIPMonitor.FocusedItem.Name, 3))

        Dim MT As String
        Dim MTT As String
        MT = GetUnitPollTime(TN, UN)
        ' A character code of 0 in the third position of the returned time string means no time is
        ' scheduled, so "n/a" is shown. MT is expected to have at least three characters.
        If Asc(Mid(MT, 3, 1)) = 0 Then
            MTT = "n/a"
        Else
            ' Joins the extracted time and date with a space, then reformats the result for
            ' display as "HH:mm MM/dd/yyyy".
            MTT = ExtractMonTime(MT) & " " & ExtractMonDate(MT)
            MTT = bralalixFormat(MTT, "HH:mm MM/dd/yyyy")
        End If
        lblNextPollTime(3).Text = MTT
        lblPollInterval(3).Text = GetUnitPollIntervalText(TN, UN)

        MT = GetUnitDownloadTime(TN, UN)
        If Asc(Mid(MT, 3, 1)) = 0 Then
            MTT = "n/a"
        Else
            MTT = ExtractMonTime(MT) & " " & ExtractMonDate(MT)
            MTT = bralalixFormat(MTT, "HH:mm MM/dd/yyyy")
        End If
        lblNextDownloadTime(3).Text = MTT
        lblDownloadInterval(3).Text = GetUnitDownloadIntervalText(TN, UN)

        ' Configure and Apply for the TCP/IP view become usable once a unit has been shown.
        cmdConfigure(3).Enabled = True
        cmdMonApply(3).Enabled = True
    End Sub

    Private Sub lvTCPIPMonitor_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTCPIPMonitor.Enter

        If lvTCPIPMonitor.Items.Count <= 0 Then Exit Sub
        Dim i, Ndx As Short
        Ndx = -1
        ' Ndx ends as the 1-based position of the last selected item and only serves as a flag.
        ' When nothing is selected, the schedule labels are blanked.
        For i = 1 To lvTCPIPMonitor.Items.Count
            If lvTCPIPMonitor.Items.Item(i - 1).Selected = True Then Ndx = i
        Next

        If Ndx = -1 Then
            lblNextPollTime(3).Text = ""
            lblPollInterval(3).Text = ""

            lblNextDownloadTime(3).Text = ""
            lblDownloadInterval(3).Text = ""
            Exit Sub
        End If

        Dim TN, UN As Short
        ' Apart from the selection check above, this repeats the Click handler's display, still
        ' keyed on FocusedItem rather than on the selected item.
        TN = Val(bralalixLeft(lvTCPIPMonitor.FocusedItem.Name, 3))
        UN = Val(bralalixRight(lvTCPIPMonitor.FocusedItem.Name, 3))

        Dim MT, MTT As String
        MT = GetUnitPollTime(TN, UN)
        If Asc(Mid(MT, 3, 1)) = 0 Then
            MTT = "n/a"
        Else
            MTT = ExtractMonTime(MT) & " " & ExtractMonDate(MT)
            MTT = bralalixFormat(MTT, "HH:mm MM/dd/yyyy")
        End If
        lblNextPollTime(3).Text = MTT
        lblPollInterval(3).Text = GetUnitPollIntervalText(TN, UN)

        MT = GetUnitDownloadTime(TN, UN)
        If Asc(Mid(MT, 3, 1)) = 0 Then
            MTT = "n/a"
        Else
            MTT = ExtractMonTime(MT) & " " & ExtractMonDate(MT)
            MTT = bralalixFormat(MTT, "HH:mm MM/dd/yyyy")
        End If
        lblNextDownloadTime(3).Text = MTT
        lblDownloadInterval(3).Text = GetUnitDownloadIntervalText(TN, UN)

        cmdConfigure(3).Enabled = True
        cmdMonApply(3).Enabled = True
    End Sub

    Private Sub optTcpIp_CheckedChanged(ByVal eventSender As System.Object, ByVal e As System.EventArgs) Handles optTcpIp.CheckedChanged

        ' eventSender is read late-bound through .Checked. The Visible check makes a repeated
        ' check event skip the rebuild. The view shows the TCP/IP list, frames and buttons at
        ' index 3 and hides those at indexes 1 and 2.
        If eventSender.Checked Then
            If Not lvTCPIPMonitor.Visible Then
                lvSerialMonitor.Visible = False
                lvModemMonitor.Visible = False
                lvTCPIPMonitor.Visible = True
                cbSerialConnection.Visible = False
                cbTcpipConnection.Visible = True
                fraPoll(1).Visible = False
                fraPoll(2).Visible = False
                fraPoll(3).Visible = True
                fraDownload(1).Visible = False
                fraDownload(2).Visible = False
                fraDownload(3).Visible = True
                lblSelectConnectionH.Visible = True
                cmdConfigure(1).Visible = False
                cmdConfigure(2).Visible = False
                cmdConfigure(3).Visible = True
                cmdMonApply(1).Visible = False
                cmdMonApply(2).Visible = False
                cmdMonApply(3).Visible = True
                ' Configure stays disabled until the combo box holds a connection name. DoEvents
                ' lets the visibility changes repaint before the handler returns.
                If cbTcpipConnection.Text = "" Then
                    cbTcpipConnection.Focus()
                    cmdConfigure(3).Enabled = False
                Else
                    lvTCPIPMonitor.Focus()
                    cmdConfigure(3).Enabled = True
                End If
                System.Windows.Forms.Application.DoEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets other code align the flag with a checkbox value it sets, so the guard in
    ''' ckPropTCPIPEnabled_CheckStateChanged treats that value as already handled.
    ''' </summary>
    Public Sub SetTcpipComEn(ByRef Stat As Boolean)

        TCPIPComEnStat = Stat
    End Sub

    Private Sub cbTcpipConnection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTcpipConnection.SelectedIndexChanged

        ' Apply is disabled first and turned back on only after the unit list is built, so every
        ' failure path leaves it off.
        cmdMonApply(3).Enabled = False
        Dim cc As Short
        cc = ConnectionCount()
        If cc < 1 Then
            Beep()
            Exit Sub
        End If

        Dim Cn, i As Short
        Dim StoredName As String
        Dim CName As String
        Dim StoredConnection As Short

        CName = VB.Trim(cbTcpipConnection.Text)
        StoredConnection = -1
        ' Compares trimmed names. Setting i = cc ends the loop after the first match, so with
        ' duplicate names the lowest-numbered connection wins.
        For i = 1 To cc
            StoredName = VB.Trim(GetConnectionName(i))
            If CName = StoredName Then
                StoredConnection = i
                i = cc
            End If
        Next i

        ' The list is cleared before the lookup result is checked, so an unknown name or a
        ' connection without units leaves it empty.
        lvTCPIPMonitor.Items.Clear()
        If StoredConnection < 0 Then
            Beep()
            Exit Sub
        Else : Cn = StoredConnection

            Dim Units As Short
            Dim UnitName As String
            Units = GetUnitCount(Cn)
            If Units <= 0 Then
                Beep()
                Exit Sub
            End If

            Dim UnitItem As System.Windows.Forms.ListViewItem

            With lvTCPIPMonitor
                .Items.Clear()
                For i = 1 To Units
                    UnitName = VB.Trim(GetUnitName(Cn, i))
                    ' Units with blank names are skipped, so a list position can differ from the
                    ' unit number. The key therefore carries i itself: Cn 2, i 15 gives "002-015".
                    ' The three-character parsing in the Click and Enter handlers relies on both
                    ' numbers staying at or below 999.
                    If UnitName <> "" Then
                        UnitItem = .Items.Add(UnitName)
                        UnitItem.Text = UnitName
                        UnitItem.Name = bralalixFormat(Cn, "000") & "-" & bralalixFormat(i, "000")
                    End If
                Next
            End With

            lblNextPollTime(3).Text = ""
            lblPollInterval(3).Text = ""
            lblNextDownloadTime(3).Text = ""
            lblDownloadInterval(3).Text = ""
            cmdMonApply(3).Enabled = True
        End If
    End Sub

    Private Sub cbTcpipConnection_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTcpipConnection.Enter

        ' Configure is off while the combo box has focus, because the choice of connection may be
        ' about to change.
        cmdConfigure(3).Enabled = False
    End Sub

    ''' <summary>
    ''' Index 3 routes the TCP/IP Configure button into the same shared handler as buttons 1 and 2.
    ''' </summary>
    Private Sub _cmdConfigure_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdConfigure_3.Click
        Dim Index As Short = 3

        Call cmdConfigure_Click(Index)
    End Sub

    ''' <summary>
    ''' The TCP/IP Apply button passes index 3 to the shared apply handler.
    ''' </summary>
    Private Sub _cmdMonApply_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdMonApply_3.Click
        Dim Index As Short = 3

        Call cmdMonApply_Click(Index)

    End Sub

End Class
