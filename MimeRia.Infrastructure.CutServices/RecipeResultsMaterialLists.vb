' Builds, for a set of boards and prepulled pieces, a per-board list of work-order material list
' entries, and from them a list of unique outfeed carts in the order those carts are completed.
' CalcMaterialLists runs the full pipeline in a fixed order: read the work order entries, map them
' onto boards by production index, collect carts, then number the carts by completion.
' SetMaterialLists accepts ready-made lists and runs only the last two steps.
' GetMaterialList(boardIx, cutPieceIx) is the lookup other code uses for a given board position
' and cut piece position.
Option Explicit On 

Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN
Imports MimeRia.Infrastructure.CutServices.RecipeResultsMaterialLists

Public Class RecipeResultsMaterialLists

#Region " Public fields "
    ''' <summary>
    ''' CartsIx is the position of this entry's cart in the Carts list; only buildCarts sets it, and
    ''' it is left unchanged for entries with no JobID or OutfeedCartID.
    ''' </summary>
    Public Class MaterialList
        Public JobName As String
        Public JobID As String
        Public PlotLabel As String
        Public DecimalLength As String
        Public OutfeedCartID As String
        Public SortOrder As String

        Public CartsIx As Integer

        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder
            sb.Append(JobName)
            sb.Append(", ")
            sb.Append(DecimalLength)
            sb.Append(", ")
            sb.Append(OutfeedCartID)
            sb.Append(", ")
            sb.Append(SortOrder)
            sb.Append(System.Environment.NewLine)
            Return sb.ToString
        End Function
    End Class

    ''' <summary>
    ''' CompletionSequence runs from 1 for the cart finished first up to the cart count for the cart
    ''' finished last; -1 means it has not been assigned.
    ''' </summary>
    Public Class Cart
        Public JobID As String
        Public OutfeedCartID As String
        Public CompletionSequence As Integer
    End Class

    Private Class cartComparer
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' The comparison is reversed (y against x), so sorting is descending; carts with
            ' sequences 1, 3, 2 sort as 3, 2, 1, which puts the cart completed last first.
            Return CType(y, Cart).CompletionSequence.CompareTo(CType(x, Cart).CompletionSequence)
        End Function
    End Class
#End Region

