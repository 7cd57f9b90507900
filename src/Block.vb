''' <summary>
''' Holds the sprite ID passed at construction and a MarkedForDeletion flag that starts False, both
''' read and written through plain properties, so code can tie an object to a sprite and flag it for
''' removal.
''' </summary>
Public Class Block
    Private DeleteVal As Boolean = False
    Private NoOfMovesVal As Short = 0
    Private SpriteIDval As Short
    Private ColAdj, RowAdj As Short
    Private PaintColor As Color
    Property SpriteID() As Short
        Set(ByVal NewSpriteID As Short)
            SpriteIDval = NewSpriteID
        End Set
        Get
            Return SpriteIDval
        End Get
    End Property
    Property MarkedForDeletion() As Boolean
        Set(ByVal value As Boolean)
            DeleteVal = value
        End Set
        Get
            Return DeleteVal
        End Get
    End Property
    Public Sub New(ByVal newSpriteID As Short)
        SpriteIDval = newSpriteID
    End Sub

End Class
