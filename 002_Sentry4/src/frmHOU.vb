' Shows events and their time periods in a list with summary labels and a close button. On load it
' sizes the two list columns and lines the labels up in rows. Label editing in the list is always
' cancelled.
Option Strict Off
Option Explicit On
Friend Class frmHOU
    Inherits System.Windows.Forms.Form

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub frmHOU_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        lvHOU.Columns.Add("Event")
        lvHOU.Columns.Add("Time Period")
        ' Initialize columns
        lvHOU.Columns(1).Width = TwipsToPixelsX(2160) ' Time
        ' The event column gets the list width less 2880 twips. For example, a 7200-twip list
        ' leaves 4320 twips.
        lvHOU.Columns(0).Width = TwipsToPixelsX(PixelsToTwipsX(lvHOU.Width) - 2880) ' Event

        ' place the other useful info strings at the bottom-right
        lblTotOdorantH.Top = TwipsToPixelsY(PixelsToTwipsY(cmdClose.Top) - PixelsToTwipsY(lblTotOdorant.Height) - 144)
        ' These share the row computed above, 144 twips plus one label height above the close
        ' button.
        lblTotOdorant.Top = lblTotOdorantH.Top
        lblHiInjRate.Top = lblTotOdorantH.Top
        lblHiInjRateH.Top = lblTotOdorantH.Top
        ' This second row keeps the average label's designer position.
        lblAvgInjRateH.Top = lblAvgInjRate.Top
        lblLoInjRate.Top = lblAvgInjRate.Top
        lblLoInjRateH.Top = lblAvgInjRate.Top

    End Sub

    Private Sub lvHOU_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles lvHOU.BeforeLabelEdit
        Dim Cancel As Boolean = eventArgs.CancelEdit

        ' Every edit is refused, so list entries stay read-only.
        Cancel = True

        eventArgs.CancelEdit = Cancel
    End Sub
End Class
