' Drives the bundle-definition screen by wiring the form's tree, mouse, keyboard and button events
' to handlers that show a product's bundles, select pieces, drag them within a bundle or into
' another one, and auto-sort or square bundles. Each product's bundle list is cached in pProductHT
' under the product node text as a 1-based Collection of BundleDataModel, with the New Bundle
' placeholder appended when the list is built. _bundleNodes points at the list on screen, and the
' renderers' currentBundle, activeBundle, BoardInsertion, TargetIndex and ActivePiece carry drag
' state from mouse-down through move to mouse-up. Squaring starts on a new thread from the
' IObserver Update method, after showProgressFrm dispatches ObserveColorProgressBar with this
' presenter. Saving runs the model's constraint checks, lets the user accept any violations, then
' persists pProductHT and closes the form.
Imports Infrastructure.Interface
Imports Infrastructure.Library
Imports System.Drawing
Imports System.Text
Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public Class DefineBundlesPresenter
    Inherits MVPPresenterBase
    Implements Observer.IObserver


#Region "Declarations"

    Public Const UNFOUND_PRODUCT_UNIT_SIZE As Integer = 30
    ''' <summary>
    ''' Label for a bundle with no numbering. setBundleNamesOnTree keeps this text instead of giving
    ''' a number, and checkForUndefinedBundleAtIndex replaces it with "1" once pieces move in or
    ''' out.
    ''' </summary>
    Public Const UNDEFINED_BUNDLE_TEXT As String = "Undefined"
    ''' <summary>
    ''' ID of the empty placeholder bundle appended when a bundle list is built. Dropping pieces
    ''' onto it gives it a real ID and appends a fresh placeholder.
    ''' </summary>
    Public Const NEW_BUNDLE_TEXT As String = "New Bundle"
    Private _model As IDefineBundlesAdaptor
    Private _defineBundlesRenderer As IRendererCutPattern
    Private _displayBundlesRenderer As DisplayBundlesRenderer
    Private _autoSortOptionsPresenter As AutoSortOptionsPresenter
    Private pAutoSortDataModel As AutoSortDataModel
    ''' <summary>
    ''' Refers to the same Collection stored in pProductHT for the product on screen, so edits made
    ''' through it change the cache. Its indexes are 1-based and match the display renderer's
    ''' currentBundle.
    ''' </summary>
    Private _bundleNodes As Collection
    ''' <summary>
    ''' Row position of the last piece removed during a drop. addActivePieceToModel uses it to pull
    ''' the target slot back by one when it reinserts into that same row. It is -1 when no drop is
    ''' in progress.
    ''' </summary>
    Private pRemoveIndex As Integer
    ''' <summary>
    ''' Cache keyed by product node text, each value a Collection of BundleDataModel that is built
    ''' the first time the product is shown or sorted. Validation and saving are given the whole
    ''' table.
    ''' </summary>
    Private pProductHT As New Hashtable
    ''' <summary>
    ''' Image given to every bundle this presenter creates. It is also handed to Model.LoadTree when
    ''' the view loads.
    ''' </summary>
    Private bundleImage As Image
    ''' <summary>
    ''' Flipped on every toggle event from the form rather than read from the keyboard.
    ''' processSelectedPiece uses the Control flag to add a piece and the Shift flag to select a
    ''' range.
    ''' </summary>
    Private pControlKeyDown As Boolean
    Private pShiftKeyDown As Boolean
    Private _PresenterProxy As PresenterProxy = PresenterProxy.GetInstance
    Private pSquareProduct As SquareBundleProduct = SquareBundleProduct.GetInstance
    ''' <summary>
    ''' Flat list of every piece of the product being auto-sorted. addPiecesToList fills it in
    ''' bundleBuilder, which then sorts it and slices it into bundles.
    ''' </summary>
    Private pCollectionOfAllPieces As Collection
    ''' <summary>
    ''' Unit size of the product on screen, read from the model when a product is selected or
    ''' squared. It is passed to the squaring adapters and caps the number of pieces per auto-sorted
    ''' bundle.
    ''' </summary>
    Private pUnitSize As Integer
    ''' <summary>
    ''' Checked by Update before it starts any squaring thread.
    ''' </summary>
    Private pSquareBundling As Boolean = True
    ''' <summary>
    ''' True only while squareCurrentBundle runs showProgressFrm. Update reads it to choose between
    ''' squaring one bundle and squaring all of them, so the choice depends on Update being called
    ''' during that dispatch.
    ''' </summary>
    Private pSquareOneBundle As Boolean
    ''' <summary>
    ''' True after the job root is selected. processSelectedProduct then reloads a product even when
    ''' _bundleNodes already points at its list, because selecting the root emptied both views.
    ''' </summary>
    Private pOnJobNode As Boolean = False

#End Region

#Region "Public Factory/Property"

    ''' <summary>
    ''' Returns a new presenter on each call, not a shared instance.
    ''' </summary>
    Public Shared Function GetInstance() As DefineBundlesPresenter

        Dim presenter As New DefineBundlesPresenter
        Return presenter

    End Function

    Public Sub New()

        ' autoSortButtonClicked fetches this model from its factory again before each auto-sort
        ' dialog.
        pAutoSortDataModel = AutoSortDataModel.GetInstance()

    End Sub

    ''' <summary>
    ''' Casts the base DataModel to the adaptor interface on the first read and keeps the result; an
    ''' explicit set overrides it. A DataModel that does not implement IDefineBundlesAdaptor makes
    ''' DirectCast throw InvalidCastException. A Nothing DataModel leaves the field empty, so the
    ''' cast is tried again on the next read.
    ''' </summary>
    Public Property Model() As IDefineBundlesAdaptor
        Get
            If _model Is Nothing Then
                _model = DirectCast(Me.DataModel, IDefineBundlesAdaptor)
            End If
            Return _model
        End Get
        Set(ByVal Value As IDefineBundlesAdaptor)
            _model = Value
        End Set
    End Property

#End Region

#Region "View updated"
    ''' <summary>
    ''' Subscribes the handlers to the form's events and installs the two renderers on their user
    ''' controls. Every handler reads both renderer fields, so they assume init has already run.
    ''' </summary>
    Protected Overrides Sub init()
        MyBase.init()
        _autoSortOptionsPresenter = AutoSortOptionsPresenter.GetInstance()

        AddHandler frmDefineBundles.DefineBundleMouseIsMoving, AddressOf defineBundleMouseIsMoving
        AddHandler frmDefineBundles.DefineBundleMouseIsDown, AddressOf processSelectedPiece
        AddHandler frmDefineBundles.DefineBundleMouseIsUp, AddressOf dropPieceIntoBundlePattern
        AddHandler frmDefineBundles.CntlLostFocus, AddressOf cleanUpAndRender
        AddHandler frmDefineBundles.DisplayBundleMouseIsDown, AddressOf processSelectedBundle
        AddHandler frmDefineBundles.DisplayBundleMouseIsUp, AddressOf dropPieceIntoBundle
        AddHandler frmDefineBundles.Save, AddressOf saveToModel
        AddHandler frmDefineBundles.AutoSortClicked, AddressOf autoSortButtonClicked
        AddHandler frmDefineBundles.ControlKeyToggle, AddressOf controlKeyToggle
        AddHandler frmDefineBundles.ShiftKeyToggle, AddressOf shiftKeyToggle
        ' Progress reports from the shared square product are forwarded to the progress bar.
        AddHandler pSquareProduct.SquareBundleUpdate, AddressOf updateProgressBar
        AddHandler frmDefineBundles.ScoreBundlesClicked, AddressOf updateBundleScore
        AddHandler frmDefineBundles.SquareBundleClicked, AddressOf squareCurrentBundle

        AddHandler frmDefineBundles.tvJobProductBundle.AfterSelect, AddressOf defineBundleTree_AfterSelect

        ' The define-bundle renderer is used only through IRendererCutPattern. That interface
        ' carries the drag state (BoardList, BoardInsertion, TargetIndex, ActivePiece, Dragging)
        ' that the mouse handlers share.
        _defineBundlesRenderer = DirectCast(DefineBundlesRenderer.GetInstance, IRendererCutPattern)
        _displayBundlesRenderer = DisplayBundlesRenderer.GetInstance()
        frmDefineBundles.UserCtrlDefineBundle.IRenderer = _defineBundlesRenderer
        frmDefineBundles.UserCtrlDisplayBundles.IRenderer = _displayBundlesRenderer
    End Sub
    ''' <summary>
    ''' Fills the job/product/bundle tree from the model and sorts it with TreeSortComparer. The
    ''' square and score buttons and the piece editor start disabled until a bundle is chosen.
    ''' </summary>
    Protected Overrides Sub loadViewFromModel()
        Model.LoadTree(Me.DataModel, bundleImage, pProductHT, Me.frmDefineBundles.tvJobProductBundle)
        frmDefineBundles.tvJobProductBundle.TreeViewNodeSorter = TreeSortComparer.GetInstance
        frmDefineBundles.tvJobProductBundle.Sort()
        frmDefineBundles.btnSquareBundle.Enabled = False
        frmDefineBundles.btnScoreBundles.Enabled = False
        Me.enableUserCtrl(Me.frmDefineBundles.UserCtrlDefineBundle, False)
        Me.frmDefineBundles().tvJobProductBundle.ExpandAll()
    End Sub

    Private Delegate Sub delegateEnableUserCtrl(ByRef ctrl As System.Windows.Forms.UserControl, ByVal enable As Boolean)
    ''' <summary>
    ''' When called from a thread other than the control's, re-invokes itself through the delegate
    ''' on the control's thread; otherwise it sets Enabled directly.
    ''' </summary>
    Protected Sub enableUserCtrl(ByRef ctrl As System.Windows.Forms.UserControl, ByVal enable As Boolean)

        If ctrl.InvokeRequired() Then
            Dim test As New delegateEnableUserCtrl(AddressOf enableUserCtrl)
            ctrl.Invoke(test, New Object() {ctrl, enable})
        Else
            ctrl.Enabled = enable
        End If

    End Sub

    ''' <summary>
    ''' Does nothing; view changes arrive through the event handlers wired in init.
    ''' </summary>
    Protected Overrides Sub viewUpdated()

    End Sub

