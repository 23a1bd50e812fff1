' Lays out a cut pattern as coloured pixel rectangles, one row per level, stacked in columns. It
' draws them onto a Graphics surface and answers the hit tests and insertion positions that
' drag-and-drop editing needs. Render rebuilds the layout only when RemakeBoardList is set or the
' surface size changes. That rebuild runs setScale first, because bulidRectanglesForBoards and
' IndividualPieceBuilder read the _xScale and _pieceHeight it sets, and then raises
' MasterCutPatternHasChanged. The caller feeds mouse and drag state through MousePoint, GrabPoint,
' Dragging, DraggingInventory and ActivePiece. FindPiece, SetTagetIndex and the drag drawing read
' that state, while the pattern itself always comes from ObjectToRender through GetPattern.
Partial Public Class RecipeResultsManipulationRenderer
    Inherits RecipeResultsRendererBase
    Implements IMasterCutPatternRenderer
    ''' <summary>
    ''' PieceID stamped on the synthetic inventory piece that FindPiece returns when the mouse sits
    ''' in the margin left of a level.
    ''' </summary>
    Public Shared INVENTORY_PRODIX As Integer = -99
    ''' <summary>
    ''' Pixel offset at which every level starts in bulidRectanglesForBoards; setScale subtracts it
    ''' two or three times from the column width before scaling lengths.
    ''' </summary>
    Public Shared QuiteZoneX As Integer = 20
    Public Shared sInvFont As Font = New System.Drawing.Font("Arial", 8)

    ''' <summary>
    ''' Raised by Render after the board rectangles have been rebuilt, so listeners can refresh
    ''' anything derived from BoardList.
    ''' </summary>
    Public Event MasterCutPatternHasChanged As IRendererCutPattern.MasterCutPatternHasChangedEventHandler Implements IMasterCutPatternRenderer.MasterCutPatternHasChanged

    ''' <summary>
    ''' Private so instances are only made through GetInstance, which returns a fresh renderer on
    ''' every call.
    ''' </summary>
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As RecipeResultsManipulationRenderer
        Return New RecipeResultsManipulationRenderer
    End Function


    ''' <summary>
    ''' Draws the whole pattern and returns the same Graphics object it was given; sizes of 20
    ''' pixels or less draw nothing.
    ''' </summary>
    Public Overrides Function Render(ByRef g As System.Drawing.Graphics, ByVal width As Integer, ByVal height As Integer) As System.Drawing.Graphics

        'Quite zones that depend on piece pattern
        'Eg if the pattern has stacked boards, quite zone is longer and
        'cut names within the pattern are being covered.
        Dim currentQuiteZone As Integer = pQuietZoneX

        'Check value cause it sometimes errors for 0
        If Not pRendering AndAlso height > 20 AndAlso width > 20 Then
            ' Set while drawing and cleared at the end, so a Render call arriving while it is set
            ' draws nothing.
            pRendering = True
            g.Clear(Color.LightGray)

            ' _height and _width start at zero, so the first Render with a usable size always
            ' builds the layout; later calls rebuild only on resize or when RemakeBoardList is
            ' set.
            If RemakeBoardList OrElse _height <> height OrElse _width <> width Then
                _height = height
                _width = width
                BoardList = Nothing
                ' Must precede the rebuild: the rectangle builder sizes pieces from _xScale and
                ' _pieceHeight, which this call computes from the new size.
                setScale(GetPattern)
                BoardList = bulidRectanglesForBoards()
                ' Cleared here so one request to remake the list causes exactly one rebuild.
                RemakeBoardList = False
                RaiseEvent MasterCutPatternHasChanged()
            End If

            Dim stackedBoards As Boolean = PatternHasStackedBoards()
            ' Board labels are drawn this far left of each level, so the margin is doubled when
            ' some label gains an " xN" stack suffix.
            If stackedBoards Then currentQuiteZone *= 2

            Dim bribeLio As Integer
            Dim currentLevel As IMultiPieceModel
            Dim startX As Integer = -1
            Dim startY As Integer = -1
            Dim iPiece As Integer
            Dim newpen As Brush
            Dim tr As PieceRectangleModel


            ' Each level's first piece sets startX/startY, which later position that level's
            ' length label to its left.
            For bribeLio = 0 To BoardList.LevelCount - 1
                currentLevel = BoardList.Level(bribeLio)
                startX = -1
                startY = -1
                For iPiece = 0 To currentLevel.PieceCount - 1
                    tr = currentLevel.Piece(iPiece)

                    If startX = -1 Then
                        startX = tr.Rectangle.X
                        startY = tr.Rectangle.Y
                    End If

                    ' The piece being manipulated is drawn at alpha 150 so it reads as picked up.
                    If Not ActivePiece Is Nothing Then
                        If tr.PieceID() = _activePiece.PieceID() Then
                            newpen = New SolidBrush(Color.FromArgb(150, tr.Color))
                        Else
                            newpen = New SolidBrush(tr.Color)
                        End If
                    Else
                        newpen = New SolidBrush(tr.Color)
                    End If
                    ' During a piece drag, though not an inventory drag, pieces on levels that
                    ' cannot accept another piece are grayed out to show invalid drop rows.
                    If Dragging Then
                        If Me.grayOutPiece(tr) AndAlso Not Me.DraggingInventory Then
                            newpen.Dispose()
                            newpen = New SolidBrush(Color.LightGray)
                        End If
                    End If
                    g.FillRectangle(newpen, tr.Rectangle)
                    newpen.Dispose()
                    g.DrawRectangle(pInvPen, tr.Rectangle)
                    ' An exception while drawing one piece label is caught so the remaining pieces
                    ' and labels still render.
                    Try
                        g.DrawString(tr.PlotLabel(), pInvFont, pFontBrush, tr.Rectangle.X, tr.Rectangle.Y)
                    Catch ex As Exception

                    End Try


                Next

                'Draw the length
                g.DrawString(CType(CType(BoardList, MasterCutPiecePattern).BoardLabels()(bribeLio), String), pInvFont, Me.pFontBrush, startX - currentQuiteZone, startY)
            Next

            ' Drawn after all levels so the dragged copy and its insertion marker appear on top.
            If Dragging AndAlso Me.ActivePiece IsNot Nothing Then

                drawDraggedPiece(g)
            End If

            pRendering = False
        End If
        Return g
    End Function
    ''' <summary>
    ''' Hit-tests MousePoint against the laid-out rectangles, returning the piece under the mouse, a
    ''' synthetic inventory piece for the margin left of a level, or Nothing.
    ''' </summary>
    Public Function FindPiece() As IPieceModel Implements IMasterCutPatternRenderer.FindPiece
        Dim pt As PieceRectangleModel
        Dim inventoryPiece As PieceRectangleModel
        Dim level As IMultiPieceModel

        Dim x As Integer
        Dim y As Integer

        For x = 0 To BoardList.LevelCount - 1
            level = BoardList.Level(x)
            For y = 0 To level.PieceCount - 1
                pt = level.Piece(y)

                ' All pieces in a level share the Y and height of their row, so a mouse outside
                ' that band (one pixel inset top and bottom) skips the rest of the level.
                If MousePoint.Y < (pt.Rectangle.Y + 1) Then Exit For
                If MousePoint.Y > (pt.Rectangle.Y + pt.Rectangle.Height - 1) Then Exit For
                ' Both edges are inclusive, so a point on the border shared by two pieces returns
                ' the left one.
                If MousePoint.X >= pt.Rectangle.X Then
                    If MousePoint.X <= (pt.Rectangle.X + pt.Rectangle.Width) Then
                        Return (pt)
                    End If
                End If

                ' With the contiguous layout built by bulidRectanglesForBoards, any point in this
                ' zone beside a later piece already hit the previous piece, so in practice only
                ' the area left of a level's first piece reaches here.
                If MousePoint.X >= (pt.Rectangle.X - pQuietZoneX) AndAlso MousePoint.X < pt.Rectangle.X Then

                    ' The returned piece spans the full level length at the level's start and
                    ' carries the level number, which marks it as inventory for the caller.
                    inventoryPiece = IndividualPieceBuilder(level.Length, _
                        CType(level.Piece(0), PieceRectangleModel).Rectangle.X, CType(level.Piece(0), PieceRectangleModel).Rectangle.Y)
                    inventoryPiece.Level = pt.Level
                    inventoryPiece.PieceID = INVENTORY_PRODIX
                    Return (inventoryPiece)
                End If


            Next
        Next

        Return Nothing
    End Function

    Public Property ActivePiece() As IPieceModel Implements IMasterCutPatternRenderer.ActivePiece
        Get
            Return _activePiece
        End Get
        Set(ByVal Value As IPieceModel)
            _activePiece = Value
        End Set
    End Property

    Public Property BoardList() As RenvoRaPiecePattern Implements IMasterCutPatternRenderer.BoardList
        Get
            Return _boardList
        End Get
        Set(ByVal Value As RenvoRaPiecePattern)
            _boardList = Value
        End Set
    End Property

    Public Property Dragging() As Boolean Implements IMasterCutPatternRenderer.Dragging
        Get
            Return _dragging
        End Get
        Set(ByVal Value As Boolean)
            _dragging = Value
        End Set
    End Property

    Public Property GrabPoint() As System.Drawing.Point Implements IMasterCutPatternRenderer.GrabPoint
        Get
            Return _grabPoint
        End Get
        Set(ByVal Value As Point)
            _grabPoint = Value
        End Set
    End Property

    Public Property MousePoint() As System.Drawing.Point Implements IMasterCutPatternRenderer.MousePoint
        Get
            Return _mousePoint
        End Get
        Set(ByVal Value As Point)
            _mousePoint = Value
        End Set
    End Property
    Public Property TargetIndex() As Integer Implements IMasterCutPatternRenderer.TargetIndex
        Get
            Return _targetIndex
        End Get
        Set(ByVal Value As Integer)
            _targetIndex = Value
        End Set
    End Property
    Public Property DraggingInventory() As Boolean Implements IMasterCutPatternRenderer.DraggingInventory
        Get
            Return _draggingInventory
        End Get
        Set(ByVal Value As Boolean)
            _draggingInventory = Value
        End Set
    End Property

    Public Property BoardInsertion() As Integer Implements IMasterCutPatternRenderer.BoardInsertion
        Get
            Return _boardInsertion
        End Get
        Set(ByVal Value As Integer)
            _boardInsertion = Value
        End Set
    End Property
    Public Property RemakeBoardList() As Boolean Implements IMasterCutPatternRenderer.RemakeBoardList
        Get
            Return _makeBoardList
        End Get
        Set(ByVal Value As Boolean)
            _makeBoardList = Value
        End Set
    End Property
    Public Property Decorating() As Boolean Implements IMasterCutPatternRenderer.Decorating
        Get
            Return _decorating
        End Get
        Set(ByVal Value As Boolean)
            _decorating = Value
        End Set
    End Property

    ''' <summary>
    ''' Records the hovered level in BoardInsertion and stores either the nearest valid insertion
    ''' index under point.X or -1 when the pattern refuses new cut pieces on that level.
    ''' </summary>
    Public Function SetTagetIndex(ByVal piece As PieceRectangleModel, ByVal point As Point) As Integer Implements IMasterCutPatternRenderer.SetTagetIndex
        BoardInsertion = piece.Level
        If GetPattern().GetCanAddCutPiece(piece.Level) Then
            TargetIndex = findNearestValidIndex_forInsertion(piece.Level, point.X)
        Else
            TargetIndex = -1
        End If
        Return TargetIndex
    End Function
    ''' <summary>
    ''' Maps a point to a level boundary, returned as the number of levels above it, using the same
    ''' column arithmetic as setScale. For example, with 12 levels and height 300 there is one
    ''' column and _pieceHeight is 24. Y=50 gives row 3 and remainder 2, which is in the upper half,
    ''' so the result is 2. Y=70 keeps 3.
    ''' </summary>
    Public Function InsertBoardAt(ByVal point As System.Drawing.Point) As Integer Implements IMasterCutPatternRenderer.InsertBoardAt
        Dim desiredLevelCount As Integer = BoardList.LevelCount
        ' A negative row height means no usable layout, so the current level count is returned
        ' unchanged.
        If _pieceHeight < 0 Then Return desiredLevelCount

        Dim x As Integer = point.X

        Dim maxLevelWidth As Integer = 10
        Dim totalRectangles As Integer = desiredLevelCount * maxLevelWidth
        ' Overwrites the public Columns value set by setScale; both use ten units per level
        ' against the height.
        Me.Columns = CInt(Math.Ceiling(totalRectangles / _height))
        If Me.Columns < 1 Then Me.Columns = 1
        Dim levelsPerColumn As Integer = CInt(Math.Ceiling(desiredLevelCount / Me.Columns))
        If levelsPerColumn < 1 Then levelsPerColumn = 1
        Dim columnHeight As Integer = CInt(Math.Ceiling(_height / levelsPerColumn))
        Dim columnWidth As Integer = CInt(Me._width / Me.Columns)
        ' x=0 or a negative x yields column 0 or below, which is clamped to the first column.
        Dim column As Integer = CInt(Math.Ceiling(x / columnWidth))

        If column < 1 Then column = 1

        Dim row As Integer = CInt(Math.Ceiling(point.Y / _pieceHeight))

        ' Points above the surface snap to the start of their column, and points below it snap to
        ' the column's end.
        If point.Y < 0 Then
            desiredLevelCount = (column - 1) * levelsPerColumn
        ElseIf point.Y > _height Then
            desiredLevelCount = column * levelsPerColumn
        Else
            desiredLevelCount = row + ((column - 1) * levelsPerColumn)
            Dim remainder As Integer = CInt(point.Y Mod _pieceHeight)
            If remainder < _pieceHeight / 2 AndAlso remainder <> 0 Then
                desiredLevelCount -= 1
            End If
        End If

        ' Never reports a boundary past the last existing level.
        If desiredLevelCount > BoardList.LevelCount Then desiredLevelCount = BoardList.LevelCount
        Return desiredLevelCount
    End Function
    ''' <summary>
    ''' Builds an inventory-type piece whose pixel width is the length times _xScale, rounded by
    ''' CInt. For example, 3048 mm at 0.25 gives 762 px, and the height is the current row height.
    ''' </summary>
    Public Function IndividualPieceBuilder(ByVal length As Double, _
          ByVal X As Integer, ByVal Y As Integer) As IPieceModel Implements IMasterCutPatternRenderer.IndividualPieceBuilder
        Dim tr As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.Inventory)
        tr.Length = length
        Dim rect As New Rectangle
        rect.X = X

        rect.Y = Y

        rect.Width = CInt(length * _xScale)

        rect.Height = CInt(_pieceHeight)
        tr.Rectangle = rect
        Return tr
    End Function
    ''' <summary>
    ''' Converts pixels back to pattern length, the inverse of the scale used when building pieces;
    ''' 762 px at 0.25 gives 3048.
    ''' </summary>
    Public Function GetLength(ByVal pix As Integer) As Double Implements IMasterCutPatternRenderer.GetLength


        Return pix / _xScale



    End Function
    Public Property xScale() As Double Implements IMasterCutPatternRenderer.xScale
        Get
            Return _xScale
        End Get
        Set(ByVal Value As Double)
            _xScale = Value
        End Set
    End Property
    Public Property yScale() As Double Implements IMasterCutPatternRenderer.yScale
        Get
            Return _yScale
        End Get
        Set(ByVal Value As Double)
            _yScale = Value
        End Set
    End Property


