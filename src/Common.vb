''' <summary>
''' Holds program-wide state (run and debug flags, the current user and score, the trophy record,
''' answer kinds and info-file markers) plus small helpers used across the program. Sub-forms are
''' centred horizontally over a main form, shown modally and then disposed. Other helpers cover
''' number formatting, signs, random numbers, fixed-width padding, folder and file checks, bounds
''' tests and score keeping. Fatal failures go through C_Abort, which shows a message and ends the
''' application.
''' </summary>
Module Common
    Public Const Version As String = "  Vsn 4.3"
    Public Const INIversion As Short = 1

    Public RunStop As Boolean
    Public SoundFlag As Boolean
    Public ExitTimer As Boolean = False ' game loop termminator

    Public CriticalError As Boolean = False

    Public Debugging As Boolean = False 'Debug("..") if enabled
    Public Debug1 As Boolean = False 'enable debug("..") when used (for test)

    Public NumberOfUsers As Short
    Public NameList() As String

    Public UserName As String
    Public User As New UserClass

    Public Userscore As Long
    Public Level As Short

    Public Const Nobody As String = "Nobody"
    Public Const AdminUser As String = "Admin" 'for initial password
    Public Const DebugUser As String = "Vbug" 'more code not active

    Public TrophyPlayer As String
    Public TrophyScore As Long
    Public TrophyLevel As Long
    Public TrophyDate As String

    ''' <summary>
    ''' Q_Answer holds an entered answer; the Q_ constants below name the kinds of answer that can
    ''' be requested.
    ''' </summary>
    Public Q_Answer As String
    Public Const Q_Numeric As Short = 1
    Public Const Q_Alpha As Short = 2
    Public Const Q_AlphaNum As Short = 3
    Public Const Q_Password As Short = 4

    Public InfoFile As String
    Public Const HelpAbout As String = "[About]"
    Public Const HelpRules As String = "[Rules]" 'marker in info file


    Public DebugCt As Integer = 0 '+1 for each debug line
#Region "  sub and functions"

    ''' <summary>
    ''' SubForm is late bound, so its initialise method is chosen by argument count: the last
    ''' non-empty Param decides how many Params are passed, and any empty Params before it are still
    ''' passed as empty strings.
    ''' </summary>
    Public Sub Launch_SubForm(ByVal MainForm As Form, ByVal SubForm As Object, _
                               Optional ByVal Param1 As String = "", Optional ByVal Param2 As String = "", _
                               Optional ByVal Param3 As String = "")

        ' Centres the sub-form over the main form, e.g. main Left 100 and Width 800 with sub Width
        ' 400 gives 100 + 200 = 300; a wider sub-form is aligned to the main form's left edge
        ' instead.
        Dim Newleft As Short
        If MainForm.Width < SubForm.Width Then
            Newleft = MainForm.Left
        Else
            Newleft = MainForm.Left + (MainForm.Width - SubForm.Width) / 2
        End If

        If Param3 <> "" Then
            SubForm.initialise(Newleft, MainForm.Top, Param1, Param2, Param3)
        ElseIf Param2 <> "" Then
            SubForm.initialise(Newleft, MainForm.Top, Param1, Param2)
        ElseIf Param1 <> "" Then
            SubForm.initialise(Newleft, MainForm.Top, Param1)
        Else
            SubForm.initialise(Newleft, MainForm.Top)
        End If

        ' ShowDialog blocks until the sub-form closes, so Dispose runs only after the user has
        ' finished with it.
        SubForm.ShowDialog()
        SubForm.Dispose()
    End Sub
    Public Sub Launch_SubFormS(ByVal MainForm As Form, ByVal SubForm As Form)

        SubForm.ShowDialog()
        SubForm.Dispose()
    End Sub

    Public Sub LocateSubForm(ByVal MainForm As Form, ByRef SubForm As Form)
        If MainForm.Width < SubForm.Width Then
            SubForm.Left = MainForm.Left
        Else
            SubForm.Left = MainForm.Left + (MainForm.Width - SubForm.Width) / 2
        End If
        SubForm.Top = MainForm.Top
    End Sub

    Public Function ApplySign(ByVal Num As Short) As Short

        ' Zero counts as positive and gives +1.
        If Num < 0 Then
            Return -1
        Else
            Return +1
        End If

    End Function
    Public Function Signed2UnsignedSingle(ByVal Num As Single) As Single

        If Num < 0 Then
            Return -Num
        End If
        Return Num

    End Function

    Public Function Signed2UnsignedShort(ByVal Num As Short) As Short

        If Num < 0 Then
            Return -Num
        End If

        Return Num

    End Function

    ''' <summary>
    ''' Pads to at least two digits, e.g. 7 gives "07"; values of 100 or more keep all their digits.
    ''' </summary>
    Public Function C_N2S(ByVal N As Short) As String
        C_N2S = Format(N, "00")
    End Function
    Public Function C_N1S(ByVal N As Short) As String
        C_N1S = Format(N, "0")
    End Function

    Public Function Sright(ByVal Cstring As String, ByVal Num As Short) As String
        Sright = Right(Cstring, Num)
    End Function

    Public Function Sleft(ByVal Cstring As String, ByVal Num As Short) As String
        Sleft = Mid(Cstring, 1, Num)
    End Function

    Public Function C_remainder(ByVal Num As Integer, ByVal Denom As Integer) As Integer
        Dim Q As Integer
        ' Int rounds toward minus infinity, so the result takes the sign of Denom, e.g. -7 and 3
        ' give Q = -3 and a remainder of 2.
        Q = Int(Num / Denom)
        C_remainder = Num - Q * Denom
    End Function

    Public Function C_Random(ByRef First As Short, ByRef Last As Short) As Short


        ' Rnd returns a value in [0, 1), so the result runs from First to Last inclusive, e.g. 3
        ' to 5 gives Int of [0, 3) as 0, 1 or 2, plus 3.
        Randomize()
        C_Random = Int(Rnd() * (Last - First + 1)) + First


    End Function

    Public Function C_RandomSign() As Short
        Dim Q As Single

        Randomize()
        ' Q is 0 or 1, so the result is -1 or +1.
        Q = Int(Rnd() * 2)
        Return (Q * 2 - 1)

    End Function

    Public Sub C_Create_Folder(ByVal NewFolder As String)

        If My.Computer.FileSystem.DirectoryExists(NewFolder) = True Then
            Exit Sub
        End If

        ' Errors are caught inline, and any error text after CreateDirectory is treated as fatal.
        On Error Resume Next
        My.Computer.FileSystem.CreateDirectory(NewFolder)
        If Err.Description <> "" Then
            C_Abort("Cannot create folder: " & Err.Description)
        End If

    End Sub

    Public Sub C_File_Delete(ByVal Location As String)

        If C_File_Exist(Location) Then
            My.Computer.FileSystem.DeleteFile(Location)
        End If

    End Sub
    Public Function C_File_Exist(ByVal Location As String) As Boolean

        Return My.Computer.FileSystem.FileExists(Location)

    End Function
    Public Sub C_Abort(ByVal Message As String)

        ' End stops the whole application immediately after the message box closes.
        MsgBox(Message, vbCritical, C_ShortINI.MsgBoxTitle & " Fatal Error")
        End

    End Sub

#Region "  String functions"

    Public Function StrFixed_Rjustified(ByVal Info As String, _
                               ByVal Fixlen As Short) As String
        ' Pads on the left and then keeps the rightmost Fixlen characters, e.g. "42" with 5 gives
        ' "   42"; longer text loses characters from its start.
        StrFixed_Rjustified = Sright((StrDup(Fixlen + 1, " ") & Info), Fixlen)
    End Function
    Public Function StrFixed_Ljustified(ByVal Info As String, _
                               ByVal Fixlen As Short) As String
        ' Pads on the right and then keeps the first Fixlen characters, e.g. "ab" with 4 gives "ab
        ' "; longer text is cut at the end.
        StrFixed_Ljustified = Mid(Info & StrDup(Fixlen, " "), 1, Fixlen)
    End Function

#End Region

    ''' <summary>
    ''' Item position is compared with the box size, so it is in the box's coordinates; the checks
    ''' run in a fixed order and the first edge crossed is returned.
    ''' </summary>
    Public Function C_ItemInBox(ByVal Item As Object, ByVal Box As Object) As String

        If Item.Left < 0 Then
            Return "Left"
        End If

        If Item.top < 0 Then
            Return "High"
        End If

        If (Item.Top + Item.Height) > Box.Height Then
            Return "Low"
        End If

        If (Item.Left + Item.Width) > Box.Width Then
            Return "Right"
        End If

        Return "OK"
    End Function

    Public Function User_ScoreAdd(ByVal Increment) As String
        ' Adds to the shared running score and returns it with thousands separators, e.g. 1234567
        ' becomes "1,234,567" under the current culture.
        Userscore = Userscore + Increment
        Return Format(Userscore, "#,##0")
    End Function

#End Region


End Module
