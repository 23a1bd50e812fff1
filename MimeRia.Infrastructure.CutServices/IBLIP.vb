' Declares UpdateLabeling, which takes an XPathNodeIterator ByRef, so an implementation can
' replace the caller's iterator.
Imports System.Xml.XPath
Imports MimeRia.Infrastructure.Library

Public Interface IBLIP

    Sub UpdateLabeling(ByRef WOnodeIter As XPathNodeIterator)

End Interface
