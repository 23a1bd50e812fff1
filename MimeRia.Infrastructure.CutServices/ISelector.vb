' Returns a ResourceCollection for a RatingsDictionary passed ByRef.
Imports System.Xml.XPath

Public Interface ISelector

    Function GetResource(ByRef RatingParm As RatingsDictionary) As ResourceCollection

End Interface
