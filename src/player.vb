''' <summary>
''' Hosts a video window whose embedded Windows Media Player drives the time readouts, position bar
''' and status on the Main form. A timer copies elapsed and remaining time, the bar position and a
''' warning color into Main. Play-state changes run a preload sequence: both players start muted
''' behind a cover panel, then stop and rewind once playing. Outside that sequence, stops and pauses
''' go to Main's playlist logic. Mouse events on the player drag the window when not fullscreen,
''' sharing moving and mouseoffset between the down, move, up and click handlers, and user close
''' requests are cancelled.
''' </summary>
Public Class player
    Private mouseoffset = Nothing
    Public moving As Boolean = False
    Public fullscreennow As Boolean = False
    Public preloadinginprogress As Boolean = False
    Private disp As Boolean = False

    Private Sub player_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AxWindowsMediaPlayer1.uiMode = "none"
        AxWindowsMediaPlayer1.settings.autoStart = False
        ' Volume comes from the saved setting here; preload mode later mutes it and then restores
        ' it from Main.TrackBar1 instead.
        AxWindowsMediaPlayer1.settings.volume = My.Settings.playervolume
        AxWindowsMediaPlayer1.enableContextMenu = False
        Me.TopMost = My.Settings.playertopmost
        Me.FormBorderStyle = IIf(My.Settings.playerborder, FormBorderStyle.Sizable, FormBorderStyle.None)
        ' The end-of-clip watcher timer runs only when stoponlastimage is set.
        lastframestop.Enabled = My.Settings.stoponlastimage
    End Sub

    Private Sub interfaceactualizer_Tick(sender As Object, e As EventArgs) Handles interfaceactualizer.Tick
        If AxWindowsMediaPlayer1.URL <> "" Then
            ' Remaining time is duration minus position, e.g. 125.5 − 20 = 105.5 s shows as
            ' "00:01:45", or "00:01:45:500" with thousandths.
            Main.Label1.Text = secondstohms(AxWindowsMediaPlayer1.currentMedia.duration - AxWindowsMediaPlayer1.Ctlcontrols.currentPosition, Main.ShowThousandthsOfSecondToolStripMenuItem.Checked)
            Main.Label5.Text = secondstohms(AxWindowsMediaPlayer1.Ctlcontrols.currentPosition, Main.ShowThousandthsOfSecondToolStripMenuItem.Checked)
            ' While Main flags editingposition the bar is left alone, so this tick does not
            ' overwrite a position being edited.
            If Not Main.editingposition Then
                Main.TrackBar2.Maximum = AxWindowsMediaPlayer1.currentMedia.duration
                ' Math.Min keeps Value within Maximum, since a TrackBar rejects a value above its
                ' Maximum with an exception.
                Main.TrackBar2.Value = Math.Min(AxWindowsMediaPlayer1.Ctlcontrols.currentPosition, Main.TrackBar2.Maximum)
            End If
            Dim remainingtime = AxWindowsMediaPlayer1.currentMedia.duration - AxWindowsMediaPlayer1.Ctlcontrols.currentPosition
            ' Bands: over 60 s or exactly 0 is white, e.g. 45 s is orange and 10 s is red; a
            ' negative remainder matches no band and keeps the last color.
            If remainingtime > 60 Or remainingtime = 0 Then
                'normal
                Main.Label1.ForeColor = Color.White
            End If
            If remainingtime > 30 And remainingtime <= 60 Then
                'orange
                Main.Label1.ForeColor = Color.Orange
            End If
            If remainingtime <= 30 And remainingtime > 0 Then
                'red
                Main.Label1.ForeColor = Color.Red
            End If
        End If
    End Sub
    ''' <summary>
    ''' Splits by whole units after taking the sign apart, e.g. 3725.25 gives 1 h, 62 − 60 = 2 min,
    ''' 3725 − 120 − 3600 = 5 s and 250 ms, "01:02:05:250"; −5 gives "-00:00:05".
    ''' </summary>
    Function secondstohms(input As Double, showthousandths As Boolean) As String
        Dim sign As Boolean = input < 0
        input = Math.Abs(input)
        'hours
        Dim hours As Integer = Int(input / 3600)
        Dim minutes As Integer = Int(input / 60) - (hours * 60)
        Dim seconds As Integer = Int(input) - (minutes * 60) - (hours * 3600)
        Dim thousandths As Integer = Int((input - Int(input)) * 1000)
        Dim output As String = ""
        If sign Then output = "-"
        output += textlength(hours, 2) + ":" + textlength(minutes, 2) + ":" + textlength(seconds, 2) + IIf(showthousandths, ":" & textlength(thousandths, 3), "")
        Return output
    End Function

    ''' <summary>
    ''' Pads with leading zeros up to length; a value with more digits is kept whole.
    ''' </summary>
    Function textlength(input As Double, length As Integer) As String
        Dim output As String = input
        While Len(output) < length
            output = "0" & output
        End While
        Return output
    End Function

    Private Sub player_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only user-initiated closes are cancelled; closes for other reasons go ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub
    Private Sub player_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        ' A click on the form ends any drag in progress.
        moving = False
        Cursor = Cursors.Default
        mouseoffset = Nothing
    End Sub
    Private Sub AxWindowsMediaPlayer1_PlayStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles AxWindowsMediaPlayer1.PlayStateChange
        If Main.PreloadVideosWhenLoadedToolStripMenuItem.Checked Then
            'Preload mode : stuff to do when the load
            If e.newState = WMPLib.WMPPlayState.wmppsReady And preloadinginprogress = False Then
                blackscreen(True)
                AxWindowsMediaPlayer1.settings.volume = 0
                delayedplay.Enabled = True
                hidder.BringToFront()
                preloadinginprogress = True
            ElseIf e.newState = WMPLib.WMPPlayState.wmppsPlaying And preloadinginprogress = True Then
                AxWindowsMediaPlayer1.Ctlcontrols.stop()
                Main.AxWindowsMediaPlayer1.Ctlcontrols.stop()
                AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = 0
                Main.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = 0
                AxWindowsMediaPlayer1.settings.volume = Main.TrackBar1.Value
                hidder.SendToBack()
                preloadinginprogress = False
                blackscreen(False)
                Main.TemporaryBlackScreenToolStripMenuItem.Checked = False
                Main.Label14.Text = "Ready"
            End If
        End If
        ' Stops and pauses reach the playlist logic only when no preload is in progress, and the
        ' new state is passed so Main can tell stop from pause.
        If (e.newState = WMPLib.WMPPlayState.wmppsStopped Or e.newState = WMPLib.WMPPlayState.wmppsPaused) And preloadinginprogress = False Then
            Main.nextvideoplaylistmode(e.newState)
        End If
    End Sub

    Private Sub delayedplay_Tick(sender As Object, e As EventArgs) Handles delayedplay.Tick
        ' Disabled first so the timer acts as a one-shot delay.
        delayedplay.Enabled = False
        AxWindowsMediaPlayer1.Ctlcontrols.play()
        Main.AxWindowsMediaPlayer1.Ctlcontrols.play()
    End Sub
    ''' <summary>
    ''' The black screen is just the hidder control's z-order over the player.
    ''' </summary>
    Sub blackscreen(enable As Boolean)
        If enable Then
            hidder.BringToFront()
        End If
        If Not enable Then
            hidder.SendToBack()
        End If
    End Sub

    Private Sub lastframestop_Tick(sender As Object, e As EventArgs) Handles lastframestop.Tick
        If AxWindowsMediaPlayer1.URL <> "" Then
            ' Within 0.1 s of the end while playing, Main is asked to pause. The non-zero position
            ' check spares a clip at its start, where a duration still reading 0 also passes the
            ' test.
            If AxWindowsMediaPlayer1.currentMedia.duration - AxWindowsMediaPlayer1.Ctlcontrols.currentPosition < 0.1 Then
                'fin de vidéo
                If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                    'la vidéo est en lecture
                    If AxWindowsMediaPlayer1.Ctlcontrols.currentPosition <> 0 Then
                        Main.setplayerstatus("playstate", "pause")
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub AxWindowsMediaPlayer1_MouseDownEvent(sender As Object, e As AxWMPLib._WMPOCXEvents_MouseDownEvent) Handles AxWindowsMediaPlayer1.MouseDownEvent
        If Not fullscreennow Then
            moving = True
            ' Storing the negated grab point means the cursor position plus this offset gives the
            ' new window position. For example, a grab at (40, 30) with the cursor at (500, 400)
            ' moves the window to (460, 370).
            mouseoffset = New Point(-e.fX, -e.fY)
        End If
    End Sub
    Private Sub AxWindowsMediaPlayer1_MouseUpEvent(sender As Object, e As AxWMPLib._WMPOCXEvents_MouseUpEvent) Handles AxWindowsMediaPlayer1.MouseUpEvent
        moving = False
        ' Release clears the drag so later moves no longer reposition the window.
        mouseoffset = Nothing
    End Sub

    Private Sub AxWindowsMediaPlayer1_MouseMoveEvent(sender As Object, e As AxWMPLib._WMPOCXEvents_MouseMoveEvent) Handles AxWindowsMediaPlayer1.MouseMoveEvent
        If moving Then
            Dim point = MousePosition
            point.Offset(mouseoffset.X, mouseoffset.Y)
            Location = point
        End If
    End Sub
End Class
