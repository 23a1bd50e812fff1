' Writes blocking panels into the work-order XML. For each recipe result whose BlockingPanelNumber
' is positive, it clones the last material-list entry of the current work order once per panel.
' Each clone is rewritten as a square-cut blocking panel with the configured size and the result's
' stack count, appended to the material list and saved through WorkOrderToDB. Decorate fixes the
' work order from the iterator and resets the template. AddBlockingPanelToWorkOrderDataModel picks
' the template and loops, CreateMaterialListNodeForBP builds each entry, and AddBlockingPanelHoles
' can add a centred round cut. BlockingPanelNumber must already be set on the results before
' Decorate runs.
Imports System
Imports System.Xml
Imports System.Xml.XPath
Imports MimeRia.Infrastructure.JalriTo
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
''' <summary>
''' The constructor is private and GetInstance returns a new instance on every call, so
''' configuration is read again each time an instance is obtained.
''' </summary>
Public Class RecipeResultsAddBPToWorkOrderDataModel
       Inherits RecipeResultsDecoratorBase

	Public Const WorkStation As String = "CutStation"
       Private Const DISTANCE_FROM_FENCE As String = "0"
       Private Const DISTANCE_FROM_TABLE_SURFACE As String = "0"
       Private Const CUT_ANGLE As String = "90"
       Private Const BEVEL_ANGLE As String = "90"

       Private _WOF As WorkOrderFacade
	''' <summary>
	''' Panel length in millimetres, converted from blockingPanelConfig. It is written as the
	''' decimal length of every panel entry, and the hole position is half of it.
	''' </summary>
	Private blockingPanelSize As Double
	Private highWaterMark As Double
	''' <summary>
	''' The configured size text is kept as it is and written as each panel's length description,
	''' while blockingPanelSize holds the millimetre value.
	''' </summary>
	Private blockingPanelConfig As String

       Private Sub New()
		_WOF = WorkOrderFacade.GetInstance()
           blockingPanelConfig = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.BlockingPanelSize.Name).Value
           blockingPanelSize = BlockingPanelOptionUtil.ConvertSizeToMM(blockingPanelConfig)
           Dim highWaterMarkConfig As String = ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.BlockingPanelHighWaterMark.Name).Value
           highWaterMark = BlockingPanelOptionUtil.ConvertSizeToMM(highWaterMarkConfig)
       End Sub

       Public Shared Function GetInstance() As RecipeResultsAddBPToWorkOrderDataModel
           Return New RecipeResultsAddBPToWorkOrderDataModel
       End Function

	''' <summary>
	''' Returns the collection it received without changing any result; all output goes to the
	''' work-order XML and the database.
	''' </summary>
	Public Overloads Function Decorate(ByRef recipeResultsCollection As Microsoft.VisualBasic.Collection, ByVal WoIter As System.Xml.XPath.XPathNodeIterator) As Microsoft.VisualBasic.Collection
		pWOIter = WoIter
		' Clearing the template here makes the first qualifying result take a fresh one from the
		' current work order.
		pMLNodeCopiedFrom = Nothing
		If VerifyCanDecorate(recipeResultsCollection) Then
			For Each recipeResults As RecipeResults In recipeResultsCollection
				If recipeResults.BlockingPanelNumber > 0 Then
					' BlockingPanelNumber is how many entries are written and StackCnt is the
					' quantity on each. For example, 3 panels with StackCnt 4 give three entries,
					' each with quantity 4.
					AddBlockingPanelToWorkOrderDataModel(recipeResults.BlockingPanelNumber, recipeResults.StackCnt)
				End If
			Next
		End If
		Return recipeResultsCollection
	End Function

	Private Sub AddBlockingPanelToWorkOrderDataModel(ByVal times As Integer, ByVal quantity As Integer)
		pWONodelist = WorkOrderFacade.GetInstance.GetXmlNodeListWorkOrder()
		' CurrentPosition of an XPathNodeIterator counts from 1 and XmlNodeList.Item counts from
		' 0, hence the minus one.
		pWONode = pWONodelist.Item((pWOIter.CurrentPosition - 1))
		pMLNodeList = WorkOrderFacade.GetInstance.GetXmlNodeListMaterialListDetail(pWONode)
		' The template is read once per decorate call, so every panel written here is cloned
		' from the same entry.
		If pMLNodeCopiedFrom Is Nothing Then
			' The template is captured before any panel of this call is appended, so a later clone
			' never copies an earlier panel.
			pMLNodeCopiedFrom = pMLNodeList.Item(pMLNodeList.Count - 1)
		End If

		For pieces As Integer = 1 To times
			CreateMaterialListNodeForBP(quantity)
			' Pending dataset changes are committed after each entry, before the next clone is
			' made.
			WorkOrderFacade.GetInstance().XMLDataSet.dataSet.AcceptChanges()
		Next
	End Sub

	''' <summary>
	''' Builds one panel entry from the template. The clone is imported into XmlDataDoc so it can be
	''' appended to that document and located by the facade lookups below.
	''' </summary>
	Private Function CreateMaterialListNodeForBP(ByVal quantity As Integer) As System.Xml.XmlNode
		Dim newMLNode As System.Xml.XmlNode = Nothing
		Try
               newMLNode = Util.CloneXmlNode(pMLNodeCopiedFrom)
               newMLNode = _WOF.XMLDataSet.XmlDataDoc.ImportNode(newMLNode, True)
               Dim xnlDecimalLength As XmlNodeList = _WOF.GetXmlNodeListDecimalLength(_WOF.GetXmlNodeListLengthDetail(newMLNode).Item(0))
               Dim xnDecimalLength As XmlNode = xnlDecimalLength.Item(0)
               ' The Double is turned into text by Visual Basic's implicit conversion when it is
               ' assigned to InnerText.
               xnDecimalLength.InnerText = blockingPanelSize

               Dim xnlLengthdescription As XmlNodeList = _WOF.GetXmlNodeListLengthDescription(_WOF.GetXmlNodeListLengthDetail(newMLNode).Item(0))
	       Dim xnLengthdescription As XmlNode = xnlLengthdescription.Item(0)
              xnLengthdescription.InnerText = blockingPanelConfig


			Dim xnlPieceFunction As XmlNodeList = _WOF.GetXmlNodeListPieceFunction(newMLNode)
               Dim xnPieceFunction As XmlNode = xnlPieceFunction.Item(0)
               xnPieceFunction.InnerText = PieceFunctionTypes.BlockingPanel.Description()


               Dim xnlPlotLabel As XmlNodeList = _WOF.GetXmlNodeListPlotLabel(newMLNode)
               Dim xnPlotLabel As XmlNode = xnlPlotLabel.Item(0)
               ' The same label text is written to the entry's plot label and to the member
               ' label's marking text.
               xnPlotLabel.InnerText = BlockingPanelOptionUtil.GetBlockingPanelLabel()


               Dim xnlMemberPlotLabel As XmlNodeList = _WOF.GetXmlNodeListPlotMemberLabel(_WOF.GetXmlNodeListMarkingOperations(newMLNode).Item(0))
               Dim xnMemberPlotLabel As XmlNode = xnlMemberPlotLabel.Item(0)

               Dim xnlMarkingText As XmlNodeList = _WOF.GetXmlNodeListTextForLabel(xnMemberPlotLabel)
               Dim xnMarkingText As XmlNode = xnlMarkingText.Item(0)
               xnMarkingText.InnerText = BlockingPanelOptionUtil.GetBlockingPanelLabel()


               Dim xnlTextLabelLocation As XmlNodeList = _WOF.GetXmlNodeListTextLabelLocation(xnMemberPlotLabel)
               Dim xnTextLabelLocation As XmlNode = xnlTextLabelLocation.Item(0)
               xnTextLabelLocation.InnerText = BlockingPanelOptionUtil.GetBPRWPlotLabelPrintLocation()


               Dim xnlQuantity As XmlNodeList = _WOF.GetXmlNodeListProductQuantity(newMLNode)
               Dim xnQuantity As XmlNode = xnlQuantity.Item(0)
               xnQuantity.InnerText = quantity


               ' The end-cut nodes are held in variables before their parent is emptied below, so
               ' they can be reattached afterwards.
               Dim newMLNodeLeftCut As XmlNode = _WOF.GetXmlNodeListLeftEndCut(_WOF.GetXmlNodeListCuttingOperations(newMLNode).Item(0)).Item(0)
               Dim newMLNodeRightCut As XmlNode = _WOF.GetXmlNodeListRightEndCut(_WOF.GetXmlNodeListCuttingOperations(newMLNode).Item(0)).Item(0)

               ' Both ends become square cuts: 90-degree cut and bevel angles and zero offsets
               ' from the fence and the table surface.
               newMLNodeLeftCut.SelectSingleNode("./distanceFromFence").InnerText = DISTANCE_FROM_FENCE
               newMLNodeLeftCut.SelectSingleNode("./distanceFromTableSurface").InnerText = DISTANCE_FROM_TABLE_SURFACE
               newMLNodeLeftCut.SelectSingleNode("./cutAngle").InnerText = CUT_ANGLE
               newMLNodeLeftCut.SelectSingleNode("./bevelAngle").InnerText = BEVEL_ANGLE

               newMLNodeRightCut.SelectSingleNode("./distanceFromFence").InnerText = DISTANCE_FROM_FENCE
               newMLNodeRightCut.SelectSingleNode("./distanceFromTableSurface").InnerText = DISTANCE_FROM_TABLE_SURFACE
               newMLNodeRightCut.SelectSingleNode("./cutAngle").InnerText = CUT_ANGLE
               newMLNodeRightCut.SelectSingleNode("./bevelAngle").InnerText = BEVEL_ANGLE

               Dim newMarkingNode As XmlNode = _WOF.GetXmlNodeListMarkingOperations(newMLNode).Item(0)
               ' RemoveAll drops every child and attribute. Of the template's marking and cutting
               ' operations, only the member label and the two end cuts come back.
               newMarkingNode.RemoveAll()
               Dim newCutNode As XmlNode = _WOF.GetXmlNodeListCuttingOperations(newMLNode).Item(0)
               newCutNode.RemoveAll()
               ' With printing off, the detached member label is emptied and not reattached, so
               ' the marking node stays empty.
               If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.BlockingPanelPrintOnOff.Name).Value Then
                   newMarkingNode.AppendChild(xnMemberPlotLabel)
               Else
                   xnMemberPlotLabel.RemoveAll()
               End If
               newCutNode.AppendChild(newMLNodeLeftCut)
               newCutNode.AppendChild(newMLNodeRightCut)

               ' Holes are added only after the cutting node has been rebuilt, because RemoveAll
               ' would otherwise wipe them.
               AddBlockingPanelHoles(newCutNode)
               ' Appending under the parent of the first entry puts the panel at the end of the
               ' same material list.
               pMLNodeList.Item(0).ParentNode.AppendChild(newMLNode)
               Dim obj As New WorkOrderToDB
               obj.Uid = "work_order"
               obj.ProcessMLDetailNode(newMLNode, True)

		Catch ex As Exception
			Throw ex
		End Try
		Return newMLNode
	End Function

	''' <summary>
	''' Runs only when the holes option is on. The diameter comes from the configured
	''' feet-inch-sixteenths size, converted from inches to millimetres. The hole sits at half the
	''' entry's decimal length and half its product depth. For example, a 400 mm panel 240 deep gets
	''' a hole 200 along and 120 from the top.
	''' </summary>
	Private Sub AddBlockingPanelHoles(ByRef cutOpNode As System.Xml.XmlNode)
		If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.BlockingPanelHoles.Name).Value Then

               Dim roundCut As XmlNode = _WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "roundCut", Nothing)

               Dim holeDiameter As XmlNode = _WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "holeDiameter", Nothing)
               Dim distanceAlongTheJoist As XmlNode = _WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "distanceAlongTheJoist", Nothing)
               Dim distanceFromTopOfJoist As XmlNode = _WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "distanceFromTopOfJoist", Nothing)

               holeDiameter.InnerText = UnitConversion.GetInstance().Convert(StringDimenConvert.GetInstance.ParseFootInchSixteenthsToInches(ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.BlockingPanelHoleSize.Name).Value, UOM.inch.Description.ToString), UOM.inch.Description.ToString, UOM.millimeter.Description.ToString())
               ' The length is read back from the entry built above, which already holds
               ' blockingPanelSize.
               distanceAlongTheJoist.InnerText = CDbl(_WOF.GetXmlNodeListDecimalLength(_WOF.GetXmlNodeListLengthDetail(cutOpNode.ParentNode).Item(0)).Item(0).InnerText) / 2
               distanceFromTopOfJoist.InnerText = CDbl(_WOF.GetXmlNodeListProductDepth(_WOF.GetXmlNodeListProductDetail(cutOpNode.ParentNode).Item(0)).Item(0).InnerText) / 2

               roundCut.AppendChild(holeDiameter)
               roundCut.AppendChild(distanceAlongTheJoist)
               roundCut.AppendChild(distanceFromTopOfJoist)
               cutOpNode.AppendChild(roundCut)

		End If
	End Sub
End Class
