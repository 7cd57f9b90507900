''' <summary>
''' Fills the score list with a header row, a blank line, then one fixed-width row for each positive
''' score among the first 20 entries; each row is built from the shared Trophy fields read after
''' Trophy_Split(I).
''' </summary>
Public Class Frm_TrophyRoom

    Private Sub Frm_TrophyRoom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocateSubForm(Frm_UFO, Me)
        Text = C_ShortINI.MsgBoxTitle & " : Trophy Room"
        ' These header strings are reused below as per-row column buffers.
        Dim ScrHdr As String = "    Score "
        Dim PlrHdr As String = "Player      "
        Dim LevHdr As String = "Level  "
        Dim DatHdr As String = "Date"

        'read up to top 20 scores - and display with date, any other info
        Trophy_GetList()
        Lst_Scores.Items.Add(ScrHdr & "  " & PlrHdr & LevHdr & DatHdr)
        Lst_Scores.Items.Add("  ")
        ' The loop runs to NoOfGames inclusive but stops after index 19, and rows scoring zero are
        ' skipped while still advancing the rank.
        For I As Short = 0 To NoOfGames
            If I > 19 Then Exit For
            Trophy_Split(I)
            If TrophyScore > 0 Then
                ScrHdr = StrFixed_Rjustified(Format(TrophyScore, "#,##0"), 7)
                PlrHdr = StrFixed_Ljustified(TrophyPlayer, 12)
                LevHdr = StrFixed_Rjustified(Format(TrophyLevel, "##"), 3)
                DatHdr = TrophyDate
                ' The rank is I + 1 right-justified to two characters, so index 0 shows " 1".
                Lst_Scores.Items.Add(StrFixed_Rjustified(Format(I + 1, "0"), 2) & ScrHdr & "   " & PlrHdr & LevHdr & "    " & DatHdr)
            End If
        Next I
    End Sub

    Private Sub But_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Exit.Click
        Me.Close()
    End Sub

End Class
