Public Class XmlNodeServices
    Private _wof As WorkOrderFacade

    Private Sub New()
        _wof = WorkOrderFacade.GetInstance
    End Sub
    ''' <summary>
    ''' returns a new instance of this class
    ''' </summary>
    ''' <returns>new instance</returns>
    ''' <remarks></remarks>
    Public Shared Function GetInstance() As XmlNodeServices
        ' Each call creates a new instance that holds the WorkOrderFacade from GetInstance.
        Return New XmlNodeServices
    End Function

    ''' <summary>
    ''' Returns the node after adding it to parent node
    ''' if not present
    ''' </summary>
    ''' <param name="nodeList">nodeList</param>
    ''' <param name="parentNode">parent node</param>
    ''' <param name="nodeName">node name</param>
    ''' <param name="insertBeforeNode">the node to insert new node before</param>
    ''' <returns>node if added or node if already present</returns>
    ''' <remarks></remarks>
    Public Function GetAddNode(ByVal nodeList As Xml.XmlNodeList, ByVal parentNode As Xml.XmlNode, ByVal nodeName As String, ByVal insertBeforeNode As Xml.XmlNode) As Xml.XmlNode
        ' The caller's list is trusted as the lookup result; parentNode is not searched again, and
        ' only the first existing node is returned.
        If nodeList.Count = 0 Then
            Return AddNode(parentNode, nodeName, insertBeforeNode)
        End If
        Return nodeList.Item(0)
    End Function
    ''' <summary>
    ''' Adds node to parent
    ''' </summary>
    ''' <param name="parentNode">parent node</param>
    ''' <param name="nodeName">name of node to add</param>
    ''' <param name="insertBeforeNode">node to add before</param>
    ''' <returns>added node</returns>
    ''' <remarks></remarks>
    Public Function AddNode(ByVal parentNode As Xml.XmlNode, ByVal nodeName As String, ByVal insertBeforeNode As Xml.XmlNode) As Xml.XmlNode
        ' The node is created in the work order's document, so parentNode must belong to that same
        ' document. No namespace is given.
        Dim node As Xml.XmlNode = _wof.XMLDataSet.XmlDataDoc.CreateNode(Xml.XmlNodeType.Element, nodeName, Nothing)
        ' When insertBeforeNode is Nothing, InsertBefore appends the node as the last child.
        Return parentNode.InsertBefore(node, insertBeforeNode)
    End Function

    ''' <summary>
    ''' Sets default value for inner text of node when special end cuts
    ''' are not configured or the node has no text
    ''' </summary>
    ''' <param name="node">node</param>
    ''' <param name="defaultValue">default value</param>
    ''' <returns>false</returns>
    ''' <remarks></remarks>
    Public Function AddInnerText(ByVal node As Xml.XmlNode, ByVal defaultValue As String) As Boolean
        ' Or evaluates both sides, so node.InnerText is read even when special end cuts are off.
        ' Existing text is kept only when they are on and the text is not empty. The function
        ' never assigns a result, so it always returns False.
        If Not CBool(Library.ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.CutSpecialEndCuts.Name).Value) Or node.InnerText.Length = 0 Then
            node.InnerText = defaultValue
        End If
    End Function

End Class
