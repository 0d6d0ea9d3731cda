''' <summary>
''' Declares the download status form class, whose body adds no code of its own.
''' </summary>
Public Class frmDownloadStatus


End Class
