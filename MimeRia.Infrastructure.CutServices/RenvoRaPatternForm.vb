' Manual cut-pattern form. Beyond rendering, it fills and updates an inventory list and shows or
' removes a tooltip and a no-entry cursor. It raises events for mouse down, up and move over the
' pattern, for picking, dragging and dropping inventory over the pattern or the
' available-inventory area, and for a new scenario, pattern detail and sort-order enforcement.
Imports System.Drawing
Imports Microsoft.VisualBasic


Public Interface RenvoRaPatternForm
    Inherits IRecipeResultsBase

    Sub PopulateInventoryData(ByVal productsAtSelectedLocations As Collection)
    Sub UpdateInventoryData(ByVal prodCounts As ArrayList)
    Sub SetCutPatternToolTip(ByVal message As String)
    Sub RemoveToolTip()
    Sub CursorSetToNo()

    Event CutPatternMouseIsDown(ByVal point As Point)
    Event CutPatternMouseIsUp(ByVal point As Point)
    Event CutPatternMouseIsMoving(ByVal point As Point, ByVal dragging As Boolean)
    ''' <summary>
    ''' prod is ByRef, so a handler can assign a product and the code that raises the event reads
    ''' the new value after RaiseEvent returns.
    ''' </summary>
    Event InventoryLengthSelected(ByVal point As Point, ByRef prod As Product)
    Event InventoryOverMasterCutPattern(ByVal point As Point)
    Event InventoryDropped(ByVal point As Point)
    Event DropInAvailableInventoryArea()
    Event InsideAvailableInventoryArea(ByVal point As System.Drawing.Point, ByVal dragging As Boolean)
    Event NewScenario()
    Event MasterCutPatternDetail()
    ''' <summary>
    ''' Reports whether sort order should be enforced. RenvoRaPieceModel.ValidMove takes the same flag.
    ''' </summary>
    Event EnforceSortOrder(ByVal enforce As Boolean)

End Interface
