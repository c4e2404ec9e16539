Imports System.IO.Ports
Imports System.ComponentModel
Imports Zenvizo.My.Resources

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches every alarm off: stops timers and playback, flips the menu item to offer
    ''' re-enabling, then hangs up the line. Serial failures go to the error list instead of
    ''' propagating.
    ''' </summary>
    Protected Friend Sub DisableAll()
        StopAll = True
        alarmActState(False)
        TmrCOM.Stop()
        TmrCPC.Stop()
        WMPMain.Ctlcontrols.stop()
        pause = False
        WMPError = False
        TmrBeep.Stop()
        beeps = 5
        Status1.Text = "All Alarms Disabled!"
        WriteLog("", "", "00:00", "All alarms disabled")
        DisableAllAlarmsToolStripMenuItem.Text = "Enable &All Alarms"
        DisableAllAlarmsToolStripMenuItem.ToolTipText = "Enable all alarm calls"
        If Not SerialPort1.IsOpen Then
            Try
                SerialPort1.Open()
            Catch ex As Exception
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error opening serial port on stop all alarms event: " & ex.Message & vbCrLf)
            End Try
        End If
        ' The hangup is attempted even when opening failed. In that case a second error entry is
        ' recorded.
        Try
            SerialPort1.WriteLine("H")
        Catch ex As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error on hangup after stop all alarms event: " & ex.Message & vbCrLf)
        End Try
    End Sub

    Private Sub DisableAllAlarmsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisableAllAlarmsToolStripMenuItem.Click
        ' DisableAll and EnableAll each rewrite this item to offer the other.
        If StopAll Then
            EnableAll()
        Else
            DisableAll()
        End If
    End Sub

    Protected Friend Sub EnableAll()
        StopAll = False
        Load_Today()
        WriteLog("", "", "00:00", "All alarms enabled")
        DisableAllAlarmsToolStripMenuItem.Text = "Disable &All Alarms"
        DisableAllAlarmsToolStripMenuItem.ToolTipText = "Stop all alarm calls"
    End Sub

    ''' <summary>
    ''' Says the time now from the clips in My.Resources, each waiting for the one before: the greeting
    ''' for the time of day, "the time is", the hour on a 12-hour clock and the minutes.
    ''' </summary>
    Protected Friend Sub SpeakTime()
        Dim rightNow As Date = Now
        Dim clips As New List(Of IO.Stream)
        If rightNow.Hour < 12 Then
            clips.Add(goodmorn)
        ElseIf rightNow.Hour < 18 Then
            clips.Add(goodaft)
        Else
            clips.Add(goodeve)
        End If
        clips.Add(timeis)
        ' Midnight and noon are both said as 12.
        Dim hour As Integer = rightNow.Hour Mod 12
        If hour = 0 Then hour = 12
        clips.Add(ResourceManager.GetStream("_" & hour))
        ' :00 is "o'clock", :01 to :09 are the "oh" clips o1 to o9, and the rest are said as numbers.
        If rightNow.Minute = 0 Then
            clips.Add(oclock)
        ElseIf rightNow.Minute < 10 Then
            clips.Add(ResourceManager.GetStream("o" & rightNow.Minute))
        Else
            clips.Add(ResourceManager.GetStream("_" & rightNow.Minute))
        End If
        For Each clip In clips
            My.Computer.Audio.Play(clip, AudioPlayMode.WaitToComplete)
        Next
    End Sub

    Private Sub SpeakTimeTestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeakTimeTestToolStripMenuItem.Click
        SpeakTime()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
