Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SndTimer As System.Windows.Forms.Timer
    Friend WithEvents LblTime As System.Windows.Forms.Label
    Friend WithEvents BtnPlay As System.Windows.Forms.Button
    Friend WithEvents BtnStop As System.Windows.Forms.Button
    Friend WithEvents BtnPrev As System.Windows.Forms.Button
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents BtnOpen As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblTmp1 As System.Windows.Forms.Label
    Friend WithEvents LblFilename As System.Windows.Forms.Label
    Friend WithEvents Timer_Titel As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnLoop As System.Windows.Forms.Button
    Friend WithEvents BtnTopmost As System.Windows.Forms.Button
    Friend WithEvents BtnPlaylist As System.Windows.Forms.Button
    Friend WithEvents BtnShuffle As System.Windows.Forms.Button
    Friend WithEvents AxMediaPlayer2 As AxMediaPlayer.AxMediaPlayer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AxMediaPlayer1 As AxMediaPlayer.AxMediaPlayer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnClose = New System.Windows.Forms.Button
        Me.BtnNext = New System.Windows.Forms.Button
        Me.BtnPrev = New System.Windows.Forms.Button
        Me.BtnStop = New System.Windows.Forms.Button
        Me.BtnPlay = New System.Windows.Forms.Button
        Me.BtnLoop = New System.Windows.Forms.Button
        Me.BtnTopmost = New System.Windows.Forms.Button
        Me.BtnPlaylist = New System.Windows.Forms.Button
        Me.BtnShuffle = New System.Windows.Forms.Button
        Me.LblTime = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SndTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AxMediaPlayer1 = New AxMediaPlayer.AxMediaPlayer
        Me.LblTmp1 = New System.Windows.Forms.Label
        Me.LblFilename = New System.Windows.Forms.Label
        Me.Timer_Titel = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.BtnOpen = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.AxMediaPlayer2 = New AxMediaPlayer.AxMediaPlayer
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.AxMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMediaPlayer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.BackColor = System.Drawing.Color.DimGray
        Me.BtnClose.BackgroundImage = My.Resources.Resources.b_close
        Me.BtnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnClose.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BtnClose.FlatAppearance.BorderSize = 0
        Me.BtnClose.FlatAppearance.CheckedBackColor = System.Drawing.Color.DimGray
        Me.BtnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClose.Location = New System.Drawing.Point(542, 1)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(24, 24)
        Me.BtnClose.TabIndex = 107
        Me.ToolTip1.SetToolTip(Me.BtnClose, "Exit")
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'BtnNext
        '
        Me.BtnNext.BackColor = System.Drawing.Color.DimGray
        Me.BtnNext.BackgroundImage = My.Resources.Resources.b_Forward_01
        Me.BtnNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnNext.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BtnNext.FlatAppearance.BorderSize = 0
        Me.BtnNext.FlatAppearance.CheckedBackColor = System.Drawing.Color.DimGray
        Me.BtnNext.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnNext.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNext.Location = New System.Drawing.Point(84, 1)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(24, 24)
        Me.BtnNext.TabIndex = 105
        Me.ToolTip1.SetToolTip(Me.BtnNext, "Next")
        Me.BtnNext.UseVisualStyleBackColor = False
        '
        'BtnPrev
        '
        Me.BtnPrev.BackColor = System.Drawing.Color.DimGray
        Me.BtnPrev.BackgroundImage = My.Resources.Resources.b_Backward_01
        Me.BtnPrev.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnPrev.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BtnPrev.FlatAppearance.BorderSize = 0
        Me.BtnPrev.FlatAppearance.CheckedBackColor = System.Drawing.Color.DimGray
        Me.BtnPrev.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnPrev.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrev.Location = New System.Drawing.Point(60, 1)
        Me.BtnPrev.Name = "BtnPrev"
        Me.BtnPrev.Size = New System.Drawing.Size(24, 24)
        Me.BtnPrev.TabIndex = 104
        Me.ToolTip1.SetToolTip(Me.BtnPrev, "Back")
        Me.BtnPrev.UseVisualStyleBackColor = False
        '
        'BtnStop
        '
        Me.BtnStop.BackColor = System.Drawing.Color.DimGray
        Me.BtnStop.BackgroundImage = My.Resources.Resources.b_stop
        Me.BtnStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnStop.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BtnStop.FlatAppearance.BorderSize = 0
        Me.BtnStop.FlatAppearance.CheckedBackColor = System.Drawing.Color.DimGray
        Me.BtnStop.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnStop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnStop.Location = New System.Drawing.Point(28, 1)
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(24, 24)
        Me.BtnStop.TabIndex = 103
        Me.ToolTip1.SetToolTip(Me.BtnStop, "Stop")
        Me.BtnStop.UseVisualStyleBackColor = False
        '
        'BtnPlay
        '
        Me.BtnPlay.BackColor = System.Drawing.Color.DimGray
        Me.BtnPlay.BackgroundImage = My.Resources.Resources.b_Forward
        Me.BtnPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnPlay.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BtnPlay.FlatAppearance.BorderSize = 0
        Me.BtnPlay.FlatAppearance.CheckedBackColor = System.Drawing.Color.DimGray
        Me.BtnPlay.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnPlay.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnPlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPlay.Location = New System.Drawing.Point(4, 1)
        Me.BtnPlay.Name = "BtnPlay"
        Me.BtnPlay.Size = New System.Drawing.Size(24, 24)
        Me.BtnPlay.TabIndex = 102
        Me.ToolTip1.SetToolTip(Me.BtnPlay, "Play")
        Me.BtnPlay.UseVisualStyleBackColor = False
        '
        'BtnLoop
        '
        Me.BtnLoop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnLoop.BackColor = System.Drawing.Color.DodgerBlue
        Me.BtnLoop.BackgroundImage = My.Resources.Resources._loop
        Me.BtnLoop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnLoop.Location = New System.Drawing.Point(444, 1)
        Me.BtnLoop.Name = "BtnLoop"
        Me.BtnLoop.Size = New System.Drawing.Size(16, 16)
        Me.BtnLoop.TabIndex = 115
        Me.ToolTip1.SetToolTip(Me.BtnLoop, "Loop")
        Me.BtnLoop.UseVisualStyleBackColor = False
        '
        'BtnTopmost
        '
        Me.BtnTopmost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnTopmost.BackColor = System.Drawing.Color.DodgerBlue
        Me.BtnTopmost.BackgroundImage = My.Resources.Resources.upload
        Me.BtnTopmost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnTopmost.Location = New System.Drawing.Point(516, 1)
        Me.BtnTopmost.Name = "BtnTopmost"
        Me.BtnTopmost.Size = New System.Drawing.Size(16, 16)
        Me.BtnTopmost.TabIndex = 116
        Me.ToolTip1.SetToolTip(Me.BtnTopmost, "TopMost")
        Me.BtnTopmost.UseVisualStyleBackColor = False
        '
        'BtnPlaylist
        '
        Me.BtnPlaylist.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPlaylist.BackColor = System.Drawing.Color.DodgerBlue
        Me.BtnPlaylist.BackgroundImage = My.Resources.Resources.music
        Me.BtnPlaylist.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnPlaylist.Location = New System.Drawing.Point(492, 1)
        Me.BtnPlaylist.Name = "BtnPlaylist"
        Me.BtnPlaylist.Size = New System.Drawing.Size(16, 16)
        Me.BtnPlaylist.TabIndex = 117
        Me.ToolTip1.SetToolTip(Me.BtnPlaylist, "Playlist")
        Me.BtnPlaylist.UseVisualStyleBackColor = False
        '
        'BtnShuffle
        '
        Me.BtnShuffle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnShuffle.BackColor = System.Drawing.Color.DodgerBlue
        Me.BtnShuffle.BackgroundImage = My.Resources.Resources.switch
        Me.BtnShuffle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnShuffle.Location = New System.Drawing.Point(468, 1)
        Me.BtnShuffle.Name = "BtnShuffle"
        Me.BtnShuffle.Size = New System.Drawing.Size(16, 16)
        Me.BtnShuffle.TabIndex = 118
        Me.ToolTip1.SetToolTip(Me.BtnShuffle, "Random")
        Me.BtnShuffle.UseVisualStyleBackColor = False
        '
        'LblTime
        '
        Me.LblTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTime.BackColor = System.Drawing.Color.Black
        Me.LblTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTime.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LblTime.Location = New System.Drawing.Point(380, 1)
        Me.LblTime.Name = "LblTime"
        Me.LblTime.Size = New System.Drawing.Size(57, 19)
        Me.LblTime.TabIndex = 15
        Me.LblTime.Text = "123:45"
        Me.LblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTime.Visible = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "*.tvd"
        Me.SaveFileDialog1.Title = "Speichern unter ..."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "*.mp3"
        Me.OpenFileDialog1.ShowReadOnly = True
        Me.OpenFileDialog1.Title = "Mp3 Datei öffnen"
        '
        'SndTimer
        '
        Me.SndTimer.Interval = 10
        '
        'AxMediaPlayer1
        '
        Me.AxMediaPlayer1.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer1.Location = New System.Drawing.Point(8, 32)
        Me.AxMediaPlayer1.Name = "AxMediaPlayer1"
        Me.AxMediaPlayer1.OcxState = CType(resources.GetObject("AxMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer1.Size = New System.Drawing.Size(72, 48)
        Me.AxMediaPlayer1.TabIndex = 101
        Me.AxMediaPlayer1.Visible = False
        '
        'LblTmp1
        '
        Me.LblTmp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTmp1.BackColor = System.Drawing.Color.Black
        Me.LblTmp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTmp1.Location = New System.Drawing.Point(380, 1)
        Me.LblTmp1.Name = "LblTmp1"
        Me.LblTmp1.Size = New System.Drawing.Size(57, 19)
        Me.LblTmp1.TabIndex = 109
        Me.LblTmp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFilename
        '
        Me.LblFilename.AllowDrop = True
        Me.LblFilename.AutoEllipsis = True
        Me.LblFilename.BackColor = System.Drawing.Color.Black
        Me.LblFilename.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFilename.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFilename.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LblFilename.Location = New System.Drawing.Point(148, 1)
        Me.LblFilename.Name = "LblFilename"
        Me.LblFilename.Size = New System.Drawing.Size(224, 19)
        Me.LblFilename.TabIndex = 110
        Me.LblFilename.Text = "1234567890123456789012345678901234567890"
        Me.LblFilename.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer_Titel
        '
        Me.Timer_Titel.Enabled = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Black
        Me.ProgressBar1.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ProgressBar1.Location = New System.Drawing.Point(148, 19)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(224, 6)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 111
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar2.BackColor = System.Drawing.Color.Black
        Me.ProgressBar2.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ProgressBar2.Location = New System.Drawing.Point(380, 19)
        Me.ProgressBar2.Maximum = 6000
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(57, 6)
        Me.ProgressBar2.Step = 1
        Me.ProgressBar2.TabIndex = 112
        '
        'BtnOpen
        '
        Me.BtnOpen.BackColor = System.Drawing.Color.DimGray
        Me.BtnOpen.BackgroundImage = My.Resources.Resources.b_open
        Me.BtnOpen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnOpen.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BtnOpen.FlatAppearance.BorderSize = 0
        Me.BtnOpen.FlatAppearance.CheckedBackColor = System.Drawing.Color.DimGray
        Me.BtnOpen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOpen.Location = New System.Drawing.Point(116, 1)
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnOpen.Size = New System.Drawing.Size(24, 24)
        Me.BtnOpen.TabIndex = 106
        Me.BtnOpen.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.PictureBox1.Image = My.Resources.Resources.BG01_L
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(10, 26)
        Me.PictureBox1.TabIndex = 113
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.PictureBox2.Image = My.Resources.Resources.BG01_R
        Me.PictureBox2.Location = New System.Drawing.Point(560, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(10, 26)
        Me.PictureBox2.TabIndex = 114
        Me.PictureBox2.TabStop = False
        '
        'AxMediaPlayer2
        '
        Me.AxMediaPlayer2.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer2.Location = New System.Drawing.Point(88, 32)
        Me.AxMediaPlayer2.Name = "AxMediaPlayer2"
        Me.AxMediaPlayer2.OcxState = CType(resources.GetObject("AxMediaPlayer2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer2.Size = New System.Drawing.Size(72, 48)
        Me.AxMediaPlayer2.TabIndex = 119
        Me.AxMediaPlayer2.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(441, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 14)
        Me.Label1.TabIndex = 120
        Me.Label1.Visible = False
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.BackgroundImage = My.Resources.Resources.BG01_M
        Me.ClientSize = New System.Drawing.Size(570, 26)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AxMediaPlayer2)
        Me.Controls.Add(Me.BtnShuffle)
        Me.Controls.Add(Me.BtnPlaylist)
        Me.Controls.Add(Me.BtnTopmost)
        Me.Controls.Add(Me.BtnLoop)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LblFilename)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnOpen)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnPrev)
        Me.Controls.Add(Me.BtnStop)
        Me.Controls.Add(Me.BtnPlay)
        Me.Controls.Add(Me.AxMediaPlayer1)
        Me.Controls.Add(Me.LblTime)
        Me.Controls.Add(Me.LblTmp1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1400, 100)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(570, 26)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "pelvavio-LyricAmp"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        CType(Me.AxMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMediaPlayer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
