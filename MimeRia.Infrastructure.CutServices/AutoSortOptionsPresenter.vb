' Presents auto-sort options on a form and records the user's choices in a data model, then turns
' those choices into an IComparer when Sort is clicked. The presenter subscribes to the form's
' events in init, fills the form from the model in loadViewFromModel, and lets each handler write
' straight into the shared AutoSortDataModel. Two comparers order plain values and BundleDataModel
' items by ID. CutPieceSquareBundle holds stacked SquareBundleLevel objects. It offers random
' insert, remove and swap moves, and a score built from level overhangs and the spread of level
' lengths, which a caller can use to drive a search.
Imports Objects = OptiFab.ObjectModel
Public Class AutoSortOptionsPresenter
    Inherits MVPPresenterBase
#Region "Singleton"
    ''' <summary>
    ''' The constructor is private, so GetInstance is the only way to create a presenter from
    ''' outside the class.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Each call builds a new presenter, so two callers never share one.
    ''' </summary>
    Public Shared Function GetInstance() As AutoSortOptionsPresenter
        Return New AutoSortOptionsPresenter()
    End Function
#End Region
    ''' <summary>
    ''' Runs the base setup first, then routes every form event to a handler that edits the model.
    ''' The model is therefore already current when the form closes, and saveToModel has nothing to
    ''' copy. The Load handler re-applies the stored product index after the form has built its
    ''' controls.
    ''' </summary>
    Protected Overrides Sub init()
        MyBase.init()
        AddHandler getSortOptionsForm().SortClicked, AddressOf SortButtonClicked
        AddHandler getSortOptionsForm().ProductChanged, AddressOf ProductChanged
        AddHandler getSortOptionsForm().SortByLength, AddressOf SortByLength
        AddHandler getSortOptionsForm().SortByPlotID, AddressOf SortByPlotId
        AddHandler getSortOptionsForm().SortBySquareBundle, AddressOf SortBySquareBundle
        AddHandler getSortOptionsForm().DoNotSort, AddressOf DoNotSort
        AddHandler getSortOptionsForm().MinorOptionAscending, AddressOf MinorSortAscending
        AddHandler getSortOptionsForm().MinorOptionDescending, AddressOf MinorSortDescending
        AddHandler getSortOptionsForm().Load, AddressOf setSelectedIndex
    End Sub

    ''' <summary>
    ''' DataSource must be bound before SelectedIndex is set, because a WinForms ComboBox rejects an
    ''' index outside its current item range. Clearing the comparer last means no sort applies until
    ''' SortButtonClicked chooses one.
    ''' </summary>
    Protected Overrides Sub loadViewFromModel()
        getSortOptionsForm().cbProducts.DataSource = getAutoSortData.Products
        getSortOptionsForm().cbProducts.SelectedIndex = getAutoSortData.ActiveProduct
        getSortOptionsForm().rdbtnAscending.Select()
        getSortOptionsForm().rdbtnDoNotSort.Select()
        setComparer(Nothing)
    End Sub

    ''' <summary>
    ''' A direct cast, so attaching any other model type to this presenter throws
    ''' InvalidCastException on first use.
    ''' </summary>
    Protected Function getAutoSortData() As AutoSortDataModel
        Return CType(DataModel, AutoSortDataModel)
    End Function

    ''' <summary>
    ''' Left empty because the event handlers write into the model as each choice is made.
    ''' </summary>
    Protected Overrides Sub saveToModel()
    End Sub

    Protected Overrides Sub viewUpdated()
    End Sub

    ''' <summary>
    ''' Casts the generic view to the concrete form so its combo box, radio buttons and custom
    ''' events can be reached.
    ''' </summary>
    Private Function getSortOptionsForm() As FrmAutoSortOptions
        Return CType(IMVPView, FrmAutoSortOptions)
    End Function

    ''' <summary>
    ''' These handlers flip their flag instead of setting it. The model stays in step only if the
    ''' form raises the event once per change of that option: two raises in a row leave the flag at
    ''' its old value.
    ''' </summary>
    Private Sub SortByLength()
        getAutoSortData().Length = Not getAutoSortData().Length
    End Sub
    Private Sub SortByPlotId()
        getAutoSortData().PlotID = Not getAutoSortData().PlotID
    End Sub
    Private Sub SortBySquareBundle()
        getAutoSortData().SquareBundle = Not getAutoSortData().SquareBundle
    End Sub
    Private Sub DoNotSort()
        getAutoSortData().DoNotSort = Not getAutoSortData().DoNotSort
    End Sub

    ''' <summary>
    ''' Asc and Desc are toggled independently, so both can be true or both false at once.
    ''' SortButtonClicked resolves this by checking Asc first.
    ''' </summary>
    Private Sub MinorSortAscending()
        getAutoSortData().Asc = Not getAutoSortData().Asc
    End Sub
    Private Sub MinorSortDescending()
        getAutoSortData().Desc = Not getAutoSortData().Desc
    End Sub

    ''' <summary>
    ''' Handles the form's Load event and puts the combo back on the stored product, in case binding
    ''' reset the selection.
    ''' </summary>
    Private Sub setSelectedIndex(ByVal sender As System.Object, ByVal e As System.EventArgs)
        getSortOptionsForm().cbProducts.SelectedIndex = getAutoSortData.ActiveProduct
    End Sub


    ''' <summary>
    ''' Stores the combo's zero-based index. When nothing is selected the combo reports -1, and that
    ''' value is stored too.
    ''' </summary>
    Private Sub ProductChanged()
        getAutoSortData.ActiveProduct = getSortOptionsForm().cbProducts.SelectedIndex
    End Sub

    ''' <summary>
    ''' Length takes precedence over PlotID, and Asc over Desc. For example, Length=True, Asc=False,
    ''' Desc=True selects the length-descending comparer. If Length or PlotID is set but neither
    ''' direction is, the comparer keeps whatever value it had before. SquareBundle and DoNotSort
    ''' are not read here, so either one alone falls through to the branch that clears the comparer.
    ''' The clicked flag is set on every path, so readers of the model can see that Sort was
    ''' pressed.
    ''' </summary>
    Private Sub SortButtonClicked()
        If getAutoSortData().Length = True Then
            If getAutoSortData().Asc Then
                getAutoSortData.Comparer = SortByLengthAscendingComparer.GetInstance()
            ElseIf getAutoSortData.Desc Then
                getAutoSortData.Comparer = SortByLengthDescendingComparer.GetInstance()
            End If
        ElseIf getAutoSortData().PlotID = True Then
            If getAutoSortData().Asc Then
                getAutoSortData.Comparer = SortByPlotIDAscendingComparer.GetInstance()
            ElseIf getAutoSortData.Desc Then
                getAutoSortData.Comparer = SortByPlotIDDescendingComparer.GetInstance()
            End If

        Else
            getAutoSortData.Comparer = Nothing
        End If
        getAutoSortData().SortButtonClicked = True
    End Sub


    ''' <summary>
    ''' Called from loadViewFromModel with Nothing to reset the selection to "no sort".
    ''' </summary>
    Private Sub setComparer(ByVal comparer As System.Collections.IComparer)
        getAutoSortData.Comparer = comparer
    End Sub
