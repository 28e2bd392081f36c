''' <summary>
''' One test a job, driving the program's own forms as a user would.
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' Clips added with explore True are queued on the videoexplorer window, and their boxes get
    ''' the duration text later, so only the box count is checked at once.
    ''' </summary>
    <Fact>
    Sub AddedClipsAppearInTheGridWithTheirDurations()
        Run(Sub()
                Dim m = Fresh()
                m.addfile(Clip("short", 3), Nothing, True)
                m.addfile(Clip("five", 5), Nothing, True)
                Assert.Equal(2, m.TableLayoutPanel1.Controls.Count)
                ' Only the later box is waited for. Checking the first box without waiting assumes
                ' the durations are filled in the order the files were queued. WAVs of 3 and 5
                ' seconds show as 00:03 and 00:05.
                Assert.True(WaitFor(Function() m.TableLayoutPanel1.Controls(1).Text = "five.wav (00:05)"))
                Assert.Equal("short.wav (00:03)", m.TableLayoutPanel1.Controls(0).Text)
            End Sub)
    End Sub

    <Fact>
    Sub PlayingMovesTheTimesAndTheButtonsActOnBothPlayers()
        Run(Sub()
                Dim m = Fresh()
                Dim output = Forms.player.AxWindowsMediaPlayer1
                ' With explore False the explorer stays out, so only playback is under test.
                m.addfile(Clip("five", 5), Nothing, False)
                m.ShowThousandthsOfSecondToolStripMenuItem.Checked = True
                ClickFirstClip(m)
                ' With preloading off, loadclip sets Ready at once.
                Assert.Equal("Ready", m.Label14.Text)
                m.Button1.PerformClick()
                ' TrackBar2's Maximum is the clip length in seconds, 5 here, and a value of 2 or
                ' more means two seconds have played.
                Assert.True(WaitFor(Function() m.TrackBar2.Maximum = 5 AndAlso m.TrackBar2.Value >= 2))
                ' Label5 holds the elapsed time and Label1 the remaining time, each as
                ' hh:mm:ss:fff with thousandths on; the ranges leave a second's slack either way.
                Assert.Matches("^00:00:0[1-4]:\d{3}$", m.Label5.Text)
                Assert.Matches("^00:00:0[0-3]:\d{3}$", m.Label1.Text)

                m.Button2.PerformClick()
                ' Pause reaches both players at once, so no wait is needed.
                Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, output.playState)
                Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, m.AxWindowsMediaPlayer1.playState)
                ' Pressing the bar through OnMouseDown sets editingposition, so the player's tick
                ' leaves the value 4 alone during the 0.1-second message pump below; the release
                ' then seeks both players.
                Raise(m.TrackBar2, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                m.TrackBar2.Value = 4
                WaitFor(Function() False, 0.1)
                Raise(m.TrackBar2, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                ' While paused, the position stays at exactly 4 rather than drifting.
                Assert.Equal(4, output.Ctlcontrols.currentPosition)
                Assert.Equal(4, m.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition)

                m.Button3.PerformClick()
                Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, output.playState)
                ' Stop returns the preview to 0 as well as stopping the output player.
                Assert.Equal(0, m.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition)
                m.TrackBar1.Value = 40
                ' The volume reaches the output player only; the preview stays muted.
                Assert.Equal(40, output.settings.volume)
            End Sub)
    End Sub

    <Fact>
    Sub PreloadEndsReadyAtTheStartWithTheVolumeBack()
        Run(Sub()
                ' The black screen is turned on and the volume set to 60 before loading. Once the
                ' label goes from Loading to Ready, both players must be back at 0, the output
                ' volume back at 60 and the black screen item unchecked.
                Dim m = Fresh()
                Dim output = Forms.player.AxWindowsMediaPlayer1
                m.TrackBar1.Value = 60
                m.PreloadVideosWhenLoadedToolStripMenuItem.Checked = True
                m.TemporaryBlackScreenToolStripMenuItem.Checked = True
                m.addfile(Clip("five", 5), Nothing, False)
                ClickFirstClip(m)
                Assert.Equal("Loading", m.Label14.Text)
                Assert.True(WaitFor(Function() m.Label14.Text = "Ready"))
                Assert.Equal(0, output.Ctlcontrols.currentPosition)
                Assert.Equal(0, m.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition)
                Assert.Equal(60, output.settings.volume)
                Assert.False(m.TemporaryBlackScreenToolStripMenuItem.Checked)
            End Sub)
    End Sub

    <Fact>
    Sub StopOnLastImagePausesJustBeforeTheEnd()
        Run(Sub()
                Dim m = Fresh()
                Dim output = Forms.player.AxWindowsMediaPlayer1
                ' PerformClick flips the option that Fresh turned off, so it ends on and enables
                ' lastframestop.
                m.StopOnLastImageToolStripMenuItem.PerformClick()
                m.addfile(Clip("last", 3), Nothing, False)
                ClickFirstClip(m)
                ' Only the output player is moved to 2.5 s of the 3-second clip, leaving half a
                ' second to play.
                output.Ctlcontrols.currentPosition = 2.5
                m.Button1.PerformClick()
                Assert.True(WaitFor(Function() output.playState = WMPLib.WMPPlayState.wmppsPaused))
                ' The pause must land in the last tenth of a second, before the 3.0 s at which the
                ' clip would end.
                Assert.InRange(output.Ctlcontrols.currentPosition, 2.9, 2.999)
            End Sub)
    End Sub

    <Fact>
    Sub PlaylistModeLoadsTheNextClipWhenTheCurrentOneStops()
        Run(Sub()
                Dim m = Fresh()
                Dim output = Forms.player.AxWindowsMediaPlayer1
                ' Two 1-second clips keep the wait short. With playlist mode on, the first clip
                ' running out must load second.wav into the output player at position 0.
                Dim first = Clip("first", 1)
                m.addfile(first, Nothing, False)
                m.addfile(Clip("second", 1), Nothing, False)
                m.PlaylistModeToolStripMenuItem.Checked = True
                ClickFirstClip(m)
                m.Button1.PerformClick()
                Assert.True(WaitFor(Function() output.URL.EndsWith("second.wav")))
                Assert.Equal(0, output.Ctlcontrols.currentPosition)

                ' With the mode off, the same run must stop on first.wav and load nothing else.
                m.PlaylistModeToolStripMenuItem.Checked = False
                ClickFirstClip(m)
                m.Button1.PerformClick()
                Assert.True(WaitFor(Function() output.playState = WMPLib.WMPPlayState.wmppsStopped))
                Assert.Equal(first, output.URL)
            End Sub)
    End Sub

    <Fact>
    Sub PlayerWindowDragsBlanksAndStaysOpen()
        Run(Sub()
                Dim m = Fresh()
                Dim p = Forms.player
                ' drag presses at (10, 20) inside the video, moves the real cursor and releases,
                ' as a user dragging the window would.
                Dim drag = Sub(x As Integer, y As Integer)
                               Raise(p.AxWindowsMediaPlayer1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 20, 0))
                               Cursor.Position = New Point(x, y)
                               Raise(p.AxWindowsMediaPlayer1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 10, 20, 0))
                               Raise(p.AxWindowsMediaPlayer1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 20, 0))
                           End Sub
                drag(300, 200)
                ' The window's corner follows the cursor minus the grab point: 300 − 10 and 200 −
                ' 20 give (290, 180).
                Assert.Equal(New Point(290, 180), p.Location)
                m.FullscreenToolStripMenuItem.PerformClick()
                Dim fullscreen = p.Location
                drag(500, 400)
                ' In fullscreen the same drag leaves the window where it is.
                Assert.Equal(fullscreen, p.Location)
                m.FullscreenToolStripMenuItem.PerformClick()

                m.TemporaryBlackScreenToolStripMenuItem.PerformClick()
                ' The black screen control hidder comes to the front of the player's controls at
                ' index 0 and goes back to index 1 when the item is turned off.
                Assert.Equal(0, p.Controls.GetChildIndex(p.hidder))
                m.TemporaryBlackScreenToolStripMenuItem.PerformClick()
                Assert.Equal(1, p.Controls.GetChildIndex(p.hidder))
                p.Close()
                ' Closing the player window does not hide it.
                Assert.True(p.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub RemainingWindowFollowsTheRemainingTime()
        Run(Sub()
                Dim m = Fresh()
                ' Fresh does not reset this item, so it is unchecked first; PerformClick then
                ' flips it on and opens the remaining window.
                m.RemainingScreenToolStripMenuItem.Checked = False
                m.RemainingScreenToolStripMenuItem.PerformClick()
                Dim r = Forms.remaining
                Assert.True(r.Visible)
                m.Label1.Text = "00:01:23"
                Assert.Equal("00:01:23", r.Label1.Text)
                ' The Up and Down keys on the remaining window change its font size by 2 points
                ' from 100.
                Raise(r, "OnKeyDown", New KeyEventArgs(Keys.Up))
                Assert.Equal(102, r.Label1.Font.Size)
                Raise(r, "OnKeyDown", New KeyEventArgs(Keys.Down))
                Assert.Equal(100, r.Label1.Font.Size)
                r.Close()
                ' Closing the window turns the option off both in the menu and in the saved
                ' settings.
                Assert.False(m.RemainingScreenToolStripMenuItem.Checked)
                Assert.False(AdvancedVideoPlayer.My.MySettings.Default.remainingscreen)
            End Sub)
    End Sub

    <Fact>
    Sub OrderEditorRebuildsTheGridInItsOrder()
        Run(Sub()
                Dim m = Fresh()
                Dim one = Clip("one", 1), two = Clip("two", 1), three = Clip("three", 1)
                Using thumbnail As New Bitmap(8, 8)
                    ' Only three gets a .jpg, written before addfile, so its box becomes a
                    ' PictureBox while one and two get Buttons.
                    thumbnail.Save(IO.Path.ChangeExtension(three, ".jpg"), Imaging.ImageFormat.Jpeg)
                End Using
                For Each f In {one, two, three}
                    m.addfile(f, Nothing, False)
                Next
                Dim editor As New ordereditor
                editor.Show()
                Assert.Equal({"one.wav", "two.wav", "three.wav"}, editor.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                editor.ListView1.Items(0).Selected = True
                ' Button2 moves the selected item down one place, and Button3 writes the order
                ' back into the main grid.
                editor.Button2.PerformClick()
                editor.Button3.PerformClick()
                Assert.Equal({two, one, three}, m.TableLayoutPanel1.Controls.Cast(Of Control).Select(Function(c) CStr(c.Controls(0).Tag)))
                ' The rebuilt third box is still a PictureBox, so the thumbnail survives the
                ' rebuild.
                Assert.IsType(Of PictureBox)(m.TableLayoutPanel1.Controls(2).Controls(0))
            End Sub)
    End Sub
End Class
