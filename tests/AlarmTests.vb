''' <summary>
''' Jobs 5, 6 and 8: setting alarms, the day's schedule, alarm calls through the PB-100's stand-in,
''' Stop Alarm and Disable / Enable All Alarms.
''' </summary>
Public Class AlarmTests

    Private Shared Function DeviceLogSince(ByVal mark As Long) As String()
        Return File.ReadAllText(DeviceLog).Substring(CInt(mark)).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Substring(20)).ToArray()
    End Function

    ''' <summary>
    ''' Schedules an alarm for this minute, lets Tmr5sec start the call and waits until it has ended.
    ''' </summary>
    Private Shared Function CallNow(ByVal room As String, Optional ByVal retry As Integer = 0, Optional ByVal audio As String = "") As String()
        ' The mark is taken before the alarm exists, so only the commands of this call come back.
        Dim mark As Long = New FileInfo(DeviceLog).Length
        AddAlarm(room, Now, retry, audio)
        Main.Load_Today()
        ' The first wait proves the call began; without it, the second wait would pass at once if
        ' alarmAct never rose.
        Assert.True(WaitFor(Function() Main.alarmAct, 10))
        Assert.True(WaitFor(Function() Not Main.alarmAct, 40))
        Return DeviceLogSince(mark)
    End Function

    <Fact>
    Public Sub ApplyStoresAOneOffAlarmAndLogsAlarmCreated()
        OnUI(Sub()
                 Fresh()
                 Dim day As Date = Today.AddDays(1)
                 ' 7 PM with minute "05" must come back as 19:05, and Apply must clear the form
                 ' afterwards, which the SelectedIndex of -1 checks.
                 Main.CmbRoom.SelectedItem = "202"
                 Main.CmbHour.SelectedItem = "7"
                 Main.CmbMinute.SelectedItem = "05"
                 Main.RadPM.Checked = True
                 Main.DTPStart.Value = day
                 Main.BtnAccept.PerformClick()
                 Assert.Equal("Alarm set!", Main.Status1.Text)
                 Assert.Equal(-1, Main.CmbRoom.SelectedIndex)
                 Dim saved As New DataSet
                 saved.ReadXml(Main.datfile)
                 Dim row As DataRow = saved.Tables(0).Rows.Cast(Of DataRow).Single()
                 Assert.Equal("202", row("Room"))
                 Assert.Equal("202", row("Phone"))
                 Assert.Equal(New TimeSpan(19, 5, 0), Date.Parse(CStr(row("Time"))).TimeOfDay)
                 ' With no repeat, Days holds the start day's abbreviation with its third letter
                 ' removed, e.g. "Wed" becomes "Wd"; the End Date is one hour after the start,
                 ' 19:05 to 20:05.
                 Assert.Equal(day.ToString("ddd").Remove(2, 1), row("Days"))
                 Assert.Equal(day.AddHours(19).AddMinutes(5), Date.Parse(CStr(row("Start Date"))))
                 Assert.Equal(day.AddHours(20).AddMinutes(5), Date.Parse(CStr(row("End Date"))))
                 Assert.Contains(vbTab & "202" & vbTab & "202" & vbTab, ActivityLog().Split(ControlChars.Lf).Last(Function(l) l.Contains("Alarm Created: ")))
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplyRefusesNoRoomOrTimeNoDaysDaysOutsideTheRangeAndAPassedTime()
        OnUI(Sub()
                 Fresh()
                 Dim tomorrow As Date = Today.AddDays(1)
                 ' The boxes run from Sunday, so indexing by DayOfWeek (Sunday = 0) picks the box
                 ' for that weekday.
                 Dim days As CheckBox() = {Main.ChkSu, Main.ChkMo, Main.ChkTu, Main.ChkWe, Main.ChkTh, Main.ChkFr, Main.ChkSa}
                 Using answer As New DialogAnswer(DialogResult.OK)
                     Main.BtnAccept.PerformClick()
                     Assert.Contains("Please select both room", answer.Shown.Last())

                     Main.CmbRoom.SelectedItem = "201"
                     Main.CmbHour.SelectedItem = "6"
                     Main.CmbMinute.SelectedItem = "30"
                     Main.ChkMore.Checked = True
                     Main.ChkRepeat.Checked = True
                     Main.DTPStart.Value = tomorrow
                     Main.DTPStop.Value = tomorrow.AddDays(3)
                     Main.BtnAccept.PerformClick()
                     Assert.Contains("Please select days for", answer.Shown.Last())

                     ' The range now covers only tomorrow and the day after, so tomorrow+3's
                     ' weekday, e.g. Thursday when tomorrow is Monday, falls outside it.
                     Main.DTPStop.Value = tomorrow.AddDays(1)
                     days(CInt(tomorrow.AddDays(3).DayOfWeek)).Checked = True
                     Main.BtnAccept.PerformClick()
                     Assert.Contains("Selected days do not occur between", answer.Shown.Last())

                     Main.BtnReset.PerformClick()
                     Main.CmbRoom.SelectedItem = "201"
                     Main.CmbHour.SelectedItem = "12"
                     Main.CmbMinute.SelectedItem = "00"
                     Main.BtnAccept.PerformClick()
                     Assert.Contains("Alarm time has passed!", answer.Shown.Last())
                     ' Each of the four refusals shows exactly one dialog, and none of them may
                     ' store a row.
                     Assert.Equal(4, answer.Shown.Count)
                 End Using
                 Assert.Equal(0, Main.alarmEvents.Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub LoadTodayTakesTodaysAlarmsAndRemovesExpiredOnes()
        OnUI(Sub()
                 Fresh()
                 ' Only the time of day is used; 23:59 stays ahead of the clock on nearly every
                 ' run, which makes "Next call time 11:59 PM" predictable.
                 Dim late As New Date(1, 1, 1, 23, 59, 0)
                 ' Of the five alarms, only this one is due today: otherDay is for tomorrow's
                 ' weekday, later starts tomorrow, used is already listed in Main.Used and expired
                 ' ended yesterday.
                 Dim due = AddAlarm("201", late)
                 Dim otherDay = AddAlarm("202", late)
                 otherDay("Days") = Today.AddDays(1).ToString("ddd").Remove(2, 1)
                 Dim later = AddAlarm("203", late)
                 later("Start Date") = Today.AddDays(1)
                 later("End Date") = Today.AddDays(3)
                 Dim used = AddAlarm("201", late)
                 Main.Used = Main.Used.Concat({CStr(used("EventID"))}).ToArray()
                 Dim expired = AddAlarm("202", late)
                 expired("End Date") = Today.AddDays(-1)
                 Dim expiredID As String = CStr(expired("EventID"))
                 Main.Load_Today()
                 Assert.Equal({CStr(due("EventID"))}, Main.tasks.Cast(Of DataRowView).Select(Function(r) CStr(r("EventID"))))
                 Assert.Equal("1 call today. Next call time 11:59 PM", Main.Status1.Text)
                 ' The expired alarm is deleted both from the table and from the saved file,
                 ' leaving four rows there.
                 Assert.Null(Main.alarmEvents.Rows.Find(expiredID))
                 Dim saved As New DataSet
                 saved.ReadXml(Main.datfile)
                 Assert.Equal(4, saved.Tables(0).Rows.Count)
                 Assert.DoesNotContain(saved.Tables(0).Rows.Cast(Of DataRow), Function(r) CStr(r("EventID")) = expiredID)
             End Sub)
    End Sub

    <Fact>
    Public Sub DisableAllAlarmsTogglesWithEnableAllAlarms()
        OnUI(Sub()
                 Fresh()
                 Dim mark As Long = New FileInfo(DeviceLog).Length
                 Main.DisableAllAlarmsToolStripMenuItem.PerformClick()
                 Assert.True(Main.StopAll)
                 Assert.Equal("Enable &All Alarms", Main.DisableAllAlarmsToolStripMenuItem.Text)
                 Assert.Equal("All Alarms Disabled!", Main.Status1.Text)
                 ' Disabling must also hang up the device; the wait allows for the "H" to reach
                 ' the log.
                 Assert.True(WaitFor(Function() DeviceLogSince(mark).Contains("H"), 3))
                 Main.DisableAllAlarmsToolStripMenuItem.PerformClick()
                 Assert.False(Main.StopAll)
                 Assert.Equal("Disable &All Alarms", Main.DisableAllAlarmsToolStripMenuItem.Text)
                 Dim log As String = ActivityLog()
                 ' LastIndexOf compares the latest entries, so older disable/enable lines from
                 ' earlier tests do not decide the result.
                 Assert.True(log.LastIndexOf("All alarms disabled") < log.LastIndexOf("All alarms enabled"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AnsweredCallIsDeliveredWithTheBeepCountAndAPortGoneEndsTheCallAsAComError()
        OnUI(Sub()
                 Fresh()
                 ' A Mexican system writes dates day first, times as "07:05:00 p. m." and day names in
                 ' Spanish; its activity log, named by the Spanish month, is removed afterwards.
                 Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                 ' es-MX tests date, time and day-name parsing under a culture that differs from
                 ' the one the other tests use.
                 Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
                 Try
                     Dim device As String() = CallNow("201")
                     Assert.Equal("D,201", device.First())
                     ' Distinct keeps the order in which each command was first seen, so this
                     ' asserts query, poll, beep, hang-up in that order after the dial.
                     Assert.Equal({"Q", "P", "M", "H"}, device.Skip(1).Distinct())
                     Assert.Equal(2, device.Count(Function(c) c = "M"))
                     Assert.Equal("H", device.Last())
                     Assert.Contains(vbTab & "201" & vbTab & "201" & vbTab, ActivityLog().Split(ControlChars.Lf).Last(Function(l) l.Contains("Alarm Delivered")))
                     Assert.Equal(0, Main.tasks.Count)
                 Finally
                     ' The file name is formed while es-MX is still current, so MMM yields the
                     ' Spanish month; this is why the delete comes before the culture is restored.
                     File.Delete(Path.Combine(DataFolder, Now.Year & "-" & Format(Now, "MMM") & " VWC.log"))
                     Threading.Thread.CurrentThread.CurrentCulture = culture
                 End Try
                 Main.SerialPort1.Close()
                 Main.SerialPort1.PortName = Path.Combine(DataFolder, "unplugged")
                 Try
                     Assert.Empty(CallNow("201"))
                     Assert.Contains("Com error when dialing: ", ActivityLog().Split(ControlChars.Lf).Last(Function(l) l.Contains(vbTab & "201" & vbTab)))
                 Finally
                     ' The real port is restored in Finally, so later tests still have the device
                     ' even if an assertion above fails.
                     Main.SerialPort1.PortName = Port
                     Main.SerialPort1.Open()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub AnsweredCallWithFileAudioSaysTheTimeAndPlaysTheFileOrBeepsWhenItIsMissing()
        OnUI(Sub()
                 Fresh()
                 Main.sys(0) = "File"
                 ' Clearing the errors window first means the empty TBErrors check below refers
                 ' only to this call.
                 Main.ClearErrorsToolStripMenuItem.PerformClick()
                 Dim device As String() = CallNow("201", audio:=Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "silence.wav"))
                 ' When the WAV file plays, no beep command is sent; with the file missing, the
                 ' call falls back to beeping and logs the audio error.
                 Assert.DoesNotContain("M", device)
                 Assert.Equal("H", device.Last())
                 Assert.Contains("Alarm Delivered", ActivityLog().Split(ControlChars.Lf).Last(Function(l) l.Contains(vbTab & "201" & vbTab)))
                 Assert.Equal("", Forms.Errors.TBErrors.Text)
                 device = CallNow("201", audio:=Path.Combine(DataFolder, "missing.wav"))
                 Assert.Contains("M", device)
                 Assert.Equal("H", device.Last())
                 Assert.Contains("Audio file error: ", ActivityLog())
             End Sub)
    End Sub

    <Fact>
    Public Sub BusyCallAddsARetryFiveMinutesLater()
        OnUI(Sub()
                 Fresh()
                 Dim called As Date = Now
                 CallNow("202")
                 Assert.Contains("Busy", ActivityLog().Split(ControlChars.Lf).Last(Function(l) l.Contains(vbTab & "202" & vbTab)))
                 Dim retry As DataRow = Main.alarmEvents.Rows.Cast(Of DataRow).Single(Function(r) CShort(r("Retry")) = 1)
                 Assert.Equal("202", retry("Phone"))
                 ' Both called+5 and Now+5 are accepted because the minute can roll over while the
                 ' busy call runs.
                 Assert.Contains(CDate(retry("Time")).ToString("HH:mm"), {called.AddMinutes(5).ToString("HH:mm"), Now.AddMinutes(5).ToString("HH:mm")})
                 ' The retry counts as one of today's tasks.
                 Assert.Equal(1, Main.tasks.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub UnansweredCallAtTheRetryLimitWritesTheFailureNotice()
        OnUI(Sub()
                 Fresh()
                 ' The ring limit of 2 shows up in the logged message as "(2 seconds)".
                 Main.sys(3) = "2"
                 Dim device As String() = CallNow("203", retry:=1)
                 Assert.Contains("P", device)
                 Assert.Contains("Maximum Ring Time (2 seconds) Reached (Retry 1, limit reached)", ActivityLog())
                 Assert.True(Forms.Failure.Visible)
                 Assert.Contains(" 203 ", Forms.Failure.TBFail.Lines.Last(Function(l) l <> ""))
                 Assert.Contains("Max Ring Time", Forms.Failure.TBFail.Text)
                 ' At the retry limit, no new retry row is added, so only the original alarm
                 ' remains.
                 Assert.Equal(1, Main.alarmEvents.Rows.Count)
                 ' The failure window is closed so that it is not still showing in the next test.
                 Forms.Failure.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub StopAlarmHangsUpTheCall()
        OnUI(Sub()
                 Fresh()
                 Dim mark As Long = New FileInfo(DeviceLog).Length
                 AddAlarm("203", Now)
                 Main.Load_Today()
                 ' TmrCallProgress being enabled marks the call as in progress, which is the point
                 ' at which Stop Alarm becomes available.
                 Assert.True(WaitFor(Function() Main.TmrCallProgress.Enabled, 20))
                 Assert.True(Main.StopAlarmToolStripMenuItem.Enabled)
                 Main.StopAlarmToolStripMenuItem.PerformClick()
                 Assert.False(Main.alarmAct)
                 Assert.True(WaitFor(Function() DeviceLogSince(mark).Last() = "H", 3))
                 Assert.Contains(vbTab & "203" & vbTab & "203" & vbTab, ActivityLog().Split(ControlChars.Lf).Last(Function(l) l.Contains("Alarm stopped by menu")))
                 ' This waits the full period on purpose, so that a late ring-time timeout would
                 ' have time to log before the check below.
                 WaitFor(Function() False, 3)
                 Assert.DoesNotContain("Maximum Ring Time", ActivityLog())
             End Sub)
    End Sub
End Class
