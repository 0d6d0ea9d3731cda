' Lets the user queue one module command for the SA IV: clear, download, or configure from a
' diagnostic file. cmdOK_Click reads whichever option is checked and passes a numeric code to
' AddCommandToQueue (17, 14 or 16 respectively), then calls DisableCommButtons and closes. The
' diagnostic path first reads a 52-byte file into a string and hands it to SetAssocData before
' queuing code 16. Every close, including Cancel, runs frmModule_FormClosing, which clears
' frmMain.CommandPopup.
#Region "Imports Statements"

Imports VB = Microsoft.VisualBasic


#End Region

Friend Class frmModule
	Inherits System.Windows.Forms.Form
	
	'This form provides the functionally needed to either
	'Clear or Download a M-Module to the SA IV.  When the
	'user clicks the OK button the command will be stored
	'in a FIFO type command queue.  The command will be
	'executed when the SA IV is not doing anything else.
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		' Closing raises FormClosing, so CommandPopup is reset here too even though nothing was
		' queued.
		Me.Close()
		
	End sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        ' With Resume Next, a failing statement does not stop the method, so each file step below
        ' checks Err.Number itself and reports via ShowErrorMessage before leaving.
        On Error Resume Next
        Dim sAssocData As String
        Dim i As Short
        Dim sFileName As String
        Dim iFileNum As Short
        Dim lErrNum As Integer
        Dim sErrDesc As String
        Dim b As Byte
        Dim c As Short

        If (optClear.Checked = True) Then

            ' The clear option needs no file; it queues code 17 directly.
            c = 17
            AddCommandToQueue(c)
            DisableCommButtons()

            Me.Close()

        Else
            If (optDiagCfg.Checked) Then
                With Me.cdiagFilesOpen
                    .Filter = "Diagnostic Config Files (*.n3d)|*.n3d"
                    .InitialDirectory = My.Application.Info.DirectoryPath
                    ' FileName is reset before showing the dialog so that an empty name afterwards
                    ' reliably means no file was chosen.
                    .FileName = ""
                    .RestoreDirectory = False
                    .ShowReadOnly = False
                    .CheckFileExists = True
                    .CheckPathExists = True
                End With

                Me.cdiagFilesOpen.ShowDialog()

                Select Case Err.Number

                    Case 2  'Cancel button clicked
                        Err.Clear()
                        Me.Activate()

                    Case Else
                        ' A dialog closed without a selection leaves FileName empty, so the form
                        ' is simply reactivated and stays open.
                        If (Me.cdiagFilesOpen.FileName = "") Then
                            Me.Activate()
                        Else

                            ' Only files of exactly 52 bytes are accepted; any other size is
                            ' rejected before the file is opened.
                            If (FileLen(Me.cdiagFilesOpen.FileName) <> 52) Then
                                MsgBox("Invalid file format!")
                                Err.Clear()
                                Me.Activate()
                                Exit Sub
                            Else

                                Err.Clear()
                                sFileName = Me.cdiagFilesOpen.FileName

                                ' The variable i is reused here for the MsgBox result and later as
                                ' the read loop counter.
                                i = MsgBox("Configure MM with the following file:" & vbCr & sFileName, MsgBoxStyle.OkCancel, "Confirm Diagnostic File")
                                If (i = vbCancel) Then
                                    Exit Sub
                                End If

                                ' Get a File Handle
                                iFileNum = FreeFile()

                                If (Err.Number <> 0) Then
                                    lErrNum = Err.Number
                                    sErrDesc = Err.Description
                                    Err.Clear()
                                    ShowErrorMessage(lErrNum, sErrDesc)
                                    Me.Activate()
                                    Exit Sub
                                Else

                                    ' Binary mode lets FileGet into a Byte read one byte per call
                                    ' from the current position.
                                    FileOpen(iFileNum, sFileName, OpenMode.Binary)

                                    If (Err.Number <> 0) Then
                                        lErrNum = Err.Number
                                        sErrDesc = Err.Description
                                        Err.Clear()
                                        ShowErrorMessage(lErrNum, sErrDesc)
                                        Me.Activate()
                                        Exit Sub
                                    Else
                                        sAssocData = ""

                                        ' Reads bytes 1 to 52 in order, appending each as one
                                        ' character, so a full read yields a 52-character string.
                                        For i = 1 To 52
                                            FileGet(iFileNum, b)
                                            If (Err.Number <> 0) Then
                                                lErrNum = Err.Number
                                                sErrDesc = Err.Description
                                                Err.Clear()
                                                ' The file is closed before exiting on a read error
                                                ' so the handle from FreeFile is released.
                                                FileClose(iFileNum)
                                                ShowErrorMessage(lErrNum, sErrDesc)
                                                Me.Activate()
                                                Exit Sub
                                            Else
                                                sAssocData = sAssocData & VB.Chr(b)
                                            End If
                                        Next i

                                        FileClose(iFileNum)

                                        If (Err.Number <> 0) Then
                                            lErrNum = Err.Number
                                            sErrDesc = Err.Description
                                            Err.Clear()
                                            ShowErrorMessage(lErrNum, sErrDesc)
                                            Me.Activate()
                                            Exit Sub
                                        Else

                                            'Put the command into the command queue
                                            SetAssocData(sAssocData)
                                            ' SetAssocData is called just before the command is
                                            ' queued, so the file contents are stored when code 16
                                            ' enters the queue.
                                            c = 16
                                            AddCommandToQueue(c)
                                            DisableCommButtons()

                                            Me.Close()


                                        End If
                                    End If
                                End If
                            End If
                        End If
                End Select

            Else
                ' If no option is checked, nothing is queued and the form just closes.
                If (optDownload.Checked) Then

                    'Put the command into the command queue
                    c = 14
                    AddCommandToQueue(c)
                    DisableCommButtons()
                End If

                Me.Close()
            End If
        End If
    End sub

    ''' <summary>
    ''' Runs on every close path (OK, Cancel or the window's close box).
    ''' </summary>
    Private Sub frmModule_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
        ' specifies that this is a popup to the main window
        ' this is used to automatically refresh the menu commands
        ' in the main window after popup window has been unloaded
        My.Forms.frmMain.CommandPopup = False

        ' Cancel is written back unchanged, so this handler never blocks the form from closing.
        eventArgs.Cancel = Cancel
    End sub

End Class
