Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents lblModulePresentH As System.Windows.Forms.Label
    Public WithEvents lblRemoteInhibitH As System.Windows.Forms.Label
    Public WithEvents fraStats As System.Windows.Forms.Panel
    Public WithEvents fraCommView As colorGroupBox
    Public WithEvents cmdClearLog As System.Windows.Forms.Button
    Public WithEvents lvMonitoringLog As System.Windows.Forms.ListView
    Public WithEvents lblLogTo As System.Windows.Forms.Label
    Public WithEvents lblLogToH As System.Windows.Forms.Label
    Public WithEvents lblLogFrom As System.Windows.Forms.Label
    Public WithEvents lblLogFromH As System.Windows.Forms.Label
    Public WithEvents fraMonitoringView As colorGroupBox
    Public WithEvents lvEventLog As System.Windows.Forms.ListView
    Public WithEvents lblHiInjRate As System.Windows.Forms.Label
    Public WithEvents lblHiInjRateH As System.Windows.Forms.Label
    Public WithEvents lblLowInjRate As System.Windows.Forms.Label
    Public WithEvents lblLowInjRateH As System.Windows.Forms.Label
    Public WithEvents lblTotalOdorant As System.Windows.Forms.Label
    Public WithEvents lblTotalOdorantH As System.Windows.Forms.Label
    Public WithEvents lblAvgInjRate As System.Windows.Forms.Label
    Public WithEvents lblAvgInjRateH As System.Windows.Forms.Label
    Public WithEvents lblEventEnd As System.Windows.Forms.Label
    Public WithEvents lblEventEndH As System.Windows.Forms.Label
    Public WithEvents lblEventStart As System.Windows.Forms.Label
    Public WithEvents lblEventStartH As System.Windows.Forms.Label
    Public WithEvents lblAlarmCt As System.Windows.Forms.Label
    Public WithEvents lblAlarmCtH As System.Windows.Forms.Label
    Public WithEvents lblLogEnd As System.Windows.Forms.Label
    Public WithEvents lblLogEndH As System.Windows.Forms.Label
    Public WithEvents lblLogStart As System.Windows.Forms.Label
    Public WithEvents lblLogStartH As System.Windows.Forms.Label
    Public WithEvents lblSerNum As System.Windows.Forms.Label
    Public WithEvents lblSerNumH As System.Windows.Forms.Label
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Public WithEvents lblLocationH As System.Windows.Forms.Label
    Public WithEvents fraEventLogView As colorGroupBox
End Class
