''' <summary>
''' A piece drawn in a cut pattern: its rectangle, colour, product and what may be done with it.
''' </summary>
Public Interface IPieceModel
    Property Rectangle() As Rectangle
    ReadOnly Property Color() As Color
    Property IsMovable() As Boolean
    Property IsPrepull() As Boolean
    Property IsInventory() As Boolean
    Property Product() As Product
    ReadOnly Property PieceType() As PieceRectangleModel.CutPieceType
    ReadOnly Property PlotLabel() As String
    Function GetPieceInfo(ByVal boardLength As Double) As String
End Interface

''' <summary>
''' One piece of a level: its length, the level it lies on, its id and plot label.
''' </summary>
Public MustInherit Class PieceBase
    Implements IPiece

    ''' <summary>
    ''' The fields are protected, so derived classes can set length, level, id and label directly
    ''' without going through the property setters.
    ''' </summary>
    Protected pLength As Double
    Protected pLevel As Integer
    Protected pPieceID As Integer
    Protected pPlotLabel As String

    Public Property Length() As Double Implements IPiece.Length
        Get
            Return pLength
        End Get
        Set(ByVal value As Double)
            pLength = value
        End Set
    End Property

    Public Property Level() As Integer Implements IPiece.Level
        Get
            Return pLevel
        End Get
        Set(ByVal value As Integer)
            pLevel = value
        End Set
    End Property

    Public Property PieceID() As Integer Implements IPiece.PieceID
        Get
            Return pPieceID
        End Get
        Set(ByVal value As Integer)
            pPieceID = value
        End Set
    End Property

    Public Property PlotLabel() As String Implements IPiece.PlotLabel
        Get
            Return pPlotLabel
        End Get
        Set(ByVal value As String)
            pPlotLabel = value
        End Set
    End Property

    ''' <summary>
    ''' MyBase here is Object, so two pieces are equal only when they are the same instance.
    ''' ArrayList.Remove and IndexOf in MultiPieceBase therefore also match pieces by reference.
    ''' </summary>
    Public Overloads Function Equals(ByVal piece As Object) As Boolean Implements IPiece.Equals
        Return MyBase.Equals(piece)
    End Function
End Class

''' <summary>
''' The pieces of one level (a board or a bundle layer), in order.
''' </summary>
Public MustInherit Class MultiPieceBase
    Implements IMultiPieceModel

    ''' <summary>
    ''' An untyped list whose items must be IPiece. MultiPieceModel also casts every item to
    ''' IPieceModel, so pieces placed there must implement both.
    ''' </summary>
    Protected pMultiPiece As New ArrayList

    Public Function Piece(ByVal index As Integer) As IPiece Implements IMultiPieceModel.Piece
        ' An index outside 0 to PieceCount - 1 throws from the ArrayList indexer.
        Return CType(pMultiPiece(index), IPiece)
    End Function

    Public Overridable Sub AddPiece(ByVal piece As IPiece) Implements IMultiPieceModel.AddPiece
        pMultiPiece.Add(piece)
    End Sub

    Public Overridable Sub InsertPiece(ByVal index As Integer, ByVal piece As IPiece) Implements IMultiPieceModel.InsertPiece
        pMultiPiece.Insert(index, piece)
    End Sub

    Public Overridable Overloads Function RemovePiece(ByVal index As Integer) As IPiece Implements IMultiPieceModel.RemovePiece
        ' The piece is read before RemoveAt shifts the later items down, so the returned piece is
        ' the one that was at index.
        Dim removed As IPiece = Piece(index)
        pMultiPiece.RemoveAt(index)
        Return removed
    End Function

    Public Overloads Sub RemovePiece(ByVal piece As IPiece)
        ' Only the first matching item is removed, and a piece that is not in the list leaves it
        ' unchanged without throwing.
        pMultiPiece.Remove(piece)
    End Sub

    Public Function PieceCount() As Integer Implements IMultiPieceModel.PieceCount
        Return pMultiPiece.Count
    End Function

    ''' <summary>
    ''' The pieces laid end to end.
    ''' </summary>
    Public Overridable Function Length() As Double Implements IMultiPieceModel.Length
        ' The plain sum of the piece lengths, with nothing added between pieces: pieces of 1000
        ' and 500 give 1500, and an empty level gives 0.
        Dim total As Double = 0
        For Each p As IPiece In pMultiPiece
            total += p.Length
        Next
        Return total
    End Function

    Public Function IndexOf(ByVal piece As IPiece) As Integer
        ' Returns -1 when the piece is not in the level.
        Return pMultiPiece.IndexOf(piece)
    End Function
