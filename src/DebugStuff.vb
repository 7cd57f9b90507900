''' <summary>
''' Records debug lines in a memory buffer and flushes them to a debug INI file as numbered keys,
''' and dumps the game matrix and sprites for inspection. Logging happens only while Debugging is
''' on, or for one call after Debug1 is set, since several routines clear Debug1 when they finish.
''' Debug_Store appends, Debug_Put writes only the entries added since the last flush, and the Yes
''' variants turn Debugging on, log, flush and turn it off again. The entry count DebugCt lives in
''' Common and is shared with this buffer.
''' </summary>
Module DebugStuff
    Private Const DebugINI As String = "C:\Zenvodor.INI\##debug.ini"
    ''' <summary>
    ''' Indices 1 to 2000 hold entries; slot 0 is never written because the count is raised before
    ''' each store.
    ''' </summary>
    Private DebugArray(2000) As String
    ''' <summary>
    ''' Next buffer index that has not yet been written to the file.
    ''' </summary>
    Private DebugPutCt As Short = 1
    Private DebugKeyBase As Integer = 0 'entries written before the buffer last restarted

    ''' <summary>
    ''' Shows INI locations only when the given name matches DebugUser.
    ''' </summary>
    Public Sub D_InfoDisplay(ByVal UserName As String, Optional ByVal Info As String = "")

        If UserName <> DebugUser Then
            Exit Sub
        End If

        MsgBox("MyINIfolder=" & C_ShortINI.INI_File & " vsn " & INIversion & vbCr & _
                "DebugINI=" & DebugINI & vbCr & Info, _
                MsgBoxStyle.Information, C_ShortINI.MsgBoxTitle & " " & UserName)

    End Sub

    Public Sub D_All(ByVal Title As String)
        Dim C As Short, R As Short

        If (Debug1 = False) And (Debugging = False) Then Exit Sub

        ' Start and end markers bracket the dump so it can be found in the file.
        Debug_Store(Title & " sprites <<<")

        For R = MatrixMinR To MatrixMaxR
            For C = MatrixMinC To MatrixMaxC

                ThisBlock = Gmatrix(R, C)
                If ThisBlock Is Nothing = False Then
                    D_one(Title, R, C)
                End If
            Next
        Next

        Debug_Store(Title & " sprites >>>")
        ' Clearing Debug1 makes a one-shot enable cover just this dump.
        Debug1 = False

    End Sub
    Public Sub D_OneYes(ByVal Title As String, ByVal Row As Short, ByVal Col As Short)

        Debugging = True
        D_one(Title, Row, Col)
        Debug_Put()
        ' Leaves Debugging off afterwards, even if it was on before the call.
        Debugging = False

    End Sub
    Public Sub D_one(ByVal Title As String, ByVal Row As Short, ByVal Col As Short)

        If (Debug1 = False) And (Debugging = False) Then Exit Sub

        ThisBlock = Gmatrix(Row, Col)
        ' Three outcomes: an empty cell, a block whose SpriteID has no Sprites entry, or the full
        ' sprite details; stype stays blank for types not listed.
        If ThisBlock Is Nothing Then

            Debug_Store(Title & " @" & Row & "," & Col & ": Empty")
        Else

            Dim stype As String = ""
            ThisSprite = Sprites(ThisBlock.SpriteID)

            If ThisSprite Is Nothing Then
                Debug_Store(Title & " @" & Row & "," & Col & " : ID=" & ThisBlock.SpriteID & " block exists but Sprites empty")
            Else

                Select Case ThisSprite.Type
                    Case 1
                        stype = "UFO1"
                    Case 4
                        stype = "Shell"
                    Case 5
                        stype = "bang1"
                    Case 6
                        stype = "bang2"
                End Select

                Debug_Store(Title & " @" & Row & "," & Col _
                        & " : ID=" & ThisBlock.SpriteID & ": Type=" & ThisSprite.Type & "(" & stype & ")" _
                        & " : inc=" & ThisSprite.RowInc & "," & ThisSprite.ColInc _
                        & " : move=" & ThisSprite.NoOfMoves _
                        & " : hit=" & ThisSprite.Hit _
                        & " : rule=" & ThisSprite.HitRule)

            End If

        End If
    End Sub
    Public Sub Debug(ByVal Title As String, ByVal Data As String)

        If (Debug1 = False) And (Debugging = False) Then Exit Sub

        Debug_Store(Title & ":" & Data)
        Debug1 = False

    End Sub
    Public Sub Debug_Store(ByVal Data As String)


        ' The buffer is full at index 2000; it is flushed and the count restarts, so the next
        ' entry goes to slot 1 and its key follows on from the last one written.
        If Common.DebugCt = DebugArray.Length - 1 Then
            Debug_Put()
            ' Example: after 2000 entries the base becomes 2000, so the next entry lands in slot 1
            ' and is written as key 2001.
            DebugKeyBase += DebugCt
            DebugCt = 0
            DebugPutCt = 1
        End If

        Common.DebugCt += 1
        DebugArray(DebugCt) = Data


    End Sub

    Public Sub Debug_Put()

        If Common.DebugCt = 0 Then Exit Sub

        Dim i As Short
        ' The header line and timestamp key 0000 are written only on the first flush of the run,
        ' when nothing has yet been flushed.
        If DebugPutCt = 1 And DebugKeyBase = 0 Then
            C_ShortINI.C_INIputFSK(DebugINI, C_ShortINI.MsgBoxTitle, "¬", "¬")
            C_ShortINI.C_INIputFSK(DebugINI, C_ShortINI.MsgBoxTitle, "0000", Format(Now, "dd MMM yy @ HH:mm"))
        End If

        For i = DebugPutCt To Common.DebugCt
            ' Keys are zero-padded to four digits from the running total, so keys stay unique
            ' after the buffer restarts.
            C_ShortINI.C_INIputFSK(DebugINI, C_ShortINI.MsgBoxTitle, Format(DebugKeyBase + i, "0000"), DebugArray(i))
        Next

        DebugPutCt = Common.DebugCt + 1

    End Sub

    Public Sub Debug_Masters()
        Dim S As String = ""
        Dim i As Short

        If Debugging = False Then Exit Sub

        ' Builds "id@row,col " for each present sprite and logs it through Debug, which also
        ' clears Debug1.
        For i = 1 To SpritesMax

            If Sprites(i) Is Nothing = False Then
                S = S & i & "@" & Sprites(i).Row & "," & Sprites(i).Col & " "
            End If

        Next

        Debug("Masters", S)

    End Sub

    Public Sub D_MatYes()

        Debugging = True
        D_Mat()
        Debug_Put()
        Debugging = False

    End Sub
    Public Sub D_Mat()
        Dim R As Short, c As Short
        Dim RowHasBlocks As Boolean

        If Debugging = False Then Exit Sub

        Debug_Masters()

        Dim s_line As String
        s_line = "Map: "
        ' Column header with three-digit indices, matching the four-character cells below.
        For c = 0 To MatrixMaxCplus
            s_line = s_line & Format(c, "000") & " "
        Next

        Debug_Store(s_line)


        ' Rows go from the highest index down to 0, so higher rows are printed first.
        For R = MatrixMaxRplus To 0 Step -1
            s_line = ""
            ' Rows with no blocks are not logged.
            RowHasBlocks = False
            For c = 0 To MatrixMaxCplus
                ThisBlock = Gmatrix(R, c)
                If ThisBlock Is Nothing = True Then
                    s_line = s_line & "--- "
                Else


                    Select Case ThisBlock.SpriteID

                        ' Each cell is four characters: "--- " empty, "NN# " for SpriteID 0, "NN?
                        ' " when the ID has no sprite, else the ID and its type letter.
                        Case 0
                            s_line = s_line & Format(ThisBlock.SpriteID, "00") & "# "
                            RowHasBlocks = True
                        Case Else
                            If Sprites(ThisBlock.SpriteID) Is Nothing Then
                                s_line = s_line & Format(ThisBlock.SpriteID, "00") & "? "
                                RowHasBlocks = True
                            Else
                                Type = Sprites(ThisBlock.SpriteID).Type
                                s_line = s_line & Format(ThisBlock.SpriteID, "00") & SpriteXlate(Type) & " "
                                RowHasBlocks = True
                            End If
                    End Select

                End If
            Next

            If RowHasBlocks = True Then
                Debug_Store(Format(R, "00") & " : " & s_line)
            End If

        Next

        s_line = "Map: "
        For c = 0 To MatrixMaxCplus
            s_line = s_line & Format(c, "000") & " "
        Next

        Debug_Store(s_line)


    End Sub

    ''' <summary>
    ''' One character for each sprite type in the map: UFOs U V W, shell s, bang *, bomb b,
    ''' rocket r, gun G, houses H.
    ''' </summary>
    Public Function SpriteXlate(ByVal Type As Short) As String
        ' Type is offset by one because Mid is one-based, e.g. Type 4 gives the fifth character
        ' "s"; types 5 to 8 all give "*", and a type past the end gives an empty string.
        Return Mid(" UVWs****brGHH", Type + 1, 1)
    End Function

    Public Sub DZ(ByVal Title As String, ByVal Row As Short, ByVal Col As Short)

    End Sub


End Module
