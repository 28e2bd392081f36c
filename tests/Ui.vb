''' <summary>
''' Runs the UI tests one after another on one thread, since My.Forms' default instances belong to
''' the thread that made them, and pumps its messages while a test waits.
''' </summary>
Module Ui
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly loopthread As Threading.Thread = StartLoop()

    Private Function StartLoop() As Threading.Thread
        Dim t As New Threading.Thread(Sub()
                                          For Each a In work.GetConsumingEnumerable()
                                              a()
                                          Next
                                      End Sub) With {.IsBackground = True}
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Sub Run(test As Action)
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim
            work.Add(Sub()
                         Try
                             test()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim watch = Stopwatch.StartNew()
        While Not condition() AndAlso watch.Elapsed.TotalSeconds < seconds
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        Return condition()
    End Function

    ''' <summary>
    ''' The program's default form instances of this thread (My.Forms).
    ''' </summary>
    ReadOnly Property Forms As AdvancedVideoPlayer.My.MyProject.MyForms
        Get
            Return AdvancedVideoPlayer.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' The main window, shown, with an empty grid and the clip options off.
    ''' </summary>
    Function Fresh() As Main
        Dim m = Forms.Main
        m.Show()
        m.setplayerstatus("playstate", "stop")
        m.deleteall()
        For Each item In {m.PreloadVideosWhenLoadedToolStripMenuItem, m.PlaylistModeToolStripMenuItem, m.ShowThousandthsOfSecondToolStripMenuItem, m.StopOnLastImageToolStripMenuItem}
            item.Checked = False
        Next
        Forms.player.lastframestop.Enabled = False
        Return m
    End Function

    Sub ClickFirstClip(m As Main)
        CType(m.TableLayoutPanel1.Controls(0).Controls(0), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Writes a silent WAV file of the given length, the clip the tests play.
    ''' </summary>
    Function Clip(name As String, seconds As Integer) As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "avp-tests")
        IO.Directory.CreateDirectory(folder)
        Dim path = IO.Path.Combine(folder, name & ".wav")
        Using w As New IO.BinaryWriter(IO.File.Create(path))
            Dim rate = 8000
            w.Write("RIFF".ToCharArray())
            w.Write(36 + rate * seconds)
            w.Write("WAVEfmt ".ToCharArray())
            w.Write(16)
            w.Write(CShort(1))
            w.Write(CShort(1))
            w.Write(rate)
            w.Write(rate)
            w.Write(CShort(1))
            w.Write(CShort(8))
            w.Write("data".ToCharArray())
            w.Write(rate * seconds)
            w.Write(Enumerable.Repeat(CByte(128), rate * seconds).ToArray())
        End Using
        Return path
    End Function

    ''' <summary>
    ''' Raises a control's own protected event method, as a mouse or key would.
    ''' </summary>
    Sub Raise(target As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub
End Module
