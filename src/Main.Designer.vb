Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.DTPStart = New System.Windows.Forms.DateTimePicker()
        Me.DTPStop = New System.Windows.Forms.DateTimePicker()
        Me.LblRoom = New System.Windows.Forms.Label()
        Me.LblDate = New System.Windows.Forms.Label()
        Me.LblUntil = New System.Windows.Forms.Label()
        Me.ChkSu = New System.Windows.Forms.CheckBox()
        Me.LblTime = New System.Windows.Forms.Label()
        Me.CmbMinute = New System.Windows.Forms.ComboBox()
        Me.CmbHour = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbRoom = New System.Windows.Forms.ComboBox()
        Me.RadAM = New System.Windows.Forms.RadioButton()
        Me.RadPM = New System.Windows.Forms.RadioButton()
        Me.ChkMo = New System.Windows.Forms.CheckBox()
        Me.ChkTu = New System.Windows.Forms.CheckBox()
        Me.ChkWe = New System.Windows.Forms.CheckBox()
        Me.ChkTh = New System.Windows.Forms.CheckBox()
        Me.ChkFr = New System.Windows.Forms.CheckBox()
        Me.ChkSa = New System.Windows.Forms.CheckBox()
        Me.ChkRepeat = New System.Windows.Forms.CheckBox()
        Me.ChkWeekdays = New System.Windows.Forms.CheckBox()
        Me.ChkWeekends = New System.Windows.Forms.CheckBox()
        Me.BtnAccept = New System.Windows.Forms.Button()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewLogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetCOMPortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StopAlarmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableAllAlarmsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DebugMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestAlarmCallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetPB100COMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetTestNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewLogFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateErrorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeakTimeTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagnosticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewErrorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearErrorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Status1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Tmr5sec = New System.Windows.Forms.Timer(Me.components)
        Me.TmrCOM = New System.Windows.Forms.Timer(Me.components)
        Me.TmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.TmrCallProgress = New System.Windows.Forms.Timer(Me.components)
        Me.TmrBeep = New System.Windows.Forms.Timer(Me.components)
        Me.TmrCPC = New System.Windows.Forms.Timer(Me.components)
        Me.TmrDialing = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.PBAlarm = New System.Windows.Forms.PictureBox()
        Me.ChkMore = New System.Windows.Forms.CheckBox()
        Me.LblOn = New System.Windows.Forms.Label()
        Me.ChkTime = New System.Windows.Forms.CheckBox()
        Me.BtnAudio = New System.Windows.Forms.Button()
        Me.TmrDebug = New System.Windows.Forms.Timer(Me.components)
        Me.TmrAudioCheck = New System.Windows.Forms.Timer(Me.components)
        Me.OFDAudio = New System.Windows.Forms.OpenFileDialog()
        Me.WMPMain = New AxWMPLib.AxWindowsMediaPlayer()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PBAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WMPMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DTPStart
        '
        Me.DTPStart.CustomFormat = "MMM d, yyyy"
        Me.DTPStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPStart.Location = New System.Drawing.Point(65, 95)
        Me.DTPStart.MinDate = New Date(2010, 12, 1, 0, 0, 0, 0)
        Me.DTPStart.Name = "DTPStart"
        Me.DTPStart.Size = New System.Drawing.Size(90, 20)
        Me.DTPStart.TabIndex = 5
        Me.ToolTipMain.SetToolTip(Me.DTPStart, "Select date for alarm")
        Me.DTPStart.Value = New Date(2010, 12, 1, 0, 0, 0, 0)
        '
        'DTPStop
        '
        Me.DTPStop.CustomFormat = "MMM d, yyyy"
        Me.DTPStop.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPStop.Location = New System.Drawing.Point(65, 218)
        Me.DTPStop.Name = "DTPStop"
        Me.DTPStop.Size = New System.Drawing.Size(90, 20)
        Me.DTPStop.TabIndex = 16
        Me.ToolTipMain.SetToolTip(Me.DTPStop, "Select end date for alarm")
        Me.DTPStop.Visible = False
        '
        'LblRoom
        '
        Me.LblRoom.AutoSize = True
        Me.LblRoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRoom.Location = New System.Drawing.Point(3, 30)
        Me.LblRoom.Name = "LblRoom"
        Me.LblRoom.Size = New System.Drawing.Size(56, 20)
        Me.LblRoom.TabIndex = 100
        Me.LblRoom.Text = "Room"
        Me.ToolTipMain.SetToolTip(Me.LblRoom, "Select room for alarm call")
        '
        'LblDate
        '
        Me.LblDate.AutoSize = True
        Me.LblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDate.Location = New System.Drawing.Point(11, 94)
        Me.LblDate.Name = "LblDate"
        Me.LblDate.Size = New System.Drawing.Size(48, 20)
        Me.LblDate.TabIndex = 100
        Me.LblDate.Text = "Date"
        Me.LblDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTipMain.SetToolTip(Me.LblDate, "Select date for alarm")
        '
        'LblUntil
        '
        Me.LblUntil.AutoSize = True
        Me.LblUntil.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUntil.Location = New System.Drawing.Point(13, 218)
        Me.LblUntil.Name = "LblUntil"
        Me.LblUntil.Size = New System.Drawing.Size(46, 20)
        Me.LblUntil.TabIndex = 100
        Me.LblUntil.Text = "Until"
        Me.ToolTipMain.SetToolTip(Me.LblUntil, "Select end date for alarm")
        Me.LblUntil.Visible = False
        '
        'ChkSu
        '
        Me.ChkSu.AutoSize = True
        Me.ChkSu.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ChkSu.Location = New System.Drawing.Point(183, 181)
        Me.ChkSu.Name = "ChkSu"
        Me.ChkSu.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ChkSu.Size = New System.Drawing.Size(28, 31)
        Me.ChkSu.TabIndex = 15
        Me.ChkSu.Text = "Su"
        Me.ToolTipMain.SetToolTip(Me.ChkSu, "Sundays")
        Me.ChkSu.UseVisualStyleBackColor = True
        Me.ChkSu.Visible = False
        '
        'LblTime
        '
        Me.LblTime.AutoSize = True
        Me.LblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.Location = New System.Drawing.Point(12, 64)
        Me.LblTime.Name = "LblTime"
        Me.LblTime.Size = New System.Drawing.Size(47, 20)
        Me.LblTime.TabIndex = 100
        Me.LblTime.Text = "Time"
        Me.ToolTipMain.SetToolTip(Me.LblTime, "Select time for alarm")
        '
        'CmbMinute
        '
        Me.CmbMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMinute.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMinute.FormattingEnabled = True
        Me.CmbMinute.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.CmbMinute.Location = New System.Drawing.Point(119, 61)
        Me.CmbMinute.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.CmbMinute.MaxDropDownItems = 12
        Me.CmbMinute.Name = "CmbMinute"
        Me.CmbMinute.Size = New System.Drawing.Size(50, 28)
        Me.CmbMinute.TabIndex = 2
        Me.ToolTipMain.SetToolTip(Me.CmbMinute, "Set Minute")
        '
        'CmbHour
        '
        Me.CmbHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbHour.FormattingEnabled = True
        Me.CmbHour.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.CmbHour.Location = New System.Drawing.Point(65, 61)
        Me.CmbHour.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.CmbHour.MaxDropDownItems = 12
        Me.CmbHour.Name = "CmbHour"
        Me.CmbHour.Size = New System.Drawing.Size(50, 28)
        Me.CmbHour.TabIndex = 1
        Me.ToolTipMain.SetToolTip(Me.CmbHour, "Set Hour")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(111, 61)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 24)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = ":"
        '
        'CmbRoom
        '
        Me.CmbRoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbRoom.FormattingEnabled = True
        Me.CmbRoom.Location = New System.Drawing.Point(65, 27)
        Me.CmbRoom.Name = "CmbRoom"
        Me.CmbRoom.Size = New System.Drawing.Size(146, 28)
        Me.CmbRoom.TabIndex = 0
        '
        'RadAM
        '
        Me.RadAM.AutoSize = True
        Me.RadAM.Checked = True
        Me.RadAM.Location = New System.Drawing.Point(175, 59)
        Me.RadAM.Name = "RadAM"
        Me.RadAM.Size = New System.Drawing.Size(41, 17)
        Me.RadAM.TabIndex = 3
        Me.RadAM.TabStop = True
        Me.RadAM.Text = "AM"
        Me.ToolTipMain.SetToolTip(Me.RadAM, "Set as AM")
        Me.RadAM.UseVisualStyleBackColor = True
        '
        'RadPM
        '
        Me.RadPM.AutoSize = True
        Me.RadPM.Location = New System.Drawing.Point(175, 74)
        Me.RadPM.Name = "RadPM"
        Me.RadPM.Size = New System.Drawing.Size(41, 17)
        Me.RadPM.TabIndex = 4
        Me.RadPM.Text = "PM"
        Me.ToolTipMain.SetToolTip(Me.RadPM, "Set as PM")
        Me.RadPM.UseVisualStyleBackColor = True
        '
        'ChkMo
        '
        Me.ChkMo.AutoSize = True
        Me.ChkMo.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ChkMo.Location = New System.Drawing.Point(15, 181)
        Me.ChkMo.Name = "ChkMo"
        Me.ChkMo.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.ChkMo.Size = New System.Drawing.Size(28, 31)
        Me.ChkMo.TabIndex = 9
        Me.ChkMo.Text = "Mo"
        Me.ToolTipMain.SetToolTip(Me.ChkMo, "Mondays")
        Me.ChkMo.UseVisualStyleBackColor = True
        Me.ChkMo.Visible = False
        '
        'ChkTu
        '
        Me.ChkTu.AutoSize = True
        Me.ChkTu.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ChkTu.Location = New System.Drawing.Point(43, 181)
        Me.ChkTu.Name = "ChkTu"
        Me.ChkTu.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ChkTu.Size = New System.Drawing.Size(28, 31)
        Me.ChkTu.TabIndex = 10
        Me.ChkTu.Text = "Tu"
        Me.ToolTipMain.SetToolTip(Me.ChkTu, "Tuesdays")
        Me.ChkTu.UseVisualStyleBackColor = True
        Me.ChkTu.Visible = False
        '
        'ChkWe
        '
        Me.ChkWe.AutoSize = True
        Me.ChkWe.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ChkWe.Location = New System.Drawing.Point(71, 181)
        Me.ChkWe.Name = "ChkWe"
        Me.ChkWe.Size = New System.Drawing.Size(28, 31)
        Me.ChkWe.TabIndex = 11
        Me.ChkWe.Text = "We"
        Me.ToolTipMain.SetToolTip(Me.ChkWe, "Wednesdays")
        Me.ChkWe.UseVisualStyleBackColor = True
        Me.ChkWe.Visible = False
        '
        'ChkTh
        '
        Me.ChkTh.AutoSize = True
        Me.ChkTh.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ChkTh.Location = New System.Drawing.Point(99, 181)
        Me.ChkTh.Name = "ChkTh"
        Me.ChkTh.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ChkTh.Size = New System.Drawing.Size(28, 31)
        Me.ChkTh.TabIndex = 12
        Me.ChkTh.Text = "Th"
        Me.ToolTipMain.SetToolTip(Me.ChkTh, "Thursdays")
        Me.ChkTh.UseVisualStyleBackColor = True
        Me.ChkTh.Visible = False
        '
        'ChkFr
        '
        Me.ChkFr.AutoSize = True
        Me.ChkFr.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ChkFr.Location = New System.Drawing.Point(127, 181)
        Me.ChkFr.Name = "ChkFr"
        Me.ChkFr.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ChkFr.Size = New System.Drawing.Size(28, 31)
        Me.ChkFr.TabIndex = 13
        Me.ChkFr.Text = "Fr"
        Me.ToolTipMain.SetToolTip(Me.ChkFr, "Fridays")
        Me.ChkFr.UseVisualStyleBackColor = True
        Me.ChkFr.Visible = False
        '
        'ChkSa
        '
        Me.ChkSa.AutoSize = True
        Me.ChkSa.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ChkSa.Location = New System.Drawing.Point(155, 181)
        Me.ChkSa.Name = "ChkSa"
        Me.ChkSa.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ChkSa.Size = New System.Drawing.Size(28, 31)
        Me.ChkSa.TabIndex = 14
        Me.ChkSa.Text = "Sa"
        Me.ToolTipMain.SetToolTip(Me.ChkSa, "Saturdays")
        Me.ChkSa.UseVisualStyleBackColor = True
        Me.ChkSa.Visible = False
        '
        'ChkRepeat
        '
        Me.ChkRepeat.AutoSize = True
        Me.ChkRepeat.Location = New System.Drawing.Point(5, 127)
        Me.ChkRepeat.Name = "ChkRepeat"
        Me.ChkRepeat.Size = New System.Drawing.Size(61, 17)
        Me.ChkRepeat.TabIndex = 6
        Me.ChkRepeat.Text = "Repeat"
        Me.ChkRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipMain.SetToolTip(Me.ChkRepeat, "Select to repeat alarm between two dates")
        Me.ChkRepeat.UseVisualStyleBackColor = True
        Me.ChkRepeat.Visible = False
        '
        'ChkWeekdays
        '
        Me.ChkWeekdays.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkWeekdays.Location = New System.Drawing.Point(65, 152)
        Me.ChkWeekdays.Name = "ChkWeekdays"
        Me.ChkWeekdays.Size = New System.Drawing.Size(71, 23)
        Me.ChkWeekdays.TabIndex = 7
        Me.ChkWeekdays.Text = "Weekdays"
        Me.ChkWeekdays.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipMain.SetToolTip(Me.ChkWeekdays, "Click to select all weekdays (Mo-Fr)")
        Me.ChkWeekdays.UseVisualStyleBackColor = True
        Me.ChkWeekdays.Visible = False
        '
        'ChkWeekends
        '
        Me.ChkWeekends.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkWeekends.Location = New System.Drawing.Point(142, 152)
        Me.ChkWeekends.Name = "ChkWeekends"
        Me.ChkWeekends.Size = New System.Drawing.Size(69, 23)
        Me.ChkWeekends.TabIndex = 8
        Me.ChkWeekends.Text = "Weekends"
        Me.ChkWeekends.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipMain.SetToolTip(Me.ChkWeekends, "Click to select all weekends (Sa-Su)")
        Me.ChkWeekends.UseVisualStyleBackColor = True
        Me.ChkWeekends.Visible = False
        '
        'BtnAccept
        '
        Me.BtnAccept.Location = New System.Drawing.Point(65, 244)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.Size = New System.Drawing.Size(71, 23)
        Me.BtnAccept.TabIndex = 17
        Me.BtnAccept.Text = "Apply"
        Me.ToolTipMain.SetToolTip(Me.BtnAccept, "Add alarm to schedule as set")
        Me.BtnAccept.UseVisualStyleBackColor = True
        '
        'BtnReset
        '
        Me.BtnReset.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnReset.Location = New System.Drawing.Point(142, 244)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(69, 23)
        Me.BtnReset.TabIndex = 18
        Me.BtnReset.Text = "Clear"
        Me.ToolTipMain.SetToolTip(Me.BtnReset, "Clear current selections for alarm")
        Me.BtnReset.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.HelpToolStripMenuItem, Me.ErrorsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(218, 24)
        Me.MenuStrip1.TabIndex = 19
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportToolStripMenuItem, Me.ViewLogFileToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        Me.FileToolStripMenuItem.ToolTipText = "import file and view logs"
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ImportToolStripMenuItem.Text = "&Import Rooms"
        Me.ImportToolStripMenuItem.ToolTipText = "Import names and numbers from a file"
        '
        'ViewLogFileToolStripMenuItem
        '
        Me.ViewLogFileToolStripMenuItem.Name = "ViewLogFileToolStripMenuItem"
        Me.ViewLogFileToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ViewLogFileToolStripMenuItem.Text = "&View Activity Logs"
        Me.ViewLogFileToolStripMenuItem.ToolTipText = "View program activity log files"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.ShowShortcutKeys = False
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        Me.ExitToolStripMenuItem.ToolTipText = "Exit the program"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetCOMPortToolStripMenuItem, Me.EditSettingsToolStripMenuItem, Me.ViewDataToolStripMenuItem, Me.ToolStripSeparator2, Me.StopAlarmToolStripMenuItem, Me.DisableAllAlarmsToolStripMenuItem, Me.ToolStripSeparator3, Me.DebugMenuToolStripMenuItem, Me.DiagnosticsToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.SettingsToolStripMenuItem.Text = "&Tools"
        Me.SettingsToolStripMenuItem.ToolTipText = "Settings, Schedules, and Alarm Controls"
        '
        'SetCOMPortToolStripMenuItem
        '
        Me.SetCOMPortToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SetCOMPortToolStripMenuItem.Name = "SetCOMPortToolStripMenuItem"
        Me.SetCOMPortToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SetCOMPortToolStripMenuItem.Text = "Set &Com Port / Log Folder"
        Me.SetCOMPortToolStripMenuItem.ToolTipText = "Set Com port and folder for log files"
        '
        'EditSettingsToolStripMenuItem
        '
        Me.EditSettingsToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EditSettingsToolStripMenuItem.Name = "EditSettingsToolStripMenuItem"
        Me.EditSettingsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.EditSettingsToolStripMenuItem.Text = "&Rooms / Alarm Call Settings"
        Me.EditSettingsToolStripMenuItem.ToolTipText = "Set up the room and phone number list," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alarm audio, call le" & _
    "ngth, and retry count"
        '
        'ViewDataToolStripMenuItem
        '
        Me.ViewDataToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ViewDataToolStripMenuItem.Name = "ViewDataToolStripMenuItem"
        Me.ViewDataToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ViewDataToolStripMenuItem.Text = "&Edit / View Schedule"
        Me.ViewDataToolStripMenuItem.ToolTipText = "View the alarms that are set and today's schedule"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(219, 6)
        '
        'StopAlarmToolStripMenuItem
        '
        Me.StopAlarmToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StopAlarmToolStripMenuItem.Enabled = False
        Me.StopAlarmToolStripMenuItem.Name = "StopAlarmToolStripMenuItem"
        Me.StopAlarmToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.StopAlarmToolStripMenuItem.Text = "&Stop Alarm"
        Me.StopAlarmToolStripMenuItem.ToolTipText = "Stop the current alarm call (enabled during alarm)"
        '
        'DisableAllAlarmsToolStripMenuItem
        '
        Me.DisableAllAlarmsToolStripMenuItem.Name = "DisableAllAlarmsToolStripMenuItem"
        Me.DisableAllAlarmsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.DisableAllAlarmsToolStripMenuItem.Text = "Disable &All Alarms"
        Me.DisableAllAlarmsToolStripMenuItem.ToolTipText = "Stop all alarm calls"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(219, 6)
        '
        'DebugMenuToolStripMenuItem
        '
        Me.DebugMenuToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DebugMenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestAlarmCallToolStripMenuItem, Me.ResetPB100COMToolStripMenuItem, Me.SetTestNumberToolStripMenuItem, Me.ViewLogFolderToolStripMenuItem, Me.CreateErrorToolStripMenuItem, Me.SpeakTimeTestToolStripMenuItem})
        Me.DebugMenuToolStripMenuItem.Name = "DebugMenuToolStripMenuItem"
        Me.DebugMenuToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.DebugMenuToolStripMenuItem.Text = "Debug &Menu"
        Me.DebugMenuToolStripMenuItem.ToolTipText = "Debug mode options"
        Me.DebugMenuToolStripMenuItem.Visible = False
        '
        'TestAlarmCallToolStripMenuItem
        '
        Me.TestAlarmCallToolStripMenuItem.Name = "TestAlarmCallToolStripMenuItem"
        Me.TestAlarmCallToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.TestAlarmCallToolStripMenuItem.Text = "&Test Alarm Call"
        Me.TestAlarmCallToolStripMenuItem.ToolTipText = "Start an immediate alarm call to the test number"
        '
        'ResetPB100COMToolStripMenuItem
        '
        Me.ResetPB100COMToolStripMenuItem.Name = "ResetPB100COMToolStripMenuItem"
        Me.ResetPB100COMToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ResetPB100COMToolStripMenuItem.Text = "&Reset PB-100 COM"
        Me.ResetPB100COMToolStripMenuItem.ToolTipText = "Send hangup command to PB-100"
        '
        'SetTestNumberToolStripMenuItem
        '
        Me.SetTestNumberToolStripMenuItem.Name = "SetTestNumberToolStripMenuItem"
        Me.SetTestNumberToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SetTestNumberToolStripMenuItem.Text = "Set Test &Number"
        Me.SetTestNumberToolStripMenuItem.ToolTipText = "Set the phone number for the test call"
        '
        'ViewLogFolderToolStripMenuItem
        '
        Me.ViewLogFolderToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ViewLogFolderToolStripMenuItem.Name = "ViewLogFolderToolStripMenuItem"
        Me.ViewLogFolderToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ViewLogFolderToolStripMenuItem.Text = "&View Log Folder"
        Me.ViewLogFolderToolStripMenuItem.ToolTipText = "Open the folder where the log files are stored"
        '
        'CreateErrorToolStripMenuItem
        '
        Me.CreateErrorToolStripMenuItem.Name = "CreateErrorToolStripMenuItem"
        Me.CreateErrorToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.CreateErrorToolStripMenuItem.Text = "&Create Error"
        Me.CreateErrorToolStripMenuItem.ToolTipText = "Create a fake error to activate the error menu"
        '
        'SpeakTimeTestToolStripMenuItem
        '
        Me.SpeakTimeTestToolStripMenuItem.Name = "SpeakTimeTestToolStripMenuItem"
        Me.SpeakTimeTestToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SpeakTimeTestToolStripMenuItem.Text = "&Speak Time Test"
        '
        'DiagnosticsToolStripMenuItem
        '
        Me.DiagnosticsToolStripMenuItem.Name = "DiagnosticsToolStripMenuItem"
        Me.DiagnosticsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.DiagnosticsToolStripMenuItem.Text = "&Diagnostics"
        Me.DiagnosticsToolStripMenuItem.ToolTipText = "For use by Zenvizo Electronics Technicians only"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.ViewHelpToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        Me.HelpToolStripMenuItem.ToolTipText = "Help Information"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        Me.AboutToolStripMenuItem.ToolTipText = "About Zenvizo Wake Up Caller"
        '
        'ViewHelpToolStripMenuItem
        '
        Me.ViewHelpToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ViewHelpToolStripMenuItem.Name = "ViewHelpToolStripMenuItem"
        Me.ViewHelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ViewHelpToolStripMenuItem.ShowShortcutKeys = False
        Me.ViewHelpToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ViewHelpToolStripMenuItem.Text = "View &Help"
        Me.ViewHelpToolStripMenuItem.ToolTipText = "Hover over items for tooltips"
        '
        'ErrorsToolStripMenuItem
        '
        Me.ErrorsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewErrorsToolStripMenuItem, Me.ClearErrorsToolStripMenuItem, Me.ToolStripSeparator4, Me.SaveToFileToolStripMenuItem})
        Me.ErrorsToolStripMenuItem.Image = CType(resources.GetObject("ErrorsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ErrorsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ErrorsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ErrorsToolStripMenuItem.Name = "ErrorsToolStripMenuItem"
        Me.ErrorsToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ErrorsToolStripMenuItem.Text = "&Errors"
        Me.ErrorsToolStripMenuItem.ToolTipText = "One or more errors have occurred"
        Me.ErrorsToolStripMenuItem.Visible = False
        '
        'ViewErrorsToolStripMenuItem
        '
        Me.ViewErrorsToolStripMenuItem.Name = "ViewErrorsToolStripMenuItem"
        Me.ViewErrorsToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.ViewErrorsToolStripMenuItem.Text = "&View Errors"
        Me.ViewErrorsToolStripMenuItem.ToolTipText = "Open error window"
        '
        'ClearErrorsToolStripMenuItem
        '
        Me.ClearErrorsToolStripMenuItem.Name = "ClearErrorsToolStripMenuItem"
        Me.ClearErrorsToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.ClearErrorsToolStripMenuItem.Text = "&Clear Errors"
        Me.ClearErrorsToolStripMenuItem.ToolTipText = "Clear all existing errors"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(137, 6)
        '
        'SaveToFileToolStripMenuItem
        '
        Me.SaveToFileToolStripMenuItem.Name = "SaveToFileToolStripMenuItem"
        Me.SaveToFileToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.SaveToFileToolStripMenuItem.Text = "&Save to file..."
        Me.SaveToFileToolStripMenuItem.ToolTipText = "Save a copy of the current error list to a text file"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Status1})
        Me.StatusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 274)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(218, 19)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 60
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.ToolTipMain.SetToolTip(Me.StatusStrip1, "Program status")
        '
        'Status1
        '
        Me.Status1.Name = "Status1"
        Me.Status1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.Status1.Size = New System.Drawing.Size(0, 0)
        Me.Status1.Spring = True
        Me.Status1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SerialPort1
        '
        Me.SerialPort1.Handshake = System.IO.Ports.Handshake.RequestToSend
        '
        'Tmr5sec
        '
        Me.Tmr5sec.Interval = 5000
        '
        'TmrCOM
        '
        Me.TmrCOM.Interval = 500
        '
        'TmrStatus
        '
        Me.TmrStatus.Interval = 10000
        '
        'TmrCallProgress
        '
        Me.TmrCallProgress.Interval = 500
        '
        'TmrBeep
        '
        Me.TmrBeep.Interval = 750
        '
        'TmrCPC
        '
        Me.TmrCPC.Interval = 2000
        '
        'TmrDialing
        '
        Me.TmrDialing.Interval = 1000
        '
        'PBAlarm
        '
        Me.PBAlarm.Image = My.Resources.Resources.pb100phone3
        Me.PBAlarm.InitialImage = My.Resources.Resources.pb100phone3
        Me.PBAlarm.Location = New System.Drawing.Point(9, 244)
        Me.PBAlarm.Name = "PBAlarm"
        Me.PBAlarm.Size = New System.Drawing.Size(50, 23)
        Me.PBAlarm.TabIndex = 102
        Me.PBAlarm.TabStop = False
        Me.ToolTipMain.SetToolTip(Me.PBAlarm, "Alarm call in progress")
        Me.PBAlarm.Visible = False
        '
        'ChkMore
        '
        Me.ChkMore.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChkMore.Location = New System.Drawing.Point(161, 94)
        Me.ChkMore.Name = "ChkMore"
        Me.ChkMore.Size = New System.Drawing.Size(50, 23)
        Me.ChkMore.TabIndex = 103
        Me.ChkMore.Text = "More..."
        Me.ChkMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipMain.SetToolTip(Me.ChkMore, "Click for more alarm options")
        Me.ChkMore.UseVisualStyleBackColor = True
        '
        'LblOn
        '
        Me.LblOn.AutoSize = True
        Me.LblOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOn.Location = New System.Drawing.Point(27, 152)
        Me.LblOn.Name = "LblOn"
        Me.LblOn.Size = New System.Drawing.Size(32, 20)
        Me.LblOn.TabIndex = 104
        Me.LblOn.Text = "On"
        Me.ToolTipMain.SetToolTip(Me.LblOn, "Select days for alarm to repeat on")
        Me.LblOn.Visible = False
        '
        'ChkTime
        '
        Me.ChkTime.AutoSize = True
        Me.ChkTime.Location = New System.Drawing.Point(72, 127)
        Me.ChkTime.Name = "ChkTime"
        Me.ChkTime.Size = New System.Drawing.Size(70, 17)
        Me.ChkTime.TabIndex = 105
        Me.ChkTime.Text = "Say Time"
        Me.ChkTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipMain.SetToolTip(Me.ChkTime, "Select to have greeting and time played before audio")
        Me.ChkTime.UseVisualStyleBackColor = True
        Me.ChkTime.Visible = False
        '
        'BtnAudio
        '
        Me.BtnAudio.Location = New System.Drawing.Point(148, 123)
        Me.BtnAudio.Name = "BtnAudio"
        Me.BtnAudio.Size = New System.Drawing.Size(63, 23)
        Me.BtnAudio.TabIndex = 106
        Me.BtnAudio.Text = "Audio File"
        Me.ToolTipMain.SetToolTip(Me.BtnAudio, "Select ""File"" audio type in program settings to enable")
        Me.BtnAudio.UseVisualStyleBackColor = True
        Me.BtnAudio.Visible = False
        '
        'TmrDebug
        '
        Me.TmrDebug.Interval = 1000
        '
        'TmrAudioCheck
        '
        Me.TmrAudioCheck.Interval = 1000
        '
        'OFDAudio
        '
        Me.OFDAudio.FileName = "OpenFileDialog1"
        '
        'WMPMain
        '
        Me.WMPMain.Enabled = True
        Me.WMPMain.Location = New System.Drawing.Point(175, 218)
        Me.WMPMain.Name = "WMPMain"
        Me.WMPMain.OcxState = CType(resources.GetObject("WMPMain.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WMPMain.Size = New System.Drawing.Size(36, 20)
        Me.WMPMain.TabIndex = 107
        Me.WMPMain.TabStop = False
        Me.WMPMain.Visible = False
        '
        'Main
        '
        Me.AcceptButton = Me.BtnAccept
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnReset
        Me.ClientSize = New System.Drawing.Size(218, 293)
        Me.Controls.Add(Me.WMPMain)
        Me.Controls.Add(Me.BtnAudio)
        Me.Controls.Add(Me.ChkTime)
        Me.Controls.Add(Me.LblOn)
        Me.Controls.Add(Me.ChkMore)
        Me.Controls.Add(Me.PBAlarm)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.BtnReset)
        Me.Controls.Add(Me.BtnAccept)
        Me.Controls.Add(Me.ChkWeekends)
        Me.Controls.Add(Me.ChkWeekdays)
        Me.Controls.Add(Me.ChkRepeat)
        Me.Controls.Add(Me.ChkSa)
        Me.Controls.Add(Me.ChkFr)
        Me.Controls.Add(Me.ChkTh)
        Me.Controls.Add(Me.ChkWe)
        Me.Controls.Add(Me.ChkTu)
        Me.Controls.Add(Me.ChkMo)
        Me.Controls.Add(Me.RadPM)
        Me.Controls.Add(Me.RadAM)
        Me.Controls.Add(Me.CmbRoom)
        Me.Controls.Add(Me.CmbHour)
        Me.Controls.Add(Me.CmbMinute)
        Me.Controls.Add(Me.LblTime)
        Me.Controls.Add(Me.ChkSu)
        Me.Controls.Add(Me.LblUntil)
        Me.Controls.Add(Me.LblDate)
        Me.Controls.Add(Me.LblRoom)
        Me.Controls.Add(Me.DTPStop)
        Me.Controls.Add(Me.DTPStart)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wake Up Caller"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PBAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WMPMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
