' Reads panel definitions from an imported design drawing, given either a file name or a memory
' stream, against the schema configured under "ImportSchema". Both public overloads load the data
' into an XMLDataSet. Only if that produced a data set do they collect every panelDefinition
' element, copy six child values from each into a new PanelDefinition, append it to the public
' PanelDefinitionArray and then call that array's Display. The array is created once in the
' constructor and never cleared, so repeated calls on one object accumulate definitions.
Option Strict Off
Imports System.Xml
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.Library

Public Class GetPanelDefinitionsFromImportedDesignDrawing

    Public PanelDefinitionArray As PanelDefinitionArray

    Private _xmlDataSet As XMLDataSet
    Private _panelDefinitionNodeList As XmlNodeList

#Region " Constructors "

    Public Sub New()
        PanelDefinitionArray = New CutServices.PanelDefinitionArray
    End Sub

#End Region

#Region " Public Methods "

    Public Sub GetPanelDefinition(ByVal filename As String)
        If (LoadFromFile(filename)) Then
            GetPanelDefinitionSubr()
        End If
    End Sub

    Public Sub GetPanelDefinition(ByRef memStream As System.IO.MemoryStream)
        If (LoadFromMemoryStream(memStream)) Then
            GetPanelDefinitionSubr()
        End If
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' The node list must be built before ProcessCuttableNodes runs, because that method reads
    ''' _panelDefinitionNodeList without a null check.
    ''' </summary>
    Private Sub GetPanelDefinitionSubr()
        BuildPanelDefinitionNodeList()
        ProcessCuttableNodes()
        PanelDefinitionArray.Display()
    End Sub


    Private Function LoadFromFile(ByVal filename As String) As Boolean
        _xmlDataSet = New XMLDataSet(AppConfig.GetInstance.XmlFilenames.Get("ImportSchema"), filename)
        If _xmlDataSet.dataSet Is Nothing Then Return False
        Return True
    End Function

    Private Function LoadFromMemoryStream(ByRef memStream As System.IO.MemoryStream) As Boolean
        _xmlDataSet = New XMLDataSet(AppConfig.GetInstance.XmlFilenames.Get("ImportSchema"), memStream)
        If _xmlDataSet.dataSet Is Nothing Then Return False
        Return True
    End Function


    ''' <summary>
    ''' For each node, each value comes from the first descendant element with that local name and
    ''' an empty namespace, excluding the node itself. A missing element leaves that property at its
    ''' default, and with Option Strict Off the text is converted to the property's type at run
    ''' time.
    ''' </summary>
    Private Sub ProcessCuttableNodes()

        Dim aNode As XmlNode
        Dim tmp As XPath.XPathNodeIterator
		Dim aDef As PanelDefinition

        For i As Integer = 0 To _panelDefinitionNodeList.Count - 1

        aNode = _panelDefinitionNodeList.Item(i)
        aDef = New PanelDefinition

        tmp = aNode.CreateNavigator().SelectDescendants("panelNumber", "", False)
        If tmp.MoveNext() Then aDef.panelNumber = tmp.Current.Value

        tmp = aNode.CreateNavigator().SelectDescendants("panelLength", "", False)
        If tmp.MoveNext() Then aDef.panelLength = tmp.Current.Value

        tmp = aNode.CreateNavigator().SelectDescendants("panelWidth", "", False)
        If tmp.MoveNext() Then aDef.panelWidth = tmp.Current.Value

        tmp = aNode.CreateNavigator().SelectDescendants("panelDepth", "", False)
        If tmp.MoveNext() Then aDef.panelDepth = tmp.Current.Value

        tmp = aNode.CreateNavigator().SelectDescendants("panelWeight", "", False)
        If tmp.MoveNext() Then aDef.panelWeight = tmp.Current.Value

        tmp = aNode.CreateNavigator().SelectDescendants("panelArea", "", False)
        If tmp.MoveNext() Then aDef.panelArea = tmp.Current.Value

        PanelDefinitionArray.Add(aDef)
        Next


    End Sub


    Private Sub BuildPanelDefinitionNodeList()
        Dim xPath As String = "//panelDefinition"
        _panelDefinitionNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
    End Sub

#End Region

End Class
