' Stand-in for the Windows Media Player ActiveX control (AxWMPLib, WMPLib), a Windows renderer that
' can't be had here. It renders no picture and no sound (a black control): it reads a clip's duration
' with TagLibSharp, counts the position with real time and raises the play states a player would.
Namespace WMPLib
    Public Enum WMPPlayState
        wmppsUndefined
        wmppsStopped
        wmppsPaused
        wmppsPlaying
        wmppsScanForward
        wmppsScanReverse
        wmppsBuffering
        wmppsWaiting
        wmppsMediaEnded
        wmppsTransitioning
        wmppsReady
        wmppsReconnecting
    End Enum
End Namespace

Namespace AxWMPLib
    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    ''' <summary>
    ''' Carries no fields in this stub; the real MediaError event argument holds the media object in
    ''' pMediaObject.
    ''' </summary>
    Public Class _WMPOCXEvents_MediaErrorEvent
    End Class

    ''' <summary>
    ''' Only fX and fY here; the real mouse event arguments also carry nButton and nShiftState.
    ''' </summary>
    Public Class _WMPOCXEvents_MouseEvent
        Public fX, fY As Integer
    End Class
    Public Class _WMPOCXEvents_MouseDownEvent
        Inherits _WMPOCXEvents_MouseEvent
    End Class
    Public Class _WMPOCXEvents_MouseUpEvent
        Inherits _WMPOCXEvents_MouseEvent
    End Class
    Public Class _WMPOCXEvents_MouseMoveEvent
        Inherits _WMPOCXEvents_MouseEvent
    End Class

    Public Class PlayerSettings
        Public volume As Integer = 100
        Public autoStart As Boolean = True
    End Class

    Public Class PlayerMedia
        Public duration As Double
        Public ReadOnly Property durationString As String
            Get
                If duration = 0 Then Return ""
                Dim t = TimeSpan.FromSeconds(Math.Round(duration))
                Return If(t.TotalHours >= 1, Int(t.TotalHours) & t.ToString("\:mm\:ss"), t.ToString("mm\:ss"))
            End Get
        End Property
    End Class

    Public Class PlayerControls
        Private ReadOnly owner As AxWindowsMediaPlayer
        Friend playing As Boolean
        Private position As Double
        Private ReadOnly since As New Diagnostics.Stopwatch

        Friend Sub New(owner As AxWindowsMediaPlayer)
            Me.owner = owner
        End Sub

        Public Property currentPosition As Double
            Get
                Return Math.Min(position + since.Elapsed.TotalSeconds, owner.currentMedia.duration)
            End Get
            Set(value As Double)
                position = Math.Max(0, Math.Min(value, owner.currentMedia.duration))
                since.Reset()
                If playing Then since.Start()
            End Set
        End Property

        Public Sub play()
            If owner.URL = "" Then Return
            playing = True
            currentPosition = currentPosition
            owner.Queue(WMPLib.WMPPlayState.wmppsPlaying)
        End Sub

        Public Sub pause()
            playing = False
            currentPosition = currentPosition
            owner.RaiseNow(WMPLib.WMPPlayState.wmppsPaused)
        End Sub

        Public Sub [stop]()
            playing = False
            currentPosition = 0
            owner.RaiseNow(WMPLib.WMPPlayState.wmppsStopped)
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ComponentModel.ISupportInitialize

        ''' <summary>
        ''' Only stored here, whereas AxHost applies the state to the hosted control.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public Property uiMode As String = "full"
        Public Property enableContextMenu As Boolean = True
        Public ReadOnly Property settings As New PlayerSettings
        Public ReadOnly Property currentMedia As New PlayerMedia
        Public ReadOnly Property Ctlcontrols As PlayerControls
        Public ReadOnly Property playState As WMPLib.WMPPlayState

        Public Event PlayStateChange(sender As Object, e As _WMPOCXEvents_PlayStateChangeEvent)
        Public Event MediaError(sender As Object, e As _WMPOCXEvents_MediaErrorEvent)
        Public Event MouseDownEvent(sender As Object, e As _WMPOCXEvents_MouseDownEvent)
        Public Event MouseUpEvent(sender As Object, e As _WMPOCXEvents_MouseUpEvent)
        Public Event MouseMoveEvent(sender As Object, e As _WMPOCXEvents_MouseMoveEvent)

        Private _URL As String = ""
        Private failed As Boolean
        Private ReadOnly pending As New Queue(Of WMPLib.WMPPlayState)
        Private WithEvents clock As New Timer With {.Interval = 10, .Enabled = True}

        Public Sub New()
            BackColor = Drawing.Color.Black
            Ctlcontrols = New PlayerControls(Me)
        End Sub

        ''' <summary>
        ''' Opens the file at position 0; Transitioning, then Playing or Ready, follow from the clock.
        ''' A file that can't be read gets MediaError instead, and no Playing or Ready.
        ''' </summary>
        Public Property URL As String
            Get
                Return _URL
            End Get
            Set(value As String)
                _URL = value
                Ctlcontrols.playing = False
                Try
                    currentMedia.duration = TagLib.File.Create(value).Properties.Duration.TotalSeconds
                    failed = False
                Catch ex As Exception
                    currentMedia.duration = 0
                    failed = True
                End Try
                Ctlcontrols.currentPosition = 0
                pending.Clear()
                Queue(WMPLib.WMPPlayState.wmppsTransitioning)
                If failed Then
                    Return
                ElseIf settings.autoStart Then
                    Ctlcontrols.play()
                Else
                    Queue(WMPLib.WMPPlayState.wmppsReady)
                End If
            End Set
        End Property

        Friend Sub Queue(state As WMPLib.WMPPlayState)
            pending.Enqueue(state)
        End Sub

        ''' <summary>
        ''' Raises the state at once, dropping those still queued (a stop or pause overrides them).
        ''' </summary>
        Friend Sub RaiseNow(state As WMPLib.WMPPlayState)
            pending.Clear()
            Raise(state)
        End Sub

        Private Sub Raise(state As WMPLib.WMPPlayState)
            If state = _playState Then Return
            _playState = state
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(state))
        End Sub

        Private Sub clock_Tick(sender As Object, e As EventArgs) Handles clock.Tick
            If pending.Count > 0 Then
                Raise(pending.Dequeue())
            ElseIf failed Then
                failed = False
                RaiseEvent MediaError(Me, New _WMPOCXEvents_MediaErrorEvent)
            ElseIf Ctlcontrols.playing AndAlso Ctlcontrols.currentPosition >= currentMedia.duration Then
                Raise(WMPLib.WMPPlayState.wmppsMediaEnded)
                Ctlcontrols.stop()
            End If
        End Sub

        Private Function Args(Of T As {_WMPOCXEvents_MouseEvent, New})(e As MouseEventArgs) As T
            Return New T With {.fX = e.X, .fY = e.Y}
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            RaiseEvent MouseDownEvent(Me, Args(Of _WMPOCXEvents_MouseDownEvent)(e))
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            RaiseEvent MouseUpEvent(Me, Args(Of _WMPOCXEvents_MouseUpEvent)(e))
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            RaiseEvent MouseMoveEvent(Me, Args(Of _WMPOCXEvents_MouseMoveEvent)(e))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            clock.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing here, whereas AxHost uses EndInit to finish setting up
        ''' the hosted ActiveX control.
        ''' </summary>
        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
