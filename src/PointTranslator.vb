''' <summary>
''' Turns points between the game panel's pixels (origin top left) and the game's grid pixels,
''' whose rows count up from the bottom of the panel. The flip is the same both ways.
''' </summary>
Module PointTranslator
    Public Graphics As Graphics 'the game panel's, set in Initialise_Graphics

    Public Function TranslateToBL(ByVal point As Point) As Point
        Return New Point(point.X, CInt(Graphics.VisibleClipBounds.Height) - point.Y)
    End Function

    Public Function TranslateToTL(ByVal point As Point) As Point
        Return TranslateToBL(point)
    End Function
End Module
