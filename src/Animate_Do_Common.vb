''' <summary>
''' Launches, moves, bounces, creates and removes sprites on the game matrix, using shared state
''' (ThisSprite, SpriteID, Row, Col, Type) that callers set before each call. AniDo_TargetLaunch
''' computes a step vector toward a target and hands it to AniDo_Sprite_New, which registers the
''' sprite and bumps the live counters. AniDo_Move advances ThisSprite each tick and calls
''' AniDo_Sprite_UnPaintKill to remove it. After changing ThisSprite, each move writes it back into
''' Sprites(SpriteID) before Gmatrix repaints.
''' </summary>
Module Animate_Do_Common

#Region "AniDo_TargetLaunch"
    Private TargetMinusLaunchCol As Short
    Private TargetMinusLaunchRow As Short
    Private RowInc As Short
    Private ColInc As Short
    Private RowNew As Integer
    Private ColNew As Integer

    Public Sub AniDo_TargetLaunch([Type] As Short, TargetRow As Short, TargetCol As Short, LaunchRow As Short, LaunchCol As Short)

        ' A launch is refused once more than two sprites of this type are live, so at most three
        ' can be live from launches.
        If PublicVariables.LiveTypes([Type]) > 2 Then
            Exit Sub
        End If
        Com_Sound(K_Soundshoot)
        ' The shot starts one column right of the launcher.
        Col = CShort(LaunchCol + 1)
        Row = LaunchRow

        TargetMinusLaunchCol = TargetCol - Col
        TargetMinusLaunchRow = TargetRow - Row

        ' The axis with the larger difference gets a step of 100, and the other is scaled in
        ' proportion. For example, a column difference of 50 and a row difference of 25 give
        ' ColInc 100 and RowInc 50.
        If Signed2UnsignedShort(TargetMinusLaunchCol) > Signed2UnsignedShort(TargetMinusLaunchRow) Then
            ColInc = 100
            RowInc = CShort((TargetMinusLaunchRow * 100) / TargetMinusLaunchCol)
        Else
            RowInc = 100
            ColInc = CShort((TargetMinusLaunchCol * 100) / TargetMinusLaunchRow)
        End If

        ' Each increment's sign is set from the direction of its difference: negated when the
        ' difference is negative.
        Select Case TargetMinusLaunchCol
            Case Is < 0
                ColInc = CShort(Signed2UnsignedSingle(ColInc) * -1)
            Case Else
                ColInc = CShort(Signed2UnsignedSingle(ColInc))
        End Select

        Select Case TargetMinusLaunchRow
            Case Is < 0
                RowInc = CShort(Signed2UnsignedSingle(RowInc) * -1)
            Case Else
                RowInc = CShort(Signed2UnsignedSingle(RowInc))
        End Select

        ' Doubling means a fractional sprite moves two cells per tick on the main axis, because
        ' positions are in hundredths of a cell.
        RowInc = CShort(RowInc * 2)
        ColInc = CShort(ColInc * 2)
        AniDo_Sprite_New([Type], Row, Col, RowInc, ColInc, True)
        Gmatrix.Sprite_Create(Row, Col)
        ' Each shot costs one point.
        User_ScoreAdd(-1)
    End Sub
#End Region

#Region "AniDo_Bounce"
    Public Sub AniDo_Bounce(Row As Short, Col As Short)

        ' The step is reversed and one step is taken at once, so the sprite leaves the cell it
        ' hit.
        ThisSprite.Hit = False
        RowInc = CShort(ThisSprite.RowInc)
        ColInc = CShort(ThisSprite.ColInc)

        RowInc = CShort(0 - RowInc)
        ColInc = CShort(0 - ColInc)

        ' Fractional positions are kept in hundredths, and the cell is the rounded quotient by
        ' 100.
        If ThisSprite.UseFract Then
            ThisSprite.RowFract += RowInc
            RowNew = CInt(ThisSprite.RowFract / 100)
            ThisSprite.ColFract += ColInc
            ColNew = CInt(ThisSprite.ColFract / 100)
        Else
            RowNew = Row + RowInc
            ColNew = Col + ColInc
        End If

        ThisSprite.RowInc = RowInc
        ThisSprite.ColInc = ColInc
        Sprites(SpriteID) = ThisSprite
        Gmatrix.Sprite_Move(Row, Col, RowNew, ColNew)
    End Sub
#End Region

