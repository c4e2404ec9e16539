' Handles what happens after an alarm call is placed. A polling timer asks for call progress over
' `SerialPort1` while `TmrCOM` is running. An answered call plays the alarm as serial beeps or an
' audio file, a busy signal or ring timeout may schedule a retry, and each of these outcomes ends
' in `Next_Alarm`. Playback is coordinated through the shared `pause`, `WMPError` and `beeps`
' fields: `soundAlarm` spins on `pause` while the beep timer, media events or the audio check
' clear it. Every event is appended to a monthly tab-separated log through `WriteLog`.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Timer - COM"
    Private Sub TmrCallProgress_Tick(sender As System.Object, e As System.EventArgs) Handles TmrCallProgress.Tick
        ' One-shot timer: it stops itself and re-arms at 250 ms only when the reply shows neither
        ' answered nor busy, so polling ends as soon as an outcome is handled.
        TmrCallProgress.Stop()
        Dim CS8100resp(10) As Integer
        ' Polling continues only while the ring timer `TmrCOM` is still running and an alarm is
        ' active; once `TmrCOM` fires or `soundAlarm` stops it, the next tick does nothing.
        If TmrCOM.Enabled And alarmAct = True Then
            Try
                SerialPort1.WriteLine("P")
            Catch ex As Exception
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error requesting call progress: " & ex.Message & vbCrLf)
                WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Com error requesting call progress: " & ex.Message)
                Next_Alarm()
                GoTo ErrExit
            End Try
            Try
                ' A missing byte raises a timeout after 1000 ms, which falls into the
                ' receive-error handler below and moves on to the next alarm.
                SerialPort1.ReadTimeout = 1000
                For i As Integer = 0 To 2
                    CS8100resp(i) = SerialPort1.ReadByte
                Next
                ' The answered bit is tested first, so a second byte of &H0C (both &H8 and &H4
                ' set) counts as answered, not busy.
                If CS8100resp(1) And &H8 Then
                    Status1.Text = "Call Answered"
                    Dim tries As String = String.Empty
                    If workingdata(6) > 0 Then
                        tries = " (Retry " & workingdata(6) & ")"
                    End If
                    WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Alarm Delivered" & tries)
                    soundAlarm()
                    Exit Sub
                ElseIf CS8100resp(1) And &H4 Then
                    Status1.Text = "Busy"
                    ' A busy retry needs both the retry option in `sys(7)` and a retry count below
                    ' the limit in `sys(2)`; for example, with a limit of 3 and `workingdata(6)` =
                    ' 1, retry 2 is scheduled and the log reads "Busy (Retry 1)".
                    If sys(7) = True And workingdata(6) < sys(2) Then
                        Set_Retry_Alarm(5, CInt(workingdata(6) + 1))
                    End If
                    Dim tries As String = String.Empty
                    If workingdata(6) > 0 Then
                        tries = " (Retry " & workingdata(6) & ")"
                    End If
                    ' At the limit no retry is scheduled, and the failure list is only written
                    ' when `sys(9)` is set.
                    If workingdata(6) = sys(2) Then
                        tries = " (Retry " & workingdata(6) & ", limit reached)"
                        If sys(9) = True Then
                            Failure.TBFail.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " " & workingdata(0) & " " & FormatDateTime(workingdata(2), DateFormat.LongTime) & " Busy" & vbCrLf)
                        End If
                    End If
                    WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Busy" & tries)
                    Next_Alarm()
                    Exit Sub
                End If
            Catch ex As Exception
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error receiving call progress: " & ex.Message & vbCrLf)
                WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Com error receiving call progress: " & ex.Message)
                Next_Alarm()
                GoTo ErrExit
            End Try
            TmrCallProgress.Interval = 250
            TmrCallProgress.Start()
        End If
