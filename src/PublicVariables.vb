Module PublicVariables

    Public Const BlockSize = 20
    Public Const MatrixMinR As Short = 3 'rows
    Public Const MatrixMinC As Short = 5 'columns
    Public Const MatrixMaxC As Short = 35
    Public Const MatrixMaxR As Short = 33
    Public Const MatrixMaxCplus As Short = 40
    Public Const MatrixMaxRplus As Short = 36 'implement the outer border and margins

    Public Const NoOfSpritesMax As Short = 12

    Public NoOfSprites As Short = 0 'say

    Public Row As Short 'Misc variables
    Public Col As Short
    Public RowInc As Short
    Public ColInc As Short
    Public UseFract As Boolean

    Public RowFract As Short 'Guess
    Public ColFract As Short

    Public Type As Short
    Public Group As Short
    Public Origin As Short

    Public NoOfUFOforLevel As Short
    Public GunRow As Short
    Public GunCol As Short
    Public GunsLeft As Short
    Public HousesLeft As Short

    Public FireWorks As Boolean = False

    Public PanGame As PictureBox 'where the action will be posted (UFObase form) - can put in here
    Public PanColor As Color 'its colour

    Public Gmatrix As Grid

    Public ThisBlock As Block

    Public ThisSprite As Sprite

    Public ThisStype As Stype

    Public ThisBase As BaseObject

    Public SpritesMax As Short = 40
    Public TypesGroupsMax As Short = 15
    Public BasesMax As Short = 6


    Public HitRules(9, 9) As Short ' group, type = value of other hit rule


    '2006----------------------New stuff---------------------------------
    Public Colors() As Color = {Color.Black, Color.Blue, Color.Green, Color.Red, _
     Color.Purple, Color.WhiteSmoke, Color.Brown, Color.DeepSkyBlue}

    Public LiveTypes(TypesGroupsMax) As Short
    Public LiveGroups(TypesGroupsMax) As Short ' reduce these depending on typeinfo
    Public Sprites(SpritesMax) As Sprite
    Public Stypes(TypesGroupsMax) As Stype

    Public SpriteID As Short = 0 'currently used

    Public Bases(BasesMax) As BaseObject
    Public BaseID As Short = 0 'currently used

    Public Trackit As Boolean = False 'this is a development variable 2010

    'constants defining layer info col index
    Public Const K_PicD As Short = 0
    Public Const K_PicC As Short = 1
    Public Const K_PicW As Short = 2
    Public Const K_PicH As Short = 3
    Public Const K_PicRO As Short = 4
    Public Const K_PicCO As Short = 5

    'constants defining the type info index values
    'catered for in StypePut and Get
    Public Const K_RowAdjMax As Short = 7
    Public Const K_ColAdjMax As Short = 8

    Public Const K_MinR As Short = 0 '1st generally set the bottom of the sprite to row 0
    Public Const K_HitP As Short = 1
    Public Const K_Margin As Short = 2
    Public Const K_Group As Short = 3

    'Sprite
    'constants defining Paintmode
    Public Const K_PaintEllipse As Integer = 1
    Public Const K_PaintSmallBlob As Integer = 2
    Public Const K_PaintBlob As Integer = 3


    'Layering system needs a long type draw command. These could be split to form a full 'chunk'
    'at runtime. ie drawlayer(long R, long C, ByRef MyBrush As SolidBrush, ByVal MyRect As Rectangle, short ToDo)
    Public LayerColWidth As Short
    Public LayerRowHeight As Short
    Public LayerDrawCode As Short
    Public LayerColorCode As Short
    Public LayerRowOffset As Short
    Public LayerColOffset As Short

    Public RowAdjMax As Short  'the whole 1 block gap margin around object. This is derived from the layering info
    Public ColAdjMax As Short

End Module
