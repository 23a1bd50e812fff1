Imports MimeRia.Infrastructure.JalriTo

Public Class InfeedStackingAdapter

    Private _WOF As WorkOrderFacade

    Private Sub New()
        _WOF = WorkOrderFacade.GetInstance
    End Sub

    Public Shared Function GetInstance() As InfeedStackingAdapter
        Return New InfeedStackingAdapter
    End Function

    ''' <summary>
    ''' Writes stacked infeed quantities and deletes material list details that no recipe result cut
    ''' and no prepull took. If rrc is Nothing or empty, no key is removed, so every detail that was
    ''' not prepulled is deleted.
    ''' </summary>
    Public Sub UpdateDatabaseForInfeedStacking(ByVal ppc As PrepulledPieceCollection, ByVal rrc As Collection, ByVal WoIter As System.Xml.XPath.XPathNodeIterator)
        Dim doUpdate As Boolean

        Me._WOF.XMLDataSet.dataSet.AcceptChanges()  ' Ignore previous modifications

        ' The AcceptChanges above still takes effect when this returns early.
        If Not Me._WOF.WOIsCuttable(WoIter) Then Exit Sub

        Dim InfeedMaterialListDetailIter As System.Xml.XPath.XPathNodeIterator = Me._WOF.GetMaterialListDetailIterator(WoIter)
        Dim ProductToMaterialListDetail As Hashtable = New Hashtable

        ' Cache Materiallistdetail mapped to Material
        Dim currProductKey As String
        ' The body runs once before MoveNext, so the iterator's current node becomes the first
        ' entry. Keys are the iterator position as text, so a piece finds its detail only when
        ' ProdIx equals that position. A repeated key makes Add throw.
        Do
            currProductKey = InfeedMaterialListDetailIter.CurrentPosition.ToString
            ProductToMaterialListDetail.Add(CType(currProductKey, Object), _
                CType(Me._WOF.GetMLDetailID(InfeedMaterialListDetailIter), Object))
        Loop While InfeedMaterialListDetailIter.MoveNext

        Dim UpdateItemList As ArrayList = New ArrayList
        Dim RemovalIdList As ArrayList = New ArrayList

        Dim obj As Object
        Dim rr As RecipeResults
        Dim CutPiece() As RecipeResults.CutPiece
        Dim infeedUpdateValue As InfeedUpdateValue
        Dim MaterialListDetailIdList As ArrayList
        Dim i As Integer
        If Not rrc Is Nothing AndAlso rrc.Count > 0 Then
            For Each obj In rrc
                If TypeOf obj Is RecipeResults Then
                    rr = CType(obj, RecipeResults)
                    CutPiece = rr.CutPieces

                    ' Accumulate the full stack count
                    If rr.StackCnt > 1 Then

                        ' Use stack count as the infeed quantity
                        infeedUpdateValue = New InfeedUpdateValue
                        infeedUpdateValue.Qty = rr.StackCnt

                        ' These are the ML Detail ids that are associated with the Infeed quantity
                        MaterialListDetailIdList = New ArrayList
                        For i = 0 To CutPiece.Length - 1
                            ' Hashtable returns Nothing for a missing key. A product already
                            ' removed by an earlier result therefore adds Nothing to this list.
                            MaterialListDetailIdList.Add(ProductToMaterialListDetail.Item(CutPiece(i).ProdIx.ToString))
                        Next
                        infeedUpdateValue.MaterialListDetailIds = MaterialListDetailIdList
                        UpdateItemList.Add(infeedUpdateValue)
                    End If

                    ' Remove these items from future processing (hum... doing this to prevent false
                    ' updates when the accumulated infeed count is 1).
                    For i = 0 To CutPiece.Length - 1
                        If ProductToMaterialListDetail.Contains(CutPiece(i).ProdIx.ToString) Then
                            ProductToMaterialListDetail.Remove(CutPiece(i).ProdIx.ToString)
                        End If
                    Next

                End If
            Next
        End If
        Dim InfeedStockMgr As InfeedStockMgr = New InfeedStockMgr(BlockingPanelOptionUtil.GetConnectionString)

        ' Update the infeed quantity for those that have had stacking occur more than
        ' once.
        doUpdate = False
        If UpdateItemList.Count > 0 Then
            InfeedStockMgr.UpdateQtyForMaterialListDetail(UpdateItemList)
            doUpdate = True
        End If

        ' Now remove items that were prepulled
        If Not ppc Is Nothing Then
            Dim e As IEnumerator = ppc.GetPrepullEnum
            Dim ppce As PrepulledPieceCollection.PrepulledPiece
            If Not e Is Nothing Then
                While e.MoveNext
                    ppce = CType(e.Current, PrepulledPieceCollection.PrepulledPiece)
                    ' Remove ignores keys that are absent, so a prepulled piece that was also cut
                    ' needs no Contains check.
                    ProductToMaterialListDetail.Remove(ppce.ProdIx.ToString)
                End While
            End If
        End If

        ' What is still here should match what was never cut... remove them.
        If ProductToMaterialListDetail.Count > 0 Then
            InfeedStockMgr.DeleteMaterialListDetail(New ArrayList(ProductToMaterialListDetail.Values))
            doUpdate = True
        End If

        ' Commmit runs only when an update or a delete was queued.
        If doUpdate Then
            InfeedStockMgr.Commmit()
        End If

    End Sub

End Class
