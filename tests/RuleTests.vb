''' <summary>
''' The rules that the jobs rest on: the remaining-time colour and the order editor's moves.
''' </summary>
Public Class RuleTests
    <Fact>
    Sub RemainingTimeColourFollowsTheSecondsLeft()
        Run(Sub()
                Dim m = Fresh()
                Dim output = Forms.player.AxWindowsMediaPlayer1
                m.addfile(Clip("long", 70), Nothing, False)
                ClickFirstClip(m)
                ' Each pair is the seconds left on the 70-second clip and the colour Label1 must
                ' take: 61 is white, 60 and 45 orange, 30 and 10 red. Each step changes colour, so
                ' a stale colour cannot pass the wait.
                For Each remainder In {(45, Color.Orange), (10, Color.Red), (61, Color.White), (60, Color.Orange), (30, Color.Red)}
                    output.Ctlcontrols.currentPosition = 70 - remainder.Item1
                    Assert.True(WaitFor(Function() m.Label1.ForeColor = remainder.Item2), remainder.ToString())
                Next
            End Sub)
    End Sub

    <Fact>
    Sub OrderEditorMovesSeveralItemsAndGroupsThemByFive()
        Run(Sub()
                Dim m = Fresh()
                For i = 0 To 5
                    m.addfile(Clip("n" & i, 1), Nothing, False)
                Next
                Dim editor As New ordereditor
                editor.Show()
                Dim pick = Sub(names As String())
                               For Each itm As ListViewItem In editor.ListView1.Items
                                   itm.Selected = names.Contains(itm.Text)
                               Next
                           End Sub
                ' Button1 moves the picked items up one place and Button2 down one, which puts n1
                ' and n2 above n0, then n3 and n4 below n5.
                pick({"n1.wav", "n2.wav"})
                editor.Button1.PerformClick()
                pick({"n3.wav", "n4.wav"})
                editor.Button2.PerformClick()
                Assert.Equal({"n1.wav", "n2.wav", "n0.wav", "n5.wav", "n3.wav", "n4.wav"}, editor.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                Assert.Equal(2, editor.ListView1.Groups.Count)
                Assert.Equal("Line 1", editor.ListView1.Items(4).Group.Header)
                Assert.Equal("Line 2", editor.ListView1.Items(5).Group.Header)
                editor.Button3.PerformClick()
            End Sub)
    End Sub
End Class
