''' <summary>
''' Lists the players and lets one be chosen, added or removed, and lets a password be changed or
''' reset by the admin. ListFill reloads the list from User.UserListGet through NameList and
''' NumberOfUsers and reselects UserName; Add and Remove call it again after changing the players.
''' Picked gives the selected name or "", and every button but Exit stops on "". Select and Remove
''' also need User.PassOK before touching UserName.
''' </summary>
Public Class Frm_Users

    Private Sub Frm_Users_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places this form over the main form, as GetInput does over its caller.
        LocateSubForm(Frm_UFO, Me)
        Text = C_ShortINI.MsgBoxTitle & " : Players"
        ListFill()
    End Sub

    Private Sub ListFill()
        User.UserListGet()
        Lst_Users.Items.Clear()
        ' With NumberOfUsers at 0 the loop does not run and the list stays empty.
        For No As Short = 0 To NumberOfUsers - 1
            Lst_Users.Items.Add(NameList(No))
        Next
        ' Selects the current player when their name is in the list.
        Lst_Users.SelectedItem = UserName
    End Sub

    ''' <summary>
    ''' The player picked in the list, or "" with none picked.
    ''' </summary>
    Private Function Picked() As String
        If Lst_Users.SelectedIndex < 0 Then Return ""
        Return Lst_Users.SelectedItem
    End Function

    Private Sub But_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Select.Click
        ' OrElse means PassOK runs only when a player is picked; a refused password leaves
        ' UserName and the form as they were.
        If Picked() = "" OrElse Not User.PassOK(Picked) Then Exit Sub
        UserName = Picked()
        User.LastUserPut()
        Me.Close()
    End Sub

    Private Sub But_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Add.Click
        Dim NewName As String
        ' Up to 12 characters, letters and digits only, as GetInput's key filter allows for
        ' Q_AlphaNum.
        GetInput.Initialise(Me, "Enter your name", 12, Q_AlphaNum, True, "New Player")
        Launch_SubFormS(Me, GetInput)
        NewName = Q_Answer
        ' Cancel or closing the dialog leaves Q_Answer as "", which ends the add here.
        If NewName = "" Then Exit Sub
        For Each Name As String In NameList
            ' CompareMethod.Text ignores case, so "carol" is refused when "Carol" is already
            ' listed.
            If StrComp(Name, NewName, CompareMethod.Text) = 0 Then
                MsgBox(NewName & " is already a player", MsgBoxStyle.Information, Text) : Exit Sub
            End If
        Next
        If Not User.NewPass(NewName) Then Exit Sub
        User.UserAdd(NewName)
        User.LastUserPut()
        ListFill()
    End Sub

    Private Sub But_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Remove.Click
        If Picked() = "" OrElse Not User.PassOK(Picked) Then Exit Sub
        ' UserRemove takes no name, so UserName is set to the picked player before it is called.
        UserName = Picked()
        User.UserRemove()
        UserName = Nobody
        ' The stored last player is cleared too, so the removed name is not the one read back as
        ' last.
        C_ShortINI.C_INIputSK("Users", "Last", Nobody)
        ListFill()
    End Sub

    Private Sub But_ChangePass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_ChangePass.Click
        If Picked() = "" Then Exit Sub
        User.ChangePass(Picked)
    End Sub

    Private Sub But_AdminReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_AdminReset.Click
        If Picked() = "" Then Exit Sub
        User.ResetUserPasswordByAdmin(Picked)
        ' AdminModeOff follows every reset.
        User.AdminModeOff()
    End Sub

    Private Sub But_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Exit.Click
        Me.Close()
    End Sub

End Class
