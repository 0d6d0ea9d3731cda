' Declares a paired Y and N check box, with captions, for each alarm flag on the form, and handles
' the Back, Next and Close buttons. Back and Next change the displayed entry by passing the form's
' Back_Idx or Next_Idx to UpdateN400Details. Both indexes are read when the button is clicked, and
' an index of -1 leaves the current view unchanged.
Option Strict Off
Option Explicit On
Partial Friend Class frmAlarmLogN400
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Each flag has a Y box and an N box, for example ckDiffLOSY and ckDiffLOSN. They are declared
	''' WithEvents so the form can handle their events, and the Label fields hold the captions
	''' beside them.
	''' </summary>
	Public WithEvents ckDiffLOSN As CheckBoxEx
	Public WithEvents ckDiffLOSY As CheckBoxEx
	Public WithEvents Label47 As System.Windows.Forms.Label
	Public WithEvents Label50 As System.Windows.Forms.Label
	Public WithEvents ckPCBEEPROMY As CheckBoxEx
	Public WithEvents ckPCBEEPROMN As CheckBoxEx
	Public WithEvents Label49 As System.Windows.Forms.Label
	Public WithEvents ckParmSyncY As CheckBoxEx
	Public WithEvents ckParmSyncN As CheckBoxEx
	Public WithEvents Label48 As System.Windows.Forms.Label
	Public WithEvents ckPCBRTCCY As CheckBoxEx
	Public WithEvents ckPCBRTCCN As CheckBoxEx
	Public WithEvents Label51 As System.Windows.Forms.Label
	Public WithEvents Label52 As System.Windows.Forms.Label
	Public WithEvents ckFlowNoSignalNAY As CheckBoxEx
	Public WithEvents ckFlowNoSignalNAN As CheckBoxEx
	Public WithEvents Label53 As System.Windows.Forms.Label
	Public WithEvents ckOverFlowNAY As CheckBoxEx
	Public WithEvents ckOverFlowNAN As CheckBoxEx
	Public WithEvents Label54 As System.Windows.Forms.Label
	Public WithEvents ckPumpCapacityCtrlY As CheckBoxEx
	Public WithEvents ckPumpCapacityCtrlN As CheckBoxEx
	Public WithEvents Label56 As System.Windows.Forms.Label
	Public WithEvents ckPumpCapacityLoY As CheckBoxEx
	Public WithEvents ckPumpCapacityLoN As CheckBoxEx
	Public WithEvents Label55 As System.Windows.Forms.Label
	Public WithEvents ckPumpCapacityHiY As CheckBoxEx
	Public WithEvents ckPumpCapacityHiN As CheckBoxEx
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label57 As System.Windows.Forms.Label
	Public WithEvents Label58 As System.Windows.Forms.Label
	Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents Label59 As System.Windows.Forms.Label
	Public WithEvents Label41 As System.Windows.Forms.Label
	Public WithEvents Label60 As System.Windows.Forms.Label
	Public WithEvents ckTankLosN As CheckBoxEx
	Public WithEvents ckTankLosY As CheckBoxEx
	Public WithEvents Label61 As System.Windows.Forms.Label
	Public WithEvents Label62 As System.Windows.Forms.Label
	Public WithEvents Label63 As System.Windows.Forms.Label
	Public WithEvents ckTankLoN As CheckBoxEx
	Public WithEvents ckTankHiY As CheckBoxEx
	Public WithEvents ckTankLoY As CheckBoxEx
	Public WithEvents ckTankHiN As CheckBoxEx
#End Region 
	
	''' <summary>
	''' A Back_Idx of -1 marks that there is no earlier entry, so the click is ignored and
	''' UpdateN400Details is never called with -1.
	''' </summary>
	Private Sub cmdBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBack.Click
		If Back_Idx <> - 1 Then UpdateN400Details(Back_Idx)
	End Sub
	
	
	''' <summary>
	''' Closing goes through Me.Close, so the form's normal FormClosing and FormClosed events still
	''' run.
	''' </summary>
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Works like the Back handler: a Next_Idx of -1 means there is no later entry, so nothing is
	''' redisplayed.
	''' </summary>
	Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
		If Next_Idx <> - 1 Then UpdateN400Details(Next_Idx)
	End Sub
	
	
	Private Sub frmAlarmLogN400_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
	End Sub
End Class