#Region "Private methods"

    ''' <summary>
    ''' Builds a new pattern holding laid-out pieces and one label per level. Level n sits in column
    ''' floor(n/levelsPerColumn) at row n mod levelsPerColumn. For example, with 30 levels, height
    ''' 200 and width 900 there are 2 columns of 450 px, 15 levels each, and 13 px rows, so level 17
    ''' starts at x 470 and y 26.
    ''' </summary>
    Private Function bulidRectanglesForBoards() As MasterCutPiecePattern
        Dim ret As MasterCutPiecePattern = MasterCutPiecePattern.GetInstance
        Dim x_startpoint As Integer = QuiteZoneX
        Dim mdl As MasterCutPiecePattern = GetPattern()
        If Not mdl Is Nothing Then
            Dim levelCount As Integer = mdl.LevelCount

            Dim maxLevelWidth As Integer = 10
            Dim totalRectangles As Integer = levelCount * maxLevelWidth
            If PatternHasStackedBoards() Then x_startpoint += 20
            Dim columnCount As Integer = CInt(Math.Ceiling(totalRectangles / _height))
            If columnCount < 1 Then columnCount = 1

            Dim width As Integer = CInt(Me._width / columnCount)

            Dim levelsPerColumn As Integer = CInt(Math.Ceiling(levelCount / columnCount))

            ' This local counter shadows the private cutCount property and counts levels placed so
            ' far.
            Dim cutCount As Integer
            cutCount = 0
            For lvl As Integer = 0 To mdl.LevelCount - 1
                Dim level As MultiPieceModel = _
                CType(mdl.Level(lvl), MultiPieceModel)

                Dim y As Integer = CInt((cutCount Mod levelsPerColumn) * _pieceHeight)
                Dim currentX As Integer = CInt(width * Math.Floor(cutCount / levelsPerColumn) + x_startpoint)
                Dim levelWidth As Integer = CInt(currentX + level.Length * xScale)
                If levelWidth < currentX Then levelWidth = currentX

                'Make sure the pieces in the level fit exactly within the boundaries of the
                'level, adjusting the last piece if necessary for rounding error
                Dim totalLength As Double = 0
                Dim totalMillimeters As Double = 0
                Dim lengthMillimeters As Double = 0

                Dim X As Integer = currentX
                ' Right edge of the level in pixels; every piece is clipped to it, and the last
                ' piece is stretched to reach it.
                Dim touchingRight As Integer = CInt(currentX + level.Length * xScale)
                Dim potentialX As Integer = X
                Dim maxValRead As Boolean = False

                Dim count As Integer
                Dim piece1Rect As PieceRectangleModel
                Dim pPiece As PieceRectangleModel
                Dim stackWidth As Double

                For count = 0 To level.PieceCount - 1
                    pPiece = CType(level.Piece(count), PieceRectangleModel)
                    stackWidth = pPiece.Length
                    piece1Rect = IndividualPieceBuilder(stackWidth, X, y)

                    Dim pieceRect1 As Rectangle = piece1Rect.Rectangle
                    ' A piece crossing the level's right edge is clipped, and the flag ends the
                    ' loop, so later pieces of that level are not laid out or added.
                    If pieceRect1.X + pieceRect1.Width > touchingRight Then
                        pieceRect1.Width = touchingRight - pieceRect1.X
                        maxValRead = True
                    End If

                    'When pieces are not uniform and the first val >= piece x the last block
                    '  is a length and not the remainder to the edge of the level
                    'ensures that the last piece touches the right edge of the level
                    If count = level.PieceCount - 1 AndAlso Not maxValRead Then
                        ' Absorbs rounding: two 500 mm pieces at 0.301 px/mm each round to 150 px
                        ' under CInt's round-half-to-even, leaving the level's 301 px one short,
                        ' so the last piece grows to 151.
                        pieceRect1.Width = touchingRight - pieceRect1.X
                    End If

                    ' The computed rectangle is stored on the pattern's own piece before that
                    ' piece is added to ret.
                    pPiece.Rectangle = pieceRect1

                    'Add exact pixel width of piece to total pixel length
                    'Add exact length to total level length
                    totalLength += pPiece.Rectangle.Width
                    lengthMillimeters += pPiece.Length
                    totalMillimeters += pPiece.Length
                    Dim pieceX As Integer = currentX + CInt(totalMillimeters * xScale)

                    ret.AddPiece(CType(pPiece, IPiece))

                    ' The next piece starts at the sum of the rounded widths placed so far, so
                    ' pieces abut with no gaps or overlaps.
                    X = CInt(currentX + totalLength)
                    potentialX = X

                    If maxValRead Then Exit For
                Next
                ' Tracks the widest level in pixels across all columns.
                If totalLength > ret.MaxBoardWidth Then ret.MaxBoardWidth = CInt(totalLength)

                ' The label is the level length converted from millimetres to feet and formatted
                ' with no decimals plus an apostrophe, with " xN" when stacked. For example, 3658
                ' mm with stack 2 gives "12' x2". A zero-length level still adds an empty label,
                ' keeping BoardLabels indexed like the levels, as Render expects.
                If level.Length > 0 Then
                    Dim labelSB As New System.Text.StringBuilder
                    labelSB.Append(MimeRia.Infrastructure.bribeLioSharedServices.UOM.UnitConversion.GetInstance.Convert(level.Length, MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Description.ToString, MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.feet.Description.ToString).ToString("#"))
                    labelSB.Append("'")
                    If level.Stack > 1 Then labelSB.Append(" x" & level.Stack)
                    ret.BoardLabels.Add(labelSB.ToString)
                Else
                    ret.BoardLabels.Add("")
                End If

                ' Called once for every level after its pieces have been added.
                ret.AddPieceList()
                cutCount += 1
            Next
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Draws a translucent copy of the active piece moved by the mouse's offset from the grab
    ''' point. For example, a grab at (100,40) and a mouse at (130,35) shift it 30 right and 5 up.
    ''' It then draws an inventory marker, or a piece marker only when TargetIndex is not -1.
    ''' </summary>
    Private Function drawDraggedPiece(ByRef g As Graphics) As Graphics
        Dim deltaX As Integer = MousePoint.X - GrabPoint.X
        Dim deltaY As Integer = MousePoint.Y - GrabPoint.Y


        Dim newRect As Rectangle = _activePiece.Rectangle

        newRect.X += deltaX
        newRect.Y += deltaY

        Dim newPen As New SolidBrush(Color.FromArgb(150, Color.Black))
        Dim newBrush As New SolidBrush(Color.FromArgb(150, _activePiece.Color))
        Dim outlinePen As New Pen(Color.FromArgb(120, Color.Black))

        g.FillRectangle(newBrush, newRect)
        g.DrawRectangle(outlinePen, newRect)
        Try
            g.DrawString(_activePiece.PlotLabel(), pInvFont, newPen, newRect.X, newRect.Y)
        Catch ex As Exception

        End Try
        newPen.Dispose()
        newBrush.Dispose()
        outlinePen.Dispose()

        If DraggingInventory Then
            g = drawInventoryInsertion(g)
        Else
            If Not TargetIndex = -1 Then
                g = drawPieceInsertion(g)
            End If
        End If


        Return g
    End Function


    ''' <summary>
    ''' Keeps inserted boards above optimized levels. If the first unoptimized level is 5, a request
    ''' of 3 returns 3, while 7 and -1 both return 5.
    ''' </summary>
    Private Function getInsertionPoint(ByRef mc As MasterCutPiecePattern, ByVal absInsertionPoint As Integer) As Integer
        Dim firstUnopmizedLevel As Integer = findFirstUnoptimizedLevelIndex(mc)

        If absInsertionPoint = -1 Then Return firstUnopmizedLevel
        If absInsertionPoint < firstUnopmizedLevel Then Return absInsertionPoint

        Return firstUnopmizedLevel
    End Function

    ''' <summary>
    ''' Returns the first level whose first piece is Prepull or Unoptimized, or LevelCount when none
    ''' is; this assumes every level has at least one piece.
    ''' </summary>
    Private Function findFirstUnoptimizedLevelIndex(ByRef mc As MasterCutPiecePattern) As Integer

        Dim bribelio As Integer
        Dim currentLevel As MultiPieceModel
        For bribelio = 0 To mc.LevelCount - 1
            currentLevel = CType(mc.Level(bribelio), MultiPieceModel)
            If CType(currentLevel.Piece(0), PieceRectangleModel).PieceType = PieceRectangleModel.CutPieceType.Prepull OrElse _
                CType(currentLevel.Piece(0), PieceRectangleModel).PieceType = PieceRectangleModel.CutPieceType.Unoptimized Then
                Return bribelio
            End If
        Next
        Return mc.LevelCount

    End Function

    ''' <summary>
    ''' Marks the insertion boundary with a 3 px dark green line along the top of the level at the
    ''' insertion index and along the bottom of the level before it. At index 0 only the top line is
    ''' drawn, and at the end only the bottom line is drawn.
    ''' </summary>
    Private Function drawInventoryInsertion(ByRef g As Graphics) As Graphics
        Dim mc As MasterCutPiecePattern = Me.GetPattern
        Dim insertionLevel As Integer = Me.getInsertionPoint(mc, BoardInsertion)
        Dim belowInsertion As Integer = insertionLevel - 1
        Dim aboveInsertion As Integer = insertionLevel
        Dim newPoint As Point
        Dim lastPoint As Point
        Dim aLevel As IMultiPieceModel
        Dim fatGreenPen As New Pen(Color.DarkGreen, 3)

        ' An insertion at LevelCount has no level below the boundary, so only the previous level's
        ' bottom edge is drawn.
        If aboveInsertion > BoardList.LevelCount - 1 Then aboveInsertion = -1
        If belowInsertion > BoardList.LevelCount - 1 Then belowInsertion = -1

        If aboveInsertion <> -1 Then
            aLevel = BoardList.Level(aboveInsertion)
            newPoint.X = CType(aLevel.Piece(0), PieceRectangleModel).Rectangle.X
            newPoint.Y = CType(aLevel.Piece(0), PieceRectangleModel).Rectangle.Y

            lastPoint.X = CType(aLevel.Piece(aLevel.PieceCount - 1), PieceRectangleModel).Rectangle.X _
                + CType(aLevel.Piece(aLevel.PieceCount - 1), PieceRectangleModel).Rectangle.Width
            lastPoint.Y = CType(aLevel.Piece(aLevel.PieceCount - 1), PieceRectangleModel).Rectangle.Y

            g.DrawLine(fatGreenPen, newPoint, lastPoint)
        End If
        If belowInsertion <> -1 Then
            aLevel = BoardList.Level(belowInsertion)
            newPoint.X = CType(aLevel.Piece(0), PieceRectangleModel).Rectangle.X
            newPoint.Y = CType(aLevel.Piece(0), PieceRectangleModel).Rectangle.Y + _pieceHeight

            lastPoint.X = CType(aLevel.Piece(aLevel.PieceCount - 1), PieceRectangleModel).Rectangle.X _
                + CType(aLevel.Piece(aLevel.PieceCount - 1), PieceRectangleModel).Rectangle.Width
            lastPoint.Y = CType(aLevel.Piece(aLevel.PieceCount - 1), PieceRectangleModel).Rectangle.Y + _pieceHeight

            g.DrawLine(fatGreenPen, newPoint, lastPoint)

        End If
        fatGreenPen.Dispose()


        Return g
    End Function

    ''' <summary>
    ''' Returns the longest level length, but never less than DEFAULT_INV_LENGTH_MM, so a pattern of
    ''' short levels still leaves room to show an inventory board at that length.
    ''' </summary>
    Private Function maxLength(ByRef cutPattern As MasterCutPiecePattern) As Double
        Dim result As Double
        Dim x As Integer
        Dim currLevel As MultiPieceModel
        For x = 0 To cutPattern.LevelCount - 1
            currLevel = CType(cutPattern.Level(x), MultiPieceModel)
            If currLevel.Length > result Then
                result = currLevel.Length
            End If
        Next
        If result < DEFAULT_INV_LENGTH_MM Then
            result = DEFAULT_INV_LENGTH_MM
        End If
        Return result
    End Function


    ''' <summary>
    ''' Every pattern read in this class goes through this cast of ObjectToRender to
    ''' MasterCutPiecePattern.
    ''' </summary>
    Private Function GetPattern() As MasterCutPiecePattern
        Return CType(Me.ObjectToRender, MasterCutPiecePattern)
    End Function

