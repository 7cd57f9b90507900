''' <summary>
''' Runs the UFO game window. Loading restores the window position, the user and the game
''' parameters, and builds the drawing grid. Each main timer tick then walks every sprite, either
''' resolving a hit by its hit rule or moving it, and afterwards launches UFOs and refreshes the
''' status display. Clicks on the game panel and the gun buttons feed targets and gun choices into
''' shared module state, and they are ignored while RunStop or FireWorks is set. Closing saves the
''' window position, any scored game and pending debug output.
''' </summary>
Public Class Frm_UFO
    Dim mouseOffset As Point
    Dim LaunchFlipFlop As Boolean = False
    ''' <summary>
    ''' Set by GameOver and read by ShowGameOver, so GameOver must run first for the message to name
    ''' the cause.
    ''' </summary>
    Dim Reason As String

    Private Sub UFO_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Uses the same title key that UFO_Load reads the position back with.
        C_INIputFormPosn(Me, MsgBoxTitle)
        ' A game with no score is not saved on close.
        If Userscore > 0 Then AniNon_GameSave()
        If DebugCt > 0 Then
            ' Refresh repaints the new caption before Debug_Put blocks the UI thread, so the
            ' message is visible while writing.
            Me.Text = "Writing " & DebugCt & " debugs"
            Me.Refresh()
            Debug_Put()
        End If
    End Sub

    Private Sub UFO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' MsgBoxTitle must be set before the INI calls below, because it is the key the form
        ' position is stored under.
        MsgBoxTitle = "UFO"
        C_CreateMyINIfolder()
        C_INIgetFormPosn(Me, MsgBoxTitle)
        Me.Text = MsgBoxTitle & Version
        User.Initialise(Me)
        User.LastUserGet()
        Menu_On(True)
        ' Keeps panel and gun clicks inert until a game is started from the menu.
        RunStop = True
        Lab_Score.Visible = False
        Lab_Level.Visible = False
        Lab_Progress.Visible = False
        Lab_Ranking.Visible = False
        PanGame = Pan_Game
        PanColor = Pan_Game.BackColor
        Pan_InfoBox.Visible = False
        ' The grid and the current-sprite holders are created here, before the grid and sprites
        ' are cleared on the next line.
        Initialise_Graphics()
        AniNon_ClearGridAndSprites()
        Process_Game_Params()
        D_InfoDisplay(UserName, "")
        ' At 120 ms the sprite pass runs about eight times a second.
        Timer_Main.Interval = 120
        But_Level.Visible = False

    End Sub
    Private Sub ButExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles But_Exit.Click
        Me.Close()
    End Sub
    '================================================

    Private Sub Timer_Main_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Main.Tick

        ' A pending stop skips the whole tick, including the game-over and level checks.
        If ExitTimer = True Then
            Exit Sub
        End If
        If FireWorks Then
            Ani_Game_FireWorksRun()
            Exit Sub
        End If
        ' Game over is tested before level completion, so losing the last gun on the tick the last
        ' UFO goes still ends the game.
        If GameOver() Then
            AniNon_GameRun(False)
            ShowGameOver()
            Exit Sub
        End If
        ' Once the level's UFO count drops below 1, the run is stopped before the next level is
        ' set up.
        If NoOfUFOforLevel < 1 Then
            AniNon_GameRun(False)
            AniNon_NextLevel()
            Exit Sub
        End If

        ' ===================================
        '     process all the sprites
        ' ===================================
        Dim SpriteIndex As Int16
        ' Slot 0 is never processed, and empty slots are skipped below.
        For SpriteIndex = 1 To SpritesMax

            ' Rechecked per sprite because a routine called earlier in the pass can set ExitTimer.
            If ExitTimer Then Exit Sub
            '----------------------------------------------------

            ' stored global as this is accessed a lot in this loop
            SpriteID = SpriteIndex
            If Sprites(SpriteID) IsNot Nothing Then
                ThisSprite = Sprites(SpriteID)                     ' current sprite
                ThisStype = Stypes(ThisSprite.Type)                 ' current sprite type
                ' Row, Col and ThisBlock are globals that the Ani routines below read without
                ' being passed them.
                Row = ThisSprite.Row
                Col = ThisSprite.Col
                ThisBlock = Gmatrix(Row, Col)            ' current block

                If ThisSprite.Hit Then                        ' if hit
                    Select Case ThisSprite.HitRule
                        Case 0      ' base is destroyed
                            AniDo_Sprite_UnPaintKill()
                        Case 7      ' missile is destroyed
                            AniDo_Sprite_UnPaintKill()
                            AniNon_HitPoints()
                            AniGame_Bang_Launch(Row, Col)
                        Case 5      ' bounce off UFO
                            AniDo_Bounce(Row, Col)
                        Case 6      ' it is a bomb it has not hit the base
                            ' Clearing Hit lets a bomb that struck something other than the base
                            ' keep falling this same tick.
                            ThisSprite.Hit = False
                            AniDo_Move(Row, Col)
                        Case 8
                            Com_Sound(K_SoundExplode)
                            Ani_Game_BaseHit()
                        Case Else          ' generate fireworks
                            Com_Sound(K_SoundExplode)
                            AniDo_Sprite_UnPaintKill()
                            AniGame_Bang_Launch(Row, Col)
                    End Select
                Else                            ' not hit so just move the sprite
                    AniDo_Move(Row, Col)
                    ' Only sprite types 2 and 3 get a chance to drop a bomb, and only after they
                    ' have moved.
                    If ThisSprite.Type = 2 Or ThisSprite.Type = 3 Then      ' UFO bomb launch
                        If ThisSprite.Type = 2 Then
                            AniGame_BombLaunch2()
                        Else
                            AniGame_BombLaunch3()
                        End If
                    End If
                End If
            End If
        Next
        ' UFOs launched here are first moved on the next tick.
        UFO_Launch()
        AniNon_ShowGameStatus()
    End Sub

    Function GameOver() As Boolean
        ' Returns False unless guns or houses are below 1; guns are tested first, so if both are
        ' gone the reason names the guns.
        GameOver = False
        If GunsLeft < 1 Then Reason = "All guns destroyed" : Return (True)
        If HousesLeft < 1 Then Reason = "All houses destroyed" : Return (True)
    End Function
    Sub ShowGameOver()
        Com_Sound(K_SoundFog)
        ' Chr(13) splits the panel text into lines, and adding 0 through User_ScoreAdd reads the
        ' current score unchanged.
        AniNon_ShowInfoPanel("Game over" & Chr(13) & Reason & Chr(13) & "Final score " & User_ScoreAdd(0) & Chr(13) & Trophy_GetRank())
        AniNon_GameRemove()
        GameScorePut()
        AniNon_GameRemove()
        AniNon_ShowGameStatus()
        ' Zeroing the score after it is stored stops FormClosing from saving a finished game.
        Userscore = 0
    End Sub
    '======================================================================================================

    Sub Initialise_Graphics()
        '                    s e t u p   g r a p h i c   s c r e e n

        PointTranslator.Graphics = Pan_Game.CreateGraphics         'create image
        AddHandler Me.MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf IgnoreThis)                  ' stop me grabbing it and dragging it off screen
        ' Only clicks inside the game panel aim missiles.
        AddHandler Pan_Game.MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf MissileClick)
        Gmatrix = New Grid()                                  ' grid matrix
        ThisBlock = New Block(0)              ' current block
        ThisStype = New Stype(0, 0, 0, 0, False)              '  current sprite type
        ThisSprite = New Sprite(0, 0, 0, 0, 0, 0, False)            ' current sprite
        ThisBase = New BaseObject(0, Gun1)              ' initialise this
        Gmatrix.KillAll()

    End Sub
    Private Sub IgnoreThis(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' do nothing
    End Sub
    Private Sub MissileClick(ByVal sender As Object, ByVal e As MouseEventArgs)

        If Common.RunStop Then Exit Sub
        If FireWorks Then Exit Sub
        ' e.X and e.Y are relative to Pan_Game, the control this handler is attached to.
        Dim mousePoint As Point = New Point(e.X, e.Y)                 ' get the point
        AniNon_GetBlockInfo(mousePoint)                      ' get the block info
        ' Launches a type 4 sprite from the current gun at GunRow, GunCol toward the Row and Col
        ' globals, which are read right after AniNon_GetBlockInfo has handled the click point.
        AniDo_TargetLaunch(4, Row, Col, GunRow, GunCol)                ' set up the target

    End Sub
    Private Sub Gun1_Click(ByVal NewGun As Object, ByVal e As System.EventArgs) Handles Gun1.Click
        If Common.RunStop Then Exit Sub
        If FireWorks Then Exit Sub
        ' The three gun handlers differ only in which gun they make current.
        AniGame_GunUpdate(B_Gun1, True)

    End Sub
    Private Sub Gun2_Click(ByVal NewGun As Object, ByVal e As System.EventArgs) Handles Gun2.Click
        If Common.RunStop Then Exit Sub
        If FireWorks Then Exit Sub
        AniGame_GunUpdate(B_Gun2, True)

    End Sub
    Private Sub Gun3_Click(ByVal NewGun As Object, ByVal e As System.EventArgs) Handles Gun3.Click
        If Common.RunStop Then Exit Sub
        If FireWorks Then Exit Sub
        AniGame_GunUpdate(B_Gun3, True)

    End Sub

    Private Sub But_Menu_SelectPlayerName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Menu_SelectPlayerName.Click

        Menu_SelectPlayerName()
    End Sub
    Private Sub But_Menu_Rules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Menu_Rules.Click
        Menu_Rules()
    End Sub
    Private Sub But_SoundOn2Off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_SoundOn2Off.Click
        Menu_SoundOn2Off_Flip(False)
    End Sub
    Private Sub But_SoundOff2On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_SoundOff2On.Click
        Menu_SoundOn2Off_Flip(True)
    End Sub
    Private Sub But_Menu_Trophy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Menu_Trophy.Click
        Menu_Trophy()
    End Sub
    Private Sub But_Menu_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Menu_About.Click
        Menu_About()
    End Sub
    Private Sub But_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Menu.Click

        ' The game in progress is saved before the menu takes over.
        AniNon_GameSave()
        Menu_On(True)

    End Sub
    ''' <summary>
    ''' CheckedChanged fires for the radio being cleared as well as the one being set, and only the
    ''' one being set starts the game.
    ''' </summary>
    Private Sub Rad_Menu_DiffSelect(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rad_DiffB.CheckedChanged, Rad_DiffE.CheckedChanged, Rad_DiffG.CheckedChanged
        If Not sender.Checked Then Exit Sub
        ' The radio's Tag selects which difficulty rules are loaded before the new game starts.
        Init_LevelRules(sender.tag)
        Menu_NewGame2()
    End Sub
    Private Sub But_Menu_NewGame(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_NewGame.Click
        Menu_NewGame1()
    End Sub
    Private Sub But_Menu_OldGame(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_OldGame.Click
        Menu_OldGame()
    End Sub
    Private Sub But_Track_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Track.Click
        ' Continues only when the typed text matches a fixed value, so a cancelled box, which
        ' returns an empty string, exits.
        If InputBox("password") <> "dg" Then Exit Sub
        ' Trackit is taken from the caption before it flips, so the caption afterwards shows what
        ' the next click would do.
        Trackit = LCase(sender.text) = "track on"
        If LCase(sender.text) = "track on" Then
            sender.text = "Track Off"
        Else
            sender.text = "Track On"
        End If
    End Sub

    Private Sub But_Level_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Level.Click
        If InputBox("password") <> "dg" Then Exit Sub
        ' Val gives 0 for non-numeric input, and the box offers 1 as the default.
        Level = Val(InputBox("Level", , 1))
    End Sub
End Class
