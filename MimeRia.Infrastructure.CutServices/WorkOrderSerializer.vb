' Builds work order XML documents for scheduling. ToScheduleWorkOrder owns one XMLDataSet created
' from the hard-coded template. It adds a workOrder element with name, timestamps and status, then
' copies material list nodes under it. ToScheduleWorkOrders keeps one such order per pair of
' cuttable flag and product ID, merging later material lists into the existing order. It can also
' number all orders and set their production time.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Collections
Imports System.Xml
Imports MimeRia.Infrastructure.Library

#Region "ToScheduleWorkOrder"

Public Class ToScheduleWorkOrder
	Public isCuttable As Boolean
	Public productID As String
	Public JobID As String
	Public dataSet As XMLDataSet
	Const NAME_NODE As String = "//name"

	''' <summary>
	''' Set to the document's last child after the workOrder element is appended there, so
	''' _refNode.LastChild is that workOrder as long as nothing is appended to _refNode afterwards.
	''' </summary>
	Private _refNode As XmlNode

#Region "Boilerplate"
	Public Shared Function GetInstance() As ToScheduleWorkOrder
		Return New ToScheduleWorkOrder
	End Function

	Private Sub New()

	End Sub
#End Region

	''' <summary>
	''' Must run before CreateWorkOrderSkeleton, which builds into the dataSet made here.
	''' </summary>
	Public Sub Init(ByRef isCuttable As Boolean, ByVal productID As String)
		Me.isCuttable = isCuttable
		Me.productID = productID
		dataSet = New XMLDataSet()
	End Sub

	Public Sub CreateWorkOrderSkeleton(ByVal name As String)
		Dim newNode As XmlNode

		Dim aWorkOrderModelTemplate As New WorkOrderDataModelHardCodedTemplate(AppConfig.GetInstance.XmlFilenames)
		aWorkOrderModelTemplate.Build(dataSet) 'get a new one
		newNode = dataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "workOrder", Nothing)
		dataSet.XmlDataDoc.LastChild.AppendChild(newNode)    'append to data node
		_refNode = dataSet.XmlDataDoc.LastChild 'refNode will point to the last work order added

		newNode = dataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "name", Nothing)
		newNode.InnerText = name
		_refNode.LastChild.AppendChild(newNode)

		''//creationDateTime
		newNode = dataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "creationDateTime", Nothing)
		' Local date and time in yyyy-MM-ddTHH:mm:ss form with no offset. The production time
		' below starts from the same clock and can be replaced by SetProductionDateTime.
		newNode.InnerText = Format$(Today, "yyyy-MM-dd") + "T" + Format$(TimeOfDay, "HH:mm:ss")
		_refNode.LastChild.AppendChild(newNode)

		''//productionDateTime
		newNode = dataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "productionDateTime", Nothing)
		newNode.InnerText = Format$(Today, "yyyy-MM-dd") + "T" + Format$(TimeOfDay, "HH:mm:ss")
		_refNode.LastChild.AppendChild(newNode)

		''//status
		newNode = dataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "status", Nothing)
		newNode.InnerText = "active"
		_refNode.LastChild.AppendChild(newNode)
	End Sub

	Public Sub AppendMaterialListNodes(ByRef nodeList As XmlNodeList)
		Dim newNode As XmlNode
		For Each mldNode As XmlNode In nodeList
			newNode = dataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, mldNode.Name, Nothing)
			_refNode.LastChild.AppendChild(newNode)    'append to data node
			' Passes the workOrder as the place to copy into, since its last child is the element
			' just added.
			AddMaterialListDetailNode(_refNode.LastChild, mldNode, dataSet.XmlDataDoc)
		Next
	End Sub

	Public Function Name() As String
		Dim name_xtxt As String = NAME_NODE
		Dim aNodeList As XmlNodeList

		aNodeList = dataSet.XmlDataDoc.SelectNodes(name_xtxt)
		' Returns the first name element anywhere in the document, and with none, Item(0) is
		' Nothing and InnerText throws.
		Return aNodeList.Item(0).InnerText

	End Function
	Public Sub RemoveOldFileNumber()
		Dim node As XmlNode
		Dim aNodeList As XmlNodeList
		Dim removeLength As Integer

		aNodeList = dataSet.XmlDataDoc.SelectNodes(NAME_NODE)
		For Each node In aNodeList
			If node.InnerText.StartsWith("WO-", StringComparison.Ordinal) Then
				' Removes WO- plus FileNumberLength digits, so with a length of 5, WO-00042Saw
				' becomes Saw. Names shorter than that are left as they are.
				removeLength = 3 + CInt(AppConfig.GetInstance.WorkOrder.Item("FileNumberLength"))
				If node.InnerText.Length >= removeLength Then
					node.InnerText = node.InnerText.Remove(0, removeLength)
				End If
			End If
		Next
	End Sub
	Public Sub AppendFileNumber(ByVal filenum As String)
		Dim node As XmlNode
		Dim aNodeList As XmlNodeList

		aNodeList = dataSet.XmlDataDoc.SelectNodes(NAME_NODE)
		For Each node In aNodeList
			' Applies to every name element in the document, including any copied from material
			' lists.
			node.InnerText = "WO-" + filenum + node.InnerText
		Next
	End Sub

	Public Sub SetProductionDateTime(ByVal productionDateTime As String)
		Dim node As XmlNode
		Dim aNodeList As XmlNodeList
		Dim PRODUCTION_DATE_TIME_NODE As String = "//productionDateTime"

		aNodeList = dataSet.XmlDataDoc.SelectNodes(PRODUCTION_DATE_TIME_NODE)
		For Each node In aNodeList
			node.InnerText = productionDateTime
		Next
	End Sub

	''//-----------------------------------------------------
	''//AddMaterialListDetailNode
	''//  description: this procedure recurses thru the xmlDataDoc
	''//  and adds necessary nodes.
	''//-----------------------------------------------------
	Private Sub AddMaterialListDetailNode(ByRef parentNode As XmlNode, ByRef mldNode As XmlNode, ByRef newXMLDataDocument As XmlDataDocument)
		Dim i As Integer
		Dim childNode, newNode As XmlNode
		' The parent argument is one level up. Each copy goes under parentNode.LastChild, and the
		' recursion passes that node so the next level lands under the copy just appended.
		For i = 0 To mldNode.ChildNodes.Count - 1
			childNode = mldNode.ChildNodes(i)
			''//if we have another node that is an element
			''//then add it to the parent node and recall
			''//this function.
			If childNode.NodeType = XmlNodeType.Element Then
				newNode = newXMLDataDocument.CreateNode(XmlNodeType.Element, childNode.Name, Nothing)
				If childNode.InnerText = Nothing Then
					newNode.InnerText = vbNullString
				End If
			Else
				newNode = newXMLDataDocument.CreateNode(XmlNodeType.Text, childNode.Name, Nothing)
				newNode.InnerText = childNode.InnerText
			End If
			parentNode.LastChild.AppendChild(newNode)
			If childNode.ChildNodes.Count > 0 Then
				AddMaterialListDetailNode(parentNode.LastChild, childNode, newXMLDataDocument)
			End If
		Next
	End Sub
End Class
#End Region

#Region "ToScheduleWorkOrders"
Public Class ToScheduleWorkOrders
	Private _workOrders As ArrayList
	Private _fileNumber As Integer
	Private _formatFileNumberString As String

#Region " BoilerPlate"

	Public Shared Function GetInstance() As ToScheduleWorkOrders
		Return New ToScheduleWorkOrders()
	End Function

	Private Sub New()
		_workOrders = New ArrayList()
	End Sub
#End Region

	Public Sub Add(ByRef isCuttable As Boolean, ByVal productID As String, ByVal name As String, ByRef nodeList As XmlNodeList)
		Dim i As Integer
		Dim newWorkOrder As ToScheduleWorkOrder

		For i = 0 To _workOrders.Count - 1
			' A match needs both the same cuttable flag and an exactly equal product ID. On a
			' match the name argument is ignored and only the material list is merged.
			If (CType(_workOrders(i), ToScheduleWorkOrder).isCuttable = isCuttable And CType(_workOrders(i), ToScheduleWorkOrder).productID.Equals(productID)) Then
				CType(_workOrders(i), ToScheduleWorkOrder).AppendMaterialListNodes(nodeList)
				Exit Sub
			End If
		Next

		newWorkOrder = ToScheduleWorkOrder.GetInstance
		newWorkOrder.Init(isCuttable, productID)
		newWorkOrder.CreateWorkOrderSkeleton(name)
		newWorkOrder.AppendMaterialListNodes(nodeList)
		_workOrders.Add(newWorkOrder)
	End Sub

	Public Function Count() As Integer
		Return _workOrders.Count
	End Function
	Public Function WorkOrderDataSet(ByRef ix As Integer) As XMLDataSet
		Return CType(_workOrders(ix), ToScheduleWorkOrder).dataSet
	End Function
	Public Function WorkOrder(ByVal ix As Integer) As ToScheduleWorkOrder
		Return _workOrders(ix)
	End Function
	Public Sub RemoveWorkOrder(ByRef toScheduleWorkOrder As ToScheduleWorkOrder)
		_workOrders.Remove(toScheduleWorkOrder)
	End Sub
	Public Function Name(ByRef ix As Integer) As String
		Return CType(_workOrders(ix), ToScheduleWorkOrder).Name
	End Function

	Public Sub AppendFileNumber()
		Dim i As Integer

		_formatFileNumberString = String.Empty
		' Builds a zero pattern as long as FileNumberLength, so a length of 5 formats 42 as 00042.
		For i = 1 To AppConfig.GetInstance.WorkOrder.Item("FileNumberLength")
			_formatFileNumberString = _formatFileNumberString & "0"
		Next

		For i = 0 To _workOrders.Count - 1
			' Each order takes its number from its own sequence call. Old prefixes are stripped
			' before the new WO- prefix is added, so renumbering does not stack prefixes.
			Call getFilenumber()
			CType(_workOrders(i), ToScheduleWorkOrder).RemoveOldFileNumber()
			CType(_workOrders(i), ToScheduleWorkOrder).AppendFileNumber(Format$(_fileNumber, _formatFileNumberString))
			_fileNumber = _fileNumber + 1
		Next

	End Sub
	Public Sub SetProductionDateTime(ByVal productionDateTime As String)
		Dim i As Integer

		For i = 0 To _workOrders.Count - 1
			CType(_workOrders(i), ToScheduleWorkOrder).SetProductionDateTime(productionDateTime)
			_fileNumber = _fileNumber + 1
		Next

	End Sub

	Private Sub getFilenumber()
		_fileNumber = PersistServices.GetInstance.GetWorkOrderSequence
	End Sub
End Class

#End Region
