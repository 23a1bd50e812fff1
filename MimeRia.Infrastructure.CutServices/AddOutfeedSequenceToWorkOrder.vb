' Numbers each product piece in a work order's material list in outfeed order. Decorate walks the
' recipe results board by board, in collection order, and calls addOutfeedSequenceTags once for
' each valid product index. That method writes three counters into the matching detail node's
' outfeedSequence element: the running piece number across the work order, the board number, and
' the piece's position within its board. The counters are instance fields that Decorate updates
' just before each call, so values depend on loop order. Existing sequence nodes are reused and
' overwritten, so running Decorate again rewrites the values instead of adding duplicates.
Imports System
Imports System.Xml.XPath
Imports System.Xml
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public Class AddOutfeedSequenceToWorkOrder

    Private _wof As MimeRia.Infrastructure.CutServices.WorkOrderFacade
    Private _XmlNodeServices As XmlNodeServices
    Private _pieceSequence As Integer
    Private _boardSequence As Integer
    Private _pieceWithinBoardSequence As Integer

    Private Sub New()
        _wof = MimeRia.Infrastructure.CutServices.WorkOrderFacade.GetInstance()
        _XmlNodeServices = XmlNodeServices.GetInstance()
    End Sub

    Public Shared Function GetInstance() As AddOutfeedSequenceToWorkOrder
        Return New AddOutfeedSequenceToWorkOrder()
    End Function

    'This method decorates WorkOrder XML with outfeed sequence elements
    Public Sub Decorate(ByRef recipeResultsCollection As Microsoft.VisualBasic.Collection, ByVal WOname As String)
        Dim mlList As XmlNodeList
        Dim mlDetail As System.Xml.XmlNode
        Dim prodIx As Integer
        If Not recipeResultsCollection Is Nothing AndAlso recipeResultsCollection.Count > 0 AndAlso recipeResultsCollection(1).GetType().Name.Equals(GetType(RecipeResults).Name) Then

            'initialize processing sequence
            _pieceSequence = 0
            _boardSequence = 0

            ' Only the first work order with this name is used. Its detail list is zero-based
            ' while product indices are one-based, hence prodIx - 1 below.
            mlDetail = _wof.GetXmlNodeListWorkOrderByName(WOname).Item(0)
            mlList = _wof.GetXmlNodeListMaterialListDetail(mlDetail)
            Dim [xor] As RecipeResults

            For Each [xor] In recipeResultsCollection
                _boardSequence += 1
                _pieceWithinBoardSequence = 0

                For Each prodIx In [xor].GetProdIx
                    'protect against zero-indexing problem
                    If prodIx < 1 Then
                        ' A bad index is reported and skipped without advancing any counter. For
                        ' example, board 1 with products {2,4} and board 2 with {1} give piece
                        ' sequences 1,2,3, piece-within-board values 1,2,1, and board values
                        ' 1,1,2.
                        ExceptionService.Notify("Bad product index in AddOutfeedSequenceToWorkOrder")
                    Else
                        _pieceSequence += 1
                        _pieceWithinBoardSequence += 1
                        addOutfeedSequenceTags(mlList.Item(prodIx - 1))
                    End If
                Next
            Next
        End If
    End Sub

    Private Function addOutfeedSequenceTags(ByVal mlNode As XmlNode) As Boolean
        Dim refNode As XmlNode = Nothing
        Dim outfeedSeq As XmlNode = Nothing
        Dim boardSeq As XmlNode
        Dim pieceSeq As XmlNode
        Dim pieceWithinBoardSeq As XmlNode

        'See if nodes are already present. If not, create it.
        Try
            outfeedSeq = _wof.GetXmlNodeListOutfeedSequence(mlNode).Item(0)
        Catch ex As Exception
            'Do nothing.
        End Try
        If outfeedSeq Is Nothing Then

            ' Picks the first existing child among isElroTix, comment, cutting operations and
            ' marking operations as the reference that AddNode uses to place the new
            ' outfeedSequence. If none exists, Nothing is passed.
            Try
                'Try to find a good reference node
                'first choice should be isElroTix
                If refNode Is Nothing Then refNode = _wof.GetXmlNodeListIsElroTix(mlNode).Item(0)
                'next choice should be comment
                If refNode Is Nothing Then refNode = _wof.GetXmlNodeListComment(mlNode).Item(0)
                'next choice should be cutting operations
                If refNode Is Nothing Then refNode = _wof.GetXmlNodeListCuttingOperations(mlNode).Item(0)
                'next choice should be marking operations
                If refNode Is Nothing Then refNode = _wof.GetXmlNodeListMarkingOperations(mlNode).Item(0)
            Catch ex As Exception
                'Do nothing.
            End Try

            outfeedSeq = _XmlNodeServices.AddNode(mlNode, "outfeedSequence", refNode)
        End If

        pieceSeq = _wof.GetXmlNodeListPieceSequence(outfeedSeq).Item(0)
        If pieceSeq Is Nothing Then
            pieceSeq = _XmlNodeServices.AddNode(outfeedSeq, "pieceSequence", Nothing)
        End If
        ' Assigns the Integer counter to InnerText, relying on implicit conversion to its decimal
        ' string.
        pieceSeq.InnerText = _pieceSequence

        pieceWithinBoardSeq = _wof.GetXmlNodeListPieceWithinBoardSequence(outfeedSeq).Item(0)
        If pieceWithinBoardSeq Is Nothing Then
            ' Each new child is placed relative to the previous one, pieceSeq and then
            ' pieceWithinBoardSeq, so the three elements keep a fixed relative order.
            pieceWithinBoardSeq = _XmlNodeServices.AddNode(outfeedSeq, "pieceWithinBoardSequence", pieceSeq)
        End If
        pieceWithinBoardSeq.InnerText = _pieceWithinBoardSequence

        boardSeq = _wof.GetXmlNodeListBoardSequence(outfeedSeq).Item(0)
        If boardSeq Is Nothing Then
            boardSeq = _XmlNodeServices.AddNode(outfeedSeq, "boardSequence", pieceWithinBoardSeq)
        End If
        boardSeq.InnerText = _boardSequence
    End Function

End Class
