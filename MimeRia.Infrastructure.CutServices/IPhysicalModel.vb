' Builds part geometry from an XPath iterator passed ByRef and returns label regions as an untyped
' ArrayList.
Imports System.Xml.XPath
Public Interface IPhysicalModel

    Sub BuildPartGeometry(ByRef MLnodeIter As XPathNodeIterator)

    Function GetLabelRegions() As ArrayList
End Interface
