<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New MenuStrip()
        Me.VideosToolStripMenuItem = New ToolStripMenuItem()
        Me.AddVideosToolStripMenuItem = New ToolStripMenuItem()
        Me.EditOrderToolStripMenuItem = New ToolStripMenuItem()
        Me.PlaylistModeToolStripMenuItem = New ToolStripMenuItem()
        Me.PlayerToolStripMenuItem = New ToolStripMenuItem()
        Me.FullscreenToolStripMenuItem = New ToolStripMenuItem()
        Me.TemporaryBlackScreenToolStripMenuItem = New ToolStripMenuItem()
        Me.PlayerAlwaysOnTopToolStripMenuItem = New ToolStripMenuItem()
        Me.PlayerBorderToolStripMenuItem = New ToolStripMenuItem()
        Me.StopOnLastImageToolStripMenuItem = New ToolStripMenuItem()
        Me.PreloadVideosWhenLoadedToolStripMenuItem = New ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New ToolStripMenuItem()
        Me.ShowThousandthsOfSecondToolStripMenuItem = New ToolStripMenuItem()
        Me.RemainingScreenToolStripMenuItem = New ToolStripMenuItem()
        Me.Panel1 = New Panel()
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.Label5 = New Label()
        Me.Label1 = New Label()
        Me.Label14 = New Label()
        Me.Button1 = New Button()
        Me.Button2 = New Button()
        Me.Button3 = New Button()
        Me.TrackBar1 = New TrackBar()
        Me.TrackBar2 = New TrackBar()
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.VideosToolStripMenuItem, Me.PlayerToolStripMenuItem, Me.ViewToolStripMenuItem})
        Me.MenuStrip1.Location = New Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New Size(800, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.VideosToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.AddVideosToolStripMenuItem, Me.EditOrderToolStripMenuItem, Me.PlaylistModeToolStripMenuItem})
        Me.VideosToolStripMenuItem.Name = "VideosToolStripMenuItem"
        Me.VideosToolStripMenuItem.Text = "Videos"
        Me.AddVideosToolStripMenuItem.Name = "AddVideosToolStripMenuItem"
        Me.AddVideosToolStripMenuItem.Text = "Add videos..."
        Me.EditOrderToolStripMenuItem.Name = "EditOrderToolStripMenuItem"
        Me.EditOrderToolStripMenuItem.Text = "Edit order..."
        Me.PlaylistModeToolStripMenuItem.CheckOnClick = True
        Me.PlaylistModeToolStripMenuItem.Name = "PlaylistModeToolStripMenuItem"
        Me.PlaylistModeToolStripMenuItem.Text = "Playlist mode"
        Me.PlayerToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.FullscreenToolStripMenuItem, Me.TemporaryBlackScreenToolStripMenuItem, Me.PlayerAlwaysOnTopToolStripMenuItem, Me.PlayerBorderToolStripMenuItem, Me.StopOnLastImageToolStripMenuItem, Me.PreloadVideosWhenLoadedToolStripMenuItem})
        Me.PlayerToolStripMenuItem.Name = "PlayerToolStripMenuItem"
        Me.PlayerToolStripMenuItem.Text = "Player"
        Me.FullscreenToolStripMenuItem.CheckOnClick = True
        Me.FullscreenToolStripMenuItem.Name = "FullscreenToolStripMenuItem"
        Me.FullscreenToolStripMenuItem.Text = "Fullscreen"
        Me.TemporaryBlackScreenToolStripMenuItem.CheckOnClick = True
        Me.TemporaryBlackScreenToolStripMenuItem.Name = "TemporaryBlackScreenToolStripMenuItem"
        Me.TemporaryBlackScreenToolStripMenuItem.Text = "Temporary black screen"
        Me.PlayerAlwaysOnTopToolStripMenuItem.CheckOnClick = True
        Me.PlayerAlwaysOnTopToolStripMenuItem.Name = "PlayerAlwaysOnTopToolStripMenuItem"
        Me.PlayerAlwaysOnTopToolStripMenuItem.Text = "Player always on top"
        Me.PlayerBorderToolStripMenuItem.CheckOnClick = True
        Me.PlayerBorderToolStripMenuItem.Name = "PlayerBorderToolStripMenuItem"
        Me.PlayerBorderToolStripMenuItem.Text = "Player border"
        Me.StopOnLastImageToolStripMenuItem.CheckOnClick = True
        Me.StopOnLastImageToolStripMenuItem.Name = "StopOnLastImageToolStripMenuItem"
        Me.StopOnLastImageToolStripMenuItem.Text = "Stop on last image"
        Me.PreloadVideosWhenLoadedToolStripMenuItem.CheckOnClick = True
        Me.PreloadVideosWhenLoadedToolStripMenuItem.Name = "PreloadVideosWhenLoadedToolStripMenuItem"
        Me.PreloadVideosWhenLoadedToolStripMenuItem.Text = "Preload videos when loaded"
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.ShowThousandthsOfSecondToolStripMenuItem, Me.RemainingScreenToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Text = "View"
        Me.ShowThousandthsOfSecondToolStripMenuItem.CheckOnClick = True
        Me.ShowThousandthsOfSecondToolStripMenuItem.Name = "ShowThousandthsOfSecondToolStripMenuItem"
        Me.ShowThousandthsOfSecondToolStripMenuItem.Text = "Show thousandths of second"
        Me.RemainingScreenToolStripMenuItem.CheckOnClick = True
        Me.RemainingScreenToolStripMenuItem.Name = "RemainingScreenToolStripMenuItem"
        Me.RemainingScreenToolStripMenuItem.Text = "Remaining screen"
        Me.Panel1.BackColor = Color.FromArgb(32, 32, 32)
        Me.Panel1.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.TrackBar1)
        Me.Panel1.Controls.Add(Me.TrackBar2)
        Me.Panel1.Dock = DockStyle.Top
        Me.Panel1.Location = New Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Size(800, 170)
        Me.Panel1.TabIndex = 1
        Me.AxWindowsMediaPlayer1.Location = New Point(3, 3)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.Size = New Size(288, 162)
        Me.AxWindowsMediaPlayer1.TabIndex = 0
        Me.Label5.Font = New Font("Microsoft Sans Serif", 16.0!)
        Me.Label5.ForeColor = Color.White
        Me.Label5.Location = New Point(300, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(250, 30)
        Me.Label5.Text = "00:00:00"
        Me.Label1.Font = New Font("Microsoft Sans Serif", 26.0!, FontStyle.Bold)
        Me.Label1.ForeColor = Color.White
        Me.Label1.Location = New Point(300, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(250, 45)
        Me.Label1.Text = "00:00:00"
        Me.Label14.Font = New Font("Microsoft Sans Serif", 9.75!)
        Me.Label14.ForeColor = Color.Silver
        Me.Label14.Location = New Point(300, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New Size(250, 20)
        Me.Label14.Text = ""
        Me.Button1.Location = New Point(560, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Play"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button2.Location = New Point(640, 10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Pause"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button3.Location = New Point(720, 10)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New Size(75, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Stop"
        Me.Button3.UseVisualStyleBackColor = True
        Me.TrackBar1.Location = New Point(560, 45)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New Size(235, 45)
        Me.TrackBar1.TabIndex = 4
        Me.TrackBar1.TickFrequency = 10
        Me.TrackBar2.Location = New Point(300, 118)
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New Size(495, 45)
        Me.TrackBar2.TabIndex = 5
        Me.TrackBar2.TickStyle = TickStyle.None
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Dock = DockStyle.Fill
        Me.TableLayoutPanel1.Location = New Point(0, 194)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New Size(800, 406)
        Me.TableLayoutPanel1.TabIndex = 2
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(800, 600)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main"
        Me.Text = "Advanced Video Player"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents VideosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddVideosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditOrderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlaylistModeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlayerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FullscreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TemporaryBlackScreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlayerAlwaysOnTopToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlayerBorderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StopOnLastImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PreloadVideosWhenLoadedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowThousandthsOfSecondToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RemainingScreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents TrackBar2 As TrackBar
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