#End Region

#Region "Private"

    ''' <summary>
    ''' Casts the base view on each call. Every handler reaches the form through this, so IMVPView
    ''' must be a frmDefineBundles.
    ''' </summary>
    Private Function frmDefineBundles() As frmDefineBundles

        Return DirectCast(Me.IMVPView, frmDefineBundles)

    End Function

    ''' <summary>
    ''' Collects the bundle names returned by the model's unit-size and cart-length checks into one
    ''' message. With no violations it returns True without prompting. Otherwise OK means save
    ''' anyway, and Cancel returns False so the form stays open. Example: two unit-size violations
    ''' and no length violations produce the first heading, two indented names, then the OK/Cancel
    ''' lines.
    ''' </summary>
    Private Function validate() As Boolean

        Dim valid As Boolean = True
        Dim violatedUnitSize As Collection = Me.violatedUnitSize()
        Dim msg As New StringBuilder

        If violatedUnitSize.Count > 0 Then
            Dim key As String
            msg.AppendLine()
            msg.AppendLine("The following bundles break the unit size constraint:")
            For Each key In violatedUnitSize
                msg.AppendLine("  " & key)
            Next
            valid = False
        End If

        Dim violatedLength As Collection = Me.violatedLength()
        If violatedLength.Count > 0 Then
            Dim key As String
            msg.AppendLine()
            msg.AppendLine("The following bundles break the cart length constraint:")
            For Each key In violatedLength
                msg.AppendLine("  " & key)
            Next
            valid = False
        End If

        If Not valid Then
            msg.AppendLine()
            msg.AppendLine("Press OK to save")
            msg.AppendLine("Press Cancel to fix broken constraints")
            Dim result As DialogResult
            result = MessageBox.Show(msg.ToString(), My.Application.Info.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If result = DialogResult.OK Then
                valid = True
            Else
                valid = False
            End If
        End If

        Return valid

    End Function

    ''' <summary>
    ''' Both constraint checks are delegated to the model over the whole per-product cache.
    ''' </summary>
    Private Function violatedLength() As Collection

        Return Model.ViolatedLength(pProductHT)

    End Function

    Private Function violatedUnitSize() As Collection

        Return Model.ViolatedUnitSize(pProductHT)

    End Function

    ''' <summary>
    ''' Hands rootNode and the cache to the model. Every caller of this wrapper then runs
    ''' setBundleNamesOnTree to relabel the bundle nodes.
    ''' </summary>
    Private Sub iterateTreeNodes(ByVal rootNode As TreeNode)

        Model.IterateTreeNodes(rootNode, pProductHT)

    End Sub

    ''' <summary>
    ''' Loads the auto-sort model with the names of the products under the job root and preselects
    ''' the product implied by the tree selection. After the options dialog returns, it selects the
    ''' product the dialog ended on and rebuilds that product's bundles through bundleBuilder.
    ''' </summary>
    Private Sub showAutoSortFrm()

        ' autosort options form
        _autoSortOptionsPresenter.IMVPView = New FrmAutoSortOptions

        'Autosort product Items:

        Dim ItemIndex As Integer
        Dim CollectionOfProducts As New Collection
        Dim I As Integer

        ' Product nodes are the children of the job root Nodes(0). Their order defines the
        ' ActiveProduct index used everywhere below.
        For I = 0 To Me.frmDefineBundles().tvJobProductBundle.Nodes(0).Nodes.Count - 1
            CollectionOfProducts.Add(Me.frmDefineBundles().tvJobProductBundle.Nodes(0).Nodes(I).Text)
        Next
        pAutoSortDataModel.Products = CollectionOfProducts

        Dim node As TreeNode = Me.frmDefineBundles().tvJobProductBundle.SelectedNode

        ' Maps the selection to a product index. No selection leaves ItemIndex at its default 0. A
        ' bundle node uses its parent product's index, and the job node gives 0. Any other node is
        ' treated as a product. Example: a bundle under the second product gives ItemIndex 1.
        If node Is Nothing Then

            node = Me.frmDefineBundles().tvJobProductBundle.Nodes(0)
        ElseIf Me.Model.IsBundleNode(node) Then

            node = node.Parent
            ItemIndex = node.Index

        ElseIf Me.Model.IsJobNode(node) Then

            ItemIndex = 0
        Else
            ItemIndex = node.Index

        End If

        _autoSortOptionsPresenter.DataModel = pAutoSortDataModel
        pAutoSortDataModel.ActiveProduct = ItemIndex
        _autoSortOptionsPresenter.ShowDialog()
        ' Changing the selected node raises AfterSelect, so the product's bundles are shown before
        ' bundleBuilder reads the selection.
        Me.frmDefineBundles().tvJobProductBundle.SelectedNode = Me.frmDefineBundles().tvJobProductBundle.Nodes(0).Nodes(pAutoSortDataModel.ActiveProduct)

        bundleBuilder()

        Me.frmDefineBundles().UserCtrlDefineBundle.Render()
    End Sub

    ''' <summary>
    ''' Gets the product's bundles from the model, sorts them with BundleDataModelComparer, and
    ''' appends the New Bundle placeholder so it comes after every real bundle.
    ''' </summary>
    Private Function makeBundleDataCollection(ByVal productNode As TreeNode) As Collection

        Dim bundleDataCollection As New Collection

        bundleDataCollection = Model.MakeBundleDataCollection(productNode)
        SortCollection.Sort(bundleDataCollection, BundleDataModelComparer.GetInstance)
        bundleDataCollection.Add(Me.createNewBundle)
        Return bundleDataCollection

    End Function

    ''' <summary>
    ''' Builds the empty placeholder bundle. It has no cut pattern yet, so BoardListBuilder is asked
    ''' for one the first time it is displayed or targeted.
    ''' </summary>
    Private Function createNewBundle() As BundleDataModel
        Dim newBundle As BundleDataModel = BundleDataModel.GetInstance
        newBundle.Image = bundleImage
        newBundle.BundleID = NEW_BUNDLE_TEXT
        newBundle.Children = New ArrayList
        Return newBundle
    End Function

    ''' <summary>
    ''' On the first visit, builds and caches the product's bundle list and lets the model walk the
    ''' product node with it. It then points _bundleNodes and the display renderer at the cached
    ''' list and redraws.
    ''' </summary>
    Private Sub displayBundles(ByVal node As TreeNode)

        Dim productName As String
        productName = node.Text

        If pProductHT(productName) Is Nothing Then

            pProductHT(productName) = makeBundleDataCollection(node)
            Model.IterateTreeNodes(node, pProductHT)

        End If

        _bundleNodes = pProductHT(productName)
        _displayBundlesRenderer.ObjectToRender = pProductHT(productName)
        Me.frmDefineBundles().UserCtrlDisplayBundles.Render()


    End Sub

    ''' <summary>
    ''' Builds the bundle's cut pattern on first display, sized to the editor control's current
    ''' height and width. The pattern is stored on the bundle, so later edits and redraws work on
    ''' that same object.
    ''' </summary>
    Private Sub displayPiecesForNode(ByVal bundle As BundleDataModel)
        If bundle.CutPieceBundle Is Nothing Then
            bundle.CutPieceBundle = Model.BoardListBuilder(bundle, Me.frmDefineBundles.UserCtrlDefineBundle.Height(), Me.frmDefineBundles.UserCtrlDefineBundle.Width())
        End If

        _defineBundlesRenderer.BoardList = bundle.CutPieceBundle
        Me.frmDefineBundles.UserCtrlDefineBundle.Render()
    End Sub

    ''' <summary>
    ''' True whenever the renderer holds a selection model, even an empty one created by a modifier
    ''' click.
    ''' </summary>
    Private Function activePieceSet() As Boolean
        Return CBool(rendererActivePiece IsNot Nothing)
    End Function

    ''' <summary>
    ''' Turns the pointer into a drop target. InsertBoardAt gives the row, and
    ''' findNearestIndexOnLevel gives the slot in it, or -1 when the pointer lies in a row's edge
    ''' band. BoardInsertion must be set first, because isValidPieceInsertion may move it by one.
    ''' </summary>
    Private Sub processInsertionPoint(ByVal mousePoint As Point)
        Dim pieceData As BundlePieceData = CType(_defineBundlesRenderer.FindPiece(), BundlePieceData)
        _defineBundlesRenderer.MousePoint = mousePoint
        _defineBundlesRenderer.BoardInsertion = _defineBundlesRenderer.InsertBoardAt(mousePoint)
        _defineBundlesRenderer.TargetIndex = findNearestIndexOnLevel(mousePoint, _defineBundlesRenderer.BoardInsertion)
    End Sub

    ''' <summary>
    ''' Returns the index of the piece whose left edge is horizontally nearest the pointer. If the
    ''' last piece is the nearest, its right edge is also tried, and a closer right edge returns
    ''' PieceCount to append. Example: left edges 0, 100, 200, last width 80, pointer x 270:
    ''' distances 270, 170, 70, and the right edge 280 is 10 away, so the result is 3.
    ''' </summary>
    Private Function findNearestIndexOnLevel(ByVal mousePoint As Point, ByVal levelInsertion As Integer) As Integer

        Dim targetIndex As Integer = -1

        If isValidPieceInsertion(mousePoint, levelInsertion) Then
            Dim levelModel As IMultiPieceModel = _defineBundlesRenderer.BoardList.Level(levelInsertion)

            Dim distance As Integer
            Dim piece As BundlePieceData
            Dim smallestDistance As Integer = Int32.MaxValue
            For i As Integer = 0 To levelModel.PieceCount - 1
                piece = CType(levelModel.Piece(i), BundlePieceData)
                distance = Math.Abs(piece.Rectangle.X - mousePoint.X)
                If distance < smallestDistance Then
                    smallestDistance = distance
                    targetIndex = i
                    If i = levelModel.PieceCount - 1 Then 'end of row
                        If Math.Abs((piece.Rectangle.X + piece.Rectangle.Width) - mousePoint.X) < smallestDistance Then
                            targetIndex = i + 1
                        End If
                    End If

                End If
            Next
        End If

        Return targetIndex
    End Function

    ''' <summary>
    ''' Uses the first piece's rectangle to stand for the row and a threshold of three y-scale
    ''' units, rounded up. A pointer in the top band moves the renderer's insertion row up one index
    ''' and returns False. Only the middle band returns True. Example: yScale 2.4 gives threshold 8;
    ''' for a row at Y 100 with height 40, y below 108 bumps the row and y from 108 to 132 is valid.
    ''' Rows past the last return False.
    ''' </summary>
    Private Function isValidPieceInsertion(ByVal mousePoint As Point, ByVal levelInsertion As Integer) As Boolean
        Dim yThreshold As Integer = CInt(Math.Ceiling(_defineBundlesRenderer.yScale * 3))
        Dim validInsertion As Boolean = False

        Dim levelPattern As RenvoRaPiecePattern = _defineBundlesRenderer.BoardList
        If levelInsertion < levelPattern.LevelCount Then
            Dim piece As BundlePieceData = levelPattern.Level(levelInsertion).Piece(0)
            Dim pieceHeight As Integer = piece.Rectangle.Height

            If mousePoint.Y < (piece.Rectangle.Y + yThreshold) Then
                _defineBundlesRenderer.BoardInsertion += 1
            ElseIf mousePoint.Y <= (piece.Rectangle.Y + pieceHeight - yThreshold) Then
                validInsertion = True
            End If
        End If

        Return validInsertion
    End Function

    ''' <summary>
    ''' Shows the hovered piece's details as the editor control's tooltip, or removes all tooltips
    ''' when no piece is under the pointer. Returns whether a tooltip was set.
    ''' </summary>
    Private Function setToolTip() As Boolean
        Dim piece As BundlePieceData
        Dim hasToolTip As Boolean = False

        piece = DirectCast(_defineBundlesRenderer.FindPiece, BundlePieceData)
        If piece IsNot Nothing Then
            Me.frmDefineBundles.ToolTip.SetToolTip(Me.frmDefineBundles.UserCtrlDefineBundle, getPieceInfo(piece))
            hasToolTip = True
        Else
            Me.frmDefineBundles.ToolTip.RemoveAll()
        End If

        Return hasToolTip
    End Function

    ''' <summary>
    ''' Converts the stored length from millimetres to inches before formatting it as feet, inches
    ''' and sixteenths. The sort order is left blank for level 0, the level bundleBuilder gives
    ''' pieces with no cut order.
    ''' </summary>
    Private Function getPieceInfo(ByVal piece As BundlePieceData) As String
        Dim sb As New StringBuilder
        sb.Append("Plot Label: ")
        sb.Append(piece.PlotLabel)
        sb.Append(Environment.NewLine)
        sb.Append("Piece Length: ")
        sb.Append(StringDimenConvert.GetInstance.FormatInchesToFootInchSixteenths(UnitConversion.GetInstance.Convert(piece.Length, UOM.millimeter.Name, UOM.inch.Name)))
        sb.Append(Environment.NewLine)
        sb.Append("Sort Order: ")
        If piece.Level <> 0 Then
            sb.Append(piece.Level)
        End If
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Resets the shared drag state: stops dragging, sets the insertion row, slot and remove index
    ''' to -1, clears the selection and the highlighted target bundle, and has the renderer rebuild
    ''' its board list. It does not redraw; cleanUpAndRender does.
    ''' </summary>
    Private Sub cleanUpAfterDrop()
        _defineBundlesRenderer.Dragging = False
        _defineBundlesRenderer.BoardInsertion = -1
        _defineBundlesRenderer.TargetIndex = -1
        _defineBundlesRenderer.RemakeBoardList = True
        pRemoveIndex = -1
        rendererActivePiece = Nothing
        _displayBundlesRenderer.activeBundle = -1
    End Sub

    Private Sub cleanUpAndRender()
        cleanUpAfterDrop()
        Me.frmDefineBundles.UserCtrlDefineBundle.Render()
        Me.frmDefineBundles.UserCtrlDisplayBundles.Render()
    End Sub

    ''' <summary>
    ''' Empties the piece editor and disables it along with the square and score buttons. It also
    ''' clears both bundle indexes, so callers that show a bundle afterwards must set currentBundle
    ''' again.
    ''' </summary>
    Private Sub cleanPieceRender()
        _defineBundlesRenderer.BoardList = Nothing
        frmDefineBundles.btnSquareBundle.Enabled = False
        frmDefineBundles.btnScoreBundles.Enabled = False
        Me.enableUserCtrl(Me.frmDefineBundles.UserCtrlDefineBundle, False)
        _displayBundlesRenderer.currentBundle = -1
        _displayBundlesRenderer.activeBundle = -1
        Me.frmDefineBundles.UserCtrlDefineBundle.Render()
    End Sub

    ''' <summary>
    ''' Takes each selected piece out of the pattern in level order. Unless the pattern has null cut
    ''' orders, a piece's Level is its 1-based row number, so one is subtracted to get the row
    ''' index. A row left empty is removed, and the insertion row moves up by one when the removed
    ''' row lay before it, so the drop stays on the same row. In the only caller, recData is the
    ''' renderer's BoardList, so both row lookups reach the same row.
    ''' </summary>
    Private Sub removeActivePieceFromModel(ByRef recData As MasterCutPiecePattern)

        Dim pieces As New Collection
        For i As Integer = 0 To DirectCast(rendererActivePiece, MultiPieceModel).PieceCount - 1
            pieces.Add(DirectCast(DirectCast(rendererActivePiece, MultiPieceModel).Piece(i), BundlePieceData))
        Next
        ' Sorting by level removes the pieces of one row together, lowest level first.
        SortCollection.Sort(pieces, LevelComparer.GetInstance)
        Dim level As Integer
        For Each piece As BundlePieceData In pieces

            level = piece.Level
            If Not recData.HasNullCutOrders Then
                level -= 1
            End If
            ' Keeps the last removed position for the same-row slot correction in
            ' addActivePieceToModel.
            pRemoveIndex = DirectCast(recData.Level(level), MultiPieceModel).IndexOf(piece)

            Dim levelModel As IMultiPieceModel = _defineBundlesRenderer.BoardList.Level(level)
            levelModel.RemovePiece(pRemoveIndex)
            If levelModel.PieceCount = 0 Then
                recData.RemoveLevel(levelModel)
                If _defineBundlesRenderer.BoardInsertion <> 0 Then
                    If level < _defineBundlesRenderer.BoardInsertion Then
                        _defineBundlesRenderer.BoardInsertion -= 1
                    End If
                End If
            End If

        Next

        ' With null cut orders, the rows left are numbered 1, 2, 3 and the flag is cleared, so
        ' later Level minus one again gives the row index.
        If recData.HasNullCutOrders Then
            removeAllNullCutOrders(recData)
        End If

    End Sub

    ''' <summary>
    ''' Gives each piece its row's 1-based number as Level and clears the null-cut-orders flag.
    ''' Example: a pattern with three rows gets levels 1, 2 and 3.
    ''' </summary>
    Private Sub removeAllNullCutOrders(ByRef recData As MasterCutPiecePattern)
        Dim sortOrder As Integer = 1
        For level As Integer = 0 To recData.LevelCount - 1
            Dim levelModel As IMultiPieceModel = recData.Level(level)
            For piece As Integer = 0 To levelModel.PieceCount - 1
                Dim piecePtr As IPiece = levelModel.Piece(piece)
                piecePtr.Level = sortOrder
            Next
            sortOrder += 1
        Next
        recData.HasNullCutOrders = False
    End Sub

    ''' <summary>
    ''' Copies the pieces into a Collection and sorts them by level with LevelComparer.
    ''' </summary>
    Private Function sortActivePiecesByLevel(ByRef activePieces As ArrayList) As Collection
        Dim activePiecesSorted As New Collection
        For Each bdi As BundlePieceData In activePieces
            activePiecesSorted.Add(bdi)
        Next
        SortCollection.Sort(activePiecesSorted, LevelComparer.GetInstance)
        Return activePiecesSorted
    End Function

    ''' <summary>
    ''' Reinserts the selection at the drop target, visiting the pieces from last to first in
    ''' GetSortedCollectionOfPieces order. Pieces sharing a level go into one row at consecutive
    ''' slots. Each change of level moves on to the next row index and forces a new row there.
    ''' Example: pieces at levels 3, 3, 5 dropped at row 0, slot 1 go into slots 1 and 2 of row 0,
    ''' and the third opens a new row at index 1.
    ''' </summary>
    Private Sub addActivePieceToModel(ByRef recData As MasterCutPiecePattern)
        Dim targetIndex As Integer = _defineBundlesRenderer.TargetIndex
        Dim targetLevelInsertion As Integer = _defineBundlesRenderer.BoardInsertion
        Dim activePiecesByLocation As Collection = DirectCast(rendererActivePiece, MultiPieceModel).GetSortedCollectionOfPieces

        Dim lastLevel As Integer = -1
        Dim bundlePiece As BundlePieceData
        Dim firstPass As Boolean = True
        For count As Integer = activePiecesByLocation.Count To 1 Step -1
            bundlePiece = CType(activePiecesByLocation(count), BundlePieceData)
            Dim multiPieceLevel As MultiPieceModel = MultiPieceModel.GetInstance()
            ' The first piece never counts as a change of level, so it always goes to the original
            ' target.
            If bundlePiece.Level <> lastLevel AndAlso Not firstPass Then
                lastLevel = bundlePiece.Level
                targetLevelInsertion += 1
                targetIndex = -1
            Else
                lastLevel = bundlePiece.Level
            End If

            ' TargetIndex -1 means a new one-piece row at the insertion index; it is appended when
            ' the index equals LevelCount.
            If targetIndex = -1 Then
                multiPieceLevel.AddPiece(bundlePiece)
                If targetLevelInsertion = recData.LevelCount Then 'inserting in new level
                    recData.AddLevel(multiPieceLevel)
                Else
                    recData.InsertLevel(targetLevelInsertion, multiPieceLevel)
                End If
                ' The new row already holds one piece, so the next piece of the same level goes
                ' after it at slot 1.
                targetIndex = 1
            Else
                Dim level As Integer = bundlePiece.Level
                If Not recData.HasNullCutOrders Then
                    level -= 1
                End If
                ' When reinserting after the removed position in the piece's own row, the slot is
                ' pulled back by one to allow for the removal.
                If targetLevelInsertion = level AndAlso targetIndex > pRemoveIndex Then
                    targetIndex -= 1
                End If

                If targetLevelInsertion = recData.LevelCount Then   'new level
                    multiPieceLevel.AddPiece(bundlePiece)
                    recData.AddLevel(multiPieceLevel)
                Else
                    recData.InsertPieceIntoBoard(targetLevelInsertion, targetIndex, bundlePiece)
                    targetIndex += 1
                End If
            End If
            firstPass = False
        Next

        ' Renumbers the rows 1, 2, 3 when cut orders were null, as removeActivePieceFromModel
        ' does.
        If recData.HasNullCutOrders Then
            removeAllNullCutOrders(recData)
        End If

    End Sub
    ''' <summary>
    ''' Applies the auto-sort dialog's choice to the product it ended on. With no comparer, it
    ''' either squares all bundles through the progress bar and square product, or, for do-not-sort,
    ''' puts every piece into one Undefined bundle. With a comparer, it sorts all pieces and slices
    ''' them into bundles of unitSize. The new list gets the placeholder, replaces the cached list,
    ''' and the tree is renumbered. If the sort button was not pressed, only the editor is reset.
    ''' </summary>
    Private Sub bundleBuilder()
        Dim productNode As TreeNode = getProductFromAutoSortDataModel()
        Dim unitSize As Integer = Model.getUnitSize(productNode)
        ' The product's list must exist before addPiecesToList reads its pieces.
        If pProductHT(productNode.Text) Is Nothing Then
            pProductHT(productNode.Text) = makeBundleDataCollection(productNode)
        End If
        pCollectionOfAllPieces = Me.addPiecesToList(productNode)
        _bundleNodes = pProductHT(productNode.Text)
        Dim bundleCollection As New Collection
        Dim sortImplementer As IComparer = pAutoSortDataModel.Comparer

        Dim selectedNode As TreeNode = Me.frmDefineBundles().tvJobProductBundle.SelectedNode
        ' showAutoSortFrm selects a product node before calling this, so SelectedNode is set here.
        Dim selectedIndex As Integer = Me.frmDefineBundles().tvJobProductBundle.SelectedNode.Index
        If Model.IsBundleNode(selectedNode) Then
            selectedIndex = selectedNode.Parent.Index
        End If

        'the auto sort
        If pAutoSortDataModel.SortButtonClicked Then

            If sortImplementer Is Nothing Then
                If pAutoSortDataModel.SquareBundle Then
                    ' Set before squaring starts, because startSquareBundles passes pUnitSize to
                    ' the adapter.
                    pUnitSize = unitSize
                    Me.showProgressFrm()
                    'call function to square all bundles
                    'call iobserver to build fcn to delegate to update the progress bar
                    bundleCollection = SquareBundleAdapter.GetInstance.AdaptSquareBundleArray_ToBundleCollection(pSquareProduct.GetBundles(), bundleImage)
                ElseIf pAutoSortDataModel.DoNotSort Then

                    'create a new bundle
                    Dim bundleData As BundleDataModel = BundleDataModel.GetInstance()
                    bundleData.BundleID = UNDEFINED_BUNDLE_TEXT
                    bundleData.Image = bundleImage
                    Dim cutPattern As MasterCutPiecePattern = MasterCutPiecePattern.GetInstance()
                    'add all pieces to the pattern (single level cut pattern)
                    'set level to zero
                    For Each piece As BundlePieceData In pCollectionOfAllPieces
                        ' Level 0 marks a piece with no cut order. HasNullCutOrders then tells the
                        ' row-index code not to subtract one from Level.
                        piece.Level = 0
                        cutPattern.AddPiece(piece)
                    Next
                    cutPattern.AddPieceList()
                    cutPattern.HasNullCutOrders = True
                    bundleData.CutPieceBundle = cutPattern
                    bundleCollection.Add(bundleData)
                End If
            Else
                'sort collection of all pieces by current sort comparer
                SortCollection.Sort(pCollectionOfAllPieces, pAutoSortDataModel.Comparer)


                'number of bundles = count of all pieces / unitsize, rounded up
                Dim numberOfBundles As Integer = CInt(Math.Ceiling(pCollectionOfAllPieces.Count / unitSize))
                Dim addSpacesTo As Integer
                Dim numberOfspaces As Integer
                'loop from 1 to number of bundles
                For i As Integer = 1 To numberOfBundles

                    Dim bundleData As BundleDataModel = BundleDataModel.GetInstance()
                    'update the bundle ID
                    bundleData.BundleID = i.ToString
                    bundleData.Image = bundleImage

                    ' Caps the last bundle at the end of the list. Example: 23 pieces and unitSize
                    ' 10 give Ceiling(2.3) = 3 bundles, holding pieces 1-10, 11-20 and 21-23. A
                    ' unit size of zero makes the division infinite, and CInt throws
                    ' OverflowException.
                    If i * unitSize > pCollectionOfAllPieces.Count Then
                        addSpacesTo = pCollectionOfAllPieces.Count
                    Else
                        addSpacesTo = i * unitSize
                    End If

                    numberOfspaces = 0

                    Dim cutPattern As MasterCutPiecePattern = MasterCutPiecePattern.GetInstance()

                    ' Collection indexes start at 1, so bundle i starts at (i - 1) * unitSize + 1.
                    For j As Integer = ((i - 1) * unitSize) + 1 To addSpacesTo
                        cutPattern.AddPiece(CType(pCollectionOfAllPieces(j), BundlePieceData))
                        'iterate through the collection of pieces and add them to the master cut pattern
                        cutPattern.AddPieceList()
                        'after each piece is added add to the counter. set to 0 to start loop
                        numberOfspaces += 1
                    Next
                    'assign the cut piece pattern to the BundleDataModel.CutPieceBundle 
                    bundleData.CutPieceBundle = cutPattern
                    'add the bundle data model to the bundle data model collection
                    bundleCollection.Add(bundleData)
                    'once this is done replace the collection in the hashtable with the newly built collection
                Next
            End If

            ' The placeholder is added last, so it comes after every sorted or squared bundle.
            bundleCollection.Add(Me.createNewBundle)
            pProductHT(productNode.Text) = bundleCollection

            'update the bundle ids which can start counting with "New Bundle" replaced by "1" etc
            If Model.IsBundleNode(Me.frmDefineBundles().tvJobProductBundle.SelectedNode) Then
                ' Moves the selection from a bundle node up to its product before the model walks
                ' the product node.
                Me.frmDefineBundles().tvJobProductBundle.SelectedNode = Me.frmDefineBundles().tvJobProductBundle.SelectedNode.Parent
            End If
            Me.iterateTreeNodes(Me.frmDefineBundles().tvJobProductBundle.SelectedNode)

            setBundleNamesOnTree(Me.frmDefineBundles().tvJobProductBundle)

            _bundleNodes = pProductHT(productNode.Text)
            Me.cleanPieceRender()
            _displayBundlesRenderer.ObjectToRender = pProductHT(productNode.Text)
            cleanUpAfterDrop()
            Me.frmDefineBundles().UserCtrlDisplayBundles.Render()
        End If

        ' Runs whether or not sorting happened, leaving the editor disabled until a bundle is
        ' picked.
        _defineBundlesRenderer.RemakeBoardList = True
        frmDefineBundles.btnSquareBundle.Enabled = False
        frmDefineBundles.btnScoreBundles.Enabled = False
        Me.enableUserCtrl(Me.frmDefineBundles.UserCtrlDefineBundle, False)

    End Sub

    ''' <summary>
    ''' Scores the bundle at currentBundle alone, with squareness weight fixed at 100, and writes
    ''' the integer score after the label's colon. Example: "Score: 12" with a score of 87.6 becomes
    ''' "Score: 88". currentBundle must index a bundle, since Collection indexing with -1 throws. A
    ''' label without a colon gets IndexOf -1, so the whole text is replaced.
    ''' </summary>
    Private Sub updateBundleScore()
        Dim scoreString As String = Me.frmDefineBundles.lblSquarenessScore.Text
        Dim bundleData As BundleDataModel = CType(_bundleNodes(_displayBundlesRenderer.currentBundle), BundleDataModel)
        Dim collectionBundleData As New Collection
        collectionBundleData.Add(bundleData)
        pAutoSortDataModel.SquarenessWeight = 100
        scoreString = scoreString.Substring(0, scoreString.IndexOf(":") + 1) & " " & CInt(pSquareProduct.CalculateScore(SquareBundleAdapter.GetInstance.AdaptBundleCollection_ToSquareBundleArray(collectionBundleData, pUnitSize, pAutoSortDataModel)))
        decorateTextInvokeWhenNecessary(scoreString)


    End Sub

    ''' <summary>
    ''' Uses the same prefix-keeping rewrite as updateBundleScore, but with a fixed zero.
    ''' </summary>
    Private Sub showZeroforBundleScore()
        Dim scoreString As String = Me.frmDefineBundles.lblSquarenessScore.Text
        scoreString = scoreString.Substring(0, scoreString.IndexOf(":") + 1) & "  0"
        decorateTextInvokeWhenNecessary(scoreString)

    End Sub

    Private Delegate Function delegateDisplayText(ByVal text As String) As Boolean
    ''' <summary>
    ''' Sets the score label on its own thread, re-invoking itself through the delegate when called
    ''' from elsewhere; it always returns True.
    ''' </summary>
    Private Function decorateTextInvokeWhenNecessary(ByVal text As String) As Boolean

        If Me.frmDefineBundles.lblSquarenessScore.InvokeRequired() Then
            Dim test As New delegateDisplayText(AddressOf decorateTextInvokeWhenNecessary)
            Me.frmDefineBundles.lblSquarenessScore.Invoke(test, New Object() {text})
        Else
            Me.frmDefineBundles.lblSquarenessScore.Text = text
        End If
        Return True

    End Function

    Private Function getProductFromAutoSortDataModel() As TreeNode

        ' ActiveProduct indexes the job root's children, the same order used to fill the dialog's
        ' product list.
        Return Me.frmDefineBundles.tvJobProductBundle.Nodes(0).Nodes(pAutoSortDataModel.ActiveProduct)

    End Function


    ''' <summary>
    ''' Flattens every bundle of the product into one list, row by row and left to right within each
    ''' row. It first builds any missing cut pattern so that bundle contributes its pieces.
    ''' </summary>
    Private Function addPiecesToList(ByVal ProductNode As TreeNode) As Collection


        Dim CollectionOfAllPieces As New Collection

        Dim bundle As BundleDataModel
        If pProductHT(ProductNode.Text) Is Nothing Then
            pProductHT(ProductNode.Text) = makeBundleDataCollection(ProductNode)
        End If
        For Each bundle In CType(pProductHT(ProductNode.Text), Collection)
            If bundle.CutPieceBundle Is Nothing Then
                bundle.CutPieceBundle = Model.BoardListBuilder(bundle, Me.frmDefineBundles.UserCtrlDefineBundle.Height(), Me.frmDefineBundles.UserCtrlDefineBundle.Width())
            End If
            Dim piecePattern As CutPiecePatternBase = bundle.CutPieceBundle
            Dim IMultipiecemodelLevel As IMultiPieceModel
            For I As Integer = 0 To piecePattern.LevelCount - 1
                IMultipiecemodelLevel = piecePattern.Level(I)
                Dim Ipiecelevel As IPiece
                For j As Integer = 0 To IMultipiecemodelLevel.PieceCount - 1
                    Ipiecelevel = IMultipiecemodelLevel.Piece(j)
                    CollectionOfAllPieces.Add(Ipiecelevel)
                Next
            Next

        Next
        Return CollectionOfAllPieces
    End Function

    ''' <summary>
    ''' True when nothing is selected or the selection holds at most one piece. In that case
    ''' hovering may replace the selection and isPieceUnmoved applies.
    ''' </summary>
    Private Function activePieces_hasSingle_orLessPieces() As Boolean
        If rendererActivePiece Is Nothing Then
            Return True
        End If
        If DirectCast(rendererActivePiece, MultiPieceModel).PieceCount() > 1 Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Detects a single-piece drag that ends where it started. The target row is moved onto the
    ''' 1-based level scale unless cut orders are null, then compared with the piece's level, and
    ''' the row must hold only this piece. Example: with cut orders, a piece at level 3 alone in row
    ''' index 2, dropped at BoardInsertion 2, gives 3, a match, so the drop changes nothing. The
    ''' caller checks that a selection exists first.
    ''' </summary>
    Private Function isPieceUnmoved() As Boolean

        Dim pieceUnmoved As Boolean = False

        If activePieces_hasSingle_orLessPieces() Then
            Dim piecePattern As MasterCutPiecePattern = DirectCast(_defineBundlesRenderer.BoardList, MasterCutPiecePattern)
            Dim activePiece As BundlePieceData = DirectCast(DirectCast(Me.rendererActivePiece, MultiPieceModel).Piece(0), BundlePieceData)
            Dim boardInsertion As Integer = _defineBundlesRenderer.BoardInsertion
            Dim offset As Integer = 0
            If Not piecePattern.HasNullCutOrders Then
                boardInsertion += 1
                offset = 1
            End If
            If activePiece.Level = boardInsertion Then
                Dim levelModel As IMultiPieceModel = piecePattern.Level(boardInsertion - offset)
                If levelModel.PieceCount = 1 Then
                    pieceUnmoved = True
                End If
            End If
        End If

        Return pieceUnmoved
    End Function

    ''' <summary>
    ''' Squares only the chosen bundle: the flag routes Update to startSquareOneBundle during
    ''' showProgressFrm. Afterwards the score, tree labels and both views are refreshed.
    ''' </summary>
    Private Sub squareCurrentBundle()
        pSquareOneBundle = True
        showProgressFrm()
        pSquareOneBundle = False
        updateBundleScore()
        If Model.IsBundleNode(Me.frmDefineBundles().tvJobProductBundle.SelectedNode) Then
            Me.frmDefineBundles().tvJobProductBundle.SelectedNode = Me.frmDefineBundles().tvJobProductBundle.SelectedNode.Parent
        End If

        Me.iterateTreeNodes(Me.frmDefineBundles().tvJobProductBundle.SelectedNode)

        setBundleNamesOnTree(Me.frmDefineBundles().tvJobProductBundle)
        cleanUpAfterDrop()
        Me.frmDefineBundles().UserCtrlDisplayBundles.Render()
        Me.frmDefineBundles().UserCtrlDefineBundle.Render()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread started by Update. It squares the current bundle, or the first in
    ''' the list when none is current, and replaces that bundle's cut pattern with the squared
    ''' result. It then sets the bundle's ID to "1", shows the pattern in the editor and closes the
    ''' progress bar. A missing pattern is built only as input for the squaring.
    ''' </summary>
    Private Sub startSquareOneBundle()

        ' Weight and underhang are set here, overwriting whatever the auto-sort dialog left in the
        ' shared model.
        pAutoSortDataModel.SquarenessWeight = 100
        pAutoSortDataModel.Underhang = 1400
        Dim bundleData As BundleDataModel
        Dim cutPattern As MasterCutPiecePattern
        If _displayBundlesRenderer.currentBundle <> -1 Then
            bundleData = CType(_bundleNodes(_displayBundlesRenderer.currentBundle), BundleDataModel)
            cutPattern = CType(bundleData.CutPieceBundle, MasterCutPiecePattern)
            If cutPattern Is Nothing Then
                cutPattern = Model.BoardListBuilder(bundleData, Me.frmDefineBundles.UserCtrlDefineBundle.Height(), Me.frmDefineBundles.UserCtrlDefineBundle.Width())
            End If
        Else
            bundleData = CType(_bundleNodes(1), BundleDataModel)
            cutPattern = CType(bundleData.CutPieceBundle, MasterCutPiecePattern)
            If cutPattern Is Nothing Then
                cutPattern = Model.BoardListBuilder(bundleData, Me.frmDefineBundles.UserCtrlDefineBundle.Height(), Me.frmDefineBundles.UserCtrlDefineBundle.Width())
            End If

        End If

        'This revealed a constant problem.
        ' You don't want to manipulate the actual piece bundle. 
        'The square bundle functions are formulated to only
        ' work with pieces starting at position 0,0 (0 based array) so SquareBundle needs to create
        ' adapter that will change the piece set to position 0,0. When finished taking it apart, 
        'The pieces in the bundles will be restored to 0,0 positions.
        Dim Square As CutPieceSquareBundle = pSquareProduct.SquareOneBundle(SquareBundleAdapter.GetInstance.AdaptRectangleDataModel_ToSquareBundleBundle(cutPattern, pUnitSize, pAutoSortDataModel))

        bundleData.CutPieceBundle = SquareBundleAdapter.GetInstance.AdaptSquareBundle_ToRectangleDataModel(Square)

        bundleData.BundleID = "1"

        _defineBundlesRenderer.BoardList = CType(bundleData.CutPieceBundle, MasterCutPiecePattern)
        _PresenterProxy.Dispatch(PresenterType.CloseColorProgressBar, Me)

    End Sub

    ''' <summary>
    ''' Worker-thread counterpart that squares every bundle of the current list using pUnitSize,
    ''' then closes the progress bar. bundleBuilder collects the squared bundles through
    ''' pSquareProduct.GetBundles.
    ''' </summary>
    Private Sub startSquareBundles()

        pAutoSortDataModel.SquarenessWeight = 100
        pAutoSortDataModel.Underhang = 1400
        pSquareProduct.SquareBundles(SquareBundleAdapter.GetInstance.AdaptBundleCollection_ToSquareBundleArray(_bundleNodes, pUnitSize, pAutoSortDataModel))
        _PresenterProxy.Dispatch(PresenterType.CloseColorProgressBar, Me)

    End Sub

    ''' <summary>
    ''' Range selection for Shift-click. The most recently added piece is kept as the anchor. The
    ''' current bundle's rows are walked in order, toggling a flag at the anchor and at the clicked
    ''' piece and adding every piece between them. The clicked piece is added last. Example: row A B
    ''' C D, anchor B, click D: C is added, giving B, C, D. With an empty selection only the clicked
    ''' piece is added.
    ''' </summary>
    Private Sub getRegionOfActivePieces(ByVal piece As BundlePieceData)
        Dim activePieces As MultiPieceModel
        Dim pieces As New Collection
        activePieces = DirectCast(rendererActivePiece, MultiPieceModel)


        If activePieces.PieceCount > 0 Then
            Dim inBetween As Boolean = False
            Dim inBetweenPiece As IPiece
            inBetweenPiece = activePieces.Piece(activePieces.PieceCount - 1)
            activePieces.Clear()
            activePieces.AddPiece(inBetweenPiece)

            ' Walks the current bundle's stored pattern, the same object displayPiecesForNode gave
            ' the editor, so pieces are visited in display order.
            For j As Integer = 0 To DirectCast(_bundleNodes(_displayBundlesRenderer.currentBundle), BundleDataModel).CutPieceBundle.LevelCount - 1
                Dim levelModel As IMultiPieceModel = DirectCast(_bundleNodes(_displayBundlesRenderer.currentBundle), BundleDataModel).CutPieceBundle.Level(j)
                For i As Integer = 0 To levelModel.PieceCount - 1
                    Dim currentpiece As IPiece = levelModel.Piece(i)
                    If currentpiece.Equals(inBetweenPiece) OrElse currentpiece.Equals(piece) Then
                        inBetween = Not inBetween
                    ElseIf inBetween Then
                        activePieces.AddPiece(currentpiece)

                    End If
                Next
            Next
        End If
        activePieces.AddPiece(piece)

    End Sub

    ''' <summary>
    ''' Relabels bundles per product. Tree nodes that are empty or Undefined show Undefined, and the
    ''' rest are numbered 1, 2, 3 in order. The cached bundle IDs get the same numbering, with empty
    ''' or Undefined IDs kept as Undefined and the instance holding NEW_BUNDLE_TEXT left as it is.
    ''' Example: nodes Undefined, x, y become Undefined, 1, 2.
    ''' </summary>
    Private Sub setBundleNamesOnTree(ByRef tree As TreeView)

        Dim numericID As Integer
        For Each product As TreeNode In tree.Nodes(0).Nodes
            ' Numbering restarts at 1 for each product.
            numericID = 1 ' reset numeric ID for each Product
            For Each bundle As TreeNode In product.Nodes
                If bundle.Text.Equals(String.Empty) OrElse bundle.Text.Equals(Me.UNDEFINED_BUNDLE_TEXT) Then
                    bundle.Text = UNDEFINED_BUNDLE_TEXT
                Else
                    Dim bdm As BundleDataModel
                    If pProductHT(product.Text) IsNot Nothing Then
                        bdm = DirectCast(DirectCast(pProductHT(product.Text), Collection)(numericID), BundleDataModel)
                    End If
                    bundle.Text = numericID.ToString()
                    numericID += 1
                End If
            Next

            numericID = 1 ' reset numeric ID for next set of bundles
            If Not pProductHT(product.Text) Is Nothing Then
                For Each bundleData As BundleDataModel In DirectCast(pProductHT(product.Text), Collection)

                    If bundleData.BundleID.Equals(String.Empty) OrElse bundleData.BundleID.Equals(Me.UNDEFINED_BUNDLE_TEXT) Then
                        bundleData.BundleID = Me.UNDEFINED_BUNDLE_TEXT
                    ElseIf Not DirectCast(bundleData.BundleID, Object) Is Me.NEW_BUNDLE_TEXT Then
                        bundleData.BundleID = numericID.ToString()
                        numericID += 1
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' The selection lives in the define-bundle renderer, so it is drawn and cleared with that
    ''' renderer; this property only forwards to it.
    ''' </summary>
    Private Property rendererActivePiece() As IPieceModel
        Get
            Return _defineBundlesRenderer.ActivePiece
        End Get
        Set(ByVal Value As IPieceModel)
            _defineBundlesRenderer.ActivePiece = Value
        End Set
    End Property

    ''' <summary>
    ''' Persists every cached product's bundles through the model.
    ''' </summary>
    Private Sub savePiecesToDataBase()
        Model.SavePieces(pProductHT)
    End Sub

#End Region

#Region "Event Handlers"


    ''' <summary>
    ''' A bundle node shows its product's bundles, then the bundle itself. A product node shows its
    ''' bundles. Any other node, the job root, empties both views, gives the piece renderer the
    ''' value -10 and a fresh empty pattern, shows a zero score and sets pOnJobNode so the next
    ''' product selection reloads.
    ''' </summary>
    Protected Sub defineBundleTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

        Dim node As TreeNode = e.Node

        If Model.IsBundleNode(node) Then

            Me.processSelectedProduct(node.Parent)
            Me.processSelectedTreeBundle(node)
            ' Cleared only after processSelectedProduct has read it.
            pOnJobNode = False
        ElseIf Me.Model.IsProductNode(node) Then

            Me.processSelectedProduct(node)
            pOnJobNode = False
        Else

            _displayBundlesRenderer.ObjectToRender = New Collection
            _defineBundlesRenderer.ObjectToRender = -10
            _defineBundlesRenderer.BoardList = MasterCutPiecePattern.GetInstance()
            Me.frmDefineBundles.UserCtrlDisplayBundles.Render()
            Me.frmDefineBundles.UserCtrlDefineBundle.Render()
            Me.showZeroforBundleScore()
            pOnJobNode = True
        End If
        Me.frmDefineBundles().tvJobProductBundle.Invalidate()

    End Sub

    Protected Overrides Sub saveToModel()

        ' The form closes only when validation passes or the user accepts the listed violations.
        If Me.validate Then
            Me.savePiecesToDataBase()
            Me.frmDefineBundles.Close()
        End If

    End Sub

    ''' <summary>
    ''' While dragging with a selection, recomputes the drop row and slot and highlights the list
    ''' bundle under the cursor. Control.MousePosition is mapped into the bundle list because
    ''' mousePoint belongs to the editor. When not dragging and at most one piece is selected, the
    ''' hovered piece becomes the selection and its tooltip is shown. The editor is redrawn on every
    ''' move.
    ''' </summary>
    Private Sub defineBundleMouseIsMoving(ByVal mousePoint As Point, ByVal dragging As Boolean)

        _defineBundlesRenderer.MousePoint = mousePoint
        Dim piece As BundlePieceData = DirectCast(_defineBundlesRenderer.FindPiece, BundlePieceData)
        If dragging Then
            If activePieceSet() Then
                processInsertionPoint(mousePoint)
                'highlight bundle that has pointer
                'if pointer is in displaybundles
                Dim bundleNumber As Integer = _displayBundlesRenderer.FindBundle(Me.frmDefineBundles().UserCtrlDisplayBundles.PointToClient(Control.MousePosition))
                If bundleNumber > -1 Then
                    ' Adding one turns the finder's 0-based result into the 1-based index used by
                    ' currentBundle, so the two can be compared on drop.
                    _displayBundlesRenderer.activeBundle = bundleNumber + 1
                Else
                    _displayBundlesRenderer.activeBundle = -1
                End If
                'do not call setToolTip because ToolTips are disruptive
                Me.frmDefineBundles.UserCtrlDisplayBundles.Render()
            End If

        Else

            ' A multi-piece selection is kept while hovering; only single or empty selections
            ' follow the pointer.
            If activePieces_hasSingle_orLessPieces() Then
                If piece IsNot Nothing Then
                    Dim pieceModel As MultiPieceModel = MultiPieceModel.GetInstance()
                    pieceModel.AddPiece(piece)
                    rendererActivePiece = pieceModel
                Else
                    rendererActivePiece = Nothing
                End If

                Dim hasToolTip As Boolean = setToolTip()
            End If

        End If

        Me.frmDefineBundles.UserCtrlDefineBundle.Render()
    End Sub

    ''' <summary>
    ''' Handles a click in the bundle list: clears the editor, maps the click to a 1-based bundle
    ''' index and makes it current. The placeholder keeps the editor disabled, selects its product
    ''' in the tree and shows a zero score. A real bundle enables the editor and shows its pieces
    ''' and score. A click on no bundle leaves currentBundle at -1.
    ''' </summary>
    Private Sub processSelectedBundle(ByVal mousePoint As Point)
        cleanPieceRender()
        rendererActivePiece = Nothing
        Dim bundleIndex As Integer = _displayBundlesRenderer.FindBundle(mousePoint)
        If bundleIndex <> -1 Then

            bundleIndex += 1

            Dim productIndex As Integer = getProductIndex_forBundle(_bundleNodes)


            _displayBundlesRenderer.currentBundle = bundleIndex

            If CType(_bundleNodes(bundleIndex), BundleDataModel).BundleID = NEW_BUNDLE_TEXT Then
                Me.frmDefineBundles.btnSquareBundle.Enabled = False
                Me.frmDefineBundles.btnScoreBundles.Enabled = False
                Me.enableUserCtrl(Me.frmDefineBundles.UserCtrlDefineBundle, False)
                If productIndex <> -1 Then
                    Me.frmDefineBundles.tvJobProductBundle.SelectedNode = Me.frmDefineBundles().tvJobProductBundle.Nodes(0).Nodes(productIndex)
                End If

                Me.showZeroforBundleScore()
            Else
                Me.frmDefineBundles.btnSquareBundle.Enabled = True
                Me.frmDefineBundles.btnScoreBundles.Enabled = True
                Me.enableUserCtrl(Me.frmDefineBundles.UserCtrlDefineBundle, True)
                displayPiecesForNode(CType(_bundleNodes(bundleIndex), BundleDataModel))

                Me.updateBundleScore()
                ' if the product is open make that bundle current and over in the define bundle
                If productIndex <> -1 Then

                    If Me.frmDefineBundles.tvJobProductBundle.Nodes(0).Nodes(productIndex).IsExpanded Then
                        ' Tree bundle nodes are 0-based, one behind the Collection index. Changing
                        ' the selection fires AfterSelect, which shows the same bundle again
                        ' through processSelectedTreeBundle.
                        Me.frmDefineBundles.tvJobProductBundle.SelectedNode = Me.frmDefineBundles().tvJobProductBundle.Nodes(0).Nodes(productIndex).Nodes(bundleIndex - 1)
                    End If
                End If

            End If

        End If

        ' Set again after the branches, because the tree reselection above can reach
        ' cleanPieceRender, which sets it to -1.
        _displayBundlesRenderer.currentBundle = bundleIndex

        Me.frmDefineBundles.UserCtrlDisplayBundles.Render()
    End Sub

    ''' <summary>
    ''' Mouse-down in the editor. With Ctrl or Shift held, an unselected clicked piece is added
    ''' (Ctrl) or has its range added (Shift), and a selected piece is removed; the selection is
    ''' dropped when it empties. Without modifiers, pressing on a selected piece starts a drag from
    ''' this point, and pressing anywhere else clears the selection.
    ''' </summary>
    Private Sub processSelectedPiece(ByVal mousePoint As Point)

        _defineBundlesRenderer.MousePoint = mousePoint
        Dim piece As BundlePieceData = DirectCast(_defineBundlesRenderer.FindPiece, BundlePieceData)
        ' Read before the empty model may be created below. On a modifier click with no selection
        ' this is Nothing, so that click only creates the empty selection.
        Dim activePieces As MultiPieceModel = DirectCast(rendererActivePiece, MultiPieceModel)

        If pControlKeyDown OrElse pShiftKeyDown Then
            If rendererActivePiece Is Nothing Then
                Me.rendererActivePiece = MultiPieceModel.GetInstance()
            End If
            If activePieces IsNot Nothing AndAlso piece IsNot Nothing Then
                If activePieces.IndexOf(piece) = -1 Then
                    If pControlKeyDown Then
                        activePieces.AddPiece(piece)
                    Else
                        getRegionOfActivePieces(piece)
                    End If

                Else
                    activePieces.RemovePiece(piece)
                    If activePieces.PieceCount = 0 Then
                        rendererActivePiece = Nothing
                    End If
                End If
            End If
            Me.frmDefineBundles.UserCtrlDefineBundle.Render()
        Else

            If Me.activePieceSet() Then
                If piece IsNot Nothing AndAlso activePieces.IndexOf(piece) <> -1 Then
                    Me.processInsertionPoint(mousePoint)
                    _defineBundlesRenderer.GrabPoint = mousePoint
                    _defineBundlesRenderer.Dragging = True
                Else
                    rendererActivePiece = Nothing
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Mouse-up in the editor ends a drag. Unless the piece would land where it was, or the
    ''' highlighted list bundle is the one being edited, the selection is removed from the pattern.
    ''' A highlighted bundle becomes the target, and the drop goes to a new row at its end. The
    ''' pieces are then inserted, drag state is reset and the tree relabelled. When the move emptied
    ''' the source bundle, the editor is closed.
    ''' </summary>
    Private Sub dropPieceIntoBundlePattern(ByVal mousePoint As Point)

        Dim selectedNode As TreeNode = Me.frmDefineBundles().tvJobProductBundle.SelectedNode
        Dim selectedIndex As Integer = Me.frmDefineBundles().tvJobProductBundle.SelectedNode.Index
        Dim selectedBundleIndex As Integer = -1
        If Model.IsBundleNode(selectedNode) Then
            selectedBundleIndex = selectedNode.Index
            selectedIndex = selectedNode.Parent.Index
        End If

        Dim activeBundle As Integer
        If _defineBundlesRenderer.Dragging AndAlso activePieceSet() _
        Then

            If Not isPieceUnmoved() _
            AndAlso _displayBundlesRenderer.currentBundle <> _displayBundlesRenderer.activeBundle Then
                Dim piecePattern As MasterCutPiecePattern = DirectCast(_defineBundlesRenderer.BoardList, MasterCutPiecePattern)

                Me.removeActivePieceFromModel(piecePattern)

                activeBundle = _displayBundlesRenderer.activeBundle
                Dim currentBundle As Integer = _displayBundlesRenderer.currentBundle

                If activeBundle > -1 Then
                    ' Checked before the move, because movePieceIntoAnotherBundle removes an
                    ' emptied source and repoints currentBundle to the target; activeBundle then
                    ' equals currentBundle, which closes the editor below.
                    Dim sourceEmptied As Boolean = (piecePattern.LevelCount = 0)
                    Me.movePieceIntoAnotherBundle(activeBundle, currentBundle, piecePattern)
                    If sourceEmptied Then
                        activeBundle = _displayBundlesRenderer.currentBundle
                    End If
                End If
                checkForUndefinedBundleAtIndex(currentBundle)
                Me.addActivePieceToModel(piecePattern)
            End If

            cleanUpAfterDrop()
            ' Uses the selection captured before the drop. When a bundle node was selected, its
            ' product is selected again before the model walks it and the labels are renumbered.
            Me.ResetTreeNodes(selectedBundleIndex, selectedIndex)
            If activeBundle = _displayBundlesRenderer.currentBundle Then
                _displayBundlesRenderer.currentBundle = -1
                Me.frmDefineBundles.btnSquareBundle.Enabled = False
                Me.frmDefineBundles.btnScoreBundles.Enabled = False
                Me.enableUserCtrl(Me.frmDefineBundles.UserCtrlDefineBundle, False)
            End If
            Me.frmDefineBundles().UserCtrlDefineBundle.Render()
            Me.frmDefineBundles().UserCtrlDisplayBundles.Render()
        End If
        Me.frmDefineBundles().tvJobProductBundle.Invalidate()
    End Sub

    ''' <summary>
    ''' Repoints recData (ByRef) to the target bundle's pattern, so addActivePieceToModel inserts
    ''' there. An emptied source is removed, and currentBundle follows the target, whose index drops
    ''' by one when it came after the source. Example: source 2 emptied, target 4: the source is
    ''' removed and the target becomes 3. A drop on the placeholder gives it an ID and appends a
    ''' fresh placeholder.
    ''' </summary>
    Private Sub movePieceIntoAnotherBundle(ByVal activeBundleIndex As Integer, ByVal currentBundleIndex As Integer, ByRef recData As MasterCutPiecePattern)

        checkForUndefinedBundleAtIndex(activeBundleIndex)
        checkForUndefinedBundleAtIndex(currentBundleIndex)

        If recData.LevelCount = 0 Then
            'preserve the index
            If activeBundleIndex > currentBundleIndex Then
                'cause the remove shifts all below up by one
                activeBundleIndex -= 1
            End If
            _bundleNodes.Remove(currentBundleIndex)
            _displayBundlesRenderer.currentBundle = activeBundleIndex
        End If

        recData = CType(_bundleNodes(activeBundleIndex), BundleDataModel).CutPieceBundle
        If DirectCast(_bundleNodes(activeBundleIndex), BundleDataModel).BundleID.Equals(NEW_BUNDLE_TEXT) Then
            ' Any ID other than Undefined or the placeholder is renumbered by setBundleNamesOnTree
            ' after the drop.
            DirectCast(_bundleNodes(activeBundleIndex), BundleDataModel).BundleID = "B-1"
            _bundleNodes.Add(createNewBundle)
        End If

        If recData Is Nothing Then
            recData = Me.Model.BoardListBuilder(CType(_bundleNodes(activeBundleIndex), BundleDataModel), Me.frmDefineBundles.UserCtrlDefineBundle.Height(), Me.frmDefineBundles.UserCtrlDefineBundle.Width())
        End If

        _defineBundlesRenderer.TargetIndex = -1
        ' BoardInsertion equal to LevelCount with TargetIndex -1 makes addActivePieceToModel
        ' append the pieces as a new row.
        _defineBundlesRenderer.BoardInsertion = recData.LevelCount

    End Sub

    ''' <summary>
    ''' An Undefined bundle gets a numeric ID once pieces move in or out, so setBundleNamesOnTree
    ''' numbers it instead of keeping the Undefined label.
    ''' </summary>
    Private Sub checkForUndefinedBundleAtIndex(ByVal index As Integer)

        If DirectCast(_bundleNodes(index), BundleDataModel).BundleID = UNDEFINED_BUNDLE_TEXT Then
            DirectCast(_bundleNodes(index), BundleDataModel).BundleID = "1"
        End If

    End Sub

    Private Sub ResetTreeNodes(ByVal selectedBundleIndex As Integer, ByVal selectedProductIndex As Integer)
        If selectedBundleIndex <> -1 Then
            Me.frmDefineBundles.tvJobProductBundle.SelectedNode = Me.frmDefineBundles().tvJobProductBundle.Nodes(0).Nodes(selectedProductIndex)
        End If
        Me.iterateTreeNodes(Me.frmDefineBundles().tvJobProductBundle.SelectedNode)
        setBundleNamesOnTree(Me.frmDefineBundles().tvJobProductBundle)
    End Sub

    ''' <summary>
    ''' Handles a bundle node chosen in the tree: enables the editor and makes the matching list
    ''' entry current, node index plus one for the 1-based Collection. It then shows the bundle's
    ''' pieces and score. The AfterSelect handler runs processSelectedProduct first, so _bundleNodes
    ''' belongs to this bundle's product.
    ''' </summary>
    Private Sub processSelectedTreeBundle(ByVal node As TreeNode)
        cleanPieceRender()
        frmDefineBundles.btnSquareBundle.Enabled = True
        frmDefineBundles.btnScoreBundles.Enabled = True
        Me.enableUserCtrl(Me.frmDefineBundles.UserCtrlDefineBundle, True)
        _displayBundlesRenderer.currentBundle = node.Index + 1
        Me.frmDefineBundles.UserCtrlDisplayBundles.Render()
        If Not _bundleNodes Is Nothing Then
            If Not _bundleNodes(_displayBundlesRenderer.currentBundle) Is Nothing Then
                displayPiecesForNode(CType(_bundleNodes(_displayBundlesRenderer.currentBundle), BundleDataModel))
            End If
        End If

        Me.frmDefineBundles.UserCtrlDisplayBundles.Render()
        Me.updateBundleScore()
    End Sub

    ''' <summary>
    ''' Only resets drag state and redraws. Pieces reach another bundle through
    ''' dropPieceIntoBundlePattern when activeBundle is set.
    ''' </summary>
    Private Sub dropPieceIntoBundle(ByVal mousePoint As Point)

        cleanUpAndRender()

    End Sub

    ''' <summary>
    ''' Finds the cached product whose list is the given Collection, using Object.Equals, which for
    ''' a Collection compares references. Returns that product's position under the job root, or -1
    ''' when the list is Nothing or no product node matches.
    ''' </summary>
    Private Function getProductIndex_forBundle(ByVal bundleDataCollection As Collection) As Integer

        If bundleDataCollection Is Nothing Then
            Return -1
        End If

        Dim productName As String = String.Empty
        For Each product As String In pProductHT.Keys
            If bundleDataCollection.Equals(pProductHT(product)) Then
                productName = product
            End If
        Next

        Dim productIndex As Integer = 0
        For Each node As TreeNode In Me.frmDefineBundles.tvJobProductBundle.Nodes(0).Nodes

            If node.Text = productName Then
                Return productIndex
            End If
            productIndex += 1
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Skips the reload when _bundleNodes is already this product's cached list, unless the job
    ''' root was selected last. Otherwise it disables the editor, shows the product's bundles, reads
    ''' the unit size from the model and hands it to the piece renderer, then relabels the tree.
    ''' </summary>
    Private Sub processSelectedProduct(ByVal node As TreeNode)

        If _bundleNodes Is Nothing Then
        ElseIf pOnJobNode Then
        Else
            For Each product As String In pProductHT.Keys
                If _bundleNodes.Equals(pProductHT(product)) AndAlso product = node.Text Then
                    Return 'do nothing
                End If
            Next
        End If

        Me.frmDefineBundles.btnSquareBundle.Enabled = False
        Me.frmDefineBundles.btnScoreBundles.Enabled = False
        Me.enableUserCtrl(Me.frmDefineBundles.UserCtrlDefineBundle, False)

        cleanPieceRender()
        displayBundles(node)
        pUnitSize = Model.getUnitSize(node)
        _defineBundlesRenderer.ObjectToRender = pUnitSize
        Me.setBundleNamesOnTree(Me.frmDefineBundles.tvJobProductBundle)
    End Sub
    Private Sub autoSortButtonClicked()

        ' Fetches the auto-sort model from its factory before each dialog, and showAutoSortFrm
        ' fills it again.
        pAutoSortDataModel = AutoSortDataModel.GetInstance()
        showAutoSortFrm()

    End Sub

    Private Sub controlKeyToggle()

        ' A toggle during a drag cancels the drag and clears the selection before the flag flips.
        If _defineBundlesRenderer.Dragging Then
            cleanUpAndRender()
        End If
        pControlKeyDown = Not pControlKeyDown

    End Sub
    Private Sub shiftKeyToggle()
        If _defineBundlesRenderer.Dragging Then
            cleanUpAndRender()
        End If
        pShiftKeyDown = Not pShiftKeyDown
    End Sub

    ''' <summary>
    ''' Forwards squaring progress to the progress bar presenter.
    ''' </summary>
    Private Sub updateProgressBar(ByVal percent As Double, Optional ByVal message As String = "Squaring Bundles")
        _PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, percent, message)
    End Sub
    ''' <summary>
    ''' Dispatch order: build the bar, register this presenter as its observer, give it a first
    ''' small value, then show it.
    ''' </summary>
    Private Sub showProgressFrm()
        _PresenterProxy.Dispatch(PresenterType.BuildColorProgressBar, "Define Bundles")
        _PresenterProxy.Dispatch(PresenterType.ObserveColorProgressBar, Me)
        _PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, 0.001, "Starting Progress Bar")
        _PresenterProxy.Dispatch(PresenterType.ShowColorProgressBar, Nothing)
    End Sub

#End Region


#Region "iObserver Interfaces"


    ''' <summary>
    ''' Observer callback. It starts the squaring work on a new thread, one bundle or all depending
    ''' on pSquareOneBundle, and returns without waiting; the worker closes the progress bar when it
    ''' finishes.
    ''' </summary>
    Private Function Update(ByVal state As String) As Boolean Implements MimeRia.Infrastructure.bribeLioSharedServices.Observer.IObserver.Update
        If pSquareBundling Then
            If pSquareOneBundle Then
                Dim th As New Threading.Thread(AddressOf startSquareOneBundle)
                th.Start()
            Else
                Dim th As New Threading.Thread(AddressOf startSquareBundles)
                th.Start()

            End If
        End If

    End Function


    ''' <summary>
    ''' Ignores dataObject and forwards the state to the one-argument overload.
    ''' </summary>
    Private Function Update(ByVal state As String, ByRef dataObject As Object) As Boolean _
    Implements MimeRia.Infrastructure.bribeLioSharedServices.Observer.IObserver.Update
        Update(state)
    End Function

#End Region

End Class
