''' <summary>
''' Builds a best-first list of finished-game records stored per user in the INI file and ranks the
''' current score against it. Trophy_GetList caches the list until GameScorePut appends a record and
''' clears the flag.
''' </summary>
Module TrophyStuff 'separate from DOC stuff but manipulates its INI file

    Private TrophyList(999) As String
    Private TrophyListGot As Boolean = False
    Private ItemNo As Short
    Private ThisUserName As String
    Public NoOfGames

    Public Sub Trophy_GetList()
        If TrophyListGot Then Exit Sub
        Dim i As Short
        Dim UserNo As Short
        Dim GameNo As Short
        Call User.UserListGet()
        Array.Clear(TrophyList, 0, TrophyList.Length) 'no games left from the last reading
        NoOfGames = 0
        ' A zero-score placeholder, so any positive score finds a rank.
        TrophyList(NoOfGames) = "00000000,Nobody,000,18 Mar 10"
        For UserNo = 0 To NumberOfUsers - 1
            ThisUserName = NameList(UserNo)
            i = C_ShortINI.C_INIgetSK(ThisUserName, "Last", 0)
            If i > 0 Then
                For GameNo = 1 To i
                    NoOfGames += 1
                    TrophyList(NoOfGames) = C_ShortINI.C_INIgetSK(ThisUserName, GameNo, "¬")
                Next
            End If
        Next
        ' Scores are saved as eight zero-padded digits, so text order matches numeric order; empty
        ' slots sort first and, after Reverse, fall to the end, leaving records at 0 to NoOfGames.
        Array.Sort(TrophyList)
        Array.Reverse(TrophyList)
        TrophyListGot = True
    End Sub

    Public Function Trophy_GetRank() As String
        If Userscore = 0 Then Return ""
        Trophy_GetList()
        Dim EntryNo As Short
        For EntryNo = 0 To NoOfGames
            Call Trophy_Split(EntryNo)
            If Userscore >= TrophyScore Then
                ' E.g. scores 500, 300 and the placeholder: a score of 400 first passes at index
                ' 1, giving rank 2.
                Return "You are ranked number" & Str(EntryNo + 1)
            End If
        Next
        Return ""
    End Function
    Public Sub Trophy_Split(ByVal N As Short)
        Dim CSV() As String
        CSV = Split(TrophyList(N), ",")
        TrophyScore = Val(CSV(0))
        TrophyPlayer = CSV(1)
        TrophyLevel = Val(CSV(2))
        TrophyDate = CSV(3)
    End Sub

    Public Sub GameScorePut()
        Dim No As Short
        ' Records are numbered from 1, and Last holds the highest number used.
        No = C_ShortINI.C_INIgetSK(UserName, "Last", 0) + 1
        Call C_ShortINI.C_INIputSK(UserName, No, Format(Userscore, "00000000") & "," & UserName & "," & Level & "," & Format(Now(), "dd MMM yy"))
        Call C_ShortINI.C_INIputSK(UserName, "Last", No)
        TrophyListGot = False
    End Sub

End Module
