Imports System.Text.RegularExpressions

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "status1"
    'Update status1 after it has been changed by another event
    Private Sub Status1_TextChanged(sender As Object, e As EventArgs) Handles Status1.TextChanged
        ' Each new status message is shown for five seconds before the summary replaces it. While
        ' an alarm is active the timer stays stopped, so the alarm messages remain on screen.
        TmrStatus.Stop()
        If alarmAct = True Then Exit Sub
        TmrStatus.Interval = 5000                                                                    'Set the timer interval to 5000 milliseconds
        TmrStatus.Start()
    End Sub

    'Update the status1 panel with the number of calls outstanding today and time of next call
    Private Sub TmrStatus_Tick(sender As Object, e As EventArgs) Handles TmrStatus.Tick
        'Call on the status1Update() sub to do the work
        TmrStatus.Stop()
        ' This is checked again because an alarm may have started during the five-second wait.
        If alarmAct = True Then Exit Sub
        status1Update()
        Exit Sub
    End Sub

    'Handles the updating of the status panel(status1)
    Private Sub status1Update()
        If StopAll Then
            Status1.Text = "All Alarms Disabled!"
        Else
            Dim plural As String = "s"                                                         'The ending that makes 'call' plural: call/calls
            ' The word "call" gets its "s" for every count except one.
            If tasks.Count.Equals(1) Then plural = String.Empty                                 'If there is only one call due today we don't add the "s" to call
            If tasks.Count.Equals(0) Then
                'No alarms due today
                Status1.Text = "No calls scheduled today"
            Else
                ' tasks(0) is taken as the next call, so the view must be sorted by Time in
                ' ascending order. The result reads, for example, "3 calls today. Next call time
                ' 7:05 AM".
                Status1.Text = tasks.Count.ToString & " call" & plural & " today. Next call time " _
                    & Format(tasks(0).Item("Time"), "h:mm tt")                                  'Set the text to reflect the number of calls and time of next call
            End If
        End If
        Exit Sub
    End Sub
#End Region

