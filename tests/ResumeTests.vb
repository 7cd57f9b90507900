''' <summary>
''' Menu saves a game in play and Old Game resumes it.
''' </summary>
Public Class ResumeTests
    <Test> Public Sub OldGame_ResumesAGameSavedWithAShellInFlight()
        FreshINI()
        UserName = "Ann" : Userscore = 0 : Level = 0
        Answer("pw")
        User.NewPass("Ann")
        LevelOne("G")
        ' The bomb hits gun 1 so that the saved game holds a damaged gun.
        Place(9, 7, 8, -1, 0)
        Tick(5)
        AniGame_GunUpdate(2, True)
        Click(370, 270)
        Tick(2)
        Dim Shell As Sprite = Sprites.First(Function(S) S IsNot Nothing AndAlso S.Type = 4)
        Dim Saved = {Shell.Row, Shell.Col}
        ' Values set just before Menu saves the game, to be checked after the resume.
        Userscore = 50 : NoOfUFOforLevel = 7
        Main().But_Menu.PerformClick()
        Assert.That(Main().But_OldGame.Visible)

        ' Changed after the save so the resume must overwrite them.
        Level = 5 : NoOfUFOforLevel = 0 : Challenge_Level = "B"
        Answer("pw")
        Main().But_OldGame.PerformClick()
        Shell = Sprites.First(Function(S) S IsNot Nothing AndAlso S.Type = 4)
        Assert.That({Shell.Row, Shell.Col}, [Is].EqualTo(Saved))
        Assert.That(Gmatrix(Shell.Row, Shell.Col).SpriteID, [Is].EqualTo(Shell.ID))
        Assert.That(Main().Gun1.Image, [Is].SameAs(Bases(B_Gun1)(1, 2)))
        ' The saved game was level 1, so the 5 set above must be replaced.
        Assert.That({Bases(B_Gun1).Tag, Level, NoOfUFOforLevel}, [Is].EqualTo({2, 1, 7}))
        Assert.That(Challenge_Level, [Is].EqualTo("G"))
        Assert.That(Main().Timer_Main.Enabled)
        Tick()
        ' Rows count up from the bottom, so a rising shell's row grows once the timer runs.
        Assert.That(Shell.Row, [Is].GreaterThan(Saved(0)))
    End Sub
End Class
