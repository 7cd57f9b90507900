''' <summary>
''' Starts and closes the main form on the settings file in MyINIfolder, checking what a start
''' writes and greets and what an exit keeps for the next start.
''' </summary>
Public Class StartTests
    <Test> Public Sub Start_WritesSettingsAndGreetsTheLastPlayer()
        Main()
        ' Set after the first Main so the next start reads and writes this file.
        INI_File = MyINIfolder & "UFO.ini"
        C_INIputSK("Users", "Last", "Tester")
        ' Closing lets Main show a new default form, whose Load reads the stored last player.
        Main().Close()
        Dim F As Frm_UFO = Main()
        Assert.That(C_INIgetSK("Main", "INI vsn", ""), [Is].EqualTo("1"))
        Assert.That(F.Pan_Menu.Visible)
        Assert.That(F.Lab_Menu_PlayerName.Text, [Is].EqualTo("Hi Tester"))
    End Sub

    <Test> Public Sub Exit_KeepsTheWindowPositionAndTheGameForTheNextStart()
        Main()
        INI_File = MyINIfolder & "UFO.ini"
        ' Ann's saved game is cleared first, so the score read back comes from this exit.
        UserName = "Ann" : AniNon_GameRemove()
        Main().Location = New Point(123, 77)
        Userscore = 42
        Main().But_Exit.PerformClick()
        Assert.That(Main().Location, [Is].EqualTo(New Point(123, 77)))
        Assert.That(C_INIgetSK("Ann Game", "Score", ""), [Is].EqualTo("42"))
    End Sub
End Class
