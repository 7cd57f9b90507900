''' <summary>
''' Describes one kind of sprite: its type and group, points, minimum row, margin flag, and a table
''' of up to four drawing layers of six numbers each. The constructor sets the scalar values, and
''' LayerItem_Put and LayersMisc_Put fill the layer table and sizes afterwards. Layer_Get and
''' LayersMisc_Get copy those values into variables held outside the class, so a caller reads a
''' layer by calling Layer_Get and then using those variables.
''' </summary>
Public Class Stype

    Private Typeval As Short
    Private Groupval As Short
    Private Pointsval As Short
    Private MinRowval As Short
    Private ColWidthval As Short
    ''' <summary>
    ''' RowWidth has no property; it leaves the class only through LayersMisc_Get.
    ''' </summary>
    Private RowWidthval As Short

    Private ExtraMarginval As Boolean
    Private NoOfLayersval As Short
    ''' <summary>
    ''' Bounds are 0 to 3 for the layer and 0 to 5 for the item, indexed by the K_Pic constants;
    ''' every entry is 0 until LayerItem_Put sets it.
    ''' </summary>
    Private Layersval(3, 5) As Short '4 * 6

    'constants defining layer info col index
    Private Const K_PicD As Short = 0
    Private Const K_PicC As Short = 1
    Private Const K_PicW As Short = 2
    Private Const K_PicH As Short = 3
    Private Const K_PicRO As Short = 4
    Private Const K_PicCO As Short = 5

    'Type-=------------------------------------------------------------------------------------------------
    Public Property Type() As Short
        Get
            Return Typeval
        End Get
        Set(ByVal Value As Short)
            Typeval = Value
        End Set
    End Property

    'Group-=------------------------------------------------------------------------------------------------    
    Public Property Group() As Short
        Get
            Return Groupval
        End Get
        Set(ByVal Value As Short)
            Groupval = Value
        End Set
    End Property

    'Points-=------------------------------------------------------------------------------------------------
    Public Property Points() As Short
        Get
            Return Pointsval
        End Get
        Set(ByVal Value As Short)
            Pointsval = Value
        End Set
    End Property
    'ColWidth
    Public Property ColWidth() As Short
        Get
            Return ColWidthval
        End Get
        Set(ByVal Value As Short)
            ColWidthval = Value
        End Set
    End Property
    'MinRow-=------------------------------------------------------------------------------------------------
    Public Property MinRow() As Short
        Get
            Return MinRowval
        End Get
        Set(ByVal Value As Short)
            MinRowval = Value
        End Set
    End Property

    'ExtraMargin-=------------------------------------------------------------------------------------------------
    Public Property ExtraMargin() As Boolean
        Get
            Return ExtraMarginval
        End Get
        Set(ByVal Value As Boolean)
            ExtraMarginval = Value
        End Set
    End Property

    'NoOfLayers-=------------------------------------------------------------------------------------------------
    Public Property NoOfLayers() As Short
        Get
            Return NoOfLayersval
        End Get
        Set(ByVal Value As Short)
            NoOfLayersval = Value
        End Set
    End Property

    'misc first layer items (Width and Dcodes)-=------------------------------------------------------------------------------------------------
    Public ReadOnly Property FirstColor() As Short

        Get
            ' Reads layer 0, so a type whose first layer was never stored returns 0.
            Return Layersval(0, K_PicC)
        End Get

    End Property
    Public ReadOnly Property FirstDrawCode() As Short

        Get
            Return Layersval(0, K_PicD)
        End Get

    End Property

    '----------------------------------------------------------------------------------
    Public Sub New(ByVal Type As Short, ByVal Group As Short, ByVal Points As Short, ByVal MinRow As Short, ByVal ExtraMargin As Boolean)
        Typeval = Type
        Groupval = Group
        Pointsval = Points
        MinRowval = MinRow
        ExtraMarginval = ExtraMargin
    End Sub

    'layer item put (there can be a maximum of 4 layers) int only----------------------------------------------------------------------------------
    Public Sub LayerItem_Put(ByVal LayerNo As Short, ByVal InfoN As Short, ByVal LayerInfo As Short)
        ' LayerNo outside 0 to 3 or InfoN outside 0 to 5 throws IndexOutOfRangeException; e.g.
        ' LayerNo 2 with InfoN 1 (K_PicC) sets the color of the third layer.
        Layersval(LayerNo, InfoN) = LayerInfo
    End Sub

    'layers misc put (number of layers and margins)----------------------------------------------------------------------------------
    Public Sub LayersMisc_Put(ByVal NoOfLayers As Short, ByVal RowWidth As Short, ByVal ColWidth As Short)
        NoOfLayersval = NoOfLayers
        RowWidthval = RowWidth
        ColWidthval = ColWidth
    End Sub

    'layers misc get (number of layers and margins)----------------------------------------------------------------------------------
    Public Sub LayersMisc_Get()
        NoOfLayers = NoOfLayersval
        ' RowAdjMax and ColAdjMax live outside this class, so they hold the sizes of whichever
        ' type called this last.
        RowAdjMax = RowWidthval
        ColAdjMax = ColWidthval
    End Sub

    'load the public variables for the sprite we are DOC for
    Public Sub Layer_Get(ByVal LayerNo As Short)
        ' Each call overwrites all six layer variables, so one layer must be used before the next
        ' is fetched.
        LayerDrawCode = Layersval(LayerNo, K_PicD)
        LayerColorCode = Layersval(LayerNo, K_PicC)
        LayerColWidth = Layersval(LayerNo, K_PicW)
        LayerRowHeight = Layersval(LayerNo, K_PicH)
        LayerRowOffset = Layersval(LayerNo, K_PicRO)
        LayerColOffset = Layersval(LayerNo, K_PicCO)
    End Sub

End Class
