''' <summary>
''' Main is the control window of a two-window clip player: it holds a grid of clip boxes, a muted
''' preview player and the transport and option controls, and it drives the output player on the
''' separate player form alongside the preview. Clips enter the grid through addfile, from the Add
''' Videos dialog or from callers such as the order editor's rebuild, and they can be queued on a
''' videoexplorer window. Durations arrive through displayduration and are cached per file, so a
''' grid rebuilt after deleteall shows them at once. Clicking a box runs loadclip, which records
''' currentfile and loads the same file into both players; the buttons and the position bar then act
''' on both. nextvideoplaylistmode uses currentfile and the grid order to step to the next clip, and
''' each option menu item writes My.Settings and pushes its effect to the player or remaining form.
''' </summary>
Public Class Main
    ''' <summary>
    ''' True while the user holds TrackBar2, so the player's tick does not move it.
    ''' </summary>
    Public editingposition As Boolean = False
    ''' <summary>
    ''' The file last passed to loadclip; nextvideoplaylistmode finds it in the grid by comparing it
    ''' with each box's Tag, and it stays set after deleteall.
    ''' </summary>
    Private currentfile As String = ""
    ''' <summary>
    ''' Duration text per file path, filled by displayduration and kept across deleteall, so addfile
    ''' can label a box at once when a known file comes back.
    ''' </summary>
    Private durations As New Dictionary(Of String, String)
    ''' <summary>
    ''' The one videoexplorer window that addfile feeds; a new one is made only when it is missing
    ''' or has been disposed.
    ''' </summary>
    Private explorer As videoexplorer

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        player.Show()
        ' Setting the value raises TrackBar1_ValueChanged when it differs, which passes the volume
        ' to the output player; the preview is muted next and stays at 0, since the volume bar
        ' never touches it.
        TrackBar1.Value = My.Settings.playervolume
        AxWindowsMediaPlayer1.uiMode = "none"
        AxWindowsMediaPlayer1.settings.volume = 0
        ' With autoStart off, loading a clip into the preview does not start it; setplayerstatus
        ' starts it.
        AxWindowsMediaPlayer1.settings.autoStart = False
        StopOnLastImageToolStripMenuItem.Checked = My.Settings.stoponlastimage
        PlayerAlwaysOnTopToolStripMenuItem.Checked = My.Settings.playertopmost
        PlayerBorderToolStripMenuItem.Checked = My.Settings.playerborder
        ' PerformClick goes through the item's click, which flips its check mark, so this takes
        ' the same path as a user turning the remaining window on.
        If My.Settings.remainingscreen Then RemainingScreenToolStripMenuItem.PerformClick()
    End Sub

    Private Sub AddVideosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddVideosToolStripMenuItem.Click
        ' Each chosen file is added with explore True; cancelling adds nothing.
        Using dialog As New OpenFileDialog With {.Multiselect = True}
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                For Each f In dialog.FileNames
                    addfile(f, Nothing, True)
                Next
            End If
        End Using
    End Sub

    Private Sub EditOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditOrderToolStripMenuItem.Click
        Using editor As New ordereditor
            editor.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Adds a clip box to the grid. Its Controls(0) carries the file in Tag: a PictureBox with the
    ''' thumbnail (or the .jpg beside the file), else a Button.
    ''' </summary>
    Public Sub addfile(file As String, thumbnail As Image, explore As Boolean)
        ' The thumbnail fallback is the file's own name with .jpg, so clips\a.mp4 looks for
        ' clips\a.jpg; a thumbnail passed in wins over it.
        Dim jpg = IO.Path.ChangeExtension(file, ".jpg")
        If thumbnail Is Nothing AndAlso IO.File.Exists(jpg) Then thumbnail = Image.FromFile(jpg)
        ' Both kinds of clip keep the file in Tag, which displayduration and nextvideoplaylistmode
        ' read back through the box's Controls(0).
        Dim clip As Control = New Button With {.Text = "Play"}
        If thumbnail IsNot Nothing Then clip = New PictureBox With {.Image = thumbnail, .SizeMode = PictureBoxSizeMode.Zoom}
        clip.Tag = file
        clip.Dock = DockStyle.Fill
        ' The lambda captures this call's file, so each box loads its own clip wherever it later
        ' sits in the grid.
        AddHandler clip.Click, Sub() loadclip(file)
        Dim box As New GroupBox With {.Text = IO.Path.GetFileName(file), .Dock = DockStyle.Fill, .Height = 120}
        box.Controls.Add(clip)
        TableLayoutPanel1.Controls.Add(box)
        ' A file seen before gets its cached duration at once, for example when the grid is
        ' rebuilt after deleteall.
        If durations.ContainsKey(file) Then displayduration(file, durations(file))
        If explore Then
            If explorer Is Nothing OrElse explorer.IsDisposed Then
                explorer = New videoexplorer
                explorer.videotolook.Add(file)
                explorer.Show()
            Else
                explorer.videotolook.Add(file)
            End If
        End If
    End Sub

    Public Sub displayduration(file As String, duration As String)
        ' Cached first, so boxes added later get the text from addfile.
        durations(file) = duration
        ' Every box holding this file is relabelled, so a file added twice shows its duration
        ' twice; five.wav with 00:05 becomes "five.wav (00:05)".
        For Each box As Control In TableLayoutPanel1.Controls
            If box.Controls(0).Tag = file Then box.Text = IO.Path.GetFileName(file) & " (" & duration & ")"
        Next
    End Sub

    Public Sub deleteall()
        ' Only the grid is emptied; durations, currentfile and the explorer window are kept.
        TableLayoutPanel1.Controls.Clear()
    End Sub

    Sub loadclip(file As String)
        currentfile = file
        ' With preloading off the label reads Ready as soon as the clip is loaded.
        Label14.Text = IIf(PreloadVideosWhenLoadedToolStripMenuItem.Checked, "Loading", "Ready")
        player.AxWindowsMediaPlayer1.URL = file
        AxWindowsMediaPlayer1.URL = file
    End Sub

    ''' <summary>
    ''' Acts on the preview first, so that the player's state events, which may load the next clip,
    ''' come last.
    ''' </summary>
    Public Sub setplayerstatus(what As String, value As String)
        ' Any other what, or a value other than play, pause or stop, does nothing.
        If what = "playstate" Then
            For Each wmp In {AxWindowsMediaPlayer1, player.AxWindowsMediaPlayer1}
                Select Case value
                    Case "play" : wmp.Ctlcontrols.play()
                    Case "pause" : wmp.Ctlcontrols.pause()
                    Case "stop" : wmp.Ctlcontrols.stop()
                End Select
            Next
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        setplayerstatus("playstate", "play")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        setplayerstatus("playstate", "pause")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        setplayerstatus("playstate", "stop")
    End Sub

    Private Sub TrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged
        ' Only the output player takes the volume, and the value is saved at once to My.Settings.
        player.AxWindowsMediaPlayer1.settings.volume = TrackBar1.Value
        My.Settings.playervolume = TrackBar1.Value
    End Sub

    Private Sub TrackBar2_MouseDown(sender As Object, e As MouseEventArgs) Handles TrackBar2.MouseDown
        editingposition = True
    End Sub

    Private Sub TrackBar2_MouseUp(sender As Object, e As MouseEventArgs) Handles TrackBar2.MouseUp
        ' The bar's value is a position in seconds. Seeking happens only on mouse release, so a
        ' change made with the keyboard does not move the players.
        player.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = TrackBar2.Value
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = TrackBar2.Value
        editingposition = False
    End Sub

    ''' <summary>
    ''' In playlist mode, once the current clip is done (Stopped, or Paused on its last image), loads
    ''' the next clip of the grid without playing it.
    ''' </summary>
    Public Sub nextvideoplaylistmode(state As Integer)
        ' Returns at once when playlist mode is off, so callers can pass every state change.
        If Not PlaylistModeToolStripMenuItem.Checked Then Return
        Dim wmp = player.AxWindowsMediaPlayer1
        ' For a 3-second clip paused at 2.95 s the gap is 0.05, so the clip counts as done; paused
        ' at 2.5 s it is a user pause and nothing loads.
        If state = WMPLib.WMPPlayState.wmppsStopped Or (state = WMPLib.WMPPlayState.wmppsPaused And wmp.currentMedia.duration - wmp.Ctlcontrols.currentPosition < 0.1) Then
            ' The loop stops one short of the end, so nothing follows the last clip, and the first
            ' box matching currentfile decides. With a grid of first, second and first current, i
            ' = 0 matches and second is loaded; a currentfile not in the grid loads nothing.
            For i = 0 To TableLayoutPanel1.Controls.Count - 2
                If TableLayoutPanel1.Controls(i).Controls(0).Tag = currentfile Then
                    loadclip(TableLayoutPanel1.Controls(i + 1).Controls(0).Tag)
                    Return
                End If
            Next
        End If
    End Sub

    Private Sub TemporaryBlackScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TemporaryBlackScreenToolStripMenuItem.Click
        player.blackscreen(TemporaryBlackScreenToolStripMenuItem.Checked)
    End Sub

    Private Sub RemainingScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemainingScreenToolStripMenuItem.Click
        ' The check mark has already flipped when Click runs, so the saved value is the new state.
        My.Settings.remainingscreen = RemainingScreenToolStripMenuItem.Checked
        If RemainingScreenToolStripMenuItem.Checked Then
            remaining.Show()
            ' Copies the current text and colour at once instead of waiting for Label1's next
            ' change.
            Label1_TextChanged(sender, e)
        Else
            remaining.Close()
        End If
    End Sub

    ''' <summary>
    ''' Handles both text and colour changes, so the remaining window mirrors Label1's colour as
    ''' well as its time.
    ''' </summary>
    Private Sub Label1_TextChanged(sender As Object, e As EventArgs) Handles Label1.TextChanged, Label1.ForeColorChanged
        If RemainingScreenToolStripMenuItem.Checked Then
            remaining.Label1.Text = Label1.Text
            remaining.Label1.ForeColor = Label1.ForeColor
        End If
    End Sub

    Private Sub FullscreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FullscreenToolStripMenuItem.Click
        ' Leaving fullscreen restores Normal first and then the border chosen by the Player Border
        ' option, None when that option is off.
        player.fullscreennow = FullscreenToolStripMenuItem.Checked
        If player.fullscreennow Then
            player.FormBorderStyle = FormBorderStyle.None
            player.WindowState = FormWindowState.Maximized
        Else
            player.WindowState = FormWindowState.Normal
            player.FormBorderStyle = IIf(My.Settings.playerborder, FormBorderStyle.Sizable, FormBorderStyle.None)
        End If
    End Sub

    Private Sub StopOnLastImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StopOnLastImageToolStripMenuItem.Click
        My.Settings.stoponlastimage = StopOnLastImageToolStripMenuItem.Checked
        ' Enabling player.lastframestop is what makes playback pause just before the end, as the
        ' stop-on-last-image test checks.
        player.lastframestop.Enabled = My.Settings.stoponlastimage
    End Sub

    Private Sub PlayerAlwaysOnTopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlayerAlwaysOnTopToolStripMenuItem.Click
        My.Settings.playertopmost = PlayerAlwaysOnTopToolStripMenuItem.Checked
        player.TopMost = My.Settings.playertopmost
    End Sub

    Private Sub PlayerBorderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlayerBorderToolStripMenuItem.Click
        My.Settings.playerborder = PlayerBorderToolStripMenuItem.Checked
        player.FormBorderStyle = IIf(My.Settings.playerborder, FormBorderStyle.Sizable, FormBorderStyle.None)
    End Sub
End Class
