' Rewrites the marking operations of one material-list detail in the work-order XML from a part
' model's label regions. UpdateWorkOrder first clears the existing marking-operation nodes, then
' AddNewLabels walks every non-spacer label of each region. Long text is split into breaks of a
' configured maximum length, and each break is shifted along the board by the width of the text
' before it. AddLabel appends one marking-operation element per break. GetLabelSubstring and
' GetLabelOffset agree on which characters form a break, counting from the end of the text for
' upside-down and vertical-left labels.
Imports System.Xml
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports System.Xml.XPath

Public Class LabelUpdater

    Private _WOF As WorkOrderFacade
    Private _XNS As XmlNodeServices

#Region "Constructors"

    Private Sub New()
        _WOF = WorkOrderFacade.GetInstance
        _XNS = XmlNodeServices.GetInstance
    End Sub

    Public Shared Function GetInstance() As LabelUpdater
        Return New LabelUpdater
    End Function

#End Region

    Public Sub UpdateWorkOrder(ByRef WOnodeIter As XPathNodeIterator, ByRef MLnodeIter As XPathNodeIterator, ByRef partModel As IPartModel)
        ' XPathNodeIterator.CurrentPosition is 1-based while XmlNodeList.Item is zero-based; this
        ' relies on both enumerating work orders, and then material-list details, in the same
        ' document order.
        Dim WOnode As XmlNode = _WOF.GetXmlNodeListWorkOrder.Item(WOnodeIter.CurrentPosition - 1)
        Dim MLnode As XmlNode = _WOF.GetXmlNodeListMaterialListDetail(WOnode).Item(MLnodeIter.CurrentPosition - 1)
        Dim region As LabelRegion

        ' remove existing mark labels
        RemoveOldMarkingOperations(MLnode)
        ' iterate through part model
        For Each region In partModel.Regions()
            ' add new labels
            AddNewLabels(MLnodeIter, region)
        Next

    End Sub

