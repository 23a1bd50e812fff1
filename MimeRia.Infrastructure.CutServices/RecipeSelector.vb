''' <summary>
''' Selects recipe resources. Requests are tagged with the IRecipe sponsor type. The base min-rating
''' pass then gathers the resources of every sponsor rated above Min_Rating, highest rating first.
''' </summary>
Public Class RecipeSelector
    Inherits SelectorBase

#Region "Constructors"
    Private Sub New()
        MyBase.pMyResourceType = SponsorType.IRecipe.ToString
        MyBase.pResourceList = ResourceCollection.GetInstance
    End Sub
#End Region


#Region " Factory Methods "
    Public Shared Function GetInstance() As RecipeSelector
        'Factory Method for creating a new instance
        Return New RecipeSelector
    End Function
#End Region

#Region " Implementation "
    Protected Overloads Overrides Sub SelectSponsors(ByRef RatingParm As RatingsDictionary)
        SelectSponsorsMinRating(RatingParm)
    End Sub
#End Region

End Class
