''' <summary>
''' Jobs 1, 2, 12 and 13: the start, the COM port window, About and Exit.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartFindsThePB100AndLogsProgramStarted()
        ' StartStatus was read by the harness right after Main.Show, as the first job on the
        ' forms' thread, so it holds the status left by the start-up port check before any test
        ' could change it.
        OnUI(Sub()
                 Assert.Equal(Port & " selected: OK", StartStatus)
                 Assert.True(Main.allowbeep)
                 Assert.Contains(vbTab & "Program Started", ActivityLog())
                 ' The harness writes only vwc.sys into the fresh data folder, so vwc.dat existing
                 ' shows that the start created the schedule file itself.
                 Assert.True(File.Exists(Path.Combine(DataFolder, "vwc.dat")))
                 ' PB100_LOG names the device's log, which must hold " q" followed by a line feed
                 ' by the time this test runs.
                 Assert.Contains(" q" & vbLf, File.ReadAllText(DeviceLog))
             End Sub)
    End Sub

    <Fact>
    Public Sub PortsSelectChecksForThePB100AndSavesThePort()
        OnUI(Sub()
                 ' Fresh puts sys back first, because other tests may have changed the saved port
                 ' or the schedule.
                 Fresh()
                 ' /dev/ptmx opens a new pseudo-terminal with nothing on its other end: a port that
                 ' opens, but no PB-100 answers.
                 Main.sys(4) = "/dev/ptmx"
                 Main.SetCOMPortToolStripMenuItem.PerformClick()
                 Assert.True(Forms.Ports.Visible)
                 Assert.False(Main.Visible)
                 ' COM9 is added by hand so the list holds a port other than the working one; the
                 ' test expects a failing selection to ask about the previous port first and to
                 ' end by asking whether to choose another.
                 Forms.Ports.LSTPorts.Items.Add("COM9")
                 Forms.Ports.LSTPorts.SelectedItem = "COM9"
                 ' Yes answers every box shown inside this block, and Shown keeps their texts in
                 ' the order they appeared.
                 Using answer As New DialogAnswer(DialogResult.Yes)
                     Forms.Ports.BtnSelect.PerformClick()
                     Assert.Contains("Use previous COM port?", answer.Shown.First())
                     Assert.Contains("Choose another or cancel?", answer.Shown.Last())
                 End Using
                 ' Answering Yes to choosing another keeps the Ports window open.
                 Assert.True(Forms.Ports.Visible)
                 Forms.Ports.LSTPorts.SelectedItem = Port
                 ' No DialogAnswer is in use here, so any box would block the forms' thread; the
                 ' working port must be accepted without one.
                 Forms.Ports.BtnSelect.PerformClick()
                 Assert.Equal(Port, Main.sys(4))
                 ' The port is the fifth tab-separated setting, so in the saved file it sits
                 ' between two tabs.
                 Assert.Contains(vbTab & Port & vbTab, File.ReadAllText(Path.Combine(DataFolder, "vwc.sys")))
                 Assert.Equal(Port & " selected: OK", Main.Status1.Text)
                 ' WaitFor pumps messages for up to five seconds, because the test does not expect
                 ' the main window to be visible again straight after the click.
                 Assert.True(WaitFor(Function() Main.Visible, 5))
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsProductVersionAndCompany()
        OnUI(Sub()
                 Main.AboutToolStripMenuItem.PerformClick()
                 Assert.True(Forms.About.Visible)
                 Assert.Equal("Wake Up Caller", Forms.About.LblProduct.Text)
                 Assert.Equal("Version 1.0.0", Forms.About.LblVersion.Text)
                 Assert.Equal("Zenvizo Electronics", Forms.About.LblCompany.Text)
                 Forms.About.BtnOK.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitRefusesDuringACallAsksWhenAlarmsAreScheduledAndLogsProgramStopped()
        OnUI(Sub()
                 ' alarmAct set to True makes Exit refuse at once and only set the status text.
                 Fresh()
                 ' Keeps the window open once the program's own closing handler has run.
                 Dim keepOpen As FormClosingEventHandler = Sub(sender, e) e.Cancel = True
                 Main.alarmAct = True
                 Main.ExitToolStripMenuItem.PerformClick()
                 Assert.Equal("Cannot exit during alarm sequence", Main.Status1.Text)
                 ' alarmAct is cleared again, or the next Fresh would wait 30 seconds for the call
                 ' to end.
                 Main.alarmAct = False
                 ' An alarm an hour ahead makes Exit warn that calls will not occur; answering No
                 ' must cancel, and Single proves only one box was shown.
                 AddAlarm("201", Now.AddHours(1))
                 Using answer As New DialogAnswer(DialogResult.No)
                     Main.ExitToolStripMenuItem.PerformClick()
                     Assert.Contains("Wake up calls will not occur!", answer.Shown.Single())
                 End Using
                 Assert.True(Main.Visible)
                 Assert.DoesNotContain("Program Stopped", ActivityLog())
                 ' keepOpen is added after the program's own handler, so it runs second and
                 ' cancels the close; the shared main window then stays usable for later tests
                 ' while Program Stopped is still logged.
                 AddHandler Main.FormClosing, keepOpen
                 Using answer As New DialogAnswer(DialogResult.Yes)
                     Main.ExitToolStripMenuItem.PerformClick()
                 End Using
                 ' Removing it lets any later real close of the window go through.
                 RemoveHandler Main.FormClosing, keepOpen
                 Assert.Contains(vbTab & "Program Stopped", ActivityLog())
             End Sub)
    End Sub
End Class
