' Contract for adding labels to a part model from an XPath node iterator, both passed ByRef.
' Collision handling and text direction can be set, and the labeler's type can be read.
Imports MimeRia.Infrastructure.JalriTo
Public Interface IBoardLabeler

    ReadOnly Property LabelerType() As LabelerTypes
    Property IgnoreCollisions() As Boolean
    Property TextDirection() As String

    Sub AddLabels(ByRef partModel As IPartModel,
                 ByRef MLnodeIter As Xml.XPath.XPathNodeIterator)


End Interface
