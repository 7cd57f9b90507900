''' <summary>
''' The playing field (Grid, PointTranslator) through the game's tick loop.
''' </summary>
Public Class FieldTests
    <SetUp> Public Sub SetUp()
        FreshINI()
        UserName = Nobody : Userscore = 0 : Level = 0
        LevelOne()
    End Sub

    <Test> Public Sub AClick_GivesTheRowAndColumnCountedFromTheBottom()
        ' Column 18 is 370 over the 20-pixel cell width; the row, 21, is counted up from the
        ' panel's bottom, not down from 270.
        AniNon_GetBlockInfo(New Point(370, 270))
        Assert.That({Row, Col}, [Is].EqualTo({21, 18}))
    End Sub

    <Test> Public Sub AShellFiredAtAUFO_DestroysItAndScores()
        ' The UFO sits still just below and left of the clicked cell, so the shell fired at the
        ' click meets it.
        Dim UFO As Short = Place(1, 20, 17, 0, 0)
        Dim Before As Short = NoOfUFOforLevel
        Main().Gun2.Refresh()
        AniGame_GunUpdate(2, True)
        Click(370, 270)
        Tick(10)
        Assert.That(LiveTypes(1), [Is].EqualTo(0))
        ' From a score of 0 the hit leaves type 1's Points less one.
        Assert.That(Userscore, [Is].EqualTo(Stypes(1).Points - 1))
        Assert.That(NoOfUFOforLevel, [Is].EqualTo(Before - 1))
    End Sub

    <Test> Public Sub ABombOnAGun_MovesItsPictureOn()
        ' A bomb falling one row per tick onto the gun; rule 4-5 removes it with a one-fragment
        ' bang and marks the base hit.
        Place(9, 7, 8, -1, 0)
        Tick(5)
        Assert.That(Bases(B_Gun1).Tag, [Is].EqualTo(2))
        Assert.That(Main().Gun1.Image, [Is].SameAs(Bases(B_Gun1)(1, 2)))
        Assert.That(LiveTypes(9), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub ASpriteLeavingTheField_FreesItsSlot()
        ' At column 33 moving right, one tick takes the UFO off the field.
        Dim UFO As Short = Place(1, 20, 33, 0, 1)
        Dim Count As Short = NoOfSprites
        Tick()
        Assert.That(Sprites(UFO), [Is].Null)
        Assert.That(Gmatrix(20, 33), [Is].Null)
        Assert.That(NoOfSprites, [Is].EqualTo(Count - 1))
    End Sub
End Class