End Class
''' <summary>
''' A plain holder for the sort choices. The presenter and any code that later reads the chosen
''' comparer or the clicked flag share it.
''' </summary>
Public Class AutoSortDataModel
    Private pLength As Boolean
    Private pPlotID As Boolean
    Private pSquareBundle As Boolean
    Private pDoNotSort As Boolean
    Private pAscending As Boolean
    Private pDescending As Boolean
    ''' <summary>
    ''' A Visual Basic Collection bound directly as the product combo's DataSource.
    ''' </summary>
    Private pProducts As Collection
    ''' <summary>
    ''' Zero-based position in Products, kept in step with the combo's SelectedIndex in both
    ''' directions.
    ''' </summary>
    Private pActiveProduct As Integer
    Private pComparer As IComparer
    Private pMinorSortOption As Integer
#Region "Singleton"
    Private instance As AutoSortDataModel
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Like the presenter, each call returns a separate model whose flags all start False.
    ''' </summary>
    Public Shared Function GetInstance() As AutoSortDataModel
        Return New AutoSortDataModel()
    End Function
#End Region
    Private pSquareSort As Boolean
    Private pSliderValue As Double
    Private pSquarenessWeight As Double
    Private pUnitSizeWeight As Double
    Private pBreadPiecesWeight As Double
    Private pOverhang As Double
    Private pUnderhang As Double

    Public Property Length() As Boolean
        Get
            Return pLength
        End Get
        Set(ByVal value As Boolean)
            pLength = value
        End Set
    End Property
    Public Property PlotID() As Boolean
        Get
            Return pPlotID
        End Get
        Set(ByVal value As Boolean)
            pPlotID = value
        End Set
    End Property
    Public Property SquareBundle() As Boolean
        Get
            Return pSquareBundle
        End Get
        Set(ByVal value As Boolean)
            pSquareBundle = value
        End Set
    End Property
    Public Property DoNotSort() As Boolean
        Get
            Return pDoNotSort
        End Get
        Set(ByVal value As Boolean)
            pDoNotSort = value
        End Set
    End Property
    Public Property Asc() As Boolean
        Get
            Return pAscending
        End Get
        Set(ByVal value As Boolean)
            pAscending = value
        End Set
    End Property
    Public Property Desc() As Boolean
        Get
            Return pDescending
        End Get
        Set(ByVal value As Boolean)
            pDescending = value
        End Set
    End Property
    Public Property Comparer() As System.Collections.IComparer
        Get
            Return pComparer
        End Get
        Set(ByVal value As System.Collections.IComparer)
            pComparer = value
        End Set
    End Property
    Public Property Products() As Collection
        Get
            Return pProducts
        End Get
        Set(ByVal value As Collection)
            pProducts = value
        End Set
    End Property
    Public Property ActiveProduct() As Integer
        Get
            Return pActiveProduct
        End Get
        Set(ByVal value As Integer)
            pActiveProduct = value
        End Set
    End Property
    Public Property MinorSortOption() As Integer
        Get
            Return pMinorSortOption
        End Get
        Set(ByVal value As Integer)
            pMinorSortOption = value
        End Set
    End Property
    Public Property SquareSort() As Boolean
        Get
            Return pSquareSort
        End Get
        Set(ByVal value As Boolean)
            pSquareSort = value
        End Set
    End Property
    ''' <summary>
    ''' Starts False. The presenter only ever sets it to True, so nothing in this class clears it
    ''' between sorts.
    ''' </summary>
    Private pSortButtonClicked As Boolean = False
    Public Property SortButtonClicked() As Boolean
        Get
            Return pSortButtonClicked
        End Get
        Set(ByVal value As Boolean)
            pSortButtonClicked = value
        End Set
    End Property
    Public Property SliderValue() As Double
        Get
            Return pSliderValue
        End Get
        Set(ByVal value As Double)
            pSliderValue = value
        End Set
    End Property
    Public Property SquarenessWeight() As Double
        Get
            Return pSquarenessWeight
        End Get
        Set(ByVal value As Double)
            pSquarenessWeight = value
        End Set
    End Property
    Public Property UnitSizeWeight() As Double
        Get
            Return pUnitSizeWeight
        End Get
        Set(ByVal value As Double)
            pUnitSizeWeight = value
        End Set
    End Property
    Public Property BreadPiecesWeight() As Double
        Get
            Return pBreadPiecesWeight
        End Get
        Set(ByVal value As Double)
            pBreadPiecesWeight = value
        End Set
    End Property
    Public Property Overhang() As Double
        Get
            Return pOverhang
        End Get
        Set(ByVal value As Double)
            pOverhang = value
        End Set
    End Property
    Public Property Underhang() As Double
        Get
            Return pUnderhang
        End Get
        Set(ByVal value As Double)
            pUnderhang = value
        End Set
    End Property
