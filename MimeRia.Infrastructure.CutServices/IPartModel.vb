''' <summary>
''' Part model that receives its input only through Init, which takes an XPath iterator ByRef, and
''' then exposes its name and an untyped ArrayList of regions.
''' </summary>
Public Interface IPartModel

    Sub Init(ByRef MLnodeIter As Xml.XPath.XPathNodeIterator)

    ReadOnly Property Regions() As ArrayList
    ReadOnly Property PartName() As String
End Interface
