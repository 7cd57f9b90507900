' Paints sprites, cell-sized patches and rectangles onto the game panel, where each grid cell is
' BlockSize pixels square. Sprite and zSprite read shape data from PublicVariables.ThisStype, so
' the caller must set ThisStype before calling them. Every routine first builds a top-left pixel
' point from a row and column, then passes it through PointTranslator.TranslateToBL before
' drawing. Each fill opens its own Graphics from PanGame and disposes its brush afterwards.
Imports System.Drawing.Drawing2D
Module Painter
   ''' <summary>
   ''' Module-level scratch values that each draw call overwrites, so two draws must not overlap.
   ''' </summary>
   Private PaintColor As Color
   Private ColAdj As Short
   Private RowAdj As Short
   ''' <summary>
   ''' Draws every layer of ThisStype with the layer's own draw code. Layer 0 is painted first, so
   ''' later layers cover earlier ones.
   ''' </summary>
   Public Sub Sprite(ByVal Row As Short, ByVal Col As Short)
      'primary use of this sub is to building Sprites
      Dim BL2 As Point
      Dim TL1 As Point
      Dim BL1 As Point
      Dim Location As Point
      Dim BLLocation As Point
      Dim Br As System.Drawing.Drawing2D.LinearGradientBrush
      Dim Width As Integer
      Dim Height As Integer
      For LayerNo As Short = 0 To PublicVariables.ThisStype.NoOfLayers - 1
         'get the line data
         PublicVariables.ThisStype.Layer_Get(LayerNo)
         ' The layer offsets are added in cells, before scaling to pixels. For example, Col 5 with
         ' a column offset of 1 gives ColAdj 6, so the X pixel is 6 * BlockSize.
         ColAdj = Col + PublicVariables.LayerColOffset
         RowAdj = Row + PublicVariables.LayerRowOffset
         PaintColor = Non_Animation.AniNon_Num2Color(PublicVariables.LayerColorCode)
         TL1 = New System.Drawing.Point(ColAdj * BlockSize, RowAdj * BlockSize)
         BL1 = TL1
         ' This is the cell-based far corner of the layer. Width and height come from the
         ' difference of the two translated corners rather than from the raw cell counts.
         Location = New System.Drawing.Point(TL1.X + BlockSize * PublicVariables.LayerColWidth, TL1.Y + BlockSize * PublicVariables.LayerRowHeight)
         BL1 = PointTranslator.TranslateToBL(BL1)
         BL2 = PointTranslator.TranslateToBL(Location)
         Width = BL2.X - BL1.X
         Height = BL2.Y - BL1.Y
         'the image
         Select Case PublicVariables.LayerDrawCode
            Case K_PaintEllipse  'rounded shape with a colour fade
               'the image
               BLLocation = PointTranslator.TranslateToBL(TL1)
               TL1 = BLLocation
               ' The gradient runs from the translated top-left to a point one extra cell plus 4
               ' pixels to the right and 4 pixels beyond the layer's height, stepping negatively
               ' in Y. The fade from the layer colour toward white therefore continues past the
               ' ellipse's edge.
               BL2 = New System.Drawing.Point(BLLocation.X + BlockSize * (PublicVariables.LayerColWidth + 1) + 4, BLLocation.Y - BlockSize * PublicVariables.LayerRowHeight - 4)
               Br = New LinearGradientBrush(TL1, BL2, PaintColor, Color.White)
               Using G As Graphics = PublicVariables.PanGame.CreateGraphics
                  G.FillEllipse(Br, New Rectangle(BL1, New Size(Width, Height)))
               End Using
               Br.Dispose()
            Case K_PaintBlob
               'the image
               Dim Br2 As System.Drawing.SolidBrush
               Br2 = New SolidBrush(PaintColor)
               Using G As Graphics = PublicVariables.PanGame.CreateGraphics
                  G.FillEllipse(Br2, New Rectangle(BL1, New Size(Width, Height)))
               End Using
               Br2.Dispose()
            Case K_PaintSmallBlob  'plain circle
               'the image
               Dim Br3 As System.Drawing.SolidBrush
               Br3 = New SolidBrush(PaintColor)
               Using G As Graphics = PublicVariables.PanGame.CreateGraphics
                  ' A small blob uses 70% of the layer box from the same corner, so a 10 by 10 box
                  ' gives a 7 by 7 circle that is not centred.
                  G.FillEllipse(Br3, New Rectangle(BL1, New Size(Width * 0.7, Height * 0.7)))
               End Using
               Br3.Dispose()
            ' A layer whose draw code matches none of the cases is skipped and nothing is drawn
            ' for it.
            Case Else
         End Select
      Next
   End Sub
   ''' <summary>
   ''' Chooses one branch from ThisStype.FirstDrawCode for the whole sprite. Only the ellipse branch
   ''' loops over all layers.
   ''' </summary>
   Public Sub zSprite(ByVal Row As Short, ByVal Col As Short)
      '  Row, Col      'TopLeft  rectangle
      '   RowAdj, ColAdj        'Bottom Right rectangle
      Dim TL2 As Point
      Dim BL2 As Point
      Dim TL1 As Point
      Dim BL1 As Point
      Dim Location As Point
      Dim Br As System.Drawing.Drawing2D.LinearGradientBrush
      Dim Br2 As System.Drawing.SolidBrush
      Dim Width As Integer
      Dim Height As Integer
      'THIS BIT MUST MATCH ThisStype_Paint + ThisSprite_Paint
      Select Case PublicVariables.ThisStype.FirstDrawCode
         Case K_PaintEllipse
            For LayerNo As Short = 0 To PublicVariables.ThisStype.NoOfLayers - 1
               'get the line data
               PublicVariables.ThisStype.Layer_Get(LayerNo)
               ColAdj = Col + PublicVariables.LayerColOffset
               RowAdj = Row + PublicVariables.LayerRowOffset
               PaintColor = Non_Animation.AniNon_Num2Color(PublicVariables.LayerColorCode)
               TL1 = New System.Drawing.Point(ColAdj * BlockSize, RowAdj * BlockSize)
               BL1 = PointTranslator.TranslateToBL(TL1)
               ' The far gradient point is taken from the translated corner, before BL1 is
               ' reassigned for the ellipse box.
               TL2 = New System.Drawing.Point(BL1.X + BlockSize * (PublicVariables.LayerColWidth + 1) + 4, BL1.Y - BlockSize * PublicVariables.LayerRowHeight - 4)
               Br = New LinearGradientBrush(BL1, TL2, PaintColor, Color.White)
               BL1 = TL1
               Location = New System.Drawing.Point(TL1.X + BlockSize * PublicVariables.LayerColWidth, TL1.Y + BlockSize * PublicVariables.LayerRowHeight)
               BL1 = PointTranslator.TranslateToBL(BL1)
               BL2 = PointTranslator.TranslateToBL(Location)
               Width = BL2.X - BL1.X
               Height = BL2.Y - BL1.Y
               'the image
               Using G As Graphics = PublicVariables.PanGame.CreateGraphics
                  G.FillEllipse(Br, New Rectangle(BL1, New Size(Width, Height)))
               End Using
               Br.Dispose()
            Next
         Case K_PaintBlob
            'just one shape
            PublicVariables.ThisStype.Layer_Get(0)
            ColAdj = Col + PublicVariables.LayerColOffset
            RowAdj = Row + PublicVariables.LayerRowOffset
            PaintColor = Non_Animation.AniNon_Num2Color(PublicVariables.LayerColorCode)
            Location = New System.Drawing.Point(ColAdj * BlockSize, RowAdj * BlockSize)
            Br2 = New SolidBrush(PaintColor)
            BL1 = Location
            BL2 = New System.Drawing.Point(Location.X + BlockSize, Location.Y + BlockSize)
            TL1 = PointTranslator.TranslateToBL(BL1)
            TL2 = PointTranslator.TranslateToBL(BL2)
            Width = TL2.X - TL1.X
            Height = TL2.Y - TL1.Y
            Using G As Graphics = PublicVariables.PanGame.CreateGraphics
               G.FillEllipse(Br2, New Rectangle(TL1, New Size(Width, Height)))
            End Using
            Br2.Dispose()
         Case K_PaintSmallBlob
            'just one plain circle
            PaintColor = Non_Animation.AniNon_Num2Color(PublicVariables.ThisStype.FirstColor)
            Location = New System.Drawing.Point(Col * BlockSize, Row * BlockSize)
            Br2 = New SolidBrush(PaintColor)
            BL1 = Location
            BL2 = New System.Drawing.Point(Location.X + BlockSize, Location.Y + BlockSize)
            TL1 = PointTranslator.TranslateToBL(BL1)
            TL2 = PointTranslator.TranslateToBL(BL2)
            Width = TL2.X - TL1.X
            Height = TL2.Y - TL1.Y
            Using G As Graphics = PublicVariables.PanGame.CreateGraphics
               G.FillEllipse(Br2, New Rectangle(TL1, New Size(Width * 0.7, Height * 0.7)))
            End Using
            Br2.Dispose()
         Case Else
      End Select
   End Sub
   Public Sub DrawBase(ByVal Row As Short, ByVal Col As Short)
   End Sub
   Public Sub DrawZap(ByVal Row As Short, ByVal Col As Short)
      'clear the background for this location
      'Usually this appreas a bit of a distraction but if you want to add to the animation thts the way to go
      'Or just allow the sprites to cover them up, optional
      'This routine will just disapear leaving a gap, etc or cover up other sprites (or background)
      Dim BL1 As Point
      Dim Location As Point
      Dim Br As SolidBrush
      ' Covers one cell with the panel's background colour, PanColor.
      Location = New System.Drawing.Point(Col * BlockSize, Row * BlockSize)
      Br = New SolidBrush(PanColor)
      BL1 = PointTranslator.TranslateToBL(Location)
      Using G As Graphics = PublicVariables.PanGame.CreateGraphics
         ' The filled square runs BlockSize upward in Y from the translated point of the cell.
         G.FillRectangle(Br, New RectangleF(BL1.X, BL1.Y - BlockSize, BlockSize, BlockSize))
      End Using
      Br.Dispose()

   End Sub
   ''' <summary>
   ''' Fills whole cells from (RowS, ColS) up to, but not including, (RowF, ColF). For example, the
   ''' margin call (0, 36, 36, 40) is 4 cells wide and 36 cells high.
   ''' </summary>
   Public Sub Rectangle(ByVal RowS As Short, ByVal ColS As Short, ByVal RowF As Short, ByVal ColF As Short, ByVal ColorP As Color)
      'RowS, ColS TopLeft of rectangle
      'RowF, ColF BottomRight of rectangle
      Dim WidthX As Short
      Dim HeightY As Short
      Dim Location As Point
      Dim BL2 As Point
      Dim Br As SolidBrush
      Location = New System.Drawing.Point(ColS * BlockSize, RowS * BlockSize) 'Maybe add some white space around or not
      BL2 = PointTranslator.TranslateToBL(Location)
      Br = New SolidBrush(ColorP)
      ' Equal or reversed bounds give a zero or negative size.
      WidthX = (ColF - ColS) * BlockSize                  'Maybe minus the extra white space or not
      HeightY = (RowF - RowS) * BlockSize                 'Maybe minus the extra white space or not
      Using G As Graphics = PublicVariables.PanGame.CreateGraphics
         ' The top edge is the translated Y minus the height, so the rectangle extends up from the
         ' translated point.
         G.FillRectangle(Br, New RectangleF(BL2.X, BL2.Y - HeightY, WidthX, HeightY))
      End Using
      Br.Dispose()
   End Sub
End Module