#Region "Set Alarm Form"

    'Update dates
    Private Sub DTPStart_ValueChanged(sender As Object, e As EventArgs) Handles DTPStart.ValueChanged
        DTPStop.MinDate = DTPStart.Value                                                             'Set the mindate for DTPStop to the value now chosen for DTPStart - this prevents 'illegal' date selections ie. end before start date
    End Sub

    'Display extra alarm options when more is selected
    Private Sub ChkMore_CheckedChanged(sender As Object, e As EventArgs) Handles ChkMore.CheckedChanged
        If ChkMore.Checked = True Then
            'Display extra options in the setAlarm form
            Me.Height = MidWin                                                                                      'Change main form height to display extra options
            BtnAccept.Location = New Point(65, 152)                                                                 'Set new location for accept button
            BtnReset.Location = New Point(142, 152)                                                                 'Set new location for reset button
            PBAlarm.Location = New Point(9, 152)                                                                    'Set new location for alarm icon
            ChkRepeat.Visible = True                                                                                'Display extra options
            ChkTime.Visible = True                                                                                  'Display extra options
            BtnAudio.Visible = True                                                                                 'Display extra options
            ChkMore.Text = "Less..."                                                                                'Adjust display
            ToolTipMain.SetToolTip(ChkMore, "Select to reduce alarm options")                                       'Update the tooltip for this control
            ChkTime.Enabled = False                                                                                 'Only enable the choice of whether to use synthetic time if the user is using file audio. TTS audio always requires synthetic time
            BtnAudio.Enabled = False                                                                                'Only enable the btnAudio button if the user has selected audio type as file so we can choose the audio file to use
            ToolTipMain.SetToolTip(BtnAudio, "Select ""File"" audio type in program settings to enable")          'Set message to indicate that this button is not used by the type of audio system you have selected in your settings
            If sys(0) = "File" Then                                                                                 'Make sure we are using file audio type
                BtnAudio.Enabled = True                                                                             'Turn the audio file selection button on
                If String.IsNullOrEmpty(sys(1)) Then                                                                'If the registry contains no audio file name, open the file browser in the Resources subfolder
                    OFDAudio.InitialDirectory = appdata & "\Resources"
                Else
                    ' The file's folder, so "C:\Sounds\wake.wav" opens in "C:\Sounds".
                    OFDAudio.InitialDirectory = IO.Path.GetDirectoryName(sys(1))                                      'If there is a file name in the registry open the browser in the parent directory and set OFDAudio file name to
                    OFDAudio.FileName = sys(1)                                                                      'The file name obtained from the registry
                End If
                ToolTipMain.SetToolTip(BtnAudio, "Select audio file for this alarm")                                'The button can now be used to select an audio file for this alarm
                ' Only the exact text "Yes" ticks the box. Any other value leaves it unticked.
                If sys(6) = "Yes" Then ChkTime.Checked = True Else ChkTime.Checked = False                          'If synthetic time has been selected the checkbox will be checked off here
                ChkTime.Enabled = True                                                                              'Enable the checkbox that allows user to change whether synthetic time is or not read out during an alarm
            End If
        Else
            'Remove extra options
            ChkRepeat.Checked = False                                                                               'Ensure ChkRepeat is not checked off - DO NOT PUT INSIDE THE CHKREPEAT Sub - causes infinite loop
            ChkRepeat.Visible = False                                                                               'Hide controls
            ChkTime.Visible = False                                                                                 'Hide controls
            BtnAudio.Visible = False                                                                                'Hide controls
            Me.Height = MinWin                                                                                      'Change the height of the main form back to its original setting
            BtnAccept.Location = New Point(65, 123)                                                                 'Change location of accept button back to original
            BtnReset.Location = New Point(142, 123)                                                                 'Change location of reset button back to original
            PBAlarm.Location = New Point(9, 123)                                                                    'Change location of WAC bell back to original
            ChkMore.Text = "More..."                                                                                'Update tooltip to reflect what will happen if the checkbox is selected
            ToolTipMain.SetToolTip(ChkMore, "Select for more alarm options")
        End If
    End Sub


    'Alter alarm form for repeat option
    Private Sub ChkRepeat_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRepeat.CheckedChanged
        If ChkRepeat.Checked = True Then
            'Display extra options to select from a date range
            Me.Height = MaxWin                                                                                                                              'Change the form height to display extra options
            BtnAccept.Location = New Point(65, 244)                                                                                                         'Set new location for accept button
            BtnReset.Location = New Point(142, 244)                                                                                                         'Set new location for reset button allow for the new controls added to this form
            PBAlarm.Location = New Point(9, 244)                                                                                                            'Set new location for alarm icon 
            ToolTipMain.SetToolTip(LblDate, "Select start date for alarm")                                                                                  'Set message for the date label to reflect change of meaning
            ToolTipMain.SetToolTip(DTPStart, "Select start date for alarm")                                                                                 'Set message for the date label to reflect change of meaning
            ToolTipMain.SetToolTip(ChkRepeat, "Click for alarm to occur once only")                                                                         'Set messages for this checkbox and associated date label to indicated the change of meaning
            LblDate.Text = "From"                                                                                                                           'Change the meaning of the lbldate and associated date
            ' This 2-pixel shift is undone at the other branch. The handler only runs when the
            ' checked state actually changes, so the two shifts always alternate.
            LblDate.Location = New Point(LblDate.Location.X - 2, LblDate.Location.Y)                                                                        'Change location of this label so that it fits properly above the new control labels
            LblOn.Visible = True                                                                                                                            'Make new options visible
            LblUntil.Visible = True                                                                                                                         'Make new options visible
            ChkWeekdays.Visible = True                                                                                                                      'Make new options visible
            ChkWeekends.Visible = True                                                                                                                      'Make new options visible
            ChkMo.Visible = True                                                                                                                            'Make new options visible
            ChkTu.Visible = True                                                                                                                            'Make new options visible
            ChkWe.Visible = True                                                                                                                            'Make new options visible
            ChkTh.Visible = True                                                                                                                            'Make new options visible
            ChkFr.Visible = True                                                                                                                            'Make new options visible
            ChkSa.Visible = True                                                                                                                            'Make new options visible
            ChkSu.Visible = True                                                                                                                            'Make new options visible
            DTPStop.Visible = True                                                                                                                          'Make new options visible
            ' This is set again here because toggling Repeat does not raise DTPStart's
            ' ValueChanged.
            DTPStop.MinDate = DTPStart.Value                                                                                                                'Set the minimum date for the stop date to the start date
        Else
            'Remove extra options
            Me.Height = MidWin                                                                                                                              'Change main form height back to original setting
            BtnAccept.Location = New Point(65, 152)                                                                                                         'Set new location for accept button to allow for removal of controls 
            BtnReset.Location = New Point(142, 152)                                                                                                         'Set new location for reset button to allow for removal of controls 
            PBAlarm.Location = New Point(9, 152)                                                                                                            'Set new location for alarm icon to allow for removal of controls
            ToolTipMain.SetToolTip(LblDate, "Select date for alarm")                                                                                        'Update message for the date label as it will no longer be from/until but rather a single date
            ToolTipMain.SetToolTip(DTPStart, "Select date for alarm")                                                                                       'Update message for the date picker as its role has simplified
            ToolTipMain.SetToolTip(ChkRepeat, "Click to repeat alarm between two dates")                                                                    'Update message for this checkbox as its function will now alter if two dates are to be used to make it repeat
            LblDate.Text = "Date"                                                                                                                           'Change lblDate back to ""Date""
            LblDate.Location = New Point(LblDate.Location.X + 2, LblDate.Location.Y)                                                                        'Change the position of the label slightly back to the to original setting as we are now only using one date
            LblOn.Visible = False                                                                                                                           'Hide control
            LblUntil.Visible = False                                                                                                                        'Hide control
            ChkWeekdays.Visible = False                                                                                                                     'Hide control
            ChkWeekends.Visible = False                                                                                                                     'Hide control
            ChkMo.Visible = False                                                                                                                           'Hide control
            ChkTu.Visible = False                                                                                                                           'Hide control
            ChkWe.Visible = False                                                                                                                           'Hide control
            ChkTh.Visible = False                                                                                                                           'Hide control
            ChkFr.Visible = False                                                                                                                           'Hide control
            ChkSa.Visible = False                                                                                                                           'Hide control
            ChkSu.Visible = False                                                                                                                           'Hide control
            DTPStop.Visible = False                                                                                                                         'Hide control
        End If
    End Sub


    'Select/unselect Mon-Fri checkboxes
    Private Sub ChkWeekdays_CheckedChanged(sender As Object, e As EventArgs) Handles ChkWeekdays.CheckedChanged
        If ChkWeekdays.Checked Then
            'Select the entire group
            ToolTipMain.SetToolTip(ChkWeekdays, "Click to unselect all weekdays (Mo-Fr)")                                                                               'Change tooltip to reflect change of state of this control if clicked
            ' The days are ticked and disabled together, so no single weekday can be unticked
            ' while the group box is on.
            ChkMo.Checked = True                                                                                                                                        'Select and disable Monday checkbox
            ChkMo.Enabled = False
            ChkTu.Checked = True                                                                                                                                        'Select and disable Tuesday checkbox
            ChkTu.Enabled = False
            ChkWe.Checked = True                                                                                                                                        'Select and disable Wednesday checkbox
            ChkWe.Enabled = False
            ChkTh.Checked = True                                                                                                                                        'Select and disable Thursday checkbox
            ChkTh.Enabled = False
            ChkFr.Checked = True                                                                                                                                        'Select and disable Friday checkbox
            ChkFr.Enabled = False
        Else
            'Unselect the entire group
            ToolTipMain.SetToolTip(ChkWeekdays, "Click to select all weekdays (Mo-Fr)")                                                                                 'Change tooltip to reflect change of state of this control if clicked
            ' Unchecking the group clears all five days, including any that were ticked one by one
            ' before the group was used.
            ChkMo.Checked = False                                                                                                                                       'Unselect and enable Monday checkbox
            ChkMo.Enabled = True
            ChkTu.Checked = False                                                                                                                                       'Unselect and enable Tuesday checkbox
            ChkTu.Enabled = True
            ChkWe.Checked = False                                                                                                                                       'Unselect and enable Wednesday checkbox
            ChkWe.Enabled = True
            ChkTh.Checked = False                                                                                                                                       'Unselect and enable Thursday checkbox
            ChkTh.Enabled = True
            ChkFr.Checked = False                                                                                                                                       'Unselect and enable Friday checkbox
            ChkFr.Enabled = True
        End If
    End Sub


    'Select/unselect Sat-Sun checkboxes
    Private Sub ChkWeekends_CheckedChanged(sender As Object, e As EventArgs) Handles ChkWeekends.CheckedChanged
        If ChkWeekends.Checked Then
            'Select both weekend checkboxes
            ToolTipMain.SetToolTip(ChkWeekends, "Click to unselect weekends (Sa-Su)")                                                                                   'Change tooltip to reflect change of state of this control if clicked
            ChkSa.Checked = True
            ChkSa.Enabled = False
            ChkSu.Checked = True
            ChkSu.Enabled = False
        Else
            'Unselect both weekend checkboxes
            ToolTipMain.SetToolTip(ChkWeekends, "Click to select weekends (Sa-Su)")                                                                                 'Change tooltip to reflect change of state of this control if clicked
            ChkSa.Checked = False
            ChkSa.Enabled = True
            ChkSu.Checked = False
            ChkSu.Enabled = True
        End If
    End Sub

    'Reset the setAlarm form
    Private Sub BtnReset_Click(sender As Object, e As EventArgs) Handles BtnReset.Click
        Reset_Form()
    End Sub

    'Choose the audio file for this alarm; Set_Alarm stores OFDAudio.FileName in the Audio column
    Private Sub BtnAudio_Click(sender As Object, e As EventArgs) Handles BtnAudio.Click
        OFDAudio.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns every control to its first-load state. Unchecking ChkMore also unchecks ChkRepeat,
    ''' which hides the date range and day controls.
    ''' </summary>
    Protected Friend Sub Reset_Form()
        ChkMore.Checked = False                                                                                                                                         'Reset all controls as if form was first loaded
        ' The group boxes are cleared before the single days so that the days are enabled again.
        ' The lines that follow then clear any days that were ticked individually.
        ChkWeekdays.Checked = False
        ChkWeekends.Checked = False
        CmbRoom.SelectedIndex = -1
        CmbHour.SelectedIndex = -1
        CmbMinute.SelectedIndex = -1
        RadAM.Checked = True
        RadPM.Checked = False
        ' DTPStart is set before DTPStop so that DTPStop.MinDate, which follows DTPStart, can drop
        ' back to today first. The picker refuses a DTPStop value below its MinDate, so setting
        ' DTPStop to today while the old start date is later would fail.
        DTPStart.Value = Today
        DTPStop.Value = Today
        ChkMo.Checked = False
        ChkTu.Checked = False
        ChkWe.Checked = False
        ChkTh.Checked = False
        ChkFr.Checked = False
        ChkSa.Checked = False
        ChkSu.Checked = False
        ' The tooltips are set here as well because the group handlers don't run when a group box
        ' is already unchecked.
        ToolTipMain.SetToolTip(ChkWeekdays, "Click to select all weekdays (Mo-Fr)")
        ToolTipMain.SetToolTip(ChkWeekends, "Click to select weekends (Sa-Su)")
        CmbRoom.Focus()
    End Sub

    'Set alarm call times when button select is clicked
    Private Sub BtnAccept_Click(sender As Object, e As EventArgs) Handles BtnAccept.Click
        Dim check As Boolean = False                                                                                                                                    'Boolean variable declared and set to false - will be used as a flag for validating selected days
