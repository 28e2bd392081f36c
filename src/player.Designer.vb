<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class player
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(player))
        Me.interfaceactualizer = New System.Windows.Forms.Timer(Me.components)
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.hidder = New System.Windows.Forms.PictureBox()
        Me.delayedplay = New System.Windows.Forms.Timer(Me.components)
        Me.lastframestop = New System.Windows.Forms.Timer(Me.components)
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hidder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'interfaceactualizer
        '
        Me.interfaceactualizer.Enabled = True
        Me.interfaceactualizer.Interval = 40
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(0, 0)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(810, 450)
        Me.AxWindowsMediaPlayer1.TabIndex = 0
        '
        'hidder
        '
        Me.hidder.BackColor = System.Drawing.Color.Black
        Me.hidder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hidder.Location = New System.Drawing.Point(0, 0)
        Me.hidder.Name = "hidder"
        Me.hidder.Size = New System.Drawing.Size(810, 450)
        Me.hidder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.hidder.TabIndex = 1
        Me.hidder.TabStop = False
        '
        'delayedplay
        '
        Me.delayedplay.Interval = 300
        '
        'lastframestop
        '
        Me.lastframestop.Interval = 10
        '
        'player
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(810, 450)
        Me.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.Controls.Add(Me.hidder)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "playerlastlocation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = My.MySettings.Default.playerlastlocation
        Me.MinimizeBox = False
        Me.Name = "player"
        Me.Text = "Player Window"
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hidder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents interfaceactualizer As Timer
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents hidder As PictureBox
    Friend WithEvents delayedplay As Timer
    Friend WithEvents lastframestop As Timer
End Class
