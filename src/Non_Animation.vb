''' <summary>
''' Shared sprite-slot, hit-rule, save/load and status routines. Most of them read or write the
''' current sprite through the PublicVariables fields rather than through parameters.
''' </summary>
Module Non_Animation
   Public TickHold As Short
   ''' <summary>
   ''' Slot 0 is never handed out. The search resumes at the last slot given out, so freed slots
   ''' behind it are only found once the forward pass fails.
   ''' </summary>
   Private PrevID As Short = 1
   ''' <summary>
   ''' Puts the first empty slot at or after PrevID into SpriteID and counts it in NoOfSprites. It
   ''' does not create the sprite, so the caller must fill Sprites(SpriteID).
   ''' </summary>
   Public Sub AniNon_ID_Assign()
      'quick search for a Sprite spot 
      For ID As Short = PrevID To PublicVariables.SpritesMax
         If PublicVariables.Sprites(ID) Is Nothing Then
            PublicVariables.SpriteID = ID
            PrevID = ID
            PublicVariables.NoOfSprites += 1
            Exit Sub
         End If
      Next
      'quick search failed then do a search from the beginning
      For ID As Short = 1 To PublicVariables.SpritesMax
         If PublicVariables.Sprites(ID) Is Nothing Then
            PublicVariables.SpriteID = ID
            PrevID = ID
            PublicVariables.NoOfSprites += 1
            Exit Sub
         End If
      Next
      'should not get here
      'there was no spare spot found
      Debugger.Break()
      D_MatYes()

   End Sub
   ''' <summary>
   ''' Works on the current SpriteID, and that slot must still hold its sprite. Group and Type are
   ''' read from it before it is cleared. A count going below zero means the same sprite was
   ''' released twice.
   ''' </summary>
   Public Sub AniNon_ID_Release()
      PublicVariables.LiveGroups(PublicVariables.Sprites(PublicVariables.SpriteID).Group) -= 1
      If PublicVariables.LiveGroups(PublicVariables.Sprites(PublicVariables.SpriteID).Group) < 0 Then Debugger.Break()
      PublicVariables.LiveTypes(PublicVariables.Sprites(PublicVariables.SpriteID).Type) -= 1
      If PublicVariables.LiveTypes(PublicVariables.Sprites(PublicVariables.SpriteID).Type) < 0 Then Debugger.Break()
      ' This must stay after the counter updates, because they need the sprite's Group and Type.
      PublicVariables.Sprites(PublicVariables.SpriteID) = Nothing
      'reduce the number of sprites
      PublicVariables.NoOfSprites -= 1
   End Sub
   ''' <summary>
   ''' NonLayerInfo is "ColAdj RowAdj Spaceable Group". LayersInfo holds six numbers per layer and
   ''' should be a whole multiple of six.
   ''' </summary>
   Public Sub AniNon_InitType(ByVal SpriteType As Short, ByVal NonLayerInfo As String, ByVal LayersInfo As String) 'from Game.vb
      Dim NoOfLayers As Short
      Dim ColAdj As Short
      Dim RowAdj As Short
      Dim LayerStuff() As Object
      Dim Spaceable As Boolean
      Dim Group As Short
      LayerStuff = Split(NonLayerInfo, " ")
      Group = CShort(LayerStuff(3))
      ColAdj = CShort(LayerStuff(0))
      RowAdj = CShort(LayerStuff(1))
      ' Spaceable is set only when the third field is 1.
      Spaceable = CBool(LayerStuff(2) = 1)
      PublicVariables.Stypes(SpriteType) = New Stype(SpriteType, Group, RowAdj, ColAdj, Spaceable)
      LayerStuff = Split(LayersInfo, " ")
      ' / gives a Double that is rounded to Short. For example, 12 values give 2 layers.
      NoOfLayers = LayerStuff.Length / 6
      For Layer As Short = 0 To NoOfLayers - 1
         For Column = 0 To 6 - 1
            PublicVariables.Stypes(SpriteType).LayerItem_Put(Layer, Column, Val(LayerStuff(Layer * 6 + Column)))
         Next
      Next
      ' These are recomputed for each type as the furthest extent of any layer, for example an
      ' offset of 1 plus a height of 2 gives 3. Afterwards they hold the last initialised type's
      ' values.
      PublicVariables.RowAdjMax = 0
      PublicVariables.ColAdjMax = 0
      For Layer As Short = 0 To NoOfLayers - 1
         PublicVariables.Stypes(SpriteType).Layer_Get(Layer)
         ' ColAdj is reused as scratch space for the row extent here.
         ColAdj = PublicVariables.LayerRowOffset + PublicVariables.LayerRowHeight
         If ColAdj > PublicVariables.RowAdjMax Then PublicVariables.RowAdjMax = ColAdj
         ColAdj = PublicVariables.LayerColOffset + PublicVariables.LayerColWidth
         If ColAdj > PublicVariables.ColAdjMax Then PublicVariables.ColAdjMax = ColAdj
      Next
      PublicVariables.Stypes(SpriteType).LayersMisc_Put(NoOfLayers, PublicVariables.RowAdjMax, PublicVariables.ColAdjMax)
   End Sub
   ''' <summary>
   ''' Info is "A B K M". K is stored for A hitting B and M for B hitting A, each plus 99. For
   ''' example, "1 2 1 2" stores 100 and 101, so a 0 entry means no rule was ever set.
   ''' </summary>
   Public Sub AniNon_InitHitRules(ByVal Info As String)
      Dim HitRuleInfo() As String
      'A99 B99 K M
      'A = Group 1
      'B = Group 2
      'K = the rule Kill or Multiple
      'M = the rule Kill or Multiple
      'as >with 99 add< before initialising the rules (see AniNon_InitHitRulesCheck for < 99 subtract >)
      HitRuleInfo = Split(Info, " ")
      'save the rules for both hit directions
      PublicVariables.HitRules(CInt(HitRuleInfo(0)), CInt(HitRuleInfo(1))) = HitRuleInfo(2) + 99   'a sentinel to say rules are there
      PublicVariables.HitRules(CInt(HitRuleInfo(1)), CInt(HitRuleInfo(0))) = HitRuleInfo(3) + 99   'a sentinel to say rules are there
   End Sub
   ''' <summary>
   ''' Call this once, after every AniNon_InitHitRules line has loaded. A second call would subtract
   ''' 99 again. Every pair in 1..GroupMax, including a group against itself, must have a rule.
   ''' </summary>
   Public Sub AniNon_InitHitRulesCheck(ByVal GroupMax As Short)
      'both dimentions on the rules must be equal in length
      'replace the rules add the +99  with rules less 99
      'during load leave the 99 add so we will know if a rule has not been set
      Dim BoundA As Short
      Dim BoundB As Short
      For BoundA = 1 To GroupMax
         For BoundB = 1 To GroupMax
            If PublicVariables.HitRules(BoundA, BoundB) = 0 Then C_Abort("AniNon_InitHitRulesCheck" + Str(BoundA) + Str(BoundB))
            'as >total + 99< before, now remove the + 99 i.e. 99 subtract
            'A99 B99 K M
            PublicVariables.HitRules(BoundA, BoundB) -= 99
         Next
      Next
   End Sub
   ''' <summary>
   ''' Rules are directional. Each sprite gets the rule for its own group against the other sprite's
   ''' group.
   ''' </summary>
   Public Sub AniNon_SetHitRuleThisHit(ByVal Sprite1 As Short, ByVal Sprite2 As Short)
      PublicVariables.Sprites(Sprite1).HitRule = PublicVariables.HitRules(PublicVariables.Sprites(Sprite1).Group, PublicVariables.Sprites(Sprite2).Group)
      PublicVariables.Sprites(Sprite1).Hit = True
      PublicVariables.Sprites(Sprite2).HitRule = PublicVariables.HitRules(PublicVariables.Sprites(Sprite2).Group, PublicVariables.Sprites(Sprite1).Group)
      PublicVariables.Sprites(Sprite2).Hit = True
   End Sub
   ''' <summary>
   ''' ThisStype must already be the hit UFO's type, because its Points are what get scored.
   ''' </summary>
   Public Sub AniNon_HitPoints()
      'we know the sprite and the group must be a UFO
      'so record the points for this UFO
      User_ScoreAdd(PublicVariables.ThisStype.Points)
      'these UFO's are no longer present and must disapear
      PublicVariables.NoOfUFOforLevel -= 1
   End Sub
   ''' <summary>
   ''' Arguments are RowS, ColS, RowF, ColF in 20-pixel cells. The strips at rows 34-36 and columns
   ''' 36-40 lie just past the in-bounds range of AniNon_OutOfBounds.
   ''' </summary>
   Public Sub AniNon_MarginsDraw()
      Painter.Rectangle(0, 36, 36, 40, Color.NavajoWhite)
      Painter.Rectangle(0, 0, 36, 5, Color.NavajoWhite)
      Painter.Rectangle(34, 0, 36, 40, Color.NavajoWhite)
      Painter.Rectangle(0, 0, 3, 40, Color.NavajoWhite)
   End Sub
   ''' <summary>
   ''' The old saved game is removed before the score check, so a zero score leaves no saved game.
   ''' Sprites are keyed by slot number, and bases by 100 plus the base number.
   ''' </summary>
   Public Sub AniNon_GameSave()
      Dim SpriteID As Short
      Dim BaseID As Short
      If User.UserNone Then Exit Sub
      ' The following put calls write into this section.
      C_ShortINI.INI_Sect = UserName + " Game"
      AniNon_GameRemove()
      If Userscore = 0 Then Exit Sub
      'save the user details
      User.UserInfoPut()
      'save the game stats
      C_ShortINI.C_INIputgetK("put", "Level", Level, 1)
      C_ShortINI.C_INIputgetK("put", "NoOfUFOforLevel", NoOfUFOforLevel, 20)
      C_ShortINI.C_INIputgetK("put", "Challenge", Challenge_Level, "E")
      'save the Sprites
      For SpriteID = 1 To SpritesMax
         If Sprites(SpriteID) IsNot Nothing Then
            ' Only sprites with BaseID 0 are written here. The bases are written below under their
            ' own keys.
            If Sprites(SpriteID).BaseID = 0 Then
               C_ShortINI.C_INIputgetK("put", (SpriteID), Sprites(SpriteID).AllInfo_Get, "")
            End If
         End If
      Next
      'save the Bases
      For BaseID = 1 To PublicVariables.BasesMax
         If Bases(BaseID) IsNot Nothing Then
            C_ShortINI.C_INIputgetK("put", (BaseID + 100), PublicVariables.Bases(BaseID).AllInfo_Get(), "")
         End If
      Next
   End Sub
   Public Sub AniNon_GameRemove()
      C_ShortINI.C_INIputSK(UserName + " Game", "¬", "¬")
   End Sub
   ''' <summary>
   ''' The order matters. Old sprites are cleared, bases are created and restored from keys 101-105,
   ''' and base images are built before the saved sprites are recreated. The level rules are applied
   ''' only after the challenge level is read.
   ''' </summary>
   Public Sub AniNon_GameLoad()
      Dim Info As String = ""
      C_ShortINI.INI_Sect = UserName + " Game"
      'remove the existing game
      AniNon_ClearGridAndSprites()
      Ani_Game_BasesCreate()
      'get the sprites from the previos game
      AniNon_BaseLoad(B_Gun1)
      AniNon_BaseLoad(B_Gun2)
      AniNon_BaseLoad(B_Gun3)

      AniNon_BaseLoad(B_HouseA)
      AniNon_BaseLoad(B_HouseB)
      AniNon_BaseImagesSet()
      For SpriteID As Short = 1 To PublicVariables.SpritesMax
         C_ShortINI.C_INIputgetK("get", (SpriteID), Info, "")
         If Info <> "" Then
            ' Val reads only the leading number, so each saved sprite string must begin with its
            ' type.
            PublicVariables.Type = Val(Info)
            AniDo_Sprite_New(PublicVariables.Type, 0, 0, 0, 0, False)
            PublicVariables.ThisSprite.AllInfo_Put(Info)
            If PublicVariables.ThisSprite.UseFract Then
               ' RowFract and ColFract are in hundredths of a cell, as AniDo_Move reads them.
               Gmatrix.Sprite_Create(CShort(PublicVariables.ThisSprite.RowFract / 100), CShort(PublicVariables.ThisSprite.ColFract / 100))
            Else
               Gmatrix.Sprite_Create(PublicVariables.ThisSprite.Row, PublicVariables.ThisSprite.Col)
            End If
         End If
      Next
      C_ShortINI.C_INIputgetK("get", "Level", Level, 1)
      C_ShortINI.C_INIputgetK("get", "NoOfUFOforLevel", NoOfUFOforLevel, 20)
      C_ShortINI.C_INIputgetK("get", "Challenge", Challenge_Level, "E")
      Game_Parameters.Init_LevelRules(Challenge_Level)
      'startup
      menu.Menu_On(False)
      AniNon_ShowGameStatus()
      AniNon_MarginsDraw()
      AniNon_GameRun(True)
   End Sub
   Private Sub AniNon_BaseLoad(ByVal BaseID As Short)
      Dim BaseInfo As String = ""
      ' "¬" is used when a base key is missing.
      C_ShortINI.C_INIputgetK("get", (BaseID + 100), BaseInfo, "¬")
      PublicVariables.Bases(BaseID).AllInfo_Put(BaseInfo)
   End Sub
   Private Sub AniNon_BaseImagesSet()
      'now with the bases in place we can create the images
      AniGame_GunUpdate(B_Gun1, False)        'creating Gun image 1
      AniGame_GunUpdate(B_Gun2, True)        'creating Gun image 2
      AniGame_GunUpdate(B_Gun3, False)        'creating Gun image 3
      AniGame_HouseUpdate(B_HouseA)      'creating House image
      AniGame_HouseUpdate(B_HouseB)      'creating House image
   End Sub
   Public Sub AniNon_NextLevel()

      ' RunStop is set first so the timer loop does not re-enter while the level is being set up.
      RunStop = True 'stop the loop coming back here untill the next level is ready
      'game status save
      AniNon_GameSave()
      Level += 1
      ' For example, level 3 gives 16 UFOs.
      NoOfUFOforLevel = 10 + Level * 2
      PublicVariables.NoOfSprites = 0
      Select Case Level
         ' Above 10 the game ends here with the loop left stopped. Level 1 starts with no panel.
         ' This case must come before "Is > 1".
         Case Is > 10
            Com_Sound(K_SoundFog)
            AniNon_ShowInfoPanel("Fantastic, you have cleared all levels" + vbCr + "Final score " + User_ScoreAdd(0) + vbCr + "" + TrophyStuff.Trophy_GetRank)
            Exit Sub
         Case Is > 1
            Com_Sound(K_Soundlevelup)
            AniNon_ShowInfoPanel("Well done, level " + CStr(Level) + " about to start")
      End Select
      AniNon_ClearGridAndSprites()
      AniNon_ShowGameStatus()
      Ani_Game_BasesCreate()
      AniNon_BaseImagesSet()
      AniNon_MarginsDraw()
      FirePhase = 0           'initial setup
      FireWorks = True
      AniNon_GameRun(True)
   End Sub
   Public Sub AniNon_ShowInfoPanel(ByVal Info As String)
      Frm_UFO.Lab_InfoBox.Text = Info
      Frm_UFO.Pan_InfoBox.Visible = True
      Frm_UFO.Refresh()
   End Sub
   ''' <summary>
   ''' A label is hidden while its value is zero or empty.
   ''' </summary>
   Public Sub AniNon_ShowGameStatus()
      Frm_UFO.Lab_Level.Text = "Level " + CStr(Level)
      Frm_UFO.Lab_Level.Visible = Level > 0
      Frm_UFO.Lab_Progress.Text = CStr(NoOfUFOforLevel) + " UFO's to destroy"
      Frm_UFO.Lab_Progress.Visible = NoOfUFOforLevel > 0
      Frm_UFO.Lab_Ranking.Text = Trophy_GetRank()
      Frm_UFO.Lab_Ranking.Visible = Frm_UFO.Lab_Ranking.Text <> ""
      Frm_UFO.Lab_Score.Text = "Score " + User_ScoreAdd(0)
      Frm_UFO.Lab_Score.Visible = Userscore > 0
   End Sub

   ''' <summary>
   ''' Valid cells are columns 0-35 and rows 0-33, both inclusive.
   ''' </summary>
   Public Function AniNon_OutOfBounds(ByVal Row As Short, ByVal Col As Short) As Boolean
      'Row must be the vertical
      'Col must be the horizontal
      Select Case Col
         Case Is < 0, Is > MatrixMaxC
            Return True
      End Select
      Select Case Row
         Case Is < 0, Is > MatrixMaxR
            Return True
      End Select
      Return False
   End Function
   Public Sub AniNon_ClearGridAndSprites()
      For SpriteID As Short = 1 To PublicVariables.SpritesMax
         ' AniDo_Sprite_UnPaintKill works on these shared fields, so all of them are set for each
         ' slot first.
         PublicVariables.SpriteID = SpriteID
         If PublicVariables.Sprites(PublicVariables.SpriteID) IsNot Nothing Then
            PublicVariables.ThisSprite = PublicVariables.Sprites(PublicVariables.SpriteID)
            PublicVariables.ThisStype = PublicVariables.Stypes(PublicVariables.ThisSprite.Type)
            PublicVariables.Row = PublicVariables.ThisSprite.Row
            PublicVariables.Col = PublicVariables.ThisSprite.Col
            AniDo_Sprite_UnPaintKill()
         End If
      Next
      'many sprites are trying to keep the numbers above zero here so eliminate them all
      'the bases already minused their group and the type and will go up to zero
      For Group As Integer = 1 To TypesGroupsMax
         LiveGroups(Group) = 0
         LiveTypes(Group) = 0
      Next
   End Sub
   Public Sub AniNon_GameRun(ByVal YesNo As Boolean)
      ' RunStop and ExitTimer are always set to the opposite of the timer state.
      Frm_UFO.Timer_Main.Enabled = YesNo
      RunStop = Not YesNo
      ExitTimer = Not YesNo
      'functions within the loop should look for ExitTimer to quit quickly
      'if any of the room functuons first check the timer then the game hold
   End Sub
   Public Function AniNon_Num2Color(ByVal Num As Short) As Color
      ' There is no bounds check on Num.
      Return Colors(Num)
   End Function
   Public Function AniNon_Color2Num(ByVal Dcolor As Color) As Short
      ' Index 0 is never matched, and with duplicate colours the lowest index wins. A colour not in
      ' the table gives 0.
      For X As Short = 1 To Colors.Length - 1
         If Colors(X) = Dcolor Then Return X
      Next
   End Function
   Public Sub AniNon_GetBlockInfo(ByVal point As Point)
      Dim ThePoint As Point
      ThePoint = PointTranslator.TranslateToTL(point)
      ' \ truncates toward zero in 20-pixel cells. For example, (45,130) gives column 2, row 6.
      PublicVariables.Col = CShort(ThePoint.X \ BlockSize)
      PublicVariables.Row = CShort(ThePoint.Y \ BlockSize)
   End Sub
   Public Sub AniNon_GetBlockLocation(ByVal point As Point, ByRef BlockRow As Short, ByRef BlockCol As Short)
      Dim ThePoint As Point
      ThePoint = PointTranslator.TranslateToTL(point)
      BlockCol = CShort(ThePoint.X \ BlockSize)
      BlockRow = CShort(ThePoint.Y \ BlockSize)
   End Sub
End Module