#Region "Validation"
        'Check that a room and a time have been chosen
        If CmbRoom.SelectedIndex <> -1 And CmbHour.SelectedIndex <> -1 And CmbMinute.SelectedIndex <> -1 Then
            If ChkRepeat.Checked Then
                'User has selected two dates in the date picker controls to make the alarm repeat between two dates

                'There is no sense to have a repeat option if start and end dates are the same, so show an error message
                If DTPStart.Value = DTPStop.Value Then
                    MessageBox.Show("Repeat selected but start and end dates match", "Error")                                                                               'Display error message
                    ChkRepeat.Focus()                                                                                                                                       'Set focus on ChkRepeat to indicate where the error is
                    Exit Sub
                End If

                'Validate checkbox selection
                'If start date is today and time has already passed - only allow selection from remaining days
                If DTPStart.Value = Today.Date Then
                    ' With a range of seven days or more, today's weekday comes round again inside
                    ' the range, so the current day's time needn't be checked.
                    If DateDiff(DateInterval.Day, DTPStart.Value, DTPStop.Value) < 7 Then
                        'Make sure start day (current) 
                        Select Case Weekday(Today)
                            Case 1
                                'Today is Sunday. Check DTPStart to recognize whether it has been changed and redefined this weeks sunday to be in the future
                                If Not ChkMo.Checked And Not ChkTu.Checked And Not ChkWe.Checked And Not ChkTh.Checked And Not ChkFr.Checked And Not ChkSa.Checked And ChkSu.Checked Then
                                    If inFuture() = False Then
                                        MessageBox.Show("Alarm time has passed!", "Error")
                                        Exit Sub
                                    End If
                                End If
                            Case 2
                                'Today is Monday. Check DTPStart to recognize whether it has been changed and redefined this weeks Monday to be in the future
                                If ChkMo.Checked And Not ChkTu.Checked And Not ChkWe.Checked And Not ChkTh.Checked And Not ChkFr.Checked And Not ChkSa.Checked And Not ChkSu.Checked Then
                                    If inFuture() = False Then
                                        MessageBox.Show("Alarm time has passed!", "Error")
                                        Exit Sub
                                    End If
                                End If
                            Case 3
                                'Today is Tuesday. Check DTPStart to recognize whether it has been changed and redefined this weeks Tuesday to be in the future
                                If Not ChkMo.Checked And ChkTu.Checked And Not ChkWe.Checked And Not ChkTh.Checked And Not ChkFr.Checked And Not ChkSa.Checked And Not ChkSu.Checked Then
                                    If inFuture() = False Then
                                        MessageBox.Show("Alarm time has passed!", "Error")
                                        Exit Sub
                                    End If
                                End If
                            Case 4
                                'Today is Wednesday. Check DTPStart to recognize whether it has been changed and redefined this weeks Wednesday to be in the future
                                If Not ChkMo.Checked And Not ChkTu.Checked And ChkWe.Checked And Not ChkTh.Checked And Not ChkFr.Checked And Not ChkSa.Checked And Not ChkSu.Checked Then
                                    If inFuture() = False Then
                                        MessageBox.Show("Alarm time has passed!", "Error")
                                        Exit Sub
                                    End If
                                End If
                            Case 5
                                'Today is Thursday. Check DTPStart to recognize whether it has been changed and redefined this weeks Thursday to be in the future
                                If Not ChkMo.Checked And Not ChkTu.Checked And Not ChkWe.Checked And ChkTh.Checked And Not ChkFr.Checked And Not ChkSa.Checked And Not ChkSu.Checked Then
                                    If inFuture() = False Then
                                        MessageBox.Show("Alarm time has passed!", "Error")
                                        Exit Sub
                                    End If
                                End If
                            Case 6
                                'Today is Friday. Check DTPStart to recognize whether it has been changed and redefined this weeks Friday to be in the future
                                If Not ChkMo.Checked And Not ChkTu.Checked And Not ChkWe.Checked And Not ChkTh.Checked And ChkFr.Checked And Not ChkSa.Checked And Not ChkSu.Checked Then
                                    If inFuture() = False Then
                                        MessageBox.Show("Alarm time has passed!", "Error")
                                        Exit Sub
                                    End If
                                End If
                            Case 7
                                'Today is Saturday. Check DTPStart to recognize whether it has been changed and redefined this weeks Saturday to be in the future
                                If Not ChkMo.Checked And Not ChkTu.Checked And Not ChkWe.Checked And Not ChkTh.Checked And Not ChkFr.Checked And ChkSa.Checked And Not ChkSu.Checked Then
                                    If inFuture() = False Then
                                        MessageBox.Show("Alarm time has passed!", "Error")
                                        Exit Sub
                                    End If
                                End If
                        End Select
                    End If
                End If

                'Validate checkbox selection
                'Error message if no checkboxes are checked
                If Not ChkMo.Checked And Not ChkTu.Checked And Not ChkWe.Checked And Not ChkTh.Checked And Not ChkFr.Checked And Not ChkSa.Checked And Not ChkSu.Checked Then
                    MessageBox.Show("Please select days for" & vbNewLine & "alarm to repeat on.", "Error")                                                              'Show error if no day is selected
                    ChkWeekdays.Focus()                                                                                                                                 'Set focus on the first control
                    Exit Sub                                                                                                                                            'Go back to the form to allow the user to select day(s)
                End If

                'Check that selected days occur between the two dates
                If ChkMo.Checked And findWeekDays(DTPStart.Text, DTPStop.Text, FirstDayOfWeek.Monday) Then
                    check = True                                                                                                                                        'User has selected a day in the order of days between the two dates so end check sub
                ElseIf ChkTu.Checked And findWeekDays(DTPStart.Text, DTPStop.Text, FirstDayOfWeek.Tuesday) Then
                    check = True
                ElseIf ChkWe.Checked And findWeekDays(DTPStart.Text, DTPStop.Text, FirstDayOfWeek.Wednesday) Then
                    check = True
                ElseIf ChkTh.Checked And findWeekDays(DTPStart.Text, DTPStop.Text, FirstDayOfWeek.Thursday) Then
                    check = True
                ElseIf ChkFr.Checked And findWeekDays(DTPStart.Text, DTPStop.Text, FirstDayOfWeek.Friday) Then
                    check = True
                ElseIf ChkSa.Checked And findWeekDays(DTPStart.Text, DTPStop.Text, FirstDayOfWeek.Saturday) Then
                    check = True
                ElseIf ChkSu.Checked And findWeekDays(DTPStart.Text, DTPStop.Text, FirstDayOfWeek.Sunday) Then
                    check = True
                End If
                If check = False Then
                    MessageBox.Show("Selected days do not occur between" & vbNewLine & DTPStart.Text & " and " & DTPStop.Text, "Error")                                              'Show error if user chooses illegal combination of dates and days
                    ChkWeekdays.Focus()                                                                                                                                 'Set focus on the first control
                    Exit Sub                                                                                                                                            'Go back to the form to allow the user to select day(s)
                End If
