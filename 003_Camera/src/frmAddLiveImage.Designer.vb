<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddLiveImage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddLiveImage))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnLive = New System.Windows.Forms.Button
        Me.btnCapture = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.devicesCombo = New System.Windows.Forms.ComboBox
        Me.lblVideoSource = New System.Windows.Forms.Label
        Me.pbmainPanel = New System.Windows.Forms.Panel
        Me.pbMain = New System.Windows.Forms.PictureBox
        Me.pnlVideo = New System.Windows.Forms.Panel
        Me.videoSourcePlayer = New AForge.Controls.VideoSourcePlayer
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pbmainPanel.SuspendLayout()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVideo.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1MinSize = 69
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pbmainPanel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlVideo)
        Me.SplitContainer1.Size = New System.Drawing.Size(684, 442)
        Me.SplitContainer1.SplitterDistance = 69
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Controls.Add(Me.btnLive)
        Me.GroupBox1.Controls.Add(Me.btnCapture)
        Me.GroupBox1.Controls.Add(Me.btnSend)
        Me.GroupBox1.Controls.Add(Me.devicesCombo)
        Me.GroupBox1.Controls.Add(Me.lblVideoSource)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(684, 69)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(585, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(82, 47)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnLive
        '
        Me.btnLive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLive.Image = CType(resources.GetObject("btnLive.Image"), System.Drawing.Image)
        Me.btnLive.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLive.Location = New System.Drawing.Point(333, 12)
        Me.btnLive.Name = "btnLive"
        Me.btnLive.Size = New System.Drawing.Size(82, 47)
        Me.btnLive.TabIndex = 1
        Me.btnLive.Text = "Live"
        Me.btnLive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLive.UseVisualStyleBackColor = True
        '
        'btnCapture
        '
        Me.btnCapture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCapture.Enabled = False
        Me.btnCapture.Image = CType(resources.GetObject("btnCapture.Image"), System.Drawing.Image)
        Me.btnCapture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCapture.Location = New System.Drawing.Point(417, 12)
        Me.btnCapture.Name = "btnCapture"
        Me.btnCapture.Size = New System.Drawing.Size(82, 47)
        Me.btnCapture.TabIndex = 2
        Me.btnCapture.Text = "Capture"
        Me.btnCapture.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCapture.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Enabled = False
        Me.btnSend.Image = CType(resources.GetObject("btnSend.Image"), System.Drawing.Image)
        Me.btnSend.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSend.Location = New System.Drawing.Point(501, 12)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(82, 47)
        Me.btnSend.TabIndex = 3
        Me.btnSend.Text = "Send"
        Me.btnSend.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'devicesCombo
        '
        Me.devicesCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.devicesCombo.FormattingEnabled = True
        Me.devicesCombo.Location = New System.Drawing.Point(88, 28)
        Me.devicesCombo.Name = "devicesCombo"
        Me.devicesCombo.Size = New System.Drawing.Size(232, 21)
        Me.devicesCombo.TabIndex = 0
        '
        'lblVideoSource
        '
        Me.lblVideoSource.AutoSize = True
        Me.lblVideoSource.Location = New System.Drawing.Point(9, 32)
        Me.lblVideoSource.Name = "lblVideoSource"
        Me.lblVideoSource.Size = New System.Drawing.Size(77, 13)
        Me.lblVideoSource.TabIndex = 13
        Me.lblVideoSource.Text = "Video Source :"
        '
        'pbmainPanel
        '
        Me.pbmainPanel.AutoScroll = True
        Me.pbmainPanel.BackColor = System.Drawing.Color.Black
        Me.pbmainPanel.Controls.Add(Me.pbMain)
        Me.pbmainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbmainPanel.Location = New System.Drawing.Point(0, 0)
        Me.pbmainPanel.Name = "pbmainPanel"
        Me.pbmainPanel.Size = New System.Drawing.Size(684, 369)
        Me.pbmainPanel.TabIndex = 4
        '
        'pbMain
        '
        Me.pbMain.BackColor = System.Drawing.Color.Black
        Me.pbMain.Location = New System.Drawing.Point(12, 15)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(655, 351)
        Me.pbMain.TabIndex = 1
        Me.pbMain.TabStop = False
        '
        'pnlVideo
        '
        Me.pnlVideo.BackColor = System.Drawing.Color.Black
        Me.pnlVideo.Controls.Add(Me.videoSourcePlayer)
        Me.pnlVideo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVideo.Location = New System.Drawing.Point(0, 0)
        Me.pnlVideo.Name = "pnlVideo"
        Me.pnlVideo.Size = New System.Drawing.Size(684, 369)
        Me.pnlVideo.TabIndex = 2
        '
        'videoSourcePlayer
        '
        Me.videoSourcePlayer.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.videoSourcePlayer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.videoSourcePlayer.ForeColor = System.Drawing.Color.White
        Me.videoSourcePlayer.Location = New System.Drawing.Point(6, 15)
        Me.videoSourcePlayer.Name = "videoSourcePlayer"
        Me.videoSourcePlayer.Size = New System.Drawing.Size(454, 257)
        Me.videoSourcePlayer.TabIndex = 2
        Me.videoSourcePlayer.VideoSource = Nothing
        '
        'frmAddLiveImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 442)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(700, 480)
        Me.Name = "frmAddLiveImage"
        Me.Text = "Image From Camera"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pbmainPanel.ResumeLayout(False)
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVideo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents devicesCombo As System.Windows.Forms.ComboBox
    Private WithEvents lblVideoSource As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnLive As System.Windows.Forms.Button
    Friend WithEvents btnCapture As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents pnlVideo As System.Windows.Forms.Panel
    Private WithEvents videoSourcePlayer As AForge.Controls.VideoSourcePlayer
    Friend WithEvents pbmainPanel As System.Windows.Forms.Panel
    Friend WithEvents pbMain As System.Windows.Forms.PictureBox

End Class
