Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices

''' <summary>
''' The PrepullingAdapter scans an MLIterator that has already been filtered.
''' Pieces matching a certain hard-coded set of criteria are given a piece
''' function of "Prepull", the work order's work flow is adjusted by 
''' the inclusion of the new prepull task, and the cut inventory is
''' reduced by the amount required by the prepull.
''' Prepulls must be "round length" pieces (performance considerations).
''' </summary>
Public Class PrepullingAdapter

    Protected Const LENGTH_VAR_ALLOWANCE As Double = 0.1

    Private pWOF As WorkOrderFacade

    ''' <summary>
    ''' The constructor is protected, so instances come only from GetInstance, and each call builds
    ''' a new adapter.
    ''' </summary>
    Protected Sub New()
        pWOF = WorkOrderFacade.GetInstance
    End Sub

    Public Shared Function GetInstance() As PrepullingAdapter
        Return New PrepullingAdapter
    End Function

    ''' <summary>
    ''' This method returns a collection of PrepulledPieces, 
    ''' each associated with a Material List Detail record (whose key is the MLD's row iteration)
    ''' Pieces must be lengths less than or equal to the Blocking Panel High Water mark
    ''' in order to be considered for a prepull.
    ''' </summary>
    ''' <param name="invCollection">A collection of products present in the Prepull inventory table.</param>
    ''' <param name="WOCollection">A collection of ProductMetadata, one element for each Material List Detail.</param>
    ''' <param name="WOIter">The iterator used to populate WOCollection.</param>
    ''' <returns>A PrepullCollection object.</returns>
    Public Function Adapt(ByRef invCollection As Collection, ByRef WOCollection As Collection, ByRef WOIter As XPath.XPathNodeIterator) As PrepulledPieceCollection
        ' An empty collection is returned when AllowPrepulls is off or nothing matches.
        Dim pPrepulledCollection As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance()
        Dim pMLDetailIter As XPath.XPathNodeIterator = pWOF.GetMaterialListDetailIterator(WOIter)

        ' CBool throws for a config value it cannot convert, and the exception reaches the caller.
        If CBool(ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.AllowPrepulls.Name).Value) Then
            ' The body runs for the iterator's current position before the first MoveNext, then
            ' for each later detail.
            Do
                Dim ProdLength As Double = pWOF.GetMLDecimalLength(pMLDetailIter)
                If CheckIfPrepullable(pMLDetailIter) Then
                    ' A match uses up one unit of inventory quantity, so one inventory unit is
                    ' never handed to two details.
                    Dim thisInvProd As Product = CheckForPieceMatch(invCollection, ProdLength)
                    ' Only a positive length counts as a match. The no-match result is a new
                    ' Product instance.
                    If thisInvProd.DecimalLength > 0 Then
                        ' The iterator position is the key everywhere: an index into the 1-based
                        ' WOCollection here, and ProdIx later, where UpdatePieceFunctionInWO
                        ' subtracts 1.
                        UpdateWOQuantity(WOCollection, pMLDetailIter.CurrentPosition)
                        pPrepulledCollection.AddPrepulledPiece(pMLDetailIter.CurrentPosition, thisInvProd)
                    End If
                End If
            Loop Until pMLDetailIter.MoveNext() = False
        End If

        Return pPrepulledCollection
    End Function

    ''' <summary>
    ''' This method updates the submitted work order iterator. All pieces in the work order matching
    '''   A) lengths in the Prepull inventory.   &amp;
    '''   B) the criterias allowing prepull.
    ''' will have their piece function changed to "Prepull". This is done so that the optimizer does
    ''' not try to cut pieces already cut by an operator.
    ''' </summary>
    ''' <param name="pPrepulls">A collection of matching prepulls.</param>
    ''' <param name="WOIter">An iterator pointing to the work order to be scanned.</param>
    ''' <returns>Always True.</returns>
    Public Function UpdateWorkOrder(ByRef pPrepulls As PrepulledPieceCollection, ByRef WOIter As XPath.XPathNodeIterator) As Boolean
        Dim prepullEnum As IEnumerator
        ' With Nothing or an empty collection the work order is left unchanged. True is returned
        ' either way.
        If Not pPrepulls Is Nothing AndAlso
           pPrepulls.PrepulledPieceCount > 0 Then
            prepullEnum = pPrepulls.GetPrepullEnum()
            While prepullEnum.MoveNext()
                Dim prepull As PrepulledPieceCollection.PrepulledPiece = CType(prepullEnum.Current, PrepulledPieceCollection.PrepulledPiece)
                ' Every piece is applied to the work order at WOIter's current position.
                UpdatePieceFunctionInWO(prepull.ProdIx, WOIter)
            End While

        End If
        Return True
    End Function

    Private Function CheckIfPrepullable(ByRef MLIter As XPath.XPathNodeIterator) As Boolean
        ' A detail qualifies only when it is within the high water mark and carries no cuts and at
        ' most one marking.
        If Not isBelowHighWaterMark(MLIter) OrElse
           Not hasNoCutsOrMarks(MLIter) Then
            Return False
        End If

        Return True
    End Function

    Private Function isBelowHighWaterMark(ByRef MLIter As XPath.XPathNodeIterator) As Boolean
        Dim MLLength As Double = pWOF.GetMLDecimalLength(MLIter)

        ' The check is inclusive. The config value is read and converted again for every detail.
        Return MLLength <= GetBlockingPanelHighWaterMark()
    End Function

    Private Function hasNoCutsOrMarks(ByRef MLIter As XPath.XPathNodeIterator) As Boolean
        ' Any round, rectangular or oval cut disqualifies the detail. Up to one marking operation
        ' is allowed.
        If pWOF.GetRoundCutIterator(MLIter).Count <> 0 OrElse
           pWOF.GetRectangularCutIterator(MLIter).Count <> 0 OrElse
           pWOF.GetOvalCutIterator(MLIter).Count <> 0 OrElse
           pWOF.GetMarkingOperationsIterator(MLIter).Count > 1 Then
            Return False
        End If

        Return True
    End Function

    Private Function GetBlockingPanelHighWaterMark() As Double
        Return ConvertSizeToMM(ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.PrepullingHighWaterMark.Name).Value)
    End Function

    Private Function ConvertSizeToMM(ByVal sizeInImperial As String) As Double
        Dim converted As Double

        ' Dashes become spaces, so a dash-separated foot-inch string is parsed the same as a
        ' space-separated one.
        Dim foot_rep_to_spaces As String = sizeInImperial.Replace("-", " ")
        converted = UOM.StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(foot_rep_to_spaces, foot_rep_to_spaces)
        ' The parsed inches are turned into millimetres. For example, 96 inches gives 2438.4 mm.
        converted = UOM.UnitConversion.GetInstance().Convert(converted, UOM.UOM.inch.Description.ToString(), UOM.UOM.millimeter.Description.ToString())

        Return converted
    End Function

    Private Function CheckForPieceMatch(ByRef invCollection As Collection, ByVal invLength As Double) As Product
        Dim matchedProd As Product = Product.GetInstance
        Dim invProd As Product

        ' The first entry in collection order with a matching length and a positive quantity wins.
        For Each invProd In invCollection
            If LengthsMatch(invProd.DecimalLength, invLength) And invProd.ProductQty > 0 Then
                matchedProd = invProd.Clone
                ' Decrementing the inventory entry in place is what stops later details from
                ' matching the same unit.
                invProd.ProductQty -= 1
                Return matchedProd
            End If
        Next

        Return matchedProd
    End Function

    'This is protected so we can test that the values are within errors. Our tolerance for setting a 
    '  piece to prepull is 0.1 mm. We don't want to waste cut time to reposition pieces for a 
    '  prepull when the rounding is so fine.
    Protected Function LengthsMatch(ByVal firstLength As Double, ByVal secondLength As Double) As Boolean
        ' The comparison is inclusive: a difference of exactly LENGTH_VAR_ALLOWANCE still matches.
        Return Math.Abs(firstLength - secondLength) <= LENGTH_VAR_ALLOWANCE
    End Function

    Private Function UpdateWOQuantity(ByRef WOCollection As Collection, ByVal MLPos As Integer) As Boolean
        ' MLPos is a 1-based Collection index. Setting the quantity to zero takes this detail out
        ' of what remains to cut.
        DirectCast(WOCollection(MLPos), ProductMetadata).Product.ProductQty = 0

    End Function

    Private Function UpdatePieceFunctionInWO(ByVal prodIx As Integer, ByRef WOIter As XPath.XPathNodeIterator) As Boolean
        Dim thisXmlNodeList As Xml.XmlNodeList = pWOF.GetXmlNodeListWorkOrder()
        ' XPath positions start at 1 and XmlNodeList.Item starts at 0, hence the -1 on both the
        ' work order and the detail.
        Dim thisXmlWorkOrder As Xml.XmlNode = thisXmlNodeList.Item(WOIter.CurrentPosition - 1)
        Dim thisXmlMaterialListDetail As Xml.XmlNode = pWOF.GetXmlNodeListMaterialListDetail(thisXmlWorkOrder).Item(prodIx - 1)

        ' Only the first PieceFunction node of the detail is rewritten.
        pWOF.GetXmlNodeListPieceFunction(thisXmlMaterialListDetail).Item(0).InnerText = PieceFunctionTypes.Prepull.Description
        Return True
    End Function
End Class

''' <summary>
''' This subclass makes the protected LengthsMatch callable from outside the class hierarchy.
''' </summary>
Public Class PrepullingAdapterTester
    Inherits PrepullingAdapter

    Protected Sub New()
        MyBase.New()
    End Sub

    Public Overloads Shared Function GetInstance() As PrepullingAdapterTester
        Return New PrepullingAdapterTester
    End Function

    Public Function TestPrepullMatch(ByVal firstValue As Double, ByVal secondValue As Double) As Boolean
        Return LengthsMatch(firstValue, secondValue)
    End Function

End Class
