' Recipe resource with a RecipeType and a String form of its results. It turns inventory,
' work-order and prepulled-piece collections into a recipe results collection.
Imports MimeRia.Infrastructure.JalriTo
Imports System.Xml.XPath

Public Interface IRecipe
    Inherits IResource

    Function RecipeType() As RecipeType


    Function GetRecipeResultsCollection(ByVal invCollection As Collection, _
                                        ByVal woCollection As Collection, _
                                        ByVal prepullCollection As PrepulledPieceCollection) As Collection

    Function Results() As String

End Interface
