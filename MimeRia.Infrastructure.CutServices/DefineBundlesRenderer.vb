' Lays out and paints a stack of levels (boards) from BoardList as rows of rectangles, with the
' first level at the bottom and each later one above it; each piece is sized by its length, and
' each level is centered horizontally. Render drives the work: it stores the client size, lets
' BundleBuilder compute yScale and xScale and write each piece's Rectangle, reads UnitSize from
' ObjectToRender, and then paints. FindPiece, drawDraggedPiece and drawLevelInsertionPoint read
' those stored rectangles later, so they see the layout of the most recent Render. Drag state
' (ActivePiece, GrabPoint, MousePoint, TargetIndex, BoardInsertion) is set from outside through
' the interface properties.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Partial Public Class DefineBundlesRenderer
    Inherits RecipeResultsRendererBase
    Implements IRendererCutPattern

    Private _boardList As RenvoRaPiecePattern
    Private _activePiece As MultiPieceModel
    ''' <summary>
    ''' -1 means the drop target is between levels rather than between pieces; InsertBoardAt resets
    ''' it to -1.
    ''' </summary>
    Private _targetIndex As Integer = -1
    Private _grabPoint As Point
    Private _mousePoint As Point
    Private _height As Integer
    Private _width As Integer
    Private _cutcount As Integer
    Private _boardInsertion As Integer
    Private _xScale As Double
    Private _yScale As Double
    ''' <summary>
    ''' Unscaled height in pixels of one level; multiplying it by yScale gives both the drawn piece
    ''' height and the spacing between levels.
    ''' </summary>
    Private _pieceHeight As Integer = 25
    Private _draggingInventory As Boolean = False
    Private _dragging As Boolean = False
    Private _makeBoardList As Boolean = True
    Private _decorating As Boolean = False
    Private _plotLabel As String
    Private pUnitSize As Integer

    Private Sub New()
        'NOP
    End Sub
    ''' <summary>
    ''' The constructor is private, so instances come only from this factory; each call returns a
    ''' new renderer.
    ''' </summary>
    Public Shared Function GetInstance() As DefineBundlesRenderer
        Return New DefineBundlesRenderer
    End Function
    Public Overrides Function Render(ByRef g As Graphics, ByVal width As Integer, ByVal height As Integer) As Graphics
        g.Clear(Color.White)

        ' Nothing is laid out or drawn while pRendering is set or there is no board list; the
        ' surface is returned cleared to white.
        If pRendering = False And Not BoardList Is Nothing Then
            '- *** Turn off renderer
            If width <= 20 Then Return g
            If height <= 20 Then Return g
            _height = height
            _width = width

            ' Layout must run before painting, because the loops below draw from the Rectangle
            ' each piece has just been given.
            BundleBuilder()
            setUnitSize()

            For i As Integer = 0 To BoardList.LevelCount - 1
                Dim level As IMultiPieceModel = BoardList.Level(i)
                For t As Integer = 0 To level.PieceCount - 1
                    Dim p As BundlePieceData = level.Piece(t)
                    Dim pieceBrush As Brush

                    ' Pieces that belong to the dragged group are painted at alpha 150, leaving a
                    ' faded copy in place while drawDraggedPiece paints the moving one.
                    If ActivePiece IsNot Nothing AndAlso CType(ActivePiece, MultiPieceModel).IndexOf(p) <> -1 Then
                        pieceBrush = New SolidBrush(Color.FromArgb(150, p.Color))
                    Else
                        pieceBrush = New SolidBrush(p.Color)
                    End If

                    g.FillRectangle(pieceBrush, p.Rectangle)
                    g.DrawRectangle(pInvPen, p.Rectangle)
                    g.DrawString(p.PlotLabel, pInvFont, pFontBrush, p.Rectangle.X + 2, p.Rectangle.Y + 2)
                    pieceBrush.Dispose()
                Next t
            Next i
            ' The insertion and unit-size overlays read level pieces and the scales, so they are
            ' skipped when there are no levels.
            If BoardList.LevelCount > 0 Then
                If Dragging AndAlso ActivePiece IsNot Nothing Then
                    drawDraggedPiece(g)

                    ' For insert point check to see if the targetIndex is -1; then
                    ' the insert point is between boards.  Otherwise the insert
                    ' point is between pieces.
                    If TargetIndex = -1 Then
                        drawLevelInsertionPoint(g)
                    Else
                        drawPieceInsertionPoint(g)
                    End If
                End If
                drawUnitSizeLine(g)
            End If
        End If
        Return g
    End Function

    Public ReadOnly Property pieceCollection() As Collection
        Get
            Return pObjectToRender
        End Get
    End Property
    Public Property plotLabel() As String
        Get
            Return _plotLabel
        End Get
        Set(ByVal value As String)
            _plotLabel = value
        End Set
    End Property
    ''' <summary>
    ''' The setter caps the scale at 0.1 pixels per length unit, so short boards are never stretched
    ''' beyond that; for example, a computed 0.2 is stored as 0.1.
    ''' </summary>
    Public Property xScale() As Double Implements IRendererCutPattern.xScale
        Get
            Return _xScale
        End Get
        Set(ByVal value As Double)
            If value > 0.1 Then
                _xScale = 0.1
            Else
                _xScale = value
            End If

        End Set
    End Property
    Public Property yScale() As Double Implements IRendererCutPattern.yScale
        Get
            Return _yScale
        End Get
        Set(ByVal value As Double)
            _yScale = value
        End Set
    End Property
    ''' <summary>
    ''' Computes both scales, then places the levels from the bottom up: the first level's top sits
    ''' two scaled piece heights above the bottom edge, and each later level moves up by one scaled
    ''' piece height. For height 540 with four levels, yScale clamps to 1, so the levels start at Y
    ''' 490, 465, 440 and 415. Within a level, pieces are laid edge to edge from the centered left
    ''' start.
    ''' </summary>
    Private Sub BundleBuilder()
        Dim startY As Integer

        ' Find the scalar for the X and Y scales.

        ' Y scale is calculated to describe the maximum screen real estate height 
        ' the boards can describe leaving adequate boarder for the Grid.
        FigureYScale()

        ' X scale is the screen size available divided by the
        ' longest Board length.
        xScale = FigureXScale(BoardList, _width)


        Dim loopIndex As Integer
        Dim startX As Integer

        ' Next get the Y startY point.

        startY = _height - CInt(yScale * _pieceHeight * 2)

        loopIndex = -1

        ' loop through the board list laying out the pieces.

        For scanlevel As Integer = 0 To BoardList.LevelCount - 1 Step 1
            Dim level As IMultiPieceModel = BoardList.Level(scanlevel)
            loopIndex = loopIndex + 1

            'we need to center the level
            startX = getLeftStartingPoint(level)

            For scanPiece As Integer = 0 To level.PieceCount - 1 Step 1
                Dim p As BundlePieceData = level.Piece(scanPiece)
                Dim newPieceModel As BundlePieceData

                newPieceModel = IndividualPieceBuilder(p.Length, startX, startY)
                ' Only the rectangle of the freshly built piece is kept; the existing piece keeps
                ' its own length, label and color.
                p.Rectangle = newPieceModel.Rectangle
                ' Levels are renumbered 1-based in display order unless the pattern reports null
                ' cut orders; the cast requires BoardList to be a MasterCutPiecePattern.
                If CType(BoardList, MasterCutPiecePattern).HasNullCutOrders = False Then
                    p.Level = loopIndex + 1
                End If

                startX = startX + p.Rectangle.Width
            Next scanPiece
            startY = startY - CInt(yScale * _pieceHeight)
        Next scanlevel

    End Sub
    ''' <summary>
    ''' Returns pixels per length unit so that the longest level fills the width less a 40 pixel
    ''' margin; for example, width 840 and a longest level of 4000 give 0.2, which the xScale setter
    ''' then caps to 0.1.
    ''' </summary>
    Private Function FigureXScale(ByVal boardList As RenvoRaPiecePattern, ByVal width As Integer) As Double
        Dim maxLength As Double = 0
        For i As Integer = 0 To boardList.LevelCount - 1
            Dim boardLevel As IMultiPieceModel
            boardLevel = boardList.Level(i)
            If boardLevel.Length > maxLength Then maxLength = boardLevel.Length
        Next
        Return (width - 40) / maxLength

    End Function
    ''' <summary>
    ''' Fits all levels into the height less 40 pixels and clamps the result to the range 0.01 to 1;
    ''' for example, height 540 with 10 levels gives 500 / 250 = 2, clamped to 1, while 40 levels
    ''' give 0.5.
    ''' </summary>
    Private Sub FigureYScale()
        Me.yScale = (_height - 40) / (BoardList.LevelCount * _pieceHeight)

        If Me.yScale > 1 Then
            Me.yScale = 1
        ElseIf Me.yScale < 0.01 Then
            Me.yScale = 0.01
        End If

    End Sub
    ''' <summary>
    ''' Centers a level: with width 840, length 4000 and xScale 0.1, the level spans 400 pixels, so
    ''' it starts at (840 - 400) / 2 = 220. Both results are converted to Integer, which rounds.
    ''' </summary>
    Private Function getLeftStartingPoint(ByVal level As IMultiPieceModel) As Integer
        Dim levelPPlength As Integer = level.Length * _xScale
        Return (_width - levelPPlength) / 2
    End Function

    ''' <summary>
    ''' Hit-tests MousePoint against the rectangles from the last layout and returns the first piece
    ''' that contains it, or Nothing. All pieces in a level share one vertical band, so a Y outside
    ''' the first piece's band (trimmed by one pixel at top and bottom) skips the whole level; the X
    ''' test includes both edges.
    ''' </summary>
    Public Function FindPiece() As IPieceModel Implements IRendererCutPattern.FindPiece
        If Not BoardList Is Nothing Then

            For i As Integer = 0 To BoardList.LevelCount - 1
                Dim subList As IMultiPieceModel

                subList = BoardList.Level(i)
                For t As Integer = 0 To subList.PieceCount - 1
                    Dim p As BundlePieceData

                    p = subList.Piece(t)

                    '- Is the Y value above the top of the selected cut
                    If MousePoint.Y < p.Rectangle.Y + 1 Then Exit For
                    '- Is the Y value below the bottom of the cut
                    If MousePoint.Y > p.Rectangle.Y + p.Rectangle.Height - 1 Then Exit For

                    '- Is the X value within the piece?
                    If MousePoint.X < p.Rectangle.X Then Continue For
                    If MousePoint.X > p.Rectangle.X + p.Rectangle.Width Then Continue For

                    '- Found it!
                    Return p

                Next
            Next
        End If

        Return Nothing
    End Function
    Public Function GetLength(ByVal pix As Integer) As Double Implements IRendererCutPattern.GetLength

    End Function
    ''' <summary>
    ''' Builds a new piece carrying the given length and the renderer's current plotLabel, sized by
    ''' the current scales; the width is at least 2 pixels so that very short pieces stay visible
    ''' and clickable. For example, length 300 at xScale 0.1 gives width 30, and yScale 1 gives
    ''' height 25.
    ''' </summary>
    Public Function IndividualPieceBuilder(ByVal length As Double, ByVal X As Integer, ByVal Y As Integer) As IPieceModel Implements IRendererCutPattern.IndividualPieceBuilder
        Dim pdata As BundlePieceData = BundlePieceData.GetInstance
        Dim rect As Rectangle

        pdata.Length = length
        pdata.PlotLabel = Me.plotLabel

        rect = New Rectangle

        rect.X = X
        rect.Y = Y
        rect.Width = (length) * Me.xScale
        If rect.Width < 2 Then rect.Width = 2
        rect.Height = Me._pieceHeight * yScale
        pdata.Rectangle = rect
        Return pdata
    End Function
    ''' <summary>
    ''' Maps a Y coordinate to the level index, counted from the bottom, at which a dropped board
    ''' would be inserted, and marks the drop as between levels by resetting TargetIndex. For
    ''' example, height 540 and a scaled piece height of 25 give 20 rows; Y 490 rounds to 20, giving
    ''' level 0, and Y 465 gives level 1. The result is clamped to 0 through LevelCount, where
    ''' LevelCount means above the top level.
    ''' </summary>
    Public Function InsertBoardAt(ByVal point As Point) As Integer Implements IRendererCutPattern.InsertBoardAt
        Dim yScaledPieceHeight As Integer
        Dim level As Integer
        Dim levelCount As Integer

        yScaledPieceHeight = yScale * _pieceHeight
        ' A zero scaled height would cause a division by zero below, so -1 is returned to signal
        ' no position.
        If yScaledPieceHeight = 0 Then Return -1

        levelCount = Math.Floor((_height - yScaledPieceHeight) / yScaledPieceHeight)
        level = levelCount - Math.Round(point.Y / yScaledPieceHeight)

        Me.TargetIndex = -1

        If level < 0 Then
            level = 0
        ElseIf level >= BoardList.LevelCount Then
            level = BoardList.LevelCount
        End If
        Return level
    End Function
    ''' <summary>
    ''' Paints the dragged group shifted by the mouse offset from where it was grabbed, so it
    ''' follows the cursor while the originals stay in their laid-out places; Nothing entries are
    ''' skipped.
    ''' </summary>
    Private Function drawDraggedPiece(ByRef g As Graphics) As Graphics
        Dim shiftX As Integer
        Dim shiftY As Integer

        shiftX = MousePoint.X - GrabPoint.X
        shiftY = MousePoint.Y - GrabPoint.Y

        For i As Integer = 0 To CType(ActivePiece, MultiPieceModel).PieceCount - 1
            Dim piece As BundlePieceData = CType(ActivePiece, MultiPieceModel).Piece(i)
            Dim rect As Rectangle

            If piece Is Nothing Then Continue For

            rect = piece.Rectangle
            rect.X = rect.X + shiftX
            rect.Y = rect.Y + shiftY

            Dim backBrush As Brush = _
                    New SolidBrush(Color.FromArgb(150, piece.Color))
            Dim outlinePen As New Pen(Color.FromArgb(120, Color.Black))
            g.FillRectangle(backBrush, rect)
            g.DrawRectangle(outlinePen, rect)
            backBrush.Dispose()
            outlinePen.Dispose()
        Next
        Return g
    End Function

    ''' <summary>
    ''' UnitSize comes from ObjectToRender's text when that text parses as an integer; otherwise,
    ''' and when there is nothing to render, it is -1.
    ''' </summary>
    Private Sub setUnitSize()
        Dim units As Integer

        units = Integer.MaxValue
        If ObjectToRender IsNot Nothing Then
            If Integer.TryParse(ObjectToRender.ToString, units) Then
                UnitSize = units
            Else
                UnitSize = -1
            End If
        Else
            UnitSize = -1
        End If
    End Sub
    ''' <summary>
    ''' Draws a dashed red line across the full width at height - step * (UnitSize + 1), where step
    ''' is one scaled piece height. With height 540, step 25 and UnitSize 4, that is Y 415, the top
    ''' edge of the fourth level from the bottom, so UnitSize levels lie below the line. With
    ''' UnitSize -1, the line sits on the bottom edge.
    ''' </summary>
    Private Function drawUnitSizeLine(ByRef g As Graphics) As Graphics
        Dim p As New Pen(Color.Red)
        Dim height As Integer

        p.Width = 3
        p.DashStyle = Drawing2D.DashStyle.Dash
        p.DashCap = Drawing2D.DashCap.Flat
        p.DashOffset = 3

        height = _height - CInt(yScale * _pieceHeight) * (UnitSize + 1)
        g.DrawLine(p, 0, height, _width, height)
        p.Dispose()
        Return g
    End Function
    ''' <summary>
    ''' Draws a dark green line across a level, from its first piece's left edge to its last piece's
    ''' right edge. The line lies on the bottom edge of level BoardInsertion, or on the top edge of
    ''' the last level when BoardInsertion equals LevelCount. Both branches read Piece(0), so the
    ''' level used must hold at least one piece.
    ''' </summary>
    Private Function drawLevelInsertionPoint(ByRef g As Graphics) As Graphics
        Dim level As IMultiPieceModel
        Dim p As Pen
        Dim p1 As BundlePieceData
        Dim p2 As BundlePieceData
        Dim x As Integer
        Dim x1 As Integer
        Dim y As Integer
        Dim y1 As Integer


        If BoardInsertion = BoardList.LevelCount Then
            level = BoardList.Level(BoardInsertion - 1)
            p1 = level.Piece(0)
            x = p1.Rectangle.X
            y = p1.Rectangle.Y

            p2 = level.Piece(level.PieceCount - 1)
            x1 = p2.Rectangle.X + p2.Rectangle.Width
            y1 = y
        Else
            level = BoardList.Level(BoardInsertion)
            p1 = level.Piece(0)
            x = p1.Rectangle.X
            y = p1.Rectangle.Y + p1.Rectangle.Height

            p2 = level.Piece(level.PieceCount - 1)
            x1 = p2.Rectangle.X + p2.Rectangle.Width
            y1 = y
        End If
        p = New Pen(Color.DarkGreen, 3)
        g.DrawLine(p, x, y, x1, y1)
        p.Dispose()
        Return g
    End Function
    Public Event MasterCutPatternHasChanged As IRendererCutPattern.MasterCutPatternHasChangedEventHandler Implements IRendererCutPattern.MasterCutPatternHasChanged
    Public Property Decorating() As Boolean Implements IRendererCutPattern.Decorating
        Get
            Return _decorating
        End Get
        Set(ByVal value As Boolean)
            _decorating = value
        End Set
    End Property
    ''' <summary>
    ''' Render draws the dragged group and the insertion line only while this is True and
    ''' ActivePiece is set.
    ''' </summary>
    Public Property Dragging() As Boolean Implements IRendererCutPattern.Dragging
        Get
            Return _dragging
        End Get
        Set(ByVal value As Boolean)
            _dragging = value
        End Set
    End Property

    Public Property DraggingInventory() As Boolean Implements IRendererCutPattern.DraggingInventory
        Get

        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    Public Property GrabPoint() As Point Implements IRendererCutPattern.GrabPoint
        Get
            Return _grabPoint
        End Get
        Set(ByVal value As Point)
            _grabPoint = value
        End Set
    End Property
    Public Property MousePoint() As Point Implements IRendererCutPattern.MousePoint
        Get
            Return _mousePoint
        End Get
        Set(ByVal value As Point)
            _mousePoint = value
        End Set
    End Property
    Public Property RemakeBoardList() As Boolean Implements IRendererCutPattern.RemakeBoardList
        Get
            Return _makeBoardList
        End Get
        Set(ByVal value As Boolean)
            _makeBoardList = value
        End Set
    End Property
    Public Property TargetIndex() As Integer Implements IRendererCutPattern.TargetIndex
        Get
            Return _targetIndex
        End Get
        Set(ByVal value As Integer)
            _targetIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Set by setUnitSize on each Render; it is -1 when no count could be read.
    ''' </summary>
    Public Property UnitSize() As Integer
        Get
            Return pUnitSize
        End Get
        Set(ByVal value As Integer)
            pUnitSize = value
        End Set
    End Property
    ''' <summary>
    ''' The value is stored in a MultiPieceModel field, and Render and drawDraggedPiece cast it to
    ''' MultiPieceModel, so assigned values must be of that type.
    ''' </summary>
    Public Property ActivePiece() As IPieceModel Implements IRendererCutPattern.ActivePiece
        Get
            Return _activePiece
        End Get
        Set(ByVal value As IPieceModel)
            _activePiece = value
        End Set
    End Property
    Public Property BoardInsertion() As Integer Implements IRendererCutPattern.BoardInsertion
        Get
            Return _boardInsertion
        End Get
        Set(ByVal value As Integer)
            _boardInsertion = value
        End Set
    End Property
    Public Property BoardList() As RenvoRaPiecePattern Implements IRendererCutPattern.BoardList
        Get
            Return _boardList
        End Get
        Set(ByVal Value As RenvoRaPiecePattern)
            _boardList = Value
        End Set
    End Property
End Class
