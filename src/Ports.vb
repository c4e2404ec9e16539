' A Windows Forms dialog for choosing the serial port that talks to the PB-100. Picking a port
' closes Main.SerialPort1 and reopens it on the chosen name at 9600 baud, 8 data bits, no parity,
' one stop bit and RTS handshake. It then sends "q" and reads one reply to decide whether the
' device is there and supports beeping. Main.sys(4) is overwritten only after a recognised reply,
' so on failure Last_Port can reopen the last good port. Main is hidden while this form is open
' and shown again when it closes.
Imports System.Windows.Forms, System.Runtime.InteropServices
Imports System.IO.Ports

Public Class Ports
    ''' <summary>
    ''' Captured when the form instance is created, before any selection, so BtnCancel_Click can
    ''' write back the port that was stored on entry.
    ''' </summary>
    Dim wasPort As String = Main.sys(4)
    Private Sub BtnSelect_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelect.Click

        Dim RecTest As String = String.Empty
        ' The whole reconfiguration is skipped while an alarm is active, so the open port is left
        ' untouched.
        If Main.alarmAct = False Then 'cant change COM port during alarm
            ' If SerialPort1 is already open, close it, so ports will not be 'busy' on start up of program
            If Main.SerialPort1.IsOpen Then
                ' SerialPort throws if PortName is changed while the port is open, so the port
                ' must be closed before the new settings are applied.
                Main.SerialPort1.Close()
            End If

            Try
                With Main.SerialPort1
                    ' Ports_Load selects index 0 whenever the list is not empty, so SelectedItem
                    ' normally holds a name here.
                    .PortName = LSTPorts.SelectedItem.ToString
                    .BaudRate = 9600
                    .Parity = Parity.None
                    .DataBits = 8
                    .StopBits = StopBits.One
                    ' These settings match the ones in Last_Port, so reverting to the old port
                    ' uses the same framing.
                    .Handshake = Handshake.RequestToSend
                    .ReadTimeout = 1000
                    .WriteTimeout = 1000
                    ' With a CR NewLine, WriteLine sends "q" followed by CR. ReadLine returns once
                    ' a CR arrives, or throws a TimeoutException after the 1000 ms ReadTimeout.
                    .NewLine = Chr(13)
                    .Open()
                End With
            Catch ex As Exception
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com port failed to initialize. Error: (" & LSTPorts.SelectedItem.ToString & ") " & ex.Message & vbNewLine)

                ' DialogResult here is the form's own property, reused to hold the user's answer.
                DialogResult = MessageBox.Show("COM port failed to initialize. Error: (" & LSTPorts.SelectedItem.ToString & ")" & vbNewLine & ex.Message & vbNewLine & "Use previous COM port?", "COM Error", MessageBoxButtons.YesNo, MessageBoxIcon.Error)

                ' Yes goes back to the previous port.
                If DialogResult = System.Windows.Forms.DialogResult.Yes Then
                    ' Main.sys(4) still holds the last saved port, because Save_Port has not run
                    ' on this path.
                    Last_Port()
                End If

                ' On either answer the method returns without saving, and the form stays open
                ' unless Last_Port closes it.
                Exit Sub
            End Try

            Try 'Request PB-100 to identify itself
                Main.SerialPort1.WriteLine("q")
            Catch ex As Exception
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com Error requesting PB-100 ID: (" & LSTPorts.SelectedItem.ToString & ") " & ex.Message & vbNewLine)

                DialogResult = MessageBox.Show("COM port error: (" & LSTPorts.SelectedItem.ToString & ")" & vbNewLine & ex.Message & vbNewLine & "Use previous COM port?", "COM Error", MessageBoxButtons.YesNo, MessageBoxIcon.Error)

                ' Yes goes back to the previous port.
                If DialogResult = System.Windows.Forms.DialogResult.Yes Then
                    Last_Port()
                End If

                Exit Sub
            End Try

            Try 'Read answer from PB-100
                ' There are three outcomes. "PB100" means full support, "E" means the device
                ' answered but rejects the beep command, and any other text counts as no device. A
                ' silent port times out after 1000 ms and lands in the Catch below.
                RecTest = Main.SerialPort1.ReadLine()
                If RecTest = "PB100" Then
                    Main.allowbeep = True
                    Main.Status1.Text = LSTPorts.SelectedItem.ToString & " selected: OK"
                    ' Save_Port both stores the name and closes the form, so only a recognised
                    ' reply ends the dialog from this method.
                    Save_Port()
                ElseIf RecTest = "E" Then
                    Main.allowbeep = False
                    Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " PB-100 revision does not support beep command (" & LSTPorts.SelectedItem.ToString & ")" & vbNewLine)
                    MessageBox.Show("PB-100 revision does not support alarm beep! (" & LSTPorts.SelectedItem.ToString & ")")
                    Main.Status1.Text = LSTPorts.SelectedItem.ToString & " selected: OK, but no beep support"
                    Save_Port()
                Else
                    ' If the user answers No here, SerialPort1 stays open on the unrecognised port
                    ' while Main.sys(4) keeps the old name.
                    Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " PB-100 not found (" & LSTPorts.SelectedItem.ToString & ")" & vbNewLine)

                    DialogResult = MessageBox.Show("Error: PB-100 not found! (" & LSTPorts.SelectedItem.ToString & ")" & vbNewLine & "Use previous COM port?", "COM Error", MessageBoxButtons.YesNo, MessageBoxIcon.Error)

                    ' Yes goes back to the previous port.
                    If DialogResult = System.Windows.Forms.DialogResult.Yes Then
                        Last_Port()
                    End If
                End If
            Catch ex As Exception
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com Error receiving PB-100 ID: " & ex.Message & vbNewLine)

                DialogResult = MessageBox.Show("Error: PB-100 not found!" & vbNewLine & "Use previous COM port?", "COM Error", MessageBoxButtons.YesNo, MessageBoxIcon.Error)

                ' Yes goes back to the previous port.
                If DialogResult = System.Windows.Forms.DialogResult.Yes Then
                    Last_Port()
                End If

            End Try
        Else
            MessageBox.Show("Cannot change COM port during alarm!")
        End If
    End Sub

    Private Sub Save_Port()
        ' Main.sys(4) is the stored port name that Last_Port and BtnCancel_Click read back.
        ' Save_Settings persists it before the form closes.
        Main.sys(4) = LSTPorts.SelectedItem.ToString()
        Main.Save_Settings()
        Close()
    End Sub

    ''' <summary>
    ''' This repeats the open, "q" and read sequence on Main.sys(4) but never saves. It offers
    ''' Retry/Cancel: Retry returns with the form open so another port can be chosen, and Cancel
    ''' sets an error status and closes the form.
    ''' </summary>
    Private Sub Last_Port() 'helper from BtnSelect_Click, if a new COM port selected fails, go back to old one
        Dim RecTest As String = String.Empty

        ' If SerialPort1 is already open, close it
        If Main.SerialPort1.IsOpen Then
            Main.SerialPort1.Close()
        End If

        Try
            With Main.SerialPort1
                .PortName = Main.sys(4)
                .BaudRate = 9600
                .Parity = Parity.None
                .DataBits = 8
                .StopBits = StopBits.One
                .Handshake = Handshake.RequestToSend
                .ReadTimeout = 1000
                .WriteTimeout = 1000
                .NewLine = Chr(13)
                .Open()
            End With
        Catch ex As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com port failed to initialize. Error: (" & Main.sys(4) & ") " & ex.Message & vbNewLine)
            DialogResult = MessageBox.Show("COM port failed to initialize! Error: (" & Main.sys(4) & ") " & vbNewLine & ex.Message & vbNewLine & "Choose another or cancel?", "COM Error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
            If DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                Dim runPort As String = Main.sys(4)
                ' Main.sys(4) may be empty when no port has been saved yet, so a readable
                ' placeholder is shown in the status instead of a bare suffix.
                If String.IsNullOrEmpty(runPort) Then
                    runPort = "No COM port"
                End If
                Main.Status1.Text = runPort & " selected: Error!"
                Close()
            End If
            Exit Sub
        End Try

        Try 'Request PB-100 to identify itself
            Main.SerialPort1.WriteLine("q")
        Catch ex As Exception
            MessageBox.Show("COM port Error: (" & Main.sys(4) & ")" & vbNewLine & ex.Message, "COM Error")
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com Error requesting PB-100 ID: (" & Main.sys(4) & ") " & ex.Message & vbNewLine)
            ' A write failure here only reports the error and returns, leaving the form open and
            ' the status text unchanged.
            Exit Sub
        End Try

        Try 'Read answer from PB-100
            RecTest = Main.SerialPort1.ReadLine()
            ' No save is needed, because the name already came from Main.sys(4).
            If RecTest = "PB100" Then
                Main.allowbeep = True
                Main.Status1.Text = Main.sys(4) & " selected: OK"
            ElseIf RecTest = "E" Then
                Main.allowbeep = False
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " PB-100 revision does not support beep command (" & Main.sys(4) & ")" & vbNewLine)
                MessageBox.Show("PB-100 revision does not support alarm beep! (" & Main.sys(4) & ")")
                Main.Status1.Text = Main.sys(4) & " selected: OK, but no beep support"
            Else
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " PB-100 not found (" & Main.sys(4) & ")" & vbNewLine)
                DialogResult = MessageBox.Show("Error: PB-100 not found! (" & Main.sys(4) & ")" & vbNewLine & "Choose another or cancel?", "COM Error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
                If DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                    Dim runPort As String = Main.sys(4)
                    If String.IsNullOrEmpty(runPort) Then
                        runPort = "No COM port"
                    End If
                    Main.Status1.Text = runPort & " selected: Error!"
                    Close()
                End If
                ' Returning here skips the final Close, so Retry keeps the dialog open.
                Exit Sub
            End If
        Catch ex As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com Error receiving PB-100 ID: (" & Main.sys(4) & ") " & ex.Message & vbNewLine)
            DialogResult = MessageBox.Show("Error: PB-100 not found!" & vbNewLine & "Choose another or cancel?", "COM Error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
            If DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                Dim runPort As String = Main.sys(4)
                If String.IsNullOrEmpty(runPort) Then
                    runPort = "No COM port!"
                End If
                Main.Status1.Text = runPort & " selected: Error!"
                Close()
            End If
            Exit Sub
        End Try

        ' This is reached only after a "PB100" or "E" reply, which marks the old port as working
        ' again.
        Close()
    End Sub

    Private Sub Ports_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Main stays hidden until Ports_FormClosing makes it visible. Every Close call in this
        ' form, including the one inside Load, passes through that handler.
        Main.Visible = False
        Dim AvailablePorts As String() = SerialPort.GetPortNames()
        Dim portName As String
        For Each portName In AvailablePorts
            LSTPorts.Items.Add(portName)
        Next
        If Main.debug = True Then
            ' The debug entry is added before the count check, so in debug mode the list is never
            ' empty.
            LSTPorts.Items.Add("COM100 dummy test")
        End If
        ' When no ports are found, the form closes from inside Load, and FormClosing still
        ' restores Main.
        If LSTPorts.Items.Count = 0 Then
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " No COM ports exist on system" & vbNewLine)
            MessageBox.Show("No COM ports found on system!", "COM Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Main.Status1.Text = "COM Port Error!"
            Close()
        Else
            ' Sorting is ordinal string order, so COM1, COM10, COM3 sort in that order and index 0
            ' selects COM1.
            LSTPorts.Sorted = True
            LSTPorts.SelectedIndex = 0
        End If

    End Sub

    Private Sub Ports_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Main reappears where this dialog was last positioned rather than at its old spot.
        Main.Location = Me.Location 'set parent location to last child location
        Main.Visible = True 'enable again
    End Sub

    Private Sub BtnLogFolderSelect_Click(sender As System.Object, e As System.EventArgs) Handles BtnLogFolderSelect.Click
        Dim folder As New FolderBrowserDialog

        folder.Description = "Please select folder for log files"
        ' The browser opens at the currently stored log folder in Main.sys(5).
        folder.SelectedPath = Main.sys(5)

        If folder.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' The new folder is saved at once, independent of the port selection and of
                ' Cancel.
                Main.sys(5) = folder.SelectedPath
                Main.Save_Settings()
            Catch ex As Exception
                MessageBox.Show("Cannot set log file directory. Original error: " & ex.Message)
            End Try
        End If
    End Sub
    Private Sub BtnCancel_Click(sender As Object, e As System.EventArgs) Handles BtnCancel.Click
        ' This restores and re-saves the port name captured at creation. It does not reopen
        ' SerialPort1, so the port keeps whatever state the last attempt left it in.
        Main.sys(4) = wasPort
        Main.Save_Settings()
        Close()
    End Sub
End Class
