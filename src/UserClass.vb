Public Class UserClass

    '-------------------------------------------------------------------------------------------------------
    'This code manages the users profiles for which the 'local' values have been removed
    'its associated manipulation of windows and the program object. 
    'The abstraction is handled by a set of specific INIfile sub-routines. These use the 
    'big user INI file (user.ini) to store the list of users in the [Users] section and 
    'the sound in the user's own named section. The user name is kept in the doc.ini file.
    '-------------------------------------------------------------------------------------------------------

    Dim Caller As Form 'defined for general SUBforms to link back to the caller
    Dim Passwd As String 'was a secure string datatype
    Dim AdminModeV As Boolean
    Const SecurityTitle As String = "User Security"

    'Strings for password messages and title
    Const M_NewP = "Enter new password"
    Const M_Pass = "Enter password"
    Const T_New = "Password"
    Const T_Change = "Change Password"
    Const T_Verify = "Verify Password"

    '-------------------------------------------------------------------------------------------------------
    Public Sub Initialise(ByVal CallingForm As Form)
        Caller = CallingForm
    End Sub


    Public Function NewPass(ByVal User As String) As Boolean 'creates a new user's password
        If AskPass(User, M_Pass, T_New) Then
            Call PutPass(User, Q_Answer)
            Return True
        Else
            MsgInfo("New user cannot be created without a password")
            Return False
        End If
    End Function

    Public Function ChangePass(ByVal User As String) As Boolean
        If Not PassOK(User) Then ChangePass = False : Exit Function
        If AskPass(User, M_NewP, T_Change) Then
            Call PutPass(User, Q_Answer)
            Return True
        Else
            MsgInfo("Password not changed")
            Return False
        End If
    End Function

    Public Function PassOK(ByVal User As String) As Boolean
        If User = Nobody Then Return True
        Call GetPass(User) 'get the password from the user.ini
        If Passwd = "" Then Return Corrupt(User)
        If AskPass(User, M_Pass, T_Verify) Then
            If Q_Answer = Passwd Then
                Return True
            Else
                MsgInfo("Wrong password")
                Return False
            End If
        End If
    End Function

    Public Function ResetUserPasswordByAdmin(ByVal User As String) As Boolean
        If Not AdminModeOn() Then Return False
        If AskPass(User, M_NewP, T_Change) Then
            Call PutPass(User, Q_Answer)
            Return True
        Else
            MsgInfo("Password not changed")
            Return False
        End If
    End Function

    Private Function Corrupt(ByVal User As String) As Boolean
        MsgInfo("Your password has been corrupted, you will have to create another")
        If AskPass(User, M_NewP, T_New) Then
            Call PutPass(User, Q_Answer)
            Return True
        Else
            MsgInfo("You cannot continue without a password")
            Return False
        End If
    End Function

    Private Function AskPass(ByVal User As String, ByVal Mess As String, ByVal Title As String) As Boolean
        With GetInput
            .Initialise(Caller, Mess, 12, Q_Password, True, Title)
            Call Launch_SubFormS(Caller, GetInput)
            If Q_Answer = "" Then Return False
            Return True
        End With
    End Function

    Private Sub GetPass(ByVal User As String)
        'gets the encrypted password from the user's INI file and decodes it to give 'passwd'
        Passwd = Crypt(C_ShortINI.C_INIgetSK(User, "Dat", ""))
        If User = AdminUser Then
            If Passwd = "" Then Passwd = "admin"
        End If
    End Sub

    Private Sub PutPass(ByVal User As String, ByVal Passwd As String)
        If User = Nobody Then Exit Sub
        Call C_ShortINI.C_INIputSK(User, "Dat", Crypt(Passwd))
    End Sub

    Private Function Crypt(ByVal User) As String 'variant type
        Dim I As Short
        Crypt = ""
        For I = 1 To Len(User)
            Crypt = Crypt & Chr(255 - Asc(Mid(User, I, 1)))
        Next I
    End Function

    Private Sub MsgInfo(ByVal Mess As String)
        MsgBox(Mess, MsgBoxStyle.Information, SecurityTitle)
    End Sub

    '-------------------------Doc.ini--------------------------------------------------------------------------
    'This bit of code handles the persistance of the user name in the doc.ini
    'it also can remove expired users (security)

    Public Sub UserListGet() 'gets the central list of 'available' users
        NameList = Split(C_ShortINI.C_INIgetSK("Users", "List", ""), ":")
        NumberOfUsers = NameList.Length - 1
    End Sub

    Public Sub UserAdd(ByVal NewOne As String)
        Dim AllList As String
        AllList = C_ShortINI.C_INIgetSK("Users", "List", "")
        Call C_ShortINI.C_INIputSK("Users", "List", AllList & NewOne & ":")
        UserName = NewOne 'new user
    End Sub

    Public Sub LastUserGet()
        UserName = C_ShortINI.C_INIgetSK("Users", "Last", Nobody)
    End Sub

    Public Sub LastUserPut()
        If UserNone() Then Exit Sub
        Call C_ShortINI.C_INIputSK("Users", "Last", UserName)
    End Sub

    Public Sub UserRemove()
        Dim No As Short
        Dim AllList As String = ""
        For No = 0 To NumberOfUsers - 1
            If Not NameList(No) = UserName Then AllList = AllList & NameList(No) & ":"
        Next No
        Call C_ShortINI.C_INIputSK("Users", "List", AllList)
        UserInfoZap()
    End Sub

    Public Function UserNoneMsg(Optional ByVal Message As String = "") As Boolean
        If UserName = Nobody Then
            MsgBox("User name is set to 'Nobody'." & vbCr & _
             "No information will be saved." & vbCr & Message, MsgBoxStyle.Exclamation, C_ShortINI.MsgBoxTitle & " Warning")
        End If
        Return UserName = Nobody
    End Function

    Public Function UserNone() As Boolean
        Return UserName = Nobody
    End Function

    Public Sub UserInfoPut()
        Call UserClassInfoPut()
    End Sub

    Public Sub UserInfoGet() 'on form_load of parent
        Call [User].SoundGet() 'lays the boundary for the user settings (subclass)
        Call UserClassInfoGet()
    End Sub

    Public Sub UserInfoZap()
        Call C_ShortINI.C_INIputSK(UserName, "¬", "¬")
        Call UserClassRemove()
    End Sub


    Public Sub SoundOnOff_Flip(ByVal OnOff As Boolean) 'sound toggle for menu
        SoundFlag = OnOff
        Call SoundPut()
    End Sub

    Public Sub SoundGet()
        Call C_ShortINI.C_INIputgetSK("get", UserName, "Sound", SoundFlag, "true")
    End Sub

    Private Sub SoundPut()
        Call C_ShortINI.C_INIputgetSK("put", UserName, "Sound", SoundFlag, "true")
    End Sub

    Public Property AdminMode() As Boolean 'provides a basic password entry security
        Get
            Return AdminModeV
        End Get
        Set(ByVal Value As Boolean)
            AdminModeV = Value
        End Set
    End Property

    Public Sub AdminModeOff()
        AdminModeV = False
    End Sub

    Public Sub AdminModeFlip()
        If AdminModeV Then
            AdminModeV = False
        Else
            AdminModeOn()
        End If
    End Sub

    Public Function AdminModeOn() As Boolean
        If AdminModeV Then Return True
        AdminModeV = PassOK(AdminUser)
        Return AdminModeV
    End Function

End Class
