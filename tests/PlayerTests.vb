''' <summary>
''' Players and passwords: Frm_Users, GetInput and UserClass.
''' </summary>
Public Class PlayerTests
    Private Users As Frm_Users

    ''' <summary>
    ''' Each test starts with Carol added and current; the two replies answer the name dialog and
    ''' then the password dialog, in that order.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        FreshINI()
        UserName = Nobody
        Users = New Frm_Users
        Users.Show()
        Answer("Carol", "pw12")
        Users.But_Add.PerformClick()
    End Sub

    <TearDown> Public Sub TearDown()
        Users.Close()
    End Sub

    <Test> Public Sub AddingAPlayer_ListsAndChoosesThem_WithThePasswordScrambled()
        Assert.That(Users.Lst_Users.Items, [Is].EqualTo({"Carol"}))
        Assert.That({UserName, C_INIgetSK("Users", "Last", "")}, [Is].EqualTo({"Carol", "Carol"}))
        Dim Stored As String = C_INIgetSK("Carol", "Dat", "")
        ' The stored password keeps the length of "pw12" but not its text.
        Assert.That(Stored.Length, [Is].EqualTo(4))
        Assert.That(Stored, [Is].Not.EqualTo("pw12"))
    End Sub

    <Test> Public Sub PassOK_TakesTheRightPasswordOnly()
        ' Each PassOK call uses one queued reply.
        Answer("pw12")
        Assert.That(User.PassOK("Carol"))
        Answer("pw13")
        Assert.That(User.PassOK("Carol"), [Is].False)
    End Sub

    <Test> Public Sub ChoosingAPlayer_AsksTheirPassword()
        ' Adding Dave makes him current, so picking Carol and selecting her is a real change.
        Answer("Dave", "dd")
        Users.But_Add.PerformClick()
        Users.Lst_Users.SelectedItem = "Carol"
        Answer("pw12")
        Users.But_Select.PerformClick()
        Assert.That({UserName, C_INIgetSK("Users", "Last", "")}, [Is].EqualTo({"Carol", "Carol"}))
    End Sub

    <Test> Public Sub RemovingAPlayer_TakesThemOffTheList()
        Users.Lst_Users.SelectedItem = "Carol"
        Answer("pw12")
        Users.But_Remove.PerformClick()
        Assert.That(Users.Lst_Users.Items, [Is].Empty)
        Assert.That({UserName, C_INIgetSK("Carol", "Dat", "")}, [Is].EqualTo({Nobody, ""}))
    End Sub

    <Test> Public Sub TheAdmin_ResetsAPlayersPassword()
        Users.Lst_Users.SelectedItem = "Carol"
        ' "admin" answers the first dialog and "fresh" becomes Carol's password.
        Answer("admin", "fresh")
        Users.But_AdminReset.PerformClick()
        Answer("fresh")
        Assert.That(User.PassOK("Carol"))
    End Sub

    <Test> Public Sub GetInput_OKGivesTheText_CancelGivesNothing()
        ' Nothing cancels the second dialog, which should leave Q_Answer as "".
        Answer("abc", Nothing)
        For Each Expected As String In {"abc", ""}
            Global.UFO.My.Forms.GetInput.Initialise(Main, "Name", 12, Q_AlphaNum, True, "Title")
            Launch_SubFormS(Main, Global.UFO.My.Forms.GetInput)
            Assert.That(Q_Answer, [Is].EqualTo(Expected))
        Next
    End Sub
End Class
