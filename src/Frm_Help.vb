Public Class Frm_Help

    ' user-supplied when form created
    Private InfoID As String
    Private Info As String
    Private Title As String   ' Store the Window Title
    Private RecNo As Short
    Private InfoRecs() As String

    'Form Variables
    Private MaxWidth As Short = 70
    Private X As Short
    Private Y As Short

    Private Sub Frm_Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' X and Y come from Initialise, so it must be called before the form loads.
        Me.Left = X
        Me.Top = Y
        ShowInfo()
        Me.Text = C_ShortINI.MsgBoxTitle & ": " & Me.Title
        Me.Lab.Text = Me.Text
    End Sub

    ''' <summary>
    ''' Call this before showing the form, because Load uses these values.
    ''' </summary>
    Sub Initialise(ByVal Xval As Short, ByVal Yval As Short, ByVal InfoIDval As String)
        Me.X = Xval
        Me.Y = Yval
        Me.InfoID = InfoIDval
    End Sub

    Private Sub But_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Exit.Click
        Me.Close()
    End Sub

    Sub ShowInfo()
        'Text we wish to display is located in the Info resource
        'Each line of text is a separate record, the screen title
        'is the next record - If begins with # then display a blank line
        'a line can be up to MaxWidth characters, if longer will be
        'split at nearest word before this width. The end of a block of
        'text is the start of the next block which is marked by the
        'calling program with the ID name [ and ]
        'So the format for the text in the Info resource file is e.g.
        '[FORMULA
        'WinPort
        'Introduction
        'Strategy
        '
        'WinPort
        'Explanation
        'This allows you to view the Winport formula of each team.
        ' etc..
        '[  (End of Info Text identifier - just has to start with [
        'NB The code following has to be changed if more than
        'one block of text can be displayed
        InfoRecs = Split(My.Resources.Info, vbCr)
        RecNo = 0
        ' The section ID match ignores case.
        Do
            Info = GetRec(InfoRecs, RecNo)
        Loop Until LCase$(Info) = LCase$(InfoID)
        ' The record straight after the ID is the window title.
        Title = GetRec(InfoRecs, RecNo) 'now get the Window Title
        Info = GetRec(InfoRecs, RecNo) ' now get the next line of text
        Do
            ' A leading # adds a blank line, and the rest of the record is still shown.
            If Mid(Info, 1, 1) = "#" Then
                ListBox1.Items.Add(" ")
                Info = Mid(Info, 2)
            End If
            Do While Len(Info) > MaxWidth
                ' Search back from MaxWidth + 1 for a space and drop it at the break. With
                ' MaxWidth 70 and a space at 71, the first 70 characters are shown. With no space
                ' the line breaks at MaxWidth.
                For X As Short = MaxWidth + 1 To 1 Step -1
                    If Mid(Info, X, 1) = " " Then
                        ListBox1.Items.Add(Mid(Info, 1, X - 1))
                        Info = Mid(Info, X + 1)
                        Exit For
                    End If
                    If X = 1 Then
                        ListBox1.Items.Add(Mid(Info, 1, MaxWidth))
                        Info = Mid(Info, MaxWidth + 1)
                    End If
                Next
            Loop
            If Len(Info) > 0 Then
                ListBox1.Items.Add(Info)
            End If
            Info = GetRec(InfoRecs, RecNo)
        Loop Until Mid(Info, 1, 1) = "["
    End Sub

    Private Function GetRec(ByVal RecordArray As Array, ByRef RecNo As Short)
        'returns stripped line
        If RecNo = RecordArray.Length Then Return "["
        Dim Rec As String = CStr(RecordArray(RecNo))
        RecNo += 1
        ' Splitting on vbCr leaves each CRLF's line feed at the start of the next record.
        If Asc(Rec) = 10 Then  ' <lf>
            Return Mid$(Rec, 2)
        End If
        Return Rec
    End Function

End Class
