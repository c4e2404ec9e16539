Imports System.IO.Ports
Imports System.ComponentModel
Imports Zenvizo.My.Resources

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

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
        ' False compares equal to 0 in VB, so this branch runs only when the port is closed.
        If SerialPort1.IsOpen = 0 Then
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

    Protected Friend Sub EnableAll()
        StopAll = False
        Load_Today()
        WriteLog("", "", "00:00", "All alarms enabled")
        DisableAllAlarmsToolStripMenuItem.Text = "Disable &All Alarms"
        DisableAllAlarmsToolStripMenuItem.ToolTipText = "Stop all alarm calls"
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
