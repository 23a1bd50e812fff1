' Extends the cut-pattern renderer: it computes a target index from a piece and a point, and reads
' the piece id at the target index.
Imports System.Drawing
Public Interface IMasterCutPatternRenderer
    Inherits IRendererCutPattern


    Function SetTagetIndex(ByVal piece As PieceRectangleModel, ByVal point As Point) As Integer
    Function getpieceidoftargetindex() As Integer

End Interface
