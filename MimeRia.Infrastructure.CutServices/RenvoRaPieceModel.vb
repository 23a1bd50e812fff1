' Model behind the manual cut pattern. It returns the master cut piece pattern and its stats, and
' edits boards and pieces. Inserting or removing inventory, inserting a piece and ValidMove return
' a MasterCutPiecePattern, while RemovePiece returns nothing. It also supplies product counts,
' tooltip text, pattern details, the scenario and the product for a piece.
Imports System.Windows.Forms.ComponentModel.Com2Interop
Public Interface RenvoRaPieceModel

    Function GetCutPiecePattern() As MasterCutPiecePattern
    Function GetStats() As RecipeResultsStatsCollection
    Function InsertInventory(ByVal boardIndex As Integer, ByVal piece As PieceRectangleModel) As MasterCutPiecePattern
    Function RemoveIventory(ByVal boardIndex As Integer) As MasterCutPiecePattern
    Function InsertPiece(ByVal boardIndex As Integer, ByVal index As Integer, ByVal piece As PieceRectangleModel) As MasterCutPiecePattern
    ''' <summary>
    ''' Unlike InsertPiece, which takes board and position indices, removal takes the piece itself.
    ''' </summary>
    Sub RemovePiece(ByVal piece As PieceRectangleModel)
    ''' <summary>
    ''' enforceSortOrder matches the flag from RenvoRaPatternForm.EnforceSortOrder.
    ''' </summary>
    Function ValidMove(ByVal piece As PieceRectangleModel, ByVal enforceSortOrder As Boolean) As MasterCutPiecePattern
    Function GetProductCount() As ArrayList
    Function ToolTipInfo(ByVal piece As PieceRectangleModel) As String
    Sub GetCutPatternDetails()
    Function GetScenario() As Object()
    Function GetProduct(ByVal piece As PieceRectangleModel) As Product
End Interface
