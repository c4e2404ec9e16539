' Stand-in for the Windows Media Player ActiveX control (AxWMPLib and WMPLib), which has no COM
' here. It holds only the members the program calls. Setting URL plays a WAV file for real through
' System.Media.SoundPlayer and raises PlayStateChange (playing, then stopped) on the thread that set
' it; a missing or unplayable file raises MediaError instead.
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms

Namespace WMPLib

    ''' <summary>
    ''' The real WMPLib enum also has states such as wmppsMediaEnded (8) and wmppsReady (10). This
    ''' stub reports only Playing and Stopped, so a handler that waits for MediaEnded never sees it
    ''' here.
    ''' </summary>
    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
    End Enum

    Public Interface IWMPErrorItem
        ReadOnly Property errorCode As Integer
    End Interface

    Public Interface IWMPMedia2
        ReadOnly Property sourceURL As String
        ReadOnly Property [Error] As IWMPErrorItem
    End Interface

    ''' <summary>
    ''' The media that failed, with the error it failed with.
    ''' </summary>
    Friend Class FailedMedia
        Implements IWMPMedia2, IWMPErrorItem

        Private ReadOnly url As String, code As Integer

        Friend Sub New(url As String, code As Integer)
            Me.url = url
            Me.code = code
        End Sub

        Public ReadOnly Property sourceURL As String Implements IWMPMedia2.sourceURL
            Get
                Return url
            End Get
        End Property

        Public ReadOnly Property [Error] As IWMPErrorItem Implements IWMPMedia2.Error
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property errorCode As Integer Implements IWMPErrorItem.errorCode
            Get
                Return code
            End Get
        End Property
    End Class

End Namespace

Namespace AxWMPLib

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class _WMPOCXEvents_MediaErrorEvent
        Public pMediaObject As Object

        Public Sub New(pMediaObject As Object)
            Me.pMediaObject = pMediaObject
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Public Event PlayStateChange(sender As Object, e As _WMPOCXEvents_PlayStateChangeEvent)
        Public Event MediaError(sender As Object, e As _WMPOCXEvents_MediaErrorEvent)

        Private player As Media.SoundPlayer
        Private playing As Integer              'counts up with every file started, so a stale end is ignored
        Private currentUrl As String = String.Empty

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property playState As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property Ctlcontrols As PlayerControls

        Public Sub New()
            Ctlcontrols = New PlayerControls(Me)
        End Sub

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property URL As String
            Get
                Return currentUrl
            End Get
            Set(value As String)
                StopPlaying()
                currentUrl = value
                Dim ui As SynchronizationContext = If(SynchronizationContext.Current, New SynchronizationContext())
                Try
                    If Not IO.File.Exists(value) Then Throw New IO.FileNotFoundException("Audio file not found", value)
                    player = New Media.SoundPlayer(value)
                    player.Load()
                Catch ex As Exception
                    ' errorCode carries the HResult of the .NET exception, not the Windows Media
                    ' error codes the real control reports, so code that tests for particular WMP
                    ' error numbers will not match here.
                    ui.Post(Sub(x) RaiseEvent MediaError(Me, New _WMPOCXEvents_MediaErrorEvent(New WMPLib.FailedMedia(value, ex.HResult))), Nothing)
                    Exit Property
                End Try
                Dim this As Integer = Interlocked.Increment(playing)
                Dim sound As Media.SoundPlayer = player
                SetState(WMPLib.WMPPlayState.wmppsPlaying)
                Dim t As New Thread(Sub()
                                        Try
                                            sound.PlaySync()
                                        Catch
                                        End Try
                                        ui.Post(Sub(x) If this = playing Then SetState(WMPLib.WMPPlayState.wmppsStopped), Nothing)
                                    End Sub)
                t.IsBackground = True
                t.Start()
            End Set
        End Property

        Private Sub SetState(state As WMPLib.WMPPlayState)
            _playState = state
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(state))
        End Sub

        Private Sub StopPlaying()
            If player IsNot Nothing Then player.Stop()
            Interlocked.Increment(playing)
            If _playState = WMPLib.WMPPlayState.wmppsPlaying Then SetState(WMPLib.WMPPlayState.wmppsStopped)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' The player's transport controls.
        ''' </summary>
        Public Class PlayerControls
            Private ReadOnly owner As AxWindowsMediaPlayer

            Friend Sub New(owner As AxWindowsMediaPlayer)
                Me.owner = owner
            End Sub

            Public Sub [stop]()
                owner.StopPlaying()
            End Sub
        End Class
    End Class

End Namespace