ErrExit:
    End Sub

    Private Sub TmrCOM_Tick(sender As System.Object, e As System.EventArgs) Handles TmrCOM.Tick
        TmrCOM.Stop()
        ' Unlike the busy path, a ring timeout retries without checking `sys(7)`, and at the limit
        ' it always writes to the failure list.
        If workingdata(6) < sys(2) Then
            Set_Retry_Alarm(5, CInt(workingdata(6) + 1))
        End If
        Dim tries As String = String.Empty
        If workingdata(6) > 0 Then
            tries = " (Retry " & workingdata(6) & ")"
        End If
        If workingdata(6) = sys(2) Then
            tries = " (Retry " & workingdata(6) & ", limit reached)"
            Failure.TBFail.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " " & workingdata(0) & " " & FormatDateTime(workingdata(2), DateFormat.LongTime) & " Max Ring Time" & vbCrLf)
        End If
        WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Maximum Ring Time (" & sys(3) & " seconds) Reached" & tries)
        Next_Alarm()
    End Sub

    Private Sub soundAlarm()
        ' Stopping the ring timer here also stops further call-progress polling, because
        ' `TmrCallProgress_Tick` requires `TmrCOM.Enabled`.
        TmrCOM.Stop()
        Status1.Text = "Playing alarm audio: " & sys(0)
        If sys(0) = "Beep" Then
            beeps = CInt(sys(8))
            TmrBeep.Start()
            pause = True
            ' `Application.DoEvents` keeps timers and media events running while this loop waits;
            ' `TmrBeep_Tick` clears `pause` when the beep count runs out or a write fails.
            Do While (pause)
                Application.DoEvents()
            Loop

        ElseIf sys(0) = "File" Then
            ' When `workingdata(8)` is "Yes", `SpeakTime` runs before the audio file.
            If workingdata(8) = "Yes" Then SpeakTime()
            pause = True
            ' `WMPError` is reset so a stop event from this playback can release the wait in
            ' `WMPMain_PlayStateChange`.
            WMPError = False
            WMPMain.URL() = workingdata(9)
            ' `TmrAudioCheck` ends the wait if playback has not started by its tick.
            TmrAudioCheck.Start()
            Do While (pause)
                Application.DoEvents()
            Loop
        End If
        ' `Next_Alarm` runs only after every wait above has ended.
        Next_Alarm()
    End Sub

    Private Sub WMPMain_MediaError(sender As System.Object, e As AxWMPLib._WMPOCXEvents_MediaErrorEvent) Handles WMPMain.MediaError
        TmrAudioCheck.Stop()
        WMPError = True
        Try
            ' The cast to `IWMPMedia2` gives access to the error code and source URL; if it fails,
            ' the log records `sys(1)` instead.
            Dim wmp2 As WMPLib.IWMPMedia2 = CType(e.pMediaObject, WMPLib.IWMPMedia2)
            Dim wmpErr As WMPLib.IWMPErrorItem = wmp2.Error
            WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Audio file error: " & wmpErr.errorCode.ToString("X") & " in " & wmp2.sourceURL)
        Catch ex As InvalidCastException
            WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Invalid audio file error: " & sys(1))
        End Try
        ' With `allowbeep` set, the beep sequence replaces the failed file and clears `pause` and
        ' `WMPError` when it finishes; otherwise the wait is released here.
        If allowbeep = True Then
            TmrBeep.Start()
        Else
            pause = False
            WMPError = False
        End If
    End Sub

    Private Sub WMPMain_PlayStateChange(sender As System.Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles WMPMain.PlayStateChange
        ' Only a stop without a media error releases the wait; any other state sets `pause` back
        ' to True.
        If WMPError = False And WMPMain.playState = WMPLib.WMPPlayState.wmppsStopped Then
            TmrAudioCheck.Stop()
            pause = False
        Else
            pause = True
        End If
    End Sub

    Private Sub TmrDebug_Tick(sender As System.Object, e As System.EventArgs) Handles TmrDebug.Tick
        Me.Text = "VWC " & Now.ToLongTimeString
    End Sub

    Protected Friend Sub WriteLog(ByVal room As String, ByVal phone As String, ByVal time As String, ByVal Reason As String)
        Dim logtime As String
        ' `hh` with `tt` gives a 12-hour clock with AM/PM in the log's first column.
        logtime = Format(Now, "MM/dd/yyyy hh:mm:ss tt")
        Dim Month As String = Format(Now, "MMM")
        Dim Year As String = Now.Year.ToString
        ' One file is kept per month in folder `sys(5)`, named year, dash, abbreviated month name,
        ' then " VWC.log". The header row is written only when that file does not exist yet.
        If My.Computer.FileSystem.FileExists(sys(5) & "\" & Year & "-" & Month & " VWC.log") = False Then
            My.Computer.FileSystem.WriteAllText(sys(5) & "\" & Year & "-" & Month & " VWC.log", "Log Time" & vbTab & "Room" & vbTab & "Phone" & vbTab & "Alarm Time" & vbTab & "Event" & vbCrLf, False)
        End If
        ' Appends one tab-separated line whose columns match the header.
        My.Computer.FileSystem.WriteAllText(sys(5) & "\" & Year & "-" & Month & " VWC.log", logtime & vbTab & room & vbTab & phone & vbTab & time & vbTab & Reason & vbCrLf, True)
    End Sub

#End Region

    Private Sub TmrBeep_Tick(sender As System.Object, e As System.EventArgs) Handles TmrBeep.Tick
        TmrBeep.Stop()
        Try
            SerialPort1.WriteLine("M")
        Catch ex As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error creating beeps: " & ex.Message & vbCrLf)
            WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Com error creating beeps: " & ex.Message)
            ' On a write failure the count is reset for the next alarm and the wait is released,
            ' so `soundAlarm` goes on to `Next_Alarm`.
            beeps = CInt(sys(8))
            pause = False
            Exit Sub
        End Try
        ' Each tick sends one "M" and counts down; with `sys(8)` = 3 there are three writes before
        ' `pause` clears.
        beeps -= 1
        If Not beeps.Equals(0) Then
            TmrBeep.Start()
        Else
            beeps = CInt(sys(8))
            pause = False
            WMPError = False
        End If
    End Sub

    Private Sub TmrCPC_Tick(sender As System.Object, e As System.EventArgs) Handles TmrCPC.Tick
        TmrCPC.Stop()
        If SerialPort1.IsOpen = True Then
            ' Leftover call-progress bytes are dropped so they are not read as the reply for the
            ' next alarm.
            SerialPort1.DiscardInBuffer()
        End If
        ' Grows `Used` by one element, keeping its contents, and stores the finished alarm's
        ' EventID in the new last slot.
        ReDim Preserve Used(Used.Length)
        Used(Used.Length - 1) = workingdata(7)
        If tasks.Count > 1 Then
            Try
                Dim deletedRow As DataRow
                ' `Select(...)(0)` throws when no row matches; the outer handler logs that case
                ' and still reloads.
                deletedRow = todayEvents.Select("EventID=" & workingdata(7))(0)
                todayEvents.Rows.Remove(deletedRow)
                todayEvents.AcceptChanges()
                ' The editor grid is also updated only when the alarm's date in `workingdata(5)`
                ' is today and the `Data` window is shown.
                If FormatDateTime(workingdata(5), DateFormat.ShortDate) = Date.Today.Date = True And Data.Visible = True Then
                    Try
                        EditalarmEvents.Rows.Remove(EditalarmEvents.Select("EventID=" & workingdata(7))(0))
                        EditalarmEvents.AcceptChanges()
                    Catch ex As Exception
                        Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Error removing completed alarm from view: " & ex.Message & vbCrLf)
                        WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Error removing completed alarm from view: " & ex.Message)
                    End Try
                End If
                tasks.Sort = "Time, EventID"
                status1Update()
            Catch ex As Exception
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Error removing completed alarm from table: " & ex.Message & vbCrLf)
                WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Error removing completed alarm from table: " & ex.Message)
            End Try
            ' `Load_Today` runs on both branches, then `alarmActState(False)` marks that no alarm
            ' is active.
            Load_Today()
        Else
            Load_Today()
        End If
        alarmActState(False)
    End Sub

#Region "Errors"
    Private Sub SaveToFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveToFileToolStripMenuItem.Click
        Dim SaveFileDialog1 As New SaveFileDialog()

        SaveFileDialog1.FileName = "Errorlog.txt"
        SaveFileDialog1.DefaultExt = ".txt"
        SaveFileDialog1.Filter = "text files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.InitialDirectory = Environ("HOMEDRIVE")

        If (SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Try
                ' The last argument True appends the error text to an existing file of the same
                ' name instead of replacing it.
                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, Errors.TBErrors.Text, True)
            Catch excep As Exception
                MessageBox.Show("Cannot save file. Original error: " & excep.Message)
            End Try
        End If
    End Sub

#End Region

#Region "Form features"
    Private Sub CmbRoom_Click(sender As Object, e As System.EventArgs) Handles CmbRoom.Click
        If CmbRoom.Items.Count.Equals(0) Then
            ' With no rooms loaded, clicking the box offers to open `Settings` at the main
            ' window's position.
            DialogResult = MessageBox.Show("Would you like to enter room and phone data now?", "No rooms", MessageBoxButtons.YesNo)
            If DialogResult = System.Windows.Forms.DialogResult.Yes Then
                CmbRoom.DroppedDown = False
                Settings.Location = Me.Location
                Settings.Visible = True
            End If
        End If
    End Sub

    Private Sub CmbRoom_DropDown(sender As Object, e As System.EventArgs) Handles CmbRoom.DropDown
        Dim stringWidth As Integer
        Dim numItems As Integer = CmbRoom.Items.Count
        If numItems.Equals(0) Then
            CmbRoom.DropDownWidth = CmbRoom.Width
            Exit Sub
        End If
        stringWidth = 0
        Using g As Graphics = Graphics.FromHwnd(CmbRoom.Handle)
            ' Measures every item's display text in the box's font and keeps the widest value in
            ' pixels.
            stringWidth = CInt(CmbRoom.Items.Cast(Of Object)().Select(Function(item) CmbRoom.GetItemText(item)).Max(Function(name) g.MeasureString(name, CmbRoom.Font).Width))
        End Using
        If CmbRoom.Items.Count > CmbRoom.MaxDropDownItems Then
            ' Adds 15 pixels for the scroll bar when the list scrolls; for example, a widest item
            ' of 180 with 20 items and a maximum of 8 gives 195. The drop-down is never narrower
            ' than the box itself.
            stringWidth = stringWidth + 15
        End If
        CmbRoom.DropDownWidth = Math.Max(stringWidth, CmbRoom.Width)
    End Sub
#End Region

    Private Sub TmrAudioCheck_Tick(sender As Object, e As System.EventArgs) Handles TmrAudioCheck.Tick
        TmrAudioCheck.Stop()
        ' Playback that has not started by this one-shot tick is treated as a missing file, and
        ' the wait in `soundAlarm` is released.
        If WMPMain.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
            pause = False
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Audio file missing or not set" & vbCrLf)
        End If
    End Sub

    Private Sub DiagnosticsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiagnosticsToolStripMenuItem.Click
        Dim security As String = InputBox("Please enter security code", "Warning - For Zenvizo Electronics authorized use only")
        ' A matching code turns on debug mode and the title clock, and swaps the two menu items so
        ' this prompt is not offered again.
        If security = "845464" Then
            debug = True
            TmrDebug.Start()
            DebugMenuToolStripMenuItem.Visible = True
            DiagnosticsToolStripMenuItem.Visible = False
        End If
    End Sub

    Private Sub ImportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportToolStripMenuItem.Click
        ' The `Import` window opens at the main window's position.
        Import.Location = Me.Location
        Import.Visible = True
    End Sub

End Class
