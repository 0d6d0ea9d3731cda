Option Strict Off
Option Explicit On
''' <summary>
''' Progress of a memory-module download over the unit link. DownloadMM (mdlComm) drives the bar
''' and closes the form; ReadMM counts retries and bad blocks on the two labels.
''' </summary>
Friend Class frmDownloadPrg
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' DownloadMM checks AssocData for "Abort" between blocks, so the download stops after the
	''' block in progress, closes its file and returns 3.
	''' </summary>
	Private Sub cmdAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbort.Click
		SetAssocData("Abort")
		cmdAbort.Enabled = False
	End Sub
End Class
