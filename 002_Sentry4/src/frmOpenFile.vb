' Lets the user pick a module, log or report file and load it. Each option chooses its own filter,
' a subfolder under the application directory and a kind code of 0, 3 or 6. That code is passed to
' LoadFile and saved in curLastOpen. On the next Load, curLastOpen sets which option starts
' checked.
Option Strict Off
Option Explicit On

Imports MM_N400.filedialog_help

Friend Class frmOpenFile
	Inherits System.Windows.Forms.Form
	
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub


    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Const curModFile As Short = 0
        Const curLogFile As Short = 3
        Const curRptFile As Short = 6

        Dim OpenFileDlg As New OpenFileDialog

        ' Any run-time error from here on is skipped and the next line runs.
        On Error Resume Next

        Dim FileToOpen As String

        With OpenFileDlg
            ' FileName is cleared first, so a cancelled dialog leaves an empty name and the length
            ' check below exits.
            .FileName = ""
            .CheckFileExists = True
            .CheckPathExists = True
            .Multiselect = False
        End With

        ' If no option is checked, no filter or start folder is set.
        If optMOD.Checked = True Then
            With OpenFileDlg
                .Filter = "Module Files (*.mod)|*.mod"
                .InitialDirectory = My.Application.Info.DirectoryPath & "\mod\"
            End With
        End If

        If optLOG.Checked = True Then
            With OpenFileDlg
                .Filter = "Log Files (*.log)|*.log"
                .InitialDirectory = My.Application.Info.DirectoryPath & "\log\"
            End With
        End If

        If optRPT.Checked = True Then
            With OpenFileDlg
                .Filter = "Report Files (*.rpt)|*.rpt"
                .InitialDirectory = My.Application.Info.DirectoryPath & "\rpt\"
            End With
        End If

        With OpenFileDlg
            ' The dialog result is not checked; the chosen name alone decides what happens next.
            .ShowDialog()
            FileToOpen = .FileName.Trim()
        End With

        If FileToOpen.Length = 0 Then
            Exit Sub
        End If
        If System.IO.File.Exists(FileToOpen) = False Then
            Exit Sub
        End If

        ' The path is recorded before loading begins.
        last_saved_file_name = FileToOpen

        ' load file
        Me.Hide()
        ' The form is hidden first so it is out of view while LoadFile runs, then closed once
        ' loading has finished.
        If optMOD.Checked = True Then
            LoadFile(FileToOpen, curModFile)
            curLastOpen = curModFile
        End If
        If optLOG.Checked = True Then
            LoadFile(FileToOpen, curLogFile)
            curLastOpen = curLogFile
        End If
        If optRPT.Checked = True Then
            LoadFile(FileToOpen, curRptFile)
            curLastOpen = curRptFile
        End If
        Me.Close()
        Exit Sub
    End Sub

    Private Sub frmOpenFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Any value other than 0, 3 or 6 leaves the options as the designer set them.
        Select Case curLastOpen
            Case 0
                optMOD.Checked = True
            Case 3
                optLOG.Checked = True
            Case 6
                optRPT.Checked = True
        End Select

    End Sub
End Class
