''' <summary>
''' Reads the duration of each queued video path in turn, using a muted, auto-starting player. When
''' a clip reaches Playing, its path and duration string go to Main.displayduration, it is removed
''' from the head of the queue and the next path is loaded. Once the queue is empty the player stops
''' and the form closes. Callers must fill videotolook before the form loads, since Load reads its
''' first entry.
''' </summary>
Public Class videoexplorer
    Public videotolook As New List(Of String)

    Private Sub videoexplorer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AxWindowsMediaPlayer1.settings.volume = 0
        AxWindowsMediaPlayer1.settings.autoStart = True
        AxWindowsMediaPlayer1.URL = videotolook(0)
    End Sub
    Private Sub AxWindowsMediaPlayer1_PlayStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles AxWindowsMediaPlayer1.PlayStateChange
        If e.newState = WMPLib.WMPPlayState.wmppsPlaying Then
            Main.displayduration(videotolook(0), AxWindowsMediaPlayer1.currentMedia.durationString)
            ' The head is removed only after reporting, so the reported path matches the duration.
            videotolook.RemoveAt(0)
            If videotolook.Count > 0 Then
                AxWindowsMediaPlayer1.settings.autoStart = True
                AxWindowsMediaPlayer1.URL = videotolook(0)
                ' The delayplay timer issues an explicit play a tick after the new URL is set.
                delayplay.Enabled = True
            Else
                AxWindowsMediaPlayer1.Ctlcontrols.stop()
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A clip that can't be played is reported with its empty duration and passed over, as Playing does.
    ''' </summary>
    Private Sub AxWindowsMediaPlayer1_MediaError(sender As Object, e As AxWMPLib._WMPOCXEvents_MediaErrorEvent) Handles AxWindowsMediaPlayer1.MediaError
        AxWindowsMediaPlayer1_PlayStateChange(sender, New AxWMPLib._WMPOCXEvents_PlayStateChangeEvent(WMPLib.WMPPlayState.wmppsPlaying))
    End Sub
    Private Sub delayplay_Tick(sender As Object, e As EventArgs) Handles delayplay.Tick
        ' Turned off first so this fires only once per loaded clip.
        delayplay.Enabled = False
        AxWindowsMediaPlayer1.Ctlcontrols.play()
    End Sub
End Class
