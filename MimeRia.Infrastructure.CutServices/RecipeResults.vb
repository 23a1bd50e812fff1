' Holds one cutting pattern: an ordered array of cut pieces, each a product index and a length,
' with totals derived from them such as the combined piece length, total kerf, drop and waste
' against the length in ProdLen. Pieces change through AddCutPiece, AddCutPieces, InsertPiece and
' RemovePiece. InsertPiece, RemovePiece and RestorePersistedPattern then call
' SetPropertiesFromCutPieces, which recounts the pieces, sums ComboLen, rescales TotalKerf and
' calls CalcDrop. PersistPattern copies the pieces into a second array, which
' RestorePersistedPattern copies back and IsMovable searches. A second class checks that, across a
' Collection of these results, each product index sits in exactly one piece.
Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface

<Serializable()> _
Public Class RecipeResults
    Implements ICloneable

#Region " Members "

    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so Length is 0 and every loop over the pieces
    ''' runs zero times on a new instance.
    ''' </summary>
    Private _cutPieces() As CutPiece = New CutPiece(-1) {}
    ''' <summary>
    ''' Snapshot written by PersistPattern. Like the pieces, it starts empty, so IsMovable returns
    ''' False until a pattern is persisted.
    ''' </summary>
    Private _persistedCutPieces() As CutPiece = New CutPiece(-1) {}
    Private _optimized As Boolean
    Private _comboLen As Double
    Private _prodLen As Double
    Private _dropLen As Double
    Private _wasteLen As Double
    Private _totalKerf As Double
    Private _initialOffcut As Double
    Private _invIx As Integer
    Private _prodCnt As Integer
    Private _dropProdIx As Integer
    Private _score As Double
    Private _blockingPanelNumber As Integer
    Private _elrotix As Boolean
    Private _canAddCutPiece As Boolean
    Private _isDecorated As Boolean
    ''' <summary>
    ''' Defaults to 1, unlike the other counters, which start at 0.
    ''' </summary>
    Private _stackCount As Integer = 1
    Private _stackID As Integer = 0
    Private _variance As Double = 0.0

#End Region

#Region " Constructors "
    ''' <summary>
    ''' Private, so instances come only from GetInstance, which Clone also uses.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As RecipeResults
        Return New RecipeResults()
    End Function


#End Region

#Region " Properties "

    ''' <summary>
    ''' The setter keeps the caller's array itself. Later changes the caller makes to that array
    ''' show up here, and ProdCnt is not updated.
    ''' </summary>
    Public Property CutPieces() As CutPiece()
        Get
            Return _cutPieces
        End Get
        Set(ByVal value As CutPiece())
            _cutPieces = value
        End Set
    End Property
    Public Property PersistedCutPieces() As CutPiece()
        Get
            Return _persistedCutPieces
        End Get
        Set(ByVal Value As CutPiece())
            _persistedCutPieces = Value
        End Set
    End Property

    Public Property Elrotix() As Boolean
        Get
            Return _elrotix
        End Get
        Set(ByVal Value As Boolean)
            _elrotix = Value
        End Set
    End Property

    Public Property Optimized() As Boolean
        Get
            Return _optimized
        End Get
        Set(ByVal Value As Boolean)
            _optimized = Value
        End Set
    End Property

    Public Property IsDecorated() As Boolean
        Get
            Return _isDecorated
        End Get
        Set(ByVal Value As Boolean)
            _isDecorated = Value
        End Set
    End Property

    Public Property ComboLen() As Double
        Get
            Return _comboLen
        End Get
        Set(ByVal Value As Double)
            _comboLen = Value
        End Set
    End Property

    Public Property DropLen() As Double
        Get
            Return _dropLen
        End Get
        Set(ByVal Value As Double)
            _dropLen = Value
        End Set
    End Property
    Public Property DropProdIx() As Integer
        Get
            Return _dropProdIx
        End Get
        Set(ByVal Value As Integer)
            _dropProdIx = Value
        End Set
    End Property
    Public Property WasteLen() As Double
        Get
            Return _wasteLen
        End Get
        Set(ByVal Value As Double)
            _wasteLen = Value
        End Set
    End Property

    Public Property TotalKerf() As Double
        Get
            Return _totalKerf
        End Get
        Set(ByVal Value As Double)
            _totalKerf = Value
        End Set
    End Property
    Public Property InitialOffcut() As Double
        Get
            Return _initialOffcut
        End Get
        Set(ByVal Value As Double)
            _initialOffcut = Value
        End Set
    End Property

    Public Property ProdLen() As Double
        Get
            Return _prodLen
        End Get
        Set(ByVal Value As Double)
            _prodLen = Value
        End Set
    End Property

    Public Property InvIx() As Integer
        Get
            Return _invIx
        End Get
        Set(ByVal Value As Integer)
            _invIx = Value
        End Set
    End Property
    Public Property ProdCnt() As Integer
        Get
            Return _prodCnt
        End Get
        Set(ByVal Value As Integer)
            _prodCnt = Value
        End Set
    End Property
    Public Property Score() As Double
        Get
            Return _score
        End Get
        Set(ByVal Value As Double)
            _score = Value
        End Set
    End Property

    Public Property BlockingPanelNumber() As Integer
        Get
            Return _blockingPanelNumber
        End Get
        Set(ByVal Value As Integer)
            _blockingPanelNumber = Value
        End Set
    End Property


    Public Property CanAddCutPiece() As Boolean
        Get
            Return _canAddCutPiece
        End Get
        Set(ByVal Value As Boolean)
            _canAddCutPiece = Value
        End Set
    End Property

    Public Property StackCnt() As Integer
        Get
            Return _stackCount
        End Get
        Set(ByVal Value As Integer)
            _stackCount = Value
        End Set
    End Property

    Public Property StackID() As Integer
        Get
            Return _stackID
        End Get
        Set(ByVal Value As Integer)
            _stackID = Value
        End Set
    End Property

    Public Property Variance() As Double
        Get
            Return _variance
        End Get
        Set(ByVal Value As Double)
            _variance = Value
        End Set
    End Property

#End Region

#Region " Methods "


    ''' <summary>
    ''' Returns the ProdIx of each piece in array order. Pieces [10(3), 20(4)] give {3, 4}, and no
    ''' pieces give an empty array.
    ''' </summary>
    Public Function GetProdIx() As Integer()
        Dim outArray(CutPieces.Length - 1) As Integer
        Dim ix As Integer = 0
        For Each cp As CutPiece In _cutPieces
            outArray(ix) = cp.ProdIx
            ix = ix + 1
        Next
        Return outArray
    End Function

    ''' <summary>
    ''' An out-of-range index throws inside the Try. The exception is reported through Notify and
    ''' not rethrown, so the caller sees no error and nothing changes.
    ''' </summary>
    Public Sub SetProdIx(ByVal cutPiecesIx As Integer, ByVal prodIx As Integer)
        Try
            CutPieces(cutPiecesIx).ProdIx = prodIx
        Catch ex As Exception
            SYREVAN.ExceptionService.Notify("Could not set product index. CutPieces size is " & CutPieces.Length & ", cutPiecesIx to insert at is " & cutPiecesIx & ", product index is " & prodIx)
        End Try
    End Sub

    ''' <summary>
    ''' The count check only reports a mismatch, and the lengths are returned anyway in piece order.
    ''' </summary>
    Public Function GetLengths() As Double()
        checkProdIxAgainstCutPiecesLength()
        Dim outArray(_cutPieces.Length - 1) As Double
        Dim ix As Integer = 0
        For Each cp As CutPiece In _cutPieces
            outArray(ix) = cp.Length
            ix = ix + 1
        Next
        Return outArray
    End Function

    ''' <summary>
    ''' Same handling as SetProdIx: a bad index is reported and swallowed.
    ''' </summary>
    Public Sub SetLength(ByVal cutPiecesIx As Integer, ByVal length As Double)
        Try
            CutPieces(cutPiecesIx).Length = length
        Catch ex As Exception
            SYREVAN.ExceptionService.Notify("Could not set length. CutPieces size is " & CutPieces.Length & ", cutPiecesIx to insert at is " & cutPiecesIx & ", length is " & length)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one piece and increments ProdCnt, but leaves ComboLen, TotalKerf and DropLen as they
    ''' are until SetPropertiesFromCutPieces runs.
    ''' </summary>
    Public Sub AddCutPiece(ByVal prodIx As Integer, ByVal length As Double)
        Dim oldCutPiecesLen As Integer = _cutPieces.Length
        ' ReDim takes the upper bound, so passing the old Length grows the array by exactly one
        ' slot. The new slot is then filled in place, which works because CutPiece is a structure
        ' stored in the array.
        ReDim Preserve _cutPieces(_cutPieces.Length)
        _cutPieces(oldCutPiecesLen).ProdIx = prodIx
        _cutPieces(oldCutPiecesLen).Length = length
        _prodCnt = _prodCnt + 1
    End Sub

    ''' <summary>
    ''' Appends to the snapshot only. ProdCnt is not touched, so Clone can rebuild the snapshot
    ''' without skewing the count.
    ''' </summary>
    Protected Sub addPersistedCutPiece(ByVal prodIx As Integer, ByVal length As Double)
        Dim oldCutPiecesLen As Integer = _persistedCutPieces.Length
        ReDim Preserve _persistedCutPieces(_persistedCutPieces.Length)
        _persistedCutPieces(oldCutPiecesLen).ProdIx = prodIx
        _persistedCutPieces(oldCutPiecesLen).Length = length
    End Sub

    ''' <summary>
    ''' Both arrays hold Object values converted with CInt and CDbl. prodIxs needs at least as many
    ''' elements as lengths, and extra entries are ignored. The totals are not recomputed
    ''' afterwards.
    ''' </summary>
    Public Sub AddCutPieces(ByVal lengths() As Object, ByVal prodIxs() As Object, ByVal addAtRear As Boolean)
        ' Add these lengths and product indexes to the cut pieces
        Dim cpArray1((lengths.Length - 1)) As CutPiece
        Dim ix As Integer = 0
        For ix = 0 To lengths.Length - 1
            cpArray1(ix).ProdIx = CInt(prodIxs(ix))
            cpArray1(ix).Length = CDbl(lengths(ix))
        Next
        ' Then combine with the current cut pieces
        Dim cpArray((CutPieces.Length - 1)) As CutPiece
        ' Copies the current pieces so combineCutPieceArrays can replace _cutPieces while reading
        ' from the copy.
        CutPieces.CopyTo(cpArray, 0)
        ' With addAtRear, existing [A, B] plus new [C] give [A, B, C]; otherwise they give [C, A,
        ' B].
        If addAtRear Then
            combineCutPieceArrays(cpArray, cpArray1)
        Else
            combineCutPieceArrays(cpArray1, cpArray)
        End If
    End Sub

    ''' <summary>
    ''' True when any persisted piece has this product index. Only the snapshot is searched, not the
    ''' current pieces.
    ''' </summary>
    Public Function IsMovable(ByVal value As Integer) As Boolean
        For Each p As CutPiece In _persistedCutPieces
            If value.Equals(p.ProdIx) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Replaces the whole snapshot with value copies of the current pieces, so later edits to the
    ''' pieces do not reach it. Always returns True.
    ''' </summary>
    Public Function PersistPattern() As Boolean
        Dim ix As Integer = 0
        ReDim _persistedCutPieces(CutPieces.Length - 1)
        For Each p As CutPiece In CutPieces
            copyCutPieceData(p, _persistedCutPieces(ix))
            ix = ix + 1
        Next
        Return True
    End Function

    ''' <summary>
    ''' The old piece count is saved before the array is resized, because SetPropertiesFromCutPieces
    ''' divides TotalKerf by it to get the kerf per piece.
    ''' </summary>
    Public Function RestorePersistedPattern() As Boolean
        Dim oldCutPiecesLength As Integer = CutPieces.Length
        Dim ix As Integer = 0
        ReDim CutPieces(_persistedCutPieces.Length - 1)
        For Each persistedCp As CutPiece In _persistedCutPieces
            copyCutPieceData(persistedCp, _cutPieces(ix))
            ix = ix + 1
        Next
        ' Recomputes ProdCnt, ComboLen, TotalKerf and DropLen for the restored pieces, and resets
        ' Optimized and the other flags.
        SetPropertiesFromCutPieces(oldCutPiecesLength)
        Return True
    End Function

    ''' <summary>
    ''' Example: BlockingPanelNumber 2 gives 3 when Elrotix is set, and 2 otherwise.
    ''' </summary>
    Public Function GetStartProdIx() As Integer
        If Elrotix Then
            Return BlockingPanelNumber + 1 ' Drops are principal piece, so always start at first cut piece
        Else
            Return BlockingPanelNumber ' Return cut piece index
        End If
    End Function

    ''' <summary>
    ''' Valid indexes run from 0 to the current piece count. For [A, B], index 1 gives [A, new, B]
    ''' and index 2 gives [A, B, new]. Any other index returns False and changes nothing. The ByRef
    ''' arguments are only read.
    ''' </summary>
    Public Function InsertPiece(ByRef prodIx As Integer, ByRef length As Double, ByVal index As Integer) As Boolean
        ' Insert this piece at this location
        Dim cpLength As Integer = CutPieces.Length
        Dim newCutPieces(CutPieces.Length) As CutPiece
        Dim inserted As Boolean = False
        Dim ix As Integer = 0
        For Each cp As CutPiece In CutPieces
            ' At the target slot the new piece is written first, and ix skips ahead so the
            ' existing piece lands one slot later.
            If ix = index Then
                newCutPieces(ix).ProdIx = prodIx
                newCutPieces(ix).Length = length
                inserted = True
                ix = ix + 1
            End If
            newCutPieces(ix) = cp
            ix = ix + 1
        Next
        ' After a mid-array insert, ix has moved past index, so this only matches when index
        ' equals the old count. That also covers an empty array with index 0.
        If index = ix Then ' Adding to rear
            newCutPieces(ix).ProdIx = prodIx
            newCutPieces(ix).Length = length
            inserted = True
        End If
        ' The new array replaces the old only on success. The old count goes to
        ' SetPropertiesFromCutPieces for the kerf per piece.
        If inserted Then
            CutPieces = newCutPieces
            _prodCnt = _prodCnt + 1
            SetPropertiesFromCutPieces(cpLength)
        End If
        Return inserted
    End Function

    ''' <summary>
    ''' Returns False and changes nothing when no piece has this product index. Only the first
    ''' piece with it is removed, as pieces of one detail share it. The remaining pieces keep their
    ''' order.
    ''' </summary>
    Public Function RemovePiece(ByRef _prodIx As Integer) As Boolean
        ' remove this piece 
        Dim cpLength As Integer = CutPieces.Length
        ' Sized for every piece, because none may match. After a removal only the first Length-1
        ' slots are filled, and only those are copied back.
        Dim newCutPieces(CutPieces.Length - 1) As CutPiece
        Dim ix As Integer = 0
        Dim removed As Boolean
        For Each cp As CutPiece In CutPieces
            If Not removed AndAlso cp.ProdIx.Equals(_prodIx) Then
                removed = True
            Else
                newCutPieces(ix) = cp
                ix = ix + 1
            End If
        Next
        If removed Then
            ReDim CutPieces(CutPieces.Length - 2)
            Array.Copy(newCutPieces, CutPieces, CutPieces.Length)
            _prodCnt = _prodCnt - 1
            SetPropertiesFromCutPieces(cpLength)
        End If
        Return removed
    End Function

    ''' <summary>
    ''' Adds the piece, then makes it the whole combo length with no drop. InvIx and ProdLen are set
    ''' to -1, and Score to -2147483647 as a Double.
    ''' </summary>
    Public Sub CreateNotOptimizedPiece(ByVal prodIx As Integer, ByVal length As Double)
        ' Change this stack piece into a non optimized piece
        Optimized = False ' This overrides the setting from adding the cut piece
        AddCutPiece(prodIx, length)
        ComboLen = length
        DropLen = 0
        InvIx = -1
        ProdLen = -1
        Score = -Int32.MaxValue
    End Sub

    Public Sub CalcDrop(ByVal kerf As Double)
        ' Determine how long the drop is, knowing the production length, the combo piece(s) and the kerf.  
        'Adjust kerf and droplen as necessary
        DropLen = ProdLen - ComboLen - TotalKerf - InitialOffcut
        ' Example: ProdLen 144, ComboLen 100, TotalKerf 0.375, InitialOffcut 1 give 42.625, which
        ' exceeds kerf 0.125. One more cut is charged: TotalKerf becomes 0.5 and DropLen 42.5. A
        ' drop of 0.1 would be kept without a cut.
        If DropLen > kerf Then
            TotalKerf = TotalKerf + kerf
            DropLen = DropLen - kerf
        End If
        ' A negative result means the pieces overrun the length. DropLen is clamped to 0, but
        ' TotalKerf keeps any cut already added.
        If DropLen < 0.0 Then
            DropLen = 0.0
        End If
    End Sub

    ''' <summary>
    ''' Each piece is rebuilt through AddCutPiece and addPersistedCutPiece, so the copy gets its own
    ''' arrays. The scalar values are copied after the pieces.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim result As RecipeResults = RecipeResults.GetInstance
        For Each cutPiece As CutPiece In CutPieces
            Dim clonedCutPiece As CutPiece = CType(cutPiece.Clone, CutPiece)
            result.AddCutPiece(clonedCutPiece.ProdIx, clonedCutPiece.Length)
        Next
        For Each persistedCutPiece As CutPiece In PersistedCutPieces
            Dim clonedpersistedCutPiece As CutPiece = CType(persistedCutPiece.Clone, CutPiece)
            result.addPersistedCutPiece(clonedpersistedCutPiece.ProdIx, clonedpersistedCutPiece.Length)
        Next
        result.BlockingPanelNumber = BlockingPanelNumber
        result.CanAddCutPiece = CanAddCutPiece
        result.ComboLen = ComboLen
        result.DropLen = DropLen
        result.DropProdIx = DropProdIx
        result.InitialOffcut = InitialOffcut
        result.InvIx = InvIx
        result.IsDecorated = IsDecorated
        result.Optimized = Optimized
        ' Set after the pieces are added, so it overwrites the count AddCutPiece built up with
        ' this instance's ProdCnt, even if the two differ.
        result.ProdCnt = ProdCnt
        result.ProdLen = ProdLen
        result.Elrotix = Elrotix
        result.Score = Score
        result.TotalKerf = TotalKerf
        result.WasteLen = WasteLen
        result.StackCnt = StackCnt
        result.StackID = StackID
        result.Variance = Variance
        Return CType(result, Object)
    End Function

    ''' <summary>
    ''' Lists the flags and lengths, then the pieces and the snapshot as "length(prodIx)+" each. Two
    ''' pieces 10(3) and 20(4) print as "10(3)+20(4)+". The invLen label shows ProdLen. Score,
    ''' StackCnt, StackID and Variance are not printed.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim sb As New Text.StringBuilder
        sb.Append("opt ")
        sb.Append(_optimized)
        sb.Append(", invLen ")
        sb.Append(_prodLen)
        sb.Append(", invIx ")
        sb.Append(_invIx)
        sb.Append(", offcut ")
        sb.Append(_initialOffcut)
        sb.Append(", prodCnt ")
        sb.Append(_prodCnt)
        sb.Append(", combo ")
        sb.Append(_comboLen)
        sb.Append(", waste ")
        sb.Append(_wasteLen)
        sb.Append(", drop ")
        sb.Append(_dropLen)
        sb.Append(", dropProdIx ")
        sb.Append(_dropProdIx)
        sb.Append(", totKerf ")
        sb.Append(_totalKerf)
        sb.Append(", blockPanels ")
        sb.Append(_blockingPanelNumber)
        sb.Append(", elrotix ")
        sb.Append(_elrotix)
        sb.Append(", CanAddCutPiece ")
        sb.Append(_canAddCutPiece)
        sb.Append(", decorated ")
        sb.Append(_isDecorated)
        sb.Append(", products ")
        For Each cutPiece As CutPiece In CutPieces
            sb.Append(cutPieceString(cutPiece))
        Next
        ' Persisted Cut Pieces
        sb.Append(", (persisted pattern ")
        For Each cutPiece As CutPiece In PersistedCutPieces
            sb.Append(cutPieceString(cutPiece))
        Next
        sb.Append(")")
        Return sb.ToString
    End Function

    ' ****************************************************************************************
    'Private Methods
    Private Sub checkProdIxAgainstCutPiecesLength()
        ' ProdCnt is kept separately from the array, by AddCutPiece, InsertPiece, RemovePiece,
        ' combineCutPieceArrays, SetPropertiesFromCutPieces and the public setter, so the two can
        ' differ. This only reports a difference and does not correct it.
        If _prodCnt <> _cutPieces.Length Then
            SYREVAN.ExceptionService.Notify("Product Count of " & _prodCnt & " is not equal to CutPieces Lengths of " & _cutPieces.Length)
        End If
    End Sub

    ''' <summary>
    ''' cutPiecesCnt is the piece count before the change. The kerf per piece is TotalKerf
    ''' divided by it, or the configured saw kerf when there were no pieces. Example: 3 pieces
    ''' with TotalKerf 0.375 give a kerf of 0.125; after a fourth is added, TotalKerf starts at
    ''' 0.375 for the 3 cuts between pieces. The waste, blocking panel, elrotix and decorated
    ''' values are reset.
    ''' </summary>
    Public Sub SetPropertiesFromCutPieces(ByVal cutPiecesCnt As Integer)
        _prodCnt = CutPieces.Length
        _isDecorated = False
        Dim kerf As Double = 0.0
        ' With no earlier pieces there is no TotalKerf to divide, so the kerf is read from
        ' configuration and converted with CDbl.
        If cutPiecesCnt > 0 Then
            kerf = TotalKerf / cutPiecesCnt
        Else
            kerf = CDbl(ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.HundeggerSawKerf.Name).Value)
        End If

        ' One piece needs no cut between pieces, so TotalKerf becomes 0. Five pieces at 0.125 give
        ' 0.5.
        If CutPieces.Length > 0 Then
            _totalKerf = kerf * (CutPieces.Length - 1)
        Else
            _totalKerf = 0.0
        End If
        _comboLen = 0.0
        For Each cutpiece As CutPiece In CutPieces
            _comboLen = _comboLen + cutpiece.Length
        Next
        ' Runs after ComboLen and TotalKerf are rebuilt, because CalcDrop subtracts both from
        ' ProdLen.
        CalcDrop(kerf)
        _wasteLen = 0.0
        _blockingPanelNumber = 0
        _elrotix = False
        ' Example: ProdLen 144 and Variance 0 with ComboLen 144 give False, and with ComboLen
        ' 143.5 they give True.
        Optimized = (ProdLen + Variance) > ComboLen
    End Sub

    ''' <summary>
    ''' ByRef only avoids copying the structure. The piece is not changed.
    ''' </summary>
    Private Function cutPieceString(ByRef cutPiece As CutPiece) As String
        Dim sb As New Text.StringBuilder
        sb.Append(cutPiece.Length)
        sb.Append("(")
        sb.Append(cutPiece.ProdIx)
        sb.Append(")+")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Copies field by field into the target slot, which works on array elements because they are
    ''' passed ByRef.
    ''' </summary>
    Private Sub copyCutPieceData(ByRef fromCutPiece As CutPiece, ByRef toCutPiece As CutPiece)
        toCutPiece.ProdIx = fromCutPiece.ProdIx
        toCutPiece.Length = fromCutPiece.Length
    End Sub

    ''' <summary>
    ''' Replaces _cutPieces with cp1 followed by cp2 and sets ProdCnt to the combined count. Two
    ''' empty arrays give an empty result.
    ''' </summary>
    Private Sub combineCutPieceArrays(ByRef cp1() As CutPiece, ByRef cp2() As CutPiece)
        ReDim _cutPieces(cp1.Length + cp2.Length - 1)
        _prodCnt = _cutPieces.Length
        cp1.CopyTo(_cutPieces, 0)
        cp2.CopyTo(_cutPieces, cp1.Length)
    End Sub

