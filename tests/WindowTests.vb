''' <summary>
''' Jobs 3, 4, 7, 9, 10 and 11: the windows the menus open.
''' </summary>
Public Class WindowTests

    ''' <summary>
    ''' Invokes the protected OnKeyPress found on Control through reflection; the call still runs
    ''' RestrictedTextBox's override and raises KeyPress, as a real key press would. It returns True
    ''' when no handler set Handled, that is, when the character is let through, e.g. "!" in the
    ''' room box gives False.
    ''' </summary>
    Private Shared Function Typed(ByVal box As RestrictedTextBox, ByVal key As Char) As Boolean
        Dim e As New KeyPressEventArgs(key)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {e})
        Return Not e.Handled
    End Function

    <Fact>
    Public Sub RestrictedTextBoxRefusesCharactersNotAllowed()
        OnUI(Sub()
                 Dim room As RestrictedTextBox = Forms.Settings.TBRoom
                 Dim phone As RestrictedTextBox = Forms.Settings.TBExt
                 ' The room box treats case alike, so "B" passes as well as "b".
                 Assert.True(Typed(room, "b"c))
                 Assert.True(Typed(room, "B"c))
                 Assert.False(Typed(room, "!"c))
                 ' Backspace must pass even though it is not a printable character.
                 Assert.True(Typed(room, ChrW(Keys.Back)))
                 ' The phone box allows commas, as in "9,305", but no letters.
                 Assert.True(Typed(phone, ","c))
                 Assert.False(Typed(phone, "a"c))
                 ' With case now significant and only "x" allowed, "X" is refused.
                 phone.CaseInsensitive = False
                 phone.CharactersAllowed = "x"
                 Assert.False(Typed(phone, "X"c))
                 Forms.Settings.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAddsARoomAndSaveWritesItAndRefreshesTheRoomList()
        OnUI(Sub()
                 Fresh()
                 Main.EditSettingsToolStripMenuItem.PerformClick()
                 Dim settings = Forms.Settings
                 Assert.True(settings.Visible)
                 ' The number "9,305" has a comma, which the phone box allows.
                 settings.TBRoom.Text = "305"
                 settings.TBExt.Text = "9,305"
                 settings.BtnAdd.PerformClick()
                 Assert.Contains(settings.DGVRoom.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "305")
                 ' Retry is the third tab-separated field of vwc.sys's first line, where the
                 ' harness wrote "1".
                 settings.CBRetry.SelectedItem = "3"
                 settings.BtnSave.PerformClick()
                 Assert.False(settings.Visible)
                 ' rooms and exts are parallel arrays: a room's number sits at the room's own
                 ' index.
                 Assert.Equal("9,305", Main.exts(Array.IndexOf(Main.rooms, "305")))
                 Assert.Contains("305", Main.CmbRoom.Items.Cast(Of String))
                 Dim saved As String() = File.ReadAllLines(Path.Combine(DataFolder, "vwc.sys"))
                 Assert.Equal("3", saved(0).Split(ControlChars.Tab)(2))
                 ' The same pairing holds in the file: line two holds the rooms, and line three
                 ' holds the numbers at matching positions.
                 Assert.Equal(Array.IndexOf(saved(1).Split(ControlChars.Tab), "305"), Array.IndexOf(saved(2).Split(ControlChars.Tab), "9,305"))
                 ' Beep on a PB-100 not known to beep is tested again on Retry, here with its port gone.
                 Main.allowbeep = False
                 ' The port is closed and pointed at a path that does not exist, so any attempt to
                 ' use it fails and the COM port error box appears.
                 Main.SerialPort1.Close()
                 Main.SerialPort1.PortName = Path.Combine(DataFolder, "unplugged")
                 Try
                     Using answer As New DialogAnswer(DialogResult.Retry)
                         Main.EditSettingsToolStripMenuItem.PerformClick()
                         Assert.Contains("COM port Error: (" & Port & ")", answer.Shown.Last())
                     End Using
                 Finally
                     Main.SerialPort1.PortName = Port
                     Main.SerialPort1.Open()
                     Main.allowbeep = True
                     Forms.Settings.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub FileAudioSavedInSettingsOpensMoreAndTheNextStartInTheFilesFolder()
        OnUI(Sub()
                 Fresh()
                 Main.EditSettingsToolStripMenuItem.PerformClick()
                 Forms.Settings.CBAudio.SelectedItem = "File"
                 ' wavfile is set directly so that no file dialog is needed.
                 Forms.Settings.wavfile = Path.Combine(DataFolder, "greet.wav")
                 Forms.Settings.BtnSave.PerformClick()
                 ' Checking More must set the audio dialog's start folder to the saved file's
                 ' folder.
                 Main.ChkMore.Checked = True
                 Assert.Equal(DataFolder, Main.OFDAudio.InitialDirectory)
                 Main.ChkMore.Checked = False
                 ' The folder is cleared, and then the private Load_Settings is invoked through
                 ' reflection to act as the next start.
                 Main.OFDAudio.InitialDirectory = ""
                 GetType(Zenvizo.Main).GetMethod("Load_Settings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, Nothing)
                 Assert.Equal(DataFolder, Main.OFDAudio.InitialDirectory)
                 ' A second Fresh keeps the File audio choice out of sys for later tests.
                 Fresh()
             End Sub)
    End Sub

    <Fact>
    Public Sub ImportAddsTheRoomsAndNumbersReadFromAFile()
        OnUI(Sub()
                 Fresh()
                 Dim list As String = Path.Combine(Path.GetTempPath(), "zenvizo-tests", "rooms.txt")
                 ' The five lines use a tab, a comma, an empty room, an empty number and no
                 ' separator; only the first two name both a room and a number.
                 File.WriteAllLines(list, {"Suite 9" & vbTab & "509", "Lobby,100", ",555", "Bar" & vbTab, "no number"})
                 Main.ImportToolStripMenuItem.PerformClick()
                 Assert.True(Forms.Import.Visible)
                 Forms.Import.Read_File(list)
                 Assert.Equal(2, Forms.Import.DGVImport.Rows.Count)
                 Forms.Import.BtnImport.PerformClick()
                 Assert.Equal("509", Main.exts(Array.IndexOf(Main.rooms, "Suite 9")))
                 Assert.Equal("100", Main.exts(Array.IndexOf(Main.rooms, "Lobby")))
                 Assert.DoesNotContain("Bar", Main.rooms)
                 ' After the import, rooms must stay sorted in current-culture order.
                 Assert.Equal(Main.rooms.OrderBy(Function(r) r, StringComparer.CurrentCulture), Main.rooms)
                 Assert.Contains("Lobby", Main.CmbRoom.Items.Cast(Of String))
                 ' Rooms are saved on the second line of vwc.sys.
                 Assert.Contains("Suite 9", File.ReadAllLines(Path.Combine(DataFolder, "vwc.sys"))(1).Split(ControlChars.Tab))
             End Sub)
    End Sub

    <Fact>
    Public Sub ScheduleDeletesAnEventOnApplyAndOffersToEnableAlarmsOnClose()
        OnUI(Sub()
                 Fresh()
                 ' Both alarms lie hours ahead, so neither fires while the test runs.
                 Dim kept = AddAlarm("201", Now.AddHours(2))
                 Dim gone = AddAlarm("202", Now.AddHours(3))
                 Using answer As New DialogAnswer(DialogResult.Yes)
                     ' Opening the schedule must stop all alarms while events are edited.
                     Main.ViewDataToolStripMenuItem.PerformClick()
                     Assert.True(Main.StopAll)
                     Dim data = Forms.Data
                     ' The grid may not be filled straight after the click, so WaitFor pumps
                     ' messages until both rows appear.
                     Assert.True(WaitFor(Function() data.Visible AndAlso data.DGVEvents.Rows.Count = 2, 5))
                     data.DGVEvents.ClearSelection()
                     data.DGVEvents.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Room").Value) = "202").Selected = True
                     data.BtnDelete.PerformClick()
                     ' Apply saves the change; closing then asks whether to enable all alarms, and
                     ' Yes clears StopAll.
                     data.BtnApply.PerformClick()
                     Assert.Contains("Enable all alarms?", answer.Shown.Last())
                 End Using
                 Assert.False(Main.StopAll)
                 Dim saved As New DataSet
                 saved.ReadXml(Main.datfile)
                 Assert.Equal({"201"}, saved.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Room"))))
                 ' AddAlarm sets Phone to the room, so the deletion line holds 202 twice; Single
                 ' requires that this run log only one deletion.
                 Assert.Contains(vbTab & "202" & vbTab & "202" & vbTab, ActivityLog().Split(ControlChars.Lf).Single(Function(l) l.Contains("Alarm Deleted")))
             End Sub)
    End Sub

    <Fact>
    Public Sub LogViewListsTheMonthlyLogsNewestFirstAndShowsTheChosenOne()
        OnUI(Sub()
                 ' An old log file with a 2020 name and write time must be listed after the
                 ' current month's log.
                 Dim older As String = Path.Combine(DataFolder, "2020-Jan VWC.log")
                 File.WriteAllText(older, "Log Time" & vbTab & "Event" & vbCrLf)
                 File.SetLastWriteTime(older, New Date(2020, 1, 31))
                 Main.ViewLogFileToolStripMenuItem.PerformClick()
                 Dim logView = Forms.LogView
                 Assert.True(logView.Visible)
                 Assert.Equal({Now.Year & "-" & Format(Now, "MMM") & " VWC.log", "2020-Jan VWC.log"}, logView.LSTLogs.Items.Cast(Of String))
                 ' The fifth column is Event, where start-up logged Program Started.
                 Assert.Equal("Event", logView.DGVLog.Columns(4).HeaderText)
                 Assert.Contains(logView.DGVLog.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(4).Value) = "Program Started")
                 logView.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ErrorsMenuAppearsOnAnErrorAndClearErrorsHidesIt()
        OnUI(Sub()
                 ' Errors are cleared first, since earlier tests may have raised some.
                 Main.ClearErrorsToolStripMenuItem.PerformClick()
                 Assert.False(Main.ErrorsToolStripMenuItem.Available)
                 Main.CreateErrorToolStripMenuItem.PerformClick()
                 Assert.True(Main.ErrorsToolStripMenuItem.Available)
                 Main.ViewErrorsToolStripMenuItem.PerformClick()
                 Assert.True(Forms.Errors.Visible)
                 Assert.Contains("Debug test error created", Forms.Errors.TBErrors.Text)
                 ' Closing hides the errors window but keeps its text until Clear Errors empties
                 ' it.
                 Forms.Errors.Close()
                 Assert.False(Forms.Errors.Visible)
                 Assert.Contains("Debug test error created", Forms.Errors.TBErrors.Text)
                 Main.ClearErrorsToolStripMenuItem.PerformClick()
                 Assert.False(Main.ErrorsToolStripMenuItem.Available)
                 Assert.Equal("", Forms.Errors.TBErrors.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub DiagnosticsOpensTheDebugMenuWithTheSecurityCode()
        OnUI(Sub()
                 ' The input box gets the text and OK: the first code is refused and leaves the
                 ' debug menu hidden, while the second shows it, hides Diagnostics and sets debug.
                 Using answer As New DialogAnswer(DialogResult.OK, "1234")
                     Main.DiagnosticsToolStripMenuItem.PerformClick()
                 End Using
                 Assert.False(Main.DebugMenuToolStripMenuItem.Available)
                 Using answer As New DialogAnswer(DialogResult.OK, "845464")
                     Main.DiagnosticsToolStripMenuItem.PerformClick()
                 End Using
                 Assert.True(Main.DebugMenuToolStripMenuItem.Available)
                 Assert.False(Main.DiagnosticsToolStripMenuItem.Available)
                 Assert.True(Main.debug)
             End Sub)
    End Sub
End Class
