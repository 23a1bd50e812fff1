' Decorators that turn the leftover drop of cut recipes into extra pieces and record them in the
' work-order XML. RecipeResultsAddDropToRecipeResultsCollection keeps a usable drop as a new cut
' piece, numbered above every existing index, and flags the result Elrotix.
' RecipeResutsAddDropLenDecorator later finds those flags and clones a neighbouring material-list
' entry for each drop. RecipeResultsBlockingPanelDecorator instead fills a qualifying drop with as
' many blocking panels as fit and sets BlockingPanelNumber for
' RecipeResultsAddBPToWorkOrderDataModel to write out. Every GetInstance here builds a new
' instance. The first and third classes change the RecipeResults they are given.
Imports System
Imports System.Xml.XPath
Imports System.Xml
Imports MimeRia.Infrastructure.JalriTo
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

#Region " AddDropToRecipeResults Class "
''' <summary>
''' Loads waste length, saw kerf and minimum piece length at the start of each Decorate call, so
''' both overloads work with the values current at that moment.
''' </summary>
Public Class RecipeResultsAddDropToRecipeResultsCollection
       Inherits RecipeResultsDecoratorBase
       Private _WOF As WorkOrderFacade
	Private wasteLen As Double
	Private kerf As Double
	Private minLength As Double

       Private Sub New()
           _WOF = WorkOrderFacade.GetInstance()
	End Sub

	Public Shared Function GetInstance() As RecipeResultsAddDropToRecipeResultsCollection
           Return New RecipeResultsAddDropToRecipeResultsCollection
       End Function

       Public Overloads Function Decorate(ByRef recipeResultsCollection As Microsoft.VisualBasic.Collection, ByVal WoIter As System.Xml.XPath.XPathNodeIterator) As Microsoft.VisualBasic.Collection
           ' Leaves the collection untouched when it cannot be decorated or the work order is not
           ' cuttable.
           If Not VerifyCanDecorate(recipeResultsCollection) OrElse Not _WOF.WOIsCuttable(WoIter) Then Return recipeResultsCollection
           ' New drop pieces are numbered after the highest product index in the whole collection,
           ' so a new number cannot match any existing one.
           Dim highestIndex As Integer = GetMaxIndex(recipeResultsCollection)

           wasteLen = BlockingPanelOptionUtil.GetWasteLength()
           kerf = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.HundeggerSawKerf.Name).Value)

           'the min length required for each piece
           minLength = UnitConversion.GetInstance().Convert(CDbl(ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.GuaranteedMinimumLengthInches.Name).Value), UOM.inch.Description.ToString, UOM.millimeter.Description.ToString)

           For Each recipeResults As RecipeResults In recipeResultsCollection
               ' Only optimized results with a positive drop and no recorded waste are handled. A
               ' handled drop ends with DropLen 0 or WasteLen set, so a second pass skips it.
               If recipeResults.Optimized AndAlso recipeResults.DropLen > 0 AndAlso recipeResults.WasteLen = 0 Then
                   ' Example with kerf 5 and waste length 300: a 500 drop leaves 495 after the cut
                   ' and becomes a piece, while a 300 drop leaves 295 and is booked entirely as
                   ' waste.
                   If IsDropGreaterThanKerf(recipeResults.DropLen) Then
                       highestIndex = highestIndex + 1
                       AddDropsToRecipeResultsCollection(recipeResults, highestIndex)
                   Else
                       recipeResults.WasteLen = recipeResults.DropLen
                   End If
               End If
           Next
           Return recipeResultsCollection
       End Function

       ''' <summary>
       ''' Single-result form. The caller passes the last used index, and a kept drop gets nextIndex
       ''' + 1. Unlike the collection form, it checks neither VerifyCanDecorate nor whether the work
       ''' order is cuttable.
       ''' </summary>
       Public Overloads Sub Decorate(ByRef recipeResult As RecipeResults, ByVal WoIter As System.Xml.XPath.XPathNodeIterator, ByVal nextIndex As Integer)
           Dim highestIndex As Integer
           highestIndex = nextIndex


           wasteLen = BlockingPanelOptionUtil.GetWasteLength()
           kerf = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.HundeggerSawKerf.Name).Value)

           'the min length required for each piece
           minLength = UnitConversion.GetInstance().Convert(CDbl(ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.GuaranteedMinimumLengthInches.Name).Value), UOM.inch.Description.ToString, UOM.millimeter.Description.ToString)

           If recipeResult.Optimized AndAlso recipeResult.DropLen > 0 AndAlso recipeResult.WasteLen = 0 Then
               If IsDropGreaterThanKerf(recipeResult.DropLen) Then
                   highestIndex = highestIndex + 1
                   AddDropsToRecipeResultsCollection(recipeResult, highestIndex)
               Else
                   recipeResult.WasteLen = recipeResult.DropLen
               End If
           End If
       End Sub


       ''' <summary>
       ''' Charges one kerf for the cut that separates the drop, then adds the remaining drop as a
       ''' single cut piece numbered dropIndex. For example, DropLen 500 with kerf 5 adds a 495
       ''' piece and raises TotalKerf by 5.
       ''' </summary>
       Private Sub AddDropsToRecipeResultsCollection(ByVal recipeResults As RecipeResults, ByVal dropIndex As Integer)

		Dim virtualPiceLens As ArrayList = New ArrayList
		Dim indexs As ArrayList = New ArrayList

		recipeResults.TotalKerf += kerf
		recipeResults.DropLen -= kerf

		virtualPiceLens.Add(recipeResults.DropLen)
		indexs.Add(dropIndex)

		' The last AddCutPieces argument is True only when the drop location is not the front and
		' the drop is longer than the guaranteed minimum in millimetres.
		If ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.DropLocationFront.Name).Value Then
			recipeResults.AddCutPieces(virtualPiceLens.ToArray(), indexs.ToArray(), False)
		Else
			If recipeResults.DropLen > minLength Then
				recipeResults.AddCutPieces(virtualPiceLens.ToArray(), indexs.ToArray(), True)
			Else
				recipeResults.AddCutPieces(virtualPiceLens.ToArray(), indexs.ToArray(), False)
			End If
		End If
		' Elrotix marks the result for RecipeResutsAddDropLenDecorator. Zeroing DropLen stops
		' this result from being converted again.
		recipeResults.Elrotix = True
		' DropProdIx is reset together with DropLen once the drop has become its own piece.
		recipeResults.DropProdIx = 0
		recipeResults.DropLen = 0
	End Sub
	''' <summary>
	''' Returns the largest value from GetProdIx over all results. It returns 0 for an empty
	''' collection or when no index is positive.
	''' </summary>
	Private Function GetMaxIndex(ByVal recipeResultsCollection As Microsoft.VisualBasic.Collection) As Integer
		Dim iMax As Integer = 0
           For Each rs As RecipeResults In recipeResultsCollection
               Dim indexes() As Integer = rs.GetProdIx()
               For j As Integer = 0 To indexes.Length - 1
                   If iMax < indexes(j) Then
                       iMax = indexes(j)
                   End If
               Next
           Next
		Return iMax
	End Function

	''' <summary>
	''' True when the drop, minus one kerf, still reaches the waste length; equality counts as
	''' usable. Decorate loads both values before calling this.
	''' </summary>
	Private Function IsDropGreaterThanKerf(ByVal drop As Double) As Boolean
		If drop - kerf < (wasteLen) Then
			Return False
		Else
			Return True
		End If
	End Function