#End Region

    ' Class used to define a cut piece's product and length
    <Serializable()> Public Structure CutPiece
        Implements ICloneable
        ''' <summary>
        ''' A structure, so assigning it or reading it in For Each copies the values, and edits to a
        ''' copy leave the array element unchanged.
        ''' </summary>
        Private _prodIx As Integer
        Private _length As Double

        Public Property ProdIx() As Integer
            Get
                Return _prodIx
            End Get
            Set(ByVal value As Integer)
                If value < 1 Then
                End If
                _prodIx = value
            End Set
        End Property

        Public Property Length() As Double
            Get
                Return _length
            End Get
            Set(ByVal value As Double)
                _length = value
            End Set
        End Property
        ''' <summary>
        ''' Returns a boxed copy with the same ProdIx and Length.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim result As New CutPiece
            result.ProdIx = Me.ProdIx
            result.Length = Me.Length
            Return CType(result, Object)
        End Function
    End Structure
End Class

'Tests whether the prodIx in Recipe results is unique.  If the product index is not found, a value of "true" is returned.
'This implies that the RecipeResults is not a problem with the prodIx.  This class replaces a method that was in QRecord.
Public Class RecipeResultsCollectionUniqueProdIxTest

    Private Sub New()
        'donothing
    End Sub

    Public Shared Function GetInstance() As RecipeResultsCollectionUniqueProdIxTest
        Return New RecipeResultsCollectionUniqueProdIxTest
    End Function

    ''' <summary>
    ''' Nothing or an empty collection passes. Any item whose type name is not exactly RecipeResults
    ''' fails, and so would a derived class. Each product index is counted across all items.
    ''' </summary>
    Public Function Test(ByRef rr As Collection) As Boolean

        If rr Is Nothing Then
            Return True
        Else
            If rr.Count.Equals(0) Then
                Return True
            End If
            ' Get all prodIx values
            Dim rUnk As Object
            For Each rUnk In rr
                If Not GetType(RecipeResults).FullName.Equals(rUnk.GetType.FullName) Then
                    Return False
                End If
                ' Every product index found is checked against the whole collection again, so the
                ' work grows with the square of the total piece count.
                For Each prodIx As Integer In CType(rUnk, RecipeResults).GetProdIx
                    If Not testProdIxAgainstCollection(prodIx, rr) Then
                        Return False
                    End If
                Next
            Next
        End If
        Return True

    End Function

    ''' <summary>
    ''' Counts the pieces across all items that carry prodIx and stops at the second one. Example:
    ''' items with {1, 2} and {3, 1} count 1 twice, so the result is False.
    ''' </summary>
    Private Function testProdIxAgainstCollection(ByVal prodIx As Integer, ByRef rr As Collection) As Boolean

        Dim cnt As Integer = 0
        Dim r As RecipeResults
        Dim rNext As Object
        For Each rNext In rr
            If Not GetType(RecipeResults).FullName.Equals(rNext.GetType.FullName) Then
                Return False
            End If
            r = CType(rNext, RecipeResults)
            Dim v0 As Integer
            For Each v0 In r.GetProdIx
                If prodIx.Equals(v0) Then
                    cnt += 1
                    If cnt > 1 Then
                        ' This prodIx occurs in more than one place in the collection
                        Return False
                    End If
                End If
            Next
        Next
        ' Since the index was taken from the collection itself, cnt is at least 1 here, and this
        ' returns True only for exactly one occurrence.
        Return cnt.Equals(1)
    End Function

End Class
