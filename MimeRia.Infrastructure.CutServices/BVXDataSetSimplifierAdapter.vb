' Merges Part elements that match in every attribute except PartId into a single Part, then
' renumbers Parts 1 to n and rewrites each BoardPart PartId to the new number of its group. The
' work runs in passes over the same document: group the Parts, remap BoardPart references by group
' position, remove all but the first node of each group, then renumber the survivors. The
' renumbering agrees with the remap because groups are created in document order and each group
' keeps its first node. Any error outside the removal loop is reported and yields False.
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN
Imports System.Xml

Public Class BVXDataSetSimplifierAdapter

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As BVXDataSetSimplifierAdapter
        Return New BVXDataSetSimplifierAdapter()
    End Function

    Public Function Adapt(ByRef BVX As XmlDataDocument) As Boolean

        Dim retVal As Boolean
        Dim partId As Integer
        Dim nodesCollection As XmlNodeList
        Dim partCollection As ArrayList

        Try
            partCollection = New ArrayList

            'create list of parts
            nodesCollection = BVX.SelectNodes("//Part")

            Dim nodeIt As XmlNode
            Dim part As Part
            Dim i As Integer
            Dim isMatch As Boolean
            ' Each Part is compared against the first node of every existing group; isMatch is
            ' reset to True for each group tried.
            For Each nodeIt In nodesCollection

                isMatch = False

                For Each part In partCollection
                    isMatch = True
                    If (part.Nodes.Count > 0) Then
                        Dim node As XmlNode = part.Nodes.Item(0)

                        ' Attributes are compared by position, so two parts only match when their
                        ' attributes also appear in the same order.
                        If node.Attributes.Count.Equals(nodeIt.Attributes.Count) Then
                            For i = 0 To node.Attributes.Count - 1
                                ' Indexing by name returns the same attribute object, so this
                                ' identity test skips only the PartId slot.
                                If Not (node.Attributes.Item(i) Is node.Attributes("PartId")) Then
                                    If Not node.Attributes.Item(i).Value.Equals(nodeIt.Attributes.Item(i).Value) OrElse _
                                       Not node.Attributes.Item(i).InnerXml.Equals(nodeIt.Attributes.Item(i).InnerXml) Then
                                        isMatch = False
                                        Exit For
                                    End If
                                End If
                            Next
                            ' Continue For here advances to the next group, not the attribute
                            ' loop.
                            If Not isMatch Then Continue For
                            part.PartIds.Add(nodeIt.Attributes("PartId").Value)
                            part.Nodes.Add(nodeIt)
                            Exit For
                        Else
                            isMatch = False
                        End If
                    Else
                        isMatch = False
                    End If
                Next
                ' No group matched, so the Part starts a new group and becomes the node that group
                ' keeps.
                If Not isMatch Then
                    part = New Part
                    part.PartIds.Add(nodeIt.Attributes("PartId").Value)
                    part.Nodes.Add(nodeIt)
                    partCollection.Add(part)
                End If
            Next

            'map BoardParts to final list of parts
            nodesCollection = BVX.SelectNodes("//BoardPart")
            For Each nodeIt In nodesCollection

                Dim attr As XmlAttribute
                Dim isIdFound As Boolean = False
                attr = nodeIt.Attributes("PartId")

                'find the boardit part id and transorm it to the transformed part id
                partId = 1
                For Each part In partCollection
                    Dim mappedId As String
                    For Each mappedId In part.PartIds
                        If mappedId.Equals(attr.Value) Then
                            attr.InnerXml = partId.ToString
                            isIdFound = True
                            Exit For
                        End If
                    Next
                    If isIdFound Then Exit For
                    partId += 1
                Next
            Next

            'update partId
            nodesCollection = BVX.SelectNodes("//Part")
            For Each part In partCollection
                ' Starting at 1 keeps each group's first node; removal goes through the parent of
                ' the first Part, and a failure is reported and skipped.
                For i = 1 To part.Nodes.Count - 1
                    Try
                        Dim n As XmlNode = nodesCollection.Item(0).ParentNode.RemoveChild(part.Nodes(i))
                    Catch ex As Exception
                        ExceptionService.Notify(ex)
                    End Try
                Next
            Next

            nodesCollection = BVX.SelectNodes("//Part")
            partId = 1
            For Each nodeIt In nodesCollection
                nodeIt.Attributes("PartId").InnerXml = partId.ToString
                partId += 1
            Next

            nodesCollection = BVX.SelectNodes("//Part")

            retVal = True
        Catch ex As Exception
            ExceptionService.Notify(ex)
            retVal = False
        End Try
        Return retVal
    End Function

    Private Class part
        Public PartIds As ArrayList
        Public Nodes As ArrayList

        Public Sub New()
            PartIds = New ArrayList
            Nodes = New ArrayList
        End Sub
    End Class

End Class
