' Shows alarm log records from a file one at a time and lets the user step to the previous or next
' record, or jump to the first or last with Home and End. Each handler uses the shared curFileType
' value to choose a pointer routine, which finds a record position, and a matching fill routine,
' which draws that record on the screen. The handlers read FileToUse, AlarmPtr, AlarmDataString
' and UModeToUse, so these must describe the open file and the current record before any
' navigation. A pointer result of -1, or a fill routine returning False, stops the handler with an
' error message.
#Region "Options and Imports"
Option Strict Off
Option Explicit On

Imports System.IO

#End Region

#Region "Code"
Friend Class frmAlarmLog
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Position of the current record; the previous and next routines step from it.
    ''' </summary>
    Public AlarmPtr As Integer
    ''' <summary>
    ''' Passed with AlarmPtr to the previous and next routines for every file type.
    ''' </summary>
    Public AlarmDataString As String

    Public FileToUse As String
    ''' <summary>
    ''' Passed only to the N200 previous and next routines, for the ftypeMod2, ftypeLog2 and
    ''' ftypeRpt2 group.
    ''' </summary>
    Public UModeToUse As Short

#Region "Command Buttons"
    Private Sub cmdBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBack.Click
        Dim Result As Integer

        ' If a call raises an error, the failed assignment is skipped and Result keeps its default
        ' of 0. The check against -1 then does not catch it, so the fill routine runs with
        ' position 0.
        On Error Resume Next
        Select Case curFileType
            ' Groups 3 and 4 share GetPrevEventPtr and differ only in the fill routine. Group 4
            ' draws through FillAlarmLogN400Screen.
            Case ftypeMod3, ftypeLog3, ftypeRpt3
                Result = GetPrevEventPtr(FileToUse, AlarmPtr, AlarmDataString)
                If Result = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
                If Not FillAlarmLogScreen(FileToUse, Result, curLogEnd) Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
            Case ftypeMod4, ftypeLog4, ftypeRpt4
                Result = GetPrevEventPtr(FileToUse, AlarmPtr, AlarmDataString)
                If Result = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
                If Not FillAlarmLogN400Screen(FileToUse, Result, curLogEnd) Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
            Case ftypeMod2, ftypeLog2, ftypeRpt2
                ' Unlike the other groups, the N200 previous lookup also takes UModeToUse.
                Result = GetPrevN200EventPtr(FileToUse, AlarmPtr, AlarmDataString, UModeToUse)
                If Result = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
                If Not FillN200AlarmLogScreen(FileToUse, Result, curLogEnd) Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
        End Select
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mirrors cmdBack_Click, but uses the next-record routines for each file type group.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        ' Placed before the Dim, so it also covers every call below. A raised error leaves Result
        ' at 0, as in cmdBack_Click.
        On Error Resume Next
        Dim Result As Integer

        Select Case curFileType
            Case ftypeMod3, ftypeLog3, ftypeRpt3
                Result = GetNextEventPtr(FileToUse, AlarmPtr, AlarmDataString)
                If Result = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
                If Not FillAlarmLogScreen(FileToUse, Result, curLogEnd) Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
            Case ftypeMod4, ftypeLog4, ftypeRpt4
                Result = GetNextEventPtr(FileToUse, AlarmPtr, AlarmDataString)
                If Result = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
                If Not FillAlarmLogN400Screen(FileToUse, Result, curLogEnd) Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
            Case ftypeMod2, ftypeLog2, ftypeRpt2
                Result = GetNextN200EventPtr(FileToUse, AlarmPtr, AlarmDataString, UModeToUse)
                If Result = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
                If Not FillN200AlarmLogScreen(FileToUse, Result, curLogEnd) Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
        End Select
    End Sub

    Private Sub frmAlarmLog_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData holds the modifier flags above the low 16 bits, so integer division by &H10000
        ' moves them into the low bits.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Result As Integer
        If (KeyCode = System.Windows.Forms.Keys.Home) Then
            ' Compares curFileType with raw numbers rather than the named constants used by the
            ' buttons. Values outside 1, 2, 4, 5, 7 and 8 make Home and End do nothing.
            If (curFileType = 2) Or (curFileType = 5) Or (curFileType = 8) Then
                Result = FirstAlarmPtr(FileToUse)
                If Result = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
                ' Unlike Back and Next, a failed fill here also closes the form, not just shows
                ' the message.
                If Not FillAlarmLogScreen(FileToUse, Result, curLogEnd) Then
                    MsgBox("Error accessing file!")
                    Me.Close()
                    Exit Sub
                End If
            End If
            ' Types 1, 4 and 7 use the N200 first-record and fill routines. These calls take no
            ' UModeToUse.
            If curFileType = 1 Or curFileType = 4 Or curFileType = 7 Then
                Result = FirstN200AlarmPtr(FileToUse)
                If Result = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
                If Not FillN200AlarmLogScreen(FileToUse, Result, curLogEnd) Then
                    MsgBox("Error accessing file!")
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If
        ' End follows the same type split as Home, with the last-record routines in place of the
        ' first-record ones.
        If (KeyCode = System.Windows.Forms.Keys.End) Then
            If (curFileType = 2) Or (curFileType = 5) Or (curFileType = 8) Then
                Result = LastAlarmPtr(FileToUse)
                If Result = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
                If Not FillAlarmLogScreen(FileToUse, Result, curLogEnd) Then
                    MsgBox("Error accessing file!")
                    Me.Close()
                    Exit Sub
                End If
            End If
            If curFileType = 1 Or curFileType = 4 Or curFileType = 7 Then
                Result = LastN200AlarmPtr(FileToUse)
                If Result = -1 Then
                    MsgBox("Error accessing file!")
                    Exit Sub
                End If
                If Not FillN200AlarmLogScreen(FileToUse, Result, curLogEnd) Then
                    MsgBox("Error accessing file!")
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

    End Sub
#End Region

#Region "Form Load"
    Private Sub frmAlarmLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets all four frames enabled when the form loads, whatever their state in the designer.
        Frame1.Enabled = True
        Frame2.Enabled = True
        Frame3.Enabled = True
        Frame4.Enabled = True
    End Sub
#End Region

End Class
#End Region