End Class
#End Region
'Add BlockingPanelto Material List	
Public Class RecipeResultsBlockingPanelDecorator
	Inherits RecipeResultsDecoratorBase

       ''' <summary>
       ''' blockingPanelSize, highWaterMark and minRequiredLen are converted to millimetres. sawKerf
       ''' and wasteLen are taken from configuration as stored.
       ''' </summary>
       Private blockingPanelSize As Double
       Private highWaterMark As Double
       ''' <summary>
       ''' A result qualifies only if at least one of its pieces is longer than this.
       ''' </summary>
       Private minRequiredLen As Double
       Private sawKerf As Double
       ''' <summary>
       ''' Lower bound for a drop that can take blocking panels; highWaterMark is the exclusive
       ''' upper bound.
       ''' </summary>
       Private wasteLen As Double
       Private blockingPanelConfig As String
       Private _WOF As WorkOrderFacade

	Private Sub New()
           _WOF = WorkOrderFacade.GetInstance()
           'fetch the blocking panel size
           blockingPanelConfig = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.BlockingPanelSize.Name).Value
           blockingPanelSize = BlockingPanelOptionUtil.ConvertSizeToMM(blockingPanelConfig)
           'fetch the high water mark
           highWaterMark = BlockingPanelOptionUtil.ConvertSizeToMM(ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.BlockingPanelHighWaterMark.Name).Value)

           'this is the min len that each piece should have to qualify for a blocking panel
           minRequiredLen = UnitConversion.GetInstance().Convert(CDbl(ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.GuaranteedMinimumLengthInches.Name).Value), UOM.inch.Description.ToString, UOM.millimeter.Description.ToString)

           sawKerf = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.HundeggerSawKerf.Name).Value)
           'Get the waste length from the configuration
           wasteLen = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.WasteLength.Name).Value)
       End Sub

	Public Shared Function GetInstance() As RecipeResultsBlockingPanelDecorator
		Return New RecipeResultsBlockingPanelDecorator
	End Function


	Public Overloads Function Decorate(ByRef recipeResultsCollection As Microsoft.VisualBasic.Collection, ByVal WoIter As System.Xml.XPath.XPathNodeIterator) As Microsoft.VisualBasic.Collection

           ' Runs only when BlockingPanelConfiguration reports that blocking panels were created;
           ' otherwise the collection comes back unchanged.
           If BlockingPanelConfiguration.GetInstance.BlockingPanelCreated AndAlso VerifyCanDecorate(recipeResultsCollection) Then
               pWOIter = WoIter
               ' Numbering starts from GetLastMLNodeIndex, and each panel takes the next number in
               ' turn.
               Dim highestIndex As Integer = GetLastMLNodeIndex(WoIter)
               For Each recipeResults As RecipeResults In recipeResultsCollection
                   If Me.GetPieceInfo(recipeResults) Then
                       ' GetBlockingPanelPieces also shortens DropLen and grows ComboLen and
                       ' TotalKerf, so it must run exactly once per result.
                       Dim BPpieces As Integer = GetBlockingPanelPieces(recipeResults)
                       Dim virtualPiceLens As ArrayList = New ArrayList
                       Dim indexs As ArrayList = New ArrayList
                       For index As Integer = 0 To BPpieces - 1
                           virtualPiceLens.Add(blockingPanelSize)
                           highestIndex = highestIndex + 1
                           indexs.Add(highestIndex)
                       Next
                       ' RecipeResultsAddBPToWorkOrderDataModel later reads BlockingPanelNumber to
                       ' decide how many panel entries to write.
                       recipeResults.BlockingPanelNumber = BPpieces
                       recipeResults.DropProdIx = 0
                       ' All panels go in one call with the flag False. If no panel fits, the
                       ' arrays are empty and BlockingPanelNumber is 0.
                       recipeResults.AddCutPieces(virtualPiceLens.ToArray(), indexs.ToArray, False)
                   End If
               Next
           End If
		Return recipeResultsCollection
	End Function

       ''' <summary>
       ''' Single-result form: panels are numbered from nextIndex + 1. The material list is loaded
       ''' first because GetPieceInfo(Integer) reads pMLNodeList. Neither BlockingPanelCreated nor
       ''' VerifyCanDecorate is checked here.
       ''' </summary>
       Public Overloads Sub Decorate(ByRef recipeResult As RecipeResults, ByVal WOIter As System.Xml.XPath.XPathNodeIterator, ByVal nextIndex As Integer)
           Dim highestIndex As Integer
           highestIndex = nextIndex
           pWOIter = WOIter
           GetMLNodeData()
           If Me.GetPieceInfo(recipeResult) Then
               Dim BPpieces As Integer = GetBlockingPanelPieces(recipeResult)
               Dim virtualPiceLens As ArrayList = New ArrayList
               Dim indexs As ArrayList = New ArrayList
               For index As Integer = 0 To BPpieces - 1
                   virtualPiceLens.Add(blockingPanelSize)
                   highestIndex = highestIndex + 1
                   indexs.Add(highestIndex)
               Next
               recipeResult.BlockingPanelNumber = BPpieces
               recipeResult.DropProdIx = 0
               recipeResult.AddCutPieces(virtualPiceLens.ToArray(), indexs.ToArray, False)
           End If
       End Sub
       Private Sub GetMLNodeData()
           pWONodelist = WorkOrderFacade.GetInstance.GetXmlNodeListWorkOrder()
           ' The iterator position counts from 1 and the node list from 0.
           pWONode = pWONodelist.Item((pWOIter.CurrentPosition - 1))
           pMLNodeList = WorkOrderFacade.GetInstance.GetXmlNodeListMaterialListDetail(pWONode)
       End Sub
       ''' <summary>
       ''' Cuts panels off the drop while more than one panel plus kerf remains. With DropLen 1000,
       ''' panel 300 and kerf 5, three panels fit (1000 to 695 to 390 to 85). That leaves DropLen
       ''' 85, adds 900 to ComboLen and adds 15 to TotalKerf.
       ''' </summary>
       Private Function GetBlockingPanelPieces(ByVal rs As RecipeResults) As Integer
           Dim bpNum As Integer
           ' The test is strictly above Double.Epsilon, so a remainder exactly equal to panel plus
           ' kerf does not yield another panel.
           While (rs.DropLen - blockingPanelSize - sawKerf) > Double.Epsilon
               rs.DropLen = rs.DropLen - blockingPanelSize - sawKerf
               rs.ComboLen = rs.ComboLen + blockingPanelSize
               bpNum += 1
           End While
           rs.TotalKerf += bpNum * sawKerf
           Return bpNum
       End Function
       'checking if the length of the piece is more than the Minimum Required Length
       Private Function IsPieceLengthGreaterThanMRL(ByVal rs As RecipeResults) As Boolean
           Dim pieceLength As Double
           ' One piece above the minimum is enough; an empty length list gives False.
           For Each pieceLength In rs.GetLengths()
               If (pieceLength - minRequiredLen) > Double.Epsilon Then Return True
           Next
           Return False
       End Function
       ''' <summary>
       ''' When the result qualifies, the product index at position DropProdIx picks the
       ''' material-list entry whose product is checked.
       ''' </summary>
       Private Function GetPieceInfo(ByVal rs As RecipeResults) As Boolean
           If Me.IsPieceQualifiedForBlockingPanel(rs) Then
               Dim indexes() As Integer = rs.GetProdIx()
               Return Me.GetPieceInfo(indexes(rs.DropProdIx))
           End If
           Return False
       End Function
       Private Function IsPieceQualifiedForBlockingPanel(ByVal rs As RecipeResults) As Boolean
           ' The drop must satisfy wasteLen <= DropLen < highWaterMark. With waste 300 and mark
           ' 600, drops of 300 and 599 qualify but 600 does not.
           If IsPieceLengthGreaterThanMRL(rs) AndAlso (rs.DropLen >= wasteLen And rs.DropLen < highWaterMark) Then Return True
           Return False
       End Function
       ''' <summary>
       ''' Product indexes are 1-based positions in pMLNodeList, hence index - 1. As a side effect,
       ''' the entry is stored in pMLNodeCopiedFrom.
       ''' </summary>
       Private Function GetPieceInfo(ByVal index As Integer) As Boolean
           pMLNodeCopiedFrom = pMLNodeList.Item(index - 1)
           Dim productId As String = pMLNodeCopiedFrom.SelectNodes("./productDetail/productID").Item(0).InnerText '/XDROP/Day0/Mem6 etc..
           If BlockingPanelConfiguration.GetInstance.Contains(productId) Then Return True
           Return False
       End Function

   End Class
''' <summary>
''' For every result flagged Elrotix, writes a material-list entry for the drop, cloned from a
''' neighbouring product's entry, and saves it to the database.
''' </summary>
Public Class RecipeResutsAddDropLenDecorator
       Inherits RecipeResultsDecoratorBase

       Private _WOF As WorkOrderFacade
#Region "Constants"
	''' <summary>
	''' These are the same square-cut values that blocking-panel entries receive.
	''' </summary>
	Private Const CUT_ANGLE As String = "90"
	Private Const BEVEL_ANGLE As String = "90"
	Private Const DISTANCE_FROM_FENCE As String = "0"
	Private Const DISTANCE_FROM_TABLE_SURFACE As String = "0"
