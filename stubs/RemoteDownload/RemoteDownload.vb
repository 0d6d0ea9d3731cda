Option Strict Off
Option Explicit On
' Stand-in for the remote module download dialog (WindowsFormsControlLibrary1.RemoteDownload),
' whose transport is not in this code. The user names the remote module image received; the
' dialog copies it to a temporary file (filename), reads its serial number from the N400 header
' as MM_N400.MMLogs.ExtractSN does (sn) and reports completion (moduleDownloadComplete = True).
' Cancel reports none.
Public Class RemoteDownload
    Inherits Form

    Public moduleDownloadComplete As Boolean = False
    Public filename As String = ""
    Public sn As UInt32 = 0

    Private WithEvents txtFile As New TextBox()
    Private WithEvents cmdBrowse As New Button()
    Private WithEvents cmdOK As New Button()
    Private WithEvents cmdCancel As New Button()

    Public Sub New()
        Dim lbl As New Label()
        lbl.Text = "Remote module image received:"
        lbl.SetBounds(12, 12, 360, 20)
        txtFile.SetBounds(12, 36, 280, 23)
        cmdBrowse.Text = "Browse..."
        cmdBrowse.SetBounds(300, 35, 80, 25)
        cmdOK.Text = "Download"
        cmdOK.SetBounds(214, 76, 80, 25)
        cmdCancel.Text = "Cancel"
        cmdCancel.SetBounds(300, 76, 80, 25)
        Me.Text = "Remote Download"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(392, 113)
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {lbl, txtFile, cmdBrowse, cmdOK, cmdCancel})
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowse.Click
        Using dlg As New OpenFileDialog()
            dlg.Filter = "Module images (*.mod)|*.mod|All files (*.*)|*.*"
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = dlg.FileName
        End Using
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        If Not IO.File.Exists(txtFile.Text) Then
            MsgBox("File Not Found")
            Exit Sub
        End If
        Dim tmp As String = IO.Path.GetTempFileName()
        Try
            IO.File.Copy(txtFile.Text, tmp, True)
            Dim n As Integer = New MM_N400.MMLogs().ExtractSN(tmp)
            sn = BitConverter.ToUInt32(BitConverter.GetBytes(n), 0)
        Catch ex As Exception
            IO.File.Delete(tmp)
            MsgBox(ex.Message)
            Exit Sub
        End Try
        filename = tmp
        moduleDownloadComplete = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
