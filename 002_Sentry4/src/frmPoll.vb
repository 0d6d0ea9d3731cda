' Edits two poll schedules, rows 1 and 2, each made of an interval type, a count and a start time.
' The interval bar holds the type (0 to 4) directly. The count, time and date bars act as
' spinners: they rest at 2, and scrolling or an arrow key pushes them to 1 or 3. Their change
' routine then steps the stored value and resets the bar to 2, which redraws the text box; a bar
' at 0 shows Disabled. The caller stores values with SetPollInitValues and then calls
' InitializeForm to push them into the bars. Apply hands the Interval, IValue and StartTime arrays
' to frmCommConfig.WriteSettings, while Close sends -1, -1 and an empty string for both rows.
Option Strict Off
Option Explicit On

Friend Class frmPoll
	Inherits System.Windows.Forms.Form
	
	'------------------------------------------------------------------------------
	Private Interval(2) As Short 'Current Interval index setting for configuration
	'Value for the interval
	Private IValue(2) As Short 'Next Interval value setting for configuration
	'Start time for the interval
	Private StartTime(2) As String 'Next Start time value setting for configuration
	
	'------------------------------------------------------------------------------
	Private Loaded As Boolean
	
	''' <summary>
	''' Filled in frmPoll_Load. Element 0 repeats the row 1 control, so indexes 1 and 2 match the
	''' control suffixes _1 and _2.
	''' </summary>
	Private txtDate() As System.Windows.Forms.TextBox
	Private txtInterval() As System.Windows.Forms.TextBox
	Private txtTime() As System.Windows.Forms.TextBox
	Private txtValue() As System.Windows.Forms.TextBox
	
	''' <summary>
	''' Passes each row's current type, count and packed start time to frmCommConfig, then closes.
	''' </summary>
	Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
		Dim Index As Short
		
		For Index = 1 To 2
			frmCommConfig.WriteSettings(Index, Interval(Index), IValue(Index), StartTime(Index))
		Next 
		
		Me.Close()
	End Sub
	
	
	''' <summary>
	''' Unlike Apply, this sends -1, -1 and an empty string for both rows instead of the edited
	''' values.
	''' </summary>
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Dim Index As Short
		
		For Index = 1 To 2
			frmCommConfig.WriteSettings(Index, -1, -1, "")
		Next 
		
		Me.Close()
	End Sub
	
	''' <summary>
	''' Maps the interval type to the label shown in txtInterval. Any value outside 0 to 4 shows
	''' Invalid!.
	''' </summary>
	Private Function ExtractIntervalText(ByRef Interval As Short) As String
		Select Case Interval
			Case 0
				ExtractIntervalText = "Disabled"
			Case 1
				ExtractIntervalText = "Hour(s)"
			Case 2
				ExtractIntervalText = "Day(s)"
			Case 3
				ExtractIntervalText = "Week(s)"
			Case 4
				ExtractIntervalText = "Month(s)"
			Case Else
				ExtractIntervalText = "Invalid!"
		End Select
	End Function
	
	''' <summary>
	''' Focus calls in the change routines check this flag. Setup that runs before the form is first
	''' activated therefore sets text but does not move focus.
	''' </summary>
	Private Sub frmPoll_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		Loaded = True
	End Sub
	
	''' <summary>
	''' frmCommConfig loads this form with Show before ShowDialog. Mono's ShowDialog disables every
	''' loaded form, this one included, so it is enabled again as the dialog appears.
	''' </summary>
	Private Sub frmPoll_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
		If Visible Then Enabled = True
	End Sub
	
	Private Sub frmPoll_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' The change routines index these arrays. They must exist before any bar value changes, so
		' the form has to be loaded before InitializeForm runs.
		txtDate = New System.Windows.Forms.TextBox(){Me._txtDate_1, Me._txtDate_1, Me._txtDate_2}
		txtInterval = New System.Windows.Forms.TextBox(){Me._txtInterval_1, Me._txtInterval_1, Me._txtInterval_2}
		txtTime = New System.Windows.Forms.TextBox(){Me._txtTime_1, Me._txtTime_1, Me._txtTime_2}
		txtValue = New System.Windows.Forms.TextBox(){Me._txtValue_1, Me._txtValue_1, Me._txtValue_2}
		
		Loaded = False
	End Sub
	
	Private Sub frmPoll_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		Dim Index As Short
		
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			For Index = 1 To 2
			Next 
		End If
	End Sub
	
	''' <summary>
	''' Selects the whole text when the box is entered, as every Enter handler does for its own box.
	''' </summary>
	Private Sub _txtDate_1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _txtDate_1.Enter
		Dim Index As Short = 1
		If Len(txtDate(Index).Text) > 0 Then
			txtDate(Index).SelectionStart = 0
			txtDate(Index).SelectionLength = Len(txtDate(Index).Text)
		End If
	End Sub
	
	Private Sub _txtDate_2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _txtDate_2.Enter
		Dim Index As Short = 2
		If Len(txtDate(Index).Text) > 0 Then
			txtDate(Index).SelectionStart = 0
			txtDate(Index).SelectionLength = Len(txtDate(Index).Text)
		End If
	End Sub
	
	''' <summary>
	''' Forwards the key with row 1's four bars. The _2 handler does the same with row 2's bars.
	''' </summary>
	Private Sub _txtDate_1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _txtDate_1.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Index As Short = 1
		txtDate_KeyDown(KeyCode, Index, Me._updnValue_1, Me._updnInterval_1, Me._updnDate_1, Me._updnTime_1)
	End Sub
	
	Private Sub _txtDate_2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _txtDate_2.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Index As Short = 2
		txtDate_KeyDown(KeyCode, Index, Me._updnValue_2, Me._updnInterval_2, Me._updnDate_2, Me._updnTime_2)
	End Sub
	
	''' <summary>
	''' Up sets the date bar to 3 and Down sets it to 1. The resulting ValueChanged runs
	''' updnDate_Change, which moves the start date one day later or earlier and puts the bar back
	''' at 2. Other keys are ignored.
	''' </summary>
	Private Sub txtDate_KeyDown(ByVal KeyCode As Short, ByVal Index As Short, ByRef updnValue As VScrollBar, ByRef updnInterval As VScrollBar, ByRef updnDate As VScrollBar, ByRef updnTime As VScrollBar)
		' Scroll up or down in month values
		If KeyCode = 38 Then 'Up
			updnDate.Value = 3
			txtDate(Index).Focus()
			KeyCode = 0
		ElseIf KeyCode = 40 Then  'Down
			updnDate.Value = 1
			txtDate(Index).Focus()
			KeyCode = 0
		Else
		End If
	End Sub
	
	''' <summary>
	''' Every typed character is replaced with Chr(0), marked handled and answered with a beep. The
	''' box can therefore be changed only through its scroll bar or the arrow keys.
	''' </summary>
	Private Sub _txtDate_2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtDate_2.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		Dim Index As Short = 2
		If True Then
			KeyAscii = 0
			Beep()
			e.KeyChar = Chr(KeyAscii)
			If KeyAscii = 0 Then
				e.Handled = True
			End If
		End If
	End Sub
	
	Private Sub _txtDate_1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtDate_1.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		Dim Index As Short = 1
		If True Then
			KeyAscii = 0
			Beep()
			e.KeyChar = Chr(KeyAscii)
			If KeyAscii = 0 Then
				e.Handled = True
			End If
		End If
	End Sub
	
	''' <summary>
	''' Row 1 key handler for the interval box; it forwards to txtInterval_KeyDown with row 1's
	''' bars.
	''' </summary>
	Private Sub _txtInterval_1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _txtInterval_1.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Index As Short = 1
		txtInterval_KeyDown(KeyCode, Index, Me._updnValue_1, Me._updnInterval_1, Me._updnDate_1, Me._updnTime_1)
	End Sub
	
	Private Sub _txtInterval_2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _txtInterval_2.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Index As Short = 2
		txtInterval_KeyDown(KeyCode, Index, Me._updnValue_2, Me._updnInterval_2, Me._updnDate_2, Me._updnTime_2)
	End Sub
	
	''' <summary>
	''' Unlike the spinner bars, the interval bar holds the type itself, so the arrows move it one
	''' step within its Minimum and Maximum. Each change raises ValueChanged and runs
	''' updnInterval_Change. At either limit it only beeps and keeps focus on the box.
	''' </summary>
	Private Sub txtInterval_KeyDown(ByVal KeyCode As Short, ByVal Index As Short, ByRef updnValue As VScrollBar, ByRef updnInterval As VScrollBar, ByRef updnDate As VScrollBar, ByRef updnTime As VScrollBar)
		' Scroll up or down in poll types
		If KeyCode = 38 Then 'Up
			If updnInterval.Value < updnInterval.Maximum Then
				updnInterval.Value = updnInterval.Value + 1
				txtInterval(Index).Focus()
			Else
				updnInterval.Value = updnInterval.Value
				Beep()
				txtInterval(Index).Focus()
			End If
			
			KeyCode = 0
		ElseIf KeyCode = 40 Then  'Down
			If updnInterval.Value > updnInterval.Minimum Then
				updnInterval.Value = updnInterval.Value - 1
				txtInterval(Index).Focus()
			Else
				updnInterval.Value = updnInterval.Value
				Beep()
				txtInterval(Index).Focus()
			End If
			
			KeyCode = 0
		Else
		End If
	End Sub
	
	Private Sub _txtTime_1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _txtTime_1.KeyDown
		Dim KeyCode As Short
		Dim Index As Short = 1
		' Errors raised anywhere in this handler, including inside the forwarded call, are passed
		' over and execution continues.
		On Error Resume Next
		Dim Shift As Short = CShort(e.Shift)
		KeyCode = e.KeyCode
		txtTime_KeyDown(KeyCode, Index, Me._updnValue_1, Me._updnInterval_1, Me._updnDate_1, Me._updnTime_1)
	End Sub
	
	Private Sub _txtTime_2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _txtTime_2.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Index As Short = 2
		txtTime_KeyDown(KeyCode, Index, Me._updnValue_2, Me._updnInterval_2, Me._updnDate_2, Me._updnTime_2)
	End Sub
	
	''' <summary>
	''' Same spinner scheme as the date box: Up pushes the time bar to 3 (five minutes later) and
	''' Down to 1 (five minutes earlier). updnTime_Change does the stepping.
	''' </summary>
	Private Sub txtTime_KeyDown(ByVal KeyCode As Short, ByVal Index As Short, ByRef updnValue As VScrollBar, ByRef updnInterval As VScrollBar, ByRef updnDate As VScrollBar, ByRef updnTime As VScrollBar)
		' Scroll up or down in day values
		If KeyCode = 38 Then 'Up
			updnTime.Value = 3
			txtTime(Index).Focus()
			KeyCode = 0
		ElseIf KeyCode = 40 Then  'Down
			updnTime.Value = 1
			txtTime(Index).Focus()
			KeyCode = 0
		Else
		End If
	End Sub
	
	Private Sub _txtValue_1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _txtValue_1.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Index As Short = 1
		txtValue_KeyDown(KeyCode, Index, Me._updnValue_1, Me._updnInterval_1, Me._updnDate_1, Me._updnTime_1)
	End Sub
	
	Private Sub _txtValue_2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _txtValue_2.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Index As Short = 2
		txtValue_KeyDown(KeyCode, Index, Me._updnValue_2, Me._updnInterval_2, Me._updnDate_2, Me._updnTime_2)
	End Sub
	
	''' <summary>
	''' Up pushes the count bar to 3 and Down to 1. updnValue_Change then adds or subtracts one
	''' within the type's limits.
	''' </summary>
	Private Sub txtValue_KeyDown(ByVal KeyCode As Short, ByVal Index As Short, ByRef updnValue As VScrollBar, ByRef updnInterval As VScrollBar, ByRef updnDate As VScrollBar, ByRef updnTime As VScrollBar)
		' Scroll up or down for Poll quantities
		If KeyCode = 38 Then 'Up
			updnValue.Value = 3
			txtValue(Index).Focus()
			KeyCode = 0
		ElseIf KeyCode = 40 Then  'Down
			updnValue.Value = 1
			txtValue(Index).Focus()
			KeyCode = 0
		Else
		End If
	End Sub
	
	''' <summary>
	''' Forwards the row 1 date bar's scroll to the shared routine, together with all four row 1
	''' bars.
	''' </summary>
	Private Sub _updnDate_1_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles _updnDate_1.Scroll
		Dim Index As Short = 1
		updnDate_Change(Index, Me._updnValue_1, Me._updnInterval_1, Me._updnDate_1, Me._updnTime_1)
	End Sub
	
	Private Sub _updnDate_2_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles _updnDate_2.Scroll
		Dim Index As Short = 2
		updnDate_Change(Index, Me._updnValue_2, Me._updnInterval_2, Me._updnDate_2, Me._updnTime_2)
	End Sub
	
	''' <summary>
	''' Value 0 shows Disabled and value 2 redraws the stored date. Values 1 and 3 move the date one
	''' day earlier or later, rewrite characters 3 to 6 of StartTime, and set the bar back to 2.
	''' That reset raises ValueChanged, which re-enters here at 2 and shows the new date.
	''' </summary>
	Private Sub updnDate_Change(ByVal Index As Short, ByRef updnValue As VScrollBar, ByRef updnInterval As VScrollBar, ByRef updnDate As VScrollBar, ByRef updnTime As VScrollBar)
		Dim SelectedDate As Date
		Dim tDate As String
		' Change the displayed next month
		' value for the selected poll interval
		If updnDate.Value = 0 Then
			' Reached when updnInterval_Change or InitializeForm sets the bar to 0 for a disabled
			' row.
			txtDate(Index).Text = "Disabled"
		ElseIf updnDate.Value = 2 Then
			' A month code of 0 means no start date has been packed yet.
			If Asc(Mid(StartTime(Index), 3, 1)) = 0 Then
				txtDate(Index).Text = "Disabled"
			Else
				' Rebuilds a month/day/year string from the codes. Codes 3, 9, 20 and 25 give
				' "3/9/" & "20" & "25" = "3/9/2025", which is then shown as 03/09/2025.
				tDate = CStr(Asc(Mid(StartTime(Index), 3, 1))) & "/" & CStr(Asc(Mid(StartTime(Index), 4, 1))) & "/"
				tDate = tDate & bralalixFormat(Asc(Mid(StartTime(Index), 5, 1)), "00") & bralalixFormat(Asc(Mid(StartTime(Index), 6, 1)), "00")
				txtDate(Index).Text = bralalixFormat(MM_N400.DateFix.CDate_US(tDate), "MM/dd/yyyy")
			End If
			' Keeps the whole date selected, matching what the Enter handler does.
			If Len(txtDate(Index).Text) > 0 Then
				txtDate(Index).SelectionStart = 0
				txtDate(Index).SelectionLength = Len(txtDate(Index).Text)
			End If
			If Loaded Then
				txtDate(Index).Focus()
			End If
		ElseIf updnDate.Value = 1 Then
			' Same rebuild as for display; the result is parsed so a day can be subtracted.
			tDate = CStr(Asc(Mid(StartTime(Index), 3, 1))) & "/" & CStr(Asc(Mid(StartTime(Index), 4, 1))) & "/"
			tDate = tDate & bralalixFormat(Asc(Mid(StartTime(Index), 5, 1)), "00") & bralalixFormat(Asc(Mid(StartTime(Index), 6, 1)), "00")
			SelectedDate = MM_N400.DateFix.CDate_US(tDate)
			' The date can go back only as far as today. Stepping down from today's date beeps and
			' leaves the date unchanged.
			If DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, SelectedDate) < DateAndTime.Today Then
				updnDate.Value = 2
				Beep()
			Else
				' For example, 03/09/2025 becomes 03/08/2025.
				SelectedDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, SelectedDate)
				tDate = bralalixFormat(SelectedDate, "MM/dd/yyyy")
				' Keeps the hour and minute codes and re-packs the date from the MM/dd/yyyy text.
				' "03/08/2025" gives Chr(3), Chr(8), Chr(20) and Chr(25).
				StartTime(Index) = bralalixLeft(StartTime(Index), 2)
				StartTime(Index) = StartTime(Index) & Chr(Val(bralalixLeft(tDate, 2))) & Chr(Val(Mid(tDate, 4, 2)))
				StartTime(Index) = StartTime(Index) & Chr(Val(Mid(tDate, 7, 2))) & Chr(Val(bralalixRight(tDate, 2)))
				' Resetting to 2 re-enters this routine through ValueChanged, which redraws the
				' text box.
				updnDate.Value = 2
			End If
		ElseIf updnDate.Value = 3 Then
			tDate = CStr(Asc(Mid(StartTime(Index), 3, 1))) & "/" & CStr(Asc(Mid(StartTime(Index), 4, 1))) & "/"
			tDate = tDate & bralalixFormat(Asc(Mid(StartTime(Index), 5, 1)), "00") & bralalixFormat(Asc(Mid(StartTime(Index), 6, 1)), "00")
			SelectedDate = MM_N400.DateFix.CDate_US(tDate)
			' Upper limit is one year from today. A step past today plus 365 days beeps and keeps
			' the current date.
			If DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, SelectedDate) > DateAndTime.Today.AddDays(365) Then
				updnDate.Value = 2
				Beep()
			Else
				' Moves one day later and re-packs characters 3 to 6 exactly as the step down
				' does.
				SelectedDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, SelectedDate)
				tDate = bralalixFormat(SelectedDate, "MM/dd/yyyy")
				StartTime(Index) = bralalixLeft(StartTime(Index), 2)
				StartTime(Index) = StartTime(Index) & Chr(Val(bralalixLeft(tDate, 2))) & Chr(Val(Mid(tDate, 4, 2)))
				StartTime(Index) = StartTime(Index) & Chr(Val(Mid(tDate, 7, 2))) & Chr(Val(bralalixRight(tDate, 2)))
				updnDate.Value = 2
			End If
		Else
		End If
	End Sub
	
	''' <summary>
	''' Both Scroll and ValueChanged of the row 1 interval bar lead here, so setting the bar in code
	''' also refreshes the row.
	''' </summary>
	Private Sub _updnInterval_1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles _updnInterval_1.Scroll, _updnInterval_1.ValueChanged
		Dim Index As Short = 1
		updnInterval_Change(Index, Me._updnValue_1, Me._updnInterval_1, Me._updnDate_1, Me._updnTime_1)
	End Sub
	
	Private Sub _updnInterval_2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles _updnInterval_2.Scroll, _updnInterval_2.ValueChanged
		Dim Index As Short = 2
		updnInterval_Change(Index, Me._updnValue_2, Me._updnInterval_2, Me._updnDate_2, Me._updnTime_2)
	End Sub
	
	''' <summary>
	''' Applies a new interval type to one row. Type 0 clears the row's count and start, sets every
	''' spinner to 0 so it shows Disabled, and disables their boxes. Types 1 to 4 enable the boxes
	''' and clamp the count to the type's range. If no start is packed yet, they also seed one at
	''' the next whole hour before setting the time and date bars to 2 to show it.
	''' </summary>
	Private Sub updnInterval_Change(ByVal Index As Short, ByRef updnValue As VScrollBar, ByRef updnInterval As VScrollBar, ByRef updnDate As VScrollBar, ByRef updnTime As VScrollBar)
		Dim DateStr As String
		Dim TimeStr As String
		' Change the displayed poll type for
		' the selected poll interval
		txtInterval(Index).Text = ExtractIntervalText(updnInterval.Value)
		If updnInterval.Value = 0 Then
			Interval(Index) = 0
			IValue(Index) = 0
			' Each bar is enabled only while its value is set to 0, then disabled again along with
			' its text box.
			updnValue.Enabled = True
            updnValue.Value = 0
			updnValue.Enabled = False
			txtValue(Index).Enabled = False
			' Six Chr(0) codes, so the month test elsewhere sees no start date.
			StartTime(Index) = ""
			Dim Loop9 As Short
			For Loop9 = 1 To 6
                StartTime(Index) = StartTime(Index) + ChrW(0)
            Next
            updnTime.Enabled = True
            updnTime.Value = 0
            updnTime.Enabled = False
            txtTime(Index).Enabled = False
            updnDate.Enabled = True
            updnDate.Value = 0
            updnDate.Enabled = False
            txtDate(Index).Enabled = False
            ' The type label is selected and focused only after activation, as in the other
            ' routines.
            If Loaded Then
                If Len(txtInterval(Index).Text) > 0 Then
                    txtInterval(Index).SelectionStart = 0
                    txtInterval(Index).SelectionLength = Len(txtInterval(Index).Text)
                End If
                txtInterval(Index).Focus()
            End If
        Else

            ' A non-zero type makes all three spinners and their boxes usable again.
            updnValue.Enabled = True
            txtValue(Index).Enabled = True
            updnTime.Enabled = True
            txtTime(Index).Enabled = True
            updnDate.Enabled = True
            txtDate(Index).Enabled = True
            ' The four cases are identical apart from the type passed to ValMin and ValMax.
            Select Case updnInterval.Value
                Case 1
                    ' Clamps a count carried over from another type. For example, a count of 30 in
                    ' days becomes 23 when switched to hours, and 6 when switched to months.
                    If IValue(Index) < ValMin(1) Then IValue(Index) = ValMin(1)
                    If IValue(Index) > ValMax(1) Then IValue(Index) = ValMax(1)
                    updnValue.Value = 2
                    ' First, enter current hour
                    If Asc(Mid(StartTime(Index), 3, 1)) = 0 Then
                        ' Seeds the start at the next whole hour. At 14:20 this gives "15:00" on
                        ' today's date. At 23:40, adding an hour gives "00:00", so the date is
                        ' taken from tomorrow instead.
                        TimeStr = bralalixFormat(DateAdd(Microsoft.VisualBasic.DateInterval.Hour, 1, DateAndTime.Now), "HH:00")
                        If bralalixLeft(TimeStr, 2) = "00" Then
                            DateStr = bralalixFormat(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, DateAndTime.Today), "MM/dd/yyyy")
                        Else
                            DateStr = bralalixFormat(DateAndTime.Today, "MM/dd/yyyy")
                        End If        ' Next, enter current date
                        ' Packs hour, minute, month, day and the two halves of the year. "15:00"
                        ' on "03/09/2025" gives codes 15, 0, 3, 9, 20 and 25.
                        StartTime(Index) = Chr(Val(bralalixLeft(TimeStr, 2))) & Chr(Val(bralalixRight(TimeStr, 2)))
                        StartTime(Index) = StartTime(Index) & Chr(Val(bralalixLeft(DateStr, 2))) & Chr(Val(Mid(DateStr, 4, 2)))
                        StartTime(Index) = StartTime(Index) & Chr(Val(Mid(DateStr, 7, 2))) & Chr(Val(bralalixRight(DateStr, 2)))
                    End If
                    ' Moving from 0 to 2 raises ValueChanged, which draws the packed time; the
                    ' next line does the same for the date.
                    updnTime.Value = 2        ' Set the Hour value
                    updnDate.Value = 2        ' Set the Day value
                    ' The type is recorded only after the count and start have been prepared for
                    ' it.
                    Interval(Index) = updnInterval.Value
                ' Days: same steps as hours, with a count range of 1 to 30.
                Case 2
                    If IValue(Index) < ValMin(2) Then IValue(Index) = ValMin(2)
                    If IValue(Index) > ValMax(2) Then IValue(Index) = ValMax(2)
                    updnValue.Value = 2
                    ' First, enter current hour
                    If Asc(Mid(StartTime(Index), 3, 1)) = 0 Then
                        TimeStr = bralalixFormat(DateAdd(Microsoft.VisualBasic.DateInterval.Hour, 1, DateAndTime.Now), "HH:00")
                        If bralalixLeft(TimeStr, 2) = "00" Then
                            DateStr = bralalixFormat(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, DateAndTime.Today), "MM/dd/yyyy")
                        Else
                            DateStr = bralalixFormat(DateAndTime.Today, "MM/dd/yyyy")
                        End If        ' Next, enter current date
                        StartTime(Index) = Chr(Val(bralalixLeft(TimeStr, 2))) & Chr(Val(bralalixRight(TimeStr, 2)))
                        StartTime(Index) = StartTime(Index) & Chr(Val(bralalixLeft(DateStr, 2))) & Chr(Val(Mid(DateStr, 4, 2)))
                        StartTime(Index) = StartTime(Index) & Chr(Val(Mid(DateStr, 7, 2))) & Chr(Val(bralalixRight(DateStr, 2)))
                    End If
                    updnTime.Value = 2        ' Set the Hour value
                    updnDate.Value = 2        ' Set the Day value
                    Interval(Index) = updnInterval.Value
                ' Weeks: same steps, with a count range of 1 to 26.
                Case 3
                    If IValue(Index) < ValMin(3) Then IValue(Index) = ValMin(3)
                    If IValue(Index) > ValMax(3) Then IValue(Index) = ValMax(3)
                    updnValue.Value = 2
                    ' First, enter current hour
                    If Asc(Mid(StartTime(Index), 3, 1)) = 0 Then
                        TimeStr = bralalixFormat(DateAdd(Microsoft.VisualBasic.DateInterval.Hour, 1, DateAndTime.Now), "HH:00")
                        If bralalixLeft(TimeStr, 2) = "00" Then
                            DateStr = bralalixFormat(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, DateAndTime.Today), "MM/dd/yyyy")
                        Else
                            DateStr = bralalixFormat(DateAndTime.Today, "MM/dd/yyyy")
                        End If        ' Next, enter current date
                        StartTime(Index) = Chr(Val(bralalixLeft(TimeStr, 2))) & Chr(Val(bralalixRight(TimeStr, 2)))
                        StartTime(Index) = StartTime(Index) & Chr(Val(bralalixLeft(DateStr, 2))) & Chr(Val(Mid(DateStr, 4, 2)))
                        StartTime(Index) = StartTime(Index) & Chr(Val(Mid(DateStr, 7, 2))) & Chr(Val(bralalixRight(DateStr, 2)))
                    End If
                    updnTime.Value = 2
                    updnDate.Value = 2
                    Interval(Index) = updnInterval.Value
                ' Months: same steps, with a count range of 1 to 6.
                Case 4
                    If IValue(Index) < ValMin(4) Then IValue(Index) = ValMin(4)
                    If IValue(Index) > ValMax(4) Then IValue(Index) = ValMax(4)
                    updnValue.Value = 2
                    ' First, enter current hour
                    If Asc(Mid(StartTime(Index), 3, 1)) = 0 Then
                        TimeStr = bralalixFormat(DateAdd(Microsoft.VisualBasic.DateInterval.Hour, 1, DateAndTime.Now), "HH:00")
                        If bralalixLeft(TimeStr, 2) = "00" Then
                            DateStr = bralalixFormat(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, DateAndTime.Today), "MM/dd/yyyy")
                        Else
                            DateStr = bralalixFormat(DateAndTime.Today, "MM/dd/yyyy")
                        End If        ' Next, enter current date
                        StartTime(Index) = Chr(Val(bralalixLeft(TimeStr, 2))) & Chr(Val(bralalixRight(TimeStr, 2)))
                        StartTime(Index) = StartTime(Index) & Chr(Val(bralalixLeft(DateStr, 2))) & Chr(Val(Mid(DateStr, 4, 2)))
                        StartTime(Index) = StartTime(Index) & Chr(Val(Mid(DateStr, 7, 2))) & Chr(Val(bralalixRight(DateStr, 2)))
                    End If
                    updnTime.Value = 2
                    updnDate.Value = 2        ' Set the Day value
                    Interval(Index) = updnInterval.Value
            End Select
            ' A count bar already at 2 raises no ValueChanged, so the clamped count is shown here.
            updnValue_Change(Index, updnValue, updnInterval)
            ' After activation, focus returns to the type box once the dependent boxes have been
            ' redrawn.
            If Loaded Then
                txtInterval(Index).Focus()
            End If
        End If
    End Sub
	
	''' <summary>
	''' Forwards the row 1 time bar's scroll. The time routine needs only the time bar, not the
	''' other bars.
	''' </summary>
	Private Sub _updnTime_1_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles _updnTime_1.Scroll
		Dim Index As Short = 1
		updnTime_Change(Index, Me._updnTime_1)
	End Sub
	
	Private Sub _updnTime_2_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles _updnTime_2.Scroll
		Dim Index As Short = 2
		updnTime_Change(Index, Me._updnTime_2)
	End Sub
	
	''' <summary>
	''' Value 0 shows Disabled and value 2 shows the packed hour and minute as HH:mm. Values 1 and 3
	''' move the time by five minutes and write back only characters 1 and 2, keeping the date
	''' codes. The bar then returns to 2, which redraws the box.
	''' </summary>
	Private Sub updnTime_Change(ByVal Index As Short, ByRef updnTime As VScrollBar)
        Dim SelectedTime As Date
        ' Change the displayed next day value
        ' for the selected poll interval
        If updnTime.Value = 0 Then
            txtTime(Index).Text = "Disabled"
        ElseIf updnTime.Value = 2 Then
            ' The time also shows Disabled while the month code is 0, so the time box follows the
            ' date's state.
            If Asc(Mid(StartTime(Index), 3, 1)) = 0 Then
                txtTime(Index).Text = "Disabled"
            Else
                ' Hour and minute codes are joined as "H:m". Codes 9 and 5 give "9:5", which is
                ' shown as 09:05.
                txtTime(Index).Text = bralalixFormat(MM_N400.DateFix.CDate_US(CStr(Asc(Mid(StartTime(Index), 1, 1))) & ":" & CStr(Asc(Mid(StartTime(Index), 2, 1)))), "HH:mm")
            End If
            If Len(txtTime(Index).Text) > 0 Then
                txtTime(Index).SelectionStart = 0
                txtTime(Index).SelectionLength = Len(txtTime(Index).Text)
            End If
            If Loaded Then
                txtTime(Index).Focus()
            End If
        Else
            If updnTime.Value = 1 Then
                ' Parses "H:m:00", formats it as HH:mm:ss and parses it again, producing a time to
                ' step from.
                SelectedTime = MM_N400.DateFix.CDate_US(bralalixFormat(MM_N400.DateFix.CDate_US(CStr(Asc(Mid(StartTime(Index), 1, 1))) & ":" & CStr(Asc(Mid(StartTime(Index), 2, 1))) & ":" & "00"), "HH:mm:ss"))

                ' From 00:00 to 00:04, stepping back adds 55 minutes instead, so 00:03 becomes
                ' 00:58 and the time stays in hour 0 without touching the date.
                If Val(bralalixLeft(bralalixFormat(SelectedTime, "HH:mm"), 2)) = 0 _
                And Val(bralalixRight(bralalixFormat(SelectedTime, "HH:mm"), 2)) < 5 Then
                    SelectedTime = SelectedTime.AddMinutes(55)
                Else
                    ' Normal step: for example, 14:05 becomes 14:00.
                    SelectedTime = SelectedTime.AddMinutes(-5)
                End If
                ' Re-packs the new hour and minute as codes and appends the untouched four date
                ' characters from position 3.
                StartTime(Index) = Chr(Val(bralalixLeft(bralalixFormat(SelectedTime, "HH:mm"), 2))) & Chr(Val(bralalixRight(bralalixFormat(SelectedTime, "HH:mm"), 2))) & Mid(StartTime(Index), 3, 4)
                ' The reset to 2 re-enters through ValueChanged and shows the new time.
                updnTime.Value = 2
            End If
            If updnTime.Value = 3 Then
                SelectedTime = MM_N400.DateFix.CDate_US(bralalixFormat(MM_N400.DateFix.CDate_US(CStr(Asc(Mid(StartTime(Index), 1, 1))) & ":" & CStr(Asc(Mid(StartTime(Index), 2, 1))) & ":" & "00"), "HH:mm:ss"))
                ' From 23:56 on, stepping forward subtracts 55 minutes instead, so 23:57 becomes
                ' 23:02.
                If Val(bralalixLeft(bralalixFormat(SelectedTime, "HH:mm"), 2)) = 23 _
                And Val(bralalixRight(bralalixFormat(SelectedTime, "HH:mm"), 2)) > 55 Then
                    SelectedTime = SelectedTime.AddMinutes(-55)
                Else
                    SelectedTime = SelectedTime.AddMinutes(5)
                End If
                ' Same re-pack as the step down, keeping characters 3 to 6.
                StartTime(Index) = Chr(Val(bralalixLeft(bralalixFormat(SelectedTime, "HH:mm"), 2))) & Chr(Val(bralalixRight(bralalixFormat(SelectedTime, "HH:mm"), 2))) & Mid(StartTime(Index), 3, 4)
                updnTime.Value = 2
            End If
        End If
    End Sub
	
	''' <summary>
	''' Forwards the row 2 count bar's scroll, together with the row's interval bar, which supplies
	''' the type for the limits.
	''' </summary>
	Private Sub _updnValue_2_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles _updnValue_2.Scroll
		Dim Index As Short = 2
		updnValue_Change(Index, Me._updnValue_2, Me._updnInterval_2)
	End Sub
	
	Private Sub _updnValue_1_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles _updnValue_1.Scroll
		Dim Index As Short = 1
		updnValue_Change(Index, Me._updnValue_1, Me._updnInterval_1)
	End Sub
	
	''' <summary>
	''' Value 0 shows Disabled and value 2 shows IValue. Values 1 and 3 change IValue by one within
	''' ValMin and ValMax of the row's type, beeping at either limit. The bar then goes back to 2,
	''' whose ValueChanged redraws the box.
	''' </summary>
	Private Sub updnValue_Change(ByVal Index As Short, ByRef updnValue As VScrollBar, ByRef updnInterval As VScrollBar)
		' Change the displayed next poll value
		' for the selected poll interval
		If updnValue.Value = 0 Then
			txtValue(Index).Text = "Disabled"
		ElseIf updnValue.Value = 2 Then
			' Format "0" prints the plain whole count, for example 12.
			txtValue(Index).Text = bralalixFormat(IValue(Index), "0")
			If Len(txtValue(Index).Text) > 0 Then
				txtValue(Index).SelectionStart = 0
				txtValue(Index).SelectionLength = Len(txtValue(Index).Text)
			End If
			If Loaded Then
				txtValue(Index).Focus()
			End If
		ElseIf updnValue.Value = 1 Then
			' With type 3 (weeks), a count of 1 cannot go lower because ValMin is 1, so the step
			' only beeps.
			If IValue(Index) - 1 < ValMin(updnInterval.Value) Then
				updnValue.Value = 2
				Beep()
			Else
				IValue(Index) = IValue(Index) - 1
				updnValue.Value = 2
			End If
		ElseIf updnValue.Value = 3 Then
			' With type 2 (days), 30 is the top; a further step up beeps and leaves the count at
			' 30.
			If IValue(Index) + 1 > ValMax(updnInterval.Value) Then
				updnValue.Value = 2
				Beep()
			Else
				IValue(Index) = IValue(Index) + 1
				updnValue.Value = 2
			End If
		Else
		End If
	End Sub
	
	''' <summary>
	''' Largest count per type: 23 hours, 30 days, 26 weeks or 6 months. Any other type, including
	''' 0, falls through and returns the Short default of 0.
	''' </summary>
	Public Function ValMax(ByRef IntervalType As Short) As Short
		Select Case IntervalType
			Case 1
				ValMax = 23
			Case 2
				ValMax = 30
			Case 3
				ValMax = 26
			Case 4
				ValMax = 6
		End Select
	End Function
	
	''' <summary>
	''' Smallest count is 1 for every type from 1 to 4. Other types return 0.
	''' </summary>
	Public Function ValMin(ByRef IntervalType As Short) As Short
		Select Case IntervalType
			Case 1
				ValMin = 1
			Case 2
				ValMin = 1
			Case 3
				ValMin = 1
			Case 4
				ValMin = 1
		End Select
	End Function
	
	''' <summary>
	''' Only stores the raw values for row Ix; nothing is shown until InitializeForm runs, so this
	''' call must come first.
	''' </summary>
	Public Sub SetPollInitValues(ByRef Ix As Short, ByRef Ivl As Short, ByRef IVal As Short, ByRef STime As String)
		Interval(Ix) = Ivl
		IValue(Ix) = IVal
		StartTime(Ix) = STime
	End Sub
	
	''' <summary>
	''' Pushes the stored values into the bars for both rows. A row of type 0 has its count cleared,
	''' its start reset to six zero codes and all four bars set to 0. Any other row sets only its
	''' interval bar and relies on that bar's ValueChanged to run updnInterval_Change, which clamps
	''' the count and draws the row.
	''' </summary>
	Public Sub InitializeForm()
		Dim Index As Short
		
		For Index = 1 To 2
			If Interval(Index) = 0 Then
				IValue(Index) = 0
				' Same six zero codes as updnInterval_Change uses for a disabled row.
				StartTime(Index) = ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0)
				Select Case Index
					Case 1
						Me._updnValue_1.Value = 0
						Me._updnTime_1.Value = 0
						Me._updnInterval_1.Value = 0
						Me._updnDate_1.Value = 0
					Case 2
						Me._updnValue_2.Value = 0
						Me._updnTime_2.Value = 0
						Me._updnInterval_2.Value = 0
						Me._updnDate_2.Value = 0
				End Select
			Else
				Select Case Index
					Case 1
						' The bar's ValueChanged runs updnInterval_Change for row 1; row 2 below
						' works the same way.
						Me._updnInterval_1.Value = Convert.ToInt16(Interval(Index))
					Case 2
						Me._updnInterval_2.Value = Convert.ToInt16(Interval(Index))
				End Select
			End If
		Next 
	End Sub
	
	''' <summary>
	''' Select-all on entry, matching the other boxes.
	''' </summary>
	Private Sub _txtInterval_1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _txtInterval_1.Enter
		Dim Index As Short = 1
		If Len(txtInterval(Index).Text) > 0 Then
			txtInterval(Index).SelectionStart = 0
			txtInterval(Index).SelectionLength = Len(txtInterval(Index).Text)
		End If
	End Sub
	
	''' <summary>
	''' Rejects typing as in the date boxes; each interval, time and count box below does the same.
	''' </summary>
	Private Sub _txtInterval_1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtInterval_1.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		Dim Index As Short = 1
		If True Then
			KeyAscii = 0
			Beep()
			e.KeyChar = Chr(KeyAscii)
			If KeyAscii = 0 Then
				e.Handled = True
			End If
		End If
	End Sub
	
	Private Sub _txtInterval_2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _txtInterval_2.Enter
		Dim Index As Short = 2
		If Len(txtInterval(Index).Text) > 0 Then
			txtInterval(Index).SelectionStart = 0
			txtInterval(Index).SelectionLength = Len(txtInterval(Index).Text)
		End If
	End Sub
	
	Private Sub _txtInterval_2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtInterval_2.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		Dim Index As Short = 2
		If True Then
			KeyAscii = 0
			Beep()
			e.KeyChar = Chr(KeyAscii)
			If KeyAscii = 0 Then
				e.Handled = True
			End If
		End If
	End Sub
	
	Private Sub _txtTime_1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _txtTime_1.Enter
		Dim Index As Short = 1
		If Len(txtTime(Index).Text) > 0 Then
			txtTime(Index).SelectionStart = 0
			txtTime(Index).SelectionLength = Len(txtTime(Index).Text)
		End If
	End Sub
	
	Private Sub _txtTime_1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtTime_1.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		Dim Index As Short = 1
		If True Then
			KeyAscii = 0
			Beep()
			e.KeyChar = Chr(KeyAscii)
			If KeyAscii = 0 Then
				e.Handled = True
			End If
		End If
	End Sub
	
	Private Sub _txtTime_2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _txtTime_2.Enter
		Dim Index As Short = 2
		If Len(txtTime(Index).Text) > 0 Then
			txtTime(Index).SelectionStart = 0
			txtTime(Index).SelectionLength = Len(txtTime(Index).Text)
		End If
	End Sub
	
	Private Sub _txtTime_2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtTime_2.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		Dim Index As Short = 2
		If True Then
			KeyAscii = 0
			Beep()
			e.KeyChar = Chr(KeyAscii)
			If KeyAscii = 0 Then
				e.Handled = True
			End If
		End If
	End Sub
	
	Private Sub _txtValue_1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _txtValue_1.Enter
		Dim Index As Short = 1
		If Len(txtValue(Index).Text) > 0 Then
			txtValue(Index).SelectionStart = 0
			txtValue(Index).SelectionLength = Len(txtValue(Index).Text)
		End If
	End Sub
	
	Private Sub _txtValue_1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtValue_1.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		Dim Index As Short = 1
		If True Then
			KeyAscii = 0
			Beep()
			e.KeyChar = Chr(KeyAscii)
			If KeyAscii = 0 Then
				e.Handled = True
			End If
		End If
	End Sub
	
	Private Sub _txtValue_2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _txtValue_2.Enter
		Dim Index As Short = 2
		If Len(txtValue(Index).Text) > 0 Then
			txtValue(Index).SelectionStart = 0
			txtValue(Index).SelectionLength = Len(txtValue(Index).Text)
		End If
	End Sub
	
	Private Sub _txtValue_2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtValue_2.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		Dim Index As Short = 2
		If True Then
			KeyAscii = 0
			Beep()
			e.KeyChar = Chr(KeyAscii)
			If KeyAscii = 0 Then
				e.Handled = True
			End If
		End If
	End Sub
	
	''' <summary>
	''' Setting the time bar in code, including the resets to 2, lands here and redraws the time.
	''' </summary>
	Private Sub _updnTime_1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _updnTime_1.ValueChanged
		Dim Index As Short = 1
		updnTime_Change(Index, Me._updnTime_1)
	End Sub
	
    ''' <summary>
    ''' Any text change re-runs the time routine for row 1, which rewrites the box from StartTime
    ''' when the bar is at 2.
    ''' </summary>
    Private Sub _txtTime_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtTime_1.TextChanged
        Dim Index As Short = 1
        updnTime_Change(Index, Me._updnTime_1)
    End Sub
	
    ''' <summary>
    ''' Re-runs the count routine, so the box follows IValue rather than the typed text.
    ''' </summary>
    Private Sub _txtValue_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtValue_1.TextChanged
        Dim Index As Short = 1
        updnValue_Change(Index, Me._updnValue_1, Me._updnInterval_1)
    End Sub
	
    Private Sub _updnValue_1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _updnValue_1.ValueChanged
        Dim Index As Short = 1
        updnValue_Change(Index, Me._updnValue_1, Me._updnInterval_1)
    End Sub
	
    ''' <summary>
    ''' Re-runs the date routine for row 1; at bar value 2 it rewrites the box from the packed date.
    ''' </summary>
    Private Sub _txtDate_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtDate_1.TextChanged
        Dim Index As Short = 1
        updnDate_Change(Index, Me._updnValue_1, Me._updnInterval_1, Me._updnDate_1, Me._updnTime_1)
    End Sub
	
    Private Sub _updnDate_1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _updnDate_1.ValueChanged
        Dim Index As Short = 1
        updnDate_Change(Index, Me._updnValue_1, Me._updnInterval_1, Me._updnDate_1, Me._updnTime_1)
    End Sub
	
    ''' <summary>
    ''' A change to the type label re-runs updnInterval_Change with the bar's current value.
    ''' </summary>
    Private Sub _txtInterval_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtInterval_1.TextChanged
        Dim Index As Short = 1
        updnInterval_Change(Index, Me._updnValue_1, Me._updnInterval_1, Me._updnDate_1, Me._updnTime_1)
    End Sub
	
    Private Sub _txtValue_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtValue_2.TextChanged
        Dim Index As Short = 2
        updnValue_Change(Index, Me._updnValue_2, Me._updnInterval_2)
    End Sub
	
    Private Sub _updnValue_2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _updnValue_2.ValueChanged
        Dim Index As Short = 2
        updnValue_Change(Index, Me._updnValue_2, Me._updnInterval_2)
    End Sub
	
    Private Sub _txtTime_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtTime_2.TextChanged
        Dim Index As Short = 2
        updnTime_Change(Index, Me._updnTime_2)
    End Sub
	
    Private Sub _updnTime_2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _updnTime_2.ValueChanged
        Dim Index As Short = 2
        updnTime_Change(Index, Me._updnTime_2)
    End Sub
	
    Private Sub _txtDate_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtDate_2.TextChanged
        Dim Index As Short = 2
        updnDate_Change(Index, Me._updnValue_2, Me._updnInterval_2, Me._updnDate_2, Me._updnTime_2)
    End Sub
	
    Private Sub _updnDate_2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _updnDate_2.ValueChanged
        Dim Index As Short = 2
        updnDate_Change(Index, Me._updnValue_2, Me._updnInterval_2, Me._updnDate_2, Me._updnTime_2)
    End Sub
	
    ''' <summary>
    ''' Row 2 counterpart of the row 1 handler: a label change re-applies the interval bar's current
    ''' type.
    ''' </summary>
    Private Sub _txtInterval_2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtInterval_2.TextChanged
        Dim Index As Short = 2
        updnInterval_Change(Index, Me._updnValue_2, Me._updnInterval_2, Me._updnDate_2, Me._updnTime_2)
    End Sub
End Class
