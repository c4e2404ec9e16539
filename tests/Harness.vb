Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one thread of their own, as the program does, after a start with a
''' fresh data folder whose vwc.sys names the PB-100's stand-in on PB100_PORT (run.sh starts it).
''' Rooms 201, 202 and 203 have phones that answer, are busy and never answer (tests/phones.txt).
''' </summary>
Friend Module Harness
    Friend ReadOnly Port As String = If(Environment.GetEnvironmentVariable("PB100_PORT"), "/dev/ttyUSB0")
    Friend ReadOnly DeviceLog As String = Environment.GetEnvironmentVariable("PB100_LOG")
    Friend ReadOnly DataFolder As String = Path.Combine(Path.GetTempPath(), "zenvizo-tests", "ProgramData", "Zenvizo", "Wake Up Caller")
    Friend ReadOnly Settings As String() = {"Beep", "", "1", "15", Port, DataFolder, "No", "True", "2", "True"}
    Friend StartStatus As String
    Private ReadOnly work As New BlockingCollection(Of Action)

    Sub New()
        Dim profile As String = Path.Combine(Path.GetTempPath(), "zenvizo-tests", "ProgramData")
        If Directory.Exists(profile) Then Directory.Delete(profile, True)
        Directory.CreateDirectory(DataFolder)
        Environment.SetEnvironmentVariable("ALLUSERSPROFILE", profile)
        File.WriteAllText(Path.Combine(DataFolder, "vwc.sys"), String.Join(vbTab, Settings) & vbCrLf &
                          "201" & vbTab & "202" & vbTab & "203" & vbCrLf & "201" & vbTab & "202" & vbTab & "203" & vbCrLf)
        Dim ui As New Thread(Sub()
                                 For Each action In work.GetConsumingEnumerable()
                                     action()
                                 Next
                             End Sub)
        ui.IsBackground = True
        ui.Start()
        work.Add(Sub()
                     Main.Show()
                     StartStatus = Main.Status1.Text
                 End Sub)
    End Sub

    ''' <summary>
    ''' The program's main window, the default instance its other forms talk to.
    ''' </summary>
    Friend ReadOnly Property Main As Zenvizo.Main
        Get
            Return Zenvizo.My.MyProject.Forms.Main
        End Get
    End Property

    Friend ReadOnly Property Forms As Zenvizo.My.MyProject.MyForms
        Get
            Return Zenvizo.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Runs a test's body on the forms' thread and passes on what it throws.
    ''' </summary>
    Friend Sub OnUI(ByVal action As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Lets the forms' timers and events run until the condition holds or the time is up.
    ''' </summary>
    Friend Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Double) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Puts the settings, schedule and alarm switches back as they were at the start, once any call
    ''' under way has ended.
    ''' </summary>
    Friend Sub Fresh()
        WaitFor(Function() Not Main.alarmAct, 30)
        Array.Copy(Settings, Main.sys, Settings.Length)
        If Main.StopAll Then Main.EnableAll()
        Main.alarmEvents.Clear()
        Main.EditalarmEvents.Clear()
        Main.todayEvents.Clear()
        Main.alarmEvents.WriteXml(Main.datfile)
        Main.Reset_Form()
    End Sub

    ''' <summary>
    ''' The month's activity log that WriteLog keeps.
    ''' </summary>
    Friend Function ActivityLog() As String
        Return File.ReadAllText(Path.Combine(DataFolder, Now.Year & "-" & Format(Now, "MMM") & " VWC.log"))
    End Function

    ''' <summary>
    ''' Adds a scheduled alarm the way Set_Alarm stores one, for today at the given time.
    ''' </summary>
    Friend Function AddAlarm(ByVal room As String, ByVal time As Date, Optional ByVal retry As Integer = 0, Optional ByVal audio As String = "") As DataRow
        Dim row As DataRow = Main.alarmEvents.NewRow
        row("Room") = room
        row("Phone") = room
        row("Time") = New Date(1, 1, 1, time.Hour, time.Minute, 0)
        row("Start Date") = Today
        row("Days") = Today.ToString("ddd", Globalization.CultureInfo.InvariantCulture).Remove(2, 1) & " "
        row("End Date") = Today.AddDays(1)
        row("Retry") = retry
        row("EventID") = Now.Ticks.ToString
        row("Greeting") = If(audio = "", "No", "Yes")
        row("Audio") = audio
        Main.alarmEvents.Rows.Add(row)
        Main.alarmEvents.WriteXml(Main.datfile)
        Return row
    End Function
End Module

''' <summary>
''' Answers every modal window (message box or input box) the program shows while it is in use, and
''' keeps the text of each: its caption, then its message.
''' </summary>
Friend Class DialogAnswer
    Implements IDisposable

    Friend ReadOnly Shown As New List(Of String)
    Private ReadOnly result As DialogResult, input As String
    Private WithEvents TmrAnswer As New System.Windows.Forms.Timer With {.Interval = 100}

    Friend Sub New(ByVal result As DialogResult, Optional ByVal input As String = Nothing)
        Me.result = result
        Me.input = input
        TmrAnswer.Start()
    End Sub

    Private Sub TmrAnswer_Tick(sender As Object, e As EventArgs) Handles TmrAnswer.Tick
        For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
            Dim message = dialog.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(dialog)))
            Shown.Add(dialog.Text & vbLf & String.Join(vbLf, message))
            Dim box = dialog.Controls.OfType(Of TextBox).FirstOrDefault()
            If input IsNot Nothing AndAlso box IsNot Nothing Then box.Text = input
            dialog.DialogResult = result
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TmrAnswer.Dispose()
    End Sub
End Class
