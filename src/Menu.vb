''' <summary>
''' Runs the main menu on Frm_UFO: it shows or hides the menu panel, starts a new or saved game,
''' opens the help, player and trophy windows, and switches sound on or off. A new game takes two
''' calls. Menu_NewGame1 checks the player and any unfinished game, then shows the difficulty panel.
''' Menu_NewGame2 resets level and score and starts play. Each call to Menu_On stops the main timer
''' and sets RunStop, so play is paused whether the menu is being shown or hidden.
''' </summary>
Module menu

    '------------------------------------------------------
    'Summary: Open main menu
    '------------------------------------------------------
    Public Sub Menu_On(ByVal YesNo As Boolean)

        ' The timer is stopped on both paths, and this routine never turns it back on.
        Frm_UFO.Timer_Main.Enabled = False

        Frm_UFO.Pan_Menu.Visible = YesNo
        Frm_UFO.Pan_Difficulty.Visible = False
        Frm_UFO.Pan_InfoBox.Visible = False

        ' The menu button can be clicked only while the menu panel is hidden.
        Frm_UFO.But_Menu.Enabled = Not (YesNo)

        RunStop = True

        If YesNo = True Then
            ' The player's details are read first, so the greeting, sound buttons and resume
            ' button reflect the current player.
            User.UserInfoGet()
            Frm_UFO.But_SoundOff2On.Visible = Not (SoundFlag)
            Frm_UFO.But_SoundOn2Off.Visible = SoundFlag
            ' The resume button shows only for a non-zero score, so a score of 0 counts as having
            ' no unfinished game.
            Frm_UFO.But_OldGame.Visible = Not (Userscore = 0)
            Frm_UFO.Lab_Menu_PlayerName.Text = "Hi " & UserName

        End If

    End Sub
    '----------------------------------------
    'Summary: New game ?
    '
    '----------------------------------------
    Public Sub Menu_NewGame1()

        User.UserNoneMsg("Eg: scores, unfinished games")

        ' If the current player's password check fails, nothing changes.
        If User.PassOK(UserName) = False Then
            Exit Sub
        End If

        ' A positive score marks an unfinished game; answering No returns with it untouched.
        If Userscore > 0 Then
            Dim msg = "You have an unfinished game, " & _
                        "are you sure you want to start a new game ?"

            If MsgBox(msg, MsgBoxStyle.YesNo + vbQuestion, _
                      MsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' GameScorePut runs only after the player has agreed to give up the unfinished game.
            GameScorePut()

        End If

        ' All three difficulty options are cleared, so the player has to pick one again.
        Frm_UFO.Rad_DiffB.Checked = False
        Frm_UFO.Rad_DiffE.Checked = False
        Frm_UFO.Rad_DiffG.Checked = False
        Frm_UFO.Pan_Difficulty.Visible = True
    End Sub

    Public Sub Menu_NewGame2()
        ' Level and score are set to 0 before the menu closes, so AniNon_NextLevel starts from
        ' level 0.
        AniNon_GameRemove()
        Level = 0
        Userscore = 0
        Menu_On(False)
        '--------------
        AniNon_NextLevel()
    End Sub

    '-----------------------------------------
    'Summary: Old game ?
    '-----------------------------------------
    Public Sub Menu_OldGame()

        User.UserNoneMsg("Eg: scores, unfinished games")

        If User.PassOK(UserName) = False Then
            Exit Sub
        End If
        ' This is reached only when the password check passes.
        AniNon_GameLoad()
    End Sub

    Public Sub Menu_Rules()
        Launch_SubForm(Frm_UFO, Frm_Help, HelpRules, "", "")
    End Sub

    Public Sub Menu_About()
        Launch_SubForm(Frm_UFO, Frm_Help, HelpAbout, "", "")
    End Sub

    '-------------------------------------------
    'Summary: Set player name
    '-------------------------------------------
    Public Sub Menu_SelectPlayerName()
        Launch_SubFormS(Frm_UFO, Frm_Users)
        ' The menu is reopened after the player window closes, so it is redrawn for whichever
        ' player is now selected.
        Menu_On(True)
    End Sub
    '
    '-------------------------------------------
    'Summary: Open trophy room
    '-------------------------------------------
    Public Sub Menu_Trophy()
        Launch_SubFormS(Frm_UFO, Frm_TrophyRoom)
    End Sub

    '------------------------------------------------------------------------------
    'Summary: Turn sound on or off
    '------------------------------------------------------------------------------

    Public Sub Menu_SoundOn2Off_Flip(ByVal OnOff As Boolean)
        ' The On2Off button is visible when OnOff is True, and the Off2On button is visible when
        ' it is False.
        User.SoundOnOff_Flip(OnOff)
        Frm_UFO.But_SoundOn2Off.Visible = OnOff
        Frm_UFO.But_SoundOff2On.Visible = Not (OnOff)
    End Sub

End Module
