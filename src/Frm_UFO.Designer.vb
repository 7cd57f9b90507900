<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_UFO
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_UFO))
        Me.Timer_Main = New System.Windows.Forms.Timer(Me.components)
        Me.But_Track = New System.Windows.Forms.Button
        Me.Pan_Game = New System.Windows.Forms.PictureBox
        Me.But_NewGame = New System.Windows.Forms.Button
        Me.Lab_Score = New System.Windows.Forms.Label
        Me.Gun1 = New System.Windows.Forms.PictureBox
        Me.Gun2 = New System.Windows.Forms.PictureBox
        Me.Gun3 = New System.Windows.Forms.PictureBox
        Me.House1 = New System.Windows.Forms.PictureBox
        Me.Lab_Level = New System.Windows.Forms.Label
        Me.But_OldGame = New System.Windows.Forms.Button
        Me.But_Exit = New System.Windows.Forms.Button
        Me.Pan_InfoBox = New System.Windows.Forms.Panel
        Me.Lab_InfoBox = New System.Windows.Forms.Label
        Me.Pan_Menu = New System.Windows.Forms.Panel
        Me.Pan_Difficulty = New System.Windows.Forms.Panel
        Me.Rad_DiffG = New System.Windows.Forms.RadioButton
        Me.Rad_DiffE = New System.Windows.Forms.RadioButton
        Me.Rad_DiffB = New System.Windows.Forms.RadioButton
        Me.Lab_Menu_PlayerName = New System.Windows.Forms.Label
        Me.But_Menu_SelectPlayerName = New System.Windows.Forms.Label
        Me.But_SoundOn2Off = New System.Windows.Forms.PictureBox
        Me.But_SoundOff2On = New System.Windows.Forms.PictureBox
        Me.But_Menu_About = New System.Windows.Forms.PictureBox
        Me.But_Menu_Rules = New System.Windows.Forms.PictureBox
        Me.But_Menu_Trophy = New System.Windows.Forms.PictureBox
        Me.Lab_Ranking = New System.Windows.Forms.Label
        Me.House2 = New System.Windows.Forms.PictureBox
        Me.But_Menu = New System.Windows.Forms.Button
        Me.Lab_Progress = New System.Windows.Forms.Label
        Me.But_Level = New System.Windows.Forms.Label
        CType(Me.Pan_Game, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gun1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gun2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gun3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.House1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_InfoBox.SuspendLayout()
        Me.Pan_Menu.SuspendLayout()
        Me.Pan_Difficulty.SuspendLayout()
        CType(Me.But_SoundOn2Off, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.But_SoundOff2On, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.But_Menu_About, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.But_Menu_Rules, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.But_Menu_Trophy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.House2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer_Main
        '
        '
        'But_Track
        '
        Me.But_Track.BackColor = System.Drawing.Color.Red
        Me.But_Track.Location = New System.Drawing.Point(832, 457)
        Me.But_Track.Name = "But_Track"
        Me.But_Track.Size = New System.Drawing.Size(61, 32)
        Me.But_Track.TabIndex = 10
        Me.But_Track.Text = "Track on"
        Me.But_Track.UseVisualStyleBackColor = False
        '
        'Pan_Game
        '
        Me.Pan_Game.BackColor = System.Drawing.Color.Black
        Me.Pan_Game.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Pan_Game.InitialImage = Nothing
        Me.Pan_Game.Location = New System.Drawing.Point(-2, -1)
        Me.Pan_Game.Name = "Pan_Game"
        Me.Pan_Game.Size = New System.Drawing.Size(800, 700)
        Me.Pan_Game.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pan_Game.TabIndex = 11
        Me.Pan_Game.TabStop = False
        '
        'But_NewGame
        '
        Me.But_NewGame.AutoSize = True
        Me.But_NewGame.BackColor = System.Drawing.Color.Red
        Me.But_NewGame.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_NewGame.Location = New System.Drawing.Point(357, 130)
        Me.But_NewGame.Name = "But_NewGame"
        Me.But_NewGame.Size = New System.Drawing.Size(106, 32)
        Me.But_NewGame.TabIndex = 13
        Me.But_NewGame.Text = "New Game"
        Me.But_NewGame.UseVisualStyleBackColor = False
        '
        'Lab_Score
        '
        Me.Lab_Score.BackColor = System.Drawing.Color.NavajoWhite
        Me.Lab_Score.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_Score.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Score.ForeColor = System.Drawing.Color.Red
        Me.Lab_Score.Location = New System.Drawing.Point(95, 657)
        Me.Lab_Score.Name = "Lab_Score"
        Me.Lab_Score.Size = New System.Drawing.Size(131, 29)
        Me.Lab_Score.TabIndex = 14
        Me.Lab_Score.Text = "Score 9,999"
        '
        'Gun1
        '
        Me.Gun1.BackColor = System.Drawing.Color.SaddleBrown
        Me.Gun1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Gun1.Image = CType(resources.GetObject("Gun1.Image"), System.Drawing.Image)
        Me.Gun1.Location = New System.Drawing.Point(168, 600)
        Me.Gun1.Name = "Gun1"
        Me.Gun1.Size = New System.Drawing.Size(40, 40)
        Me.Gun1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Gun1.TabIndex = 15
        Me.Gun1.TabStop = False
        Me.Gun1.Tag = "1"
        '
        'Gun2
        '
        Me.Gun2.BackColor = System.Drawing.Color.SaddleBrown
        Me.Gun2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Gun2.Image = CType(resources.GetObject("Gun2.Image"), System.Drawing.Image)
        Me.Gun2.Location = New System.Drawing.Point(380, 600)
        Me.Gun2.Name = "Gun2"
        Me.Gun2.Size = New System.Drawing.Size(40, 40)
        Me.Gun2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Gun2.TabIndex = 16
        Me.Gun2.TabStop = False
        Me.Gun2.Tag = "1"
        '
        'Gun3
        '
        Me.Gun3.BackColor = System.Drawing.Color.SaddleBrown
        Me.Gun3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Gun3.Image = CType(resources.GetObject("Gun3.Image"), System.Drawing.Image)
        Me.Gun3.Location = New System.Drawing.Point(600, 600)
        Me.Gun3.Name = "Gun3"
        Me.Gun3.Size = New System.Drawing.Size(40, 40)
        Me.Gun3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Gun3.TabIndex = 17
        Me.Gun3.TabStop = False
        Me.Gun3.Tag = "1"
        '
        'House1
        '
        Me.House1.BackColor = System.Drawing.Color.SaddleBrown
        Me.House1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.House1.Image = My.Resources.Resources.HouseA1
        Me.House1.Location = New System.Drawing.Point(260, 540)
        Me.House1.Name = "House1"
        Me.House1.Size = New System.Drawing.Size(80, 100)
        Me.House1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.House1.TabIndex = 18
        Me.House1.TabStop = False
        Me.House1.Tag = "1"
        '
        'Lab_Level
        '
        Me.Lab_Level.BackColor = System.Drawing.Color.NavajoWhite
        Me.Lab_Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_Level.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Level.ForeColor = System.Drawing.Color.Red
        Me.Lab_Level.Location = New System.Drawing.Point(624, 657)
        Me.Lab_Level.Name = "Lab_Level"
        Me.Lab_Level.Size = New System.Drawing.Size(93, 29)
        Me.Lab_Level.TabIndex = 21
        Me.Lab_Level.Text = "Level 99"
        '
        'But_OldGame
        '
        Me.But_OldGame.AutoSize = True
        Me.But_OldGame.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.But_OldGame.BackColor = System.Drawing.Color.Red
        Me.But_OldGame.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OldGame.Location = New System.Drawing.Point(81, 132)
        Me.But_OldGame.Name = "But_OldGame"
        Me.But_OldGame.Size = New System.Drawing.Size(99, 30)
        Me.But_OldGame.TabIndex = 22
        Me.But_OldGame.Text = "Old Game"
        Me.But_OldGame.UseVisualStyleBackColor = False
        '
        'But_Exit
        '
        Me.But_Exit.AutoSize = True
        Me.But_Exit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.But_Exit.BackColor = System.Drawing.Color.Red
        Me.But_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_Exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Exit.Location = New System.Drawing.Point(738, 656)
        Me.But_Exit.Name = "But_Exit"
        Me.But_Exit.Size = New System.Drawing.Size(49, 30)
        Me.But_Exit.TabIndex = 23
        Me.But_Exit.Text = "Exit"
        Me.But_Exit.UseVisualStyleBackColor = False
        '
        'Pan_InfoBox
        '
        Me.Pan_InfoBox.Controls.Add(Me.Lab_InfoBox)
        Me.Pan_InfoBox.Location = New System.Drawing.Point(119, 399)
        Me.Pan_InfoBox.Name = "Pan_InfoBox"
        Me.Pan_InfoBox.Size = New System.Drawing.Size(578, 135)
        Me.Pan_InfoBox.TabIndex = 24
        '
        'Lab_InfoBox
        '
        Me.Lab_InfoBox.BackColor = System.Drawing.Color.NavajoWhite
        Me.Lab_InfoBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lab_InfoBox.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_InfoBox.ForeColor = System.Drawing.Color.Red
        Me.Lab_InfoBox.Location = New System.Drawing.Point(136, 11)
        Me.Lab_InfoBox.Name = "Lab_InfoBox"
        Me.Lab_InfoBox.Size = New System.Drawing.Size(316, 112)
        Me.Lab_InfoBox.TabIndex = 25
        Me.Lab_InfoBox.Text = "Score 9,999"
        Me.Lab_InfoBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pan_Menu
        '
        Me.Pan_Menu.BackColor = System.Drawing.Color.NavajoWhite
        Me.Pan_Menu.Controls.Add(Me.Pan_Difficulty)
        Me.Pan_Menu.Controls.Add(Me.Lab_Menu_PlayerName)
        Me.Pan_Menu.Controls.Add(Me.But_Menu_SelectPlayerName)
        Me.Pan_Menu.Controls.Add(Me.But_SoundOn2Off)
        Me.Pan_Menu.Controls.Add(Me.But_OldGame)
        Me.Pan_Menu.Controls.Add(Me.But_SoundOff2On)
        Me.Pan_Menu.Controls.Add(Me.But_NewGame)
        Me.Pan_Menu.Controls.Add(Me.But_Menu_About)
        Me.Pan_Menu.Controls.Add(Me.But_Menu_Rules)
        Me.Pan_Menu.Controls.Add(Me.But_Menu_Trophy)
        Me.Pan_Menu.Location = New System.Drawing.Point(143, 62)
        Me.Pan_Menu.Name = "Pan_Menu"
        Me.Pan_Menu.Size = New System.Drawing.Size(533, 472)
        Me.Pan_Menu.TabIndex = 31
        '
        'Pan_Difficulty
        '
        Me.Pan_Difficulty.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_Difficulty.Controls.Add(Me.Rad_DiffG)
        Me.Pan_Difficulty.Controls.Add(Me.Rad_DiffE)
        Me.Pan_Difficulty.Controls.Add(Me.Rad_DiffB)
        Me.Pan_Difficulty.Location = New System.Drawing.Point(49, 112)
        Me.Pan_Difficulty.Name = "Pan_Difficulty"
        Me.Pan_Difficulty.Size = New System.Drawing.Size(437, 72)
        Me.Pan_Difficulty.TabIndex = 100
        '
        'Rad_DiffG
        '
        Me.Rad_DiffG.AutoSize = True
        Me.Rad_DiffG.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rad_DiffG.Location = New System.Drawing.Point(307, 19)
        Me.Rad_DiffG.Name = "Rad_DiffG"
        Me.Rad_DiffG.Size = New System.Drawing.Size(94, 28)
        Me.Rad_DiffG.TabIndex = 2
        Me.Rad_DiffG.TabStop = True
        Me.Rad_DiffG.Tag = "G"
        Me.Rad_DiffG.Text = "Genius"
        Me.Rad_DiffG.UseVisualStyleBackColor = True
        '
        'Rad_DiffE
        '
        Me.Rad_DiffE.AutoSize = True
        Me.Rad_DiffE.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rad_DiffE.Location = New System.Drawing.Point(185, 19)
        Me.Rad_DiffE.Name = "Rad_DiffE"
        Me.Rad_DiffE.Size = New System.Drawing.Size(89, 28)
        Me.Rad_DiffE.TabIndex = 1
        Me.Rad_DiffE.TabStop = True
        Me.Rad_DiffE.Tag = "E"
        Me.Rad_DiffE.Text = "Expert"
        Me.Rad_DiffE.UseVisualStyleBackColor = True
        '
        'Rad_DiffB
        '
        Me.Rad_DiffB.AutoSize = True
        Me.Rad_DiffB.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rad_DiffB.Location = New System.Drawing.Point(29, 19)
        Me.Rad_DiffB.Name = "Rad_DiffB"
        Me.Rad_DiffB.Size = New System.Drawing.Size(113, 28)
        Me.Rad_DiffB.TabIndex = 0
        Me.Rad_DiffB.TabStop = True
        Me.Rad_DiffB.Tag = "B"
        Me.Rad_DiffB.Text = "Beginner"
        Me.Rad_DiffB.UseVisualStyleBackColor = True
        '
        'Lab_Menu_PlayerName
        '
        Me.Lab_Menu_PlayerName.BackColor = System.Drawing.Color.NavajoWhite
        Me.Lab_Menu_PlayerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Menu_PlayerName.ForeColor = System.Drawing.Color.Black
        Me.Lab_Menu_PlayerName.Location = New System.Drawing.Point(18, 17)
        Me.Lab_Menu_PlayerName.Name = "Lab_Menu_PlayerName"
        Me.Lab_Menu_PlayerName.Size = New System.Drawing.Size(496, 48)
        Me.Lab_Menu_PlayerName.TabIndex = 98
        Me.Lab_Menu_PlayerName.Text = "Smee"
        Me.Lab_Menu_PlayerName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'But_Menu_SelectPlayerName
        '
        Me.But_Menu_SelectPlayerName.BackColor = System.Drawing.Color.NavajoWhite
        Me.But_Menu_SelectPlayerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Menu_SelectPlayerName.ForeColor = System.Drawing.Color.ForestGreen
        Me.But_Menu_SelectPlayerName.Location = New System.Drawing.Point(18, 61)
        Me.But_Menu_SelectPlayerName.Name = "But_Menu_SelectPlayerName"
        Me.But_Menu_SelectPlayerName.Size = New System.Drawing.Size(496, 25)
        Me.But_Menu_SelectPlayerName.TabIndex = 97
        Me.But_Menu_SelectPlayerName.Text = "Not you ? Click here"
        Me.But_Menu_SelectPlayerName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'But_SoundOn2Off
        '
        Me.But_SoundOn2Off.Image = CType(resources.GetObject("But_SoundOn2Off.Image"), System.Drawing.Image)
        Me.But_SoundOn2Off.Location = New System.Drawing.Point(376, 232)
        Me.But_SoundOn2Off.Name = "But_SoundOn2Off"
        Me.But_SoundOn2Off.Size = New System.Drawing.Size(65, 60)
        Me.But_SoundOn2Off.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.But_SoundOn2Off.TabIndex = 53
        Me.But_SoundOn2Off.TabStop = False
        '
        'But_SoundOff2On
        '
        Me.But_SoundOff2On.ErrorImage = CType(resources.GetObject("But_SoundOff2On.ErrorImage"), System.Drawing.Image)
        Me.But_SoundOff2On.Image = CType(resources.GetObject("But_SoundOff2On.Image"), System.Drawing.Image)
        Me.But_SoundOff2On.Location = New System.Drawing.Point(378, 232)
        Me.But_SoundOff2On.Name = "But_SoundOff2On"
        Me.But_SoundOff2On.Size = New System.Drawing.Size(65, 60)
        Me.But_SoundOff2On.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.But_SoundOff2On.TabIndex = 54
        Me.But_SoundOff2On.TabStop = False
        '
        'But_Menu_About
        '
        Me.But_Menu_About.Image = CType(resources.GetObject("But_Menu_About.Image"), System.Drawing.Image)
        Me.But_Menu_About.Location = New System.Drawing.Point(376, 337)
        Me.But_Menu_About.Name = "But_Menu_About"
        Me.But_Menu_About.Size = New System.Drawing.Size(65, 70)
        Me.But_Menu_About.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.But_Menu_About.TabIndex = 50
        Me.But_Menu_About.TabStop = False
        '
        'But_Menu_Rules
        '
        Me.But_Menu_Rules.Image = CType(resources.GetObject("But_Menu_Rules.Image"), System.Drawing.Image)
        Me.But_Menu_Rules.Location = New System.Drawing.Point(91, 216)
        Me.But_Menu_Rules.Name = "But_Menu_Rules"
        Me.But_Menu_Rules.Size = New System.Drawing.Size(80, 76)
        Me.But_Menu_Rules.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.But_Menu_Rules.TabIndex = 48
        Me.But_Menu_Rules.TabStop = False
        '
        'But_Menu_Trophy
        '
        Me.But_Menu_Trophy.Image = CType(resources.GetObject("But_Menu_Trophy.Image"), System.Drawing.Image)
        Me.But_Menu_Trophy.Location = New System.Drawing.Point(91, 333)
        Me.But_Menu_Trophy.Name = "But_Menu_Trophy"
        Me.But_Menu_Trophy.Size = New System.Drawing.Size(80, 70)
        Me.But_Menu_Trophy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.But_Menu_Trophy.TabIndex = 47
        Me.But_Menu_Trophy.TabStop = False
        '
        'Lab_Ranking
        '
        Me.Lab_Ranking.BackColor = System.Drawing.Color.NavajoWhite
        Me.Lab_Ranking.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_Ranking.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Ranking.ForeColor = System.Drawing.Color.Red
        Me.Lab_Ranking.Location = New System.Drawing.Point(281, 1)
        Me.Lab_Ranking.Name = "Lab_Ranking"
        Me.Lab_Ranking.Size = New System.Drawing.Size(261, 29)
        Me.Lab_Ranking.TabIndex = 33
        Me.Lab_Ranking.Text = "you are ranked number 99"
        Me.Lab_Ranking.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'House2
        '
        Me.House2.BackColor = System.Drawing.Color.SaddleBrown
        Me.House2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.House2.Image = My.Resources.Resources.HouseB1
        Me.House2.Location = New System.Drawing.Point(482, 540)
        Me.House2.Name = "House2"
        Me.House2.Size = New System.Drawing.Size(80, 100)
        Me.House2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.House2.TabIndex = 35
        Me.House2.TabStop = False
        Me.House2.Tag = "1"
        '
        'But_Menu
        '
        Me.But_Menu.AutoSize = True
        Me.But_Menu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.But_Menu.BackColor = System.Drawing.Color.Red
        Me.But_Menu.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_Menu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Menu.Location = New System.Drawing.Point(12, 656)
        Me.But_Menu.Name = "But_Menu"
        Me.But_Menu.Size = New System.Drawing.Size(63, 30)
        Me.But_Menu.TabIndex = 36
        Me.But_Menu.Text = "Menu"
        Me.But_Menu.UseVisualStyleBackColor = False
        '
        'Lab_Progress
        '
        Me.Lab_Progress.BackColor = System.Drawing.Color.NavajoWhite
        Me.Lab_Progress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lab_Progress.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Progress.ForeColor = System.Drawing.Color.Red
        Me.Lab_Progress.Location = New System.Drawing.Point(301, 656)
        Me.Lab_Progress.Name = "Lab_Progress"
        Me.Lab_Progress.Size = New System.Drawing.Size(214, 29)
        Me.Lab_Progress.TabIndex = 37
        Me.Lab_Progress.Text = "99 UFO's to destroy"
        Me.Lab_Progress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'But_Level
        '
        Me.But_Level.BackColor = System.Drawing.Color.NavajoWhite
        Me.But_Level.Location = New System.Drawing.Point(759, 1)
        Me.But_Level.Name = "But_Level"
        Me.But_Level.Size = New System.Drawing.Size(39, 29)
        Me.But_Level.TabIndex = 38
        '
        'Frm_UFO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.CancelButton = Me.But_Exit
        Me.ClientSize = New System.Drawing.Size(802, 700)
        Me.Controls.Add(Me.Pan_InfoBox)
        Me.Controls.Add(Me.But_Level)
        Me.Controls.Add(Me.Lab_Progress)
        Me.Controls.Add(Me.But_Menu)
        Me.Controls.Add(Me.House2)
        Me.Controls.Add(Me.Lab_Ranking)
        Me.Controls.Add(Me.Pan_Menu)
        Me.Controls.Add(Me.But_Exit)
        Me.Controls.Add(Me.Lab_Level)
        Me.Controls.Add(Me.Lab_Score)
        Me.Controls.Add(Me.But_Track)
        Me.Controls.Add(Me.House1)
        Me.Controls.Add(Me.Gun3)
        Me.Controls.Add(Me.Gun2)
        Me.Controls.Add(Me.Gun1)
        Me.Controls.Add(Me.Pan_Game)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_UFO"
        Me.Text = "UFO"
        CType(Me.Pan_Game, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gun1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gun2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gun3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.House1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_InfoBox.ResumeLayout(False)
        Me.Pan_Menu.ResumeLayout(False)
        Me.Pan_Menu.PerformLayout()
        Me.Pan_Difficulty.ResumeLayout(False)
        Me.Pan_Difficulty.PerformLayout()
        CType(Me.But_SoundOn2Off, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.But_SoundOff2On, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.But_Menu_About, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.But_Menu_Rules, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.But_Menu_Trophy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.House2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer_Main As System.Windows.Forms.Timer
    Friend WithEvents But_Track As System.Windows.Forms.Button
    Friend WithEvents Pan_Game As System.Windows.Forms.PictureBox
    Friend WithEvents But_NewGame As System.Windows.Forms.Button
    Friend WithEvents Lab_Score As System.Windows.Forms.Label
    Friend WithEvents Gun1 As System.Windows.Forms.PictureBox
    Friend WithEvents Gun2 As System.Windows.Forms.PictureBox
    Friend WithEvents Gun3 As System.Windows.Forms.PictureBox
    Friend WithEvents House1 As System.Windows.Forms.PictureBox
    Friend WithEvents Lab_Level As System.Windows.Forms.Label
    Friend WithEvents But_OldGame As System.Windows.Forms.Button
    Friend WithEvents But_Exit As System.Windows.Forms.Button
    Friend WithEvents Pan_InfoBox As System.Windows.Forms.Panel
    Friend WithEvents Lab_InfoBox As System.Windows.Forms.Label
    Friend WithEvents Pan_Menu As System.Windows.Forms.Panel
    Friend WithEvents Lab_Menu_PlayerName As System.Windows.Forms.Label
    Friend WithEvents But_Menu_SelectPlayerName As System.Windows.Forms.Label
    Friend WithEvents But_SoundOn2Off As System.Windows.Forms.PictureBox
    Friend WithEvents But_SoundOff2On As System.Windows.Forms.PictureBox
    Friend WithEvents But_Menu_About As System.Windows.Forms.PictureBox
    Friend WithEvents But_Menu_Rules As System.Windows.Forms.PictureBox
    Friend WithEvents But_Menu_Trophy As System.Windows.Forms.PictureBox
    Friend WithEvents Lab_Ranking As System.Windows.Forms.Label
    Friend WithEvents House2 As System.Windows.Forms.PictureBox
    Friend WithEvents But_Menu As System.Windows.Forms.Button
    Friend WithEvents Lab_Progress As System.Windows.Forms.Label
    Friend WithEvents But_Level As System.Windows.Forms.Label
    Friend WithEvents Pan_Difficulty As System.Windows.Forms.Panel
    Friend WithEvents Rad_DiffG As System.Windows.Forms.RadioButton
    Friend WithEvents Rad_DiffE As System.Windows.Forms.RadioButton
    Friend WithEvents Rad_DiffB As System.Windows.Forms.RadioButton

End Class
