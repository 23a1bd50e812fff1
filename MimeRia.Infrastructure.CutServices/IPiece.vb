''' <summary>
''' Cut piece with a length, level, id and plot label, plus an Equals member that takes an Object.
''' </summary>
Public Interface IPiece
    Property Length() As Double

    Property Level() As Integer
    Property PieceID() As Integer
    Property PlotLabel() As String
    Overloads Function Equals(ByVal piece As Object) As Boolean
End Interface
