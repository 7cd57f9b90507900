''' <summary>
''' Settings kept through C_ShortINI and the kernel32 stand-in.
''' </summary>
Public Class SettingsTests
    <SetUp> Public Sub SetUp()
        FreshINI()
    End Sub

    <Test> Public Sub AValueIsKept_MatchedWithoutCase_AndADeletedKeyGivesItsDefault()
        C_INIputSK("Sect", "Key", "Value")
        ' Sections and keys match whatever their case.
        Assert.That(C_INIgetSK("SECT", "key", "none"), [Is].EqualTo("Value"))
        ' Writing "¬" deletes the key, so reading it gives the default passed in.
        C_INIputSK("Sect", "Key", "¬")
        Assert.That(C_INIgetSK("Sect", "Key", "none"), [Is].EqualTo("none"))
    End Sub

    <Test> Public Sub GameRemove_DeletesOnlyThePlayersGameSection()
        UserName = "Ann"
        ' "Ann Game" holds Ann's saved game and "Ann" her own settings; only the first should go.
        C_INIputSK("Ann Game", "Score", "5")
        C_INIputSK("Ann", "Sound", "False")
        AniNon_GameRemove()
        Assert.That(C_INIgetSK("Ann Game", "Score", "none"), [Is].EqualTo("none"))
        Assert.That(C_INIgetSK("Ann", "Sound", "none"), [Is].EqualTo("False"))
    End Sub

    <Test> Public Sub Sound_IsKeptForEachPlayer()
        UserName = "Ann"
        ' Turns sound off for Ann only; Bob has no setting and gets sound on.
        Menu_SoundOn2Off_Flip(False)
        UserName = "Bob"
        Menu_On(True)
        Assert.That(SoundFlag, [Is].True)
        UserName = "Ann"
        Menu_On(True)
        Assert.That(SoundFlag, [Is].False)
        ' The menu shows the button that turns sound back on.
        Assert.That(Main().But_SoundOff2On.Visible And Not Main().But_SoundOn2Off.Visible)
    End Sub

    <Test> Public Sub TrophyRoom_ListsAllPlayersScoresHighestFirst()
        C_INIputSK("Users", "List", "Ann:Bob:")
        For Each Game As String In {"Ann 150", "Bob 900", "Ann 40"}
            ' Each game stores the score of the player named first.
            UserName = Split(Game)(0) : Userscore = Split(Game)(1) : Level = 2
            GameScorePut()
        Next
        Menu_Trophy()
        Dim Rows = CType(LastDialog, Frm_TrophyRoom).Lst_Scores.Items
        ' Two rows come before the three ranked scores.
        Assert.That(Rows.Count, [Is].EqualTo(5))
        ' Ranked highest first, whatever order the scores were stored in.
        StringAssert.StartsWith(" 1    900   Bob", Rows(2))
        StringAssert.StartsWith(" 2    150   Ann", Rows(3))
        StringAssert.StartsWith(" 3     40   Ann", Rows(4))
    End Sub

    <Test> Public Sub TrophyRoom_DropsARemovedPlayersScores()
        C_INIputSK("Users", "List", "Ann:Bob:")
        For Each Game As String In {"Ann 150", "Bob 900", "Bob 20", "Bob 30"}
            UserName = Split(Game)(0) : Userscore = Split(Game)(1)
            GameScorePut()
        Next
        Menu_Trophy()
        User.UserListGet()
        ' UserName is still Bob from the last stored game, so he is the one removed.
        User.UserRemove()
        UserName = "Ann" : Userscore = 60
        ' A new score for Ann makes the trophy list get written again without Bob.
        GameScorePut()
        Menu_Trophy()
        Dim Rows = CType(LastDialog, Frm_TrophyRoom).Lst_Scores.Items.Cast(Of String)
        Assert.That(Rows.Count(Function(Row) Row.Contains("Bob")), [Is].EqualTo(0))
    End Sub
End Class
