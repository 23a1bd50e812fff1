''' <summary>
''' Pattern stored as ordered levels, each an IMultiPieceModel. Levels are added, inserted, or
''' removed by index or by instance. Pieces are added, inserted or removed using a piece index and a
''' level index.
''' </summary>
Public Interface RenvoRaPiecePattern
    Function Level(ByVal index As Integer) As IMultiPieceModel
    Function LevelCount() As Integer
    Sub AddLevel(ByVal level As IMultiPieceModel)
    Sub InsertLevel(ByVal index As Integer, ByVal level As IMultiPieceModel)
    Function RemoveLevel(ByVal index As Integer) As IMultiPieceModel
    Sub RemoveLevel(ByVal level As IMultiPieceModel)

    Function PieceCount() As Integer
    Sub AddPiece(ByVal piece As IPiece)
    ''' <summary>
    ''' The piece index comes first and the level index second, the same order RemovePiece uses.
    ''' </summary>
    Sub InsertPiece_ToLevel(ByVal index As Integer, ByVal levelIndex As Integer, ByVal piece As IPiece)
    Function RemovePiece(ByVal index As Integer, ByVal levelIndex As Integer) As IPiece
End Interface