End Class
''' <summary>
''' Compares values that may or may not convert to Integer through CInt.
''' </summary>
Public Class CutOrderComparer
    Implements System.Collections.IComparer
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As CutOrderComparer
        Return New CutOrderComparer()
    End Function
    ''' <summary>
    ''' Values that convert are compared numerically. A value that fails conversion sorts after one
    ''' that converts, and two failures compare equal. For example, x="A" with y=3 returns 1, x=5
    ''' with y="B" returns -1, and "A" with "B" returns 0. The inner try at the first failure only
    ''' checks whether y converts; its result is not otherwise used.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim x1, y1 As Integer
        Try
            x1 = CInt(x)
        Catch ex As Exception
            Try
                y1 = CInt(y)
            Catch ex1 As Exception
                Return 0
            End Try
            Return 1
        End Try
        Try
            y1 = CInt(y)
        Catch ex As Exception
            Return -1
        End Try
        Return x1.CompareTo(y1)
    End Function

End Class
''' <summary>
''' Orders BundleDataModel items by their BundleID text.
''' </summary>
Public Class BundleDataModelComparer
    Implements System.Collections.IComparer
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As BundleDataModelComparer
        Return New BundleDataModelComparer()
    End Function
    ''' <summary>
    ''' When both IDs parse as integers they compare numerically, so "9" comes before "10". The
    ''' marker "Undefined" sorts ahead of every other ID, and any other mix falls back to
    ''' String.CompareTo. For example, {"10", "Undefined", "9"} sorts to {"Undefined", "9", "10"}.
    ''' Both arguments must be BundleDataModel with a non-null BundleID, otherwise the cast or an
    ''' Equals call throws.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim x1, y1 As Integer
        Dim px, py As String
        px = CType(x, BundleDataModel).BundleID
        py = CType(y, BundleDataModel).BundleID
        If Integer.TryParse(px, x1) AndAlso Integer.TryParse(py, y1) Then
            Return x1.CompareTo(y1)
        ElseIf py.Equals("Undefined") AndAlso px.Equals("Undefined") Then
            Return 0
        Else
            If px.Equals("Undefined") Then
                Return -1
            Else
                If py.Equals("Undefined") Then
                    Return 1
                Else
                    Return px.CompareTo(py)
                End If
            End If
        End If
    End Function
End Class
''' <summary>
''' Pairs a MasterCutPiecePattern with its ID string, an image, and a list of child items. The class
''' itself adds no behaviour beyond storing them.
''' </summary>
Public Class BundleDataModel
    Private pID As String
    Private pImage As Drawing.Image
    Private pRecData As MasterCutPiecePattern
    Private pChildren As Collections.ArrayList
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As BundleDataModel
        Return New BundleDataModel()
    End Function
    Public Property CutPieceBundle() As MasterCutPiecePattern
        Get
            Return pRecData
        End Get
        Set(ByVal value As MasterCutPiecePattern)
            pRecData = value
        End Set
    End Property
    Public Property BundleID() As String
        Get
            Return pID
        End Get
        Set(ByVal value As String)
            pID = value
        End Set
    End Property
    Public Property Image() As Drawing.Image
        Get
            Return pImage
        End Get
        Set(ByVal value As Drawing.Image)
            pImage = value
        End Set
    End Property
    Public Property Children() As Collections.ArrayList
        Get
            Return pChildren
        End Get
        Set(ByVal value As Collections.ArrayList)
            pChildren = value
        End Set
    End Property

End Class
''' <summary>
''' A cut pattern whose pieces are grouped into levels stored in the inherited pLevels list. Every
''' level added through this class receives the bundle's UnderHang and OverHang. The random moves
''' InsertPiece, RemoveRandomPiece and SwapRandomPiece reshape the bundle, and ScoreBundle rates the
''' result.
''' </summary>
Public Class CutPieceSquareBundle
    Inherits CutPiecePatternBase
    Implements ICloneable
    ''' <summary>
    ''' Written only by ScoreBundle; it is stale after any move until ScoreBundle runs again.
    ''' </summary>
    Private pScore As Double
    ' these parameters, at the pattern level - can be overriden here
    Private pUnderhang As Double
    Private pOverhang As Double
    ' these parameters are defined at the optimization level, and are stored in the pattern
    ' they are made available here

    ' these parameters could be pulled from the pattern, or defined at the bundle level (here) - unknown
    Private pUnitSize As Integer
    Private pBreadPieces As Integer
    Private pUnitSizeWeight As Double
    Private pPerimeterWeight As Double
    Private pBreadPiecesWeight As Double
    ''' <summary>
    ''' Count of pieces that are close to the longest length. It is recomputed by setMaxBreadPieces
    ''' just before InsertPiece reads it.
    ''' </summary>
    Private pMaxBreadPieces As Integer = 0

    ''' <summary>
    ''' Starts True for a new bundle, including a clone, and InsertLevel sets it again.
    ''' </summary>
    Private pDirty As Boolean = True

#Region "Singleton Implementation"
    ''' <summary>
    ''' Holds the most recent random choice InsertPiece made between a new level and an existing
    ''' one.
    ''' </summary>
    Private pAddNewLevel As Boolean = False
    Private intDev As Double = Double.MinValue
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As CutPieceSquareBundle
        Return New CutPieceSquareBundle()
    End Function
#End Region

#Region "Primary methods of the object"
    ' score property

    Public Property Score() As Double
        Get
            Return pScore
        End Get
        Set(ByVal value As Double)
            pScore = value
        End Set
    End Property
    Public Property UnderHang() As Double
        Get
            Return pUnderhang
        End Get
        Set(ByVal value As Double)
            pUnderhang = value
        End Set
    End Property
    Public Property OverHang() As Double
        Get
            Return pOverhang
        End Get
        Set(ByVal value As Double)
            pOverhang = value
        End Set
    End Property
    Public Property UnitSize() As Integer
        Get
            Return pUnitSize
        End Get
        Set(ByVal value As Integer)
            pUnitSize = value
        End Set
    End Property
    Public Property BreadPieces() As Integer
        Get
            Return pBreadPieces
        End Get
        Set(ByVal value As Integer)
            pBreadPieces = value
        End Set
    End Property
    Public Property UnitSizeWeight() As Double
        Get
            Return pUnitSizeWeight
        End Get
        Set(ByVal value As Double)
            pUnitSizeWeight = value
        End Set
    End Property
    Public Property PerimeterWeight() As Double
        Get
            Return pPerimeterWeight
        End Get
        Set(ByVal value As Double)
            pPerimeterWeight = value
        End Set
    End Property
    Public Property BreadPiecesWeight() As Double
        Get
            Return pBreadPiecesWeight
        End Get
        Set(ByVal value As Double)
            pBreadPiecesWeight = value
        End Set
    End Property

    ''' <summary>
    ''' Scalar parameters are copied before any level is added. This order matters: AddLevel stamps
    ''' the copy's UnderHang and OverHang onto each cloned level, so the levels end up matching the
    ''' copied values. Each level is cloned through its own Clone, so the copy's levels are separate
    ''' objects from the originals' levels.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim av_pattern As CutPieceSquareBundle = CutPieceSquareBundle.GetInstance()
        av_pattern.Score = Me.Score
        av_pattern.UnderHang = Me.UnderHang
        av_pattern.OverHang = Me.OverHang
        av_pattern.UnitSize = Me.UnitSize
        av_pattern.BreadPieces = Me.BreadPieces
        av_pattern.UnitSizeWeight = Me.UnitSizeWeight
        av_pattern.PerimeterWeight = Me.PerimeterWeight
        av_pattern.BreadPiecesWeight = Me.BreadPiecesWeight

        Dim av_level As SquareBundleLevel
        For Each av_level In pLevels
            av_pattern.AddLevel(CType(av_level.Clone, SquareBundleLevel))
        Next

        Return av_pattern
    End Function
    ''' <summary>
    ''' Unlike InsertLevel, this leaves pDirty unchanged.
    ''' </summary>
    Public Overloads Sub AddLevel(ByVal level As SquareBundleLevel)
        ' give the level the bundle level overhang parameters...
        level.UnderHang = Me.UnderHang
        level.Overhang = Me.OverHang
        MyBase.AddLevel(level)
    End Sub
    Public Overloads Sub InsertLevel(ByVal index As Integer, ByVal level As SquareBundleLevel)
        ' give the level the bundle level overhang parameters...
        level.UnderHang = Me.UnderHang
        level.Overhang = Me.OverHang
        ' set dirty flag as the composition has changed
        pDirty = True
        MyBase.InsertLevel(index, level)
    End Sub
    ''' <summary>
    ''' Each call creates a new one-piece level at the end of the list rather than filling an
    ''' existing level.
    ''' </summary>
    Public Overrides Sub AddPiece(ByVal piece As IPiece) ' this add's a new level and then a piece to that new level
        Dim av_level As SquareBundleLevel = makeNewLevel()
        av_level.AddPiece(piece)
        AddLevel(av_level)
    End Sub
    ''' <summary>
    ''' No bread-piece check is made here; index must be a valid level position.
    ''' </summary>
    Public Sub AddPiece_ToLevel(ByVal index As Integer, ByVal piece As IPiece)
        Levels(index).AddPiece(piece)
    End Sub

    ' this can be used a lot to build a bundle from scrach...
    ' or just add a piece... to a level, or add in a new level
    Public Sub InsertPiece(ByVal piece As SquareBundlePiece, ByVal index As Integer) ' index is a level index
        If index >= LevelCount() Then
            AddPiece(piece)
        ElseIf index < 0 Then
            insertPiece_ToNewLevel(0, piece)
        Else
            ' randomly determine if it should be added in a level or not
            pAddNewLevel = CBool(Rnd(DateTime.Now.Millisecond) < 1.0 - LevelCount() / PieceCount())
            If pAddNewLevel Then
                insertPiece_ToNewLevel(index, piece)
            Else
                ' If every piece counts as a bread piece, no existing level can take the new one,
                ' so a new level is forced.
                setMaxBreadPieces()
                If pMaxBreadPieces = PieceCount() Then
                    insertPiece_ToNewLevel(index, piece)
                Else
                    ' Keeps drawing levels until IsBreadPiece reports false for the chosen one.
                    ' CInt rounds Rnd*(LevelCount-1), so with 3 levels the draws fall in
                    ' [0,0.5)→0, [0.5,1.5)→1 and [1.5,2)→2. The first and last levels are
                    ' therefore half as likely as the others.
                    While Levels(index).IsBreadPiece(GetLongestPieceLength())
                        index = CInt(Rnd(DateTime.Now.Millisecond) * (LevelCount() - 1))
                    End While

                    AddPiece_ToLevel(index, piece)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Goes through InsertLevel, so the new level receives the bundle's overhang values and the
    ''' bundle is marked dirty.
    ''' </summary>
    Public Sub insertPiece_ToNewLevel(ByVal index As Integer, ByVal piece As IPiece)
        ' otherwise - add a new level to the bundle at index position
        Dim av_level As SquareBundleLevel = makeNewLevel()
        av_level.AddPiece(piece)
        InsertLevel(index, av_level)
    End Sub
    ''' <summary>
    ''' Picks a level with the same rounded Rnd formula as InsertPiece, so the end levels are drawn
    ''' less often. With the default argument, a level left empty is removed, so no empty level
    ''' stays behind to be scored. Passing False keeps the empty level in the list, and the scoring
    ''' methods will still visit it.
    ''' </summary>
    Public Function RemoveRandomPiece(Optional ByVal removeLevel_ifEmpty As Boolean = True) As SquareBundlePiece
        Dim r As Integer = CInt(Rnd(DateTime.Now.Millisecond) * (LevelCount() - 1))
        ' for these purposes - if the level has no pieces - then the level is considered deleted
        Dim av_piece As SquareBundlePiece
        av_piece = Levels(r).RemoveRandomPiece()
        If Levels(r).PieceCount() = 0 Then
            If removeLevel_ifEmpty Then
                ' if asked - remove the now empty level_ the algorithms benefit
                ' from removing the level entirely - but it makes some stuff harder
                RemoveLevel(r)
            End If
        End If
        Return av_piece
    End Function
    ''' <summary>
    ''' Three cases. At the very start (index &lt;= 0 on level 0), the first piece of level 0 moves
    ''' into a new bottom level. Past the end of the top level, its last piece moves into a new top
    ''' level. Both of these exit early when the level has only one piece. Every other position
    ''' either swaps an edge piece with a level several steps away or swaps pieces inside the level.
    ''' </summary>
    Public Sub SwapPiece_OnLevel(ByVal index As Integer, ByVal levelIndex As Integer)
        ' removes the piece from the index_levelindex and insert
        ' into levelIndex + or - 1
        Dim av_piece As IPiece = Nothing
        If index <= 0 AndAlso levelIndex <= 0 Then
            If Levels(0).PieceCount = 1 Then Exit Sub
            av_piece = CType(RemovePiece(0, 0), SquareBundlePiece)
            If Levels(0).PieceCount = 0 Then
                RemoveLevel(0)
            End If
            insertPiece_ToNewLevel(0, av_piece)
            av_piece = Nothing
            Exit Sub
        ElseIf index >= Levels(levelIndex).PieceCount AndAlso levelIndex >= LevelCount() - 1 Then
            If Levels(LevelCount - 1).PieceCount = 1 Then Exit Sub
            av_piece = CType(RemovePiece(Levels(levelIndex).PieceCount - 1, LevelCount - 1), SquareBundlePiece)
            If Levels(LevelCount - 1).PieceCount = 0 Then
                RemoveLevel(LevelCount - 1)
            End If
            AddPiece(av_piece)
            av_piece = Nothing
            Exit Sub
        Else
            Dim av_level As SquareBundleLevel = Levels(levelIndex)
            Dim av_switchLevel As SquareBundleLevel
            ' GetGausse(4) returns a normal value with spread 0.8, so skip is usually 1 or 2. For
            ' example, 0.3 gives CInt(0.3)+1=1, and -1.7 gives 2+1=3.
            Dim skip As Integer = CInt(Math.Abs(GetGausse(4))) + 1
            If index <= 0 Then
                ' Clamping to level 0 never lands on the same level, because levelIndex 0 with
                ' index <= 0 was already handled by the first case.
                If levelIndex - skip < 0 Then
                    levelIndex = 0
                Else
                    levelIndex -= skip
                End If
                av_switchLevel = Levels(levelIndex)
                ' The first piece of this level trades places with the last piece of the lower
                ' level, so both levels keep their piece counts.
                Dim av_outPiece As IPiece = av_level.RemovePiece(0)
                Dim av_inPiece As IPiece = av_switchLevel.RemovePiece(av_switchLevel.PieceCount - 1)
                av_level.InsertPiece(0, av_inPiece)
                av_switchLevel.AddPiece(av_outPiece)
                Exit Sub
            ElseIf index >= av_level.PieceCount Then
                ' Clamping to the top level never lands on the same level, because the top level
                ' past its end was already handled by the second case.
                If levelIndex + skip > pLevels.Count - 1 Then
                    levelIndex = pLevels.Count - 1
                Else
                    levelIndex += skip
                End If
                av_switchLevel = Levels(levelIndex)
                Dim av_outPiece As IPiece = av_level.RemovePiece(av_level.PieceCount - 1)
                Dim av_inPiece As IPiece = av_switchLevel.RemovePiece(0)
                av_level.AddPiece(av_inPiece)
                av_switchLevel.InsertPiece(0, av_outPiece)
                Exit Sub
            Else
                av_level.SwapPieces(index)
            End If

        End If
    End Sub
    ''' <summary>
    ''' The piece index is CInt(Rnd*PieceCount), which spans 0 through PieceCount inclusive. With 3
    ''' pieces, 0 and 3 reach the edge cases that move pieces between levels, and 1 and 2 swap
    ''' within the level.
    ''' </summary>
    Public Sub SwapRandomPiece()
        Dim r As Integer
        r = CInt(Rnd(DateTime.Now.Millisecond) * (LevelCount() - 1))
        Dim index As Integer
        index = CInt(Rnd(DateTime.Now.Millisecond) * Levels(r).PieceCount())
        SwapPiece_OnLevel(index, r)
    End Sub
    ''' <summary>
    ''' Both parts are already multiplied by PerimeterWeight, so the final score scales with that
    ''' weight. UnitSizeWeight and BreadPiecesWeight play no part here. For example, perimeter 0.8
    ''' and spread score 0.5 with weight 1 give 0.48+0.2=0.68.
    ''' </summary>
    Public Sub ScoreBundle()
        Dim bScore As Double = 0

        ' for scoring the pattern - we want to get as many perpindicular as possible, and the
        ' remaining pieces should be the same length


        ' top architecture of a bundle - not as much as you would think, but some - it gets constrained by the previous levels
        ' if most of your levels are all one peice and on the same bread piece... then it is worse than if you are placing a 2 piece


        bScore += (scorePerimeter() * 0.6)

        bScore += (ScoreStdDev() * 0.4)

        Score = bScore

    End Sub
    ''' <summary>
    ''' Sum of level lengths; scorePerimeter uses it as the normaliser.
    ''' </summary>
    Public Function TotalBundleLength() As Double
        Dim tryLength As Double = 0
        For Each av_level As SquareBundleLevel In pLevels
            tryLength += av_level.Length()
        Next
        TotalBundleLength = tryLength
    End Function
    ''' <summary>
    ''' Typed access to the inherited list; an item that is not a SquareBundleLevel makes the cast
    ''' throw.
    ''' </summary>
    Public Function Levels(ByVal index As Integer) As SquareBundleLevel
        Levels = CType(pLevels(index), SquareBundleLevel)
    End Function
    ''' <summary>
    ''' Returns 0 when there are no levels.
    ''' </summary>
    Public Function GetLongestPieceLength() As Double
        Dim av_lth As Double = 0
        Dim av_level As SquareBundleLevel
        Dim i As Integer

        For i = 0 To pLevels.Count - 1
            av_level = CType(pLevels(i), SquareBundleLevel)
            If av_level.getLongestPieceLength > av_lth Then
                av_lth = av_level.getLongestPieceLength
            End If
        Next
        GetLongestPieceLength = av_lth
    End Function

    ''' <summary>
    ''' A piece counts when its length is at least the longest length minus UnderHang. For example,
    ''' with longest 100 and UnderHang 5, every piece of length 95 or more is counted. The longest
    ''' length is recomputed for each piece, so the cost grows with pieces times levels.
    ''' </summary>
    Private Sub setMaxBreadPieces()
        pMaxBreadPieces = 0
        Dim av_piece As IPiece
        Dim av_level As SquareBundleLevel
        Dim j As Integer
        ' get maximum bread pieces in the bundle = fixed
        For Each av_level In pLevels
            For j = 0 To av_level.PieceCount - 1
                av_piece = av_level.Piece(j)
                If av_piece.Length >= GetLongestPieceLength() - UnderHang Then pMaxBreadPieces += 1
            Next
        Next
    End Sub
    ''' <summary>
    ''' Gives every new level the bundle's current overhang values, so later changes to the bundle
    ''' do not reach levels that already exist.
    ''' </summary>
    Private Function makeNewLevel() As SquareBundleLevel
        Dim av_level As SquareBundleLevel = SquareBundleLevel.GetInstance()
        av_level.Overhang = OverHang
        av_level.UnderHang = UnderHang
        Return av_level
    End Function
    Private Function getBreadPieceCount() As Integer
        Dim av_count As Integer = pBreadPieces
        Return av_count
    End Function
    ''' <summary>
    ''' Returns the squareness score from scoreSquareness, a mean of the levels' own scores.
    ''' </summary>
    Public Function ScoreOverHang() As Double
        ' averages the product of width<=>height differenced from 1 and multiplied by
        ' 100.  A perfect squarebundle would have a CornerYield of 100.
        ' A lower score means less matching of widths and lengths
        ' set to maximize
        Dim sqScore As Double
        sqScore = scoreSquareness()

        Return sqScore
    End Function

    ''' <summary>
    ''' The bottom and top levels add twice their length when they hold more than one piece.
    ''' Single-piece end levels and every middle level add getlevelOverHang, with Nothing for the
    ''' missing neighbour. The total becomes (1 - sum/(2*TotalBundleLength))*PerimeterWeight; for
    ''' example, a sum of 40 over a total length of 200 gives 0.9 times the weight. A single level
    ''' adds exactly twice the total length and scores 0. No levels gives 0/0, which is NaN.
    ''' </summary>
    Private Function scorePerimeter() As Double
        Dim lvlN, lvlI, lvlJ As SquareBundleLevel
        ' pull the level with the longest piece in the bundle
        Dim nLongest, lLongest As Double
        Dim i As Integer
        Dim sqScore As Double = 0
        nLongest = 0 : lLongest = 0
        For i = 0 To LevelCount() - 1
            lvlI = Levels(i)
            If i = 0 Then
                nLongest = lvlI.getLongestPieceLength
                ' score all the level overhangs
                If LevelCount() = 1 Then
                    sqScore += (lvlI.Length * 2)
                Else
                    lvlN = Levels(i + 1)
                    If lvlI.PieceCount > 1 Then
                        sqScore += (lvlI.Length * 2)
                    Else
                        sqScore += lvlI.getlevelOverHang(Nothing, lvlN)
                    End If
                End If

            ElseIf i = LevelCount() - 1 Then
                lLongest = lvlI.getLongestPieceLength
                lvlJ = Levels(i - 1)
                If lvlI.PieceCount > 1 Then
                    sqScore += (lvlI.Length * 2)
                Else
                    sqScore += lvlI.getlevelOverHang(lvlJ, Nothing)
                End If
            Else
                lvlJ = Me.Levels(i - 1)
                lvlN = Me.Levels(i + 1)
                sqScore += lvlI.getlevelOverHang(lvlJ, lvlN)
            End If
        Next
        scorePerimeter = (1 - (sqScore / (Me.TotalBundleLength * 2))) * PerimeterWeight

    End Function
    ''' <summary>
    ''' A lone level is scored against itself. Otherwise each level is scored with its available
    ''' neighbours, using ScoreLevel's optional arguments for the missing side. The mean level score
    ''' is multiplied by 100; with no levels the division gives NaN.
    ''' </summary>
    Private Function scoreSquareness() As Double
        Dim lvlI, lvlJ, lvlN As SquareBundleLevel
        Dim i As Integer
        Dim av_score As Double = 0
        For i = 0 To LevelCount() - 1
            lvlI = Me.Levels(i)
            If i = 0 Then
                If LevelCount() = 1 Then
                    lvlI.ScoreLevel(lvlI)
                    av_score += lvlI.Score
                Else
                    lvlN = Me.Levels(i + 1)
                    lvlI.ScoreLevel(, lvlN)
                    av_score += lvlI.Score
                End If
            ElseIf i = LevelCount() - 1 Then
                lvlJ = Me.Levels(i - 1)
                lvlI.ScoreLevel(lvlJ)
                av_score += lvlI.Score
            Else
                lvlJ = Me.Levels(i - 1)
                lvlN = Me.Levels(i + 1)
                lvlI.ScoreLevel(lvlJ, lvlN)
                av_score += lvlI.Score
            End If
        Next
        Return av_score / LevelCount() * 100
    End Function
    ''' <summary>
    ''' Maps spread to a value between 0 and 1 before weighting: deviation 0 gives the full weight
    ''' and deviation 1000 gives half. A single level returns 0 here, so one-level bundles get no
    ''' credit from this part.
    ''' </summary>
    Private Function ScoreStdDev() As Double

        If LevelCount() = 1 Then
            Return 0
        End If

        Dim stdDev As Double = StandardDeviation()

        ScoreStdDev = (1 - (stdDev / (stdDev + 1000))) * PerimeterWeight

    End Function
    ' calculates standard deviation of an array of doubles
    ' this will calculate the score based on the deviation from a perfect rectangle based only on the length of levels in the bundle
    Private Function StandardDeviation() As Double

        ' get length of pLevles... create a private array of doubles of the length of pLevles
        Dim av_pvtSlvars() As Double
        ReDim av_pvtSlvars(pLevels.Count - 1)


        Dim av_lvl As SquareBundleLevel
        Dim av_num As Integer = 0

        For Each av_lvl In pLevels
            av_pvtSlvars(av_num) = av_lvl.Length()
            av_num += 1
        Next


        ' I want the standard deviation of the length of each level...
        Dim av_std, av_avg, av_var As Double
        Dim av_count As Integer = 0

        av_std = 0 : av_avg = 0 : av_var = 0
        av_count = 0

        Try
            av_count = av_pvtSlvars.Length
            If av_count = 0 Then Return av_std
            av_avg = Average(av_pvtSlvars)
            ' calculate the variance... this is slightly different for each variable
            For av_num = 0 To av_count - 1
                av_var += (av_pvtSlvars(av_num) - av_avg) ^ 2
            Next
            av_std = Math.Sqrt(SafeDivide(av_var, av_count))
        Catch ex As System.Exception
            Throw ex
        End Try

        Return av_std

    End Function

    ''' <summary>
    ''' Arithmetic mean; it returns 0 for an empty array, or when the sum is 0, through SafeDivide.
    ''' </summary>
    Private Function Average(ByVal data() As Double) As Double
        Dim av_sum As Double = 0
        Average = 0
        Try
            For av_num As Integer = 0 To CInt(data.Length) - 1
                av_sum += CDbl(data(av_num))
            Next
            Average = CDbl(SafeDivide(av_sum, CInt(data.Length)))
        Catch ex As System.Exception
            Throw ex
        End Try
    End Function 'Average

    ''' <summary>
    ''' Returns 0 whenever either operand is 0, so a zero count never yields Infinity or NaN to the
    ''' callers above.
    ''' </summary>
    Private Function SafeDivide(ByVal value1 As Double, ByVal value2 As Double) As Double
        Dim av_result As Double = 0
        Try
            If value1 = 0 OrElse value2 = 0 Then Return av_result
            av_result = value1 / value2
        Catch ex As Exception
            Throw ex
        End Try
        Return av_result
    End Function

    ''' <summary>
    ''' Draws two uniform values in [-1,1) and rejects the pair until it lies inside the unit
    ''' circle; mu starts at 2 so at least one draw happens. This is the Marsaglia polar method.
    ''' x1*sqrt(-2 ln s / s) is a standard normal value, and scaling it by range/5 gives, for range
    ''' 4, a spread of 0.8.
    ''' </summary>
    Private Function GetGausse(ByVal range As Integer) As Double
        Dim rg As Integer = range
        Dim rmax As Double = 2
        Dim x1, x2, mu As Double
        mu = rmax
        Do Until mu < 1
            x1 = (rmax * Rnd()) - 1
            x2 = (rmax * Rnd()) - 1
            mu = (x1 * x1) + (x2 * x2)
        Loop
        mu = Math.Sqrt(-1 * rmax * Math.Log(mu) / mu)
        Dim dblGausse As Double
        dblGausse = (rg / 5) * (x1 * mu)
        Return dblGausse
    End Function


#End Region
End Class
