' Main form of a wake-up call scheduler. It holds the data the rest of the class shares: paired
' room and extension arrays, settings, and DataSets for all scheduled alarm events, events being
' edited and today's events. On load it sizes the window, calls Load_Settings, sorts the rooms
' with their extensions and fills the room list. Only on the first load does it call Load_Actions
' and Load_Today, open the COM port, start the 5-second timer and log the start. alarmActState
' switches the menus on and off around an alarm, and the time helpers compare times and dates for
' scheduling. Closing is refused during an alarm and must be confirmed while events remain, unless
' StopAll is set.
Imports System.Globalization

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Global Variables
    Friend rooms(0) As String      'holds the name of every room
    Friend exts(0) As String       'holds the corresponding extensions
    Friend sys(0) As String        'holds the program's settings, the first line of vwc.sys
    Friend appdata As String = Environ("ALLUSERSPROFILE") & "\Application Data\Zenvizo\Wake Up Caller"
    Friend datfile As String = appdata & "\vwc.dat"
    Friend sysfile As String = appdata & "\vwc.sys"
    ''' <summary>
    ''' Tables created in field initializers exist before any load code runs; Main_FormClosing reads
    ''' alarmEvents.Rows.Count.
    ''' </summary>
    Friend actions As New DataSet("Scheduled") 'Dataset holding all actions
    Friend alarmEvents As DataTable = actions.Tables.Add("AlarmEvents") 'Datatable holding Scheduled data
    Friend Editactions As New DataSet("Edit") 'Dataset holding all actions
    Friend EditalarmEvents As DataTable = Editactions.Tables.Add("EditAlarmEvents") 'Datatable holding Scheduled data
    Friend working As New DataSet("Working")   'Dataset that holds today's scheduled actions
    Friend todayEvents As DataTable = working.Tables.Add("TodayEvents")
    ''' <summary>
    ''' tasks is the DefaultView of todayEvents, so a sort or filter set on it shows the live rows
    ''' of todayEvents.
    ''' </summary>
    Friend tasks As DataView = todayEvents.DefaultView
    ''' <summary>
    ''' Dimension 9 gives ten slots, indices 0 to 9.
    ''' </summary>
    Friend workingdata(9) As String        'Array that holds data from dataview for processing alarm
    Friend alarmAct As Boolean = False         'true while an alarm function is running
    Friend firsttime As Boolean = True
    Friend pause As Boolean = False            'used by load functions to check if main form should be paused or closed
    ''' <summary>
    ''' Holds only the day of the month (1 to 31), not a full date.
    ''' </summary>
    Friend lastloadday As Integer = Today.Day  'used to check if program is new day, allows some functions to be repeated for new day
    Friend debug As Boolean = False
    Friend debugnum As String = "470"
    Friend beeps As Integer = 5
    Friend WMPError As Boolean = False         'Error with WindowsMediaPlayer
    Friend allowbeep As Boolean = False        'Restrict beep usage in PriFunct
    Friend DialingCounter As Integer           'Count of number of times phone is dialed for current wake-up
    Friend StopAll As Boolean = False
    ''' <summary>
    ''' Seeded in Main_Load with today's DayOfYear as a string.
    ''' </summary>
    Friend Used(0) As String                  'Holds days of the year that have already been attempted

    ''' <summary>
    ''' Form heights in pixels; Main_Load starts the form at MinWin.
    ''' </summary>
    Private Const MinWin As Short = 199
    Private Const MidWin As Short = 228
    Private Const MaxWin As Short = 318

    Private components As System.ComponentModel.IContainer

    Friend WithEvents DTPStart As DateTimePicker
    Friend WithEvents DTPStop As DateTimePicker
    Friend WithEvents LblRoom As Label
    Friend WithEvents LblDate As Label
    Friend WithEvents LblUntil As Label
    Friend WithEvents ChkSu As CheckBox
    Friend WithEvents LblTime As Label
    Friend WithEvents CmbMinute As ComboBox
    Friend WithEvents CmbHour As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents CmbRoom As ComboBox
    Friend WithEvents RadAM As RadioButton
    Friend WithEvents RadPM As RadioButton
    Friend WithEvents ChkMo As CheckBox
    Friend WithEvents ChkTu As CheckBox
    Friend WithEvents ChkWe As CheckBox
    Friend WithEvents ChkTh As CheckBox
    Friend WithEvents ChkFr As CheckBox
    Friend WithEvents ChkSa As CheckBox
    Friend WithEvents ChkRepeat As CheckBox
    Friend WithEvents ChkWeekdays As CheckBox
    Friend WithEvents ChkWeekends As CheckBox
    Friend WithEvents BtnAccept As Button
    Friend WithEvents BtnReset As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetCOMPortToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewHelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents Status1 As ToolStripStatusLabel
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents Tmr5sec As Timer
    Friend WithEvents ViewDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TmrCOM As Timer
    Friend WithEvents DebugMenuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TestAlarmCallToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResetPB100COMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StopAlarmToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TmrStatus As Timer
    Friend WithEvents SetTestNumberToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TmrCallProgress As Timer
    Friend WithEvents TmrBeep As Timer
    Friend WithEvents TmrCPC As Timer
    Friend WithEvents ErrorsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewLogFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearErrorsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewErrorsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CreateErrorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TmrDialing As Timer
    Friend WithEvents SaveToFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTipMain As ToolTip
    Friend WithEvents TmrDebug As Timer
    Friend WithEvents TmrAudioCheck As Timer
    Friend WithEvents PBAlarm As PictureBox
    Friend WithEvents DiagnosticsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewLogFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents SpeakTimeTestToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChkMore As CheckBox
    Friend WithEvents LblOn As Label
    Friend WithEvents ChkTime As CheckBox
    Friend WithEvents BtnAudio As Button
    Friend WithEvents OFDAudio As OpenFileDialog
    Friend WithEvents WMPMain As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents DisableAllAlarmsToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' VB runs the field initializers above after MyBase.New and before InitializeComponent, so the
    ''' DataSets exist before any control is built.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the designer.
        InitializeComponent()
    End Sub

#Region "Necessary Functions"  'Functions that need to be run when alarms change and in between alarms
    ''' <summary>
    ''' state is only read. While true, the settings and COM menus are disabled so they can't change
    ''' mid-alarm, Stop Alarm is enabled and PBAlarm is shown. Main_FormClosing checks alarmAct to
    ''' block exit.
    ''' </summary>
    Private Sub alarmActState(ByRef state As Boolean) 'Give alarmAct a value and set buttons and tooltips accordingly
        alarmAct = state
        If alarmAct Then
            EditSettingsToolStripMenuItem.Enabled = False
            SetCOMPortToolStripMenuItem.Enabled = False
            StopAlarmToolStripMenuItem.Enabled = True
            SetCOMPortToolStripMenuItem.ToolTipText = "Set Com port and log file folder (disabled during alarm)"
            EditSettingsToolStripMenuItem.ToolTipText = "Set up the room and phone number list," & vbCrLf &
                "alarm audio, call length, and retry count" & vbCrLf &
                "(disabled during alarm)"
            StopAlarmToolStripMenuItem.ToolTipText = "Stop the current alarm call"
            PBAlarm.Visible = True
        Else
            EditSettingsToolStripMenuItem.Enabled = True
            SetCOMPortToolStripMenuItem.Enabled = True
            StopAlarmToolStripMenuItem.Enabled = False
            SetCOMPortToolStripMenuItem.ToolTipText = "Set Com port and log file folder"
            EditSettingsToolStripMenuItem.ToolTipText = "Set up the room and phone number list," & vbCrLf &
                "alarm audio, call length, and retry count"
            StopAlarmToolStripMenuItem.ToolTipText = "Stop the current alarm call (enabled during alarm)"
            PBAlarm.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Both times are cut to "HH:mm" and parsed again, so they share the same date and drop
    ''' seconds; only time of day is compared. Adjust shifts now by that many minutes. Example:
    ''' alarm 07:30 at 07:29:59 gives 07:29, so True; with Adjust 5 at 07:26, now becomes 07:31, so
    ''' False. An alarm at 00:10 checked at 23:50 gives False because the date is ignored.
    ''' </summary>
    Protected Function beforeTime(ByVal Alarm As Date, Optional ByVal Adjust As Double = 0) As Boolean
        'Returns true if current time is before alarm time excluding the date
        beforeTime = False
        Dim CurrentTime As Date
        ' On a parse failure the user sees a message and the function returns False.
        If Date.TryParseExact(Format(DateAdd(DateInterval.Minute, Adjust, System.DateTime.Now), "HH:mm"), "HH:mm", New CultureInfo("en-US"),
                              DateTimeStyles.None, CurrentTime) = False Then
            MessageBox.Show("Error Converting Current Time", "Time Error")
            Return False
        Else
            Dim AlarmTime As Date
            If Date.TryParseExact(Format(Alarm, "HH:mm"), "HH:mm", New CultureInfo("en-US"), DateTimeStyles.None, AlarmTime) = False Then
                MessageBox.Show("Error Converting Alarm Time", "Time Error")
                Return False
            Else
                ' Strictly greater, so an alarm in the current minute counts as not before.
                If Date.Compare(AlarmTime, CurrentTime) > 0 Then
                    beforeTime = True
                End If
                Return beforeTime
            End If
        End If
    End Function
    ''' <summary>
    ''' DateDiff "ww" counts the given weekday after startDate up to and including endDate. Adding
    ''' one when startDate is that weekday makes the range inclusive at both ends.
    ''' </summary>
    Protected Function findWeekDays(ByVal startDate As Date, ByVal endDate As Date, ByVal DayOfWeek As FirstDayOfWeek) As Boolean
        'Returns true if the given day of the week occurs between the two dates
        findWeekDays = False
        Dim count As Integer
        count = CInt(DateDiff("ww", startDate, endDate, DayOfWeek, FirstWeekOfYear.Jan1))
        ' Weekday with Sunday first returns 1 to 7, the same numbering as FirstDayOfWeek, so the
        ' comparison is direct. Example: start Monday, end Wednesday. Tuesday is counted by
        ' DateDiff, Monday by this line, and Friday gives 0, so False.
        If Weekday(startDate, FirstDayOfWeek.Sunday) = DayOfWeek Then
            count = count + 1
        End If
        If count > 0 Then
            findWeekDays = True
        End If
        Return findWeekDays
    End Function
    ''' <summary>
    ''' Builds the alarm as DTPStart's date plus the chosen hour and minute in 24-hour form. The
    ''' third If must come last because it overrides the +12 set for PM. Trace: 12 AM gives 12-12=0
    ''' (midnight), 12 PM gives 12+0=12, 7 PM gives 7+12=19.
    ''' </summary>
    Protected Function inFuture() As Boolean
        'Returns true if the selected start date and time is later than now
        inFuture = False
        Dim hourAdjust As Double = 0
        If RadAM.Checked AndAlso CmbHour.Text = "12" Then
            hourAdjust = -12
        End If
        If RadPM.Checked Then
            hourAdjust = 12
        End If
        If RadPM.Checked AndAlso CmbHour.Text = "12" Then
            hourAdjust = 0
        End If
        Dim AlarmTime As Date
        Dim StartDay As Date = DTPStart.Value
        ' CDbl throws if a combo's text is not a number.
        StartDay = StartDay.AddHours(CDbl(CmbHour.Text) + hourAdjust)
        AlarmTime = StartDay.AddMinutes(CDbl(CmbMinute.Text))
        ' Compared against Now with seconds, so a start in the current minute that has already
        ' passed is not in the future.
        If AlarmTime.CompareTo(Now) > 0 Then
            inFuture = True
        End If
        Return inFuture
    End Function
    ''' <summary>
    ''' Only the .Date parts are compared, so times are ignored. If endDate is before startDate, the
    ''' result is False.
    ''' </summary>
    Protected Function isBetween(ByVal startDate As Date, ByVal endDate As Date) As Boolean
        'Returns true if today falls between the two dates, inclusive
        isBetween = False
        If Today.Date.CompareTo(startDate.Date) > -1 AndAlso Today.Date.CompareTo(endDate.Date) < 1 Then
            isBetween = True
        End If
        Return isBetween
    End Function
#End Region

#Region "Form"
    'Handles resizing, top stuff, and FormClosing and Load sub
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form starts collapsed to MinWin, with the buttons placed in that short layout.
        Me.Height = MinWin
        BtnAccept.Location = New Point(65, 123)
        BtnReset.Location = New Point(142, 123)
        PBAlarm.Location = New Point(9, 123)
        ' Stops the user from picking a start date before today.
        DTPStart.MinDate = System.DateTime.Today
        Load_Settings()
        ' Sorts rooms with the default comparer and moves each exts entry to match. Array.Sort
        ' throws if exts is shorter than rooms.
        Array.Sort(rooms, exts)
        CmbRoom_Load()
        CType(FileToolStripMenuItem.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
        CType(SettingsToolStripMenuItem.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
        CType(DebugMenuToolStripMenuItem.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
        CType(HelpToolStripMenuItem.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
        CType(ErrorsToolStripMenuItem.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
        ' firsttime is cleared at the end, so a later Load event skips this one-time setup.
        If firsttime Then 'Tmr5sec setup
            ' Marks today's day of the year as already attempted.
            Used(0) = CStr(Today.DayOfYear)
            Load_Actions()
            Load_Today()
            ' The port is opened after Load_Today, whose status summary would otherwise replace the
            ' port's status at once; Status1_TextChanged brings the summary back after 5 s.
            Open_COM()
            Tmr5sec.Enabled = True
            firsttime = False
            WriteLog("", "", "00:00", "Program Started")
        End If
    End Sub
    ''' <summary>
    ''' If the Ports form is already showing when Main appears, Main hides so that form is the only
    ''' one visible.
    ''' </summary>
    Private Sub Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If My.Forms.Ports.Visible = True Then
            Me.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' There are three outcomes. During an alarm, closing is cancelled with a beep. If events exist
    ''' and StopAll is not set, the user must confirm. Otherwise the form closes and the stop is
    ''' logged.
    ''' </summary>
    Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If alarmAct = True Then
            e.Cancel = True
            Beep()
            Status1.Text = "Cannot exit during alarm sequence"
        ElseIf alarmEvents.Rows.Count <> 0 And Not StopAll Then
            DialogResult = MessageBox.Show("Wake up calls will not occur!" & vbNewLine &
                                           "Are you sure you want to exit?", "Warning!",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            ' Answering No cancels the close, and nothing is logged.
            If DialogResult = DialogResult.No Then
                e.Cancel = True
            Else
                WriteLog("", "", "00:00", "Program Stopped")
            End If
        Else
            ' Reached when there are no scheduled events or StopAll is set, so the form closes
            ' without a prompt.
            WriteLog("", "", "00:00", "Program Stopped")
        End If
    End Sub

#End Region
End Class