#End Region
                'Validation passed - call Set_Alarm sub for repeating events
                Set_Alarm()
                ' Setting the status text starts the five-second timer, after which the summary of
                ' today's calls returns.
                Status1.Text = "Alarm set!"

            Else
                'User has only selected one date in the date picker to make a single date alarm
                If inFuture() = True Then
                    Set_Alarm()                                                                                                                                         'Call Sub to write data to alarmEvents DataTable indicating a single date or repeating alarm and write to the xml datafile
                    Status1.Text = "Alarm set!"
                Else
                    'Alarm time has passed - show error
                    MessageBox.Show("Alarm time has passed!", "Error")
                    CmbHour.Focus()
                End If
            End If
        Else
            'Room and or time have not been selected
            MessageBox.Show("Please select both room" & vbNewLine & "and time for alarm call.", "Error")
            If CmbRoom.SelectedIndex = -1 Then
                CmbRoom.Focus()
            ElseIf CmbHour.SelectedIndex = -1 Then
                CmbHour.Focus()
            Else
                CmbMinute.Focus()
            End If
        End If
    End Sub

    Private Sub Set_Alarm()
        'Read time from the set alarm form and construct time String to enter into the DataTable

        'Is the Time AM or PM
        Dim AMPM As String = "AM"
        If RadPM.Checked = True Then AMPM = "PM"

        'Use SetAlarm form entries to create a suitable enddate for a single date alarm
        Dim singleEndDate As Date = DateAdd(DateInterval.Hour, 1, Date.Parse(DTPStart.Text & " " & CmbHour.Text & ":" & CmbMinute.Text & ":00" & AMPM))
        Dim selectedDays As String = String.Empty
        Dim selectedStartDate As Date = Date.Parse(DTPStart.Text & " " & CmbHour.Text & ":" & CmbMinute.Text & ":00" & AMPM)
        ' The date part is fixed so that Time holds only the time of day. For example, 7:05 PM is
        ' stored as 19:05 on 1/1/0001. The "1/1" reads the same whether the culture puts month or
        ' day first.
        Dim selectedTime As Date = Date.Parse("1/1/0001 " & CmbHour.Text & ":" & CmbMinute.Text & ":00" & AMPM)

        'Check if the Repeat checkbox is checked (user has selected a date range to use with repeating events)
        If ChkRepeat.Checked Then

            'User has selected to repeat alarm. Change end date to the end of the stop date.
            singleEndDate = DateAdd(DateInterval.Hour, 1, Date.Parse(DTPStop.Text & " " & CmbHour.Text & ":" & CmbMinute.Text & ":00" & AMPM))

            'Check which days are checked and construct a suitable string
            'Add spaces between days to make sure they don't merge
            Dim myStrBuilder As New Text.StringBuilder
            ' The days are appended in Sunday-to-Saturday order, each followed by a space. Monday
            ' plus Wednesday gives "Mo We ", with a trailing space.
            If ChkSu.Checked Then myStrBuilder.Append("Su ")                                        'Use a stringBuilder to create the string based on which boxes are checked
            If ChkMo.Checked Then myStrBuilder.Append("Mo ")
            If ChkTu.Checked Then myStrBuilder.Append("Tu ")
            If ChkWe.Checked Then myStrBuilder.Append("We ")
            If ChkTh.Checked Then myStrBuilder.Append("Th ")
            If ChkFr.Checked Then myStrBuilder.Append("Fr ")
            If ChkSa.Checked Then myStrBuilder.Append("Sa ")
            selectedDays = myStrBuilder.ToString                                                    'Convert stringBuilder to a normal string
        Else
            'User has not selected a date range - a single date alarm will be created
            selectedDays = DTPStart.Value.ToString("ddd", Globalization.CultureInfo.InvariantCulture).Remove(2, 1)   'Find the 3 letter day name for the selected date e.g. Monday = Mon then remove the extra "n" so that the title is two letters long so for Monday we have "Mo"
        End If
        'Selected days should look like: "Su Mo Tu " 

        Dim myEvent As DataRow = alarmEvents.NewRow                                                                                     'Create the new event row
        myEvent.Item("Room") = CmbRoom.SelectedItem                                                                                     'Enter data into the new event row
        ' exts is indexed by the room's position, so it must list extensions in the same order as
        ' CmbRoom's items.
        myEvent.Item("Phone") = exts(CmbRoom.SelectedIndex)
        myEvent.Item("Time") = selectedTime
        myEvent.Item("Start Date") = selectedStartDate
        myEvent.Item("Days") = selectedDays
        myEvent.Item("End Date") = singleEndDate
        ' The ID is the current tick count as text, so each alarm created at a different moment
        ' gets a different ID.
        myEvent.Item("EventID") = Now.Ticks.ToString                                                                                    'Use a timestamp to create a unique ID for this event to allow for choosing the correct event when importing or deleting an event
        ' A new alarm starts with a retry count of 0. Set_Retry_Alarm stores its own count
        ' instead.
        myEvent.Item("Retry") = 0                                                                                                       'Set retry to 0 as this indicates a fresh event
        ' With More open, the per-alarm greeting checkbox and chosen file are used. Audio is left
        ' blank unless the audio type is "File".
        If ChkMore.Checked Then                                                                                                         'Show current setting of temporary synthetic time reading checkbox if user is utilising audio file option and wants to use it as default instead of the system setting
            If ChkTime.Checked Then myEvent.Item("Greeting") = "Yes" Else myEvent.Item("Greeting") = "No"
            If sys(0) = "File" Then myEvent.Item("Audio") = OFDAudio.FileName Else myEvent.Item("Audio") = String.Empty
        Else
            ' With More closed, the system greeting and audio settings are copied into the row.
            myEvent.Item("Greeting") = sys(6)                                                                                           'Use system defaults when the more extra settings are not selected
            myEvent.Item("Audio") = sys(1)
        End If
        'Write the data to the datafile 
        alarmEvents.Rows.Add(myEvent)                                                                                                   'Add the new event row to the EventsData datatable
        ' The whole table is rewritten to datfile each time, not just the new row.
        alarmEvents.WriteXml(datfile)                                                                                                   'Write the datatable to the datafile
        WriteLog(CmbRoom.SelectedItem.ToString, exts(CmbRoom.SelectedIndex),
                 FormatDateTime(selectedTime, DateFormat.LongTime), "Alarm Created: " & FormatDateTime(selectedStartDate, DateFormat.ShortDate) & " to " _
                 & FormatDateTime(singleEndDate, DateFormat.ShortDate) & " on days: " & selectedDays)                                   'Write to the log
        ' Reset_Form runs only after WriteLog has read CmbRoom.SelectedItem and SelectedIndex.
        ' Once the form is reset the index is -1, so reading them afterwards would give no room.
        Reset_Form()                                                                                                                    'Reset the form to the default state
        ' Today's list is not rebuilt while an alarm is in progress.
        If alarmAct = False Then Load_Today()
    End Sub

    'Constructs a test event with the current time and starts the alarm call straight away to test the WAC alarm function
    Private Sub Set_Test_Alarm()
        If alarmAct = True Then Exit Sub                                                                                               'Don't allow a test alarm if another alarm is in progress
        ' The name is made from the current second and millisecond, for example "Test Call
        ' ID:42.317".
        Dim TESTNAME As String = "Test Call ID:" & Now.Second.ToString & "." & Now.Millisecond.ToString                                                                                                  'Set the event values 
        ' The current time is formatted as text and then converted back, which drops the seconds.
        ' This gives the same 1/1/0001 time-only value that Set_Alarm stores.
        Dim TIMESELECTED As Date = Format(Date.Now, "h:mmtt")                                                          'Set the time of the test call to the current time
        Dim STARTDATE As Date = Date.Now                                                                              'Set start date to now
        Dim DAYS As String = Date.Today.ToString("ddd", Globalization.CultureInfo.InvariantCulture).Remove(2, 1)                                           'Find the day for date today so this alarm can start firing today instead of waiting until next week
        ' The test event ends six minutes after it is created.
        Dim ENDDATE As Date = Date.Now.AddMinutes(6)
        ' The workingdata slots follow the column order used in Set_Alarm: Room, Phone, Time,
        ' Start Date, Days, End Date, Retry, EventID, Greeting, Audio. The test event is placed
        ' only here; it is not added to alarmEvents or written to datfile.
        workingdata(0) = TESTNAME                                                                                                                                'NAME
        ' Test calls dial debugnum instead of a room extension.
        workingdata(1) = debugnum                                                                                                                               'Enter data into the workingdata() array
        workingdata(2) = TIMESELECTED
        workingdata(3) = STARTDATE
        workingdata(4) = DAYS
        workingdata(5) = ENDDATE
        workingdata(6) = 0
        workingdata(7) = Now.Ticks.ToString
        workingdata(8) = sys(6)
        workingdata(9) = sys(1)
        WriteLog(TESTNAME, debugnum, FormatDateTime(TIMESELECTED, DateFormat.LongTime), "Alarm Created: " & FormatDateTime(STARTDATE, DateFormat.ShortDate) & " to " _
                 & FormatDateTime(ENDDATE, DateFormat.ShortDate) & " on days: " & DAYS)                                         'Write to log
        Reset_Form()                                                                                              'Reset form to default state
        alarmActState(True)                                                                                                 'Activate alarm
        AlarmCall()                                                                                               'Call AlarmCall sub to start the event
    End Sub

    'Set a retry alarm call
    Private Sub Set_Retry_Alarm(ByRef mins As Integer, ByRef retries As Integer)
        ' The end is set 1.1 hours ahead, which is 66 minutes. A retry made at 10:00 gets an end
        ' of 11:06.
        Dim selectedEndDate As Date = DateTime.Now.AddHours(1.1)                                                            'For the end date we'll use just over an hour from now
        Dim selectedDays As String = String.Empty                                                                           'We don't need a day as the event is being done today now
        Dim selectedStartDate As Date = DateTime.Now
        ' The minutes are added to the current time, and the seconds are dropped by the "h:mmtt"
        ' format. At 7:58:40 with mins = 5 this gives 8:03 AM on 1/1/0001, matching how Set_Alarm
        ' stores Time.
        Dim selectedTime As Date = Format((DateTime.Now.AddMinutes(mins)), "h:mmtt")                                        'Calculate the new alarm time by adding the mins to the current time and formatting it
        selectedDays = Date.Today.ToString("ddd", Globalization.CultureInfo.InvariantCulture).Remove(2, 1)                                                              'Find the 3 letter day name for the selected date e.g. Monday = Mon then remove the extra "n" so that the title is two letters long so for Monday we have "Mo"
        Dim itemID As String = Now.Ticks.ToString
        Dim myEvent As DataRow = alarmEvents.NewRow                                                                         'Create the new event row
        ' The retry takes its room, phone, greeting and audio from the call just made. After a
        ' test call this means the test name and debugnum.
        myEvent.Item("Room") = workingdata(0)                                                                               'Enter data into the new event row
        myEvent.Item("Phone") = workingdata(1)
        myEvent.Item("Time") = selectedTime
        myEvent.Item("Start Date") = selectedStartDate
        myEvent.Item("Days") = selectedDays
        myEvent.Item("End Date") = selectedEndDate
        myEvent.Item("EventID") = itemID
        ' The retry count passed in is carried forward, unlike the 0 stored for a new alarm.
        myEvent.Item("Retry") = retries
        myEvent.Item("Greeting") = workingdata(8)
        myEvent.Item("Audio") = workingdata(9)
        'Write the data to the datafile 
        alarmEvents.Rows.Add(myEvent)                                                                                       'Add the retry event to EventsData datatable
        ' The same row is copied into the edit table and today's table, so the retry appears in
        ' the status count and in the list without a reload from the data file.
        EditalarmEvents.ImportRow(myEvent)
        todayEvents.ImportRow(myEvent)
        alarmEvents.WriteXml(datfile)                                                                                       'Write the datatable to the datafile
    End Sub

