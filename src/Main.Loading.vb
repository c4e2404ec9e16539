' Loads and saves the tab-separated settings file, opens and probes the serial device, builds the
' alarm tables, picks today's alarms and handles the main form's timer and menu items.
' Load_Settings fills the shared sys, rooms and exts arrays. Save_Settings writes those arrays
' back as three lines, and CmbRoom_Load and Open_COM read them. Load_Actions must run before
' Load_Today, because it adds the columns and primary key that alarmEvents needs and fills the
' table from the XML data file. Load_Today copies due rows into todayEvents. The five-second tick
' copies the first row of the sorted tasks view into workingdata and starts a call, and on a new
' day with no tasks left it resets Used and reloads.
Imports System.Text
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the settings file into sys, rooms and exts, one array per line. When the file is
    ''' absent it writes defaults, creates the data folders and copies the sound files instead.
    ''' Either way it ends by pointing the audio file dialog at the saved file or at the copied
    ''' Resources folder.
    ''' </summary>
    Private Sub Load_Settings()
        Dim fields() As String
        Dim delimiter As String = Chr(9)
        Dim currentLine As Short = 0
        ' rootFolder is the parent under which the no-file branch below creates the folder chain.
        Dim rootFolder As String = Environ("ALLUSERSPROFILE") & "\Application Data"

        ' The paths are set only when the profile path contains ProgramData. Otherwise appdata,
        ' datfile and sysfile keep the values they already hold, and rootFolder stays on the
        ' Application Data folder.
        If Environ("ALLUSERSPROFILE").Contains("ProgramData") Then
            appdata = Environ("ALLUSERSPROFILE") & "\Zenvizo\Wake Up Caller"
            datfile = appdata & "\vwc.dat"
            sysfile = appdata & "\vwc.sys"
            rootFolder = Environ("ALLUSERSPROFILE")
        End If

        If My.Computer.FileSystem.FileExists(sysfile) Then

            Using reader As New Microsoft.VisualBasic.FileIO.TextFieldParser(sysfile) 'live data infile
                ' Fields are split on tab only, matching the vbTab joins that Save_Settings
                ' writes.
                reader.SetDelimiters(delimiter)
                While Not (reader.EndOfData)
                    fields = reader.ReadFields()
                    If (currentLine = 0) Then
                        ' ReDim followed by Array.Copy gives each array exactly as many slots as
                        ' its line has fields, so a later Length check reflects the file.
                        ReDim sys(fields.Length - 1)
                        System.Array.Copy(fields, sys, fields.Length)
                    ElseIf (currentLine = 1) Then
                        ReDim rooms(fields.Length - 1)
                        System.Array.Copy(fields, rooms, fields.Length)
                    ElseIf (currentLine = 2) Then
                        ReDim exts(fields.Length - 1)
                        System.Array.Copy(fields, exts, fields.Length)
                    End If
                    currentLine += 1
                End While
            End Using

            ' These four checks run in sequence and each padding makes the next condition true. A
            ' six-field file gets slots 6 to 9 filled with "No", True, "5", True. Files of six to
            ' nine fields all reach the last step and are rewritten with ten fields. Files with
            ' fewer than six fields are left as read.
            If sys.Length = 6 Then
                ReDim Preserve sys(6)
                sys(6) = "No"
            End If
            If sys.Length = 7 Then
                ReDim Preserve sys(7)
                sys(7) = True
            End If
            If sys.Length = 8 Then
                ReDim Preserve sys(8)
                sys(8) = "5"
            End If
            If sys.Length = 9 Then
                ReDim Preserve sys(9)
                sys(9) = True
                ' The save runs only from the final padding step, so a file that already has ten
                ' fields is not rewritten on load.
                Save_Settings()
            End If

            ' Slot 8 is guaranteed here only for files that had six or more fields, since the
            ' padding above supplies it.
            beeps = sys(8)
        Else
            'default settings on no config file
            ReDim sys(9)
            sys(0) = "None"
            sys(1) = String.Empty
            sys(2) = "3"
            sys(3) = "30"
            sys(4) = "COM1"
            sys(5) = appdata
            sys(6) = "No"
            sys(7) = True
            sys(8) = "5"
            sys(9) = True
            ' Only element 0 is set and rooms and exts are not resized, so both arrays must
            ' already hold at least one slot at this point.
            rooms(0) = String.Empty
            exts(0) = String.Empty

            ' Folder errors are only shown in a message box and loading carries on, so each later
            ' step runs whether or not the folders were made.
            Try
                My.Computer.FileSystem.CreateDirectory(rootFolder & "\Zenvizo")
            Catch ex As Exception
                MessageBox.Show("Error creating Zenvizo directory: " & ex.Message)
            End Try

            Try
                My.Computer.FileSystem.CreateDirectory(appdata)
            Catch ex As Exception
                MessageBox.Show("Error creating Wake Up Caller directory: " & ex.Message)
            End Try

            ' Writing the defaults now means the next start takes the file branch above.
            Save_Settings()

            Try
                ' Copies the Resources folder beside the executable into appdata; the dialog below
                ' starts there when no audio file is set.
                My.Computer.FileSystem.CopyDirectory(My.Application.Info.DirectoryPath & "\Resources", appdata & "\Resources")
            Catch ex As Exception
                MessageBox.Show("Error copying audio files: " & ex.Message)
            End Try
        End If

        If String.IsNullOrEmpty(sys(1)) Then
            OFDAudio.InitialDirectory = appdata & "\Resources"
        Else
            ' The dialog opens in the folder that holds the saved audio file: "C:\Audio\greet.wav"
            ' gives "C:\Audio".
            OFDAudio.InitialDirectory = IO.Path.GetDirectoryName(sys(1))
            OFDAudio.FileName = sys(1)
        End If
        OFDAudio.Filter = "audio files (*.mp3;*.wav;*.wma)|*.mp3;*.wav;*.wma|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so 1 selects the audio pair of the filter rather than All files.
        OFDAudio.FilterIndex = 1

    End Sub
    ''' <summary>
    ''' Writes sys, rooms and exts as three tab-joined lines ending in CR LF and overwrites the
    ''' file, because append is False. Load_Settings reads the lines back in the same order.
    ''' </summary>
    Protected Friend Sub Save_Settings()
        Dim SysWriter As New IO.StreamWriter(sysfile, False)
        Dim writesys As New StringBuilder
        Dim writerooms As New StringBuilder
        Dim writeexts As New StringBuilder
        For Each item In sys
            writesys.Append(item & vbTab)
        Next
        ' Removes the trailing tab. Unlike rooms and exts, sys gets no length guard, so it needs
        ' at least one element here.
        writesys.Remove(writesys.Length - 1, 1)
        For Each item In rooms
            writerooms.Append(item & vbTab)
        Next
        ' Example: rooms {"101","102"} builds "101<tab>102<tab>" and becomes "101<tab>102". A
        ' single blank room builds one tab and becomes an empty line. The guard covers an array
        ' with no elements.
        If writerooms.Length > 0 Then writerooms.Remove(writerooms.Length - 1, 1)
        For Each item In exts
            writeexts.Append(item & vbTab)
        Next
        If writeexts.Length > 0 Then writeexts.Remove(writeexts.Length - 1, 1)
        Try
            SysWriter.Write(writesys.ToString() & vbCr & vbLf)
            SysWriter.Write(writerooms.ToString() & vbCr & vbLf)
            SysWriter.Write(writeexts.ToString() & vbCr & vbLf)
            SysWriter.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Refills the room box from rooms. A blank entry is skipped when it is the only one, so a new
    ''' settings file with one blank room shows as no rooms. In a longer list a blank entry appears
    ''' as a marker instead, so it still counts toward the tooltip choice below.
    ''' </summary>
    Protected Friend Sub CmbRoom_Load()
        CmbRoom.Items.Clear()
        For Each item In rooms
            If Not String.IsNullOrEmpty(item) Then
                CmbRoom.Items.Add(item)
            ElseIf rooms.Length > 1 Then
                CmbRoom.Items.Add("Blank data error")
            End If
        Next
        If CmbRoom.Items.Count.Equals(0) Then
            ToolTipMain.SetToolTip(Me.CmbRoom, "No rooms found, click to enter data")
        Else
            ToolTipMain.SetToolTip(Me.CmbRoom, "Select room for alarm call")
        End If
    End Sub
    ''' <summary>
    ''' Opens the port named in sys(4) with fixed line settings, sends the ID request and sorts the
    ''' one-line reply into three cases. A failed open, write or read, or an unknown reply, logs to
    ''' the error box, shows a message and brings up the Ports form so another port can be chosen.
    ''' </summary>
    Private Sub Open_COM()
        Dim CheckID As String = String.Empty
        Try
            With SerialPort1
                .PortName = sys(4)
                .BaudRate = 9600
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Handshake = IO.Ports.Handshake.RequestToSend
                ' With 5000 ms timeouts, a device that never sends a CR makes ReadLine throw after
                ' five seconds, and that error lands in the last Catch.
                .ReadTimeout = 5000
                .WriteTimeout = 5000
                ' WriteLine appends CR, and ReadLine returns the text up to the first CR without
                ' it, so the reply can be compared as a plain string.
                .NewLine = vbCr
                .Open()
            End With
        Catch x As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com port failed to initialize. Error: (" & sys(4) & ") " & x.Message & vbCrLf)
            MessageBox.Show("COM port failed to initialize. Error: (" & sys(4) & ")" & vbCrLf & x.Message, "COM error")
            Ports.StartPosition = FormStartPosition.CenterScreen
            Ports.Visible = True
            Ports.Activate()
            Exit Sub
        End Try
        'send request for ID
        Try
            ' Clearing both buffers stops leftover bytes from an earlier exchange being read as
            ' the reply.
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.WriteLine("q")
        Catch x As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error requesting PB-100 ID: (" & sys(4) & ") " & x.Message & vbCrLf)
            MessageBox.Show("COM port error: (" & sys(4) & ")" & vbCrLf & x.Message, "COM error")
            Ports.StartPosition = FormStartPosition.CenterScreen
            Ports.Visible = True
            Ports.Activate()
            Exit Sub
        End Try
        'receive ID
        Try
            CheckID = SerialPort1.ReadLine()
            ' The comparison is exact. A reply with extra spaces or other text falls to the
            ' not-found branch.
            If CheckID = "PB100" Then
                allowbeep = True
                Status1.Text = sys(4) & " selected: OK"
            ElseIf CheckID = "E" Then
                allowbeep = False
                Status1.Text = sys(4) & " selected: OK, but no beep support"
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " PB-100 revision does not support beep command (" & sys(4) & ")" & vbCrLf)
            Else
                Status1.Text = sys(4) & " selected: Error: PB-100 not found"
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " PB-100 not found (" & sys(4) & ")" & vbCrLf)
                MessageBox.Show("PB-100 not found (" & sys(4) & ")", "COM error")
                Ports.StartPosition = FormStartPosition.CenterScreen
                Ports.Visible = True
                Ports.Activate()
            End If
        Catch x As Exception
            Status1.Text = sys(4) & " selected: Error: PB-100 not found"
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error receiving PB-100 ID: (" & sys(4) & ") " & x.Message & vbCrLf)
            MessageBox.Show("COM port error: (" & sys(4) & ")" & vbCrLf & x.Message, "COM error")
            Ports.StartPosition = FormStartPosition.CenterScreen
            Ports.Visible = True
            Ports.Activate()
        End Try
    End Sub
    ''' <summary>
    ''' Gives alarmEvents and EditalarmEvents the same ten columns in the same order, with EventID
    ''' as primary key. It then loads alarmEvents from the data file, or writes the file when it
    ''' does not yet exist.
    ''' </summary>
    Private Sub Load_Actions()
        alarmEvents.Columns.Add("Room", Type.GetType("System.String"))
        alarmEvents.Columns.Add("Phone", Type.GetType("System.String"))
        alarmEvents.Columns.Add("Time", Type.GetType("System.DateTime"))
        alarmEvents.Columns.Add("Start Date", Type.GetType("System.DateTime"))
        alarmEvents.Columns.Add("Days", Type.GetType("System.String"))
        alarmEvents.Columns.Add("End Date", Type.GetType("System.DateTime"))
        alarmEvents.Columns.Add("Retry", Type.GetType("System.Int16"))
        ' EventID is the eighth column, index 7, and it is the key that Rows.Find in Load_Today
        ' uses on the edit copy.
        Dim pk As DataColumn() = {alarmEvents.Columns.Add("EventID", Type.GetType("System.String"))}
        alarmEvents.PrimaryKey = pk
        alarmEvents.Columns.Add("Greeting", Type.GetType("System.String"))
        alarmEvents.Columns.Add("Audio", Type.GetType("System.String"))
        If My.Computer.FileSystem.FileExists(datfile) Then
            actions.ReadXml(datfile)
        Else
            ' Writing actions out on first start creates the data file that later saves and loads
            ' use.
            actions.WriteXml(datfile)
        End If
        alarmEvents.DefaultView.Sort = "Start Date"

        EditalarmEvents.Columns.Add("Room", Type.GetType("System.String"))
        EditalarmEvents.Columns.Add("Phone", Type.GetType("System.String"))
        EditalarmEvents.Columns.Add("Time", Type.GetType("System.DateTime"))
        EditalarmEvents.Columns.Add("Start Date", Type.GetType("System.DateTime"))
        EditalarmEvents.Columns.Add("Days", Type.GetType("System.String"))
        EditalarmEvents.Columns.Add("End Date", Type.GetType("System.DateTime"))
        EditalarmEvents.Columns.Add("Retry", Type.GetType("System.Int16"))
        Dim pk1 As DataColumn() = {EditalarmEvents.Columns.Add("EventID", Type.GetType("System.String"))}
        EditalarmEvents.PrimaryKey = pk1
        EditalarmEvents.Columns.Add("Greeting", Type.GetType("System.String"))
        EditalarmEvents.Columns.Add("Audio", Type.GetType("System.String"))
        EditalarmEvents.DefaultView.Sort = "Start Date"
    End Sub
    ''' <summary>
    ''' Rebuilds todayEvents from alarmEvents. A row is added when its date range holds today, its
    ''' Days value holds today's code, and it is neither already used nor the alarm now held in
    ''' workingdata. Rows past their end date, or used rows whose end date is today, get an empty
    ''' Days value and are then deleted from the table and saved to the file.
    ''' </summary>
    Protected Friend Sub Load_Today()
        If StopAll = False Then
            ' Clear keeps the columns, so they are added only on the first call, when the table
            ' has none.
            todayEvents.Clear()
            Dim todayCode As String
            If todayEvents.Columns.Count.Equals(0) Then
                todayEvents.Columns.Add("Room", Type.GetType("System.String"))
                todayEvents.Columns.Add("Phone", Type.GetType("System.String"))
                todayEvents.Columns.Add("Time", Type.GetType("System.DateTime"))
                todayEvents.Columns.Add("Start Date", Type.GetType("System.DateTime"))
                todayEvents.Columns.Add("Days", Type.GetType("System.String"))
                todayEvents.Columns.Add("End Date", Type.GetType("System.DateTime"))
                todayEvents.Columns.Add("Retry", Type.GetType("System.Int16"))
                Dim pk As DataColumn() = {todayEvents.Columns.Add("EventID", Type.GetType("System.String"))}
                todayEvents.PrimaryKey = pk
                todayEvents.Columns.Add("Greeting", Type.GetType("System.String"))
                todayEvents.Columns.Add("Audio", Type.GetType("System.String"))
            End If
            Dim rightNow As DateTime = Now()
            ' The Days column holds the two-letter English day codes that the day boxes store:
            ' "Mon" becomes "Mo", and IndexOf finds it inside a value such as "MoWeFr".
            todayCode = rightNow.ToString("ddd", Globalization.CultureInfo.InvariantCulture).Remove(2, 1)
            For Each remind As DataRow In alarmEvents.Rows
                rightNow = Now()
                ' The comparison includes the time of day. With an End Date stored at midnight of
                ' 5 June, any moment after that midnight counts as past, so the row is blanked for
                ' deletion.
                If rightNow.CompareTo(CDate(remind.Item("End Date"))) > 0 Then
                    remind.Item("Days") = String.Empty
                Else
                    If isBetween(CDate(remind.Item("Start Date")), CDate(remind.Item("End date"))) Then
                        If firsttime = True Then
                            rightNow = Now()
                            ' On the first load the time decides. With a 07:00 alarm, a load at
                            ' 06:30 gives -1 and the alarm is taken, but a load at 07:30 gives 1
                            ' and the row is marked used instead. A day change loads the row
                            ' regardless of the time.
                            If (rightNow.TimeOfDay.CompareTo(CDate(remind.Item("Time")).TimeOfDay) < 1) Or (Not lastloadday = DateAndTime.Today.Day) Then 'should always load if after midnight
                                If remind.Item("Days").ToString.IndexOf(todayCode) > -1 Then 'bug here if data lacks valid end date
                                    Try
                                        ' workingdata(7) holds the EventID of the alarm in
                                        ' progress, because the tick copies columns in table
                                        ' order. If reading it throws, the Catch imports the row
                                        ' anyway.
                                        If Not String.IsNullOrEmpty(workingdata(7)) AndAlso remind("EventID").ToString <> workingdata(7) Then
                                            todayEvents.ImportRow(remind) 'check we are not reloading current alarm when form is reloaded
                                        ElseIf String.IsNullOrEmpty(workingdata(7)) Then
                                            todayEvents.ImportRow(remind)
                                        End If
                                    Catch ex As Exception
                                        todayEvents.ImportRow(remind)
                                    End Try

                                End If
                            Else
                                rightNow = CDate(remind.Item("End Date"))
                                If rightNow.Date = DateAndTime.Today.Date Then
                                    remind.Item("Days") = String.Empty
                                Else
                                    ' ReDim Preserve with the current Length grows Used by one
                                    ' slot. The EventID stored there keeps the row out of later
                                    ' loads until the midnight reset.
                                    ReDim Preserve Used(Used.Length)
                                    Used(Used.Length - 1) = remind.Item("EventID").ToString
                                End If
                            End If
                        Else
                            ' After the first load the Used list decides instead of the clock,
                            ' unless the day has changed.
                            If Not Used.Contains(remind.Item("EventID").ToString) Or (Not lastloadday = DateAndTime.Today.Day) Then 'check if event has been used since midnight
                                If remind.Item("Days").ToString.IndexOf(todayCode) <> -1 Then
                                    Try
                                        If Not String.IsNullOrEmpty(workingdata(7)) AndAlso remind("EventID").ToString <> workingdata(7) Then
                                            todayEvents.ImportRow(remind) 'check we are not reloading current alarm when form is reloaded
                                        ElseIf String.IsNullOrEmpty(workingdata(7)) Then
                                            todayEvents.ImportRow(remind)
                                        End If
                                    Catch ex As Exception
                                        todayEvents.ImportRow(remind)
                                    End Try

                                End If
                            Else
                                If Used.Contains(remind.Item("EventID").ToString) And CDate(remind.Item("End Date")).Date = DateAndTime.Today.Date Then
                                    remind.Item("Days") = String.Empty 'blank data so future events not carried over to today on changing day
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            Dim deleting As DataRow()
            ' Selects every row blanked above, whichever branch blanked it.
            deleting = alarmEvents.Select("Days = ''")
            If deleting IsNot Nothing AndAlso deleting.Length > 0 Then
                For i = 0 To deleting.Length - 1
                    ' While the data form is open, the same EventID is also deleted from the edit
                    ' copy so the two tables stay in step. A row missing there is ignored.
                    If Data.Visible = True Then
                        Try
                            EditalarmEvents.Rows.Find(deleting(i).Item("EventID")).Delete()
                        Catch ex As Exception
                        End Try
                    End If
                    deleting(i).Delete()
                Next
                ' AcceptChanges removes the deleted rows for good before the table is written to
                ' the data file.
                EditalarmEvents.AcceptChanges()
                alarmEvents.AcceptChanges()
                alarmEvents.WriteXml(datfile)
            End If
            alarmEvents.DefaultView.Sort = "Start Date"
            ' Sorting by Time and then EventID puts the earliest alarm first, which is the row the
            ' tick reads.
            tasks.Sort = "Time, EventID"
            status1Update()
        End If
    End Sub
    ''' <summary>
    ''' On each tick with alarms enabled: if tasks are waiting and no call is active, it starts a
    ''' call for the first task once that task's time of day has come. If no tasks remain, it
    ''' reloads when the day has changed.
    ''' </summary>
    Private Sub Tmr5sec_Tick(sender As Object, e As EventArgs) Handles Tmr5sec.Tick
        If StopAll = False Then
            If Not tasks.Count.Equals(0) Then
                If alarmAct = False Then
                    tasks.Sort = "Time, EventID" 'just to be safe!
                    ' Only the time of day is compared, so the start date plays no part here;
                    ' Load_Today has already filtered by date.
                    Dim alTime As TimeSpan = CDate(tasks.Item(0).Item("Time")).TimeOfDay
                    Dim sysTime As TimeSpan = Now.TimeOfDay
                    If alTime <= sysTime Then
                        Dim i As Integer = 0
                        Do
                            ' Copies the ten columns as strings into workingdata in column order,
                            ' so slot 7 is the EventID.
                            workingdata(i) = tasks.Item(0).Row(i).ToString
                            i += 1
                        Loop Until i = 10
                        alarmActState(True)
                        AlarmCall()
                    End If
                End If
            Else
                If Not lastloadday = Today.Day Then 'catches midnight and loads today's alarms with new 'used' array
                    ' Used is reset to one slot holding today's day of year, so yesterday's IDs no
                    ' longer block anything. lastloadday is updated only after Load_Today returns,
                    ' so the day-change test inside it still sees the old day and loads rows
                    ' regardless of Used.
                    ReDim Used(0)
                    Used(0) = Today.DayOfYear
                    Load_Today()
                    lastloadday = Today.Day
                End If
            End If

        End If
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub
    Private Sub SetCOMPortToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetCOMPortToolStripMenuItem.Click
        Ports.Location = Me.Location
        Ports.Visible = True
    End Sub
    Private Sub EditSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditSettingsToolStripMenuItem.Click
        Settings.Location = Me.Location
        Settings.Visible = True
    End Sub
    ''' <summary>
    ''' Builds a fresh edit copy from alarmEvents each time. Only a Cancel result keeps the data
    ''' form hidden, and a Yes result disables all alarms before the form is shown.
    ''' </summary>
    Private Sub ViewDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewDataToolStripMenuItem.Click
        EditalarmEvents.Clear()
        For Each row As DataRow In alarmEvents.Rows
            EditalarmEvents.ImportRow(row)
        Next
        If StopAll = False Then
            Dim disablealarms As MsgBoxResult = MsgBox("Disable alarms for editing?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "Editing Disabled")
            If disablealarms = MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf disablealarms = MsgBoxResult.Yes Then
                DisableAll()
            End If
        End If
        Data.Visible = True
    End Sub
    Private Sub ViewLogFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewLogFileToolStripMenuItem.Click
        LogView.Visible = True
    End Sub
    ''' <summary>
    ''' Ends the active call. It stops the timers and playback, resets beeps to 5 and adds the
    ''' current EventID to Used so Load_Today skips it for the rest of the day. It then logs the
    ''' stop, sends H, which the error text calls a hangup, and moves on with Next_Alarm.
    ''' </summary>
    Private Sub StopAlarmToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StopAlarmToolStripMenuItem.Click
        alarmActState(False)
        TmrCOM.Stop()
        TmrCPC.Stop()
        WMPMain.Ctlcontrols.stop()
        pause = False
        WMPError = False
        TmrBeep.Stop()
        beeps = 5
        ReDim Preserve Used(Used.Length)
        Used(Used.Length - 1) = workingdata(7)
        WriteLog(workingdata(0), workingdata(1), FormatDateTime(workingdata(2), DateFormat.LongTime), "Alarm stopped by menu")
        ' A failed reopen is only logged, and the write below then reports its own error in turn.
        If Not SerialPort1.IsOpen = True Then
            Try
                SerialPort1.Open()
            Catch ex As Exception
                Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error opening serial port on stop all alarms event: " & ex.Message & vbCrLf)
            End Try
        End If
        Try
            SerialPort1.WriteLine("H")
        Catch ex As Exception
            Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Com error on hangup after stop all alarms event: " & ex.Message & vbCrLf)
        End Try
        Next_Alarm()
    End Sub
    Private Sub TestAlarmCallToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestAlarmCallToolStripMenuItem.Click
        Set_Test_Alarm()
    End Sub
    Private Sub ResetPB100COMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetPB100COMToolStripMenuItem.Click
        Try
            If Not SerialPort1.IsOpen = True Then
                SerialPort1.Open()
            End If
            ' Discards pending bytes before sending H, so the device gets the command on a clean
            ' line.
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.WriteLine("H")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub SetTestNumberToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetTestNumberToolStripMenuItem.Click
        ' The current number is offered as the default. A cancelled box returns an empty string,
        ' which then replaces debugnum.
        debugnum = InputBox("Number for test call", "Phone", debugnum)
    End Sub
    Private Sub ViewLogFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewLogFolderToolStripMenuItem.Click
        ' Quoted, so a folder with spaces or backslashes reaches Explorer as one argument.
        Process.Start("explorer.exe", """" & sys(5) & """")
    End Sub
    Private Sub CreateErrorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateErrorToolStripMenuItem.Click
        Errors.TBErrors.AppendText(FormatDateTime(Now, DateFormat.GeneralDate) & " Debug test error created" & vbCrLf)
    End Sub
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' Offsetting the location by the form's width places the About window against the main
        ' form's right edge.
        Dim copy As New Point(Me.Location)
        copy.Offset(Me.Width, 0)
        About.Location = copy
        About.Visible = True
    End Sub
    Private Sub ViewErrorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewErrorsToolStripMenuItem.Click
        ' Uses the same right-edge placement as About, and BringToFront raises the window even
        ' when it was already visible.
        Dim copy As New Point(Me.Location)
        copy.Offset(Me.Width, 0)
        Errors.Location = copy
        Errors.Visible = True
        Errors.BringToFront()
    End Sub
    Private Sub ClearErrorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearErrorsToolStripMenuItem.Click
        ' Clearing the box removes every logged error line and hides the window.
        Errors.TBErrors.Clear()
        Errors.Visible = False
    End Sub
End Class