End Class

''' <summary>
''' A board of a cut pattern, a layer of a bundle, or the pieces being dragged together. A board
''' may stand for a stack of identical boards, and knows where a dropped piece may go.
''' </summary>
Public Class MultiPieceModel
    Inherits MultiPieceBase
    Implements IPieceModel

    ''' <summary>
    ''' Starts at 1 for a single board. Each addOneToStack counts one more identical board, and
    ''' HasStacking on the pattern looks for any value above 1.
    ''' </summary>
    Private _stack As Integer = 1
    Private _canAddPiece As Boolean = True
    Private _validIndexes As New List(Of Integer)

    ''' <summary>
    ''' Instances come only from GetInstance or derived classes.
    ''' </summary>
    Protected Sub New()
    End Sub

    Public Shared Function GetInstance() As MultiPieceModel
        Return New MultiPieceModel
    End Function

    Public ReadOnly Property Stack() As Integer
        Get
            Return _stack
        End Get
    End Property

    Public Sub addOneToStack()
        _stack += 1
    End Sub

    Public Property CanAddPiece() As Boolean
        Get
            Return _canAddPiece
        End Get
        Set(ByVal value As Boolean)
            _canAddPiece = value
        End Set
    End Property

    Public Sub AddValidIndex(ByVal index As Integer)
        ' The Contains check keeps the list free of duplicates, so one RemoveValidIndex call is
        ' enough to drop an index completely.
        If Not _validIndexes.Contains(index) Then _validIndexes.Add(index)
    End Sub

    Public Sub RemoveValidIndex(ByVal index As Integer)
        _validIndexes.Remove(index)
    End Sub

    Public Function IsValidIndex(ByVal index As Integer) As Boolean
        ' Both conditions must hold: with CanAddPiece False, every index is rejected, even one
        ' that was added with AddValidIndex.
        Return _canAddPiece AndAlso _validIndexes.Contains(index)
    End Function

    Public Sub Clear()
        ' Only the pieces are cleared; Stack, CanAddPiece and the valid indexes keep their values.
        pMultiPiece.Clear()
    End Sub

    ''' <summary>
    ''' The pieces ordered by where they lie: by level, then from left to right.
    ''' </summary>
    Public Function GetSortedCollectionOfPieces() As Collection
        ' The pieces are copied into a new Collection, so sorting never reorders pMultiPiece
        ' itself.
        Dim sorted As New Collection
        For Each p As Object In pMultiPiece
            sorted.Add(p)
        Next
        ' LevelComparer casts each item to PieceRectangleModel, so every piece must be of that
        ' type. For example, pieces at (level 2, X 0), (1, 300) and (1, 100) come out as (1, 100),
        ' (1, 300), (2, 0).
        SortCollection.Sort(sorted, LevelComparer.GetInstance)
        Return sorted
    End Function

