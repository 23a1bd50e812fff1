''' <summary>
''' Selects production-order resources. The constructor tags requests with the IProdOrder sponsor
''' type and a new resource collection. SelectSponsors then runs the base max-rating pass, which
''' keeps only the resources of the highest-rated sponsors and merges ties.
''' </summary>
Public Class ProdOrderSelector
    Inherits SelectorBase

#Region "Constructors"
    Private Sub New()
        MyBase.pMyResourceType = SponsorType.IProdOrder.ToString
        MyBase.pResourceList = ResourceCollection.GetInstance
    End Sub
#End Region


#Region " Factory Methods "
    Public Shared Function GetInstance() As ProdOrderSelector
        'Factory Method for creating a new instance
        Return New ProdOrderSelector
    End Function
#End Region

#Region " Implementation "
    Protected Overloads Overrides Sub SelectSponsors(ByRef RatingParm As RatingsDictionary)
        SelectSponsorsMaxRating(RatingParm)
    End Sub
#End Region

End Class
