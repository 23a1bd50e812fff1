' Renderer for an interactive cut pattern. It tracks mouse, grab and drag state, the active piece,
' a board list with a rebuild flag, and x and y scales. It maps a point to a board insertion index
' and a pixel count to a length, builds a single piece at a position, and raises
' MasterCutPatternHasChanged.
Imports System.Drawing
Public Interface IRendererCutPattern
    Inherits IRenderer

    Function FindPiece() As IPieceModel

    Property GrabPoint() As Point

    Property DraggingInventory() As Boolean
    Property Dragging() As Boolean
    Property Decorating() As Boolean
    Property MousePoint() As Point
    Property TargetIndex() As Integer
    Property ActivePiece() As IPieceModel
    Property BoardList() As RenvoRaPiecePattern
    Property RemakeBoardList() As Boolean
    Property xScale() As Double
    Property yScale() As Double

    Function InsertBoardAt(ByVal point As Point) As Integer
    Property BoardInsertion() As Integer
    Function IndividualPieceBuilder(ByVal length As Double, ByVal X As Integer, ByVal Y As Integer) As IPieceModel
    Function GetLength(ByVal pix As Integer) As Double

    Event MasterCutPatternHasChanged()
End Interface
