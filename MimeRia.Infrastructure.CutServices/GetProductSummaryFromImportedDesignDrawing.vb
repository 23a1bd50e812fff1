Option Strict On
Option Explicit On 

Imports MimeRia.Infrastructure.Library
Imports System.IO
Imports System.Xml
Imports System.Data
Imports System.Data.OleDb
Imports System.Xml.XPath

Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

''' <summary>
''' Loads an imported design drawing, converts its product IDs, then adds every productDetail to
''' ProductSummaryArray: cuttable ones in a first pass, non-cuttable ones in a second.
''' </summary>
Public Class GetProductSummaryFromImportedDesignDrawing

	Public ProductSummaryArray As ProductSummaryArray
	Private _xmlDataSet As XMLDataSet
	Private _productDataTable As DataTable
	Private _cuttablesNodelist As XmlNodeList

	' Constructor
	Public Sub New()
		ProductSummaryArray = New ProductSummaryArray
	End Sub

	' Public Methods

	Public Sub GetProductSummary(ByVal filename As String)
		If LoadFromFile(filename) Then GetProductSummarySubr()
	End Sub

	Public Sub GetProductSummary(ByRef memStream As MemoryStream)
		If LoadFromMemoryStream(memStream) Then GetProductSummarySubr()
	End Sub

	' Private Methods

	Private Sub GetProductSummarySubr()

		' convert productIDS to eLevel for anyt that are not already, (including completely numeric)
		Dim idConverter As ConvertProductIDs = ConvertProductIDs.GetInstance
		' This runs before the node selections below, so those selections see any change it
		' makes to the document.
		idConverter.ConvertIDs(_xmlDataSet.XmlDataDoc, _productDataTable)

		' Walk smartParts, foreach one that isCutable
		' Add its ProductID, ancestorProductID, quantity, and UOM and totalDecimalLength
		BuildCuttables()

		' process the cuttables
		ProcessCuttableNodes()

		' Walk smartParts, foreach  one that isCutable="false"
		' Replace the Quantity with zero
		BuildNonCuttables()

		' process noncuttables
		ProcessCuttableNodes()

		' Display
		ProductSummaryArray.Display()

	End Sub

	Private Function LoadFromFile(ByVal filename As String) As Boolean
		_xmlDataSet = New XMLDataSet(AppConfig.GetInstance.XmlFilenames.Get("ImportSchema"), filename)

		' A dataset of Nothing means the load failed; the summary is then skipped and
		' ProductSummaryArray is left unchanged.
		If _xmlDataSet.dataSet() Is Nothing Then
			Return False
		Else
			Return True
		End If
	End Function

	Private Function LoadFromMemoryStream(ByRef memStream As MemoryStream) As Boolean
		_xmlDataSet = New XMLDataSet(AppConfig.GetInstance.XmlFilenames.Get("ImportSchema"), memStream)

		If _xmlDataSet.dataSet() Is Nothing Then
			Return False
		Else
			Return True
		End If
	End Function

	Private Sub BuildCuttables()
		BuildCuttablesByIsCuttable(True)
	End Sub

	Private Sub BuildNonCuttables()
		BuildCuttablesByIsCuttable(False)
	End Sub

	Private Sub ProcessCuttableNodes()

		Dim i As Integer
		Dim n1 As Xml.XmlNode
		Dim n2 As Xml.XmlNode
		Dim navigator As XPathNodeIterator
		Dim planLevelNavigator As XPathNodeIterator
		' A new ProductSummary is made for every node, so a field missing from a node keeps
		' its default value.
		Dim summary As ProductSummary

		For i = 0 To _cuttablesNodelist.Count - 1

			summary = New ProductSummary

			' get parent
			n1 = _cuttablesNodelist(i).ParentNode.ParentNode

			' get parent
			n2 = n1.ParentNode

			'Get planLevel(which is really planDefinition)
			planLevelNavigator = n2.CreateNavigator.SelectDescendants("planLevel", "", False)
			If planLevelNavigator.MoveNext Then summary.planLevel = planLevelNavigator.Current.Value

			' Get isCuttable
			navigator = n1.CreateNavigator.SelectDescendants("isCuttable", "", False)
			' CBool accepts "true" or "false" in any case; other text throws.
			If navigator.MoveNext Then summary.isCuttable = CBool(navigator.Current.Value)

			' Get productID
			navigator = n1.CreateNavigator.SelectDescendants("productID", "", False)
			If navigator.MoveNext Then summary.productID = navigator.Current.Value

			' Get productDescription
			navigator = n1.CreateNavigator.SelectDescendants("productDescription", "", False)
			If navigator.MoveNext Then summary.desc = navigator.Current.Value

			' Get productQuantity
			navigator = n1.CreateNavigator.SelectDescendants("productQuantity", "", False)
			' CInt rounds a decimal quantity to even, so "2.5" becomes 2. Text that is not a
			' number throws.
			If navigator.MoveNext Then summary.qty = CInt(navigator.Current.Value)

			' Get unitOfMeasurement
			navigator = n1.CreateNavigator.SelectDescendants("unitOfMeasurement", "", False)
			If navigator.MoveNext Then summary.uom = navigator.Current.Value

			' Get decimalLength (as totalLength)
			navigator = n1.CreateNavigator.SelectDescendants("decimalLength", "", False)
			If navigator.MoveNext Then summary.len = CDbl(navigator.Current.Value)

			' These are blanked, so the written XML carries empty elements for them.
			summary.projectName = ""
			summary.siteName = ""
			summary.jobID = ""
			summary.jobName = ""
			summary.materialList = ""

			' add this one to the summary
			ProductSummaryArray.Add(summary)

		Next

	End Sub

	''' <summary>
	''' XPath string comparison is case-sensitive, so an isCuttable of "True" is matched by
	''' neither pass.
	''' </summary>
	Private Sub BuildCuttablesByIsCuttable(ByRef isCuttable As Boolean)
		Dim xpath As String

		If isCuttable Then
			xpath = "//materialListDetail/productDetail[isCuttable='true']/productID"
		Else
			xpath = "//materialListDetail/productDetail[isCuttable='false']/productID"
		End If

		' This replaces the previous list, so ProcessCuttableNodes sees only the latest pass.
		_cuttablesNodelist = _xmlDataSet.XmlDataDoc.SelectNodes(xpath)
	End Sub

End Class	' GetProductSummaryFromImportedDesignDrawing
