' Returns a Rating.Val for a ratings dictionary passed ByRef, and returns its resources as a
' ResourceCollection.
Imports System.Xml.XPath

Public Interface ISponsor

    Function GetRating(ByRef RatingParms As RatingsDictionary) As Rating.Val
    Function GetResource() As ResourceCollection

End Interface
