Partial Class frmAlarmLogN400
    Inherits System.Windows.Forms.Form

    Public WithEvents ckACCCablePumpN As CheckBoxEx
    Public WithEvents ckDiaphragmFailureY As CheckBoxEx
    Public WithEvents ckDiaphragmFailureN As CheckBoxEx
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents LabelACCCable As System.Windows.Forms.Label
    Public WithEvents LabelDiaphragmFailure As System.Windows.Forms.Label
    Public WithEvents Frame1 As colorGroupBox
    Public WithEvents cmdNext As System.Windows.Forms.Button
    Public WithEvents cmdBack As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lblTo As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents lblFrom As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
End Class