#Region " Public methods "
    Private Sub New()

    End Sub
    Public Shared Function GetInstance() As RecipeResultsMaterialLists
        Return New RecipeResultsMaterialLists
    End Function

    Public ReadOnly Property MaterialLists() As ArrayList
        Get
            Return _materialLists
        End Get
    End Property

    Public ReadOnly Property Carts() As ArrayList
        Get
            Return _carts
        End Get
    End Property

    ''' <summary>
    ''' Indices are 0-based. An index out of range or a Nothing board list gives Nothing. Any
    ''' exception, such as lists that have not been built yet, is reported and also gives Nothing.
    ''' </summary>
    Public Function GetMaterialList(ByVal boardIx As Integer, ByVal cutPieceIx As Integer) As MaterialList
        Try
            If boardIx >= 0 AndAlso boardIx < _materialLists.Count Then
                Dim cpMaterialLists As ArrayList = CType(_materialLists(boardIx), ArrayList)
                If Not cpMaterialLists Is Nothing Then
                    If cutPieceIx >= 0 AndAlso cutPieceIx < cpMaterialLists.Count Then
                        Return CType(cpMaterialLists(cutPieceIx), MaterialList)
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionService.Notify(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' The order is required: board lists look up the work order entries by production index, and
    ''' completion numbering reads the CartsIx values that buildCarts sets. The prepull argument
    ''' must be a PrepulledPieceCollection or Nothing.
    ''' </summary>
    Public Sub CalcMaterialLists(ByRef recipeResultsCollection As Collection, ByVal prepullCollection As Object, ByVal productID As String)
        _recipeResultsCollection = recipeResultsCollection
        _prePullCollection = CType(prepullCollection, PrepulledPieceCollection)
        build_wof_materialLists(productID)
        buildMaterialLists()
        buildCarts()
        setCompletionOrder()
    End Sub

    ''' <summary>
    ''' The lists passed in should hold one ArrayList of MaterialList per board; their CartsIx
    ''' values are overwritten when the carts are rebuilt.
    ''' </summary>
    Public Sub SetMaterialLists(ByRef materialLists As ArrayList)
        _materialLists = materialLists
        buildCarts()
        setCompletionOrder()
    End Sub

    Public Function GetMaterialList_AtIndex(ByVal productID As String, ByVal prodIx As Integer) As MaterialList
        Dim woIter As XPath.XPathNodeIterator = pWof.GetWOIteratorByProductDesc(productID)
        ' prodIx is 1-based here, so it is shifted down by one for the facade's 0-based index.
        Dim MLIter As XPath.XPathNodeIterator = pWof.GetMaterialListDetailIteratorAtIndex(woIter, prodIx - 1)
        Return GetMaterialList(MLIter)
    End Function
#End Region

#Region " Private methods "

#Region " private wof "
    Private Sub build_wof_materialLists(ByVal productID As String)
        ' One entry is added for the iterator's current position, then one more for each
        ' successful MoveNext, so the entries keep work order order and entry n-1 belongs to
        ' production index n.
        Dim MLIter As XPath.XPathNodeIterator = pWof.GetMaterialListDetailIterator(pWof.GetWOIteratorByProductDesc(productID))
        Do
            addTo_wof_materialLists(MLIter)
        Loop While MLIter.MoveNext
    End Sub

    Private Sub addTo_wof_materialLists(ByVal MLIter As XPath.XPathNodeIterator)
        If _wof_materialLists Is Nothing Then
            _wof_materialLists = New ArrayList
        End If
        Dim ml As New MaterialList
        ml.JobName = pWof.GetMLJobName(MLIter)
        ml.JobID = pWof.GetMLJobID(MLIter)
        ml.PlotLabel = pWof.GetMLPlotLabel(MLIter)
        ml.DecimalLength = pWof.GetMLDecimalLength(MLIter)
        ml.OutfeedCartID = pWof.GetMLOutfeedCartID(MLIter)
        ml.SortOrder = pWof.GetMLSortOrder(MLIter)
        _wof_materialLists.Add(ml)
    End Sub

    ''' <summary>
    ''' Reads the same fields as addTo_wof_materialLists but returns the entry without storing it.
    ''' </summary>
    Private Function GetMaterialList(ByVal MLIter As XPath.XPathNodeIterator) As MaterialList
        Dim ml As New MaterialList
        ml.JobName = pWof.GetMLJobName(MLIter)
        ml.JobID = pWof.GetMLJobID(MLIter)
        ml.PlotLabel = pWof.GetMLPlotLabel(MLIter)
        ml.DecimalLength = pWof.GetMLDecimalLength(MLIter)
        ml.OutfeedCartID = pWof.GetMLOutfeedCartID(MLIter)
        ml.SortOrder = pWof.GetMLSortOrder(MLIter)
        Return ml
    End Function
    Private Function display_wof_materialLists() As String
        Dim sb As New System.Text.StringBuilder
        sb.Append("displaying wof_materialLists")

        For Each material As MaterialList In _wof_materialLists
            sb.Append(material.ToString)
        Next

        sb.Append("wof_materialLists display finished")
        sb.Append(System.Environment.NewLine)
        Return sb.ToString
    End Function

    Private Function getMaterialListFrom_wof_materialListsUsingProdIx(ByVal prodIx As Integer) As MaterialList
        ' Production indices are 1-based; prodIx 3 returns the element at position 2, and 0 or
        ' anything above the count returns Nothing.
        If prodIx >= 1 And prodIx <= _wof_materialLists.Count Then
            Return CType(_wof_materialLists(prodIx - 1), MaterialList)
        End If
        Return Nothing
    End Function
#End Region

    ''' <summary>
    ''' builds a collection of arraylist that maintain the ordered sequence of the materialLists
    ''' of the UpperBoard class.
    ''' </summary>
    Private Sub buildMaterialLists()
        ' A board's position in _materialLists counts only RecipeResults items in collection
        ' order, and the prepulled pieces follow after all of them; this is the boardIx that
        ' GetMaterialList expects.
        _materialLists = New ArrayList

        'first add all the cut pieces to the arraylist
        If Not _recipeResultsCollection Is Nothing Then
            For i As Integer = 1 To _recipeResultsCollection.Count
                If TypeOf _recipeResultsCollection.Item(i) Is RecipeResults Then
                    Dim rr As RecipeResults = CType(_recipeResultsCollection(i), RecipeResults)
                    Dim ppArray As ArrayList = New ArrayList
                    _materialLists.Add(ppArray)

                    Dim componentIx As Integer = 0
                    For Each prodIx As Integer In rr.GetProdIx
                        Dim ml As MaterialList = getMaterialListFrom_wof_materialListsUsingProdIx(prodIx)
                        ' The fallback entry carries only the length at the same component
                        ' position, so with no JobID it is ignored by cart building and completion
                        ' numbering.
                        If ml Is Nothing Then
                            ml = New MaterialList
                            ml.DecimalLength = CStr(rr.GetLengths(componentIx))
                        End If
                        ppArray.Add(ml)
                        componentIx = componentIx + 1
                    Next
                End If
            Next
        End If

        'then add the prepulledpieces to the arraylist
        If _prePullCollection Is Nothing Then Exit Sub
        Dim ppcp As IEnumerator = _prePullCollection.GetPrepullEnum
        If Not ppcp Is Nothing Then
            While ppcp.MoveNext
                Dim ppArray As ArrayList = New ArrayList
                _materialLists.Add(ppArray)
                Dim ppc As PrepulledPieceCollection.PrepulledPiece = CType(ppcp.Current, PrepulledPieceCollection.PrepulledPiece)
                ' Each prepulled piece becomes a one-entry board; the entry is Nothing when its
                ' production index has no work order entry, which the later steps check for.
                ppArray.Add(getMaterialListFrom_wof_materialListsUsingProdIx(ppc.ProdIx))
            End While

        End If
    End Sub

    ''' <summary>
    ''' displays the _materialLists arraylist collection realized by the buildMaterialLists method
    ''' </summary>
    Private Function displayMaterialLists() As String
        Dim sb As New System.Text.StringBuilder
        sb.Append("displaying materialLists")
        sb.Append(System.Environment.NewLine)

        Dim boardIx As Integer = 0
        For Each al As ArrayList In MaterialLists
            sb.Append("board: ")
            sb.Append(boardIx)
            For Each ml As MaterialList In al
                sb.Append("   ")
                sb.Append(ml.ToString)
            Next
            boardIx = boardIx + 1
        Next
        sb.Append("materialLists end of display")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' uses _materialLists and the set of maintained materialLists to generate an 
    ''' arraylist of unique carts
    ''' </summary>
    Private Sub buildCarts()
        ' Carts are unique by the pair of JobID and OutfeedCartID, in order of first appearance;
        ' entries (J1,C1), (J1,C2), (J1,C1) give two carts and CartsIx values 0, 1, 0.
        _carts = New ArrayList
        For Each al As ArrayList In MaterialLists
            For Each ml As MaterialList In al
                'if the job is valid, determine if it is already added
                If Not ml Is Nothing AndAlso Not ml.JobID Is Nothing AndAlso Not ml.OutfeedCartID Is Nothing Then
                    Dim cart As Cart = searchCarts(ml)
                    'if a cart is not found, then create the cart and add add it to _carts
                    If cart Is Nothing Then
                        cart = New Cart
                        cart.JobID = ml.JobID
                        cart.OutfeedCartID = ml.OutfeedCartID
                        _carts.Add(cart)
                    End If
                    'determine the cartsIx and set it to the ml
                    For cartIx As Integer = 0 To _carts.Count - 1
                        If _carts(cartIx) Is cart Then
                            ml.CartsIx = cartIx
                            Exit For
                        End If
                    Next
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' if a cart is found, then it is returned, otherwise null.
    ''' </summary>
    Private Function searchCarts(ByVal materialList As MaterialList) As Cart
        For Each cart As Cart In _carts
            ' Cart JobIDs and cart IDs are never Nothing here, because buildCarts creates carts
            ' only from entries that have both.
            If cart.JobID.Equals(materialList.JobID) AndAlso cart.OutfeedCartID.Equals(materialList.OutfeedCartID) Then
                Return cart
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' sets the CompletedSequence within _carts. This allows sorting to show the completed order
    ''' of carts.
    ''' </summary>
    Private Sub setCompletionOrder()
        uninitCartCompletionSequence()

        ' The counter starts at the cart count and goes down, so the cart whose last piece is cut
        ' latest gets the highest number.
        _completedCartsEncountered = _carts.Count

        findLastCutPieceOfEachCart()

    End Sub

    ''' <summary>
    ''' initializes all carts to unintialized values
    ''' </summary>
    Private Sub uninitCartCompletionSequence()
        For Each cart As Cart In _carts
            cart.CompletionSequence = uninitializedCompletedSequenceValue
        Next
    End Sub

    ''' <summary>
    ''' For each cart, sets the _completionSequence to _completedCartsEncountered, and decrement
    ''' _completedCartsEncountered
    ''' </summary>
    ''' <remarks>This routine assumes that cut pieces are stored in the order in which they are
    ''' being cut on the press. When materialLists is looping from the end, the first cutpiece
    ''' encountered for a given cart will be last cut for that cart.</remarks>
    Private Sub findLastCutPieceOfEachCart()
        ' Walking boards and pieces backward means the first sighting of a cart is its last cut
        ' piece. With boards [A, B] then [A], the walk meets A first and gives it 2, then meets B
        ' and gives it 1. Every cart came from a valid entry, so each receives exactly one value
        ' from the count down to 1.
        For boardIx As Integer = _materialLists.Count - 1 To 0 Step -1
            Dim cpList As ArrayList = CType(_materialLists(boardIx), ArrayList)
            For cpIx As Integer = cpList.Count - 1 To 0 Step -1
                Dim ccp As MaterialList = CType(cpList(cpIx), MaterialList)
                If Not ccp Is Nothing AndAlso Not ccp.JobID Is Nothing AndAlso Not ccp.OutfeedCartID Is Nothing Then
                    ' This relies on CartsIx having been set by buildCarts on these same
                    ' MaterialList objects.
                    Dim cart As Cart = CType(_carts(ccp.CartsIx), Cart)

                    If cart.CompletionSequence.Equals(uninitializedCompletedSequenceValue) Then
                        cart.CompletionSequence = _completedCartsEncountered
                        _completedCartsEncountered = _completedCartsEncountered - 1
                    End If
                End If
            Next
        Next
    End Sub

    Private Function displayCartsInLastCompletedOrder() As String

        Dim sb As New System.Text.StringBuilder
        sb.Append("displaying carts in last completed order")
        sb.Append(System.Environment.NewLine)
        ' The sort runs on a shallow copy so that _carts keeps the order that the CartsIx values
        ' index into.
        Dim sortedCarts As ArrayList = CType(_carts.Clone, ArrayList)
        sortedCarts.Sort(New cartComparer)
        For Each cart As Cart In sortedCarts
            sb.Append("   ")
            sb.Append(cart.JobID)
            sb.Append(":")
            sb.Append(cart.OutfeedCartID)
            sb.Append(System.Environment.NewLine)
        Next
        sb.Append("end of display of carts in last completed order")
        sb.Append(System.Environment.NewLine)
        Return sb.ToString
    End Function
#End Region


#Region " private fields "
    ''' <summary>
    ''' Assigned sequences are never below 1, so -1 can't clash with a real value.
    ''' </summary>
    Private uninitializedCompletedSequenceValue As Integer = -1

    Protected pWof As WorkOrderFacade = WorkOrderFacade.GetInstance

    ''' <summary>
    ''' Holds entries in work order order; the entry at position n-1 belongs to production index n.
    ''' </summary>
    Private _wof_materialLists As ArrayList

    Private _recipeResultsCollection As Collection
    ''' <summary>
    ''' This is an ArrayList of per-board ArrayLists: the outer index is the board and the inner
    ''' index is the cut piece position.
    ''' </summary>
    Private _materialLists As ArrayList
    Private _carts As ArrayList
    Private _completedCartsEncountered As Integer
    Private _prePullCollection As PrepulledPieceCollection
#End Region
End Class
