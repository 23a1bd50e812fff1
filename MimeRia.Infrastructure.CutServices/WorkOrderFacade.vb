' Reads work-order XML held by a WorkOrderDataModel and returns its values through two parallel
' styles of access. The XPathNodeIterator methods start from GetWOIterator or
' GetMaterialListDetailIterator and leave the iterator on a node. Their field getters then read
' through GetString, GetBoolean and GetDateTime, which search every descendant of the iterator's
' current node and return the first match in document order. The XmlNodeList methods query the
' data set's XmlDataDoc, either with absolute paths from the root or with a plain child name
' relative to a node the caller passes in. The one facade instance keeps one model reference, so
' assigning XMLDataSet changes what every later query in this class reads.
Imports System.Xml
Imports System.Xml.XPath
Imports System.Collections
Imports System.Text

Public Class WorkOrderFacade

    ''' <summary>
    ''' Holder for the single facade. Because it declares an explicit Shared Sub New, the runtime
    ''' runs the INSTANCE initializer when NestedInstance is first accessed, which happens inside
    ''' GetInstance, and not earlier when WorkOrderFacade itself is first touched.
    ''' </summary>
    Private Class NestedInstance
        Shared Sub New()
        End Sub
        ''' <summary>
        ''' The runtime guards type initialization, so concurrent first callers of GetInstance still
        ''' receive this one object.
        ''' </summary>
        Friend Shared ReadOnly INSTANCE As New WorkOrderFacade()
    End Class
    ''' <summary>
    ''' Model captured once by the private constructor. Every query in this class reaches the XML
    ''' through its XmlDataSet, so whatever data set is assigned there is what all methods read.
    ''' </summary>
    Private _WODM As WorkOrderDataModel

    ''' <summary>
    ''' Private so other code can obtain the facade only through GetInstance, which keeps one model
    ''' reference for the whole process.
    ''' </summary>
    Private Sub New()
        _WODM = WorkOrderDataModel.GetInstance()
    End Sub

    'Please use this method if you want to create 
    'instance of this class. 
    Public Shared Function GetInstance() As WorkOrderFacade

        Return NestedInstance.INSTANCE

    End Function

    'CurrentWorkOrderDataModel
    Public Function GetWorkOrderDataModel() As WorkOrderDataModel
        Return _WODM
    End Function

    'XMLDataSet
    Public Function XMLDataSet() As CutServices.XMLDataSet
        ' Reads the data set through the model at call time, so it reflects the most recent
        ' assignment made through the overload below.
        Return _WODM.XmlDataSet
    End Function

    ''' <summary>
    ''' Replaces the data set on the model that this facade holds, and every later query in this
    ''' class runs against the new one. ByRef has no effect here because the parameter is only read.
    ''' </summary>
    Public Sub XMLDataSet(ByRef XMLDataSet As CutServices.XMLDataSet)
        _WODM.XmlDataSet = XMLDataSet
    End Sub

    'WorkOrder Iterator
    Public Function GetWOIterator() As XPathNodeIterator

        ' Selects the workOrder elements at any depth. The iterator is returned without a
        ' MoveNext, and both GetWOIteratorByProduct and GetProductID read Current before their
        ' first MoveNext.
        Return _WODM.XmlDataSet.XPathSelect("//workOrder", "")

    End Function

    ''' <summary>
    ''' Walks the work-order iterator until the first productID descendant of its current node
    ''' equals productID under ordinal, case-sensitive String.Equals. The test runs before each
    ''' MoveNext, so the starting Current is compared first and each failed test advances one work
    ''' order. GetString searches all descendants, so the productID compared is the first one in
    ''' document order, even if it sits inside a nested productDetail.
    ''' </summary>
    Public Function GetWOIteratorByProduct(ByVal productID As String) As XPathNodeIterator

        'get work order iterator
        Dim WOnodeIter As XPathNodeIterator = Me.GetWOIterator
        'find the work order with the product
        While (Not Me.GetString(WOnodeIter, "productID").Equals(productID))

            ' When MoveNext reports no further work order, the caller gets Nothing, so the result
            ' must be tested before its Current is used.
            If Not WOnodeIter.MoveNext() Then Return Nothing

        End While

        'return desired interator
        Return WOnodeIter

    End Function

    ''' <summary>
    ''' Same walk as GetWOIteratorByProduct, comparing the first productDescription descendant
    ''' instead. It returns Nothing when no work order matches.
    ''' </summary>
    Public Function GetWOIteratorByProductDesc(ByVal productDesc As String) As XPathNodeIterator

        'get work order iterator
        Dim WOnodeIter As XPathNodeIterator = Me.GetWOIterator
        'find the work order with the product description
        While (Not Me.GetString(WOnodeIter, "productDescription").Equals(productDesc))

            If Not WOnodeIter.MoveNext() Then Return Nothing

        End While

        'return desired interator
        Return WOnodeIter

    End Function

    ''' <summary>
    ''' Produces an eight-digit yyyyMMdd string from the first productionDateTime in the data set
    ''' and falls back to the local date when none can be read.
    ''' </summary>
    Public Function GetProductionDate() As String

        Dim stringDate As String = ""
        Dim stringFullDate As String
        ' The empty Catch swallows any failure here, such as no selectable node or a value too
        ' short for the Substring calls. stringDate then stays empty and the fallback below
        ' applies.
        Try
            stringFullDate = _WODM.XmlDataSet.XPathSelect("//productionDateTime", "").Current.Value
            If stringFullDate.Length >= 8 Then
                ' Keeps characters 0-3, 5-6 and 8-9 and drops the separators at positions 4 and 7,
                ' so a value shaped yyyy-MM-ddThh:mm:ss becomes yyyyMMdd. A value of 8 or 9
                ' characters passes the length test, but the last Substring throws, and the Catch
                ' turns that into the today fallback.
                stringDate = stringFullDate.Substring(0, 4) + stringFullDate.Substring(5, 2) + stringFullDate.Substring(8, 2)
            End If
        Catch ex As Exception

        End Try

        ' This is reached when no value was read, when it had fewer than 8 characters, or when
        ' extraction threw. Today is the local machine date, formatted with the same eight-digit
        ' pattern.
        If stringDate.Length = 0 Then
            stringDate = Format(Today, "yyyyMMdd")
        End If

        Return stringDate

    End Function

    ' WorkOrder Level

    Public Function GetWOName(ByRef WOnodeIter As XPathNodeIterator) As String
        ' Matches the first name element anywhere below the work order's current node, not only a
        ' direct child. It returns String.Empty when there is none.
        Return GetString(WOnodeIter, "name")
    End Function

    ''' <summary>
    ''' Returns DateTime.MinValue when the element is missing. Text that CDate cannot convert under
    ''' the current culture throws InvalidCastException to the caller, because GetDateTime has no
    ''' Catch.
    ''' </summary>
    Public Function GetWOProductionDateTime(ByRef WOnodeIter As XPathNodeIterator) As DateTime
        Return GetDateTime(WOnodeIter, "productionDateTime")
    End Function

    ''' <summary>
    ''' Same rules as GetWOProductionDateTime, applied to deliveryDateTime.
    ''' </summary>
    Public Function GetWODeliveryDateTime(ByRef WOnodeIter As XPathNodeIterator) As DateTime
        Return GetDateTime(WOnodeIter, "deliveryDateTime")
    End Function

    Public Function GetWODesignPath(ByRef WOnodeIter As XPathNodeIterator) As String
        Return GetString(WOnodeIter, "designPath")
    End Function

    Public Function WOIsCuttable(ByRef WOnodeIter As XPathNodeIterator) As Boolean
        ' Gives False when isCuttable is missing, empty or not accepted by CBool. Text such as
        ' true, True or 1 gives True.
        Return GetBoolean(WOnodeIter, "isCuttable")
    End Function

    Public Function WOIsBlocking(ByRef WOnodeIter As XPathNodeIterator) As Boolean
        Return GetBoolean(WOnodeIter, "isBlocking")
    End Function

    ''' <summary>
    ''' Counts distinct physicalCartID values anywhere under the current work order.
    ''' ArrayList.Contains compares with String.Equals, so matching is exact and case-sensitive: A,
    ''' B, A gives 2, and A, a also gives 2. A work order with no physicalCartID gives 0, and an
    ''' element present but empty counts as one distinct value.
    ''' </summary>
    Public Function WOGetPhysicalCartCount(ByRef WOnodeIter As XPathNodeIterator) As Integer
        Dim PCAttributeNodes As XPathNodeIterator
        Dim PCCount As ArrayList = New ArrayList

        PCAttributeNodes = WOnodeIter.Current.SelectDescendants("physicalCartID", "", False)
        While PCAttributeNodes.MoveNext
            If (Not PCCount.Contains(PCAttributeNodes.Current.Value)) Then
                PCCount.Add(PCAttributeNodes.Current.Value)
            End If
        End While
        Return PCCount.Count

    End Function

    ''' <summary>
    ''' Counts distinct bundleID values among the materialListDetail descendants whose first jobID
    ''' descendant equals jobID exactly. For details (J1,1), (J1,1), (J1,2), (J2,3) and jobID J1,
    ''' the result is 2. A matching detail without a bundleID adds String.Empty as one value.
    ''' </summary>
    Public Function WOGetJobBundleCount(ByRef WOnodeIter As XPathNodeIterator, ByVal jobID As String) As Integer

        Dim MLDAttributeNodes As XPathNodeIterator
        Dim bundleIDArray As ArrayList = New ArrayList

        MLDAttributeNodes = WOnodeIter.Current.SelectDescendants("materialListDetail", "", False)

        While MLDAttributeNodes.MoveNext

            ' GetMLJobID and GetMLBundleID search below the detail that MLDAttributeNodes is
            ' currently on, so each pass reads that one detail's fields.
            If GetMLJobID(MLDAttributeNodes).Equals(jobID) Then

                If (Not bundleIDArray.Contains(Me.GetMLBundleID(MLDAttributeNodes))) Then

                    bundleIDArray.Add(Me.GetMLBundleID(MLDAttributeNodes))

                End If

            End If

        End While

        Return bundleIDArray.Count

    End Function
    ''' <summary>
    ''' Finds the productID of the first materialListDetail, in work-order order and then document
    ''' order, whose first productDescription descendant exactly equals productName. It returns
    ''' Nothing, not String.Empty, when no detail matches.
    ''' </summary>
    Public Function GetProductID(ByVal productName As String) As String

        'get Work Order Iterator
        Dim WOIter As XPathNodeIterator = Me.GetWOIterator()
        'loop through product descriptions
        Dim found As Boolean = False
        Dim productId As String = Nothing
        Dim MLDIter As XPathNodeIterator
        Dim description As String
        ' The outer loop steps across work orders and stops when a match is found or when WOIter
        ' has no more work orders.
        While Not found

            ' A fresh detail iterator is built from whichever work order WOIter is on. It has
            ' already been moved onto the first detail, so the Do body checks that detail before
            ' any MoveNext.
            MLDIter = Me.GetMaterialListDetailIterator(WOIter)

            Do
                description = Me.GetMLProductDescription(MLDIter)
                ' The comparison is exact and case-sensitive. The first match wins, so duplicate
                ' descriptions with different products return the earliest productID.
                If description.Equals(productName) Then
                    productId = Me.GetMLProductID(MLDIter)
                    found = True
                    Exit Do
                End If
            Loop While MLDIter.MoveNext()

            If Not found Then
                ' Leaving the loop on the last work order keeps productId at Nothing.
                If Not WOIter.MoveNext() Then Exit While
            End If

        End While

        Return productId

    End Function

    'MaterialListDetail Attributes
    Public Function GetMaterialListDetailIterator(ByRef WOnodeIter As XPathNodeIterator) As XPathNodeIterator

        ' matchSelf False excludes the starting node itself. The empty namespace URI matches only
        ' unqualified materialListDetail elements, found at any depth below the current node.
        Dim WOnodeIter2 As XPathNodeIterator = WOnodeIter.Current.SelectDescendants("materialListDetail", "", False)
        ' Advanced once so Current is the first detail. GetProductID and
        ' GetMaterialListDetailNodeCount rely on this and then use Do ... Loop While MoveNext for
        ' the rest. The MoveNext result is discarded, so an empty selection is not reported here.
        WOnodeIter2.MoveNext()
        Return WOnodeIter2

    End Function
    ''' <summary>
    ''' index is zero-based and relative to the already advanced iterator. An index of 0 returns the
    ''' first detail; an index of 2 makes two further MoveNext calls and returns the third. An index
    ''' of zero or less leaves the iterator on the first detail, and an index past the last detail
    ''' stops at a MoveNext that returned False.
    ''' </summary>
    Public Function GetMaterialListDetailIteratorAtIndex(ByRef WOnodeIter As XPathNodeIterator, ByVal index As Integer) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = Me.GetMaterialListDetailIterator(WOnodeIter)
        For i As Integer = 1 To index Step 1
            MLDNodeIter.MoveNext()
        Next
        Return MLDNodeIter

    End Function

    ''' <summary>
    ''' Builds //materialListDetail[n] using XPath's 1-based positions. The predicate applies per
    ''' parent, so index 1 matches the first materialListDetail under each parent and can select
    ''' several nodes. The iterator is moved onto the first of them in document order.
    ''' </summary>
    Public Function GetMaterialListDetailIteratorAtAbsoluteIndex(ByVal index As Integer) As XPathNodeIterator
        '//materialListDetail[1]
        Dim nodeIter As XPathNodeIterator = _WODM.XmlDataSet.XPathSelect("//materialListDetail[" & index & "]", "")
        ' If XPathSelect gives Nothing, Nothing is returned unchanged.
        If Not (nodeIter Is Nothing) Then
            nodeIter.MoveNext()
            Return nodeIter
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Counts the details below the current work order. The Do body runs once before the first
    ''' test, which accounts for the detail GetMaterialListDetailIterator already moved onto, and
    ''' then once per successful MoveNext, so three details give 1 + 2 = 3. Because the body runs
    ''' first, the result never drops below 1, even when the work order has no details.
    ''' </summary>
    Public Function GetMaterialListDetailNodeCount(ByRef WOnodeIter As XPathNodeIterator) As Integer

        Dim MLDNodeIter As XPathNodeIterator = Me.GetMaterialListDetailIterator(WOnodeIter)
        Dim counter As Integer = 0
        Do

            counter += 1

        Loop While MLDNodeIter.MoveNext

        Return counter

    End Function

    ' Cutting Operations
    Public Function GetCuttingIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        ' Returns an iterator on the first cuttingOperations element at any depth under the given
        ' node. This method and every following Get...Iterator method share the
        ' select-then-MoveNext-once pattern, so Current is ready to read and an empty result is
        ' not signalled.
        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("cuttingOperations", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    ''' <summary>
    ''' The search starts from the node passed in. Given a detail iterator, it finds the leftEndCut
    ''' inside that detail; given a work-order iterator, it finds the first leftEndCut anywhere in
    ''' the work order.
    ''' </summary>
    Public Function GetLeftEndCutIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("leftEndCut", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetRightEndCutIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("rightEndCut", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetRectangularCutIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("rectangularCut", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetRoundCutIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("roundCut", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetOvalCutIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("ovalCut", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    'Marking Operations
    Public Function GetMarkingOperationsIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        ' The marking iterators below follow the same pattern. Each matches its element's local
        ' name exactly, so a singleMark search never returns a doubleMark.
        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("markingOperations", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetSingleMarkIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("singleMark", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetDoubleMarkIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("doubleMark", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetAccessoryLabelIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("accessoryLabel", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetCartingLabelIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("cartingLabel", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetHoleLabelIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("holeLabel", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetIntersectLabelIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("intersectLabel", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetPlotMemberLabelIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("plotMemberLabel", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    ''' <summary>
    ''' An exact name match means this search does not pick up altUserMemberLabel elements; those
    ''' are read only by GetAltUserMemberLabelIterator.
    ''' </summary>
    Public Function GetUserMemberLabelIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("userMemberLabel", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    Public Function GetAltUserMemberLabelIterator(ByRef MLnodeIter As XPathNodeIterator) As XPathNodeIterator

        Dim MLDNodeIter As XPathNodeIterator = MLnodeIter.Current.SelectDescendants("altUserMemberLabel", "", False)
        MLDNodeIter.MoveNext()
        Return MLDNodeIter

    End Function

    ''' <summary>
    ''' Joins jobID, productID and outfeedCartID with dots; for example, J7, P12 and 3 give
    ''' J7.P12.3. The result is an empty string when the detail's optimization matches None or when
    ''' anything inside the Try throws.
    ''' </summary>
    Public Function GetCartKey(ByRef MLnodeIter As XPathNodeIterator) As String

        Dim cartKey As New StringBuilder
        Dim currentOutfeedOptimization As String = Me.GetMLOutfeedOptimization(MLnodeIter)
        If currentOutfeedOptimization.Length.Equals(0) Then

            ' A missing or empty outfeedOptimization is treated as PyramidByUnitsize. That differs
            ' from None, so such details still receive a full key.
            currentOutfeedOptimization = OutfeedOptimization.PyramidByUnitsize.Description

        End If

        Try

            ' If MatchDesc returns Nothing for an unrecognised description, reading .Key throws.
            ' The empty Catch then returns the builder as it stands, which at that point is still
            ' empty.
            If Not OutfeedOptimization.MatchDesc(currentOutfeedOptimization).Key.Equals(OutfeedOptimization.None.Key) Then

                ' The three parts are read from the same detail node, each as the first matching
                ' descendant. A missing part leaves an empty segment, for example J7..3.
                cartKey.Append(GetMLJobID(MLnodeIter))
                cartKey.Append(".")
                cartKey.Append(GetMLProductID(MLnodeIter))
                cartKey.Append(".")
                cartKey.Append(GetMLOutfeedCartID(MLnodeIter))

            End If

        Catch ex As Exception

        End Try

        Return cartKey.ToString

    End Function

    Public Function GetMLJobName(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "jobName")
    End Function

    Public Function GetMLOutfeedOptimization(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "outfeedOptimization")
    End Function

    Public Function GetMLPlotLabel(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "plotLabel")
    End Function

    Public Function GetMLBundleID(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "bundleID")
    End Function

    Public Function GetMLBundleOrder(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "bundleOrder")
    End Function

    Public Function GetMLPanelID(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "panelID")
    End Function

    Public Function GetMLOutfeedCartID(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "outfeedCartID")
    End Function

    Public Function GetMLPhysicalCartID(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "physicalCartID")
    End Function

    Public Function GetMLSortOrder(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "sortOrder")
    End Function

    Public Function GetMLComment(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "comment")
    End Function

    Public Function GetMLIsElroTix(ByRef MLnodeIter As XPathNodeIterator) As Boolean

        ' Or, not OrElse, so the flag and pieceFunction are both read every time. Either an
        ' isElroTix that CBool reads as True or a pieceFunction exactly equal to the Elrotix
        ' description marks the piece as rest wood.
        Return GetBoolean(MLnodeIter, "isElroTix") Or GetString(MLnodeIter, "pieceFunction").Equals(PieceFunctionTypes.Elrotix.Description)

    End Function

    Public Function GetMLPieceFunction(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "pieceFunction")
    End Function

    Public Function GetMLDetailID(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "materialListDetailID")
    End Function

    ''' <summary>
    ''' Read through GetBoolean, so outfeedSequence text such as true or 1 gives True, while missing
    ''' or unconvertible text gives False.
    ''' </summary>
    Public Function GetMLOutfeedSequence(ByRef MLnodeIter As XPathNodeIterator) As Boolean
        Return GetBoolean(MLnodeIter, "outfeedSequence")
    End Function

    ''' <summary>
    ''' Searches all descendants, so on a detail node this reaches the productID inside its
    ''' productDetail child.
    ''' </summary>
    Public Function GetMLProductID(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "productID")
    End Function

    Public Function GetMLProductDescription(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "productDescription")
    End Function

    Public Function GetMLProductQuantity(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "productQuantity")
    End Function

    Public Function GetMLProductWidth(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "productWidth")
    End Function

    Public Function GetMLProductDepth(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "productDepth")
    End Function

    Public Function GetMLUnitOfMeasurement(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "unitOfMeasurement")
    End Function

    Public Function GetMLDecimalLength(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "decimalLength")
    End Function

    'Cutting Operations Attributes
    Public Function GetMLRightEndCut(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "rightEndCut")
    End Function

    Public Function GetMLLeftEndCut(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "leftEndCut")
    End Function

    Public Function GetMLJobID(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "jobID")
    End Function

    Public Function GetMLRoundCut(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "roundCut")
    End Function

    Public Function GetMLOvalCut(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "ovalCut")
    End Function

    Public Function GetMLRectangularCut(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "rectangularCut")
    End Function

    'Marking Operations Attributes

    Public Function GetMLAccessoryLabel(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "accessoryLabel")
    End Function

    Public Function GetMLDoubleMark(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "doubleMark")
    End Function

    Public Function GetMLSingleMark(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "singleMark")
    End Function

    Public Function GetMLCartingLabel(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "cartingLabel")
    End Function

    Public Function GetMLHoleLabel(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "holeLabel")
    End Function

    Public Function GetMLIntersectLabel(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "intersectLabel")
    End Function

    Public Function GetMLLengthToMark(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "lengthToMark")
    End Function

    ''' <summary>
    ''' lengthToMark1 and lengthToMark2 are separate element names. GetMLLengthToMark matches
    ''' neither of them, and they do not match it.
    ''' </summary>
    Public Function GetMLLengthToMark1(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "lengthToMark1")
    End Function

    Public Function GetMLLengthToMark2(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "lengthToMark2")
    End Function

    Public Function GetMLJustification(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "justification")
    End Function

    Public Function GetMLFont(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "font")
    End Function

    Public Function GetMLTextDirection(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "textDirection")
    End Function

    Public Function GetMLReferenceSide(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "referenceSide")
    End Function

    Public Function GetMLTextForLabel(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "textForLabel")
    End Function

    Public Function GetMLDistanceAlongTheJoist(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "distanceAlongTheJoist")
    End Function

    Public Function GetMLDistanceFromTopOfJoist(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "distanceFromTopOfJoist")
    End Function

    ''' <summary>
    ''' Exact local-name matching means length does not pick up lengthToMark or lengthOfHole
    ''' elements.
    ''' </summary>
    Public Function GetMLLength(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "length")
    End Function

    Public Function GetMLWidth(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "width")
    End Function

    Public Function GetMLx(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "x")
    End Function

    Public Function GetMLy(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "y")
    End Function

    Public Function GetMLLengthOfHole(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "lengthOfHole")
    End Function

    Public Function GetMLWidthOfHole(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "widthOfHole")
    End Function

    Public Function GetMLHoleDiameter(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "holeDiameter")
    End Function

    Public Function GetMLDistanceFromFence(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "distanceFromFence")
    End Function

    Public Function GetMLDistanceFromTableSurface(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "distanceFromTableSurface")
    End Function

    Public Function GetMLCutAngle(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "cutAngle")
    End Function

    Public Function GetMLBevelAngle(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "bevelAngle")
    End Function

    Public Function GetMLBoardSequence(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "boardSequence")
    End Function

    Public Function GetMLPieceWithinBoardSequence(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "pieceWithinBoardSequence")
    End Function

    Public Function GetMLPieceSequence(ByRef MLnodeIter As XPathNodeIterator) As String
        Return GetString(MLnodeIter, "pieceSequence")
    End Function

    ' ------------------ XML Node -----------------

    'workOrder
    Public Function GetXmlNodeListWorkOrder() As XmlNodeList
        ' The XmlNodeList methods query XmlDataDoc directly and return all matches together rather
        ' than a positioned iterator. This one selects workOrder elements at any depth.
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder")
    End Function

    'name
    Public Function GetXmlNodeListName(ByVal node As XmlNode) As XmlNodeList
        ' A bare name in SelectNodes uses the child axis. This method and the other node-relative
        ' methods below therefore find only direct children of node, unlike GetString, which
        ' searches all descendants.
        Return node.SelectNodes("name")
    End Function

    'workOrder by name
    Public Function GetXmlNodeListWorkOrderByName(ByVal name As String) As XmlNodeList
        ' XPathLiteral quotes the name so that apostrophes or double quotes in it keep the
        ' expression well formed. A work order matches when any of its direct name children has
        ' exactly this text.
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder[name=" + XPathLiteral(name) + "]")
    End Function


    'isCuttable work orders
    Public Function GetXmlNodeListIsCuttableWorkOrder() As XmlNodeList
        ' Selects work orders with at least one detail whose productDetail/isCuttable text is
        ' exactly true. Text such as True or 1 does not match here, although GetBoolean reads both
        ' as True.
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder[materialListDetail/productDetail/isCuttable='true']")
    End Function

    'cuttable materialListDetail
    Public Function GetXmlNodeListCuttableMaterialListDetail(ByVal WONode As XmlNode) As XmlNodeList
        ' The ./ path restricts the search to direct materialListDetail children of WONode, with
        ' the same exact 'true' test.
        Return WONode.SelectNodes("./materialListDetail[productDetail/isCuttable='true']")
    End Function

    'materialListDetail
    Public Function GetXmlNodeListMaterialListDetail(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("materialListDetail")
    End Function

    'singleMark
    Public Function GetXmlNodeListSingleMark() As XmlNodeList
        ' Uses a fixed path from workOrder through materialListDetail and markingOperations, so
        ' singleMark elements placed anywhere else are not returned. The other absolute lists down
        ' to the oval cuts follow the same fixed-path rule.
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/markingOperations/singleMark")
    End Function

    'doubleMark
    Public Function GetXmlNodeListDoubleMark() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/markingOperations/doubleMark")
    End Function

    'productID
    Public Function GetXmlNodeListProductIDs() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/productDetail/productID")
    End Function

    'accessoryLabel
    Public Function GetXmlNodeListAccessoryLabel() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/markingOperations/accessoryLabel")
    End Function

    'intersectLabel
    Public Function GetXmlNodeListIntersectLabel() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/markingOperations/intersectLabel")
    End Function

    'holeLabel
    Public Function GetXmlNodeListHoleLabel() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/markingOperations/holeLabel")
    End Function

    'cartingLabel
    Public Function GetXmlNodeListCartingLabel() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/markingOperations/cartingLabel")
    End Function

    'memberLabel
    Public Function GetXmlNodeListMemberLabel() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/markingOperations/memberLabel")
    End Function

    'rectangularCut
    Public Function GetXmlNodeListRectangularCut() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/cuttingOperations/rectangularCut")
    End Function

    'roundCut
    Public Function GetXmlNodeListRoundCut() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/cuttingOperations/roundCut")
    End Function

    'ovallCut
    Public Function GetXmlNodeListOvalCut() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder/materialListDetail/cuttingOperations/ovalCut")
    End Function

    'bevelAngle
    Public Function GetXmlNodeListBevelAngle() As XmlNodeList
        ' The // after workOrder lets bevelAngle match at any depth inside any work order, unlike
        ' the fixed-path lists above. cutAngle below works the same way.
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder//bevelAngle")
    End Function

    'cutAngle
    Public Function GetXmlNodeListCutAngle() As XmlNodeList
        Return _WODM.XmlDataSet.XmlDataDoc.SelectNodes("//workOrder//cutAngle")
    End Function
    Public Function GetXmlNodeListPlotLabel(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("plotLabel")
    End Function

    'panelID
    Public Function GetXmlNodeListPanelID(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("panelID")
    End Function

    'projectGroup
    Public Function GetXmlNodeListProjectGroup(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("projectGroup")
    End Function

    'siteName
    Public Function GetXmlNodeListSiteName(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("siteName")
    End Function

    'jobName
    Public Function GetXmlNodeListJobName(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("jobName")
    End Function

    'jobID
    Public Function GetXmlNodeListJobID(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("jobID")
    End Function

    'outfeedOptimization
    Public Function GetXmlNodeListOutfeedOptimization(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("outfeedOptimization")
    End Function

    'comment
    Public Function GetXmlNodeListComment(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("comment")
    End Function

    'isElroTix
    Public Function GetXmlNodeListIsElroTix(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("isElroTix")
    End Function

    'pieceFunction
    Public Function GetXmlNodeListPieceFunction(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("pieceFunction")
    End Function

    'outfeedSequence
    Public Function GetXmlNodeListOutfeedSequence(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("outfeedSequence")
    End Function

    'outfeedCartID
    Public Function GetXmlNodeListOutfeedCartID(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("outfeedCartID")
    End Function

    'physicalCartID
    Public Function GetXmlNodeListPhysicalCartID(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("physicalCartID")
    End Function

    'bundleID
    Public Function GetXmlNodeListBundleID(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("bundleID")
    End Function

    'bundleOrder
    Public Function GetXmlNodeListBundleOrder(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("bundleOrder")
    End Function

    'sortOrder
    Public Function GetXmlNodeListSortOrder(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("sortOrder")
    End Function

    ''' <summary>
    ''' Returns True only when the first direct outfeedOptimization child maps through MatchDesc to
    ''' an entry whose Key differs from None's. A missing element, or text that MatchDesc does not
    ''' recognise, gives False.
    ''' </summary>
    Public Function XmlNodeHasOutfeedOptimization(ByVal node As XmlNode) As Boolean

        Dim outfeedOptimizationNodeList As XmlNodeList = GetXmlNodeListOutfeedOptimization(node)
        If outfeedOptimizationNodeList.Count > 0 Then
            ' Empty text is passed to MatchDesc unchanged. The PyramidByUnitsize default that
            ' GetCartKey applies does not apply here.
            Dim currentOutfeedOptimization As OutfeedOptimization = OutfeedOptimization.MatchDesc(outfeedOptimizationNodeList.Item(0).InnerText)
            If Not currentOutfeedOptimization Is Nothing Then
                If Not currentOutfeedOptimization.Key.Equals(OutfeedOptimization.None.Key) Then
                    Return True
                End If
            End If
        End If
        Return False

    End Function

    'productDetail
    Public Function GetXmlNodeListProductDetail(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("productDetail")
    End Function

    'productWidth
    Public Function GetXmlNodeListProductWidth(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("productWidth")
    End Function

    'productDepth
    Public Function GetXmlNodeListProductDepth(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("productDepth")
    End Function

    'lengthDetail
    Public Function GetXmlNodeListLengthDetail(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("lengthDetail")
    End Function

    'decimalLength
    Public Function GetXmlNodeListDecimalLength(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("decimalLength")
    End Function

    'lengthDescription
    Public Function GetXmlNodeListLengthDescription(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("lengthDescription")
    End Function

    'cuttingOperations
    Public Function GetXmlNodeListCuttingOperations(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("cuttingOperations")
    End Function

    'markingOperations
    Public Function GetXmlNodeListMarkingOperations(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("markingOperations")
    End Function

    'unitOfMeasurement
    Public Function GetXmlNodeListUOM(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("unitOfMeasurement")
    End Function

    'productID
    Public Function GetXmlNodeListProductID(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("productID")
    End Function

    'productDecription
    Public Function GetXmlNodeListProductDescription(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("productDescription")
    End Function

    'productQuantity
    Public Function GetXmlNodeListProductQuantity(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("productQuantity")
    End Function

    'leftEndCut
    Public Function GetXmlNodeListLeftEndCut(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("leftEndCut")
    End Function

    'rightEndCut
    Public Function GetXmlNodeListRightEndCut(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("rightEndCut")
    End Function

    'rectangularCut
    Public Function GetXmlNodeListRectangularCut(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("rectangularCut")
    End Function

    'roundCut
    Public Function GetXmlNodeListRoundCut(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("roundCut")
    End Function

    'ovalCut
    Public Function GetXmlNodeListOvalCut(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("ovalCut")
    End Function

    'bevelAngle
    Public Function GetXmlNodeListBevelAngle(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("bevelAngle")
    End Function

    'cutAngle
    Public Function GetXmlNodeListCutAngle(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("cutAngle")
    End Function

    'distanceFromTableSurface
    Public Function GetXmlNodeListDistanceFromTableSurface(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("distanceFromTableSurface")
    End Function

    'distanceFromFence
    Public Function GetXmlNodeListDistanceFromFence(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("distanceFromFence")
    End Function

    'accessoryLabel
    Public Function GetXmlNodeListAccessoryLabel(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("accessoryLabel")
    End Function

    'doubleMark
    Public Function GetXmlNodeListDoubleMark(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("doubleMark")
    End Function

    'holeLabel
    Public Function GetXmlNodeListHoleLabel(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("holeLabel")
    End Function

    'intersectLabel
    Public Function GetXmlNodeListIntersectLabel(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("intersectLabel")
    End Function

    'singleMark
    Public Function GetXmlNodeListSingleMark(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("singleMark")
    End Function

    'userMemberLabel
    Public Function GetXmlNodeListUserMemberLabel(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("userMemberLabel")
    End Function

    'plotMemberLabel
    Public Function GetXmlNodeListPlotMemberLabel(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("plotMemberLabel")
    End Function

    'altUserMemberLabel
    Public Function GetXmlNodeListAltUserMemberLabel(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("altUserMemberLabel")
    End Function

    'textForLabel
    Public Function GetXmlNodeListTextForLabel(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("textForLabel")
    End Function

    'textLabelLocation
    Public Function GetXmlNodeListTextLabelLocation(ByVal node As XmlNode) As XmlNodeList
        ' Despite the method name, this selects the lengthToMark children of node.
        Return node.SelectNodes("lengthToMark")
    End Function

    'boardSequence
    Public Function GetXmlNodeListBoardSequence(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("boardSequence")
    End Function

    'pieceWithinBoardSequence
    Public Function GetXmlNodeListPieceWithinBoardSequence(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("pieceWithinBoardSequence")
    End Function

    'pieceSequence
    Public Function GetXmlNodeListPieceSequence(ByVal node As XmlNode) As XmlNodeList
        Return node.SelectNodes("pieceSequence")
    End Function

    'Methods the return values from Xpath queries. 

    Private Function GetString(ByRef nodeIter As XPathNodeIterator, ByVal query As String) As String

        ' matchSelf False excludes the current node, and the empty namespace URI matches only
        ' unqualified elements. The first match in document order wins.
        Dim nodeIter2 As XPathNodeIterator = nodeIter.Current.SelectDescendants(query, "", False)

        ' Value is the concatenated text of the matched element and all its descendants.
        ' String.Empty is returned when nothing matched; an element that is present but empty also
        ' yields an empty string, so callers cannot tell those two cases apart.
        If nodeIter2.MoveNext Then Return nodeIter2.Current.Value Else Return String.Empty

    End Function

    Private Function GetDateTime(ByRef nodeIter As XPathNodeIterator, ByVal query As String) As DateTime

        Dim nodeIter2 As XPathNodeIterator = nodeIter.Current.SelectDescendants(query, "", False)

        ' CDate converts using the current culture. Text it cannot convert throws
        ' InvalidCastException, which is not caught here.
        If nodeIter2.MoveNext Then Return CDate(nodeIter2.Current.Value)

        ' A missing element is reported as DateTime.MinValue rather than as an exception.
        Return DateTime.MinValue

    End Function

    ''' <summary>
    ''' GetString runs twice, once for the emptiness check and once for the conversion, and each
    ''' call performs its own descendant search.
    ''' </summary>
    Private Function GetBoolean(ByRef nodeIter As XPathNodeIterator, ByVal query As String) As Boolean

        Try

            ' Is compares references. A missing element returns the String.Empty reference itself,
            ' so the check fails and the method returns False. An empty element's value may be a
            ' different reference, but then CBool("") throws and the Catch also returns False.
            If Not GetString(nodeIter, query) Is String.Empty Then

                ' CBool on a string accepts True or False in any letter case, as well as numeric
                ' text, where 0 gives False and any other number gives True. Anything else throws
                ' InvalidCastException, and the Catch turns that into False.
                Return CBool(GetString(nodeIter, query))

            End If
        Catch ex As Exception

            Return False

        End Try

        Return False
    End Function

    'Builds an XPath string literal that may contain quotes.
    Private Function XPathLiteral(ByVal value As String) As String

        ' Nothing becomes the empty literal, so a name query built with Nothing matches only empty
        ' names.
        If value Is Nothing Then Return "''"
        ' Single quotes are used when the value has none; for example, ab gives 'ab'.
        If Not value.Contains("'") Then Return "'" & value & "'"
        ' Double quotes are used when the value has apostrophes but no double quotes; for example,
        ' it's gives "it's".
        If Not value.Contains("""") Then Return """" & value & """"
        ' A value holding both quote kinds is split at each apostrophe and rejoined with concat,
        ' so a'b"c becomes concat('a', "'", 'b"c').
        Return "concat('" & value.Replace("'", "', ""'"", '") & "')"

    End Function

End Class