#Region "Private Methods"

    ''' <summary>
    ''' Empties each child of the first marking-operations element, commits the DataSet, then
    ''' removes all children and attributes of that element; at least one such element is expected.
    ''' </summary>
    Private Sub RemoveOldMarkingOperations(ByRef MLnode As XmlNode)
        Dim markingOperationsNodeList As XmlNodeList = _WOF.GetXmlNodeListMarkingOperations(MLnode)
        Dim nodeList2 As XmlNodeList = markingOperationsNodeList.Item(0).ChildNodes
        Dim node As XmlNode

        For Each node In nodeList2
            node.RemoveAll()
        Next

        ' Apparently Autosaving isn't set to true like the design docs says...
        Dim xmlDataModel As WorkOrderDataModel = WorkOrderDataModel.GetInstance
        xmlDataModel.XmlDataSet.XmlDataDoc.DataSet.AcceptChanges()

        markingOperationsNodeList.Item(0).RemoveAll()
    End Sub

    ''' <summary>
    ''' Config values are read once per region: LabelMaxLength is the characters per break and
    ''' LabelPadding the extra gap added per break.
    ''' </summary>
    Private Sub AddNewLabels(ByRef MLnodeIter As XPathNodeIterator, ByRef region As LabelRegion)
        Dim i As Integer
        Dim text As String = Nothing
        Dim labelRefX As Double
        Dim labelSecondaryRefX As Double
        Dim sDblLabelPadding As Double
        Dim iLabelMaxLength As Integer
        Dim offSet As Double
        Dim sBoolUseVarWidthFont As Boolean

        iLabelMaxLength = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelMaxLength.Name).Value
        sDblLabelPadding = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPadding.Name).Value
        sBoolUseVarWidthFont = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.UseVariableWidthFont.Name).Value

        ' iterate through labels within region
        For Each label As ILabel In region.Labels

            ' Spacer labels are never written to the work order.
            If label.LabelType IsNot LabelTypes.BoardSpacer Then
                label.AdjustToAlignment()

                ' iterate through breaks
                For i = 0 To label.LabelBreaks

                    ' Each of the LabelBreaks + 1 passes writes one marking operation; label X is
                    ' region-relative, so region X is added to get a board position.
                    labelRefX = label.LabelRefX + region.RegionRefX

                    labelSecondaryRefX = label.LabelSecondaryRefX

                    ' A label with no value keeps text Nothing and gets no offset.
                    text = Nothing
                    If label.LabelValue IsNot Nothing Then
                        text = GetLabelSubstring(label.LabelValue, label.TextDirection, i, iLabelMaxLength)

                        offSet = GetLabelOffset(label.LabelValue, label.TextDirection, i, iLabelMaxLength, label.LabelFont, sBoolUseVarWidthFont)
                        If offSet > 0.0 Then
                            ' Example: break 2 with a text offset of 24.0 and padding 1.5 moves
                            ' the break 24.0 + 2 × 1.5 = 27.0 past the label's start.
                            offSet = offSet + (i * sDblLabelPadding)
                        End If

                        labelRefX = labelRefX + offSet

                        ' A secondary X of zero marks a single-position label; only a positive one
                        ' is rebased by region X and the same offset.
                        If labelSecondaryRefX > 0.0 Then
                            labelSecondaryRefX = label.LabelSecondaryRefX + region.RegionRefX + offSet
                        End If
                    End If

                    AddLabel(MLnodeIter, label.LabelType.Description, text, labelRefX, labelSecondaryRefX, region.ReferenceSide, label.TextDirection, label.LabelFontOutputName, label.LabelAlignment)

                Next

            End If

        Next

    End Sub

    Private Sub AddLabel(ByRef MLnodeIter As XPathNodeIterator, ByVal labelType As String, ByVal labelText As String, ByVal firstRefX As Double, ByVal secondRefX As Double, ByVal refSide As Integer, ByVal direction As TextDirections, ByVal font As String, ByVal alignment As String)
        Dim markingOperationNode As XmlNode
        Dim textNode As XmlNode

        ' The element is named by the label type's description; InsertBefore with a null reference
        ' node appends, so the children below appear in the order written.
        markingOperationNode = _XNS.AddNode(_WOF.GetXmlNodeListMarkingOperations(CType(MLnodeIter.Current, IHasXmlNode).GetNode()).Item(0), labelType, Nothing)

        textNode = markingOperationNode.InsertBefore(Me._WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "textForLabel", Nothing), Nothing)
        textNode.InnerText = labelText

        If secondRefX > 0.0 Then
            Dim leftmostMarkLengthNode As XmlNode
            ' For a double mark, lengthToMark1 holds the start and lengthToMark2 the distance to
            ' the second position, e.g. 100 and 160 are written as 100 and 60.
            leftmostMarkLengthNode = markingOperationNode.InsertBefore(Me._WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "lengthToMark1", Nothing), Nothing)
            leftmostMarkLengthNode.InnerText = firstRefX

            Dim rightmostMarkLengthNode As XmlNode
            rightmostMarkLengthNode = markingOperationNode.InsertBefore(Me._WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "lengthToMark2", Nothing), Nothing)
            rightmostMarkLengthNode.InnerText = secondRefX - firstRefX
        Else
            Dim onlyMarkLengthNode As XmlNode
            onlyMarkLengthNode = markingOperationNode.InsertBefore(Me._WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "lengthToMark", Nothing), Nothing)
            onlyMarkLengthNode.InnerText = firstRefX
        End If

        markingOperationNode.InsertBefore(Me._WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "justification", Nothing), Nothing).InnerText = alignment
        ' add side
        markingOperationNode.InsertBefore(Me._WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "referenceSide", Nothing), Nothing).InnerText = refSide
        markingOperationNode.InsertBefore(Me._WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "textDirection", Nothing), Nothing).InnerText = direction.ToString()
        markingOperationNode.InsertBefore(Me._WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "font", Nothing), Nothing).InnerText = font
    End Sub

    Private Function GetLabelSubstring(ByVal text As String, ByVal direction As TextDirections, ByVal break As Integer, ByVal BreakLength As Integer) As String
        Dim length As Integer

        ' Example with ABCDEFGHIJ and length 4: breaks 0, 1, 2 give ABCD, EFGH, IJ forwards, and
        ' GHIJ, CDEF, AB when counted from the end; break × length must not exceed the text
        ' length.
        length = System.Math.Min(text.Length - break * BreakLength, BreakLength)
        If direction Is TextDirections.UpsideDown Or direction Is TextDirections.VerticalLeft Then
            Return text.Substring((text.Length - break * BreakLength) - length, length)
        Else
            Return text.Substring(break * BreakLength, length)
        End If
    End Function

    Private Function GetLabelOffset(ByVal text As String, ByVal direction As TextDirections, ByVal break As Integer, ByVal breakLength As Integer, ByVal font As String, ByVal isVariable As Boolean) As Double
        Dim myFont As ISawFont

        ' The first break starts at the label's own position, and with no font there is no width
        ' to measure.
        If (break = 0 = True) Or (font Is Nothing) Then Return 0

        myFont = SawFontFactory.GetInstance.GetSawFont(SawFontTypes.MatchStr(font), direction)

        If direction Is TextDirections.UpsideDown Or direction Is TextDirections.VerticalLeft Then
            ' Reversing makes the leading characters those of the earlier breaks as
            ' GetLabelSubstring counts them, so their widths are the ones summed.
            text = ReverseString(text)
        End If
        If isVariable Then
            Dim result As Double = 0.0
            Dim chr As Char
            ' Variable width sums each preceding character's width plus font spacing; fixed width
            ' is characters × FontWidth, e.g. break 2, length 4, width 3.0 gives 24.0.
            For Each chr In text.Substring(0, (break * breakLength)).ToCharArray
                result += myFont.GetVariableCharWidth(chr.ToString, direction)
                result += myFont.FontSpacing
            Next
            Return result
        Else
            Return (break * breakLength) * myFont.FontWidth
        End If
    End Function

    Private Function ReverseString(ByVal InputString As String) As String
        Dim counter As Long
        Dim myNewString As String = ""
        Dim myLen As Long
        Dim newbit As String

        myLen = Len(InputString)

        ' Builds the reversed string one character at a time from the end; an empty string yields
        ' an empty result.
        For counter = myLen To 1 Step -1
            newbit = Mid(InputString, CInt(counter), 1)
            myNewString = myNewString & newbit
        Next
        Return myNewString
    End Function

#End Region

End Class
