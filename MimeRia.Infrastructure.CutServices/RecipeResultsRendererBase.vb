''' <summary>
''' Base of the renderers that draw recipe results as boards of cut pieces: the shared pens, font
''' and margins, and the marker for where a dragged piece would be inserted.
''' </summary>
Public MustInherit Class RecipeResultsRendererBase
    Inherits RendererBase

    ''' <summary>
    ''' The shortest board length the scale allows for: a 16 ft board.
    ''' </summary>
    Protected Const DEFAULT_INV_LENGTH_MM As Double = 4876.8
    Protected pQuietZoneX As Integer = 10
    Protected pInvFont As New Font("Arial", 8)
    Protected pInvPen As New Pen(Color.Black, 1)
    Protected pFontBrush As New SolidBrush(Color.Black)

    ''' <summary>
    ''' A thick green upright line on board BoardInsertion, at the left edge of piece TargetIndex
    ''' or after the last piece when TargetIndex is past the end.
    ''' </summary>
    Protected Function drawPieceInsertion(ByRef g As Graphics) As Graphics
        Dim renderer As IRendererCutPattern = CType(Me, IRendererCutPattern)
        Dim level As IMultiPieceModel = renderer.BoardList.Level(renderer.BoardInsertion)
        If level.PieceCount = 0 Then Return g
        Dim target As Integer = Math.Min(renderer.TargetIndex, level.PieceCount - 1)
        Dim rect As Rectangle = CType(level.Piece(target), IPieceModel).Rectangle
        Dim x As Integer = If(renderer.TargetIndex >= level.PieceCount, rect.Right, rect.X)
        Using insertionPen As New Pen(Color.DarkGreen, 3)
            g.DrawLine(insertionPen, x, rect.Y, x, rect.Bottom)
        End Using
        Return g
    End Function

    Protected Function drawPieceInsertionPoint(ByRef g As Graphics) As Graphics
        Return drawPieceInsertion(g)
    End Function
End Class