#Region "AniDo_Move"
    Public Sub AniDo_Move(Row As Short, Col As Short)
        ' Types 11 and above are the guns and houses, which never move.
        If ThisSprite.Type >= 11 Then
            Exit Sub 'a base
        End If

        ' A count of 99 or more means the sprite has unlimited moves. Below that, the sprite is
        ' removed when the count reaches zero.
        If ThisSprite.NoOfMoves < 99 Then
            ThisSprite.NoOfMoves -= 1
            If ThisSprite.NoOfMoves < 1 Then
                AniDo_Sprite_UnPaintKill()
                Exit Sub
            End If
        End If

        If ThisSprite.UseFract Then
            ThisSprite.RowFract += ThisSprite.RowInc
            RowNew = CInt(ThisSprite.RowFract / 100)
            ThisSprite.ColFract += ThisSprite.ColInc
            ColNew = CInt(ThisSprite.ColFract / 100)
        Else
            RowNew = CInt(Row + ThisSprite.RowInc)
            ColNew = CInt(Col + ThisSprite.ColInc)
        End If

        If RowNew < MatrixMinR Then
            'left matrix area
            AniDo_Sprite_UnPaintKill()
            Exit Sub
        End If
        ' The row step is reversed and applied again from the already-advanced fraction. For
        ' example, RowFract 500 with RowInc -200 goes to 300, then back to 500, so RowNew is 5.
        If RowNew < ThisStype.MinRow Then 'hit top - so bounce
            ThisSprite.RowInc = 0 - ThisSprite.RowInc
            If ThisSprite.UseFract Then
                ThisSprite.RowFract += ThisSprite.RowInc
                RowNew = CInt(ThisSprite.RowFract / 100)
            Else
                RowNew = CInt(Row + ThisSprite.RowInc)
            End If
        End If

        ' The updated sprite must be stored back before Gmatrix moves it.
        Sprites(SpriteID) = ThisSprite
        Gmatrix.Sprite_Move(Row, Col, RowNew, ColNew)
    End Sub
#End Region

#Region "AniDo_Sprite_New"
    Public Sub AniDo_Sprite_New(TypeV As Short, RowV As Short, ColV As Short, RowIncV As Short, ColIncV As Short, _
                                    Optional UseFractV As Boolean = False)
        AniNon_ID_Assign()
        [Type] = TypeV
        Sprites(SpriteID) = New Sprite(SpriteID,
                TypeV, RowV, ColV, RowIncV, ColIncV, UseFractV)
        ThisSprite = Sprites(SpriteID)
        Group = Stypes([Type]).Group

        ' These counters are what AniDo_TargetLaunch checks to limit live shots.
        LiveGroups(Group) += 1S
        LiveTypes([Type]) += 1S
    End Sub
#End Region

#Region "AniDo_Sprite_UnPaintKill"
    Public Sub AniDo_Sprite_UnPaintKill()

        ' Clearing BombLive on the sprite that fired this one lets that sprite fire again.
        Origin = ThisSprite.Origin
        If Origin > 0 Then
            If Not Sprites(Origin) Is Nothing Then
                Sprites(ThisSprite.Origin).BombLive = False
            End If
        End If
        ' Unpaints at the shared Row and Col, which the caller must have set to this sprite's
        ' cell.
        Gmatrix.Sprite_Unpaint(Row, Col)

        AniNon_ID_Release()

    End Sub
#End Region

#Region "InDrawArea"
    ''' <summary>
    ''' Accepts any cell from 0 to the matrix maximum on each axis, margins included.
    ''' </summary>
    Public Function InDrawArea(Row As Short, Col As Short) As Boolean

        Select Case Col
            Case Is < 0, Is > MatrixMaxC
                Return False
        End Select

        Select Case Row
            Case Is < 0, Is > MatrixMaxR
                Return False
        End Select

        Return True

    End Function
#End Region

#Region "WithinMargin"
    ''' <summary>
    ''' Returns True when the cell is outside the inner Min..Max area, including cells beyond the
    ''' matrix.
    ''' </summary>
    Public Function WithinMargin(Row As Short, Col As Short) As Boolean

        Select Case Col
            Case Is < MatrixMinC, Is > MatrixMaxC
                Return True
        End Select

        Select Case Row
            Case Is < MatrixMinR, Is > MatrixMaxR
                Return True
        End Select

        Return False
    End Function
#End Region

End Module
