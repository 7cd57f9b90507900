''' <summary>
''' The playing field: one Block per 20-pixel cell, rows counted up from the bottom. A sprite
''' takes the cells from its bottom-left cell up and right over its type's row and column
''' extent (Stype.LayersMisc_Get). Cells outside the field are never taken and read as Nothing.
''' </summary>
Public Class Grid
    Private Cells(MatrixMaxRplus, MatrixMaxCplus) As Block

    Default Public ReadOnly Property Gmatrix(ByVal Row As Short, ByVal Col As Short) As Block
        Get
            If AniNon_OutOfBounds(Row, Col) Then Return Nothing
            Return Cells(Row, Col)
        End Get
    End Property

    Public Sub KillAll()
        Array.Clear(Cells, 0, Cells.Length)
    End Sub

    ''' <summary>
    ''' ThisSprite, just made by AniDo_Sprite_New, takes its free cells and is drawn.
    ''' </summary>
    Public Sub Sprite_Create(ByVal Row As Short, ByVal Col As Short)
        ThisStype = Stypes(ThisSprite.Type)
        CellsTake(Row, Col)
        SpriteDraw(Row, Col)
    End Sub

    ''' <summary>
    ''' Moves ThisSprite to its new cell. Leaving the field removes it; meeting another sprite
    ''' marks both as hit, and the tick loop then acts on their hit rules.
    ''' </summary>
    Public Sub Sprite_Move(ByVal Row As Short, ByVal Col As Short, ByVal RowNew As Short, ByVal ColNew As Short)
        ThisStype = Stypes(ThisSprite.Type)
        ThisStype.LayersMisc_Get()
        If AniNon_OutOfBounds(RowNew, ColNew) Or AniNon_OutOfBounds(RowNew + RowAdjMax - 1, ColNew + ColAdjMax - 1) Then
            AniDo_Sprite_UnPaintKill()
            Exit Sub
        End If
        Sprite_Unpaint(Row, Col)
        ThisSprite.Row = RowNew
        ThisSprite.Col = ColNew
        For R As Short = RowNew To RowNew + RowAdjMax - 1
            For C As Short = ColNew To ColNew + ColAdjMax - 1
                If Cells(R, C) IsNot Nothing Then AniNon_SetHitRuleThisHit(SpriteID, Cells(R, C).SpriteID)
            Next
        Next
        CellsTake(RowNew, ColNew)
        SpriteDraw(RowNew, ColNew)
    End Sub

    ''' <summary>
    ''' Rubs out ThisSprite at Row, Col and frees the cells that it holds.
    ''' </summary>
    Public Sub Sprite_Unpaint(ByVal Row As Short, ByVal Col As Short)
        Stypes(ThisSprite.Type).LayersMisc_Get()
        For R As Short = Row To Row + RowAdjMax - 1
            For C As Short = Col To Col + ColAdjMax - 1
                If AniNon_OutOfBounds(R, C) Then Continue For
                If Cells(R, C) IsNot Nothing AndAlso Cells(R, C).SpriteID = SpriteID Then Cells(R, C) = Nothing
                If Not WithinMargin(R, C) Then Painter.DrawZap(R, C)
            Next
        Next
    End Sub

    Private Sub CellsTake(ByVal Row As Short, ByVal Col As Short)
        ThisStype.LayersMisc_Get()
        For R As Short = Row To Row + RowAdjMax - 1
            For C As Short = Col To Col + ColAdjMax - 1
                If Not AniNon_OutOfBounds(R, C) AndAlso Cells(R, C) Is Nothing Then Cells(R, C) = New Block(SpriteID)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The margins keep their paint: a sprite with a cell in them is not drawn.
    ''' </summary>
    Private Sub SpriteDraw(ByVal Row As Short, ByVal Col As Short)
        If WithinMargin(Row, Col) Or WithinMargin(Row + RowAdjMax - 1, Col + ColAdjMax - 1) Then Exit Sub
        Painter.Sprite(Row, Col)
    End Sub
End Class
