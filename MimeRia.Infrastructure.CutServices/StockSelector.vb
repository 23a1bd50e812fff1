' Selects IStock sponsors: the constructor sets the resource type and a new resource collection,
' and selection goes to the base class's maximum-rating routine.
Imports MimeRia.Infrastructure.Library.AppConfig

Public Class StockSelector
    Inherits SelectorBase

    Private Sub New()

        pMyResourceType = SponsorType.IStock.ToString
        pResourceList = ResourceCollection.GetInstance

    End Sub

    Shared Function GetInstance() As StockSelector
        Return New StockSelector
    End Function

    Protected Overrides Sub SelectSponsors(ByRef RatingParm As RatingsDictionary)

        SelectSponsorsMaxRating(RatingParm)

    End Sub
End Class
