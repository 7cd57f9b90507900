''' <summary>
''' Holds the state of one moving game object: its type and group, grid position, per-move
''' increments, an optional finer position scaled by 100, and hit and bomb flags. The constructor
''' fills the position fields and copies the group from the shared Stypes table, so that table must
''' be loaded before any sprite with a nonzero ID is built. AllInfo_Get and AllInfo_Put turn every
''' field except the ID into one comma-separated line and back, and both must keep the same field
''' order.
''' </summary>
Public Class Sprite


    ''' <summary>
    ''' ID is neither written by AllInfo_Get nor read by AllInfo_Put, so a sprite keeps its ID when
    ''' its other state is reloaded from a CSV line.
    ''' </summary>
    Private IDval As Short 'unique sprite ID

    Private Typeval As Short 'could take CSV or this could be just the type
    Private Groupval As Short
    Private BaseIDval As Short = 0 'unique ID for base
    Private BaseNumberVal As Short ' for multiple bases
    Private UseFractVal As Boolean = False 'whether to use fractionalisation
    Private Rowval As Short 'and position (CSV cater)
    Private Colval As Short
    ''' <summary>
    ''' The constructor leaves this at 99; only NoOfMoves or AllInfo_Put change it.
    ''' </summary>
    Private Movesval As Short = 99 'and how often to move
    Private Hitval As Boolean = False
    Private HitRuleval As Short 'this compared with the matching sprite
    Private OriginV As Short
    Private BombLiveV As Boolean = False 'set false after launching 1st bomb and true after hit
    ''' <summary>
    ''' The fractional position and increment fields are Short while their properties take and
    ''' return Single, so a value set through RowFract, ColFract, RowInc or ColInc is rounded to a
    ''' whole number when stored.
    ''' </summary>
    Private RowFractVal As Short = 0
    Private ColFractVal As Short = 0
    Private ColIncVal As Short = 0
    Private RowIncVal As Short = 0 'Rowmove

    'ID----------------------------------------------------------------------------------------------
    Public Property ID() As Short
        Get
            Return IDval
        End Get
        Set(ByVal Value As Short)
            IDval = Value
        End Set
    End Property

    'Type----------------------------------------------------------------------------------------------
    Public Property Type() As Short
        Get
            Return Typeval
        End Get
        Set(ByVal Value As Short)
            Typeval = Value
        End Set
    End Property


    'Group----------------------------------------------------------------------------------------------
    Public Property Group() As Short
        Get
            Return Groupval
        End Get
        Set(ByVal Value As Short)
            Groupval = Value
        End Set
    End Property

    'BaseID----------------------------------------------------------------------------------------------
    Public Property BaseID() As Short
        Get
            Return BaseIDval
        End Get
        Set(ByVal Value As Short)
            BaseIDval = Value
        End Set
    End Property

    'BaseNumber----------------------------------------------------------------------------------------------
    Public Property BaseNumber() As Short
        Get
            Return BaseNumberVal
        End Get
        Set(ByVal Value As Short)
            BaseNumberVal = Value
        End Set
    End Property

    'whether to use fractions ----------------------------------------------------------------------------------------------
    Public Property UseFract() As Boolean 'whether to use fraction
        Get
            Return UseFractVal
        End Get
        Set(ByVal Value As Boolean)
            UseFractVal = Value
        End Set
    End Property

    'number of loops needed to make a real move----------------------------------------------------------------------------------------------
    Public Property NoOfMoves() As Short
        Get
            Return Movesval
        End Get
        Set(ByVal Value As Short)
            Movesval = Value
        End Set
    End Property

    'Row in terms of matrix position----------------------------------------------------------------------------------------------
    Public Property Row() As Short
        Get
            Return Rowval
        End Get
        Set(ByVal Value As Short)
            Rowval = Value
        End Set
    End Property

    'Col in terms of matrix position----------------------------------------------------------------------------------------------
    Public Property Col() As Short
        Get
            Return Colval
        End Get
        Set(ByVal Value As Short)
            Colval = Value
        End Set
    End Property

    'RowFract in terms of matrix position----------------------------------------------------------------------------------------------
    Public Property RowFract() As Single
        Get
            Return RowFractVal
        End Get
        Set(ByVal Value As Single)
            RowFractVal = Value
        End Set
    End Property

    'ColFract in terms of matrix position----------------------------------------------------------------------------------------------
    Public Property ColFract() As Single
        Get
            Return ColFractVal
        End Get
        Set(ByVal Value As Single)
            ColFractVal = Value
        End Set
    End Property

    'Col increment in terms of matrix movement----------------------------------------------------------------------------------------------
    Public Property ColInc() As Single
        Get
            Return ColIncVal
        End Get
        Set(ByVal Value As Single)
            ColIncVal = Value
        End Set
    End Property

    'Row increment in terms of matrix movement----------------------------------------------------------------------------------------------
    Public Property RowInc() As Single
        Get
            Return RowIncVal
        End Get
        Set(ByVal Value As Single)
            RowIncVal = Value
        End Set
    End Property

    'Origin----------------------------------------------------------------------------------------------
    Public Property Origin() As Short
        Get
            Return OriginV
        End Get
        Set(ByVal Value As Short)
            OriginV = Value
        End Set
    End Property

    'HitRule----------------------------------------------------------------------------------------------
    Public Property HitRule() As Short
        Get
            Return HitRuleval
        End Get
        Set(ByVal Value As Short)
            HitRuleval = Value
        End Set
    End Property

    'BombLive----------------------------------------------------------------------------------------------
    Public Property BombLive() As Boolean
        Get
            Return BombLiveV
        End Get
        Set(ByVal Value As Boolean)
            BombLiveV = Value
        End Set
    End Property

    'Hit----------------------------------------------------------------------------------------------
    Public Property Hit() As Boolean
        Get
            Return Hitval
        End Get
        Set(ByVal Value As Boolean)
            Hitval = Value
        End Set
    End Property

    '------------------------------------------------------------------------------
    Public Sub New(ByVal ID As Short, ByVal Type As Short, ByVal Row As Short, ByVal Col As Short, ByVal RowInc As Short, ByVal ColInc As Short, Optional ByVal UseFract As Boolean = False)
        IDval = ID
        Typeval = Type
        ' ID and Type are stored before this exit, so an ID of 0 gives a placeholder with only
        ' those two set; other fields keep their defaults and no Stypes lookup is made.
        If ID = 0 Then Exit Sub
        RowIncVal = RowInc
        ColIncVal = ColInc
        UseFractVal = UseFract
        Rowval = Row
        Colval = Col
        If UseFract Then
            ' The fine position is the grid position times 100, e.g. Row 3 and Col 7 give RowFract
            ' 300 and ColFract 700; a row or column above 327 exceeds the Short range of these
            ' fields.
            RowFractVal = Row * 100
            ColFractVal = Col * 100
        End If
        ' Group is not a parameter; Stypes(Type) must exist for the given Type or this lookup
        ' fails.
        Groupval = Stypes(Type).Group
    End Sub

    Public Function AllInfo_Get() As String
        ' Sixteen fields in fixed order, Type first and Origin last, with ColInc before RowInc;
        ' Booleans come out as True or False. E.g. type 3, group 1, row 5, col 7, ColInc 1, no
        ' fractions gives 3,1,0,0,5,7,99,False,0,0,1,0,False,0,False,0.
        AllInfo_Get = Typeval & "," & Groupval & "," _
         & BaseIDval & "," & BaseNumberVal & "," & Rowval & "," _
         & Colval & "," & Movesval & "," & BombLiveV & "," _
         & RowFractVal & "," & ColFractVal & "," & ColIncVal & _
         "," & RowIncVal & "," & Hitval & "," & HitRuleval & "," _
         & UseFractVal & "," & OriginV

    End Function

    Public Sub AllInfo_Put(ByVal CSV As String)
        Dim CSV2() As String
        ' Each field is converted implicitly on assignment, so text that doesn't fit its field
        ' type throws; fields are set one by one, so a failure leaves the earlier ones already
        ' changed. A line with fewer than sixteen fields throws at the first missing index, and
        ' extra fields are ignored.
        CSV2 = Split(CSV, ",")
        Typeval = CSV2(0)
        Groupval = CSV2(1)
        BaseIDval = CSV2(2)
        BaseNumberVal = CSV2(3)
        Rowval = CSV2(4)
        Colval = CSV2(5)
        Movesval = CSV2(6)
        BombLiveV = CSV2(7)
        RowFractVal = CSV2(8)
        ColFractVal = CSV2(9)
        ColIncVal = CSV2(10)
        RowIncVal = CSV2(11)
        Hitval = CSV2(12)
        HitRuleval = CSV2(13)
        UseFractVal = CSV2(14)
        OriginV = CSV2(15)
    End Sub

End Class
