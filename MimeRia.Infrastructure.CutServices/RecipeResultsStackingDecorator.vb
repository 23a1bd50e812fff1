Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports System.Xml
Imports System.Xml.XPath
Imports System.Text.RegularExpressions

''' <summary>
''' Gives each recipe result a StackID. A result that passes every test against the one before it
''' shares that result's ID; otherwise a new ID starts.
''' </summary>
Public Class RecipeResultsStackingDecorator : Inherits RecipeResultsDecoratorBase

#Region "Singleton Pattern"
    Private Sub New()
        _WOF = WorkOrderFacade.GetInstance()
    End Sub
    Public Shared Function GetInstance() As RecipeResultsStackingDecorator
        ' A new decorator is returned on every call.
        Return New RecipeResultsStackingDecorator()
    End Function
#End Region

    Private _WOF As WorkOrderFacade

    Public Function Decorate(ByRef rrCollection As Microsoft.VisualBasic.Collection, _
    ByRef invCollection As Microsoft.VisualBasic.Collection, _
    ByVal WOIter As System.Xml.XPath.XPathNodeIterator) As Microsoft.VisualBasic.Collection

        Dim currentRR As RecipeResults
        Dim nextRR As RecipeResults
        'rr collection will have sorted lengths, counter should start from first index not 0, as 0 is kickout piece
        Dim i As Integer = 1
        Dim currentStackingID As Integer = 1
        Dim isCuttableWO As Boolean

        Dim thisWOnode As XPathNodeIterator = _WOF.GetMaterialListDetailIterator(WOIter)
        ' Only cuttable work orders are stacked. Otherwise the collection comes back with no
        ' StackIDs assigned.
        isCuttableWO = _WOF.WOIsCuttable(WOIter)


        If isCuttableWO Then

            'Do the board height stacking test
            'If each group of product is within the alotted board stack height then do the group test
            Dim boardHeightDbl As Double = ConvertToMillimeters(CDbl(_WOF.GetMLProductWidth(thisWOnode)), _WOF.GetMLUnitOfMeasurement(thisWOnode))

            If Not rrCollection Is Nothing _
                AndAlso rrCollection.Count > 0 Then


                'compare each set of two recipe results
                While i < rrCollection.Count

                    'recipe result at i is always already set or a very first recipe result
                    currentRR = CType(rrCollection(i), RecipeResults)
                    'set next recipe result to current recipe result stacking id, it will be
                    'changed in the loop below if next recipe result is different from current
                    nextRR = CType(rrCollection(i + 1), RecipeResults)
                    currentRR.StackID = currentStackingID

                    'invalid stacking on waste board and non-optimized cut pattern condition checked first
                    If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.BoardStackingOn.Name).Value AndAlso currentRR.Optimized AndAlso _
                    nextRR.Optimized AndAlso _
                    ValidateAdjacentInventoryLocations(CType(invCollection(currentRR.InvIx), Product), CType(invCollection(nextRR.InvIx), Product)) AndAlso _
                    CheckAdjacentPatterns(currentRR, nextRR, WOIter) AndAlso _
                    ValidatePartsForStacking(currentRR, WOIter) AndAlso _
                    CheckStackHeight(FindStackCount(rrCollection, currentRR.StackID) + 1, boardHeightDbl) AndAlso _
                    CheckBoardLength(currentRR.ProdLen) Then


                        'since this is not first iteration lets see if this is a new group and increment the stacking id
                    Else
                        currentStackingID += 1
                    End If
                    ' Every next result gets an ID here, so the last item in the collection is set
                    ' even though it is never current.
                    nextRR.StackID = currentStackingID
                    i += 1
                End While
                If rrCollection.Count = 1 Then
                    currentRR = CType(rrCollection(1), RecipeResults)
                    currentRR.StackID = currentStackingID
                End If
            End If
        End If
        Return rrCollection

    End Function

    ''' <summary>
    ''' A fresh comparer per call keeps the WOIter set below private to this comparison.
    ''' </summary>
    Private Function CheckAdjacentPatterns(ByVal firstRR As RecipeResults, ByVal secondRR As RecipeResults, _
    ByVal WOIter As System.Xml.XPath.XPathNodeIterator) As Boolean


        'compare two recipe results and true if they are equal
        Dim defaultComparer As RecipeResultsStackingComparer = RecipeResultsStackingComparer.GetInstance()

        defaultComparer.WOIter = WOIter

        Return defaultComparer.Compare(firstRR, secondRR).Equals(1)
    End Function

    Private Function ValidateAdjacentInventoryLocations(ByVal firstProduct As Product, ByVal secondProduct As Product) As Boolean
        ' Boards from different inventory locations never share a stack.
        Return firstProduct.Location.Equals(secondProduct.Location)
    End Function

    Private Function ValidatePartsForStacking(ByVal rr As RecipeResults, _
            ByVal WOIter As XPathNodeIterator) As Boolean

        Dim leftCutCollIter As XPathNodeIterator
        Dim rightCutCollIter As XPathNodeIterator
        Dim mlDetailIter As XPathNodeIterator
        Dim markOperationsColl As XPathNodeIterator
        Dim partIndx As Integer

        With rr

            'validate every product entry in cut list
            For Each partIndx In .GetProdIx
                'find if work order cut list item contains oval holes
                mlDetailIter = _WOF.GetMaterialListDetailIteratorAtIndex(WOIter, partIndx - 1)
                ' With AllowStackingWithOvals off, one piece with an oval hole rejects the whole
                ' pattern.
                If _WOF.GetOvalCutIterator(mlDetailIter).Count > 0 Then
                    If Not CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AllowStackingWithOvals.Name).Value) Then
                        'do not stack parts with oval hole(s)
                        Return False
                    End If
                End If

                'find if work order cut list item contains marks
                markOperationsColl = _WOF.GetMarkingOperationsIterator(mlDetailIter)
                ' Single or double marks count, and with AllowStackingWithMarks off, one marked
                ' piece rejects the whole pattern.
                If _WOF.GetSingleMarkIterator(markOperationsColl).Count > 0 _
                        OrElse _WOF.GetDoubleMarkIterator(markOperationsColl).Count > 0 Then
                    If Not CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AllowStackingWithMarks.Name).Value) Then
                        'do not stack parts with marks
                        Return False
                    End If
                End If

                'find if work order cut list item contains unsupported end cuts
                leftCutCollIter = _WOF.GetLeftEndCutIterator(mlDetailIter)
                ' Only 0 and 90 degree bevels can be stacked. Any other bevel on either end of any
                ' piece rejects the whole pattern.
                Select Case CDbl(_WOF.GetMLBevelAngle(leftCutCollIter))
                    Case 90, 0
                        'supported cut angle
                    Case Else
                        Return False
                End Select

                rightCutCollIter = _WOF.GetRightEndCutIterator(mlDetailIter)
                Select Case CDbl(_WOF.GetMLBevelAngle(rightCutCollIter))
                    Case 90, 0
                        'supported cut angle
                    Case Else
                        Return False
                End Select

            Next

        End With

        Return True
    End Function

    Private Function CheckStackHeight(ByVal stackCount As Integer, ByVal productHeight As Double) As Boolean
        Dim maxStackHeight As Double
        ' MaxStackingHeight is parsed to inches and converted to millimetres to match
        ' productHeight.
        maxStackHeight = CDbl(StringDimenConvert.GetInstance.ParseFootInchSixteenthsToInches(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.MaxStackingHeight.Name).Value, UOM.inch.Description.ToString()))

        maxStackHeight = UnitConversion.GetInstance.Convert(maxStackHeight, UOM.inch.Description.ToString(), UOM.millimeter.Description.ToString())
        Return ((stackCount * productHeight) <= maxStackHeight)
    End Function

    Private Function CheckBoardLength(ByVal invLength As Double) As Boolean
        Dim maxStackLen As Double

        ' MaxStackingLength is parsed with feet as the given unit, then converted from inches to
        ' millimetres.
        maxStackLen = CDbl(StringDimenConvert.GetInstance.ParseFootInchSixteenthsToInches(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.MaxStackingLength.Name).Value, UOM.feet.Description.ToString()))
        maxStackLen = UnitConversion.GetInstance.Convert(maxStackLen, UOM.inch.Description.ToString(), UOM.millimeter.Description.ToString())

        Return (invLength <= maxStackLen)
    End Function

    Private Function ConvertToMillimeters(ByVal measure As Double, ByVal UOM As String) As Double
        ' Format "00.0" rounds to one decimal place before the value goes back to Double.
        Return CDbl(Format(UnitConversion.GetInstance.Convert(measure, UOM, MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Name.ToString), "00.0"))
    End Function

    Private Function SetCutPiecesQuantities(ByVal rr As RecipeResults, _
            ByVal WOIter As XPathNodeIterator, ByVal quantity As Integer) As Boolean
        Dim mlColl As XmlNodeList
        Dim prodIx As Integer
        Dim productQTYNodeList As XmlNodeList

        For Each prodIx In rr.GetProdIx
            mlColl = GetMLNodeList(WOIter)
            productQTYNodeList = _WOF.GetXmlNodeListProductQuantity(mlColl(prodIx - 1))
            productQTYNodeList(0).InnerText = CStr(quantity)
        Next

    End Function

    Private Function GetMLNodeList(ByRef WOIter As XPathNodeIterator) As XmlNodeList
        Return _WOF.GetXmlNodeListMaterialListDetail(_WOF.GetXmlNodeListWorkOrderByName(_WOF.GetWOName(WOIter)).Item(0))
    End Function

    ''' <summary>
    ''' Counts the results that carry stackID, skipping prepulled pieces in the collection.
    ''' </summary>
    Private Function FindStackCount(ByRef masterCollection As Microsoft.VisualBasic.Collection, _
            ByVal stackID As Integer) As Integer
        Dim result As Integer = 0
        Dim currentItem As Object
        Dim currentRR As RecipeResults
        For Each currentItem In masterCollection
            If Not currentItem.GetType() Is GetType(PrepulledPieceCollection.PrepulledPiece) Then
                currentRR = CType(currentItem, RecipeResults)
                If currentRR.StackID = stackID Then
                    result += 1
                End If
            End If
        Next

        Return result
    End Function
End Class