#End Region
	Private Sub New()
           _WOF = WorkOrderFacade.GetInstance()
	End Sub
	Public Shared Function GetInstance() As RecipeResutsAddDropLenDecorator
           Return New RecipeResutsAddDropLenDecorator
       End Function
	Public Overloads Function Decorate(ByRef recipeResultsCollection As Microsoft.VisualBasic.Collection, ByVal WoIter As System.Xml.XPath.XPathNodeIterator) As Microsoft.VisualBasic.Collection
		' Only results that RecipeResultsAddDropToRecipeResultsCollection flagged Elrotix are
		' written, so that decorator has to run first for anything to be added.
		If VerifyCanDecorate(recipeResultsCollection) AndAlso _WOF.WOIsCuttable(WoIter) Then
			For Each recipeResults As RecipeResults In recipeResultsCollection
				If recipeResults.Elrotix Then
					AddDropsToWorkOrder(recipeResults, WoIter)
				End If
			Next
		End If
		Return recipeResultsCollection
	End Function
       ' Used to duplicate the Material List Node for the Hundegger drop
       ' Updates the elements for length and quantity and appends node to
       ' Material List
       Private Function AddDropsToWorkOrder(ByVal recipeResults As RecipeResults, ByVal WoIter As System.Xml.XPath.XPathNodeIterator) As Boolean
           ' isDropAdded becomes True only after the entry is appended. A failure surfaces as an
           ' exception, not as a False result.
           Dim isDropAdded As Boolean = False

           Dim xNewCutting As XmlNode
           Dim xnLengthDecimal As XmlNode
           Dim xnLengthDescription As XmlNode
           Dim xnIsElroTix As XmlNode

           Dim xnlPieceFunction As XmlNodeList
           Dim xnPieceFunction As XmlNode

           Dim xnlMemberPlotLabel As XmlNodeList
           Dim xnMemberPlotLabel As XmlNode

           Dim xnlPlotLabel As XmlNodeList
           Dim xnPlotLabel As XmlNode

           Dim xnlTextLabelLocation As XmlNodeList
           Dim xnTextLabelLocation As XmlNode

           Dim xnlQuantity As XmlNodeList
           Dim xnQuantity As XmlNode

           Dim xnlMarkingText As XmlNodeList
           Dim xnMarkingText As XmlNode

           Dim xnlLengthdescription As XmlNodeList


           Dim xnlWorkOrder As XmlNodeList = _WOF.GetXmlNodeListWorkOrder()
           ' The iterator position counts from 1 and the node list from 0.
           Dim xnWorkOrder As XmlNode = xnlWorkOrder.Item(WoIter.CurrentPosition - 1)
           Dim xnlMaterialListDetail As XmlNodeList = _WOF.GetXmlNodeListMaterialListDetail(xnWorkOrder)

           ' The template is a neighbouring product's entry chosen by GetCutPiecesIndex. Its
           ' 1-based index is turned into a list position.
           Dim xnMaterialListDetail As XmlNode = xnlMaterialListDetail.Item(GetCutPiecesIndex(recipeResults) - 1)

           Dim newMaterialListDetail As XmlNode = Util.CloneXmlNode(xnMaterialListDetail)
           newMaterialListDetail = _WOF.XMLDataSet.XmlDataDoc.ImportNode(newMaterialListDetail, True)

           'Change Length
           Dim xnlLengthDecimal As XmlNodeList = _WOF.GetXmlNodeListDecimalLength(_WOF.GetXmlNodeListLengthDetail(newMaterialListDetail).Item(0))
           xnLengthDecimal = xnlLengthDecimal.Item(0)

           ' The drop length is converted from the recipe unit to millimetres. The description,
           ' plot label and member label below all derive from this text, so it has to be set
           ' first.
           xnLengthDecimal.InnerText = UnitConversion.GetInstance().Convert(GetDropLength(recipeResults), RecipeBase.RECIPE_UOM, Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Description.ToString)
           xnlLengthdescription = _WOF.GetXmlNodeListLengthDescription(_WOF.GetXmlNodeListLengthDetail(newMaterialListDetail).Item(0))
           xnLengthdescription = xnlLengthdescription.Item(0)

           xnLengthdescription.InnerText = BlockingPanelOptionUtil.GetActualFeetLength(xnLengthDecimal.InnerText)

           'Change product function to Elrotix
           'Change PlotLabel
           ' Change Production quantity
           xnlPieceFunction = _WOF.GetXmlNodeListPieceFunction(newMaterialListDetail)
           xnPieceFunction = xnlPieceFunction.Item(0)
           xnPieceFunction.InnerText = PieceFunctionTypes.Elrotix.Description

           xnlPlotLabel = _WOF.GetXmlNodeListPlotLabel(newMaterialListDetail)
           xnPlotLabel = xnlPlotLabel.Item(0)
           xnPlotLabel.InnerText = BlockingPanelOptionUtil.GetElrotixPlotLabel(xnLengthDecimal.InnerText)

           xnlMemberPlotLabel = _WOF.GetXmlNodeListPlotMemberLabel(_WOF.GetXmlNodeListMarkingOperations(newMaterialListDetail).Item(0))
           xnMemberPlotLabel = xnlMemberPlotLabel.Item(0)

           xnlMarkingText = _WOF.GetXmlNodeListTextForLabel(xnMemberPlotLabel)
           xnMarkingText = xnlMarkingText.Item(0)
           xnMarkingText.InnerText = BlockingPanelOptionUtil.GetElrotixMemberLabel(xnLengthDecimal.InnerText)


           xnlTextLabelLocation = _WOF.GetXmlNodeListTextLabelLocation(xnMemberPlotLabel)
           xnTextLabelLocation = xnlTextLabelLocation.Item(0)
           xnTextLabelLocation.InnerText = BlockingPanelOptionUtil.GetBPRWPlotLabelPrintLocation()

           xnlQuantity = _WOF.GetXmlNodeListProductQuantity(newMaterialListDetail)
           xnQuantity = xnlQuantity.Item(0)
           ' The entry quantity is the result's StackCnt.
           xnQuantity.InnerText = recipeResults.StackCnt

           ' Get the left and right cut nodes of new material list node
           Dim newMLNodeLeftCut As XmlNode = _WOF.GetXmlNodeListLeftEndCut(_WOF.GetXmlNodeListCuttingOperations(newMaterialListDetail).Item(0)).Item(0)
           Dim newMLNodeRightCut As XmlNode = _WOF.GetXmlNodeListRightEndCut(_WOF.GetXmlNodeListCuttingOperations(newMaterialListDetail).Item(0)).Item(0)

           ' Set the left and right cut elements for new material list node
           newMLNodeLeftCut.SelectSingleNode("./distanceFromFence").InnerText = DISTANCE_FROM_FENCE
           newMLNodeLeftCut.SelectSingleNode("./distanceFromTableSurface").InnerText = DISTANCE_FROM_TABLE_SURFACE
           newMLNodeLeftCut.SelectSingleNode("./cutAngle").InnerText = CUT_ANGLE
           newMLNodeLeftCut.SelectSingleNode("./bevelAngle").InnerText = BEVEL_ANGLE

           newMLNodeRightCut.SelectSingleNode("./distanceFromFence").InnerText = DISTANCE_FROM_FENCE
           newMLNodeRightCut.SelectSingleNode("./distanceFromTableSurface").InnerText = DISTANCE_FROM_TABLE_SURFACE
           newMLNodeRightCut.SelectSingleNode("./cutAngle").InnerText = CUT_ANGLE
           newMLNodeRightCut.SelectSingleNode("./bevelAngle").InnerText = BEVEL_ANGLE

           Dim newMarkingNode As XmlNode = _WOF.GetXmlNodeListMarkingOperations(newMaterialListDetail).Item(0)
           ' RemoveAll clears the copied operations. Only the member label, when printing is on,
           ' and the two square end cuts are put back.
           newMarkingNode.RemoveAll()
           Dim newCutNode As XmlNode = _WOF.GetXmlNodeListCuttingOperations(newMaterialListDetail).Item(0)
           newCutNode.RemoveAll()
           ' Printing of drops follows DropPrintOnOff, which is separate from the blocking-panel
           ' print option.
           If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.DropPrintOnOff.Name).Value Then
               newMarkingNode.AppendChild(xnMemberPlotLabel)
           Else
               xnMemberPlotLabel.RemoveAll()
           End If
           newCutNode.AppendChild(newMLNodeLeftCut)
           newCutNode.AppendChild(newMLNodeRightCut)


           'INSERT BEFORE THE COMMENT NODE OR CUTTING NODE
           xNewCutting = _WOF.GetXmlNodeListComment(newMaterialListDetail).Item(0)
           ' Falls back to the cutting node when the entry has no comment, so isElroTix is
           ' inserted before one of the two.
           If xNewCutting Is Nothing Then
               xNewCutting = _WOF.GetXmlNodeListCuttingOperations(newMaterialListDetail).Item(0)
           End If

           xnIsElroTix = _WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "isElroTix", Nothing)
           ' Written as lowercase "true".
           xnIsElroTix.InnerText = Boolean.TrueString.ToLower
           newMaterialListDetail.InsertBefore(xnIsElroTix, xNewCutting)

           ' Appended at the end of the same material list, then saved and the dataset changes
           ' committed.
           xnlMaterialListDetail.Item(0).ParentNode.AppendChild(newMaterialListDetail)
           isDropAdded = True
           Dim obj As New WorkOrderToDB
           obj.Uid = "work_order"
           obj.ProcessMLDetailNode(newMaterialListDetail, True)
           Me._WOF.XMLDataSet.dataSet.AcceptChanges()
           Return isDropAdded
       End Function
       ''' <summary>
       ''' Returns the index next to the highest one. For {3, 7, 12} the highest is at position 2,
       ''' so 7 is returned; for {12, 3} it is at position 0, so 3 is returned. The drop added by
       ''' RecipeResultsAddDropToRecipeResultsCollection was numbered above the collection's highest
       ''' index, so this skips over it.
       ''' </summary>
       Private Function GetCutPiecesIndex(ByVal rs As RecipeResults) As Integer
           Dim maxCPIndex As Integer = -1
           Dim max As Integer = 0
           Dim index As Integer = -1
           Dim indexes() As Integer = rs.GetProdIx()
           For j As Integer = 0 To indexes.Length - 1
               If max < indexes(j) Then
                   max = indexes(j)
                   index = j
               End If
           Next
           ' index stays -1 only when no index is positive, and then the last index is used.
           If index = -1 Then
               maxCPIndex = indexes(indexes.Length - 1)
           ElseIf index = 0 Then
               ' When the highest index comes first, the one after it is used; this needs at least
               ' two indexes.
               maxCPIndex = indexes(1)
           Else
               maxCPIndex = indexes(index - 1)
           End If
           Return maxCPIndex
       End Function
	''' <summary>
	''' Returns the length at the same position as the highest product index, pairing GetLengths
	''' with GetProdIx by position. If no index is positive, the first length is returned.
	''' </summary>
	Private Function GetDropLength(ByVal rs As RecipeResults) As Double
		Dim max As Integer = 0
		Dim index As Integer = 0
		Dim indexes() As Integer = rs.GetProdIx()
		For j As Integer = 0 To indexes.Length - 1
			If max < indexes(j) Then
				max = indexes(j)
				index = j
			End If
		Next

		Dim lengths() As Double = rs.GetLengths()
		Return lengths(index)

	End Function
   End Class