#Region "IPieceModel: the group as one piece spanning its pieces"
    Public Property Rectangle() As Rectangle Implements IPieceModel.Rectangle
        Get
            ' Starts Empty, takes the first non-empty rectangle as it is, then unions the rest:
            ' (0,0,100,20) and (150,0,50,20) give (0,0,200,20). With no pieces, the result stays
            ' Empty.
            Dim r As Rectangle = Rectangle.Empty
            For Each p As IPieceModel In pMultiPiece
                r = If(r.IsEmpty, p.Rectangle, Rectangle.Union(r, p.Rectangle))
            Next
            Return r
        End Get
        Set(ByVal value As Rectangle)
            ' The union is computed once, before any piece moves. Every piece is then shifted by
            ' the offset from the union's top-left corner to value's, and value's width and height
            ' are ignored. For example, a union at (10,5) and a value at (40,5) move each piece 30
            ' to the right.
            Dim current As Rectangle = Me.Rectangle
            For Each p As IPieceModel In pMultiPiece
                Dim r As Rectangle = p.Rectangle
                r.Offset(value.X - current.X, value.Y - current.Y)
                ' Rectangle is a structure, so r is a copy and has to be assigned back for the
                ' move to take effect.
                p.Rectangle = r
            Next
        End Set
    End Property

    Private Function First() As IPieceModel
        ' Nothing for an empty group. The getters below then fall back on Color.Empty, False,
        ' Nothing, CutPiece or an empty string.
        Return If(pMultiPiece.Count > 0, CType(pMultiPiece(0), IPieceModel), Nothing)
    End Function

    Public ReadOnly Property Color() As Color Implements IPieceModel.Color
        Get
            Return If(First() Is Nothing, Color.Empty, First().Color)
        End Get
    End Property

    Public Property IsMovable() As Boolean Implements IPieceModel.IsMovable
        Get
            ' True only when every piece is movable, so an empty group reports True.
            For Each p As IPieceModel In pMultiPiece
                If Not p.IsMovable Then Return False
            Next
            Return True
        End Get
        Set(ByVal value As Boolean)
            For Each p As IPieceModel In pMultiPiece
                p.IsMovable = value
            Next
        End Set
    End Property

    Public Property IsPrepull() As Boolean Implements IPieceModel.IsPrepull
        Get
            ' The first piece stands for the whole group when read, while the setter writes to
            ' every piece.
            Return First() IsNot Nothing AndAlso First().IsPrepull
        End Get
        Set(ByVal value As Boolean)
            For Each p As IPieceModel In pMultiPiece
                p.IsPrepull = value
            Next
        End Set
    End Property

    Public Property IsInventory() As Boolean Implements IPieceModel.IsInventory
        Get
            Return First() IsNot Nothing AndAlso First().IsInventory
        End Get
        Set(ByVal value As Boolean)
            For Each p As IPieceModel In pMultiPiece
                p.IsInventory = value
            Next
        End Set
    End Property

    Public Property Product() As Product Implements IPieceModel.Product
        Get
            Return If(First() Is Nothing, Nothing, First().Product)
        End Get
        Set(ByVal value As Product)
            For Each p As IPieceModel In pMultiPiece
                p.Product = value
            Next
        End Set
    End Property

    Public ReadOnly Property PieceType() As PieceRectangleModel.CutPieceType Implements IPieceModel.PieceType
        Get
            Return If(First() Is Nothing, PieceRectangleModel.CutPieceType.CutPiece, First().PieceType)
        End Get
    End Property

    Public ReadOnly Property PlotLabel() As String Implements IPieceModel.PlotLabel
        Get
            ' Labels are joined in list order, such as "A, B". An empty group gives an empty
            ' string.
            Dim labels As New List(Of String)
            For Each p As IPieceModel In pMultiPiece
                labels.Add(p.PlotLabel)
            Next
            Return String.Join(", ", labels.ToArray())
        End Get
    End Property

    Public Function GetPieceInfo(ByVal boardLength As Double) As String Implements IPieceModel.GetPieceInfo
        ' Only the first piece's info is returned, whatever the other pieces are.
        Return If(First() Is Nothing, String.Empty, First().GetPieceInfo(boardLength))
    End Function
#End Region
End Class

