''' <summary>
''' A settings dialog that edits working copies of Main's room, extension and system arrays and
''' writes them back to Main only on Save. On load it copies Main's arrays into its fields, hides
''' Main and fills the controls, and closing shows Main again. Add, Update and Delete keep rooms and
''' exts index-aligned with the grid rows, and sort them as key/value pairs. The audio controls let
''' the user choose and preview a file through the player control, or retest the PB-100 over Main's
''' serial port before Beep is allowed. Save is refused while Main reports an active alarm or the
''' player has reported a media error.
''' </summary>
Public Class Settings
    ''' <summary>
    ''' The arrays are sized from Main's array lengths when the form is created, so the Array.Copy
    ''' calls in Load fit exactly; wavfile holds the audio path picked in this dialog.
    ''' </summary>
    Friend rooms(Main.rooms.Length - 1) As String, exts(Main.exts.Length - 1) As String, sys(Main.sys.Length - 1) As String, wavfile As String
    ''' <summary>
    ''' Set by the player's MediaError event and cleared when a file is chosen, a preview starts or
    ''' the audio mode changes; while it is True, Save refuses to write.
    ''' </summary>
    Friend WMPError As Boolean = False
    ''' <summary>
    ''' The array index of the row being edited, set by a double-click and reset to -1 when an
    ''' update finishes or is cancelled.
    ''' </summary>
    Friend editIndex As Integer

    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'prevent multiple setting dialogs
        Main.Visible = False
        'populate arrays with values from Main form to avoid changes until save
        Array.Copy(Main.rooms, rooms, Main.rooms.Length)
        Array.Copy(Main.exts, exts, Main.exts.Length)
        Array.Copy(Main.sys, sys, Main.sys.Length)
        'Populate fields with values from arrays
        CBAudio.SelectedItem = sys(0)
        wavfile = sys(1)
        TBSelAudio.Text = sys(1)
        CBRetry.SelectedItem = sys(2)
        CBRingCount.SelectedItem = sys(3)
        ' Only the exact text "Yes" checks the box, and any other value leaves it unchecked.
        If sys(6) = "Yes" Then
            ChkTime.Checked = True
        Else
            ChkTime.Checked = False
        End If
        ' Slots 7 and 9 hold Boolean text such as "True", which CBool converts; text it cannot
        ' parse raises an InvalidCastException.
        ChkBusy.Checked = CBool(sys(7))
        CBBeeps.SelectedItem = sys(8)
        ChkFail.Checked = CBool(sys(9))
        'Populate room/extension GridView
        Call Populate_Gridview()
    End Sub

    ''' <summary>
    ''' Runs after Save, Cancel or the window's close box, so unsaved working copies are simply
    ''' dropped; Main reappears where this dialog was.
    ''' </summary>
    Private Sub Settings_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.FormClosing
        Main.Location = Me.Location
        Main.Visible = True
        Main.Reset_Form()
    End Sub

    Private Sub Populate_Gridview() 'populate room/extension GridView

        ' Row i is filled from rooms(i) and exts(i), so grid row indexes match array indexes, and
        ' the double-click and delete code relies on that.
        DGVRoom.Rows.Clear()
        Dim i As Integer
        For i = 0 To (rooms.Length - 1)
            DGVRoom.Rows.Add()
            DGVRoom.Item(0, i).Value = rooms(i)
            DGVRoom.Item(1, i).Value = exts(i)
        Next
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click 'Add room and extension to list
        Dim newIndex As Integer
        If Trim(TBRoom.Text) = "" Then
            TBRoom.Focus()
            MessageBox.Show("Room name cannot be blank!", "Error")
            Exit Sub
        End If
        If Trim(TBExt.Text) = "" Then
            TBExt.Focus()
            MessageBox.Show("Phone number cannot be blank!", "Error")
            Exit Sub
        End If
        ' Relabelling the button marks that something has changed.
        BtnCancel.Text = "Cancel"
        ' With no rooms, one empty slot is made so rooms(0) can be tested and filled below.
        If rooms.Length.Equals(0) Then
            ReDim rooms(0)
            ReDim exts(0)
        End If
        ' An empty first slot is filled in place instead of appending, which covers the slot
        ' created just above.
        If String.IsNullOrEmpty(rooms(0)) Then
            rooms(0) = TBRoom.Text
            exts(0) = TBExt.Text
        ElseIf BtnAdd.Text = "Update" Then
            rooms(editIndex) = TBRoom.Text
            exts(editIndex) = TBExt.Text
            BtnAdd.Text = "Add"
            BtnDel.Text = "Delete"
            editIndex = -1
        Else
            ' Grows both arrays by one, e.g. length 3 becomes ReDim Preserve rooms(3), length 4,
            ' and the new pair goes to index 3.
            newIndex = rooms.Length
            ReDim Preserve rooms(newIndex)
            ReDim Preserve exts(newIndex)
            rooms(newIndex) = TBRoom.Text
            exts(newIndex) = TBExt.Text
        End If
        ' Sorts rooms and moves exts in step, so each room keeps its own extension.
        Array.Sort(rooms, exts)
        Populate_Gridview()
        TBRoom.Text = String.Empty
        TBExt.Text = String.Empty
        TBRoom.Focus()
    End Sub
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click 'Delete room and extension from list
        ' A Delete button labelled "Cancel" means an edit is pending, so this only leaves edit
        ' mode and changes no data.
        If BtnDel.Text = "Cancel" Then
            BtnAdd.Text = "Add"
            BtnDel.Text = "Delete"
            editIndex = -1
        ElseIf DGVRoom.SelectedRows.Count > 0 Then

            BtnCancel.Text = "Cancel"
            Dim row As DataGridViewRow
            For Each row In DGVRoom.SelectedRows
                DGVRoom.Rows.Remove(row)
            Next

            ' The arrays are rebuilt from the rows that remain, in grid order; with no rows left
            ' they become empty, which Add handles by creating one slot.
            ReDim rooms(DGVRoom.Rows.Count - 1)
            ReDim exts(DGVRoom.Rows.Count - 1)

            Dim cnt As Int16 = 0
            For Each row In DGVRoom.Rows
                rooms(cnt) = DGVRoom.Item(0, cnt).Value
                exts(cnt) = DGVRoom.Item(1, cnt).Value
                cnt = cnt + 1
            Next
        End If
        TBRoom.Text = String.Empty
        TBExt.Text = String.Empty
    End Sub
    Private Sub BtnSelAudio_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelAudio.Click 'Select audio file
        BtnCancel.Text = "Cancel"
        Dim FD As New OpenFileDialog
        FD.InitialDirectory = Main.appdata & "\Resources"
        FD.Filter = "audio files (*.mp3;*.wav;*.wma)|*.mp3;*.wav;*.wma|All files (*.*)|*.*"
        FD.FilterIndex = 1
        ' Only an OK result replaces wavfile, and it clears the error flag so the new file can be
        ' saved.
        If FD.ShowDialog = Windows.Forms.DialogResult.OK Then
            wavfile = FD.FileName
            TBSelAudio.Text = FD.FileName
            WMPError = False
        End If
        FD.Dispose()
    End Sub

    Private Sub BtnPrevAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrevAudio.Click 'Preview audio file
        ' One button both starts and stops playback; its label is kept in step by PlayStateChange.
        If WMPSettings.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            WMPSettings.Ctlcontrols.stop()
        Else
            ' Preview is blocked only when an alarm is active and Main is using a file, so the
            ' alarm's audio is left alone.
            If Not Main.alarmAct Or Main.sys(0) <> "File" Then
                WMPError = False
                WMPSettings.URL = wavfile
            Else 'don't mess with audio file during alarm
                MessageBox.Show("Cannot preview audio while Alarm with audio file in progress")
            End If
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click 'Save any changes and write to settings file
        ' File mode needs a chosen path before anything is saved.
        If CBAudio.SelectedItem = "File" And wavfile.Length.Equals(0) Then
            MessageBox.Show("Please select audio file or change alarm audio to Beep or None", "No audio file selected")
            Exit Sub
        End If
        If Not Main.alarmAct And Not WMPError Then
            sys(0) = CBAudio.SelectedItem
            ' In Beep or None mode sys(1) keeps its earlier path.
            If CBAudio.SelectedItem = "File" Then
                sys(1) = wavfile
            End If
            sys(2) = CBRetry.SelectedItem
            sys(3) = CBRingCount.SelectedItem
            If ChkTime.Checked Then
                sys(6) = "Yes"
            Else
                sys(6) = "No"
            End If
            sys(7) = CStr(ChkBusy.Checked)
            sys(8) = CBBeeps.SelectedItem
            sys(9) = CStr(ChkFail.Checked)
            'write arrays to Main
            ReDim Main.rooms(rooms.Length - 1)
            ReDim Main.exts(exts.Length - 1)
            ReDim Main.sys(sys.Length - 1)
            Array.Copy(rooms, Main.rooms, rooms.Length)
            Array.Copy(exts, Main.exts, exts.Length)
            Array.Copy(sys, Main.sys, sys.Length)
            'Update Main Combo box
            Main.CmbRoom_Load()
            Main.Save_Settings()
            Me.Close()
            Exit Sub
        End If
        If WMPError Then 'do not save if WMP is s/w share conflict reported or bad media file
            MessageBox.Show("Bad media file for alarm, please select new file or change alarm audio to Beep or None")
        Else
            MessageBox.Show("Cannot change settings while Alarm in progress") 'don't change settings during an alarm
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Every audio-dependent control is hidden or disabled and any preview is stopped, then the
    ''' branch below enables what the new mode needs.
    ''' </summary>
    Private Sub CBAudio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAudio.SelectedIndexChanged 'Alarm audio selection
        BtnCancel.Text = "Cancel"
        BtnSelAudio.Enabled = False
        BtnPrevAudio.Enabled = False
        ChkTime.Visible = False
        LblBeep.Visible = False
        CBBeeps.Visible = False
        WMPSettings.Ctlcontrols.stop()
        BtnPrevAudio.Text = "Preview File"
        WMPError = False
        If CBAudio.SelectedItem = "File" Then 'setup Form for audio file
            BtnSelAudio.Enabled = True
            BtnPrevAudio.Enabled = True
            ChkTime.Visible = True
        ElseIf CBAudio.SelectedItem = "Beep" And Not Main.allowbeep Then 'Test if PB-100 revision can beep
            DialogResult = MessageBox.Show("PB-100 revision does not support beep command," & vbNewLine & "retest PB-100 for beep support or cancel?", "Beep command support error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
            If DialogResult = Windows.Forms.DialogResult.Retry Then
                Dim CheckID As String = String.Empty
                If Main.alarmAct Then
                    MessageBox.Show("Cannot test PB-100 during alarm", "Error")
                Else
                    Try
                        ' Sends "q" to ask the device for its ID, opening the port first if
                        ' needed; a write failure is logged to the Errors form and the handler
                        ' exits.
                        If Not Main.SerialPort1.IsOpen Then Main.SerialPort1.Open()
                        Main.SerialPort1.WriteLine("q")
                    Catch ex As Exception
                        Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com Error requesting PB-100 ID: (" & sys(4) & ") " & ex.Message & vbNewLine)
                        MessageBox.Show("COM port Error: (" & sys(4) & ")" & vbNewLine & ex.Message, "COM Error")
                        Exit Sub
                    End Try
                    Try
                        ' A reply of "PB100" enables beeps, "E" means the device answered but
                        ' cannot beep, and anything else or a read error counts as not found.
                        CheckID = Main.SerialPort1.ReadLine
                        If CheckID = "PB100" Then
                            Main.allowbeep = True
                            LblBeep.Visible = True
                            CBBeeps.Visible = True
                        ElseIf CheckID = "E" Then
                            Main.allowbeep = False
                            Main.Status1.Text = sys(4) & " selected: OK, but no beep support"
                            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " PB-100 revision does not support beep command (" & sys(4) & ")" & vbNewLine)
                            MessageBox.Show("PB-100 revision does not support alarm beep (" & sys(4) & ")", "COM Error")
                        Else
                            Main.Status1.Text = sys(4) & " selected: Error: PB-100 not found"
                            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " PB-100 not found (" & sys(4) & ")" & vbNewLine)
                            MessageBox.Show("PB-100 not found (" & sys(4) & ")", "COM Error")
                        End If
                    Catch ex As Exception
                        Main.Status1.Text = sys(4) & " selected: Error: PB-100 not found"
                        Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com Error receiving PB-100 ID: (" & sys(4) & ") " & ex.Message & vbNewLine)
                        MessageBox.Show("PB-100 not found (" & sys(4) & ")", "COM Error")
                    End Try
                End If
            End If
        End If
        ' If Beep is still not allowed after the test, the choice falls back to "None", and
        ' setting SelectedItem raises this event again for that mode.
        If Not CBAudio.SelectedItem = "Beep" Or Main.allowbeep Then
            ' The choice goes into the working copy only and reaches Main on Save.
            sys(0) = CBAudio.SelectedItem
            If CBAudio.SelectedItem = "Beep" Then
                LblBeep.Visible = True
                CBBeeps.Visible = True
            End If
        ElseIf CBAudio.SelectedItem = "Beep" Then
            CBAudio.SelectedItem = "None"
            sys(0) = CBAudio.SelectedItem
        End If
    End Sub

    Private Sub WMPSettings_PlayStateChange(ByVal sender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles WMPSettings.PlayStateChange 'alter media icon based on playstate
        If WMPSettings.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            BtnPrevAudio.Text = "Stop Audio"
            ToolTipSettings.SetToolTip(BtnPrevAudio, "Stop audio file")
        Else
            BtnPrevAudio.Text = "Preview File"
            ToolTipSettings.SetToolTip(BtnPrevAudio, "Preview audio file")
        End If
    End Sub
    Private Sub WMPSettings_MediaError(ByVal sender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_MediaErrorEvent) Handles WMPSettings.MediaError 'If Windows Media Player component cant play or load a file
        ' The flag is set before the message so that Save refuses this file; the error code is
        ' shown in hexadecimal, and a media object that is not IWMPMedia2 gets a generic message.
        WMPError = True
        Try
            Dim pMediaObject As WMPLib.IWMPMedia2 = e.pMediaObject
            Dim pErrorItem As WMPLib.IWMPErrorItem = pMediaObject.Error
            MessageBox.Show("Media error " & pErrorItem.errorCode.ToString("X") & " in " & pMediaObject.sourceURL)
        Catch ex As InvalidCastException
            MessageBox.Show("Player error.")
        End Try
    End Sub

    Private Sub TBExt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBExt.KeyPress 'capture keypress for Add button
        ' Enter in the extension box acts as pressing Add.
        If e.KeyChar = ChrW(Keys.Enter) Then
            BtnAdd.PerformClick()
        End If
    End Sub

    Private Sub DGVRoom_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVRoom.CellDoubleClick
        ' The grid row index is used straight as the array index, and Update later writes back to
        ' that same slot.
        editIndex = DGVRoom.CurrentRow.Index
        BtnAdd.Text = "Update"
        BtnDel.Text = "Cancel"
        TBRoom.Text = rooms(DGVRoom.CurrentRow.Index)
        TBExt.Text = exts(DGVRoom.CurrentRow.Index)
    End Sub

    Private Sub TBRoom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBRoom.KeyPress
        ' Enter in the room box moves the cursor to the extension box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            TBExt.Focus()
        End If
    End Sub
End Class
