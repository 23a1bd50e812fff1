''' <summary>
''' Index-based list of IPiece objects with add, insert, count and a Double Length. RemovePiece
''' takes an index and returns an IPiece.
''' </summary>
Public Interface IMultiPieceModel
    Function Piece(ByVal index As Integer) As IPiece
    Sub AddPiece(ByVal piece As IPiece)
    Sub InsertPiece(ByVal index As Integer, ByVal piece As IPiece)
    Function RemovePiece(ByVal index As Integer) As IPiece
    Function PieceCount() As Integer
    Function Length() As Double
End Interface
