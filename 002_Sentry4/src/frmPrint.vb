' Print-options dialog: it lets the user choose between summary-only or full output and pick an
' installed font and size, then passes those choices to mdlLogs.PrintRecords. Initialize_Form must
' run before the dialog is shown, because it fills both lists and restores the last choices from
' OldFont and OldFontSize. For unit modes 3 and 4 it also shows Frame1 and resizes the layout. The
' selections are saved after a successful print and on every close, so they carry over to the next
' showing of the same instance.
Option Explicit On

Imports System.Windows.Forms
Imports System.ComponentModel


Friend Class frmPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Last chosen font name; empty means nothing was chosen yet, so Initialize_Form falls back to
    ''' "Microsoft Sans Serif".
    ''' </summary>
    Private OldFont As String = ""
    ''' <summary>
    ''' Last chosen point size; 0 means none yet, so Initialize_Form selects "8".
    ''' </summary>
    Private OldFontSize As Single = 0

#Region "Form Method Events"
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        Dim SummaryOnly As Boolean


        ' Summary-only output is requested only when optHOU is checked.
        If optHOU.Checked = True Then
            SummaryOnly = True
        Else
            SummaryOnly = False
        End If

        ' The font list is disabled only when no font families were found; in that case Nothing is
        ' passed for both font and size.
        If cbFont.Enabled = True Then
            PrintFont = cbFont.Text
            ' Val reads the leading number, so "12" becomes 12.0.
            PrintFontSize = CSng(Val(cbSize.Text))
            If Not mdlLogs.PrintRecords(SummaryOnly, cbFont.Text, cbSize.Text) Then
                ' On failure the method returns before saving and leaves the dialog open.
                MsgBox("An error occurred while printing.  The operation was aborted.")
                Exit Sub
            End If
        Else
            If Not mdlLogs.PrintRecords(SummaryOnly, Nothing, Nothing) Then
                MsgBox("An error occurred while printing.  The operation was aborted.")
                Exit Sub
            End If
        End If

        Save_User_Settings()
        Me.Close()
    End Sub
#End Region

#Region "Form Initialization -- populates the font list box"
    Public Sub Initialize_Form()
        Dim Count As Integer
        Dim intFontCount As Integer

        ' Store number of installed fonts in intFontCount
        ' Then make sure there is at least one.
        'FIX: Changed FontCount to Families.Length
        intFontCount = FontFamily.Families.Length
        If intFontCount > 0 Then
            ' Clear the list before filling it
            cbFont.Items.Clear()

            ' Read each font installed on the system, adding it to
            ' the list. Font names are read from FontFamily.Families (0 to
            ' intFontCount - 1)
            For Count = 0 To intFontCount - 1
                cbFont.Items.Add(FontFamily.Families(Count).Name)
            Next Count

            'FIX: Replace with list entries
            With cbSize
                ' A fixed set of sizes; stored sizes always come from these entries, so
                ' OldFontSize.ToString finds a match, for example 10 gives "10".
                .Items.Clear()
                .Items.Add("8")
                .Items.Add("9")
                .Items.Add("10")
                .Items.Add("11")
                .Items.Add("12")
                .Items.Add("14")
                .Items.Add("16")
            End With

        Else
            cbFont.Enabled = False
            cbSize.Enabled = False
        End If

        If OldFont = "" Then
            cbFont.SelectedIndex = cbFont.FindStringExact("Microsoft Sans Serif")
        Else
            cbFont.SelectedIndex = cbFont.FindStringExact(OldFont)
        End If
        ' FindStringExact returns -1 when the saved or default font is not installed; the first
        ' listed font is used then.
        If cbFont.SelectedIndex = -1 Then cbFont.SelectedIndex = 0
        ' OldFont is normalized to the exact text of the list entry.
        OldFont = CStr(cbFont.Items(cbFont.SelectedIndex))

        If OldFontSize = 0 Then
            cbSize.SelectedIndex = cbSize.FindStringExact("8")
        Else
            cbSize.SelectedIndex = cbSize.FindStringExact(OldFontSize.ToString)
        End If
        Single.TryParse(CStr(cbSize.Items(cbSize.SelectedIndex)), OldFontSize)

        ' File type 10 skips the unit-mode check.
        If curFileType <> 10 Then
            Select Case ExtractUnitMode(curFilename, curFileType)
                Case 3, 4
                    optDOU.Checked = True
                    Frame1.Visible = True
                    Frame2.Top = Frame1.Top
                    ' The buttons sit 252 twips below Frame2, and the form height adds a further
                    ' 504 twips below the buttons.
                    cmdPrint.Top = TwipsToPixelsY(PixelsToTwipsY(Frame2.Top) + PixelsToTwipsY(Frame2.Height) + 252)
                    cmdCancel.Top = cmdPrint.Top
                    Me.Height = TwipsToPixelsY(PixelsToTwipsY(cmdPrint.Top) + PixelsToTwipsY(cmdPrint.Height) + 252 + 252)
            End Select
        End If
    End Sub

#End Region

#Region "User Settings"
    'UPGRADE_WARNING: Event frmPrint.Closing may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub frmPrint_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' This runs on every close, including Cancel, so the current selection is kept.
        Call Save_User_Settings()
    End Sub

    Private Sub Save_User_Settings()
        OldFont = CStr(cbFont.Items(cbFont.SelectedIndex))
        Single.TryParse(CStr(cbSize.Items(cbSize.SelectedIndex)), OldFontSize)

    End Sub
#End Region

End Class
