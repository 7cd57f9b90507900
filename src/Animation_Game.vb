' Runs the game's scripted sprites: UFO arrivals, bombs dropped from UFOs, debris after a hit, a
' fireworks display, and the gun and house bases with their damage images. Each routine creates
' sprites through AniDo_Sprite_New and Gmatrix.Sprite_Create and works on the shared ThisSprite,
' SpriteID, Row and Col, so the lines after a create call act on the new sprite. Fireworks advance
' one phase per call of Ani_Game_FireWorksRun. Bases are BaseObject instances whose Tag counts
' hits and picks the image shown, until Image4Tag marks a base dead with -99 and Ani_Game_BaseHit
' removes it.
Option Explicit On
Imports System.Math
Module Animation_Game
  ''' <summary>
  ''' Fireworks state: 0 launch, 1 rocket rising, 2 burst, 3 and above moving sparks, where it also
  ''' counts extra sparks up to 40.
  ''' </summary>
  Public FirePhase As Short
  ''' <summary>
  ''' RowP/ColP hold the position of the last bomb dropped, used to keep the next bomb at least 3
  ''' columns away.
  ''' </summary>
  Private RowP As Short
  Private ColP As Short
  ''' <summary>
  ''' ID of the rising rocket sprite, polled in phase 1 to see when it has gone.
  ''' </summary>
  Private FireWorkID As Short
  ''' <summary>
  ''' Set during a phase 3+ pass if any group 3 sprite is still alive; False ends the display.
  ''' </summary>
  Private FireBangs As Boolean
  Public Const B_Gun1 As Short = 1
  Public Const B_Gun2 As Short = 2
  Public Const B_Gun3 As Short = 3
  Public Const B_HouseA As Short = 4
  Public Const B_HouseB As Short = 5
  ''' <summary>
  ''' RowR/ColR hold the last rocket position, which is the burst centre for every spark launched.
  ''' </summary>
  Private RowR As Short
  Private ColR As Short
  ''' <summary>
  ''' Currently selected gun, with 0 meaning none yet; lets AniGame_GunUpdate restore the previous
  ''' gun's normal image.
  ''' </summary>
  Private OldBaseID As Short = 0

  '--------------------UFO------------------------
  Sub UFO_Launch()
    ' No new UFO when the sprite table is full or the live count of group 1 already meets this
    ' level's UFO quota.
    If NoOfSprites >= NoOfSpritesMax Then Exit Sub
    If LiveGroups(1) >= LevUFOs(Level) Then Exit Sub

    Type = SelectUFOtype()
    Row = C_Random(14, 30)
    ' The random pick sets entry side and direction: 1 enters at column 34 heading left, 2 at
    ' column 5 heading right, 3–6 from the left and 7–10 from the right, both of these also
    ' changing row by -1 per move.
    Select Case C_Random(1, Level)
      Case 1 : Col = 34 : RowInc = 0 : ColInc = -1
      Case 2 : Col = 5 : RowInc = 0 : ColInc = 1
      Case 3 To 6 : Col = 5 : RowInc = -1 : ColInc = 1
      Case 7 To 10 : Col = 34 : RowInc = -1 : ColInc = -1
    End Select
    AniDo_Sprite_New(Type, Row, Col, RowInc, ColInc, False)
    Gmatrix.Sprite_Create(Row, Col)
  End Sub

  ''' <summary>
  ''' Fills the level's quota of type 3 first, then type 2, then falls back to type 1; e.g. with one
  ''' type 3 allowed and one alive, the next pick is 2 if type 2 is under its quota.
  ''' </summary>
  Private Function SelectUFOtype() As Short
    If LiveTypes(3) < LevUFO3(Level) Then Return 3
    If LiveTypes(2) < LevUFO2(Level) Then Return 2
    Return 1
  End Function

  '..no of times per run that this sub is called. Must be same as no of morphs!!
  Sub AniGame_BombLaunch2()
    ' At most one bomb per UFO at a time, and then only when C_Random(0, 1) returns 0.
    If ThisSprite.BombLive Then Exit Sub
    If C_Random(0, 1) > 0 Then Exit Sub
    AniGame_BombGo()
  End Sub

  ''' <summary>
  ''' Unlike BombLaunch2 this tries on every call; AniGame_BombGo still applies its limits.
  ''' </summary>
  Sub AniGame_BombLaunch3()
    AniGame_BombGo()
  End Sub

  Private Sub AniGame_BombGo()
    Dim BombID As Short

    ' Checks the sprite cap and this level's limit on live bombs (group 4).
    If NoOfSprites > NoOfSpritesMax Then Exit Sub
    If LiveGroups(4) >= LevBomb(Level) Then Exit Sub

    ' Rows count upward (bases on row 3, UFOs from row 14), so the bomb starts 4 rows under the
    ' UFO and one column right, and falls with RowInc -1.
    Row = ThisSprite.Row - 4 : Col = ThisSprite.Col + 1
    Select Case Col
      ' Example: a last bomb at column 20 rejects columns 18 to 22; 23 is allowed.
      Case ColP - 2 To ColP + 2 : Exit Sub 'Bomb too close to an earlier one
      Case Else
    End Select
    If Not InDrawArea(Row, Col) Then Exit Sub 'but pref drops in drawing area

    Com_Sound(K_Soundbombdrop)
    ' Recorded only for bombs that pass every check, so rejected attempts don't shift the spacing
    ' rule.
    RowP = Row : ColP = Col
    ThisSprite.BombLive = True
    ' SpriteID still names the UFO here; after AniDo_Sprite_New, ThisSprite is the bomb, whose
    ' Origin links back to it.
    BombID = SpriteID
    AniDo_Sprite_New(9, Row, Col, -1, 0, False) : ThisSprite.Origin = BombID
    Gmatrix.Sprite_Create(Row, Col)
  End Sub

  Sub AniGame_Bang_Launch(ByVal Row As Short, ByVal Col As Short)
    ' The hit sprite's HitRule sets how many debris pieces fly: 1 gives one, 4 gives all four;
    ' e.g. 2 launches the two upper pieces with 2 moves each, while the lower two get 3 moves.
    Dim HitRule As Short = ThisSprite.HitRule
    Bang_Launch1(Row - 1, Col - 1, 5, 2) '(out) TL Top left
    If HitRule < 2 Then Exit Sub
    Bang_Launch1(Row - 1, Col + 1, 6, 2) '(out) TR Top Rgt
    If HitRule < 3 Then Exit Sub
    Bang_Launch1(Row + 1, Col - 1, 7, 3) '(out) BL Bot Lft
    If HitRule < 4 Then Exit Sub
    Bang_Launch1(Row + 1, Col + 1, 8, 3) '(out) BR Bot Rgt
  End Sub

  Private Sub Bang_Launch1(ByVal Row As Short, ByVal Col As Short,
                        ByVal Type As Short, ByVal Moves As Short)
    ' Each piece gets a random diagonal direction and a short life in NoOfMoves.
    AniDo_Sprite_New(Type, Row, Col, C_RandomSign(), C_RandomSign(), False)
    ThisSprite.NoOfMoves = Moves
    Gmatrix.Sprite_Create(Row, Col)
  End Sub

  '-------------------------FireWorks----------------------------------

  Sub Ani_Game_FireWorksRun()
    Select Case FirePhase
      Case 0
        ' The rocket starts at row 7, column 19 and rises one row per move; NoOfMoves 33 - 7 - 9 =
        ' 17 limits its climb.
        RowR = 7 : ColR = 19
        AniDo_Sprite_New(10, RowR, ColR, 1, 0, False)
        ThisSprite.NoOfMoves = 33 - RowR - 9 '9 = 3 boxes for fire & 6 for exploding bang
        FireWorkID = SpriteID
        Gmatrix.Sprite_Create(RowR, ColR)
        FirePhase += 1

      Case 1                                'Firework steadily moving
        ' AniDo_Move works on ThisSprite, ThisStype and ThisBlock, so all three are loaded from
        ' the rocket first.
        ThisSprite = Sprites(FireWorkID)
        ThisStype = Stypes(ThisSprite.Type)
        Row = ThisSprite.Row : Col = ThisSprite.Col
        ThisBlock = Gmatrix(Row, Col)
        ' The position before the move is kept, so the burst centres where the rocket was last
        ' seen.
        RowR = Row : ColR = Col
        AniDo_Move(Row, Col)
        ' The rocket's slot becomes Nothing once it is gone; the burst phase then follows on the
        ' next call.
        If Sprites(FireWorkID) Is Nothing Then FirePhase += 1 : Com_Sound(K_SoundExplode)

      Case 2
        ' Eight sparks, one per neighbouring cell, each moving outward with its offset as its
        ' direction and living 8 moves; types 5 to 8 repeat.
        FireBang_Launch(-1, -1, 5)
        FireBang_Launch(-1, 0, 6)
        FireBang_Launch(-1, 1, 7)
        FireBang_Launch(1, -1, 8)
        FireBang_Launch(1, 0, 5)
        FireBang_Launch(1, 1, 6)
        FireBang_Launch(0, -1, 7)
        FireBang_Launch(0, 1, 8)
        FirePhase += 1

      Case Else
        FireBangs = False
        ' Each call moves every group 3 sprite once, and FireBangs records whether any remained.
        For ID As Short = 1 To SpritesMax
          ' Leaving early keeps FirePhase, so the next call starts this pass again.
          If ExitTimer Then Exit Sub
          SpriteID = ID
          If Sprites(SpriteID) Is Nothing Then Continue For
          If Not Sprites(SpriteID).Group = 3 Then Continue For
          FireBangs = True
          ThisSprite = Sprites(SpriteID)
          ThisStype = Stypes(ThisSprite.Type)
          Row = ThisSprite.Row : Col = ThisSprite.Col
          ThisBlock = Gmatrix(Row, Col)
          AniDo_Move(Row, Col)
          ' A spark with 4 moves left spawns another from the burst centre with the same direction
          ' and type; FirePhase climbing from 3 to 40 caps this at 37 extra sparks.
          If FirePhase < 40 AndAlso ThisSprite.NoOfMoves = 4 Then
            FireBang_Launch(ThisSprite.RowInc, ThisSprite.ColInc, ThisSprite.Type)
            FirePhase += 1
          End If
        Next
        ' With no group 3 sprite left the display ends, the info box is hidden and the run is
        ' released.
        If Not FireBangs Then
          FireWorks = False
          Frm_UFO.Pan_InfoBox.Visible = False : Frm_UFO.Refresh()
          RunStop = False
        End If
    End Select
  End Sub

  Private Sub FireBang_Launch(ByVal R As Short, ByVal C As Short, ByVal Type As Short)
    ' The offset R, C both places the spark next to RowR, ColR and becomes its per-move direction.
    AniDo_Sprite_New(Type, RowR + R, ColR + C, R, C, False)
    ThisSprite.NoOfMoves = 8
    Gmatrix.Sprite_Create(RowR + R, ColR + C)
  End Sub
  '-----------------------Bases---------------------------------
  Sub Ani_Game_BasesCreate()
    ' Guns use sprite type 11 and houses types 12 and 13; image set 1 is the normal look and set 2
    ' marks the selected gun.
    PopP(B_Gun1, 11, Frm_UFO.Gun1)
    PopB(B_Gun1, 1, My.Resources.GunBrownB1, My.Resources.GunBrownB2,
         My.Resources.GunBrownB3, Nothing, Nothing)
    PopB(B_Gun1, 2, My.Resources.GunRedB1, My.Resources.GunRedB2,
         My.Resources.GunRedB3, Nothing, Nothing)
    PopP(B_Gun2, 11, Frm_UFO.Gun2)
    ' Guns 2 and 3 take gun 1's image array object and count, so all guns show the same images.
    Bases(B_Gun2).ImageArray = Bases(B_Gun1).ImageArray
    Bases(B_Gun2).NoOfImages = Bases(B_Gun1).NoOfImages
    PopP(B_Gun3, 11, Frm_UFO.Gun3)
    Bases(B_Gun3).ImageArray = Bases(B_Gun1).ImageArray
    Bases(B_Gun3).NoOfImages = Bases(B_Gun1).NoOfImages

    PopP(B_HouseA, 12, Frm_UFO.House1)
    PopB(B_HouseA, 1, My.Resources.HouseA1, My.Resources.HouseA2,
         My.Resources.HouseA3, My.Resources.HouseA4, My.Resources.HouseA5)
    PopP(B_HouseB, 13, Frm_UFO.House2)
    PopB(B_HouseB, 1, My.Resources.HouseB1, My.Resources.HouseB2,
         My.Resources.HouseB3, My.Resources.HouseB4, My.Resources.HouseB5)

    GunsLeft = 3 : HousesLeft = 2
  End Sub

  Private Sub PopP(ByVal BaseID As Short, ByVal Type As Short,
                ByVal Base As PictureBox)
    ' Bases sit on row 3 at the column under their PictureBox; CInt rounds the Left/BlockSize
    ' quotient to the nearest whole number.
    Row = 3 : Col = CInt(Base.Left / BlockSize)
    AniDo_Sprite_New(Type, Row, Col, 0, 0, False)
    ' BaseObject's Type is set to the BaseID, and the sprite's BaseID ties hits back to this
    ' entry.
    Bases(BaseID) = New BaseObject(BaseID, Base)
    ThisSprite.BaseID = BaseID
    Gmatrix.Sprite_Create(Row, Col)
  End Sub

  ''' <summary>
  ''' Loads one image set of a base. Nothing is skipped, so NoOfImages counts the real images.
  ''' </summary>
  Private Sub PopB(ByVal BaseID As Short, ByVal ImageSet As Short,
                ByVal ParamArray Images() As Bitmap)
    ' ImageNo is 1-based to match Tag values, while the ParamArray is 0-based.
    For ImageNo As Short = 1 To Images.Length
      Bases(BaseID)(ImageSet, ImageNo) = Images(ImageNo - 1)
    Next
  End Sub

  Sub Ani_Game_BaseHit()
    ' A gun (3 images) starts with Tag 1: hit one shows image 2, hit two reaches 3, which
    ' Image4Tag turns into -99, so the check below removes it and GunsLeft drops. Houses (5
    ' images) take four hits.
    ThisSprite.Hit = False
    BaseID = ThisSprite.BaseID
    Bases(BaseID).Tag += 1
    Select Case BaseID
      Case B_Gun1 To B_Gun3 : AniGame_GunUpdate(BaseID, False)
        If Bases(BaseID).Tag < 0 Then GunsLeft -= 1 : AniDo_Sprite_UnPaintKill()
      Case B_HouseA To B_HouseB : AniGame_HouseUpdate(BaseID)
        If Bases(BaseID).Tag < 0 Then HousesLeft -= 1 : AniDo_Sprite_UnPaintKill()
    End Select
  End Sub

  Sub AniGame_HouseUpdate(ByVal BaseID As Short)
    If Bases(BaseID).Tag < 1 Then Exit Sub 'Wonder how that can happen!
    ' Shows image set 1 at the current Tag.
    Bases(BaseID).Pbox.Image = Bases(BaseID).Image4Tag(1)
  End Sub

  Sub AniGame_GunUpdate(ByVal BaseID As Short, ByVal SelectIt As Boolean)
    ThisBase = Bases(BaseID)
    ' A dead gun (Tag below 1) shows its last image from set 1.
    If ThisBase.Tag < 1 Then ThisBase.Pbox.Image = ThisBase.Image4Tag(1) : Exit Sub
    If SelectIt Then
      ThisBase.Pbox.Image = ThisBase.Image4Tag(2)
      ' GunCol and GunRow give the selected gun's grid cell, with the row flipped from the form's
      ' downward Top to the grid's upward rows.
      GunCol = CInt(ThisBase.Pbox.Left / BlockSize)
      GunRow = CInt(40 - (ThisBase.Pbox.Top / BlockSize) - 4)
      If BaseID = OldBaseID Then Exit Sub
      ' The previously selected gun returns to set 1 only if still alive, so a dead gun keeps its
      ' last image.
      If OldBaseID > 0 Then If Bases(OldBaseID).Tag > 0 Then Bases(OldBaseID).Pbox.Image = Bases(OldBaseID).Image4Tag(1)
      OldBaseID = BaseID
    Else
      ' After a hit, the selected gun keeps the set 2 look at its new damage level.
      If BaseID = OldBaseID Then ThisBase.Pbox.Image = ThisBase.Image4Tag(2) : Exit Sub
      ThisBase.Pbox.Image = ThisBase.Image4Tag(1)
    End If
  End Sub

End Module

''' <summary>
''' Holds one base's PictureBox, two image sets of up to five damage images, and Tag, the hit state
''' that chooses which image is shown.
''' </summary>
Public Class BaseObject
  Private PboxVal As PictureBox
  Private TypeVal As Short
  ''' <summary>
  ''' Values 1 to NoOfImages select an image; -99 marks the base as dead.
  ''' </summary>
  Private TagVal As Short = 1
  ''' <summary>
  ''' Bounds are 0..2 and 0..5; only indexes from 1 are filled here.
  ''' </summary>
  Private ImagesVal(2, 5) As Bitmap '3 x 6
  Private NoOfImagesVal As Short '6

  Public Property NoOfImages() As Short
    Set(ByVal value As Short)
      NoOfImagesVal = value
    End Set
    Get
      Return NoOfImagesVal
    End Get
  End Property
  Public Property Type() As Short
    Set(ByVal value As Short)
      TypeVal = value
    End Set
    Get
      Return TypeVal
    End Get
  End Property
  ''' <summary>
  ''' Untyped; set and get pass the array object itself, which is how guns share images.
  ''' </summary>
  Public Property ImageArray()
    Set(ByVal value)
      ImagesVal = value
    End Set
    Get
      Return ImagesVal
    End Get
  End Property
  Default Public Property Image(ByVal ImageSet As Short, ByVal ImageNo As Short) As Bitmap
    Set(ByVal value As Bitmap)
      ' Nothing is ignored, so neither the image nor the count changes.
      If value Is Nothing Then Exit Property
      ImagesVal(ImageSet, ImageNo) = value
      ' The count follows the highest image number stored.
      If NoOfImagesVal < ImageNo Then NoOfImagesVal = ImageNo
    End Set
    Get
      Return ImagesVal(ImageSet, ImageNo)
    End Get
  End Property
  Public Property Pbox() As PictureBox
    Set(ByVal value As PictureBox)
      PboxVal = value
    End Set
    Get
      Return PboxVal
    End Get
  End Property
  Public Property Tag() As Short
    Set(ByVal value As Short)
      TagVal = value
    End Set
    Get
      Return TagVal
    End Get
  End Property
  '------------------------------------------------------
  Public Sub New(ByVal ID As Short, ByVal BaseOb As PictureBox)
    PboxVal = BaseOb : TypeVal = ID
  End Sub

  Public Sub zImagePut(ByVal ImageSet As Short, ByVal ImageNo As Short,
                      ByVal Image As Bitmap)
    ' Unlike the indexer, this stores Nothing too and still raises the count.
    ImagesVal(ImageSet, ImageNo) = Image
    If NoOfImages < ImageNo Then NoOfImages = ImageNo
  End Sub

  Public Function Image4Tag(ByVal ImageSet As Short) As Bitmap
    ' Case order matters: reaching the last image is tested before Is > 0, returns that image and
    ' sets Bases(BaseID).Tag, indexed by the shared BaseID, to -99.
    Select Case TagVal
      Case NoOfImagesVal : Bases(BaseID).Tag = -99 : Return ImagesVal(ImageSet, NoOfImagesVal)
      Case Is > 0 : Return ImagesVal(ImageSet, TagVal)
      Case Else : Return ImagesVal(ImageSet, NoOfImagesVal) 'ie dead (-99)
    End Select
  End Function

  Public Function AllInfo_Get() As String
    ' Only the hit state is saved; AllInfo_Put restores it, and CShort throws on text that isn't a
    ' number in Short range.
    Return CStr(TagVal)
  End Function

  Public Sub AllInfo_Put(ByVal CSV As String)
    TagVal = CShort(CSV)
  End Sub
End Class
