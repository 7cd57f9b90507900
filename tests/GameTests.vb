''' <summary>
''' The game's rules (Game_Parameters), levels, game over and the map dump.
''' </summary>
Public Class GameTests
    <SetUp> Public Sub SetUp()
        FreshINI()
        UserName = Nobody : Userscore = 0 : Level = 0
    End Sub

    <Test> Public Sub NewGame_GeniusGetsHarderLimitsThanBeginner()
        Dim Limits As New Collections.Generic.Dictionary(Of String, Short())
        For Each Choice As RadioButton In {Main().Rad_DiffB, Main().Rad_DiffG}
            Menu_On(True)
            ' Checking a difficulty button is what calls Init_LevelRules, so the limits are copied
            ' after it is checked.
            Menu_NewGame1()
            Assert.That(Main().Pan_Menu.Visible And Main().Pan_Difficulty.Visible, "the difficulty is asked")
            Choice.Checked = True
            Limits(Choice.Tag) = LevUFOs.Concat(LevUFO3).Concat(LevUFO2).Concat(LevBomb).ToArray
        Next
        Assert.That(Challenge_Level, [Is].EqualTo("G"))
        For I As Integer = 0 To Limits("B").Length - 1
            ' Each array has slots 0 to 10; slot 0 is not set by Init_LevelRules, so it stays
            ' equal in both.
            Assert.That(Limits("G")(I), [Is].GreaterThanOrEqualTo(Limits("B")(I)))
        Next
        ' Entry 1 is LevUFOs(1): Beginner gives 2 + 0 + 1 \ 3 = 2, Genius 2 + 2 + 0 = 4.
        Assert.That(Limits("G")(1), [Is].GreaterThan(Limits("B")(1)))
    End Sub

    <Test> Public Sub LevelStart_MakesTheBasesAndRunsTheFireworksToTheirEnd()
        Init_LevelRules("E")
        AniNon_NextLevel()
        Assert.That(Main().House1.Image, [Is].SameAs(Bases(B_HouseA)(1, 1)))
        Assert.That(Main().Gun2.Image, [Is].SameAs(Bases(B_Gun2)(2, 1)))
        Assert.That({Bases(B_Gun1).NoOfImages, Bases(B_HouseB).NoOfImages}, [Is].EqualTo({3, 5}))
        ' A new level starts with three guns and two houses.
        Assert.That({GunsLeft, HousesLeft}, [Is].EqualTo({3, 2}))
        Assert.That(FireWorks)
        FireworksRun()
        Assert.That(FireWorks Or RunStop, [Is].False)
        ' No bang fragment (group 3) is left once the fireworks end.
        Assert.That(LiveGroups(3), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub UFOLaunch_KeepsToTheLevelsLimits()
        LevelOne("G")
        ' LevelOne set LevUFOs(1) to 0, so the Genius limits are set again: 4 UFOs at once, (1 +
        ' 4) \ 4 = 1 of type 3.
        Init_LevelRules("G")
        For I As Integer = 1 To 20
            ' Twenty launches are more than the limit allows, so the counts show the caps held.
            UFO_Launch()
        Next
        Assert.That(LiveGroups(1), [Is].EqualTo(LevUFOs(1)))
        Assert.That(LiveTypes(3), [Is].EqualTo(LevUFO3(1)))
    End Sub

    <Test> Public Sub LevelDone_StartsTheNextLevel_AndAfterTenTheGameEnds()
        LevelOne()
        ' With no UFO left for the level, one tick finishes it.
        NoOfUFOforLevel = 0
        Tick()
        Assert.That(Level, [Is].EqualTo(2))
        StringAssert.StartsWith("Well done, level 2", Main().Lab_InfoBox.Text)
        ' FireWorks is cleared so the tick checks the level, not the next level's fireworks.
        Level = 10 : NoOfUFOforLevel = 0 : FireWorks = False
        Tick()
        StringAssert.StartsWith("Fantastic, you have cleared all levels", Main().Lab_InfoBox.Text)
    End Sub

    <Test> Public Sub GameOver_ShowsTheFinalScoreAndRank_AndPutsItInTheTrophyList()
        C_INIputSK("Users", "List", "Ann:Bob:")
        UserName = "Bob" : Userscore = 900
        ' Bob's 900 is stored first, so Ann's 345 ranks second.
        GameScorePut()
        UserName = "Ann"
        LevelOne()
        ' No guns left means the next tick ends the game.
        Userscore = 345 : GunsLeft = 0
        Tick()
        StringAssert.Contains("All guns destroyed" & vbCr & "Final score 345" & vbCr & "You are ranked number 2", Main().Lab_InfoBox.Text)
        Trophy_GetList()
        ' Entry 1 of the trophy list as read back holds Ann's game.
        Trophy_Split(1)
        Assert.That({TrophyPlayer, CStr(TrophyScore)}, [Is].EqualTo({"Ann", "345"}))
        Assert.That(Userscore, [Is].EqualTo(0))
    End Sub

    <Test> Public Sub NoFreeSpriteSlot_DumpsTheMapWithEachSpriteByItsCharacter()
        LevelOne()
        Dim Gun As Short = Gmatrix(3, 8).SpriteID
        For I As Short = 1 To SpritesMax
            ' Every free slot is filled, so AniNon_ID_Assign finds none and writes the map to the
            ' debug file.
            If Sprites(I) Is Nothing Then Sprites(I) = New Sprite(I, 4, 30, 30, 0, 0)
        Next
        AniNon_ID_Assign()
        Dim Map As String = IO.File.ReadAllText("/Zenvodor.INI/##debug.ini")
        StringAssert.Contains("03 : ", Map)
        ' The gun is two cells wide, so its ID and letter appear twice side by side in row 3.
        StringAssert.Contains(Format(Gun, "00") & "G " & Format(Gun, "00") & "G ", Map)
    End Sub

    <Test> Public Sub DebugLog_NamesACellsOwnSprite_AndKeepsEveryEntryPastAFullBuffer()
        LevelOne()
        Dim Shell As Short = Place(4, 20, 20, 1, 0)
        Place(1, 25, 20, 0, 1)
        ' Cell 20,20 belongs to the shell; the UFO is placed five rows higher.
        D_OneYes("One", 20, 20)
        Do While DebugCt < 2000
            ' Filling DebugCt to 2000 shows that an entry stored after that is still written out.
            Debug_Store("Filler")
        Loop
        Debug_Store("Past the full buffer")
        Debug_Put()
        Dim Log As String = IO.File.ReadAllText("/Zenvodor.INI/##debug.ini")
        StringAssert.Contains("One @20,20 : ID=" & Shell & ": Type=4(Shell)", Log)
        StringAssert.Contains("=Past the full buffer", Log)
    End Sub
End Class
