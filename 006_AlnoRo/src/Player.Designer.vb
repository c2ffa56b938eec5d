<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Player
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Player))
        Me.VolumeBar = New System.Windows.Forms.TrackBar
        Me.BalanceBar = New System.Windows.Forms.TrackBar
        Me.PlayBar = New System.Windows.Forms.HScrollBar
        Me.DurationTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Duration = New System.Windows.Forms.Label
        Me.PlayerControl = New AxWMPLib.AxWindowsMediaPlayer
        Me.btnSend = New System.Windows.Forms.Button
        Me.GrapBtn = New System.Windows.Forms.Button
        Me.ForwardBtn = New System.Windows.Forms.Button
        Me.RewindBtn = New System.Windows.Forms.Button
        Me.StopBtn = New System.Windows.Forms.Button
        Me.PlayBtn = New System.Windows.Forms.Button
        CType(Me.VolumeBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BalanceBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PlayerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VolumeBar
        '
        Me.VolumeBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VolumeBar.Location = New System.Drawing.Point(406, 446)
        Me.VolumeBar.Maximum = 100
        Me.VolumeBar.Name = "VolumeBar"
        Me.VolumeBar.Size = New System.Drawing.Size(104, 45)
        Me.VolumeBar.TabIndex = 4
        Me.VolumeBar.TickStyle = System.Windows.Forms.TickStyle.None
        Me.VolumeBar.Value = 100
        Me.VolumeBar.Visible = False
        '
        'BalanceBar
        '
        Me.BalanceBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BalanceBar.Location = New System.Drawing.Point(513, 446)
        Me.BalanceBar.Maximum = 50
        Me.BalanceBar.Name = "BalanceBar"
        Me.BalanceBar.Size = New System.Drawing.Size(55, 45)
        Me.BalanceBar.TabIndex = 5
        Me.BalanceBar.TickStyle = System.Windows.Forms.TickStyle.None
        Me.BalanceBar.Value = 25
        Me.BalanceBar.Visible = False
        '
        'PlayBar
        '
        Me.PlayBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PlayBar.Location = New System.Drawing.Point(3, 358)
        Me.PlayBar.Name = "PlayBar"
        Me.PlayBar.Size = New System.Drawing.Size(681, 17)
        Me.PlayBar.TabIndex = 6
        '
        'DurationTimer
        '
        Me.DurationTimer.Interval = 1000
        '
        'OpenFile
        '
        Me.OpenFile.Title = "Choose A File"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Duration)
        Me.Panel1.Location = New System.Drawing.Point(561, 396)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(111, 31)
        Me.Panel1.TabIndex = 9
        '
        'Duration
        '
        Me.Duration.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Duration.AutoSize = True
        Me.Duration.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Duration.Location = New System.Drawing.Point(28, 5)
        Me.Duration.Name = "Duration"
        Me.Duration.Size = New System.Drawing.Size(57, 23)
        Me.Duration.TabIndex = 0
        Me.Duration.Text = "00:00"
        '
        'PlayerControl
        '
        Me.PlayerControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PlayerControl.Enabled = True
        Me.PlayerControl.Location = New System.Drawing.Point(-1, 2)
        Me.PlayerControl.Name = "PlayerControl"
        Me.PlayerControl.OcxState = CType(resources.GetObject("PlayerControl.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PlayerControl.Size = New System.Drawing.Size(685, 353)
        Me.PlayerControl.TabIndex = 0
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Enabled = False
        Me.btnSend.Image = CType(resources.GetObject("btnSend.Image"), System.Drawing.Image)
        Me.btnSend.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSend.Location = New System.Drawing.Point(423, 463)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(82, 47)
        Me.btnSend.TabIndex = 11
        Me.btnSend.Text = "Send"
        Me.btnSend.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSend.UseVisualStyleBackColor = True
        Me.btnSend.Visible = False
        '
        'GrapBtn
        '
        Me.GrapBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrapBtn.Enabled = False
        Me.GrapBtn.Image = CType(resources.GetObject("GrapBtn.Image"), System.Drawing.Image)
        Me.GrapBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GrapBtn.Location = New System.Drawing.Point(347, 388)
        Me.GrapBtn.Name = "GrapBtn"
        Me.GrapBtn.Size = New System.Drawing.Size(82, 47)
        Me.GrapBtn.TabIndex = 5
        Me.GrapBtn.Text = "Capture"
        Me.GrapBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GrapBtn.UseVisualStyleBackColor = True
        '
        'ForwardBtn
        '
        Me.ForwardBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ForwardBtn.Image = Global.AlnoRo.My.Resources.Resources.player_fwd_32
        Me.ForwardBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ForwardBtn.Location = New System.Drawing.Point(175, 388)
        Me.ForwardBtn.Name = "ForwardBtn"
        Me.ForwardBtn.Size = New System.Drawing.Size(82, 47)
        Me.ForwardBtn.TabIndex = 3
        Me.ForwardBtn.TabStop = False
        Me.ForwardBtn.Text = "Forward"
        Me.ForwardBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ForwardBtn.UseVisualStyleBackColor = True
        '
        'RewindBtn
        '
        Me.RewindBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RewindBtn.Image = Global.AlnoRo.My.Resources.Resources.player_rew_32
        Me.RewindBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RewindBtn.Location = New System.Drawing.Point(3, 388)
        Me.RewindBtn.Name = "RewindBtn"
        Me.RewindBtn.Size = New System.Drawing.Size(82, 47)
        Me.RewindBtn.TabIndex = 1
        Me.RewindBtn.Text = "Rewind"
        Me.RewindBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RewindBtn.UseVisualStyleBackColor = True
        '
        'StopBtn
        '
        Me.StopBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StopBtn.Image = Global.AlnoRo.My.Resources.Resources.player_stop_32
        Me.StopBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StopBtn.Location = New System.Drawing.Point(261, 388)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.Size = New System.Drawing.Size(82, 47)
        Me.StopBtn.TabIndex = 4
        Me.StopBtn.Text = "Stop"
        Me.StopBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StopBtn.UseVisualStyleBackColor = True
        '
        'PlayBtn
        '
        Me.PlayBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PlayBtn.Image = Global.AlnoRo.My.Resources.Resources.player_play_32
        Me.PlayBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PlayBtn.Location = New System.Drawing.Point(89, 388)
        Me.PlayBtn.Name = "PlayBtn"
        Me.PlayBtn.Size = New System.Drawing.Size(82, 47)
        Me.PlayBtn.TabIndex = 2
        Me.PlayBtn.Text = "Play"
        Me.PlayBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PlayBtn.UseVisualStyleBackColor = True
        '
        'Player
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 442)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.GrapBtn)
        Me.Controls.Add(Me.ForwardBtn)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PlayBar)
        Me.Controls.Add(Me.BalanceBar)
        Me.Controls.Add(Me.VolumeBar)
        Me.Controls.Add(Me.RewindBtn)
        Me.Controls.Add(Me.StopBtn)
        Me.Controls.Add(Me.PlayBtn)
        Me.Controls.Add(Me.PlayerControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(700, 480)
        Me.Name = "Player"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ALDENO Player"
        CType(Me.VolumeBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BalanceBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PlayerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PlayerControl As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents PlayBtn As System.Windows.Forms.Button
    Friend WithEvents StopBtn As System.Windows.Forms.Button
    Friend WithEvents RewindBtn As System.Windows.Forms.Button
    Friend WithEvents VolumeBar As System.Windows.Forms.TrackBar
    Friend WithEvents BalanceBar As System.Windows.Forms.TrackBar
    Friend WithEvents PlayBar As System.Windows.Forms.HScrollBar
    Friend WithEvents DurationTimer As System.Windows.Forms.Timer
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Duration As System.Windows.Forms.Label
    Friend WithEvents ForwardBtn As System.Windows.Forms.Button
    Friend WithEvents GrapBtn As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
End Class