#End Region


    'Actually make the alarm call
    '######################################
#Region "Alarm Call"

    'Alarm call
    Private Sub Next_Alarm()
        ' TmrCOM is stopped first so that the retry-delay tick can't fire again while the hang-up
        ' is under way.
        TmrCOM.Stop()
        If StopAll Then Exit Sub
        'Check for pause
        Do While pause = True
            Application.DoEvents()
        Loop
        'Open com port if closed
        If Not SerialPort1.IsOpen Then
            Try
                SerialPort1.Open()
            Catch ex As Exception
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error opening serial port after alarm event: " & ex.Message & vbNewLine)
            End Try
        End If
        'Hang up if a call is in progress
        Try
            SerialPort1.WriteLine("H")
        Catch ex As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error on hangup after alarm event: " & ex.Message & vbNewLine)
        End Try
        'Set the com port timers for taking any extra action needed if hang up fails
        TmrCPC.Interval = 2000
        TmrCPC.Start()
        Exit Sub
    End Sub

    'Set up the com port and dial the phone number
    Private Sub AlarmCall()
        'Open the serial port
        If SerialPort1.IsOpen Then SerialPort1.Close()
        'Send the phone number to dial
        Try
            SerialPort1.Open()
            SerialPort1.DiscardInBuffer()                                           'Discard any data left in the com port to ensure we have a clean start
            SerialPort1.DiscardOutBuffer()
            ' Commas in the extension are passed to the device unchanged as dialing pauses. They
            ' are what the timeout below counts.
            SerialPort1.WriteLine("D," & workingdata(1))                            'Send the dial command
            Status1.Text = "Starting Alarm Call for " & workingdata(0)              'Display current room on the status bar
        Catch ex As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error when dialing: " & ex.Message & vbNewLine)
            WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Com error when dialing: " & ex.Message)
            Next_Alarm()                                                            'Hang up and return to normal functioning
            Exit Sub
        End Try
        'Wait for dialing to finish and good quality connection obtained - use a regex expression to find the number of commas in the phone number to add to a timeout value
        DialingCounter = 15                                                         'This counter is just for the dialing
        Dim count As Integer = Regex.Matches(workingdata(1), ",").Count             'Count the commas in the number to dial
        DialingCounter = DialingCounter + (count * 2)                               'Add two seconds timeout for each pause that is required to allow for a call
        TmrDialing.Start()
    End Sub

    'Check the progress of the dialing
    Private Sub TmrDialing_Tick(sender As Object, e As EventArgs) Handles TmrDialing.Tick
        'Wait for a response from the com Port
        TmrDialing.Stop()
        ' Reaching zero is handled before the port is read, so a reply that arrives on the last
        ' tick is not read.
        DialingCounter -= 1                                                         'Take one second off the dialing counter used to time out this call if no response is received

        'If we have timed out hang up and return to normal
        If DialingCounter.Equals(0) Then
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Timeout error after dialing" & vbNewLine)
            WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Timeout error after dialing")
            Next_Alarm()
            Exit Sub
        End If

        'If there are bytes to read call AlarmCall2
        If SerialPort1.BytesToRead > 0 Then
            AlarmCall2()
        Else
            TmrDialing.Start()
        End If
    End Sub

    'Continue setting up the alarm call
    Private Sub AlarmCall2()
        Try
            ' ReadLine throws a TimeoutException if no full line arrives within one second. The
            ' Catch below logs that as a dialing error and hangs up.
            SerialPort1.ReadTimeout = 1000                                      'Wait up to one second for a response
            Dim check As String = SerialPort1.ReadLine()
            ' Only a "K" reply changes the status text. Any other line still lets the call carry
            ' on to the "Q" step.
            If check = "K" Then
                Status1.Text = "Dialing... " & workingdata(1)                   'Show the number being dialed
            End If
        Catch ex As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error after dialing: " & ex.Message & vbNewLine)
            WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Com error after dialing: " & ex.Message)
            Next_Alarm()
            Exit Sub
        End Try
        'Get rid of the call progress message
        Try
            SerialPort1.WriteLine("Q")                                              'Clear call progress readout on the device
            ' The reply to "Q" is read and thrown away so it isn't taken as a response later. This
            ' read uses the one-second ReadTimeout set above.
            SerialPort1.ReadLine()
        Catch ex As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error clearing call progress: " & ex.Message & vbNewLine)
            WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Com error clearing call progress: " & ex.Message)
            Next_Alarm()
            Exit Sub
        End Try
        'Start the com and call progress checks
        TmrCOM.Interval = sys(3) * 1000 'Set the interval for the timer based on the retries delay value from the system 
        TmrCOM.Start()
        ' Call progress is checked every second, separately from the retry delay on TmrCOM.
        TmrCallProgress.Interval = 1000 'Set the interval for call progress checks to 1000 milliseconds
        TmrCallProgress.Start()
    End Sub

#End Region

End Class
