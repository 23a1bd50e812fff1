' Build takes a workstation and a product id and returns a Boolean. The other members expose
' work-order products, inventory products, recipe results, prepulled pieces, ratings, file names
' and optimizer rejects. Only the inventory products and the ratings can be set from outside.
Imports System.Xml.XPath
Public Interface IProdOrderBuilder
    ReadOnly Property WOProductCollection() As Collection
    Property InvProductCollection() As Collection
    ReadOnly Property RecipeResultsCollection() As Collection
    ReadOnly Property PrepullCollection() As PrepulledPieceCollection
    Property RatingsDictionary() As RatingsDictionary
    ReadOnly Property FileNames() As ArrayList
    ReadOnly Property OptimizerRejects() As ArrayList

    Function Build(ByVal workStation As String, _
                    ByVal productID As String) As Boolean

    ''' <summary>
    ''' rrCollection is ByRef, so a check may replace the caller's collection as well as inspect it.
    ''' </summary>
    Function CheckOptimized(ByRef rrCollection As Collection) As Boolean

End Interface