''' <summary>
''' Base of the cut patterns: levels of pieces, the first level on top.
''' </summary>
Public MustInherit Class CutPiecePatternBase
    Implements RenvoRaPiecePattern

    ''' <summary>
    ''' Items must be IMultiPieceModel. MasterCutPiecePattern further casts each one to
    ''' MultiPieceModel in HasStacking, GetCanAddCutPiece and isValidIndex.
    ''' </summary>
    Protected pLevels As New ArrayList

    Public Function Level(ByVal index As Integer) As IMultiPieceModel Implements RenvoRaPiecePattern.Level
        Return CType(pLevels(index), IMultiPieceModel)
    End Function

    Public Function LevelCount() As Integer Implements RenvoRaPiecePattern.LevelCount
        Return pLevels.Count
    End Function

    Public Overridable Sub AddLevel(ByVal level As IMultiPieceModel) Implements RenvoRaPiecePattern.AddLevel
        pLevels.Add(level)
    End Sub

    Public Overridable Sub InsertLevel(ByVal index As Integer, ByVal level As IMultiPieceModel) Implements RenvoRaPiecePattern.InsertLevel
        pLevels.Insert(index, level)
    End Sub

    Public Function RemoveLevel(ByVal index As Integer) As IMultiPieceModel Implements RenvoRaPiecePattern.RemoveLevel
        ' The level is read before RemoveAt, so the returned level is the one that was at index.
        Dim removed As IMultiPieceModel = Level(index)
        pLevels.RemoveAt(index)
        Return removed
    End Function

    Public Sub RemoveLevel(ByVal level As IMultiPieceModel) Implements RenvoRaPiecePattern.RemoveLevel
        ' Removes the first level that Equals matches and does nothing when the level is absent.
        pLevels.Remove(level)
    End Sub

    Public Function PieceCount() As Integer Implements RenvoRaPiecePattern.PieceCount
        ' Sums across the levels: boards holding 2, 0 and 4 pieces give 6.
        Dim count As Integer = 0
        For Each lvl As IMultiPieceModel In pLevels
            count += lvl.PieceCount
        Next
        Return count
    End Function

    Public MustOverride Sub AddPiece(ByVal piece As IPiece) Implements RenvoRaPiecePattern.AddPiece

    ''' <summary>
    ''' The piece index comes before the level index here; InsertPieceIntoBoard takes them in the
    ''' other order and swaps them.
    ''' </summary>
    Public Sub InsertPiece_ToLevel(ByVal index As Integer, ByVal levelIndex As Integer, ByVal piece As IPiece) Implements RenvoRaPiecePattern.InsertPiece_ToLevel
        Level(levelIndex).InsertPiece(index, piece)
    End Sub

    Public Function RemovePiece(ByVal index As Integer, ByVal levelIndex As Integer) As IPiece Implements RenvoRaPiecePattern.RemovePiece
        Return Level(levelIndex).RemovePiece(index)
    End Function
End Class

''' <summary>
''' The cut pattern of a scenario or a bundle: one level per board, with the label drawn beside
''' each board.
''' </summary>
Public Class MasterCutPiecePattern
    Inherits CutPiecePatternBase

    ''' <summary>
    ''' A buffer that collects pieces for the next board. It is not in pLevels, so LevelCount and
    ''' PieceCount do not see it until AddPieceList runs.
    ''' </summary>
    Private _pieceList As MultiPieceModel = MultiPieceModel.GetInstance()
    Private _hasNullCutOrders As Boolean
    Private _maxBoardWidth As Integer
    Private _boardLabels As New ArrayList

    Protected Sub New()
    End Sub

    Public Shared Function GetInstance() As MasterCutPiecePattern
        Return New MasterCutPiecePattern
    End Function

    ''' <summary>
    ''' Collects the piece for the next board; AddPieceList makes the collected pieces a board.
    ''' </summary>
    Public Overrides Sub AddPiece(ByVal piece As IPiece)
        _pieceList.AddPiece(piece)
    End Sub

    ''' <summary>
    ''' Adds the pieces collected since the last call as a new board, also when there are none.
    ''' </summary>
    Public Sub AddPieceList()
        ' The buffer object itself becomes the level, so it must then be replaced by a fresh
        ' instance. Without that, later AddPiece calls would keep changing the board that was just
        ' added.
        AddLevel(_pieceList)
        _pieceList = MultiPieceModel.GetInstance()
    End Sub

    Public Sub InsertPieceIntoBoard(ByVal levelIndex As Integer, ByVal pieceIndex As Integer, ByVal piece As IPiece)
        InsertPiece_ToLevel(pieceIndex, levelIndex, piece)
    End Sub

    ''' <summary>
    ''' True while a bundle's pieces have no cut order yet and all lie on one row.
    ''' </summary>
    Public Property HasNullCutOrders() As Boolean
        Get
            Return _hasNullCutOrders
        End Get
        Set(ByVal value As Boolean)
            _hasNullCutOrders = value
        End Set
    End Property

    Public ReadOnly Property HasStacking() As Boolean
        Get
            ' Every level must be a MultiPieceModel or the loop throws InvalidCastException. Any
            ' board standing for more than one board makes this True.
            For Each board As MultiPieceModel In pLevels
                If board.Stack > 1 Then Return True
            Next
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The widest board drawn, in pixels.
    ''' </summary>
    Public Property MaxBoardWidth() As Integer
        Get
            Return _maxBoardWidth
        End Get
        Set(ByVal value As Integer)
            _maxBoardWidth = value
        End Set
    End Property

    Public ReadOnly Property BoardLabels() As ArrayList
        Get
            ' The live list is returned, so changes made by callers change the pattern's labels.
            Return _boardLabels
        End Get
    End Property

    Public Function GetCanAddCutPiece(ByVal levelIndex As Integer) As Boolean
        ' Throws InvalidCastException when the level is not a MultiPieceModel.
        Return CType(Level(levelIndex), MultiPieceModel).CanAddPiece
    End Function

    Public Function isValidIndex(ByVal levelIndex As Integer, ByVal pieceIndex As Integer) As Boolean
        Return CType(Level(levelIndex), MultiPieceModel).IsValidIndex(pieceIndex)
    End Function
End Class

''' <summary>
''' A piece of a bundle in the Define Bundles window.
''' </summary>
Public Class BundlePieceData
    Inherits PieceRectangleModel

    Protected Sub New()
        ' Bundle pieces default to a BurlyWood cut piece that can be moved.
        pColor = Color.BurlyWood
        pPieceType = CutPieceType.CutPiece
        pisMovable = True
    End Sub

    Public Shared Function GetInstance() As BundlePieceData
        Return New BundlePieceData
    End Function

    ''' <summary>
    ''' The piece's own label, cut to fit its rectangle when read.
    ''' </summary>
    Public Shadows Property PlotLabel() As String
        Get
            ' The getter returns the label fitted to the rectangle, while the setter stores the
            ' full text. Because the property Shadows, code that holds the piece as its base type
            ' reaches the base member, not this one.
            Return getPlotLabel()
        End Get
        Set(ByVal value As String)
            pPlotLabel = value
        End Set
    End Property

    Protected Overrides Function getPlotLabel() As String
        ' A Nothing label is treated as an empty string before fitting.
        Return AdjustPlotLabelToFitInRectangle(If(pPlotLabel, String.Empty))
    End Function
End Class

''' <summary>
''' Orders pieces by the level they lie on, then from left to right.
''' </summary>
Public Class LevelComparer
    Implements IComparer

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As LevelComparer
        Return New LevelComparer
    End Function

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Both items must be PieceRectangleModel or CType throws. Pieces on the same level and the
        ' same X compare as 0, and SortCollection then keeps them in their original order.
        Dim px As PieceRectangleModel = CType(x, PieceRectangleModel)
        Dim py As PieceRectangleModel = CType(y, PieceRectangleModel)
        If px.Level <> py.Level Then Return px.Level.CompareTo(py.Level)
        Return px.Rectangle.X.CompareTo(py.Rectangle.X)
    End Function
End Class

''' <summary>
''' Sorts a Visual Basic Collection in place with a comparer; equal items keep their order.
''' </summary>
Public NotInheritable Class SortCollection
    Private Sub New()
    End Sub

    Public Shared Sub Sort(ByRef items As Collection, ByVal comparer As IComparer)
        Dim sorted As New List(Of Object)
        For Each item As Object In items
            sorted.Add(item)
        Next
        Dim order As New List(Of Integer)
        For i As Integer = 0 To sorted.Count - 1
            order.Add(i)
        Next
        ' List.Sort does not keep equal items in order on its own. Breaking ties by original
        ' position does: two pieces that compare equal at positions 3 and 1 come out as 1, then 3.
        order.Sort(Function(a, b)
                       Dim c As Integer = comparer.Compare(sorted(a), sorted(b))
                       Return If(c <> 0, c, a.CompareTo(b))
                   End Function)
        ' Clearing happens only after every item is copied into sorted. Items are re-added without
        ' keys, so any keys the Collection had are gone after sorting.
        items.Clear()
        For Each i As Integer In order
            items.Add(sorted(i))
        Next
    End Sub
End Class
