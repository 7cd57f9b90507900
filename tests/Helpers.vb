<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' Runs the program's main form as a player would, and answers its dialogs.
''' </summary>
Module Helpers
    Private Replies As New Collections.Generic.Queue(Of String)
    Private WithEvents Poll As New Timer With {.Interval = 30}
    Public LastDialog As Form 'the last dialog closed by Poll, other than GetInput

    ''' <summary>
    ''' The main form, shown; its Load has run.
    ''' </summary>
    Function Main() As Frm_UFO
        If Not Global.UFO.My.Forms.Frm_UFO.Visible Then Global.UFO.My.Forms.Frm_UFO.Show()
        Poll.Start()
        Return Global.UFO.My.Forms.Frm_UFO
    End Function

    ''' <summary>
    ''' A new settings file for one test, with sound off.
    ''' </summary>
    Sub FreshINI()
        Main()
        INI_File = IO.Path.GetTempFileName()
        SoundFlag = False
    End Sub

    ''' <summary>
    ''' Each text answers the next GetInput dialog with OK; Nothing, or none left, cancels it.
    ''' Any other dialog is kept in LastDialog and closed.
    ''' </summary>
    Sub Answer(ByVal ParamArray Texts() As String)
        For Each Text As String In Texts
            Replies.Enqueue(Text)
        Next
    End Sub

    Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
        For Each F As Form In Application.OpenForms
            If Not F.Modal OrElse Not F.Visible Then Continue For
            If TypeOf F Is GetInput Then
                Dim Reply As String = If(Replies.Count > 0, Replies.Dequeue(), Nothing)
                If Reply Is Nothing Then CType(F, GetInput).But_Cancel.PerformClick() : Exit Sub
                CType(F, GetInput).Txt_Input.Text = Reply
                CType(F, GetInput).But_OK.PerformClick()
            Else
                LastDialog = F
                F.Close()
            End If
            Exit Sub
        Next
    End Sub

    Sub Tick(Optional ByVal Times As Integer = 1)
        Main().Timer_Main.Enabled = False
        For I As Integer = 1 To Times
            GetType(Frm_UFO).GetMethod("Timer_Main_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {Nothing, EventArgs.Empty})
        Next
    End Sub

    ''' <summary>
    ''' A Beginner game at level 1 with its fireworks over; no UFO comes in by itself.
    ''' </summary>
    Sub LevelOne(Optional ByVal Challenge As String = "B")
        Init_LevelRules(Challenge)
        Menu_NewGame2()
        FireworksRun()
        LevUFOs(1) = 0
    End Sub

    Sub FireworksRun()
        For I As Integer = 1 To 300
            If Not FireWorks Then Exit For
            Tick()
        Next
    End Sub

    ''' <summary>
    ''' Makes a sprite as the game does and returns its slot.
    ''' </summary>
    Function Place(ByVal Type As Short, ByVal Row As Short, ByVal Col As Short, ByVal RowInc As Short, ByVal ColInc As Short) As Short
        AniDo_Sprite_New(Type, Row, Col, RowInc, ColInc)
        Gmatrix.Sprite_Create(Row, Col)
        Return SpriteID
    End Function

    ''' <summary>
    ''' Clicks the game panel at a pixel point.
    ''' </summary>
    Sub Click(ByVal X As Integer, ByVal Y As Integer)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.Pan_Game, {New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0)})
    End Sub
End Module
