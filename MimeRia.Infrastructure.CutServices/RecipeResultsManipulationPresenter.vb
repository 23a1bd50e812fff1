' Drives drag-and-drop editing of cut patterns. init wires the form's mouse and inventory events
' to handlers. Those handlers keep the drag state on the manipulation renderer: the active piece,
' grab and mouse points, target index, board insertion index and the dragging flags. On a drop
' they ask RenvoRaPieceModel to remove, insert or move pieces, then redraw the patterns and stats,
' and afterDropCleanUp resets the drag state after each completed drop. pCutPieceModel is set only
' in loadViewFromModel, so the handlers that use the model rely on it having run first.
Imports System.Drawing
Imports System.Windows.Forms
Imports MimeRia.Infrastructure.Interface.Constants

''' <summary>
''' Mediates drag-and-drop editing between the cut pattern form and RenvoRaPieceModel. Pieces can
''' be reordered within patterns, and inventory boards moved in or out.
''' </summary>
Public Class RecipeResultsManipulationPresenter
    Inherits RecipeResultsBasePresenter

    ''' <summary>
    ''' The model being edited; every remove, insert, stats and tooltip call goes to it.
    ''' </summary>
    Private pCutPieceModel As RenvoRaPieceModel
    Private _productName As String
    ''' <summary>
    ''' Created by getRenderer in init. It holds all the drag state the handlers share, so they read
    ''' and write it there rather than in presenter fields.
    ''' </summary>
    Private _manipulateCutPatternsRenderer As IMasterCutPatternRenderer
    Private _recipeResultsMaterialLists As RecipeResultsMaterialLists
    Private _masterCollection As Collection
    ''' <summary>
    ''' Level of an inventory board picked up out of a pattern, recorded in processSelectedPiece.
    ''' afterDropCleanUp does not reset it, so it keeps the last recorded value.
    ''' </summary>
    Protected m_tempRecipeIndex As Integer = -1
    ''' <summary>
    ''' Because it is Shared, one registered delegate serves every instance of this presenter.
    ''' </summary>
    Private Shared _del_save_scenario As [Delegate] 'allow this function to be modifiable

    ''' <summary>
    ''' True while a board taken out of a pattern is being dragged. It tells the drop handlers to
    ''' remove the board from its old level first, and afterDropCleanUp clears it.
    ''' </summary>
    Protected m_removingInventory As Boolean = False

    ''' <summary>
    ''' Confirmation shown when a prepull piece is dropped onto a pattern position; Cancel abandons
    ''' the drop without touching the model.
    ''' </summary>
    Private Const MSG As String = "You are converting a Prepull to a piece that will be cut." & ControlChars.CrLf & _
    "If you click OK, you will not be able to convert this piece back to a prepull piece in this scenario."

    Protected Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Each call builds a new presenter; no instance is kept.
    ''' </summary>
    Public Shared Function GetInstance() As RecipeResultsManipulationPresenter
        Return New RecipeResultsManipulationPresenter()
    End Function

    ''' <summary>
    ''' Writes the shared field, so registering on any instance replaces the delegate for all of
    ''' them.
    ''' </summary>
    Public Sub RegisterSaveScenarioDelegate(ByRef del_save_scenario As [Delegate])
        _del_save_scenario = del_save_scenario
    End Sub

    Public Overloads Property ProductName() As String
        Get
            Return _productName
        End Get
        Set(ByVal value As String)
            _productName = value
        End Set
    End Property

    ''' <summary>
    ''' Passed to ValidMove when a piece drag starts; the form's EnforceSortOrder event changes it.
    ''' </summary>
    Private pEnforceSortOrder As Boolean = True

    ''' <summary>
    ''' The base init installs the plain cut renderer first, and it is then replaced by the
    ''' manipulation renderer. The renderer must exist before the handler is attached to its
    ''' MasterCutPatternHasChanged event.
    ''' </summary>
    Protected Overrides Sub init()
        MyBase.init()
        _manipulateCutPatternsRenderer = getRenderer()

        ''' set up the GUI
        FrmRecipeResultsScenario().StatsRenderer(RecipeResultsStatsManipulationRenderer.GetInstance())
        FrmRecipeResultsScenario().CutPatternRenderer(_manipulateCutPatternsRenderer)

        ' Mouse down starts a drag, mouse moves track hovering and dragging, and both mouse up and
        ' InventoryDropped end in dropPieceIntoMasterCutPattern.
        AddHandler FrmRecipeResultsScenario().CutPatternMouseIsMoving, AddressOf cutPatternMouseIsMoving
        AddHandler FrmRecipeResultsScenario().CutPatternMouseIsDown, AddressOf processSelectedPiece
        AddHandler FrmRecipeResultsScenario().CutPatternMouseIsUp, AddressOf dropPieceIntoMasterCutPattern
        AddHandler FrmRecipeResultsScenario().DropInAvailableInventoryArea, AddressOf MoveBoardToInventory
        AddHandler FrmRecipeResultsScenario().InsideAvailableInventoryArea, AddressOf setOverAvailableInventoryArea
        AddHandler FrmRecipeResultsScenario().InventoryLengthSelected, AddressOf inventoryLengthSelected
        AddHandler FrmRecipeResultsScenario().InventoryOverMasterCutPattern, AddressOf processUnderlyingTargetPiece
        AddHandler FrmRecipeResultsScenario().InventoryDropped, AddressOf dropPieceIntoMasterCutPattern
        ' Any pattern change the renderer reports refreshes the product counts in the inventory
        ' grid.
        AddHandler _manipulateCutPatternsRenderer.MasterCutPatternHasChanged, AddressOf UpdateInventory
        AddHandler FrmRecipeResultsScenario().NewScenario, AddressOf saveNewScenario
        AddHandler FrmRecipeResultsScenario().MasterCutPatternDetail, AddressOf MasterCutPatternDetail

        AddHandler FrmRecipeResultsScenario().EnforceSortOrder, AddressOf setEnforceSortOrder
    End Sub

    ''' <summary>
    ''' pDataModel must be an RenvoRaPieceModel, or the cast throws. The inventory grid is filled
    ''' before the patterns and stats are drawn.
    ''' </summary>
    Protected Overrides Sub loadViewFromModel()
        pCutPieceModel = CType(pDataModel, RenvoRaPieceModel)
        setUpAvailableInventoryDataGrid()

        FrmRecipeResultsScenario().RenderCutPatterns(pCutPieceModel.GetCutPiecePattern)
        FrmRecipeResultsScenario().RenderStats(pCutPieceModel.GetStats)
    End Sub

    Protected Function FrmRecipeResultsScenario() As RenvoRaPatternForm
        Return CType(pIMVPView, RenvoRaPatternForm)
    End Function

    Protected Overridable Function getRenderer() As IMasterCutPatternRenderer
        Return RecipeResultsManipulationRenderer.GetInstance()
    End Function


    ''' <summary>
    ''' The grid lists only stock of the product named by ProductName, at locations filtered for
    ''' manual cut patterns.
    ''' </summary>
    Protected Overridable Sub setUpAvailableInventoryDataGrid()
        Dim validLocations As ArrayList = getValidInventoryLocations()
        Dim productID As String = WorkOrderFacade.GetInstance().GetProductID(ProductName)
        Dim col As Collection = Inventory.GetInstance.GetProducts(productID, "", validLocations)

        FrmRecipeResultsScenario().PopulateInventoryData(col)
    End Sub

    Private Function getValidInventoryLocations() As ArrayList
        Dim theCollection As New ArrayList()
        ' Only the Location value of each filtered row is passed on to the inventory query.
        Dim rows As DataRow() = InventoryLocationsBuilder.GetInstance().GetFilteredLocations(InventoryLocationType.FilterInventoryLocationsManualCutPattern)
        For Each row As DataRow In rows
            theCollection.Add(row.Item("Location"))
        Next
        Return theCollection
    End Function

    Private Function activePieceSet() As Boolean
        Return rendererActivePiece IsNot Nothing
    End Function

    Private Function isMovablePiece(ByRef piece As PieceRectangleModel) As Boolean
        If piece Is Nothing OrElse Not piece.IsMovable Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' While dragging with an active piece, the call goes to processNoTargetAvailable or
    ''' processUnderlyingTargetPiece, depending on whether a piece lies under the mouse. When not
    ''' dragging, the hovered piece becomes active only if it is movable, and the tooltip is
    ''' refreshed. The patterns are redrawn on every move.
    ''' </summary>
    Private Sub cutPatternMouseIsMoving(ByVal point As Point, ByVal dragging As Boolean)
        _manipulateCutPatternsRenderer.MousePoint() = point
        Dim pieceBelowMouse As PieceRectangleModel = CType(_manipulateCutPatternsRenderer.FindPiece(), PieceRectangleModel)
        If dragging Then
            If activePieceSet() Then
                If pieceBelowMouse Is Nothing Then
                    processNoTargetAvailable(point)
                Else
                    'traffic copper
                    processUnderlyingTargetPiece(point)
                End If
            End If
        Else
            If isMovablePiece(pieceBelowMouse) Then
                rendererActivePiece = pieceBelowMouse
            Else
                rendererActivePiece = Nothing
            End If
            setToolTip()
        End If
        FrmRecipeResultsScenario().RenderCutPatterns()
    End Sub

    ''' <summary>
    ''' If a movable piece is active, a drag within the patterns starts and the view is redrawn with
    ''' the pattern ValidMove returns. Otherwise, over a placed inventory board, the board's level
    ''' is recorded and an inventory drag starts for its product, marked for removal from the old
    ''' place on drop.
    ''' </summary>
    Private Sub processSelectedPiece( point As Point)
        If activePieceSet() Then
            '   we've selected a piece for moving within the same Masterpattern
            Dim piece As PieceRectangleModel = rendererActivePiece
            _manipulateCutPatternsRenderer.GrabPoint = point
            _manipulateCutPatternsRenderer.Dragging() = True
            _manipulateCutPatternsRenderer.RemakeBoardList = True
            FrmRecipeResultsScenario().RenderCutPatterns(pCutPieceModel.ValidMove(piece, pEnforceSortOrder))
        ElseIf overInventoryPiece() Then
            m_removingInventory = True

            'Get the piece recipe
            Dim piecebelowmouse As PieceRectangleModel = CType(_manipulateCutPatternsRenderer.FindPiece(), PieceRectangleModel)

            ' The level lets either drop handler remove the board from where it was, whether it
            ' lands back in a pattern or in the inventory area.
            m_tempRecipeIndex = piecebelowmouse.Level()
            'remove the piece

            Dim product As Product = pCutPieceModel.GetProduct(piecebelowmouse)
            ' Reuses the grid's inventory-drag path, starting at the board's top-left corner.
            inventoryLengthSelected(New Point(piecebelowmouse.Rectangle.X, piecebelowmouse.Rectangle.Y), product)


        End If
    End Sub

    ''' <summary>
    ''' Acts only when an active piece is over another piece. An inventory drag updates the board
    ''' insertion index, while a piece drag sets the target index for reordering.
    ''' </summary>
    Private Sub processUnderlyingTargetPiece(ByVal point As Point)
        Dim pieceUnderMouse As PieceRectangleModel = CType(_manipulateCutPatternsRenderer.FindPiece(), PieceRectangleModel)
        _manipulateCutPatternsRenderer.MousePoint() = point

        If activePieceSet() AndAlso (pieceUnderMouse IsNot Nothing) Then
            If _manipulateCutPatternsRenderer.DraggingInventory Then
                '' only if the dragging inventory
                _manipulateCutPatternsRenderer.BoardInsertion = _manipulateCutPatternsRenderer.InsertBoardAt(point)
            Else
                '' allow board sorting
                _manipulateCutPatternsRenderer.SetTagetIndex(pieceUnderMouse, point)
            End If
        End If
        FrmRecipeResultsScenario().RenderCutPatterns()
    End Sub

    ''' <summary>
    ''' With nothing under the mouse, a piece drag loses its insertion point, but an inventory drag
    ''' still gets one from the point. The target index is cleared in both cases.
    ''' </summary>
    Private Sub processNoTargetAvailable(ByVal point As Point)
        If _manipulateCutPatternsRenderer.DraggingInventory Then
            _manipulateCutPatternsRenderer.BoardInsertion = _manipulateCutPatternsRenderer.InsertBoardAt(point)
        Else
            _manipulateCutPatternsRenderer.BoardInsertion = -1
        End If
        _manipulateCutPatternsRenderer.TargetIndex() = -1
    End Sub

    ''' <summary>
    ''' An inventory drag inserts at the board insertion index. A piece drag either keeps the
    ''' current pattern or removes the piece and reinserts it. Every path that gets past the early
    ''' exit cleans up, recomputes stats and redraws.
    ''' </summary>
    Private Sub dropPieceIntoMasterCutPattern(ByVal point As Point)
        '   check to see if any of flags are set
        If Not activePieceSet() Then
            Return
        End If
        '   the board recipe being dropped
        Dim piece As PieceRectangleModel = rendererActivePiece
        Dim newMasterPattern As MasterCutPiecePattern
        Dim ixTEMP As Integer

        ' Needs both an insertion point and a target because only then is the prepull about to
        ' land in a covered area. Cancel resets the drag state and redraws.
        If piece.PieceType = PieceRectangleModel.CutPieceType.Prepull AndAlso _
      _manipulateCutPatternsRenderer.BoardInsertion <> -1 AndAlso _
      _manipulateCutPatternsRenderer.TargetIndex <> -1 Then
            'this piece is a prepull
            'and the mouse is over a MasterCutPattern
            '.. this the the case when you drag a covered piece out and you are about to drop it back in to a covered area
            Dim results As DialogResult = MessageBox.Show(MSG, My.Application.Info.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If (results <> DialogResult.OK) Then
                afterDropCleanUp()
                FrmRecipeResultsScenario().RenderCutPatterns()
                Return
            End If

        End If


        ixTEMP = _manipulateCutPatternsRenderer.BoardInsertion
        If _manipulateCutPatternsRenderer.DraggingInventory Then
            'a piece for adding has been selected
            If m_removingInventory Then
                pCutPieceModel.RemoveIventory(m_tempRecipeIndex)
                ' Removing the board first shifts later positions down by one. Example: a board
                ' taken from level 2 and dropped at 5 is inserted at 4, while one dropped at 1
                ' stays at 1.
                If m_tempRecipeIndex < ixTEMP Then
                    ixTEMP -= 1
                End If
            End If

            newMasterPattern = pCutPieceModel.InsertInventory(ixTEMP, piece)
        Else
            '   a piece has been selected for moving within the same MasterPattern
            Dim ixTargetPiece As Integer = -1
            Dim targetIndex As Integer = _manipulateCutPatternsRenderer.TargetIndex
            ' An insertion point with no target means the drop landed on the piece's own
            ' underlying spot, and the pattern is kept.
            If ixTEMP = -1 OrElse targetIndex <> -1 Then
                ' not over a prepull area AND not over the underlying piece
                If ixTEMP <> -1 Then ixTargetPiece = _manipulateCutPatternsRenderer.getPieceIdOfTargetIndex()
                ' Dropping onto the dragged piece itself leaves the model unchanged.
                If ixTargetPiece = piece.PieceID Then
                    ' over the original piece so set back
                    newMasterPattern = pCutPieceModel.GetCutPiecePattern()
                ElseIf piece.PieceType = PieceRectangleModel.CutPieceType.Prepull AndAlso ixTEMP = -1 Then
                    ' over a prepull area
                    newMasterPattern = pCutPieceModel.GetCutPiecePattern()
                Else
                    'over a new location or a prepull area
                    pCutPieceModel.RemovePiece(piece)
                    ' Both indexes can be -1 here. For example, a non-prepull piece dropped with
                    ' no insertion point keeps ixTargetPiece at -1 and is still removed and
                    ' reinserted.
                    newMasterPattern = pCutPieceModel.InsertPiece(ixTEMP, ixTargetPiece, piece)
                End If
            Else
                'dropped over the underlying piece
                newMasterPattern = pCutPieceModel.GetCutPiecePattern()
            End If
        End If

        afterDropCleanUp()

        calculateStats()
        ' Set whenever a new pattern is passed to RenderCutPatterns, here, on drag start and in
        ' MoveBoardToInventory.
        _manipulateCutPatternsRenderer.RemakeBoardList = True
        FrmRecipeResultsScenario().RenderCutPatterns(newMasterPattern)
    End Sub

    ''' <summary>
    ''' Starts an inventory drag, either from the grid or from processSelectedPiece. Grab and mouse
    ''' points both start at the given point, a temporary piece is built for the product, and target
    ''' tracking runs at once so the insertion index is known before any move.
    ''' </summary>
    Private Sub inventoryLengthSelected(ByVal point As Point, ByRef draggingInventory As Product)
        _manipulateCutPatternsRenderer.Dragging() = True
        _manipulateCutPatternsRenderer.DraggingInventory = True
        _manipulateCutPatternsRenderer.MousePoint() = point
        _manipulateCutPatternsRenderer.GrabPoint() = point
        rendererActivePiece = buildRawInventoryPiece(point, draggingInventory)
        processUnderlyingTargetPiece(point)
    End Sub

    Private Function buildRawInventoryPiece(ByVal point As Point, ByVal product As Product) As PieceRectangleModel
        ' The piece starts 30 left of and 10 above the point; for example, a point at (100, 50)
        ' gives a piece at (70, 40).
        Dim recipe As PieceRectangleModel = _manipulateCutPatternsRenderer.IndividualPieceBuilder(product.DecimalLength, CInt(point.X - (30)), CInt(point.Y - (10)))
        recipe.Length = product.DecimalLength
        ' This marker id lets overInventoryPiece tell a board dragged from the grid apart from one
        ' already placed in a pattern.
        recipe.PieceID = RecipeResultsManipulationRenderer.INVENTORY_PRODIX
        recipe.Product = product
        Return recipe
    End Function

    ''' <summary>
    ''' Requires RegisterSaveScenarioDelegate to have been called; the presenter closes right after
    ''' the delegate returns.
    ''' </summary>
    Private Sub saveNewScenario()
        _del_save_scenario.DynamicInvoke(pCutPieceModel.GetScenario)
        Close()
    End Sub

    ''' <summary>
    ''' CType throws if the configured value cannot be converted to Double.
    ''' </summary>
    Protected Overridable Function getInitialOffcut_fromConfig() As Double
        Return CType(Library.ConfigValueFacade.GetInstance().GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.InitialOffcut.Name).Value, Double)
    End Function

    ''' <summary>
    ''' True only for an inventory-type piece under the mouse that is not the temporary piece built
    ''' for a drag.
    ''' </summary>
    Private Function overInventoryPiece() As Boolean
        Dim piece As PieceRectangleModel = CType(_manipulateCutPatternsRenderer.FindPiece(), PieceRectangleModel)
        If piece Is Nothing OrElse piece.PieceID = RecipeResultsManipulationRenderer.INVENTORY_PRODIX Then
            Return False
        Else
            Return piece.PieceType = PieceRectangleModel.CutPieceType.Inventory
        End If
    End Function

    ''' <summary>
    ''' An inventory drag gets a drop hint, and anything else gets the no-drop cursor; normal hover
    ''' and drag tracking then continues.
    ''' </summary>
    Private Sub setOverAvailableInventoryArea(ByVal point As Point, ByVal dragging As Boolean)
        If _manipulateCutPatternsRenderer.DraggingInventory Then
            FrmRecipeResultsScenario().SetCutPatternToolTip("Drop here")
        Else
            FrmRecipeResultsScenario().CursorSetToNo()
        End If
        cutPatternMouseIsMoving(point, dragging)
    End Sub

    ''' <summary>
    ''' Clears the drag state held on the renderer and the removal flag. m_tempRecipeIndex is left
    ''' as it is.
    ''' </summary>
    Private Sub afterDropCleanUp()
        _manipulateCutPatternsRenderer.DraggingInventory() = False
        _manipulateCutPatternsRenderer.Dragging = False
        _manipulateCutPatternsRenderer.TargetIndex() = -1
        _recipeResultsMaterialLists = Nothing
        rendererActivePiece = Nothing
        m_removingInventory = False
    End Sub

    ''' <summary>
    ''' Only a board taken out of a pattern is actually removed. A drag from the grid, or a piece
    ''' drag dropped here, is just cancelled and redrawn.
    ''' </summary>
    Private Sub MoveBoardToInventory()
        If Not _manipulateCutPatternsRenderer.DraggingInventory OrElse Not m_removingInventory Then
            afterDropCleanUp()
            FrmRecipeResultsScenario().RenderCutPatterns()
        Else
            Dim newMasterPattern As MasterCutPiecePattern = pCutPieceModel.RemoveIventory(m_tempRecipeIndex)
            afterDropCleanUp()
            _manipulateCutPatternsRenderer.RemakeBoardList = True
            FrmRecipeResultsScenario().RenderCutPatterns(newMasterPattern)
            calculateStats()
        End If
    End Sub

    Private Sub calculateStats()
        FrmRecipeResultsScenario().RenderStats(pCutPieceModel.GetStats)
    End Sub

    Private Sub UpdateInventory()
        FrmRecipeResultsScenario().UpdateInventoryData(pCutPieceModel.GetProductCount)
    End Sub

    ''' <summary>
    ''' The tooltip text comes from the model for the hovered piece; an empty string removes the
    ''' tooltip instead.
    ''' </summary>
    Private Function setToolTip() As Boolean
        Dim rtn As Boolean = False

        Dim piecebelowmouse As PieceRectangleModel = CType(_manipulateCutPatternsRenderer.FindPiece(), PieceRectangleModel)
        Dim toolTipString As String = pCutPieceModel.ToolTipInfo(piecebelowmouse)

        If toolTipString.Equals(String.Empty) Then
            FrmRecipeResultsScenario().RemoveToolTip()

        Else
            FrmRecipeResultsScenario().SetCutPatternToolTip(toolTipString)
        End If

        Return rtn
    End Function

    ''' <summary>
    ''' Kept on the renderer so that presenter and renderer see the same active piece; setting it to
    ''' Nothing ends the hover selection.
    ''' </summary>
    Private Property rendererActivePiece() As PieceRectangleModel
        Get
            Return CType(_manipulateCutPatternsRenderer.ActivePiece, PieceRectangleModel)
        End Get
        Set(ByVal value As PieceRectangleModel)
            _manipulateCutPatternsRenderer.ActivePiece = value
        End Set
    End Property


    Private Sub MasterCutPatternDetail()
        pCutPieceModel.GetCutPatternDetails()
    End Sub


    ''' <summary>
    ''' Takes effect on the next drag start, when the value is passed to ValidMove.
    ''' </summary>
    Private Sub setEnforceSortOrder(ByVal enforce As Boolean)
        pEnforceSortOrder = enforce
    End Sub


End Class