#End Region


#Region "Document Manip"
    Private _cutcount As Integer
    Private Property cutCount() As Integer
        Get
            Return _cutcount
        End Get
        Set(ByVal Value As Integer)
            _cutcount = Value
        End Set
    End Property

    Private _activePiece As PieceRectangleModel
    Private _boardList As RenvoRaPiecePattern

    ''' <summary>
    ''' Column count of the current layout, recomputed by both setScale and InsertBoardAt.
    ''' </summary>
    Public Columns As Integer

    ''' <summary>
    ''' -1 means there is no valid piece insertion position; drawDraggedPiece skips the marker in
    ''' that case.
    ''' </summary>
    Private _targetIndex As Integer = -1
    Private _grabPoint As System.Drawing.Point
    Private _mousePoint As System.Drawing.Point
    ''' <summary>
    ''' Surface size used for the last layout; Render compares it with each call's size to decide
    ''' whether to rebuild.
    ''' </summary>
    Private _height As Integer
    Private _width As Integer
    Private _boardInsertion As Integer


    Private _xScale, _yScale As Double

    ''' <summary>
    ''' Pixel height of one level row, set by setScale through calcPieceHeight; InsertBoardAt treats
    ''' a negative value as no layout.
    ''' </summary>
    Private _pieceHeight As Double
    Private _draggingInventory As Boolean = False
    Private _dragging As Boolean = False
    Dim _makeBoardList As Boolean = False
    Dim _decorating As Boolean = False

    ''' <summary>
    ''' True when the pattern's level with the piece's level number reports that it cannot take
    ''' another piece.
    ''' </summary>
    Private Function grayOutPiece(ByVal piece As PieceRectangleModel) As Boolean
        Return Not _
        CType(Me.GetPattern.Level(piece.Level), MultiPieceModel).CanAddPiece
    End Function

    ''' <summary>
    ''' Picks pixels per millimetre so the longest level fills a column minus the margins. For
    ''' example, 12 levels at 800x300 give one column, so xScale is (800-40)/maxLength, or
    ''' (800-60)/maxLength with stacked boards. A column of 40 px or less falls back to 1/maxLength.
    ''' </summary>
    Private Sub setScale(ByRef cutPattern As MasterCutPiecePattern)

        Dim levelCount As Integer = cutPattern.LevelCount
        Dim maxLevelWidth As Integer = 10
        Dim totalRectangles As Integer = levelCount * maxLevelWidth
        Me.Columns = CInt(Math.Ceiling(totalRectangles / _height))
        If Me.Columns < 1 Then Me.Columns = 1
        Dim width As Integer = CInt(Me._width / Me.Columns)
        Dim levelsPerColumn As Integer = CInt(Math.Ceiling(levelCount / Me.Columns))
        If levelsPerColumn < 1 Then levelsPerColumn = 1

        'Allow for quite zone
        If width - (QuiteZoneX * 2) <= 0 Then
            xScale = 1 / Me.maxLength(cutPattern)
        ElseIf PatternHasStackedBoards() Then
            xScale = (width - (QuiteZoneX * 3)) / Me.maxLength(cutPattern)
        Else
            xScale = (width - (QuiteZoneX * 2)) / Me.maxLength(cutPattern)
        End If


        ' Row height is derived from the column with the most levels, so every column fits the
        ' surface height.
        _pieceHeight = calcPieceHeight(_height, levelsPerColumn)

    End Sub
    ''' <summary>
    ''' True when any level has a stack above 1; when the loop finds none, the function ends without
    ''' a Return and yields Boolean's default, False.
    ''' </summary>
    Private Function PatternHasStackedBoards() As Boolean
        Dim mc As MasterCutPiecePattern = GetPattern()
        Dim level As MultiPieceModel
        Dim count As Integer
        For count = 0 To mc.LevelCount - 1
            level = CType(mc.Level(count), MultiPieceModel)
            If level.Stack > 1 Then Return True
        Next
    End Function


    ''' <summary>
    ''' Starts at the first piece whose right edge is at or past the mouse X. If the mouse is
    ''' past every piece, the start and pcm are both the last piece. From there it steps right
    ''' until isValidIndex accepts an index, turns left after the end, and stops at -1.
    ''' </summary>
    Private Function findNearestValidIndex_forInsertion(ByVal boardNum As Integer, ByVal xMousePoint As Integer) As Integer
        Dim mc As MasterCutPiecePattern = Me.GetPattern()
        Dim pcm As PieceRectangleModel = Nothing
        Dim startIndex As Integer = mc.Level(boardNum).PieceCount - 1
        Dim x As Integer = 0
        For x = 0 To mc.Level(boardNum).PieceCount - 1
            Dim midPoint As Integer
            pcm = mc.Level(boardNum).Piece(x)
            midPoint = CType(pcm, PieceRectangleModel).Rectangle.Width + CType(pcm, PieceRectangleModel).Rectangle.X
            If xMousePoint <= midPoint Then
                startIndex = x
                Exit For
            End If
        Next

        Dim index As Integer = startIndex
        Dim rangeOfIndexes As Boolean = True

        Dim direction As Boolean = False
        While rangeOfIndexes
            If mc.isValidIndex(boardNum, index) Then
                rangeOfIndexes = False
            Else
                If direction Then
                    index = index - 1
                Else
                    index = index + 1
                End If
            End If
            If index >= mc.Level(boardNum).PieceCount Then
                direction = True
            End If
            If index = -1 Then
                Exit While
            End If
        End While
        ' When no stepping was needed and the mouse is in the right half of the start piece, the
        ' slot after it is preferred if valid. For example, a piece at X 100 and width 60 with the
        ' mouse at 135 tries index+1.
        If index = startIndex Then
            If xMousePoint > pcm.Rectangle.X + CType(pcm.Rectangle.Width / 2, Integer) Then
                'at start of loop, issue checking wether the mouse is closest to the left or right side of the piece
                ' should be handled
                If mc.isValidIndex(boardNum, index + 1) Then index = index + 1
            End If
        End If
        Return index
    End Function

    ''' <summary>
    ''' Returns the PieceID of the piece at TargetIndex on the BoardInsertion level when it is a cut
    ''' piece; an index at or past the end, or any other piece type, gives -1.
    ''' </summary>
    Private Function getpieceidoftargetindex() As Integer Implements IMasterCutPatternRenderer.getpieceidoftargetindex
        Dim pcm As PieceRectangleModel = Nothing
        Dim m As MultiPieceModel = CType(GetPattern().Level(BoardInsertion), MultiPieceModel)
        If TargetIndex >= m.PieceCount Then
            Return -1
        Else
            pcm = CType(m.Piece(TargetIndex), PieceRectangleModel)
            If CType(pcm, PieceRectangleModel).PieceType = PieceRectangleModel.CutPieceType.CutPiece Then
                Return CType(pcm, PieceRectangleModel).PieceID
            Else
                Return -1
            End If
        End If
    End Function


#End Region

    ''' <summary>
    ''' Splits height-1 pixels evenly among the levels, rounds down, and caps at 25. For example,
    ''' 300 px with 12 levels gives 24, while 300 px with 5 levels gives 59, capped to 25.
    ''' </summary>
    Private Function calcPieceHeight(ByVal height As Integer, ByVal columnInvCnt As Integer) As Integer
        Dim _pieceHeight As Double = CDbl(height - 1) / columnInvCnt
        Dim ph As Integer = CType(Math.Floor(_pieceHeight), Integer)
        If ph > 25 Then ph = 25
        Return ph

    End Function

End Class
