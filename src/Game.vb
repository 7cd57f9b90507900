''' <summary>
''' The game's sprite types, hit rules and level limits.
''' </summary>
Module Game_Parameters
    Public Challenge_Level As String = "E" 'B, E or G
    Public LevUFOs(10) As Short 'most UFOs in the sky at once
    Public LevUFO3(10) As Short 'how many of them may be of type 3
    Public LevUFO2(10) As Short 'and of type 2
    Public LevBomb(10) As Short 'most bombs falling at once

    ''' <summary>
    ''' Groups: 1 UFOs, 2 shell and firework rocket, 3 bang fragments, 4 bombs, 5 bases.
    ''' Layers: draw code, colour code, width, height, row offset, column offset.
    ''' </summary>
    Public Sub Process_Game_Params()
        '                   MinRow Points Margin Group
        AniNon_InitType(1, "12 10 0 1", "1 2 3 2 0 0 3 7 1 1 1 1")  'UFO, no bombs
        AniNon_InitType(2, "12 20 0 1", "1 4 3 2 0 0 3 5 1 1 1 1")  'UFO, bombs now and then
        AniNon_InitType(3, "12 30 0 1", "1 3 3 2 0 0 3 5 1 1 1 1")  'UFO, bombs whenever it can
        AniNon_InitType(4, "0 0 0 2", "2 5 1 1 0 0")                'Shell
        AniNon_InitType(5, "0 0 0 3", "3 3 1 1 0 0")                'bang fragments
        AniNon_InitType(6, "0 0 0 3", "3 7 1 1 0 0")
        AniNon_InitType(7, "0 0 0 3", "3 2 1 1 0 0")
        AniNon_InitType(8, "0 0 0 3", "3 5 1 1 0 0")
        AniNon_InitType(9, "0 0 0 4", "2 3 1 1 0 0")                'bomb
        AniNon_InitType(10, "0 0 0 2", "1 5 1 2 0 0")               'firework rocket
        AniNon_InitType(11, "0 0 0 5", "0 0 2 2 0 0")               'gun, drawn by its picture box
        AniNon_InitType(12, "0 0 0 5", "0 0 4 5 0 0")               'houses
        AniNon_InitType(13, "0 0 0 5", "0 0 4 5 0 0")

        'A B K M: K is the rule for A's sprite, M for B's
        '0 removed, 1-4 removed with a bang of that many fragments, 5 bounce, 6 carry on,
        '7 UFO destroyed and scored, 8 base hit
        AniNon_InitHitRules("1 1 5 5")
        AniNon_InitHitRules("1 2 7 0")
        AniNon_InitHitRules("1 3 6 6")
        AniNon_InitHitRules("1 4 6 6")
        AniNon_InitHitRules("1 5 6 6")
        AniNon_InitHitRules("2 2 6 6")
        AniNon_InitHitRules("2 3 6 6")
        AniNon_InitHitRules("2 4 0 1")
        AniNon_InitHitRules("2 5 0 6")
        AniNon_InitHitRules("3 3 6 6")
        AniNon_InitHitRules("3 4 6 6")
        AniNon_InitHitRules("3 5 6 6")
        AniNon_InitHitRules("4 4 6 6")
        AniNon_InitHitRules("4 5 1 8")
        AniNon_InitHitRules("5 5 6 6")
        AniNon_InitHitRulesCheck(5)
    End Sub

    ''' <summary>
    ''' Challenge is "B" (Beginner), "E" (Expert) or "G" (Genius); each is harder than the last.
    ''' </summary>
    Public Sub Init_LevelRules(ByVal Challenge As String)
        Dim Harder As Short = InStr("BEG", Challenge) - 1
        Challenge_Level = Challenge
        For Lev As Short = 1 To 10
            LevUFOs(Lev) = 2 + Harder + Lev \ 3
            LevUFO3(Lev) = (Lev + Harder * 2) \ 4
            LevUFO2(Lev) = (Lev + Harder * 2 + 1) \ 2
            LevBomb(Lev) = 1 + Harder + Lev \ 3
        Next
    End Sub
End Module
